''' <summary>
''' Keeps the program's search settings in one shared record, loads them from SearchOptions.xml in
''' the user's application folder and saves them back to the same path. Loading fills the record
''' from the file or from defaults, then sets the five search menu checks on the main form from it.
''' Saving goes the other way for those five, reading the menu checks into the record before
''' writing. The four Boolean settings never pass through the menus here, so they are written from
''' whatever the record holds at the time.
''' </summary>
Module SearchOptions

    ''' <summary>
    ''' The five search-field settings are held as the text True or False, matching the menu checks,
    ''' while the other four are real Booleans written with ToString and parsed back with CBool.
    ''' </summary>
    Structure XML_Data
        Dim File_Name As String
        Dim Genre As String
        Dim DiskID As String
        Dim Artist As String
        Dim Title As String
        Dim BGMSearchAll As Boolean
        Dim BGM_in_Main As Boolean
        Dim Main_in_BGM As Boolean
        Dim EnhancedFilter As Boolean
    End Structure
    ''' <summary>
    ''' Shared by both subs, so it carries the Boolean settings from loading through to saving.
    ''' </summary>
    Public Search_Options As New XML_Data

    ''' <summary>
    ''' Escapes the five XML special characters so a value can sit inside an element's text; the
    ''' values saved below are only True or False, which pass through unchanged.
    ''' </summary>
    Private Function XML_Format(ByVal FormatString As String)

        ' The ampersand is replaced first so the ampersands brought in by the later entities are
        ' not escaped again: A&B<C becomes A&amp;B&lt;C, whereas doing < first would give
        ' A&amp;B&amp;lt;C.
        FormatString = FormatString.Replace("&", "&amp;")
        FormatString = FormatString.Replace("'", "&apos;")
        FormatString = FormatString.Replace("<", "&lt;")
        FormatString = FormatString.Replace(">", "&gt;")
        FormatString = FormatString.Replace("""", "&quot;")
        XML_Format = FormatString

    End Function
    Public Sub SaveSearchOptions()

        'this sub saves the search options to the
        'application folder under the user path
        'under the file name SearchOptions.xml

        Dim AppName As String
        Dim fnum As Short
        Dim sPath As String
        Dim XML_Doc As String

        'get app name from the current application
        AppName = My.Application.Info.Title
        'build the file path under the user folder
        sPath = GetUserPath.UserPath & "\" & AppName & "\SearchOptions.xml"
        'record the search options
        If FrmMain.mnuSearchFilename.Checked = True Then
            ' Only these five settings are refreshed from the form, each turned into the text True
            ' or False.
            Search_Options.File_Name = "True"
        Else
            Search_Options.File_Name = "False"
        End If
        If FrmMain.mnuSearchGenre.Checked = True Then
            Search_Options.Genre = "True"
        Else
            Search_Options.Genre = "False"
        End If
        If FrmMain.mnuSearchDiskID.Checked = True Then
            Search_Options.DiskID = "True"
        Else
            Search_Options.DiskID = "False"
        End If
        If FrmMain.mnuSearchArtist.Checked = True Then
            Search_Options.Artist = "True"
        Else
            Search_Options.Artist = "False"
        End If
        If FrmMain.mnuSearchTitle.Checked = True Then
            Search_Options.Title = "True"
        Else
            Search_Options.Title = "False"
        End If

        FrmMain.LogFile(">Saveing Search Options")

        'format and save
        XML_Doc = "<?xml version=""1.0"" encoding=""utf-8"" ?>" _
        & vbNewLine & "<!-- Search Options -->" _
        & vbNewLine & "<Options>" _
        & vbNewLine & vbTab & "<File_Name>" & XML_Format(Search_Options.File_Name) & "</File_Name>" _
        & vbNewLine & vbTab & "<Genre>" & XML_Format(Search_Options.Genre) & "</Genre>" _
        & vbNewLine & vbTab & "<DiskID>" & XML_Format(Search_Options.DiskID) & "</DiskID>" _
        & vbNewLine & vbTab & "<Artist>" & XML_Format(Search_Options.Artist) & "</Artist>" _
        & vbNewLine & vbTab & "<Title>" & XML_Format(Search_Options.Title) & "</Title>" _
        & vbNewLine & vbTab & "<BGMSearchAll>" & XML_Format(Search_Options.BGMSearchAll.ToString) & "</BGMSearchAll>" _
        & vbNewLine & vbTab & "<BGM_in_Main>" & XML_Format(Search_Options.BGM_in_Main.ToString) & "</BGM_in_Main>" _
        & vbNewLine & vbTab & "<Main_in_BGM>" & XML_Format(Search_Options.Main_in_BGM.ToString) & "</Main_in_BGM>" _
        & vbNewLine & vbTab & "<EnhancedFilter>" & XML_Format(Search_Options.EnhancedFilter.ToString) & "</EnhancedFilter>"

        XML_Doc &= vbNewLine & "</Options>"

        Try
            fnum = FreeFile()
            ' An empty path skips writing entirely without raising an error.
            If sPath <> "" Then
                ' The old file is deleted first because FileOpen in Binary mode does not shorten
                ' an existing file, so a shorter new document would otherwise leave old bytes
                ' after the closing Options tag.
                If System.IO.File.Exists(sPath) = True Then
                    Kill(sPath)
                End If
                FileOpen(fnum, sPath, OpenMode.Binary)
                FilePut(fnum, XML_Doc)
                FileClose(fnum)
            End If
        Catch
            ' Any failure while deleting, opening or writing lands here; the user is told, the
            ' error is logged and the file number is closed so it is not left open.
            sPath = MsgBox("Invalid File (Save SearchOptions.xml)", _
                                    MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel, "Error")
            FrmMain.LogFile(">Error, Invalid File (Save SearchOptions.xml)")
            FileClose(fnum)
        End Try

    End Sub
    ''' <summary>
    ''' Reads the file written by SaveSearchOptions, falls back to defaults when the file is missing
    ''' or cannot be read, and finally pushes the five text settings into the menu checks.
    ''' </summary>
    Public Sub GetSearchOptions()

        'this sub gets the users prefferences from the XML
        'file SearchOptions.xml

        Dim Att As String
        Dim Depth As String
        Dim Elem As String
        Dim Node As String
        Dim AppName As String
        Dim sPath As String
        Dim XML_Doc As String

        'build the file path under the user folder
        AppName = My.Application.Info.Title
        sPath = GetUserPath.UserPath & "\" & AppName & "\SearchOptions.xml"

        FrmMain.LogFile(">Opening Search Options")

        ' These three flags are cleared before reading so any that the file lacks stay False;
        ' EnhancedFilter is not cleared here and keeps its current value unless the file sets it
        ' or a default branch runs.
        Search_Options.BGMSearchAll = False
        Search_Options.BGM_in_Main = False
        Search_Options.Main_in_BGM = False

        If System.IO.File.Exists(sPath) = True Then
            ' Loads the generated XML document.
            Try

                XML_Doc = System.IO.File.ReadAllText(sPath)

                ' Creates a new reader for the document.
                Dim Reader As New System.Xml.XmlTextReader(XML_Doc, Xml.XmlNodeType.Element, Nothing)
                ' Clearing the resolver stops the reader from fetching any external resource the
                ' document might reference.
                Reader.XmlResolver = Nothing
                ' While the reader reads:
                While Reader.Read
                    Node = Reader.NodeType      ' The type of node: element, text or attribute.
                    ' ReadString moves the reader on to the markup where the text ends, so the
                    ' name taken afterwards is that of the node it stopped on; for
                    ' <Genre>True</Genre> that is the closing tag, pairing Genre with True.
                    Att = Reader.ReadString 'The value read in as a string.
                    Elem = Reader.Name       'The name of an element/node.
                    Depth = Reader.Depth 'The depth of the element/node.

                    ' Each matching name overwrites its setting, so if a name is met more than
                    ' once the last text read for it wins; unlisted names are ignored.
                    If Elem = "File_Name" Then

                        Search_Options.File_Name = Att

                    ElseIf Elem = "Genre" Then

                        Search_Options.Genre = Att

                    ElseIf Elem = "DiskID" Then

                        Search_Options.DiskID = Att

                    ElseIf Elem = "Artist" Then

                        Search_Options.Artist = Att

                    ElseIf Elem = "Title" Then

                        Search_Options.Title = Att
                    ElseIf Elem = "BGMSearchAll" Then
                        ' Only the exact texts True and False are handed to CBool, so any other
                        ' value, such as 1 or an empty string, gives False instead of a conversion
                        ' error.
                        If Att = "True" Or Att = "False" Then
                            Search_Options.BGMSearchAll = CBool(Att)
                        Else
                            Search_Options.BGMSearchAll = False
                        End If
                    ElseIf Elem = "BGM_in_Main" Then
                        If Att = "True" Or Att = "False" Then
                            Search_Options.BGM_in_Main = CBool(Att)
                        Else
                            Search_Options.BGM_in_Main = False
                        End If
                    ElseIf Elem = "Main_in_BGM" Then
                        If Att = "True" Or Att = "False" Then
                            Search_Options.Main_in_BGM = CBool(Att)
                        Else
                            Search_Options.Main_in_BGM = False
                        End If
                    ElseIf Elem = "EnhancedFilter" Then
                        If Att = "True" Or Att = "False" Then
                            Search_Options.EnhancedFilter = CBool(Att)
                        Else
                            Search_Options.EnhancedFilter = False
                        End If
                    ElseIf Elem = "xml" Then

                    Else
                        'if the node is not recognized I'm assuming it's a new one
                        'ignor it for now
                    End If

                End While

            Catch ex As Exception

                'If the Search Options file is bad, set to default
                Search_Options.File_Name = "True"
                ' A read or parse failure resets the five search fields to True and EnhancedFilter
                ' to False, but the three BGM flags keep whatever was read before the failure, or
                ' the False set above.
                Search_Options.Genre = "True"
                Search_Options.DiskID = "True"
                Search_Options.Artist = "True"
                Search_Options.Title = "True"
                Search_Options.EnhancedFilter = False

            End Try
        Else
            ' The requested file was not found.
            Search_Options.File_Name = "True"
            ' Without a file every search field starts enabled and all four Booleans end up False,
            ' since the BGM flags were already cleared.
            Search_Options.Genre = "True"
            Search_Options.DiskID = "True"
            Search_Options.Artist = "True"
            Search_Options.Title = "True"
            Search_Options.EnhancedFilter = False
        End If

        'ajust the preferences menue
        If Search_Options.Artist = "" Then Search_Options.Artist = "True"
        ' An empty Artist or Title is treated as enabled, whereas an empty File_Name, Genre or
        ' DiskID is left as it is and unchecks its menu below.
        If Search_Options.Title = "" Then Search_Options.Title = "True"

        ' A menu is checked only when its text is exactly True; any other text unchecks it, and
        ' SaveSearchOptions will then write that setting back as False.
        If Search_Options.File_Name = "True" Then
            FrmMain.mnuSearchFilename.Checked = True
        Else
            FrmMain.mnuSearchFilename.Checked = False
        End If
        If Search_Options.Genre = "True" Then
            FrmMain.mnuSearchGenre.Checked = True
        Else
            FrmMain.mnuSearchGenre.Checked = False
        End If
        If Search_Options.DiskID = "True" Then
            FrmMain.mnuSearchDiskID.Checked = True
        Else
            FrmMain.mnuSearchDiskID.Checked = False
        End If
        If Search_Options.Artist = "True" Then
            FrmMain.mnuSearchArtist.Checked = True
        Else
            FrmMain.mnuSearchArtist.Checked = False
        End If
        If Search_Options.Title = "True" Then
            FrmMain.mnuSearchTitle.Checked = True
        Else
            FrmMain.mnuSearchTitle.Checked = False
        End If


    End Sub

End Module
