' Saves one singer's details and song history from the rotation to a per-singer XML file, and
' loads such a file back into the rotation. SaveXML_Singer asks the rotation for every
' tab-separated record of the singer. It writes the "Singer Name Tag" record as the header fields
' and each other record as a Media element. GetXML_Singer reads the same element names back: it
' adds one rotation record per closing Media tag and passes the header fields to SetSingerInfo at
' the end. Both subs share the module-level Singer_Data and Song_Data holders and replace
' oRotation with a new instance on each call.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml

Module XML_Singers
    ''' <summary>
    ''' Singer_Data and Song_Data are scratch holders shared by both subs, so each sub sets or
    ''' resets their fields before use.
    ''' </summary>
    Dim XML_Builder_Data As New XML_Data
    Dim Singer_Data As New SingerInfoData
    Dim Song_Data As New SongData
    ''' <summary>
    ''' The application title becomes a folder name in every singer file path:
    ''' UserPath\&lt;title&gt;\Singers\.
    ''' </summary>
    Dim AppName As String = My.Application.Info.Title
#Region "Save Get Singer XML"
    Private oRotation As Rotation._Rotation
    Public Sub SaveXML_Singer(ByVal SingerName As String)
        Dim Holder(), TmpList() As String
        Dim hold As Short
        Dim SingerFile As String = ""
        ' A fresh instance is assigned on every save and load, replacing whatever oRotation held
        ' before.
        oRotation = New Rotation._Rotation 'Global rotation,_Rotation
        TmpList = oRotation.GetAllTrack(SingerName)
        ' Cleared first so that a singer with no "Singer Name Tag" record is saved under the plain
        ' name, without a venue suffix.
        Singer_Data.Venue = ""
        ' This header holds only the alias; it is used as-is unless a tag record is found below.
        SingerFile = "<?xml version=""1.0"" encoding=""utf-8"" ?>" + vbCrLf + "<!--Singer Database-->" + vbCrLf + "<Singer>" + vbCrLf + _
        vbTab + "<Singer_Alias>" & XMLConfig.XML_Format(SingerName) & "</Singer_Alias>"
        ' The first pass looks only for the singer's tag record; if several exist, the last one's
        ' fields win because the header is rebuilt each time.
        For Each StringHolder As String In TmpList
            If StringHolder <> "" Then

                ' A tag record must have at least 11 tab-separated fields (index 10 is read); a
                ' shorter one throws out of the sub, since no Try covers these loops.
                Holder = StringHolder.Split(vbTab)
                If CStr(Holder(1).Trim) = "Singer Name Tag" Then
                    Dim TimesUp As Integer = 0
                    Dim TimesUp2 As String = Holder(4).Trim()

                    ' A missing or non-numeric count is written as 0.
                    If (IsNumeric(TimesUp2)) Then
                        TimesUp = CInt(TimesUp2)
                    End If
                    Singer_Data.SingerAlias = SingerName
                    Singer_Data.First = Holder(6).Trim()
                    Singer_Data.Last = Holder(7).Trim()
                    Singer_Data.Phone = Holder(8).Trim()
                    Singer_Data.Venue = Holder(2).Trim()
                    Singer_Data.Comment = Holder(10).Trim()
                    Singer_Data.Email = Holder(9).Trim()
                    Singer_Data.TimesUp = TimesUp.ToString
                    SingerFile = "<?xml version=""1.0"" encoding=""utf-8"" ?>" + vbCrLf + _
                    "<!--Singer Database-->" + vbCrLf + _
                    "<Singer>" + vbCrLf + _
                    vbTab + "<Singer_Alias>" & XMLConfig.XML_Format(Singer_Data.SingerAlias) & "</Singer_Alias>" & vbCrLf & _
                    vbTab & "<Venue>" & XMLConfig.XML_Format(Singer_Data.Venue) & "</Venue>" & vbCrLf & _
                    vbTab & "<First_Name>" & XMLConfig.XML_Format(Singer_Data.First) & "</First_Name>" & vbCrLf & _
                    vbTab & "<Last_Name>" & XMLConfig.XML_Format(Singer_Data.Last) & "</Last_Name>" & vbCrLf & _
                    vbTab & "<Phone>" & XMLConfig.XML_Format(Singer_Data.Phone) & "</Phone>" & vbCrLf & _
                    vbTab & "<email>" & XMLConfig.XML_Format(Singer_Data.Email) & "</email>" & vbCrLf & _
                    vbTab & "<Comment>" & XMLConfig.XML_Format(Singer_Data.Comment) & "</Comment>" & vbCrLf & _
                    vbTab & "<Times_Up>" & XMLConfig.XML_Format(Singer_Data.TimesUp) & "</Times_Up>"
                End If
            End If
            ' Lets the UI process messages while long track lists are scanned.
            My.Application.DoEvents()
        Next
        ' The second pass writes every non-tag record after the header, so the singer fields
        ' always come before the Media elements.
        For Each StringHolder As String In TmpList
            If StringHolder <> "" Then
                Holder = StringHolder.Split(vbTab)
                If CStr(Holder(1).Trim) <> "Singer Name Tag" Then
                    ' The key is parsed as a Single and written with two decimals, e.g. "2"
                    ' becomes "2.00" and "-1.5" becomes "-1.50"; a non-numeric value throws.
                    Dim Key As String = Format(CSng(Holder(3)), "0.00")
                    Dim InRotation As Boolean = False
                    ' Only the text "true", in any letter case, counts as in rotation; anything
                    ' else, including a blank, is saved as False.
                    If Holder(11).ToLower() = "true" Then
                        InRotation = True
                    Else
                        InRotation = False
                    End If
                    Dim Temp_Index As Integer
                    ' A non-numeric index is stored as 0, so the Index element always holds a
                    ' whole number.
                    If IsNumeric(Holder(8).Trim()) Then
                        Temp_Index = CInt(Holder(8).Trim())
                    Else
                        Temp_Index = 0
                    End If
                    Select Case Holder(1).Trim()
                        ' Placeholder rows for a skipped singer or one on break get no Media
                        ' element, so they are not reloaded as songs.
                        Case ModData.UI_Messages.SkipSingerMessage, ModData.UI_Messages.SingerOnBreakMessage
                        Case Else
                            SingerFile += vbCrLf + vbTab + "<Media>"
                            SingerFile += vbCrLf + vbTab + vbTab + "<Song>" & XMLConfig.XML_Format(Holder(1).Trim()) & "</Song>"
                            SingerFile += vbCrLf + vbTab + vbTab + "<Key>" & XMLConfig.XML_Format(Key) & "</Key>"
                            SingerFile += vbCrLf + vbTab + vbTab + "<Date>" & XMLConfig.XML_Format(Holder(10).Trim()) & "</Date>"
                            SingerFile += vbCrLf + vbTab + vbTab + "<Case>" & XMLConfig.XML_Format(Holder(4).Trim()) & "</Case>"
                            SingerFile += vbCrLf + vbTab + vbTab + "<File>" & XMLConfig.XML_Format(Holder(2).Trim()) & "</File>"
                            SingerFile += vbCrLf + vbTab + vbTab + "<MediaType>" & XMLConfig.XML_Format(Holder(5).Trim()) & "</MediaType>"
                            SingerFile += vbCrLf + vbTab + vbTab + "<Index>" & XMLConfig.XML_Format(CStr(Temp_Index)) & "</Index>"
                            SingerFile += vbCrLf + vbTab + vbTab + "<DiskID>" & XMLConfig.XML_Format(Holder(6).Trim()) & "</DiskID>"
                            SingerFile += vbCrLf + vbTab + vbTab + "<InRotation>" & XMLConfig.XML_Format(InRotation.ToString()) & "</InRotation>"
                            SingerFile += vbCrLf + vbTab + "</Media>"
                    End Select

                End If
            End If
            My.Application.DoEvents()
        Next
        ' Closing the root here completes the document before any file work starts.
        SingerFile += vbCrLf + "</Singer>"

        Try
            ' Logging errors are swallowed so they cannot stop the save.
            frmMain.LogFile(">Saveing Singer xml = " + SingerName) 'Log File
        Catch : End Try
        Dim FileName As String = ""
        ' With a venue the name becomes "<singer> [<venue>].xml", e.g. "Bob" at "Club" gives "Bob
        ' [Club].xml" before reserved characters are encoded.
        If Singer_Data.Venue = "" Then
            FileName = GetUserPath.UserPath + "\" + AppName + "\Singers\" & EncodeReservedCharacters(SingerName) & ".xml"
        Else
            FileName = GetUserPath.UserPath + "\" + AppName + "\Singers\" & EncodeReservedCharacters(SingerName + " [" + Singer_Data.Venue) & "].xml"
        End If
        Try
            hold = CShort(FreeFile())
            If FileName <> "" Then
                ' Binary mode does not truncate an existing file, so the old file is deleted
                ' first; otherwise a shorter new document would leave stale bytes from the old one
                ' at its end.
                If IO.File.Exists(FileName) Then
                    Kill(FileName)
                End If
                FileOpen(hold, FileName, OpenMode.Binary)
                ' The whole document is encoded as UTF-8 bytes, matching the encoding named in the
                ' declaration.
                FilePut(hold, System.Text.Encoding.UTF8.GetBytes(SingerFile))
                FileClose(CInt(hold))
            End If
        Catch
            ' Any failure in opening or writing shows an error box, logs it and closes the file
            ' number.
            FileName = CStr(MsgBox("Invalid File (Save Singer xml)", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Error"))
            frmMain.LogFile(">Error, Invalid XML File (Save Singer = " + SingerName + ")") 'Error Message
            FileClose(CInt(hold))
        End Try
    End Sub
    Public Sub GetXML_Singer(ByVal Singer_Name As String)
        Dim Data As String
        Dim Data_Type As String
        Const BlankString As String = ""
        Dim CheckString As String
        Dim Depth As String
        ' The path uses the name as passed, including any "[venue]" part, before that part is
        ' stripped below.
        Dim FileName As String = GetUserPath.UserPath + "\" + AppName + "\Singers\" & EncodeReservedCharacters(Singer_Name) & ".xml"
        oRotation = New Rotation._Rotation 'Global _Rotation
        frmMain.LogFile(">Opening Singer Data File = " + FileName) 'Log File
        ' Matches the first bracketed segment with its brackets, e.g. "Bob [Club]" yields
        ' "[Club]".
        Dim re As New Regex("\[([^\]]*)\]")
        Dim VenueValue As String

        If re.IsMatch(Singer_Name) Then
            VenueValue = re.Match(Singer_Name).Value
        Else
            VenueValue = ""
        End If
        If VenueValue <> BlankString Then
            ' Every occurrence of the bracketed text is removed and the rest trimmed, so "Bob
            ' [Club]" becomes the alias "Bob".
            Singer_Name = Singer_Name.Replace(VenueValue, "").Trim()
        End If

        ' Defaults cover fields the file lacks; the alias stays the stripped name unless a
        ' Singer_Alias element overrides it.
        Singer_Data.SingerAlias = Singer_Name
        Singer_Data.Venue = BlankString
        Singer_Data.First = BlankString
        Singer_Data.Last = BlankString
        Singer_Data.Phone = BlankString
        Singer_Data.Email = BlankString
        Singer_Data.Comment = BlankString
        Singer_Data.TimesUp = "0"


        ' Song defaults: a song with no Date element is added as "Never", with no Key as "0.00"
        ' and with no InRotation as "True".
        Song_Data.Song = BlankString
        Song_Data.Key = "0.00"
        Song_Data.SungDate = "Never"
        Song_Data.CaseName = BlankString
        Song_Data.FileName = BlankString
        Song_Data.MediaType = BlankString
        Song_Data.Index = BlankString
        Song_Data.DiskID = BlankString
        Song_Data.InRotation = "True"
        Try
            Dim fromString As String = System.IO.File.ReadAllText(FileName)
            ' The file text is parsed as an element fragment rather than a full document.
            Dim reader As New XmlTextReader(fromString, _
            XmlNodeType.Element, Nothing)
            ' With no resolver, the reader does not fetch external resources named in the file.
            reader.XmlResolver = Nothing
            While reader.Read()
                ' The node type is captured before ReadString moves the reader, so it describes
                ' the node that Read landed on.
                Data_Type = CStr(reader.NodeType)
                ' When Read lands on a text node, ReadString consumes that text and stops on the
                ' closing tag, so Name below is the element that owns the text.
                Data = reader.ReadString()
                CheckString = reader.Name
                Depth = CStr(reader.Depth)
                Select Case CheckString
                    Case "Singer_Alias"
                        ' Values are taken only when the captured type is 3 (XmlNodeType.Text),
                        ' i.e. when Data is real element content and Name is its closing tag.
                        If CDbl(Data_Type) = 3 Then Singer_Data.SingerAlias = Data.ToString()
                    Case "Venue"
                        If CDbl(Data_Type) = 3 Then Singer_Data.Venue = Data.ToString()
                    Case "First_Name"
                        If CDbl(Data_Type) = 3 Then Singer_Data.First = Data.ToString()
                    Case "Last_Name"
                        If CDbl(Data_Type) = 3 Then Singer_Data.Last = Data.ToString()
                    Case "Phone"
                        If CDbl(Data_Type) = 3 Then Singer_Data.Phone = Data.ToString()
                    Case "email"
                        If CDbl(Data_Type) = 3 Then Singer_Data.Email = Data.ToString()
                    Case "Comment"
                        If CDbl(Data_Type) = 3 Then Singer_Data.Comment = Data.ToString()
                    Case "Times_Up"
                        If CDbl(Data_Type) = 3 Then Singer_Data.TimesUp = Data.ToString()
                    Case "Song"
                        If CDbl(Data_Type) = 3 Then Song_Data.Song = Data.ToString()
                    Case "Key"
                        If CDbl(Data_Type) = 3 Then Song_Data.Key = Data.ToString()
                    Case "Date"
                        If CDbl(Data_Type) = 3 Then Song_Data.SungDate = Data.ToString()
                    Case "Case"
                        If CDbl(Data_Type) = 3 Then Song_Data.CaseName = Data.ToString()
                    Case "File"
                        If CDbl(Data_Type) = 3 Then Song_Data.FileName = Data.ToString()
                    Case "MediaType"
                        If CDbl(Data_Type) = 3 Then Song_Data.MediaType = Data.ToString()
                    Case "Index"
                        If CDbl(Data_Type) = 3 Then Song_Data.Index = Data.ToString()
                    Case "DiskID"
                        If CDbl(Data_Type) = 3 Then Song_Data.DiskID = Data.ToString()
                    Case "InRotation"
                        If CDbl(Data_Type) = 3 Then Song_Data.InRotation = Data.ToString()
                    Case "Media"
                        ' Unlike the field cases, this tests the reader's current node, so only
                        ' the closing Media tag adds a record, built from the fields gathered
                        ' since the last one.
                        If reader.NodeType = XmlNodeType.EndElement Then
                            oRotation.AddRecord _
                                       (Singer_Data.SingerAlias, _
                                        Song_Data.Song, _
                                        Song_Data.FileName, _
                                        Song_Data.Key, _
                                        Song_Data.CaseName, _
                                        Song_Data.MediaType, _
                                        Song_Data.DiskID, _
                                        Song_Data.Index, "0", _
                                        "", Song_Data.SungDate, Song_Data.InRotation)
                            ' Song fields are reset after each record so a Media block that lacks
                            ' a child gets the default and not the previous song's value.
                            Song_Data.Song = BlankString
                            Song_Data.Key = "0.00"
                            Song_Data.SungDate = "Never"
                            Song_Data.CaseName = BlankString
                            Song_Data.FileName = BlankString
                            Song_Data.MediaType = BlankString
                            Song_Data.DiskID = BlankString
                            Song_Data.Index = BlankString
                            Song_Data.InRotation = "True"
                        ElseIf reader.NodeType = XmlNodeType.Element Then
                        Else
                            Continue While
                        End If
                    Case "Singer"
                        Continue While
                    Case "xml"
                    Case Else
                End Select
            End While
            ' Singer details are applied only after the whole file is read, and are skipped if
            ' reading fails.
            oRotation.SetSingerInfo _
       (Singer_Data.SingerAlias, Singer_Data.First, Singer_Data.Last, _
       Singer_Data.Phone, Singer_Data.Venue, Singer_Data.Comment, _
       Singer_Data.Email, Singer_Data.TimesUp)
        Catch ex As Exception
            ' A missing or malformed file shows an error box and is logged; records already added
            ' before the failure stay in the rotation.
            FileName = CStr(MsgBox("Invalid File (Load Singer Db), " + ex.Message, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Error"))
            frmMain.LogFile(">Error, Invalid File (Load Singer Db), " + ex.Message) 'Error Message
        End Try
        Try


            '------------------------------------------------------- All Done
        Catch
        End Try
    End Sub
#End Region
End Module
