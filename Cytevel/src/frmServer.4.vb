Imports System.Net.Sockets
Imports System.Xml

Partial Public Class frmServer
    Inherits System.Windows.Forms.Form


#Region "Parse and act on incoming commands & responses sent by the remote device"

    ''' <summary>
    ''' Lets a file search still running end, as its completion runs on this thread, before the
    ''' next one starts.
    ''' </summary>
    Private Sub WaitForSearch()
        ' Polls every 10 ms until the worker is idle. The DoEvents call is what lets the worker's
        ' queued completion be processed, because IsBusy only turns False once that completion has
        ' been handled on this thread.
        Do While bgwSearch.IsBusy
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Handles one XML message from the client whose list-item text is Handle. It works through the
    ''' Msg, Response, MoveSongPosition, DeleteSong and RequestSong elements in that order. Every
    ''' reply goes to LastClientReceived rather than to a socket looked up from Handle, so that
    ''' field has to refer to the sender while this runs.
    ''' </summary>
    Private Sub Parser(ByVal msg As String, ByVal Handle As String)

        ' Bare ampersands and apostrophes are turned into entities so LoadXml accepts text such as
        ' "Rock & Roll", which becomes "Rock &amp; Roll". Text that already holds "&amp;" becomes
        ' "&amp;amp;" and reads back as "&amp;".
        msg = msg.Replace("&", "&amp;").Replace("'", "&apos;")
        ' Static, so the value survives between calls. It is only reassigned when a RequestSong
        ' carries a Singer attribute, and it decides the lstKaraoQ_Added entry at the end of each
        ' request.
        Static cc As Boolean = False

        Dim doc As New XmlDocument()
        Dim nodes As Object
        Try
            ' Null characters are stripped before loading, and the same stripped text is what the
            ' error line shows.
            doc.LoadXml(msg.Replace(vbNullChar, ""))
        Catch
            ' A message that is not valid XML is dropped as a whole with no reply. It is only
            ' reported in the comms box when incoming comms display is on.
            If Config.RemotesEnable_DisplayIncommingComms_Option Then
                rtbComms.Text &= "Error: String """ & msg.Replace(vbNullChar, "") & """ in not valid XML"
                rtbComms.AppendText(Environment.NewLine)
            End If
            Exit Sub
        End Try

        'All singers can send these:
        nodes = doc.SelectNodes("//Msg")
        ' Each Msg element acts on the first attribute found in the order Terminal, ClientVersion,
        ' Display, BanUser, Command, MessageServerUser, AutoAccept, Unknown. For example, a Msg
        ' with both Terminal and Command only records the terminal.
        For Each node As XmlElement In nodes
            ' An exception inside one Msg is swallowed with no reply, and the next Msg element is
            ' still processed.
            Try

                If node.HasAttribute("Terminal") Then

                    Dim Terminal As String = node.Attributes("Terminal").Value

                    ' Every client row whose text equals Handle is updated.
                    For c = 0 To lsvClients.Items.Count - 1

                        Dim CurrentHandle As String = lsvClients.Items(c).Text

                        If CurrentHandle = Handle Then
                            ' Column 2 is the client kind that IsSongbookDB and IsKaraoQ read.
                            ' Setting column 4 to "X" means IsLegacy, which looks for "l", treats
                            ' this client as an XML client from now on.
                            lsvClients.Items(c).SubItems(2).Text = Terminal
                            lsvClients.Items(c).SubItems(4).Text = "X"
                        End If

                    Next

                ElseIf node.HasAttribute("ClientVersion") Then

                    Dim ClientVersion As String = node.Attributes("ClientVersion").Value

                    For c = 0 To lsvClients.Items.Count - 1

                        Dim CurrentHandle As String = lsvClients.Items(c).Text

                        If CurrentHandle = Handle Then
                            ' Column 3 shows the version the client reported; nothing in the shown
                            ' code reads it back.
                            lsvClients.Items(c).SubItems(3).Text = ClientVersion
                        End If

                    Next

                ElseIf node.HasAttribute("Display") Then

                    Dim Display As String = node.Attributes("Display").Value

                    ' Only "ExternalProgram" is acted on; any other Display value gets no reply.
                    Select Case Display
                        Case "ExternalProgram"
                            ' The acknowledgement element name depends on the client kind:
                            ' Responce for SongbookDB clients, Response for all others. The same
                            ' split is used for the other acknowledgements in this method.
                            If IsSongbookDB(Handle) Then
                                Send("<Responce Display=""OK""/>", LastClientReceived, False)
                            Else
                                Send("<Response Display=""OK""/>", LastClientReceived, False)
                            End If
                            ' A SongbookDB client brings the main form forward, while any other
                            ' client shows this server form and starts tmrPopup.
                            If IsSongbookDB(Handle) Then
                                FrmMain.Show()
                                FrmMain.Activate()
                            Else
                                tmrPopup.Enabled = True
                                Me.Show()
                                Me.Activate()
                            End If
                    End Select

                ElseIf node.HasAttribute("BanUser") Then

                    ' The name is trimmed and passed through AutoCapitalize before the lookup,
                    ' because IsSingerBanned compares exactly and with case. A name already on the
                    ' list is not added twice, but the acknowledgement is sent either way.
                    Dim BanUser As String = Trim(AutoCapitalize(node.Attributes("BanUser").Value))
                    If Not IsSingerBanned(BanUser) Then lstBannedUsers.Items.Add(BanUser)
                    If IsSongbookDB(Handle) Then
                        Send("<Responce BanUser=""OK""/>", LastClientReceived, False)
                    Else
                        Send("<Response BanUser=""OK""/>", LastClientReceived, False)
                    End If

                ElseIf node.HasAttribute("Command") Then

                    Dim Cmd As String = node.Attributes("Command").Value

                    Select Case Cmd

                        Case "GetTSV_FileLocation"

                            ' The folder path goes through XML_Format so quotes, ampersands or
                            ' angle brackets in it cannot break the attribute.
                            Send("<Msg TSV_FileLocation=""" & XML_Format(MyDocumentsAppFolder) & """/>", LastClientReceived, False)

                        Case "GetCaseFolderLocation"

                            Send("<Msg CaseFolderLocation=""" & XML_Format(CasePath) & """/>", LastClientReceived, False)

                        Case "ExtortToTSV"

                            ' Without a Case attribute nothing happens and no reply is sent.
                            If node.HasAttribute("Case") Then
                                Dim CaseName As String = node.Attributes("Case").Value
                                If IsSongbookDB(Handle) Then
                                    Send("<Responce ExtortToTSV=""OK""/>", LastClientReceived, False)
                                Else
                                    Send("<Response ExtortToTSV=""OK""/>", LastClientReceived, False)
                                End If
                                ' The reply is sent before this box, and MsgBox does not return
                                ' until the user closes it.
                                MsgBox("'Cytevel' would now export Case """ & CaseName & """ to a TSV file and save it in the location returned from the ""TSV_FileLocation"" command.", MsgBoxStyle.Information, "Export Case To TSV")

                            End If

                        Case "GetHostVersion"
                            Dim ver As String = Application.ProductVersion
                            Dim vers() As String = ver.Split(CChar("."))
                            ver = vers(0) & "." & vers(1) & "." & vers(2)
                            Send("<Msg HostVersion=""" & ver & """/>", LastClientReceived, False)

                        Case "Disconnect"

                            Send("<Msg Command=""Disconnect""/>", LastClientReceived, False)
                            ' The 150 ms pause falls between the Disconnect reply and closing the
                            ' socket, giving the reply time to go out first.
                            System.Threading.Thread.Sleep(150)

                            If LastClientReceived.Connected Then LastClientReceived.Close()

                            ' This is the same flag chkEnable_CheckedChanged raises after it
                            ' closes client sockets.
                            CheckConnectionClosed = True

                        Case "GetQueueList"

                            ' Only raises DoListSend; no reply is sent from here.
                            DoListSend = True
                            Cmd = ""

                        Case "MakeMasterTSV"

                            MakeMasterTsv()
                            ' This acknowledgement always uses Response, whatever the client kind.
                            Send("<Response MakeMasterTSV=""OK""/>", LastClientReceived, False)

                        Case Else
                            ' An unrecognised command is echoed back inside an Unknown attribute
                            ' without escaping. An empty Command gets no reply.
                            If Cmd <> "" Then
                                Send("<Msg Unknown=""" & Cmd & """/>", LastClientReceived, False)
                                Cmd = ""
                            End If

                    End Select

                ElseIf node.HasAttribute("MessageServerUser") Then

                    Dim MessageServerUser As String = node.Attributes("MessageServerUser").Value
                    If IsSongbookDB(Handle) Then
                        Send("<Responce MessageServerUser=""OK""/>", LastClientReceived, False)
                    Else
                        Send("<Response MessageServerUser=""OK""/>", LastClientReceived, False)
                    End If

                    ' RequestAlert keeps the sender's socket in AlertScocket, which
                    ' frmServer_Click passes to ShowPlugin when EnableAlert has set Alert to
                    ' "Songbook". Any text other than the two keywords is shown to the operator as
                    ' a message, and then the alert is cleared.
                    If MessageServerUser = "RequestAlert" Then
                        AlertScocket = LastClientReceived
                        EnableAlert(Handle)
                    ElseIf MessageServerUser = "CancelAlert" Then
                        CancelAlert()
                        Alert = ""
                    Else
                        MsgBox(MessageServerUser, MsgBoxStyle.Information, "Message to the User")
                        CancelAlert()
                        Alert = ""
                    End If

                ElseIf node.HasAttribute("AutoAccept") Then

                    ' Only "true", in any case, checks the box; any other value unchecks it. The
                    ' box then decides whether non-SongbookDB requests below are accepted at once
                    ' or queued.
                    Select Case node.Attributes("AutoAccept").Value.ToLower

                        Case "true"
                            chkAutoAccept.Checked = True
                        Case Else
                            chkAutoAccept.Checked = False
                    End Select

                ElseIf node.HasAttribute("Unknown") Then

                    Dim Unknown As String = node.Attributes("Unknown").Value

                End If

            Catch
            End Try


        Next

        'Clients can send these:
        nodes = doc.SelectNodes("//Response")
        ' A Response whose SingerListItem is "OK" clears WaitToSendNextListItem. Other Response
        ' attributes are ignored.
        For Each entry As XmlNode In nodes
            For Each node As XmlElement In nodes
                If node.HasAttribute("SingerListItem") Then
                    If node.Attributes("SingerListItem").Value = "OK" Then
                        WaitToSendNextListItem = False
                    End If
                End If

            Next
        Next

        ' Each MoveSongPosition element gets its own OK or Declined reply. Values are trimmed and
        ' capitalized, but MoveSingerPossition compares ignoring case, so the capitalization does
        ' not affect the match.
        nodes = doc.SelectNodes("//MoveSongPosition")
        For Each entry As XmlNode In nodes
            Dim Singer As String = ""
            Dim Artist As String = ""
            Dim Title As String = ""
            Dim Position As String = ""
            Dim FileName As String = ""
            ' An empty or non-numeric Position makes CInt throw, and the Catch answers Declined.
            Try
                For Each node As XmlElement In {entry}

                    If node.HasAttribute("Singer") Then
                        Singer = Trim(AutoCapitalize(node.Attributes("Singer").Value))
                    End If
                    If node.HasAttribute("Artist") Then
                        Artist = Trim(AutoCapitalize(node.Attributes("Artist").Value))
                    End If
                    If node.HasAttribute("Title") Then
                        Title = Trim(AutoCapitalize(node.Attributes("Title").Value))
                    End If
                    If node.HasAttribute("Position") Then
                        Position = Trim(AutoCapitalize(node.Attributes("Position").Value))
                    End If
                    If node.HasAttribute("FileName") Then
                        FileName = Trim(AutoCapitalize(node.Attributes("FileName").Value))
                    End If

                    ' MoveSingerPossition returns -1 when the singer's row is found with both
                    ' positions in range and 0 otherwise, so only 0 equals False here. A found row
                    ' that is already at the requested position is therefore answered OK.
                    If MoveSingerPossition(Singer, Artist, Title, FileName, CInt(Position)) = False Then
                        Send("<Response MoveSong=""Declined""/>", LastClientReceived, False)
                    Else
                        Send("<Response MoveSong=""OK""/>", LastClientReceived, False)
                    End If
                Next

            Catch
                Send("<Response MoveSong=""Declined""/>", LastClientReceived, False)
            End Try

        Next

        nodes = doc.SelectNodes("//DeleteSong")
        For Each entry As XmlNode In nodes
            Dim Singer As String = ""
            Dim Artist As String = ""
            Dim Title As String = ""
            Dim FileName As String = ""
            Dim Pos As String = ""
            Dim TrackID As String = ""
            Try
                For Each node As XmlElement In {entry}

                    If node.HasAttribute("Singer") Then
                        Singer = Trim(AutoCapitalize(node.Attributes("Singer").Value))
                    End If
                    If node.HasAttribute("Artist") Then
                        Artist = Trim(AutoCapitalize(node.Attributes("Artist").Value))
                    End If
                    If node.HasAttribute("Title") Then
                        Title = Trim(AutoCapitalize(node.Attributes("Title").Value))
                    End If
                    If node.HasAttribute("FileName") Then
                        FileName = Trim(AutoCapitalize(node.Attributes("FileName").Value))
                    End If
                    If node.HasAttribute("Track_ID") Then
                        TrackID = Trim(AutoCapitalize(node.Attributes("Track_ID").Value))
                    End If

                Next

                ' The rotation entry is matched by singer and file name, with the song text built
                ' as "Artist - Title". For example, Artist "Queen" and Title "Bicycle" give "Queen
                ' - Bicycle".
                If FrmUserDB.SetSongInRotation(Singer, FileName, False, Artist & " - " & Title) Then

                    Send("<Response DeleteSong=""OK""/>", LastClientReceived, False)

                    System.Windows.Forms.Application.DoEvents()
                    ' The removal is broadcast to every non-legacy client, the sender included.
                    SendRotationChange("Removed", Singer, Artist, Title, FileName, TrackID, Pos)

                Else
                    Send("<Response DeleteSong=""Declined""/>", LastClientReceived, False)

                End If

            Catch
                Send("<Response DeleteSong=""Declined""/>", LastClientReceived, False)
            End Try

        Next

        'Singers will send these:
        nodes = doc.SelectNodes("//RequestSong")

        For Each entry As XmlNode In nodes

            ' Index n becomes SubItems(n) when the array is turned into a lsvRequests row below,
            ' and BtnAccept_Click reads those indexes back. Index 7 sits under the dummy column
            ' that UpdateRequestsDummyColumn resizes, so nothing is stored there.
            Dim SongAdd(9) As String
            SongAdd(0) = "" 'Singer
            SongAdd(1) = "" 'Artist
            SongAdd(2) = "" 'Title
            SongAdd(3) = "" 'DiscID
            ' Key starts as "0" so a request without a Key still has a transpose value.
            SongAdd(4) = "0"  'Key
            SongAdd(5) = "" 'FileName
            SongAdd(6) = "" 'Index
            SongAdd(7) = "" 'AllowDups
            SongAdd(8) = "" 'TrackID
            SongAdd(9) = "" 'InCase

            For Each node As XmlElement In {entry}

                If node.HasAttribute("Singer") Then
                    ' Only the singer is trimmed and capitalized. The ban check and the duplicate
                    ' check both use this form, while artist, title and the other fields are kept
                    ' exactly as sent.
                    SongAdd(0) = Trim(AutoCapitalize(node.Attributes("Singer").Value))
                    cc = IsKaraoQ(Handle)
                End If
                If node.HasAttribute("Artist") Then SongAdd(1) = node.Attributes("Artist").Value
                If node.HasAttribute("Title") Then SongAdd(2) = node.Attributes("Title").Value
                If node.HasAttribute("ID") Then SongAdd(3) = node.Attributes("ID").Value
                If node.HasAttribute("Key") Then
                    Dim Transpose As String = node.Attributes("Key").Value

                    If Transpose = "" Then Transpose = "0"

                    ' A leading "+" is dropped, and the value is parsed as Single and written with
                    ' two decimals. For example "+2" gives "2.00", "-1.5" gives "-1.50", and an
                    ' empty Key gives "0.00".
                    SongAdd(4) = Format(CType(Transpose.Replace("+", ""), Single), "#0.00")
                End If
                If node.HasAttribute("FileName") Then SongAdd(5) = node.Attributes("FileName").Value
                If node.HasAttribute("Index") Then SongAdd(6) = node.Attributes("Index").Value
                If node.HasAttribute("Track_ID") Then SongAdd(8) = node.Attributes("Track_ID").Value

                ' SongbookDB requests skip the request list and the auto-accept setting. They go
                ' straight to the rotation or to a file search, with In_Case fixed to "External"
                ' and no Track_ID lookup.
                If IsSongbookDB(Handle) Then
                    Send("<Responce RequestSong=""OK""/>", LastClientReceived, False)

                    TrackRequest.Singer = CStr(SongAdd(0))
                    TrackRequest.Artist = CStr(SongAdd(1))
                    TrackRequest.Title = CStr(SongAdd(2))
                    TrackRequest.DiscID = CStr(SongAdd(3))
                    TrackRequest.Key = SongAdd(4)
                    TrackRequest.TrackFile = SongAdd(5).ToString
                    TrackRequest.Index = CStr(SongAdd(6))
                    TrackRequest.Track_ID = CStr(SongAdd(8))
                    TrackRequest.In_Case = CStr("External")

                    If Config.RemotesEnable_DisplayIncommingComms_Option And Config.Verb_log Then
                        rtbComms.Text &= vbCrLf
                        rtbComms.Text &= "[" & Handle & "] (RequestSong Parser Output):" & vbCrLf & "Singer: " & TrackRequest.Singer.ToString & vbTab & "Artist: " & TrackRequest.Artist.ToString & vbTab & "Title: " & TrackRequest.Title.ToString & vbCrLf & "DiscID: " & TrackRequest.DiscID.ToString & vbTab & "Key: " & TrackRequest.Key.ToString & vbTab & "FileName: " & TrackRequest.TrackFile.ToString & vbTab & "Index: " & TrackRequest.Index.ToString & "Track_ID: " & TrackRequest.Track_ID.ToString & vbCrLf

                    End If

                    ' When the named file is not on disk, a background search is started with both
                    ' the request and the sender's socket. WaitForSearch comes first because
                    ' RunWorkerAsync throws while the worker is still busy.
                    If FileExists(TrackRequest.TrackFile) = False Then

                        If Config.RemotesEnable_DisplayIncommingComms_Option And Config.Verb_log Then
                            rtbComms.Text &= vbCrLf & "[" & Handle & "] (Starting File Search)" & vbCrLf
                        End If

                        ' A banned SongbookDB singer's request is dropped but is still answered
                        ' RequestAdded OK after a short pause.
                        If Not IsSingerBanned(TrackRequest.Singer) Then
                            WaitForSearch()
                            bgwSearch.WorkerReportsProgress = True
                            bgwSearch.WorkerSupportsCancellation = True
                            bgwSearch.RunWorkerAsync(New Object() {TrackRequest, LastClientReceived})
                        Else
                            lblStatus.Text = "Request From Banned Singer: '" & TrackRequest.Singer & "'"
                            PauseSeconds(0.2)
                            Send("<Responce RequestAdded=""OK""/>", LastClientReceived, False)
                        End If
                    Else
                        If Not IsSingerBanned(TrackRequest.Singer) Then
                            FrmMain.AddToRotation(TrackRequest)
                        Else
                            lblStatus.Text = "Request From Banned Singer: '" & TrackRequest.Singer & "'"
                            PauseSeconds(0.2)
                        End If
                        Send("<Responce RequestAdded=""OK""/>", LastClientReceived, False)
                    End If

                    CancelAlert()
                    Alert = ""

                Else
                    ' Auto-accept path: an allowed request is answered at once and added to the
                    ' rotation, or handed to a file search, without operator action.
                    If chkAutoAccept.Checked And Not IsSongbookDB(Handle) Then
                        If Not IsSingerBanned(SongAdd(0)) Then

                            Send("<Response RequestSong=""OK""/>", LastClientReceived, False)

                            Dim TagIDData As SearchRecord
                            TagIDData.Artist = ""
                            TagIDData.DiscID = ""
                            TagIDData.FileName = ""
                            TagIDData.FilePath = ""
                            TagIDData.Genre = ""
                            TagIDData.InCase = "External"
                            TagIDData.MediaType = ""
                            TagIDData.Track = ""
                            TagIDData.Track_ID = CStr(SongAdd(8))


                            ' With a Track_ID, the database record fills only the fields the
                            ' client left empty. For the file path, the database value also wins
                            ' when it differs, after a warning. For example, "c:\A.mp3" against
                            ' "C:\a.mp3" is equal ignoring case, so no warning is shown.
                            If CStr(SongAdd(8)) <> "" Then

                                TagIDData = Get_TrackData_From_Track_ID(CStr(SongAdd(8)))

                                If CStr(SongAdd(1)) = "" Then SongAdd(1) = TagIDData.Artist
                                If CStr(SongAdd(2)) = "" Then SongAdd(2) = TagIDData.Track
                                If CStr(SongAdd(3)) = "" Then SongAdd(3) = TagIDData.DiscID
                                If CStr(SongAdd(5)) = "" Then
                                    SongAdd(5) = TagIDData.FilePath
                                ElseIf CStr(SongAdd(5)).ToLower <> TagIDData.FilePath.ToLower Then
                                    MsgBox("The incoming filename data for the Track-ID does not match data in the database, Possible database rebuild and upload required.", MsgBoxStyle.Exclamation, "Data Error Detected")
                                    SongAdd(5) = TagIDData.FilePath
                                End If
                                If CStr(SongAdd(9)) = "" Then SongAdd(9) = TagIDData.InCase

                            End If

                            TrackRequest.Singer = CStr(SongAdd(0))
                            TrackRequest.Artist = CStr(SongAdd(1))
                            TrackRequest.Title = CStr(SongAdd(2))
                            TrackRequest.DiscID = CStr(SongAdd(3))
                            TrackRequest.Key = SongAdd(4)
                            TrackRequest.TrackFile = SongAdd(5).ToString
                            TrackRequest.Index = CStr(SongAdd(6))
                            TrackRequest.Track_ID = CStr(SongAdd(8))
                            TrackRequest.In_Case = CStr(SongAdd(9))

                            If Config.RemotesEnable_DisplayIncommingComms_Option And Config.Verb_log Then
                                rtbComms.Text &= vbCrLf
                                rtbComms.Text &= "[" & Handle & "] (RequestSong Parser Output):" & vbCrLf & "Singer: " & TrackRequest.Singer.ToString & vbTab & "Artist: " & TrackRequest.Artist.ToString & vbTab & "Title: " & TrackRequest.Title.ToString & vbCrLf & "DiscID: " & TrackRequest.DiscID.ToString & vbTab & "Key: " & TrackRequest.Key.ToString & vbTab & "FileName: " & TrackRequest.TrackFile.ToString & vbTab & "Index: " & TrackRequest.Index.ToString & "Track_ID: " & TrackRequest.Track_ID.ToString & vbCrLf

                            End If

                            ' The same existence test as the SongbookDB branch. A file that is
                            ' found is added to the rotation, acknowledged, and announced to every
                            ' non-legacy client as TrackAccepted.
                            If FileExists(TrackRequest.TrackFile) = False Then

                                If Config.RemotesEnable_DisplayIncommingComms_Option And Config.Verb_log Then
                                    rtbComms.Text &= vbCrLf & "[" & Handle & "] (Starting File Search)" & vbCrLf
                                End If

                                WaitForSearch()
                                bgwSearch.WorkerReportsProgress = True
                                bgwSearch.WorkerSupportsCancellation = True
                                bgwSearch.RunWorkerAsync(New Object() {TrackRequest, LastClientReceived})
                            Else
                                FrmMain.AddToRotation(TrackRequest)
                                Send("<Response RequestAdded=""OK""/>", LastClientReceived, False)
                                SendTrackAccepted(True, TrackRequest.Singer, TrackRequest.Artist, TrackRequest.Title, TrackRequest.TrackFile, TrackRequest.Track_ID)
                            End If

                            ' Nothing is left for the operator to approve, so the request alert is
                            ' cleared.
                            CancelAlert()

                        Else
                            lblStatus.Text = "Request From Banned Singer: '" & SongAdd(0) & "'"
                            ' A banned singer gets two replies, User_Banned then Declined, 50 ms
                            ' apart.
                            Send("<Response RequestSong=""User_Banned""/>", LastClientReceived, False)
                            System.Threading.Thread.Sleep(50)
                            Send("<Response RequestAdded=""Declined""/>", LastClientReceived, False)
                        End If

                    Else

                        ' Manual path: allowed requests are queued in lsvRequests, where
                        ' BtnAccept_Click later moves the selected one into the rotation.
                        If Not IsSingerBanned(SongAdd(0)) Then

                            Dim TagIDData As SearchRecord
                            TagIDData.Artist = ""
                            TagIDData.DiscID = ""
                            TagIDData.FileName = ""
                            TagIDData.FilePath = ""
                            TagIDData.Genre = ""
                            TagIDData.InCase = "External"
                            TagIDData.MediaType = ""
                            TagIDData.Track = ""
                            TagIDData.Track_ID = CStr(SongAdd(8))


                            If TagIDData.Track_ID <> "" Then

                                TagIDData = Get_TrackData_From_Track_ID(TagIDData.Track_ID)

                                If CStr(SongAdd(1)) = "" Then SongAdd(1) = TagIDData.Artist
                                If CStr(SongAdd(2)) = "" Then SongAdd(2) = TagIDData.Track
                                If CStr(SongAdd(3)) = "" Then SongAdd(3) = TagIDData.DiscID
                                If CStr(SongAdd(5)) = "" Then
                                    SongAdd(5) = TagIDData.FilePath
                                ElseIf CStr(SongAdd(5)).ToLower <> TagIDData.FilePath.ToLower Then
                                    MsgBox("The incoming filename data for the Track-ID does not match data in the database, Possible database rebuild and upload required.", MsgBoxStyle.Exclamation, "Data Error Detected")
                                    SongAdd(5) = TagIDData.FilePath
                                End If
                                If CStr(SongAdd(9)) = "" Then SongAdd(9) = TagIDData.InCase

                            End If

                            ' Duplicates are matched exactly on singer, artist, title and disc ID,
                            ' after the Track_ID fill-in. Key and file name are not compared, so
                            ' the same song with a different key still counts as already
                            ' requested.
                            If Not RequestExists(CStr(SongAdd(0)), CStr(SongAdd(1)), CStr(SongAdd(2)), CStr(SongAdd(3))) Then

                                Dim ThisItem As ListViewItem
                                ThisItem = New ListViewItem(SongAdd)
                                lsvRequests.Items.Add(ThisItem)

                                ' Adding a row can push the list past seven items, which changes
                                ' how wide the dummy column should be.
                                UpdateRequestsDummyColumn()

                                Send("<Response RequestSong=""OK""/>", LastClientReceived, False)
                                ' The 50 ms pause separates the RequestSong and RequestAdded
                                ' replies, the same pairing used for the banned and duplicate
                                ' answers.
                                System.Threading.Thread.Sleep(50)
                                Send("<Response RequestAdded=""OK""/>", LastClientReceived, False)

                                ' Starts the flashing request alert unless alerts are disabled,
                                ' and marks it as "Other" for this non-SongbookDB client.
                                EnableAlert(Handle)

                            Else
                                lblStatus.Text = "Request Exists.... Singer: '" & SongAdd(0) & "', Atrist: '" & SongAdd(1) & "', Track: '" & SongAdd(2) & "'"
                                Send("<Response RequestSong=""AlreadyExists""/>", LastClientReceived, False)
                                System.Threading.Thread.Sleep(50)
                                Send("<Response RequestAdded=""AlreadyExists""/>", LastClientReceived, False)
                                ' A duplicate leaves nothing new to approve, so any running alert
                                ' is stopped.
                                CancelAlert()
                            End If

                        Else
                            lblStatus.Text = "Request From Banned Singer: '" & SongAdd(0) & "'"
                            Send("<Response RequestSong=""User_Banned""/>", LastClientReceived, False)
                            System.Threading.Thread.Sleep(50)
                            Send("<Response RequestAdded=""Declined""/>", LastClientReceived, False)
                        End If


                    End If

                End If
                ' For a KaraoQ sender, "singer<TAB>trackid" is recorded for every RequestSong it
                ' sends, whether the request was accepted, queued, banned or a duplicate.
                If cc Then lstKaraoQ_Added.Add(CStr(SongAdd(0)) & vbTab & CStr(SongAdd(8)))

            Next

        Next


    End Sub

#End Region

End Class
