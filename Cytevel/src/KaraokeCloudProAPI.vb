Imports System.IO
Imports System.Security.Authentication
Imports System.Net
Imports CloudPro
Imports System.Xml.Serialization

''' <summary>
''' Connects the karaoke player to an online track service and an account web API. It signs in
''' through CloudPro.Library, downloads the track catalogue and parses it into a binary library file
''' plus an ID lookup file, then downloads single tracks and packs each into a .cbk archive under
''' DownloadPath. Shared state is module-level: Session_ID and Developer_ID feed every library call,
''' SongID is rewritten by each lookup, and Subscription and PcCodeList hold settings saved
''' encrypted under the user folder. Track lookups read the .IDT file that ReadCatalogue writes, so
''' a catalogue build must come before DownloadTrack can resolve an ID. Results return through
''' events that RaiseEventSafe marshals onto each form handler's own thread.
''' </summary>
Module KaraokeCloudProAPI

    ''' <summary>
    ''' Developer_ID is passed to every CloudPro.Library call here. Session_ID is passed to each
    ''' GetFileInfo call, but nothing in this module assigns it from the result of StartSession.
    ''' </summary>
    Public Developer_ID As String
    Public Session_ID As String
    ''' <summary>
    ''' UserName and Password are the credentials StartSession sends to CloudPro.Library.Login.
    ''' User_API keeps its own separate UserName and UserPassword fields.
    ''' </summary>
    Public UserName As String
    Public Password As String
    Private ApplicationId As Integer = 8
    ''' <summary>
    ''' Overwritten by every TrackIsAvailable and GetTrackDownURL call with the catalogue ID that
    ''' GetSongID resolves, or -1 when the track is not in the .IDT file.
    ''' </summary>
    Public SongID As Integer
    ''' <summary>
    ''' Machine codes joined by tab characters. GetPcCodeList fills it from disk or with this
    ''' machine's PcCode, AddPcCodeToList appends to it, and ListPcCodes splits it back apart.
    ''' </summary>
    Public PcCodeList As String = ""
    Public CloudProLogin As Boolean            '<--- the user chose the Karaoke Cloud Pro sign-in at start-up
    Public CytevelSubscriptionMode As Boolean  '<--- the user chose the Cytevel-only subscription at start-up

    ''' <summary>
    ''' Settings are kept as strings, so booleans are stored as "True"/"False" text.
    ''' SaveSubscription writes these members in declaration order, with one empty slot between
    ''' SearchLocal and UserEmail, and GetSubscription reads them back by position. Reordering or
    ''' inserting a member therefore means updating both index lists.
    ''' </summary>
    Public Structure SubscriptionData

        Dim User As String
        Dim Password As String
        Dim ExpireYear As String
        Dim ExpireMonth As String
        Dim ExpireDay As String
        Dim DaysRemaining As String
        Dim DateLastRun As String
        Dim Enabled As String
        Dim SaveTo As String
        Dim AutoUpdateCase As String
        Dim AutoLogin As String
        Dim SearchLocal As String
        Dim UserEmail As String
        Dim CytevelSubs As String

    End Structure

    ''' <summary>
    ''' Per-record scratch values used only by ReadCatalogue, which clears most of them at the start
    ''' of each record. SaveTime is reassigned on every record, and TrackFileName only for records
    ''' that are written.
    ''' </summary>
    Private Artist As String
    Private Title As String
    Private Genre As String
    Private ID As String
    Private InternalID As String
    Private IsAvailable As String
    Private IsDownloadable As String
    Private TrackFileName As String
    Private SaveTime As String
    Private Vendor As String

    ''' <summary>
    ''' Download queue table used by KaraokeCloudPro_DownloadQue. Its methods expect column 0 to
    ''' hold the save-as name and column 1 the link, and the table must be assigned before any of
    ''' them is called.
    ''' </summary>
    Public KaraokeCloudPro_Downloadlist_DT As DataTable
    ''' <summary>
    ''' The trailing backslash matters because ReadCatalogue and Download append file names directly
    ''' to this path.
    ''' </summary>
    Public DownloadPath As String = ModData.MyDocumentsAppFolder & "\"
    ''' <summary>
    ''' Computed once when the module is first used: this machine's code from AntiCopy.GetCode, with
    ''' plus signs turned into spaces, then encrypted. It seeds PcCodeList and is the code
    ''' RegisterComputer sends.
    ''' </summary>
    Private PcCode As String = Encription.Encrypt(AntiCopy.GetCode("c").ToString.Replace("+", " "))

    Private oCloud_Log As Cloud_Log
    ''' <summary>
    ''' Module-wide settings record filled by GetSubscription and written by SaveSubscription.
    ''' Because it is a structure held in a field, member assignments change it in place.
    ''' </summary>
    Public Subscription As New SubscriptionData

    ''' <summary>
    ''' Handler for DebugMessage events from DoTrackDownload, which DeleteAllFiles raises. The body
    ''' is empty, so those messages go no further.
    ''' </summary>
    Public Sub DebugMessage(ByVal Msg As Object) Handles DoTrackDownload.DebugMessage


    End Sub

    ''' <summary>
    ''' Signs in through CloudPro.Library.Login and returns its response text unchanged. The result
    ''' starts as "F:Fail&lt;br&gt;Server Error" and is set back to it if the call throws, so
    ''' callers must inspect the returned text rather than catch exceptions. The response is logged
    ''' to the console and the file only when ModData.VerboseLog is set.
    ''' </summary>
    Public Function StartSession() As String

        StartSession = "F:Fail<br>Server Error"

        Try

            Dim Log_in As New CloudPro.Library
            StartSession = Log_in.Login(UserName, Password, Developer_ID, ApplicationId)

            If ModData.VerboseLog = True Then
                FrmMain.LogConsole(">> Cloud Login Responce = '" & StartSession & "'")
                FrmMain.LogFile(">> Cloud Login Responce = '" & StartSession & "'")
            End If

        Catch
            StartSession = "F:Fail<br>Server Error"
        End Try

    End Function

    ''' <summary>
    ''' Asks the service for the catalogue download location and returns it as text, or the same
    ''' failure string StartSession uses. BuildCase passes this result straight to DownloadCatalog;
    ''' a failure string is not a usable address, so that download throws, the error is logged
    ''' there, and no zip file appears.
    ''' </summary>
    Public Function GetCatalogUrl() As String

        GetCatalogUrl = "F:Fail<br>Server Error"

        Try

            Dim Log_in As New CloudPro.Library
            GetCatalogUrl = Log_in.Get_LibraryURL(Developer_ID)

            If ModData.VerboseLog = True Then
                FrmMain.LogConsole(">> Server Status Responce = '" & GetCatalogUrl & "'")
                FrmMain.LogFile(">> Server Status Responce = '" & GetCatalogUrl & "'")
            End If

        Catch
            GetCatalogUrl = "F:Fail<br>Server Error"
        End Try

    End Function

    ''' <summary>
    ''' Turns the JSON-like catalogue text into two files of length-prefixed strings, using string
    ''' replacement rather than a JSON parser. Karaoke Cloud Pro.krc gets eight strings per kept
    ''' track, and Karaoke Cloud Pro.IDT gets four strings per kept track, which GetSongID later
    ''' scans. Both files are opened with FileMode.Create, so their previous contents are discarded
    ''' before any record is read.
    ''' </summary>
    Public Sub ReadCatalogue(ByVal FileName As String)

        Dim Out As New StreamReader(FileName, System.Text.Encoding.UTF8)
        ' Records are separated by rewriting the array text: "[{" is dropped and each "}," becomes
        ' a tab. For [{"ID":"5","Title":"X"},{"ID":"6","Title":"Y"}] the split below yields two
        ' pieces: "ID":"5","Title":"X" and {"ID":"6","Title":"Y"},.
        Dim Data As String = Out.ReadToEnd.Replace("[{", "").Replace("},", vbTab).Replace("}]", "},")
        Dim fields As String() = Data.Split(vbTab)
        Dim Temp As String
        Dim Item As String()
        Dim Line As String
        Dim RowCount As Integer
        Dim Extra As String
        Dim TrackCount As Integer = 0
        Dim DownLoadCount As Integer
        Dim KeyName As String = ""

        RowCount = 0
        Dim fs As New FileStream(ModData.Config.LibPath & "\Karaoke Cloud Pro.krc", FileMode.Create, FileAccess.Write)
        Dim bw As New BinaryWriter(fs)

        Dim fsLut As New FileStream(ModData.Config.LibPath & "\Karaoke Cloud Pro.IDT", FileMode.Create, FileAccess.Write)
        Dim bwLut As New BinaryWriter(fsLut)

        ' RowCount, not Temp, indexes fields, so the loop walks the records in order. RowCount
        ' counts every record, including filtered ones, so the number written first for each track
        ' can skip values.
        For Each Temp In fields
            Item = fields(RowCount).Replace("," & Chr(34), vbTab).Replace("\/", "/").Replace("\u0027", "'").Replace("\" & Chr(34), "'").Replace(Chr(34), "").Replace("{", "").Split(vbTab)
            Artist = ""
            Title = ""
            Genre = ""
            ID = ""
            InternalID = ""
            KeyName = ""
            IsAvailable = ""
            IsDownloadable = ""
            Vendor = ""

            For Each Line In Item
                ' ID and the other short values keep only the text between the first and second
                ' colon. ArtistName and Title take everything after the first colon and trim
                ' spaces, so colons inside names survive. "InternalID:" does not start with "ID:",
                ' so testing "ID:" first does not mix up the two keys.
                If Line.StartsWith("ID:") Then
                    ID = Line.Split(":")(1)
                ElseIf Line.StartsWith("InternalID:") Then
                    InternalID = Line.Split(":")(1)
                ElseIf Line.StartsWith("ArtistName:") Then
                    Artist = Line.Substring(Line.IndexOf(":") + 1).Trim(" ")
                ElseIf Line.StartsWith("Title:") Then
                    Title = Line.Substring(Line.IndexOf(":") + 1).Trim(" ")
                ElseIf Line.StartsWith("GenreName:") Then
                    Try
                        Genre = Line.Split(":")(1)
                    Catch
                        Genre = "No Data"
                    End Try
                ElseIf Line.StartsWith("Available:") Then
                    IsAvailable = Line.Split(":")(1)
                ElseIf Line.StartsWith("CanDownload") Then
                    IsDownloadable = Line.Split(":")(1)
                ElseIf Line.StartsWith("ManufacturerCode") Then
                    Vendor = Line.Split(":")(1)
                ElseIf Line.StartsWith("KeyName") Then
                    KeyName = Line.Split(":")(1)
                End If

            Next

            RowCount = RowCount + 1

            ' Only the first record in the catalogue gets the time of day; every other record
            ' stores an empty SaveTime. If the first record is filtered out, no written track
            ' carries a time.
            If RowCount = 1 Then
                SaveTime = TimeOfDay()
            Else
                SaveTime = ""
            End If

            ' DownLoadCount compares without case and counts downloadable records whatever their
            ' availability. The filter below compares IsDownloadable with "true" case-sensitively.
            If IsDownloadable.ToLower = "true" Then

                DownLoadCount += 1

            End If
            ' A kept track must be downloadable and available, and its upper-cased InternalID must
            ' contain neither "-E" nor "-F". For example, "ab-12-f" upper-cases to "AB-12-F" and
            ' is skipped.
            If IsDownloadable = "true" And IsAvailable.ToLower = "true" And InStr(InternalID.ToUpper, "-E") = 0 And InStr(InternalID.ToUpper, "-F") = 0 Then

                Extra = ""

                ' An InternalID containing "-B" is still kept, but its title gets " (Multiplexed)"
                ' appended. For example, "ab-12-b" is written as "ab12b" with that suffix on the
                ' title.
                If InStr(InternalID.ToUpper, "-B") <> 0 Then
                    Extra = " (Multiplexed)"
                End If

                ' Dashes are removed only after the checks above, which depend on them. This
                ' dash-free form goes into both files, so it is what GetSongID must be given.
                InternalID = InternalID.Replace("-", "")
                ' Rewrites two manufacturer codes into the short forms EK and MM, which are among
                ' the bracketed suffixes that RemoveVendorCode strips again.
                Vendor = Vendor.Replace("PRI", "EK").Replace("MMK", "MM")

                ' Artist and title are cleaned with the rule used throughout this module: ?,
                ' double quote, / and \ are removed, and *, :, |, < and > become spaces.
                ' updateCBKCase, updateSearchList, updateSingerList and Download apply the same
                ' rule, so their names line up with the path stored here. Changing the character
                ' list in one place without the others breaks that matching.
                TrackFileName = DownloadPath & InternalID & " - " & Artist.Replace("?", "").Replace("*", " ").Replace(Chr(34), "").Replace("/", "").Replace(Chr(92), "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ") & " - " & Title.Replace("?", "").Replace("*", " ").Replace(Chr(34), "").Replace("/", "").Replace(Chr(92), "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ") & ".cbk"
                ' The status value is "KCP" unless the .cbk already exists under DownloadPath, in
                ' which case it is "K", the same marker the update methods set in the grids.
                Dim Cbk As String = "KCP"

                If File_Exists(TrackFileName, False) = True Then
                    Cbk = "K"
                End If

                ' BinaryWriter.Write(String) prefixes each string with its length, so a reader
                ' must read back exactly eight strings per track, in this order.
                bw.Write(RowCount.ToString)
                bw.Write(Artist)
                bw.Write(Title & Extra)
                bw.Write(Genre)
                bw.Write(TrackFileName)
                bw.Write(SaveTime)
                bw.Write(Cbk)
                bw.Write(InternalID & " [" & Vendor & "]")

                ' Each .IDT record is four strings: the dash-free InternalID, the catalogue ID,
                ' KeyName and a line-feed separator. GetSongID reads the same four strings per
                ' record, matches on the first and converts the second to the song number.
                bwLut.Write(InternalID)
                bwLut.Write(ID)
                bwLut.Write(KeyName)
                bwLut.Write(vbLf)

                TrackCount += 1

            End If

        Next

        ' Closing the writers flushes their buffers; the two files are not complete on disk until
        ' these calls run.
        Out.Close()

        bw.Close()
        fs.Close()
        fs.Dispose()

        bwLut.Close()
        fsLut.Close()
        fsLut.Dispose()

    End Sub

    ''' <summary>
    ''' Deletes any existing SavePath &amp; SaveAs, then downloads URL to it. SavePath is joined to
    ''' SaveAs without a separator, so it must end with a backslash. Nothing happens if any argument
    ''' is empty. Download errors are logged rather than thrown, so callers detect failure by
    ''' checking whether the file exists afterwards, as BuildCase does.
    ''' </summary>
    Public Sub DownloadCatalog(ByVal URL As String, ByVal SavePath As String, ByVal SaveAs As String)

        Try
            If URL <> "" And SavePath <> "" And SaveAs <> "" Then
                If File_Exists(SavePath & SaveAs, False) Then
                    Kill(SavePath & SaveAs)
                End If
                My.Computer.Network.DownloadFile(URL, SavePath & SaveAs)
            End If
        Catch ex As Exception
            FrmMain.LogConsole("> Error downloading  Catalog: " & ex.ToString)
            FrmMain.LogFile("> Error downloading  Catalog: " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Marks each CaseList row whose column 4 equals the full path of a file in DownloadPath,
    ''' ignoring case and surrounding spaces: it sets column 7 to "K" and recolours the row. Every
    ''' file is compared with every row, so the cost grows with files times rows, and DoEvents in
    ''' both loops keeps the window responsive meanwhile. Unlike updateCBKCase, matching continues
    ''' after a hit, so duplicate rows are all marked.
    ''' </summary>
    Public Sub ScanCBKCase()

        Dim Song As String
        Dim s As String = ""
        Dim dir As DirectoryInfo = New DirectoryInfo(DownloadPath)
        Dim Files() As FileInfo = dir.GetFiles("*.*")
        Dim File As FileInfo

        For Each File In Files
            Application.DoEvents()
            Song = File.FullName.ToLower.Trim
            For Each Row As DataGridViewRow In FrmMain.CaseList.Rows
                Dim Track As String = Row.Cells(4).Value.ToString.ToLower.Trim
                Application.DoEvents()
                If Track = Song Then
                    ' Rows already showing "K" are left alone, so repeating the scan does not
                    ' restyle them.
                    If Row.Cells(7).Value <> "K" Then
                        FrmMain.CaseList.Rows.Item(Row.Index).DefaultCellStyle.ForeColor = Color.White
                        FrmMain.CaseList.Rows.Item(Row.Index).Cells(7).Style.ForeColor = Color.FromArgb(3, 111, 193)
                        Row.Cells(7).Value = "K"
                    End If
                End If
            Next
        Next


    End Sub

    ''' <summary>
    ''' Marks the first CaseList row whose column 4 matches Track, after both values are cleaned
    ''' with the file-name rule and compared in lower case. The cleaning also mangles the path
    ''' itself, but it does so equally on both sides, so "C:\K\ab12 - A - B.cbk" becomes "C Kab12 -
    ''' A - B.cbk" on each side and still matches. The cell value is trimmed; Track is not.
    ''' </summary>
    Public Sub updateCBKCase(ByVal Track As String)

        Dim Song As String
        Track = Track.Replace("?", "").Replace("*", " ").Replace(Chr(34), "").Replace("/", "").Replace(Chr(92), "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ")
        For Each Row As DataGridViewRow In FrmMain.CaseList.Rows
            Song = Row.Cells(4).Value.ToString.ToLower.Trim.Replace("?", "").Replace("*", " ").Replace(Chr(34), "").Replace("/", "").Replace(Chr(92), "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ")
            Application.DoEvents()
            If Song = Track.ToLower Then
                If Row.Cells(7).Value <> "K" Then
                    FrmMain.CaseList.Rows.Item(Row.Index).DefaultCellStyle.ForeColor = Color.White
                    FrmMain.CaseList.Rows.Item(Row.Index).Cells(7).Style.ForeColor = Color.FromArgb(3, 111, 193)
                    Row.Cells(7).Value = "K"
                End If
                Exit Sub
            End If
        Next


    End Sub

    ''' <summary>
    ''' Strips one of seven known bracketed vendor suffixes, including its leading space, from a
    ''' disc ID, so "ab12 [EK]" becomes "ab12". Any other bracketed code is left in place.
    ''' </summary>
    Public Function RemoveVendorCode(ByVal DiskID As String) As String

        DiskID = DiskID.Replace(" [DTE]", "").Replace(" [SBI]", "").Replace(" [SS]", "").Replace(" [SF]", "").Replace(" [EK]", "").Replace(" [DK]", "").Replace(" [MM]", "")
        Return DiskID

    End Function

    ''' <summary>
    ''' Same marking as updateCBKCase, but for SearchList, with column 3 as the key and column 6 as
    ''' the status cell. Only Track has its vendor suffix removed, so the row value must already be
    ''' in the bare form to match.
    ''' </summary>
    Public Sub updateSearchList(ByVal Track As String)

        Dim Song As String
        Track = RemoveVendorCode(Track)
        Track = Track.Replace("?", "").Replace("*", " ").Replace(Chr(34), "").Replace("/", "").Replace(Chr(92), "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ")
        For Each Row As DataGridViewRow In FrmMain.SearchList.Rows
            Song = Row.Cells(3).Value.ToString.ToLower.Trim.Replace("?", "").Replace("*", " ").Replace(Chr(34), "").Replace("/", "").Replace(Chr(92), "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ")
            Application.DoEvents()
            If Song = Track.ToLower Then
                If Row.Cells(6).Value <> "K" Then
                    FrmMain.SearchList.Rows.Item(Row.Index).DefaultCellStyle.ForeColor = Color.White
                    FrmMain.SearchList.Rows.Item(Row.Index).Cells(6).Style.ForeColor = Color.FromArgb(3, 111, 193)
                    Row.Cells(6).Value = "K"
                End If
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same marking for SingerList, with column 2 as the key and column 5 as the status cell; no
    ''' vendor suffix is removed here.
    ''' </summary>
    Public Sub updateSingerList(ByVal Track As String)

        Dim Song As String
        Track = Track.Replace("?", "").Replace("*", " ").Replace(Chr(34), "").Replace("/", "").Replace(Chr(92), "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ")
        For Each Row As DataGridViewRow In FrmMain.SingerList.Rows
            Song = Row.Cells(2).Value.ToString.ToLower.Trim.Replace("?", "").Replace("*", " ").Replace(Chr(34), "").Replace("/", "").Replace(Chr(92), "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ")
            Application.DoEvents()
            If Song = Track.ToLower Then
                If Row.Cells(5).Value <> "K" Then
                    FrmMain.SingerList.Rows.Item(Row.Index).DefaultCellStyle.ForeColor = Color.White
                    FrmMain.SingerList.Rows.Item(Row.Index).Cells(5).Style.ForeColor = Color.FromArgb(3, 111, 193)
                    Row.Cells(5).Value = "K"
                End If
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Serialises Subscription into one string in which each value is followed by a line holding a
    ''' tab, then stores it encrypted in CB.CBS under the user's application folder. The tabs are
    ''' the separators GetSubscription splits on, and the line breaks that AppendLine adds around
    ''' them are removed there by Trim. Errors show a message box and are logged, not rethrown.
    ''' </summary>
    Public Sub SaveSubscription()

        Dim Title As String = My.Application.Info.Title
        Dim FileNumber As Int16
        Dim sSubsribe As String
        Dim AppPath As String = GetUserPath.UserPath & "\" & Title & "\" & "CB.CBS"
        Dim myStringbuilder As New System.Text.StringBuilder()

        'Adds Fields to The StringBuilder
        Call myStringbuilder.AppendLine(Subscription.User)
        Call myStringbuilder.AppendLine(Chr(9))
        Call myStringbuilder.AppendLine(Subscription.Password)
        Call myStringbuilder.AppendLine(Chr(9))

        Call myStringbuilder.AppendLine(Subscription.ExpireYear)
        Call myStringbuilder.AppendLine(Chr(9))
        Call myStringbuilder.AppendLine(Subscription.ExpireMonth)
        Call myStringbuilder.AppendLine(Chr(9))
        Call myStringbuilder.AppendLine(Subscription.ExpireDay)
        Call myStringbuilder.AppendLine(Chr(9))
        Call myStringbuilder.AppendLine(Subscription.DaysRemaining)
        Call myStringbuilder.AppendLine(Chr(9))
        Call myStringbuilder.AppendLine(Subscription.DateLastRun)
        Call myStringbuilder.AppendLine(Chr(9))

        Call myStringbuilder.AppendLine(Subscription.Enabled)
        Call myStringbuilder.AppendLine(Chr(9))
        Call myStringbuilder.AppendLine(Subscription.SaveTo)
        Call myStringbuilder.AppendLine(Chr(9))
        Call myStringbuilder.AppendLine(Subscription.AutoUpdateCase)
        Call myStringbuilder.AppendLine(Chr(9))
        Call myStringbuilder.AppendLine(Subscription.AutoLogin)
        Call myStringbuilder.AppendLine(Chr(9))
        Call myStringbuilder.AppendLine(Subscription.SearchLocal)
        Call myStringbuilder.AppendLine(Chr(9))
        ' Empty placeholder at position 12. GetSubscription skips this slot and reads UserEmail at
        ' 13 and CytevelSubs at 14, so the placeholder has to stay.
        Call myStringbuilder.AppendLine("")
        Call myStringbuilder.AppendLine(Chr(9))

        Call myStringbuilder.AppendLine(Subscription.UserEmail)
        Call myStringbuilder.AppendLine(Chr(9))

        Call myStringbuilder.AppendLine(Subscription.CytevelSubs)
        Call myStringbuilder.AppendLine(Chr(9))


        Try
            FileNumber = FreeFile()
            If AppPath <> "" Then
                ' The old file is deleted first because FileOpen in Binary mode does not truncate;
                ' writing a shorter string over a longer file would leave old bytes at the end.
                If IO.File.Exists(AppPath) Then
                    Kill(AppPath)
                End If
                FileOpen(FileNumber, AppPath, OpenMode.Binary)
                FilePut(FileNumber, Encription.Encrypt(myStringbuilder.ToString))
                FileClose(FileNumber)
            End If
        Catch
            AppPath = MsgBox("Invalid File (Save Subscription)", vbOKCancel + vbCritical, "Error")
            FrmMain.LogFile(">Error, Invalid File (Save Subscription)")
            FileClose(FileNumber)
        End Try

    End Sub

    ''' <summary>
    ''' Loads CB.CBS, decrypts it and assigns the fields by position. A complete file splits into 16
    ''' pieces, the last holding only the line break after the final tab. Length &gt; 14 guards the
    ''' read of UserEmail at 13, and Length &gt; 15, which also needs the tab after CytevelSubs,
    ''' guards CytevelSubs at 14. Shorter files get an empty email and "False". A missing file, or
    ''' any failure while decrypting or indexing, resets the settings to defaults instead.
    ''' </summary>
    Public Sub GetSubscription()

        Dim Title As String = My.Application.Info.Title
        Dim s As String
        Dim path As String = GetUserPath.UserPath & "\" & Title & "\" & "CB.CBS"

        If File.Exists(path) Then
            Try
                s = Encription.Decrypt(File.ReadAllText(path))
                Dim Fields As String() = s.Split(vbTab)

                Subscription.User = Fields(0).Trim
                Subscription.Password = Fields(1).Trim
                Subscription.ExpireYear = Fields(2).Trim
                Subscription.ExpireMonth = Fields(3).Trim
                Subscription.ExpireDay = Fields(4).Trim
                Subscription.DaysRemaining = Fields(5).Trim
                Subscription.DateLastRun = Fields(6).Trim

                Subscription.Enabled = Fields(7).Trim
                Subscription.SaveTo = Fields(8).Trim
                Subscription.AutoUpdateCase = Fields(9).Trim
                Subscription.AutoLogin = Fields(10).Trim
                Subscription.SearchLocal = Fields(11).Trim

                If Fields.Length > 14 Then
                    Subscription.UserEmail = Fields(13).Trim
                Else
                    Subscription.UserEmail = ""
                End If

                If Fields.Length > 15 Then
                    Subscription.CytevelSubs = Fields(14).Trim
                Else
                    Subscription.CytevelSubs = "False"
                End If

            Catch ex As Exception

                ' Defaults are disabled, no auto login, case auto-update and local search on, and
                ' downloads saved to a Karaoke Cloud Pro folder under MyDocumentsAppFolder.
                ' CytevelSubs is not assigned on this path and keeps its previous value.
                Subscription.User = ""
                Subscription.Password = ""
                Subscription.ExpireYear = ""
                Subscription.ExpireMonth = ""
                Subscription.ExpireDay = ""
                Subscription.DaysRemaining = ""
                Subscription.DateLastRun = ""

                Subscription.Enabled = "False"
                Subscription.SaveTo = ModData.MyDocumentsAppFolder & "\Karaoke Cloud Pro"
                Subscription.AutoUpdateCase = "True"
                Subscription.AutoLogin = "False"
                Subscription.SearchLocal = "True"
                Subscription.UserEmail = ""

            End Try

        Else
            ' Same defaults as the failure branch above, used when no settings file exists yet.
            Subscription.User = ""
            Subscription.Password = ""
            Subscription.ExpireYear = ""
            Subscription.ExpireMonth = ""
            Subscription.ExpireDay = ""
            Subscription.DaysRemaining = ""
            Subscription.DateLastRun = ""

            Subscription.Enabled = "False"
            Subscription.SaveTo = ModData.MyDocumentsAppFolder & "\Karaoke Cloud Pro"
            Subscription.AutoUpdateCase = "True"
            Subscription.AutoLogin = "False"
            Subscription.SearchLocal = "True"
            Subscription.UserEmail = ""
        End If


    End Sub

    ''' <summary>
    ''' Builds month/day/year from Subscription and parses it with the invariant culture. Only
    ''' two-digit month and day with a two- or four-digit year are accepted, so a single-digit month
    ''' fails. The result is DateDiff in days from the expiry date to now, so it is negative before
    ''' expiry and positive after: an expiry ten days ahead gives -10. A parse failure returns "No
    ''' Subscription Data" instead of a number.
    ''' </summary>
    Public Function CalcRemainingDays() As String

        Dim MyRemainingDays As String
        Dim MyDate1 As Date
        Dim DateString As String
        Dim MyExpirationDate As String()

        Try

            MyExpirationDate = New String() {"MM/dd/yyyy", "MM/dd/yy"}
            DateString = Subscription.ExpireMonth & "/" & Subscription.ExpireDay & "/" & Subscription.ExpireYear
            MyDate1 = Date.ParseExact(DateString, MyExpirationDate, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.NoCurrentDateDefault)
            MyRemainingDays = DateAndTime.DateDiff("d", MyDate1.ToString("MM/dd/yyyy"), Now)
            Return MyRemainingDays

        Catch
            Return "No Subscription Data"
        End Try

    End Function

    ''' <summary>
    ''' Loads the tab-joined list of machine codes from pccl.dl, decoding it with StrToHexDecrypt.
    ''' When the file is absent or empty, or decodes to an empty string, the list starts with just
    ''' this machine's PcCode.
    ''' </summary>
    Public Sub GetPcCodeList()

        Dim Title As String = My.Application.Info.Title
        Dim path As String = GetUserPath.UserPath & "\" & Title & "\" & "pccl.dl"
        Dim s As String = ""

        If File.Exists(path) Then
            s = File.ReadAllText(path)
            If s <> "" Then
                PcCodeList = Encription.StrToHexDecrypt(s)
            End If
        End If

        If PcCodeList = "" Then
            PcCodeList = PcCode.Trim
        End If

    End Sub

    ''' <summary>
    ''' Writes PcCodeList hex-encrypted to pccl.dl, deleting the old file first for the same
    ''' Binary-mode reason as SaveSubscription. GetPcCodeList reads it back with the matching
    ''' decrypt call.
    ''' </summary>
    Public Sub SavePcCodeList()

        Dim FileNumber As Int16
        Dim Title As String = My.Application.Info.Title
        Dim AppPath As String = GetUserPath.UserPath & "\" & Title & "\" & "pccl.dl"

        Try
            FileNumber = FreeFile()
            If AppPath <> "" Then
                If IO.File.Exists(AppPath) Then
                    Kill(AppPath)
                End If
                FileOpen(FileNumber, AppPath, OpenMode.Binary)
                FilePut(FileNumber, Encription.StrToHexEncrypt(PcCodeList, 63))
                FileClose(FileNumber)
            End If
        Catch
            AppPath = MsgBox("Invalid File (Save pccl.dl)", vbOKCancel + vbCritical, "Error")
            FrmMain.LogFile(">Error, Invalid File (Save pccl.dl)")
            FileClose(FileNumber)
        End Try

    End Sub


    ''' <summary>
    ''' Appends a code unless it already appears anywhere in the list, compared without case. The
    ''' test is a substring search, so a code that is part of an existing one counts as present:
    ''' with "ABCD" listed, "BC" is not added. Only memory changes here; SavePcCodeList writes the
    ''' list to disk.
    ''' </summary>
    Public Sub AddPcCodeToList(ByVal newPcCode As String)

        If InStr(PcCodeList, newPcCode, CompareMethod.Text) <> 0 Then
            Exit Sub
        End If

        PcCodeList = PcCodeList & vbTab & newPcCode

    End Sub

    ''' <summary>
    ''' Splits the list back into codes. An empty list yields one empty string rather than no
    ''' elements.
    ''' </summary>
    Public Function ListPcCodes() As String()

        Dim Fields As String() = PcCodeList.Split(vbTab)
        Return Fields

    End Function

    ''' <summary>
    ''' Client for the account service at My.Settings.UserAPIURL and the ping service at
    ''' My.Settings.PingAPIURL. Each call is a synchronous GET whose query values pass through
    ''' QueryValue, and results come back as strings, with "False" standing for failure. Set
    ''' UserName first, plus UserPassword, FriendlyName or MachineCode where a call uses them.
    ''' Diagnostic text goes out through the Logging event when ModData.VerboseLog is on.
    ''' </summary>
    Public Class User_API

        Public UserName As String
        Public UserPassword As String
        Public FriendlyName As String
        Public MachineCode As String

        ''' <summary>
        ''' PingComlete carries Ping's outcome: "True", or "False (...)" with the status text, or
        ''' the word False, in the brackets.
        ''' </summary>
        Public Event PingComlete(ByVal Complete As String)
        Public Event Logging(ByVal Msg As String)

        ''' <summary>
        ''' Asks check_password.php whether UserName and UserPassword are valid. A body of exactly
        ''' "1" after trimming maps to "True", anything else to "False". There is no Try block here,
        ''' so a network or HTTP error reaches the caller as an exception.
        ''' </summary>
        Public Function CheckPassword() As String

            CheckPassword = "False"

            ' Sets the process-wide ServicePointManager protocol to TLS 1.2 combined with the
            ' system default. Because the setting is global, later requests from the other methods
            ' use it too.
            Dim securityProtocol As SslProtocols = SslProtocols.Tls12
            ServicePointManager.SecurityProtocol = CType(securityProtocol, SecurityProtocolType) Or System.Net.SecurityProtocolType.SystemDefault


            Dim request As WebRequest = WebRequest.Create(My.Settings.UserAPIURL & "check_password.php?username=" & QueryValue(UserName) & "&password=" & QueryValue(UserPassword))
            request.Credentials = CredentialCache.DefaultCredentials
            ' GetResponse throws a WebException for error status codes, so the lines after it run
            ' only for successful responses.
            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

            If ModData.VerboseLog = True Then
                RaiseEventSafe(LoggingEvent, New Object() {">> CheckPassword Server Status Responce = '" & response.StatusDescription.ToString.Trim & "'"})
            End If
            Dim dataStream As Stream = response.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            CheckPassword = reader.ReadToEnd.Trim
            If ModData.VerboseLog = True Then
                RaiseEventSafe(LoggingEvent, New Object() {">> CheckPassword Server Responce = '" & CheckPassword.ToString.Trim & "'"})
            End If
            reader.Close()
            dataStream.Close()
            response.Close()

            If CheckPassword.Trim = "1" Then
                CheckPassword = "True"
            Else
                CheckPassword = "False"
            End If

        End Function

        ''' <summary>
        ''' Returns the trimmed body of howmany_machines.php for UserName, or "False" (CStr(False))
        ''' if the request fails; the caller parses the text.
        ''' </summary>
        Public Function HowManyMachines() As String

            HowManyMachines = CStr(False)

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.UserAPIURL & "howmany_machines.php?username=" & QueryValue(UserName))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> HowManyMachines Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                HowManyMachines = reader.ReadToEnd.Trim
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> HowManyMachines Server Responce = '" & HowManyMachines.ToString.Trim & "'"})
                End If
                reader.Close()
                dataStream.Close()
                response.Close()

            Catch ex As Exception
                HowManyMachines = CStr(False)
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> HowManyMachines Error  = '" & ex.ToString.Trim & "'"})
                End If
            End Try

        End Function

        ''' <summary>
        ''' Returns the untrimmed body of fetch_machines.php, or "False" on any error. The fetch
        ''' methods that follow use the same request, read and log pattern with a different
        ''' endpoint, and all return the body without trimming.
        ''' </summary>
        Public Function FetchNames() As String

            FetchNames = CStr(False)

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.UserAPIURL & "fetch_machines.php?username=" & QueryValue(UserName))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchNames Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                FetchNames = reader.ReadToEnd
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchNames Server Responce = '" & FetchNames.ToString.Trim & "'"})
                End If
                reader.Close()
                dataStream.Close()
                response.Close()

            Catch ex As Exception
                FetchNames = CStr(False)
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchNames Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

        End Function

        ''' <summary>
        ''' Same pattern against sub_ends.php: returns the raw body, or "False" on failure.
        ''' </summary>
        Public Function FetchSubscriptionEnd() As String

            FetchSubscriptionEnd = CStr(False)

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.UserAPIURL & "sub_ends.php?username=" & QueryValue(UserName))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchSubscriptionEnd Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                FetchSubscriptionEnd = reader.ReadToEnd
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchSubscriptionEnd Server Responce = '" & FetchSubscriptionEnd.ToString.Trim & "'"})
                End If
                reader.Close()
                dataStream.Close()
                response.Close()

            Catch ex As Exception
                FetchSubscriptionEnd = CStr(False)
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchSubscriptionEnd Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

        End Function

        ''' <summary>
        ''' Same pattern against fetch_type.php: returns the raw body, or "False" on failure.
        ''' </summary>
        Public Function FetchSubscriptionType() As String

            FetchSubscriptionType = CStr(False)

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.UserAPIURL & "fetch_type.php?username=" & QueryValue(UserName))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchSubscriptionType Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                FetchSubscriptionType = reader.ReadToEnd
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchSubscriptionType Server Responce = '" & FetchSubscriptionType.ToString.Trim & "'"})
                End If
                reader.Close()
                dataStream.Close()
                response.Close()

            Catch ex As Exception
                FetchSubscriptionType = CStr(False)
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchSubscriptionType Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

        End Function

        ''' <summary>
        ''' Same pattern against fetch_email.php: returns the raw body, or "False" on failure.
        ''' </summary>
        Public Function FetchUserEmail() As String

            FetchUserEmail = CStr(False)

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.UserAPIURL & "fetch_email.php?username=" & QueryValue(UserName))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchUserEmail Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                FetchUserEmail = reader.ReadToEnd
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchUserEmail Server Responce = '" & FetchUserEmail.ToString.Trim & "'"})
                End If
                reader.Close()
                dataStream.Close()
                response.Close()

            Catch ex As Exception
                FetchUserEmail = CStr(False)
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchUserEmail Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

        End Function

        ''' <summary>
        ''' Same pattern against days_since.php: returns the raw body, or "False" on failure.
        ''' </summary>
        Public Function FetchDaysSinceSubscription() As String

            FetchDaysSinceSubscription = CStr(False)

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.UserAPIURL & "days_since.php?username=" & QueryValue(UserName))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchDays Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                FetchDaysSinceSubscription = reader.ReadToEnd
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchDays Server Responce = '" & FetchDaysSinceSubscription.ToString.Trim & "'"})
                End If
                reader.Close()
                dataStream.Close()
                response.Close()

            Catch ex As Exception
                FetchDaysSinceSubscription = CStr(False)
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchDays Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

        End Function

        ''' <summary>
        ''' Same pattern against fetch_subs.php: returns the raw body, or "False" on failure.
        ''' </summary>
        Public Function FetchHistory() As String

            FetchHistory = CStr(False)

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.UserAPIURL & "fetch_subs.php?username=" & QueryValue(UserName))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchHistory Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                FetchHistory = reader.ReadToEnd
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchHistory Server Responce = '" & FetchHistory.ToString.Trim & "'"})
                End If
                reader.Close()
                dataStream.Close()
                response.Close()

            Catch ex As Exception
                FetchHistory = CStr(False)
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchHistory Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

        End Function

        ''' <summary>
        ''' Registers this machine under UserName by sending the module-level PcCode, not the
        ''' MachineCode field, together with FriendlyName. Success is judged from the HTTP status
        ''' description: only "OK" becomes "True". Any other description, an exception, or a
        ''' FriendlyName of Nothing (whose Trim throws inside the Try) gives "False".
        ''' </summary>
        Public Function RegisterComputer() As String

            RegisterComputer = "False"

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.UserAPIURL & "insert_code.php?username=" & QueryValue(UserName) & "&code=" & QueryValue(PcCode.Trim) & "&name=" & QueryValue(FriendlyName.Trim))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> RegisterComputer Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                RegisterComputer = response.StatusDescription
                response.Close()

            Catch ex As Exception
                RegisterComputer = "False"
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> RegisterComputer Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

            If RegisterComputer.Trim = "OK" Then
                RegisterComputer = "True"
            Else
                RegisterComputer = "False"
            End If

        End Function

        ''' <summary>
        ''' Removes the code held in MachineCode from UserName's registrations, using the same
        ''' status-description test: "OK" gives "True", everything else "False".
        ''' </summary>
        Public Function RemoveComputer() As String

            RemoveComputer = "False"

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.UserAPIURL & "remove_code.php?username=" & QueryValue(UserName) & "&code=" & QueryValue(MachineCode))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> RemoveComupter Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                RemoveComputer = response.StatusDescription
                response.Close()

            Catch ex As Exception
                RemoveComputer = "False"
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> RemoveComupter Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

            If RemoveComputer.Trim = "OK" Then
                RemoveComputer = "True"
            Else
                RemoveComputer = "False"
            End If

        End Function

        ''' <summary>
        ''' Reports MachineCode as active to ping.php and publishes the outcome through PingComlete
        ''' instead of returning it. A success status whose description is not "OK", such as
        ''' "Created", is reported as "False (Created)". A failed request is reported as "False
        ''' (False)".
        ''' </summary>
        Public Sub Ping()

            Dim res As String = "False"

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.PingAPIURL & "ping.php?username=" & QueryValue(UserName) & "&code=" & QueryValue(MachineCode))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> Ping Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                res = response.StatusDescription
                response.Close()

            Catch ex As Exception
                res = "False"
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> Ping Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

            If res.Trim = "OK" Then
                res = "True"
            Else
                res = "False (" & res & ")"
            End If

            ' Raised after both success and failure, so a listener hears back for each call.
            RaiseEventSafe(PingComleteEvent, New Object() {res})

        End Sub

        ''' <summary>
        ''' Calls set_ping.php for UserName and MachineCode. The outcome is only logged; nothing is
        ''' returned or raised.
        ''' </summary>
        Public Sub Log_Out()

            Dim res As String = "False"

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.PingAPIURL & "set_ping.php?username=" & QueryValue(UserName) & "&code=" & QueryValue(MachineCode))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> Set_Ping Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                res = response.StatusDescription
                response.Close()

            Catch ex As Exception
                res = "False"
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> Set_Ping Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try


        End Sub

        ''' <summary>
        ''' Returns the raw body of last_ping.php for UserName and MachineCode, or "False" on
        ''' failure.
        ''' </summary>
        Public Function LastPing() As String

            LastPing = "False"

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.PingAPIURL & "last_ping.php?username=" & QueryValue(UserName) & "&code=" & QueryValue(MachineCode))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> LastPing Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                LastPing = reader.ReadToEnd
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> LastPing Server Responce = '" & LastPing.ToString.Trim & "'"})
                End If
                reader.Close()
                dataStream.Close()
                response.Close()

            Catch ex As Exception
                LastPing = CStr(False)
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> LastPing Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

        End Function

        ''' <summary>
        ''' Returns the raw body of fetch_pings.php for UserName, or "False" on failure.
        ''' </summary>
        Public Function FetchPings() As String

            FetchPings = "False"

            Try

                Dim request As WebRequest = WebRequest.Create(My.Settings.PingAPIURL & "fetch_pings.php?username=" & QueryValue(UserName))
                request.Credentials = CredentialCache.DefaultCredentials
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchPing Server StatusDescription = '" & response.StatusDescription.ToString.Trim & "'"})
                End If
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                FetchPings = reader.ReadToEnd
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchPing Server Responce = '" & FetchPings.ToString.Trim & "'"})
                End If
                reader.Close()
                dataStream.Close()
                response.Close()

            Catch ex As Exception
                FetchPings = CStr(False)
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LoggingEvent, New Object() {">> FetchPing Error = '" & ex.ToString.Trim & "'"})
                End If
            End Try

        End Function

        ''' <summary>
        ''' Percent-encodes a value for the query string and treats Nothing as empty. For example,
        ''' "a b&amp;c" becomes "a%20b%26c", so spaces or ampersands in names cannot split
        ''' parameters.
        ''' </summary>
        Private Shared Function QueryValue(ByVal Value As String) As String
            Return Uri.EscapeDataString(If(Value, ""))
        End Function

        ''' <summary>
        ''' Invokes each handler of an event delegate on a suitable thread. If the handler's target
        ''' is an ISynchronizeInvoke, such as a form, that reports InvokeRequired, the call is
        ''' queued with BeginInvoke and this thread does not wait; otherwise DynamicInvoke runs it
        ''' here. A target that is not ISynchronizeInvoke makes CType throw before Result is set, so
        ''' the catch runs the handler directly. An exception from the handler itself comes with
        ''' Result True and is swallowed. ev is Nothing when nobody has subscribed.
        ''' </summary>
        Private Sub RaiseEventSafe(ByVal ev As [Delegate], ByRef args() As Object)

            If Not ev Is Nothing Then
                For Each Handler As [Delegate] In ev.GetInvocationList()
                    Dim Result As Boolean = False
                    Try
                        Dim Sync As System.ComponentModel.ISynchronizeInvoke = CType(Handler.Target, System.ComponentModel.ISynchronizeInvoke)
                        If Not Sync Is Nothing AndAlso Sync.InvokeRequired Then
                            Result = True
                            Sync.BeginInvoke(Handler, args)
                            Continue For
                        End If
                        Result = True
                        Handler.DynamicInvoke(args)
                    Catch ex As Exception
                        If Result = False Then
                            Handler.DynamicInvoke(args)
                        End If
                    End Try
                Next
            End If

        End Sub

    End Class


    ''' <summary>
    ''' Wraps the module-level KaraokeCloudPro_Downloadlist_DT as a queue of (save-as name, link)
    ''' rows; every instance shares that one table.
    ''' </summary>
    Public Class KaraokeCloudPro_DownloadQue

        Public Structure TrackItem
            Dim SaveAs As String
            Dim Link As String
        End Structure

        Private Track As New TrackItem

        ''' <summary>
        ''' Adds a row unless the same SaveAs and Link pair, compared case-sensitively, is already
        ''' queued. The same name with a different link is added as a new row.
        ''' </summary>
        Public Sub DownloadQueueAddFile(ByVal SaveAs As String, ByVal Link As String)

            Dim Found As Boolean = False

            If KaraokeCloudPro_Downloadlist_DT.Rows.Count > 0 Then
                For Each row As DataRow In KaraokeCloudPro_Downloadlist_DT.Rows
                    If SaveAs = row.Item(0).ToString And Link = row.Item(1).ToString Then
                        Found = True
                        Exit For
                    End If
                Next
            End If

            If Found = False Then
                KaraokeCloudPro_Downloadlist_DT.Rows.Add(SaveAs, Link)
            End If

        End Sub

        ''' <summary>
        ''' Clear removes the rows but keeps the columns, so the table can be refilled afterwards.
        ''' </summary>
        Public Sub DownloadQueueClear()
            KaraokeCloudPro_Downloadlist_DT.Clear()
        End Sub

        ''' <summary>
        ''' Writes the queue to KaraokeCloudProDownloadQueue.db as one "SaveAs;Link" line per row,
        ''' in queue order, overwriting the previous file.
        ''' </summary>
        Public Function SaveDownloadDb() As Boolean

            Using Writer As New StreamWriter(GetUserPath.UserPath & "\" & My.Application.Info.Title & "\" & "KaraokeCloudProDownloadQueue.db")
                For idx As Integer = 0 To KaraokeCloudPro_Downloadlist_DT.Rows.Count - 1
                    Writer.WriteLine(KaraokeCloudPro_Downloadlist_DT.Rows(idx).Item(0).ToString & ";" & KaraokeCloudPro_Downloadlist_DT.Rows(idx).Item(1).ToString)
                Next
            End Using

        End Function

        Public Function DownloadDbRowCount() As Integer
            Return KaraokeCloudPro_Downloadlist_DT.Rows.Count
        End Function

        ''' <summary>
        ''' RemoveAt shifts later rows down by one, so indexes held for those rows become off by
        ''' one.
        ''' </summary>
        Public Sub DeleteRow(ByVal Index As Integer)
            KaraokeCloudPro_Downloadlist_DT.Rows.RemoveAt(Index)
        End Sub

        ''' <summary>
        ''' Fills the shared Track field from row Index. TrackItem is a structure, so Return hands
        ''' back a copy and a later call does not change an item already returned. An Index outside
        ''' 0 to Count-1 throws.
        ''' </summary>
        Public Function GetTrackData(ByVal Index As Integer) As TrackItem

            Track.SaveAs = KaraokeCloudPro_Downloadlist_DT.Rows(Index).Item(0).ToString
            Track.Link = KaraokeCloudPro_Downloadlist_DT.Rows(Index).Item(1).ToString
            Return Track

        End Function

    End Class

    ''' <summary>
    ''' Declared WithEvents so that the module's DebugMessage sub can use Handles; only an instance
    ''' assigned to this field is connected to that handler.
    ''' </summary>
    Private WithEvents DoTrackDownload As DownloadTrack

    ''' <summary>
    ''' Downloads one track, identified by the dash-free InternalID in ID, into the working folder
    ''' Path, then packs it as SaveAs.cbk under DownloadPath. Set ID, Path and SaveAs before calling
    ''' Download, and end Path with a separator because file names are appended to it. Download runs
    ''' synchronously and reports through DownloadEnded, UserMessage and LogMessage, while
    ''' Downloading shows that a download is under way.
    ''' </summary>
    Public Class DownloadTrack

        Public ID As String
        Public Path As String
        Public SaveAs As String

        ''' <summary>
        ''' DownloadEnded carries the overall outcome, _TrackAvailable the raw availability reply,
        ''' and UserMessage a user-facing text with the SaveAs name; LogMessage and DebugMessage
        ''' carry diagnostic lines.
        ''' </summary>
        Public Event DownloadEnded(ByVal Complete As Boolean)
        Public Event _TrackAvailable(ByVal Message As String)
        Public Event UserMessage(ByVal Message As String, ByVal TrackDetails As String)
        Public Event LogMessage(ByVal Message As String)
        Public Event DebugMessage(ByVal Massage As String)

        Private DownloadBusy As Boolean

        ''' <summary>
        ''' True from the moment Download accepts a track as available until it returns.
        ''' </summary>
        Public ReadOnly Property Downloading As Boolean
            Get
                Return DownloadBusy
            End Get
        End Property

        ''' <summary>
        ''' Set by Download when the service reports an expired session; nothing in this class
        ''' clears it again.
        ''' </summary>
        Private _ResetSession As Boolean

        Public Property ResetSession As Boolean
            Get
                Return _ResetSession
            End Get
            Set(value As Boolean)
                _ResetSession = value
            End Set
        End Property

        ''' <summary>
        ''' Runs the availability check for ID and raises _TrackAvailable with the raw server
        ''' answer.
        ''' </summary>
        Public Sub TrackAvailable()
            RaiseEventSafe(_TrackAvailableEvent, New Object() {TrackIsAvailable(ID)})
        End Sub

        ''' <summary>
        ''' Scans Karaoke Cloud Pro.IDT, written by ReadCatalogue, for the record whose first string
        ''' equals TrackId, and returns that record's second string, the catalogue ID, as an
        ''' integer. The match is exact and case-sensitive, so TrackId must be the dash-free
        ''' InternalID. No match returns -1 silently. A missing file or a non-numeric ID also
        ''' returns -1, after logging the error and the last s1 step reached.
        ''' </summary>
        Public Function GetSongID(ByVal TrackId As String) As Integer

            ' s1 records the last step reached, so the error log shows where a failure happened.
            Dim s1 As String = "0"
            Try

                Dim FoundSong As Boolean = False
                Dim SecondsPlayed As Integer
                Dim fs As FileStream = New FileStream(ModData.Config.LibPath & "\Karaoke Cloud Pro.IDT", FileMode.Open, FileAccess.Read)
                s1 = "1"
                Dim br As BinaryReader = New BinaryReader(fs)
                br.BaseStream.Seek(0, SeekOrigin.Begin)
                s1 = "2"
                Dim Len As Long = fs.Length
                Dim ID As String
                Dim DatePlayed As String
                Dim Burnt As String
                Dim CdgId As String = ""
                s1 = "3"
                ' All four strings of a record must be read even though only two are used;
                ' otherwise the next read would start mid-record. CdgId, Burnt and DatePlayed
                ' receive the catalogue ID, KeyName and line feed that ReadCatalogue wrote.
                While fs.Position < Len
                    ID = br.ReadString
                    CdgId = br.ReadString
                    Burnt = br.ReadString
                    DatePlayed = br.ReadString
                    If ID = TrackId Then
                        FoundSong = True
                        Exit While
                    End If
                End While
                s1 = "4"
                br.Close()
                fs.Close()
                fs.Dispose()

                If FoundSong = True Then
                    Return CInt(CdgId)
                Else
                    Return -1
                End If
            Catch ex As Exception
                RaiseEventSafe(LogMessageEvent, New Object() {""})
                RaiseEventSafe(LogMessageEvent, New Object() {">> GetSongID Error = " & ex.Message})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> TrackID = " & TrackId})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> Code Block = " & s1})
                Return -1
            End Try

        End Function

        ''' <summary>
        ''' Resolves TrackID into the module-wide SongID, asks CloudPro.Library.GetFileInfo with
        ''' Session_ID and Developer_ID, and returns the reply unchanged. A song not found locally
        ''' is still sent, as -1. Download treats "true" in any case as available. Errors return the
        ''' usual failure string and are logged with the step reached.
        ''' </summary>
        Public Function TrackIsAvailable(ByVal TrackID As String) As String

            Dim s1 As String = "0"
            Dim l As String = "F:Fail<br>Server Error"
            SongID = GetSongID(TrackID)

            Try

                s1 = "1"
                Dim Log_in As New CloudPro.Library
                s1 = "2"
                l = Log_in.GetFileInfo(Session_ID, Developer_ID, SongID, 0, 9)

                s1 = "3"
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LogMessageEvent, New Object() {">> TrackIsAvailable Server Status Responce = '" & l & "'"})
                End If
                s1 = "4"

            Catch ex As Exception
                l = "F:Fail<br>Server Error"
                RaiseEventSafe(LogMessageEvent, New Object() {""})
                RaiseEventSafe(LogMessageEvent, New Object() {">> TrackIsAvailable Error = '" & ex.Message})
                RaiseEventSafe(LogMessageEvent, New Object() {">>>  TrackID: " & TrackID})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> Code Block = " & s1})
            End Try

            Return l

        End Function

        ''' <summary>
        ''' Asks GetFileInfo for a download location for TrackID; the CDG flag selects one of two
        ''' request variants. Download saves the False result as .mp3 and the True result as .cdg.
        ''' The server text is returned as-is, including error messages.
        ''' </summary>
        Public Function GetTrackDownURL(ByVal TrackID As String, ByVal CDG As Boolean) As String

            Dim l As String = "F:Fail<br>Server Error"
            Dim s1 As String = "0"
            SongID = GetSongID(TrackID)
            Try

                Dim Log_in As New CloudPro.Library

                If CDG = True Then
                    s1 = "1"
                    l = Log_in.GetFileInfo(Session_ID, Developer_ID, SongID, 1, 6)
                Else
                    s1 = "2"
                    l = Log_in.GetFileInfo(Session_ID, Developer_ID, SongID, 0, 6)
                End If

                s1 = "3"
                If ModData.VerboseLog = True Then
                    RaiseEventSafe(LogMessageEvent, New Object() {">> GetTrackDownURL Server Status Responce = '" & l & "'"})
                End If

            Catch ex As Exception
                RaiseEventSafe(LogMessageEvent, New Object() {""})
                RaiseEventSafe(LogMessageEvent, New Object() {">> GetTrackDownURL Error = '" & ex.Message})
                RaiseEventSafe(LogMessageEvent, New Object() {">>>  TrackID: " & TrackID})
                RaiseEventSafe(LogMessageEvent, New Object() {">>>  SongID: " & CStr(SongID)})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> Code Block = " & s1})
                l = "F:Fail<br>Server Error"
            End Try

            Return l

        End Function

        ''' <summary>
        ''' Same handler dispatch as User_API.RaiseEventSafe: it marshals to the target's thread
        ''' with BeginInvoke when required, otherwise invokes directly, and swallows exceptions from
        ''' handlers invoked directly.
        ''' </summary>
        Private Sub RaiseEventSafe(ByVal ev As [Delegate], ByRef args() As Object)

            If Not ev Is Nothing Then
                For Each Handler As [Delegate] In ev.GetInvocationList()
                    Dim Result As Boolean = False
                    Try
                        Dim Sync As System.ComponentModel.ISynchronizeInvoke = CType(Handler.Target, System.ComponentModel.ISynchronizeInvoke)
                        If Not Sync Is Nothing AndAlso Sync.InvokeRequired Then
                            Result = True
                            Sync.BeginInvoke(Handler, args)
                            Continue For
                        End If
                        Result = True
                        Handler.DynamicInvoke(args)
                    Catch ex As Exception
                        If Result = False Then
                            Handler.DynamicInvoke(args)
                        End If
                    End Try
                Next
            End If

        End Sub

        ''' <summary>
        ''' Fetches both files for ID and packs them. It clears Path, checks availability (retrying
        ''' once after an expired-session reply), asks for both download locations, downloads the
        ''' two files into Path, zips Path into DownloadPath &amp; SaveAs &amp; ".cbk", and empties
        ''' Path again. DownType records the step reached for the error log. DownloadEnded is raised
        ''' with True only after the archive is made, and with False otherwise.
        ''' </summary>
        Public Sub Download()

            Dim Track As String = ""
            Dim AnotherTrack As String = ""
            Dim Zipfile As String
            Dim VerifiedTrack As String = ""
            Dim DownType As String = ""
            Dim EncriptStr As String

            Try

                DownType = "0"
                ' Starting from an empty Path means the later zip holds only this track's two
                ' files.
                DeleteAllFiles(Path)
                System.Threading.Thread.Sleep(50)
                VerifiedTrack = TrackIsAvailable(ID)
                '"F:The session specified has expired <br>Please login sign-in to get a new session"

                DownType = "1"
                ' An expired-session reply sets _ResetSession, waits about five seconds and asks
                ' once more. The retry reads Session_ID again, so it can only get a different
                ' answer if Session_ID was replaced during the wait.
                If InStr(VerifiedTrack, "The session specified has expired", CompareMethod.Text) <> 0 Then
                    _ResetSession = True
                    System.Threading.Thread.Sleep(5001)
                    DownType = "1.1"
                    VerifiedTrack = TrackIsAvailable(ID).ToLower
                End If

                DownType = "2"
                ' Any reply other than "true", including the failure string, ends in the Else
                ' branch below with DownloadEnded(False).
                If VerifiedTrack.ToLower = "true" Then

                    DownloadBusy = True
                    ' Cleans SaveAs with the same character rule ReadCatalogue applies to artist
                    ' and title, so a name built from those parts leads to the same .cbk path the
                    ' catalogue records.
                    SaveAs = SaveAs.Replace("?", "").Replace("*", " ").Replace(Chr(34), "").Replace("/", "").Replace(Chr(92), "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ")
                    SaveAs.Trim()
                    Application.DoEvents()

                    DownType = "3"
                    Track = GetTrackDownURL(ID, False)
                    System.Threading.Thread.Sleep(30)
                    DownType = "3.1"
                    AnotherTrack = GetTrackDownURL(ID, True)

                    DownType = "4"
                    ' Only this exact not-available message is caught here. Any other error text,
                    ' such as the failure string, is passed to DownloadFile as if it were an
                    ' address; that throws and ends in the Catch block with DownloadEnded(False).
                    If Track = "Error:- The file you requested is not currently available!" Or AnotherTrack = "Error:- The file you requested is not currently available!" Then

                        If Track = "Error:- The file you requested is not currently available!" Then
                            RaiseEventSafe(LogMessageEvent, New Object() {">> Track " & SaveAs & ".mp3 > " & Track})
                        End If
                        If AnotherTrack = "Error:- The file you requested is not currently available!" Then
                            RaiseEventSafe(LogMessageEvent, New Object() {">> Track " & SaveAs & ".cdg > " & AnotherTrack})
                        End If
                        System.Threading.Thread.Sleep(10)
                        RaiseEventSafe(UserMessageEvent, New Object() {"Error:- The file you requested is not currently available!", SaveAs})
                        System.Threading.Thread.Sleep(10)
                        RaiseEventSafe(DownloadEndedEvent, New Object() {False})
                        System.Threading.Thread.Sleep(10)
                        DownloadBusy = False
                        Exit Sub

                    End If

                    DownType = "5"
                    If File_Exists(Path & SaveAs & ".mp3", False) Then
                        Kill(Path & SaveAs & ".mp3")
                    End If

                    DownType = "6"
                    If File_Exists(Path & SaveAs & ".cdg", False) Then
                        Kill(Path & SaveAs & ".cdg")
                    End If

                    DownType = "7"
                    System.Threading.Thread.Sleep(50)
                    ' The first download location is saved as .mp3 and the second as .cdg, both in
                    ' Path with the cleaned SaveAs as the base name.
                    My.Computer.Network.DownloadFile(Track, Path & SaveAs & ".mp3")
                    DownType = "7.1"
                    System.Threading.Thread.Sleep(50)
                    My.Computer.Network.DownloadFile(AnotherTrack, Path & SaveAs & ".cdg")

                    DownType = "8"
                    ' The archive path is in DownloadPath, which is passed to vbMakeFolder before
                    ' zipping. Everything in Path goes into the archive, with an encrypted code
                    ' from AntiCopy.GetCode as the third argument. This .cbk is the file
                    ' ReadCatalogue and ScanCBKCase look for.
                    Zipfile = DownloadPath & SaveAs & ".cbk"
                    vbMakeFolder(DownloadPath)
                    EncriptStr = Encription.Encrypt(AntiCopy.GetCode("c").ToString)
                    System.Threading.Thread.Sleep(50)
                    Unzip.ZipFolder2(Zipfile, Path, EncriptStr)

                    DownType = "9"
                    System.Threading.Thread.Sleep(100)
                    ' Removes the working files once they are inside the archive; on the failure
                    ' paths they stay until the next DeleteAllFiles.
                    Kill(Path & "*.*")

                    DownType = "10"
                    System.Threading.Thread.Sleep(50)
                    RaiseEventSafe(DownloadEndedEvent, New Object() {True})
                    System.Threading.Thread.Sleep(50)

                Else
                    DownType = "11"
                    RaiseEventSafe(DownloadEndedEvent, New Object() {False})
                    DownloadBusy = False
                    System.Threading.Thread.Sleep(50)
                End If

            Catch ex As Exception
                RaiseEventSafe(LogMessageEvent, New Object() {""})
                RaiseEventSafe(LogMessageEvent, New Object() {">> Cloud Download Track Error = '" & ex.Message})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> File = " & SaveAs})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> Time = " & TimeOfDay()})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> Code Block = " & DownType})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> TrackID = " & ID})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> MP3 = " & Track})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> CDG = " & AnotherTrack})
                RaiseEventSafe(LogMessageEvent, New Object() {">>> TrackAvaliable = " & VerifiedTrack})
                System.Threading.Thread.Sleep(50)
                RaiseEventSafe(DownloadEndedEvent, New Object() {False})
                DownloadBusy = False
            End Try

            ' Reached on every path except the early Exit Sub, which clears DownloadBusy itself.
            System.Threading.Thread.Sleep(10)
            DownloadBusy = False

        End Sub

        ''' <summary>
        ''' Empties Path by deleting the folder with its contents and creating it again, or just
        ''' creates it when it is absent. Failures, such as a file still held open, are logged and
        ''' not rethrown, so Download carries on with whatever is left in Path.
        ''' </summary>
        Private Sub DeleteAllFiles(ByVal Path As String)

            Try
                If System.IO.Directory.Exists(Path) = False Then
                    System.IO.Directory.CreateDirectory(Path)
                Else
                    System.IO.Directory.Delete(Path, True)
                    System.IO.Directory.CreateDirectory(Path)
                    RaiseEventSafe(DebugMessageEvent, New Object() {"Delete Passed"})
                End If
            Catch ex As Exception
                RaiseEventSafe(LogMessageEvent, New Object() {""})
                RaiseEventSafe(LogMessageEvent, New Object() {">> DeleteAllFiles Error = '" & ex.Message})
                RaiseEventSafe(LogMessageEvent, New Object() {">> Path = '" & Path})
                RaiseEventSafe(DebugMessageEvent, New Object() {"Delete Failed"})
            End Try

        End Sub

    End Class

    ''' <summary>
    ''' Rebuilds the local catalogue on the calling thread. It reports stage numbers 0 to 3 through
    ''' ProgressChanged and the final result through CaseBuildEnded.
    ''' </summary>
    Public Class CaseBuilder

        Public Event CaseBuildEnded(ByVal Complete As Boolean)
        Public Event ProgressChanged(ByVal StageNumber As Integer)

        ''' <summary>
        ''' Downloads CBK_Cat.zip into the user's application folder, trying once more after a
        ''' one-second wait if the file did not appear; GetCatalogUrl is asked again for that second
        ''' attempt. It then extracts the zip, deletes it, and passes the extracted "catalog" file
        ''' to ReadCatalogue. A failure, thrown or not, raises CaseBuildEnded(False).
        ''' </summary>
        Public Sub BuildCase()

            Dim ZipFileName As String


            Try

                ZipFileName = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\" & "CBK_Cat.zip"
                RaiseEventSafe(ProgressChangedEvent, New Object() {0})
                DownloadCatalog(GetCatalogUrl, GetUserPath.UserPath & "\" & My.Application.Info.Title & "\", "CBK_Cat.zip")
                Threading.Thread.Sleep(1000)
                If File_Exists(ZipFileName, False) = False Then
                    DownloadCatalog(GetCatalogUrl, GetUserPath.UserPath & "\" & My.Application.Info.Title & "\", "CBK_Cat.zip")
                    Threading.Thread.Sleep(1000)
                End If
                RaiseEventSafe(ProgressChangedEvent, New Object() {1})

                If File_Exists(ZipFileName, False) Then

                    ' When ExtractZIP_Passworded returns False, the zip stays in place and the
                    ' build ends with CaseBuildEnded(False).
                    If Unzip.ExtractZIP_Passworded(ZipFileName, GetUserPath.UserPath & "\" & My.Application.Info.Title, "") = True Then

                        RaiseEventSafe(ProgressChangedEvent, New Object() {2})
                        If File_Exists(ZipFileName, False) = True Then
                            Kill(ZipFileName)
                        End If

                        ZipFileName = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\catalog"

                        If File_Exists(ZipFileName, False) = True Then
                            RaiseEventSafe(ProgressChangedEvent, New Object() {3})
                            ReadCatalogue(ZipFileName)
                            ' Polls every 100 ms with no upper bound. CaseBuildEnded(True) is
                            ' raised, and the catalog file deleted, only once both ModData flags
                            ' are clear.
                            While ModData.ScanFilesInProgress Or ModData.CaseLoading
                                Threading.Thread.Sleep(100)
                            End While
                            RaiseEventSafe(CaseBuildEndedEvent, New Object() {True})
                            If File_Exists(ZipFileName, False) = True Then
                                Kill(ZipFileName)
                            End If
                        Else
                            RaiseEventSafe(CaseBuildEndedEvent, New Object() {False})
                            If File_Exists(ZipFileName, False) = True Then
                                Kill(ZipFileName)
                            End If
                        End If

                    Else
                        RaiseEventSafe(CaseBuildEndedEvent, New Object() {False})
                    End If
                Else
                    RaiseEventSafe(CaseBuildEndedEvent, New Object() {False})
                End If

            Catch
                RaiseEventSafe(CaseBuildEndedEvent, New Object() {False})
            End Try

        End Sub


        ''' <summary>
        ''' Same handler dispatch as User_API.RaiseEventSafe: it marshals to the target's thread
        ''' with BeginInvoke when required, otherwise invokes directly, and swallows exceptions from
        ''' handlers invoked directly.
        ''' </summary>
        Private Sub RaiseEventSafe(ByVal ev As [Delegate], ByRef args() As Object)

            If Not ev Is Nothing Then
                For Each Handler As [Delegate] In ev.GetInvocationList()
                    Dim Result As Boolean = False
                    Try
                        Dim Sync As System.ComponentModel.ISynchronizeInvoke = CType(Handler.Target, System.ComponentModel.ISynchronizeInvoke)
                        If Not Sync Is Nothing AndAlso Sync.InvokeRequired Then
                            Result = True
                            Sync.BeginInvoke(Handler, args)
                            Continue For
                        End If
                        Result = True
                        Handler.DynamicInvoke(args)
                    Catch ex As Exception
                        If Result = False Then
                            Handler.DynamicInvoke(args)
                        End If
                    End Try
                Next
            End If

        End Sub

    End Class

End Module
