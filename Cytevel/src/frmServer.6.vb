' Handles the remote-request side of the server window: buttons and panels that act on the
' selected song request or on every connected client, menu items that store remote-related choices
' in Config, and a background search for a requested track in the library's *.krc case files.
' bgwSearch_DoWork runs on a worker thread, refills the shared Cases_List and Found_List, and
' reports a distinct-match count together with the requesting client. bgwSearch_ProgressChanged
' then picks one match (asking the user when there are several), passes it to
' FrmMain.AddToRotation and answers the client. Client sockets are taken from the Tag of each
' lsvClients row, and clients for which IsLegacy is True are either sent Chr(6)-prefixed plain
' text or skipped, while the others get single XML elements. The trailing types hold
' per-connection receive state and string records for singers and songs.
Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports System.Threading
Imports System.ComponentModel

Partial Public Class frmServer
    Inherits System.Windows.Forms.Form

#Region "RemoteServer Performance"

    ''' <summary>
    ''' Dismisses the alert and sends the main form behind. When the pending alert is "Songbook" it
    ''' shows the plugin for AlertScocket; any exception from ShowPlugin is swallowed, so Alert is
    ''' still reset to "" and a later click does nothing extra.
    ''' </summary>
    Private Sub lblAlert_Click(sender As System.Object, e As System.EventArgs) Handles lblAlert.Click
        CancelAlert()
        FrmMain.SendToBack()
        If Alert = "Songbook" Then

            Try
                ShowPlugin(AlertScocket)
            Catch
            End Try
        End If
        Alert = ""
    End Sub

    Private Sub btnCloseConnection_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseConnection.Click
        ' Only a connected socket is closed, but CheckConnectionClosed is set even when the
        ' selected client was already disconnected.
        If LastClientSelected.Connected = True Then
            LastClientSelected.Close()
        End If
        CheckConnectionClosed = True
    End Sub

    Private Sub btnDecline_Click(sender As System.Object, e As System.EventArgs) Handles btnDecline.Click

        ' A request row must be selected, because SelectedItems.Item(0) throws when nothing is
        ' selected. The column indices used are 0 singer, 1 artist, 2 title, 5 track file and 8
        ' track id. The shared TrackRequest field is overwritten on every decline.
        TrackRequest.Singer = lsvRequests.SelectedItems.Item(0).SubItems(0).Text
        TrackRequest.Artist = lsvRequests.SelectedItems.Item(0).SubItems(1).Text
        TrackRequest.Title = lsvRequests.SelectedItems.Item(0).SubItems(2).Text
        TrackRequest.TrackFile = lsvRequests.SelectedItems.Item(0).SubItems(5).Text
        TrackRequest.Track_ID = lsvRequests.SelectedItems.Item(0).SubItems(8).Text

        ' The decline is sent before the row is removed, because RemoveAt finds the row through
        ' the current selection, and that selection is gone once the row is removed.
        SendTrackAccepted(False, TrackRequest.Singer, TrackRequest.Artist, TrackRequest.Title, TrackRequest.TrackFile, TrackRequest.Track_ID)
        lsvRequests.Items.RemoveAt(lsvRequests.SelectedItems.Item(0).Index)

        UpdateRequestsDummyColumn()
        lsvRequests.Refresh()
    End Sub


    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click
        ' Centres the dialog over this form: with Left 100, Width 600 and a dialog 300 wide, Left
        ' = 100 + 300 - 150 = 250. The Double result is converted to an Integer on assignment.
        frmEdit_Singer_Track.StartPosition = Windows.Forms.FormStartPosition.Manual
        frmEdit_Singer_Track.Left = Me.Left + (Me.Width / 2) - (frmEdit_Singer_Track.Width / 2)
        frmEdit_Singer_Track.Top = (Me.Top + (Me.Height / 2) - (frmEdit_Singer_Track.Height / 2))
        ' Columns 0 to 4 are copied into the dialog, and they are written back only when the
        ' dialog's OK flag is True. Cancelling leaves the row untouched.
        frmEdit_Singer_Track.tbxSinger.Text = lsvRequests.SelectedItems(0).SubItems(0).Text
        frmEdit_Singer_Track.txtArtist.Text = lsvRequests.SelectedItems(0).SubItems(1).Text
        frmEdit_Singer_Track.txtTitle.Text = lsvRequests.SelectedItems(0).SubItems(2).Text
        frmEdit_Singer_Track.txtDiscID.Text = lsvRequests.SelectedItems(0).SubItems(3).Text
        frmEdit_Singer_Track.lblKey.Text = lsvRequests.SelectedItems(0).SubItems(4).Text
        frmEdit_Singer_Track.ShowDialog()
        If frmEdit_Singer_Track.OK = True Then
            lsvRequests.SelectedItems(0).SubItems(0).Text = frmEdit_Singer_Track.tbxSinger.Text
            lsvRequests.SelectedItems(0).SubItems(1).Text = frmEdit_Singer_Track.txtArtist.Text
            lsvRequests.SelectedItems(0).SubItems(2).Text = frmEdit_Singer_Track.txtTitle.Text
            lsvRequests.SelectedItems(0).SubItems(3).Text = frmEdit_Singer_Track.txtDiscID.Text
            lsvRequests.SelectedItems(0).SubItems(4).Text = frmEdit_Singer_Track.lblKey.Text
        End If
    End Sub

    Private Sub btnBan_Click(sender As System.Object, e As System.EventArgs) Handles btnBan.Click
        ' The button text acts as a mode. With "Ban", the first column of the selected request is
        ' added to the banned list, with no duplicate check, so the same singer can be listed
        ' twice. With any other text, the selected banned entry is removed and the text is reset
        ' to "Ban". Either way the button ends disabled.
        If btnBan.Text = "Ban" Then
            Dim X = MsgBox("Add Singer To 'Banned' List?", MsgBoxStyle.YesNo, "Ban Singer")
            Select Case X
                Case MsgBoxResult.Yes
                    lstBannedUsers.Items.Add(lsvRequests.SelectedItems(0).Text)
                Case MsgBoxResult.No
            End Select
        Else
            If lstBannedUsers.SelectedItems.Count > 0 Then
                Dim X = MsgBox("Remove Singer From 'Banned' List?", MsgBoxStyle.YesNo, "Remove Ban")
                Select Case X
                    Case MsgBoxResult.Yes
                        ' The selection is checked again after the modal box closes, before
                        ' anything is removed.
                        If lstBannedUsers.SelectedItems.Count > 0 Then
                            lstBannedUsers.Items.Remove(lstBannedUsers.SelectedItem)
                        End If
                    Case MsgBoxResult.No
                End Select
            End If
            btnBan.Text = "Ban"
        End If

        btnBan.Enabled = False
    End Sub

    Private Sub btnMessageAll_Click(sender As System.Object, e As System.EventArgs) Handles btnMessageAll.Click

        ' send the message to all clients
        Dim index As Integer
        ' Walks the client rows from last to first. Each row's Tag must hold a Socket. Legacy
        ' clients get the raw text prefixed with Chr(6) and the third Send argument True. Other
        ' clients get the text passed through XML_Format and placed inside a quote-delimited
        ' MessageClientUser attribute.
        For index = lsvClients.Items.Count - 1 To 0 Step -1

            Dim workSocket As Socket
            workSocket = lsvClients.Items(index).Tag
            If IsLegacy(workSocket.Handle.ToString()) = True Then
                Send(Chr(6) & tbxUserMessage.Text, workSocket, True)
            Else
                Send("<Msg MessageClientUser=" & Chr(34) & XML_Format(tbxUserMessage.Text) & Chr(34) & "/>", workSocket, False)
            End If
        Next index
    End Sub

    Private Sub btnCloseAll_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseAll.Click

        ' check all clients for connection
        Dim index As Integer
        ' Closes every still-connected client socket but leaves the rows in lsvClients.
        ' CheckConnectionClosed is then set once for the whole batch.
        For index = lsvClients.Items.Count - 1 To 0 Step -1

            Dim workSocket As Socket
            workSocket = lsvClients.Items(index).Tag

            'Check each client.
            If workSocket.Connected = True Then
                workSocket.Close()

            End If
        Next index
        CheckConnectionClosed = True

    End Sub

    ''' <summary>
    ''' The same alert dismissal as lblAlert_Click, without sending the main form back. Because it
    ''' also handles lsvRequests.Click, clicking the request list clears a pending alert too.
    ''' </summary>
    Private Sub Panel2_Click(sender As System.Object, e As System.EventArgs) Handles Panel2.Click, lsvRequests.Click
        CancelAlert()
        If Alert = "Songbook" Then
            Try
                ShowPlugin(AlertScocket)
            Catch
            End Try
        End If
        Alert = ""
    End Sub

    ''' <summary>
    ''' Same alert dismissal as Panel2_Click, for clicks on this panel.
    ''' </summary>
    Private Sub Panel3_Click(sender As System.Object, e As System.EventArgs) Handles Panel3.Click
        CancelAlert()
        If Alert = "Songbook" Then
            Try
                ShowPlugin(AlertScocket)
            Catch
            End Try
        End If
        Alert = ""
    End Sub

    ''' <summary>
    ''' Same alert dismissal as Panel2_Click, for clicks on this panel.
    ''' </summary>
    Private Sub Panel1_Click(sender As System.Object, e As System.EventArgs) Handles Panel1.Click
        CancelAlert()
        If Alert = "Songbook" Then
            Try
                ShowPlugin(AlertScocket)
            Catch
            End Try
        End If
        Alert = ""
    End Sub

    ''' <summary>
    ''' Same alert dismissal as Panel2_Click, for clicks on the banned-singers label.
    ''' </summary>
    Private Sub lblBannedSingers_Click(sender As System.Object, e As System.EventArgs) Handles lblBannedSingers.Click
        CancelAlert()
        If Alert = "Songbook" Then
            Try
                ShowPlugin(AlertScocket)
            Catch
            End Try
        End If
        Alert = ""
    End Sub

    ''' <summary>
    ''' Same alert dismissal as Panel2_Click, for clicks on the requested-tracks label.
    ''' </summary>
    Private Sub lblRequestedTracks_Click(sender As System.Object, e As System.EventArgs) Handles lblRequestedTracks.Click
        CancelAlert()
        If Alert = "Songbook" Then
            Try
                ShowPlugin(AlertScocket)
            Catch
            End Try
        End If
        Alert = ""

    End Sub

    Private Sub mnuDisplayIncommingComms_Click(sender As System.Object, e As System.EventArgs) Handles mnuDisplayIncommingComms.Click
        DisplayComms(mnuDisplayIncommingComms.Checked)
    End Sub

    ''' <summary>
    ''' When shown, the form height is 595 / FontCorrection; for 0.8 that gives 743.75, stored as
    ''' 744. When hidden, the height comes from a fixed table keyed on exact FontCorrection values
    ''' minus rtbComms.Height: with 0.67 and a box height of 200 it is 868 - 200 = 668, and unlisted
    ''' values fall back to 595. In both states lblStatus ends at x = 608 (190 + 418 and 7 + 601).
    ''' </summary>
    Private Sub DisplayComms(Enable As Boolean)
        If Enable = True Then
            rtbComms.Visible = True
            lblComms.Visible = True
            Me.Height = 595 / FontCorrection
            lblStatus.Width = 418
            lblStatus.Left = 190
        Else
            rtbComms.Visible = False
            lblComms.Visible = False
            Select Case FontCorrection
                Case 1 : Me.Height = 595 - rtbComms.Height
                Case 0.8F : Me.Height = 723 - rtbComms.Height
                Case 0.67F : Me.Height = 868 - rtbComms.Height
                Case 0.57F : Me.Height = 1023 - rtbComms.Height
                Case 0.5F : Me.Height = 1170 - rtbComms.Height
                Case Else
                    Me.Height = 595 - rtbComms.Height
            End Select
            lblStatus.Width = 601
            lblStatus.Left = 7
        End If
        ' Stores the choice in Config, so it persists beyond this call.
        Config.RemotesDisplayIncommingComms = Enable
    End Sub

    Private Sub mnuShutdownClientApplications_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles mnuShutdownClientApplications.CheckedChanged
        Config.RemotesShutdownClientOnExit = mnuShutdownClientApplications.Checked
    End Sub

    Private Sub mnuShutdownClientApplications_Click(sender As System.Object, e As System.EventArgs) Handles mnuShutdownClientApplications.Click

    End Sub

    Private Sub mnuDisableRequestAlerts_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles mnuDisableRequestAlerts.CheckedChanged
        Config.RemotesDisableRequestAlerts = mnuDisableRequestAlerts.Checked
    End Sub

    Private Sub mnuDisableRequestAlerts_Click(sender As System.Object, e As System.EventArgs) Handles mnuDisableRequestAlerts.Click
    End Sub

    ''' <summary>
    ''' Config is updated before the broadcast, so clients are told the value that is now stored.
    ''' </summary>
    Private Sub chkAutoAccept_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAutoAccept.CheckedChanged
        Config.RemotesAutoAccept = chkAutoAccept.Checked
        SendAutoExceptStatus()
    End Sub

    ''' <summary>
    ''' Subdirectories are walked before each directory's own files. Results are appended to
    ''' Cases_List without clearing it, so the caller must clear it first. An unreadable directory
    ''' throws and ends the whole listing. A three-letter pattern such as "*.krc" also matches
    ''' longer extensions that begin with krc.
    ''' </summary>
    Private Sub RecursiveDirectoryList(sDirectory As String, sExt As String)
        Dim dirInfo As New DirectoryInfo(sDirectory)
        Dim subDir As DirectoryInfo
        Dim file As FileInfo
        For Each subDir In dirInfo.GetDirectories
            RecursiveDirectoryList(subDir.FullName, sExt)
        Next

        For Each file In dirInfo.GetFiles(sExt)
            Cases_List.Add(file.FullName)
        Next
    End Sub

    ''' <summary>
    ''' Holds one song request as strings. Because it is a Structure, each assignment or list Add
    ''' stores an independent copy of the field values at that moment.
    ''' </summary>
    Structure RequestData
        Dim Singer As String
        Dim Artist As String
        Dim Title As String
        Dim DiscID As String
        Dim Key As String
        Dim TrackFile As String
        Dim Index As String
        Dim Track_ID As String
        Dim In_Case As String
    End Structure

    ''' <summary>
    ''' These delegate types carry the client-handling signatures. _TX has the same parameter list
    ''' as the Send calls in this file.
    ''' </summary>
    Public Delegate Sub _AddClient(client As Socket)
    Public Delegate Function _IsLegacy(pstrID As String) As Object
    Public Delegate Function _ItemsExists(pstrID As String) As Object
    Public Delegate Sub _Read(msg As String, Handle As String, Client As Socket)
    Public Delegate Sub _RemoveItems(pstrID As String)
    Public Delegate Sub _TX(msg As String, client As Socket, Ascii As Boolean)

    ''' <summary>
    ''' e.Argument must be an Object array holding the RequestData at index 0 and the requesting
    ''' client at index 1. The client is passed through untouched, so ProgressChanged can reply to
    ''' it. Both shared lists are cleared first, so each search starts empty.
    ''' </summary>
    Private Sub bgwSearch_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwSearch.DoWork

        Dim data As Object() = CType(e.Argument, Object())
        Dim Singer As String = ""
        Dim RequestData As RequestData = data(0)
        Dim SrcDiscID As String = ""
        Dim SrcUpperDiscID As String = ""
        Dim Track_File As String = RequestData.TrackFile
        ' One Record1 instance is reused for every record that is read.
        Dim Row As New Record1
        Cases_List.Clear()
        Found_List.Clear()
        ' Every search rescans the whole library tree under Config.LibPath for case files.
        RecursiveDirectoryList(Config.LibPath, "*.krc")
        Dim I As Integer = 0
        For C2 As Integer = 0 To Cases_List.Count - 1
            Dim Case_File As String = Cases_List(C2).ToString()
            Dim Exist As Boolean = False
            If File_Exists(Case_File, Exist) Then

                Try

                    ' Len returns the string length, and any non-zero length converts to True
                    ' here.
                    If Len(Case_File) Then
                        'if we are correctly set with an existing KRC case file...

                        Dim LogReader As BinaryReader
                        Dim LogLen As Integer
                        Dim FN As Single = FreeFile()
                        Using FS As New FileStream(Case_File, FileMode.Open, FileAccess.Read)
                        LogReader = New BinaryReader(FS)
                        'Open file for reading
                        LogReader.BaseStream.Seek(0, SeekOrigin.Begin)
                        LogLen = FS.Length
                        ' Lowercases and removes spaces, so "AB 12" becomes "ab12". The DiscID
                        ' read from each record below is normalized the same way.
                        SrcUpperDiscID = Trim(RequestData.DiscID.ToLower.Replace(" ", ""))
                        ' Each record is eight length-prefixed strings read by
                        ' BinaryReader.ReadString in a fixed order. If a file ends mid-record,
                        ' ReadString throws, and the Catch abandons the rest of that file only.
                        ' Matches already added stay, and the loop moves on to the next case file.
                        While FS.Position < LogLen          'Do until after Record Length 

                            Row.Ind = LogReader.ReadString     'Read Song Number
                            Row.Artist = LogReader.ReadString     'Read Artist
                            Row.Track = LogReader.ReadString     'Read Song Name
                            Row.Genre = LogReader.ReadString.ToString    'Read Genre
                            Row.FileName = LogReader.ReadString     'Read Lyric File Path and Name
                            Row.SaveTime = LogReader.ReadString     'Read Save Timestamp
                            Row.MediaType = LogReader.ReadString     'Read Media Type
                            Row.DiscID = LogReader.ReadString     'Read DiscID
                            Dim DiscID As String
                            DiscID = Trim(Row.DiscID.ToLower.Replace(" ", ""))
                            ' InStr returns a position above zero when the requested name appears
                            ' anywhere in the record's file name, compared as text. For example,
                            ' "song.cdg" matches both "c:\lib\song.cdg" and "c:\lib\mysong.cdg".
                            If InStr(Trim(Row.FileName.ToLower), Trim(Track_File.ToLower), CompareMethod.Text) Then
                                ' The matched path is written into the copy before it is added, so
                                ' each found entry carries its own library path; the search key
                                ' stays the requested name (Track_File).
                                RequestData.TrackFile = Row.FileName
                                Dim Found As Boolean = False
                                For c As Integer = 0 To Found_List.Count - 1
                                    Dim item As RequestData = Found_List(c)
                                    If item.TrackFile.ToLower = Row.FileName.ToLower Then
                                        Found = True
                                        Exit For
                                    End If
                                Next
                                If Not Found Then
                                    I += 1
                                    Found_List.Add(RequestData)
                                End If

                            End If
                            Application.DoEvents()
                        End While
                        LogReader.Close()
                        FS.Close()
                        End Using
                    End If
                Catch Ex As Exception
                End Try
            End If
            ' With low priority on, each case file adds at least 5 ms; for 200 case files that is
            ' at least one extra second.
            If Config.LowSearchPriority Then Thread.Sleep(5)

        Next C2
        ' Reports once, at the end, with the match count and the client. BackgroundWorker raises
        ' ProgressChanged through the synchronization context of the thread that started it, so
        ' the dialogs below run there.
        bgwSearch.ReportProgress(0, New Object() {I, data(1)})
    End Sub

    ''' <summary>
    ''' Chooses by the distinct-match count: 0 sends a failure reply and a message box, more than 1
    ''' lets the user pick, and exactly 1 uses the only entry.
    ''' </summary>
    Private Sub bgwSearch_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwSearch.ProgressChanged
        Dim data As Object() = CType(e.UserState, Object())

        Dim x As Integer = data(0)
        Dim Socket_Handle As String = data(1).Handle.ToString

        Dim RequestData As RequestData
        If x = 0 Then
            ' The reply element is spelled Responce for clients that IsSongbookDB identifies, and
            ' Response for all others. Each branch below keeps that split.
            If IsSongbookDB(Socket_Handle) Then
                Send("<Responce RequestAdded=" & Chr(34) & "Failed" & Chr(34) & "/>", data(1), False)
            Else
                Send("<Response RequestAdded=" & Chr(34) & "Failed" & Chr(34) & "/>", data(1), False)
            End If
            MsgBox("Unable to locate Track in the Database", MsgBoxStyle.Information, "Track Missing From Database.")
            If Config.RemotesEnable_DisplayIncommingComms_Option And Config.Verb_log Then
                rtbComms.Text += vbCrLf
                rtbComms.Text += "[" & Socket_Handle & "] (RequestSong File Search Output): Nothing Found."
            End If
        ElseIf x > 1 Then
            ' Gives the dialog the shared Found_List with SelectedIndex preset to 0. The entry at
            ' whatever index the dialog leaves is the one used.
            frmChooseTrack.Found_List = Found_List
            frmChooseTrack.SelectedIndex = 0
            frmChooseTrack.StartPosition = Windows.Forms.FormStartPosition.Manual
            ' Centres over FrmMain rather than this form, using the same arithmetic as
            ' BtnEdit_Click.
            frmChooseTrack.Left = FrmMain.Left + (FrmMain.Width / 2) - (frmChooseTrack.Width / 2)
            frmChooseTrack.Top = (FrmMain.Top + (FrmMain.Height / 2) - (frmChooseTrack.Height / 2))
            frmChooseTrack.ShowDialog()
            RequestData = Found_List(frmChooseTrack.SelectedIndex)
            If IsSongbookDB(Socket_Handle) Then
                ' The reply reports OK only when AddToRotation returns True.
                If FrmMain.AddToRotation(RequestData) Then
                    Send("<Responce RequestAdded=" & Chr(34) & "OK" & Chr(34) & "/>", data(1), False)
                Else
                    Send("<Responce RequestAdded=" & Chr(34) & "Failed" & Chr(34) & "/>", data(1), False)
                End If
            Else
                If FrmMain.AddToRotation(RequestData) Then
                    Send("<Response RequestAdded=" & Chr(34) & "OK" & Chr(34) & "/>", data(1), False)
                Else
                    Send("<Response RequestAdded=" & Chr(34) & "Failed" & Chr(34) & "/>", data(1), False)
                End If
            End If
            ' Logs the chosen entry, whose TrackFile is the matched library path rather than the
            ' requested name.
            If Config.RemotesEnable_DisplayIncommingComms_Option And Config.Verb_log Then
                rtbComms.Text += vbCrLf
                rtbComms.Text += "[" & Socket_Handle & "] (RequestSong File Search Output):" & vbCrLf & "Singer: " & RequestData.Singer.ToString() &
                                 vbTab & "Artist: " & RequestData.Artist.ToString() &
                                 vbTab & "Title: " & RequestData.Title.ToString() & vbCrLf &
                                 "DiscID: " & RequestData.DiscID.ToString() &
                                 vbTab & "Key: " & RequestData.Key.ToString() &
                                 vbTab & "FileName: " & RequestData.TrackFile.ToString() &
                                 vbTab & "Index: " & RequestData.Index.ToString() & vbCrLf

            End If

        Else
            ' Exactly one distinct match, so no choice is offered.
            RequestData = Found_List(0)
            If IsSongbookDB(Socket_Handle) Then
                If FrmMain.AddToRotation(RequestData) Then
                    Send("<Responce RequestAdded=" & Chr(34) & "OK" & Chr(34) & "/>", data(1), False)
                Else
                    Send("<Responce RequestAdded=" & Chr(34) & "Failed" & Chr(34) & "/>", data(1), False)
                End If
            Else
                If FrmMain.AddToRotation(RequestData) Then
                    Send("<Response RequestAdded=" & Chr(34) & "OK" & Chr(34) & "/>", data(1), False)
                Else
                    Send("<Response RequestAdded=" & Chr(34) & "Failed" & Chr(34) & "/>", data(1), False)
                End If
            End If
            If Config.RemotesEnable_DisplayIncommingComms_Option And Config.Verb_log Then
                rtbComms.Text += vbCrLf
                rtbComms.Text += "[" & Socket_Handle & "] (RequestSong File Search Output):" & vbCrLf & "Singer: " & RequestData.Singer.ToString() &
                                 vbTab & "Artist: " & RequestData.Artist.ToString() &
                                 vbTab & "Title: " & RequestData.Title.ToString() & vbCrLf &
                                 "DiscID: " & RequestData.DiscID.ToString() &
                                 vbTab & "Key: " & RequestData.Key.ToString() &
                                 vbTab & "FileName: " & RequestData.TrackFile.ToString() &
                                 vbTab & "Index: " & RequestData.Index.ToString() & vbCrLf
            End If
        End If

    End Sub

    Private Sub bgwSearch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwSearch.RunWorkerCompleted

        ' The finish marker appears only when the comms option and verbose logging are both on,
        ' the same condition as the search log lines.
        If Config.RemotesEnable_DisplayIncommingComms_Option And Config.Verb_log Then
            rtbComms.Text += vbCrLf & "(File Search Finished)" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Runs only while remote access is enabled. Only non-legacy clients are told; legacy clients
    ''' receive nothing. Checked.ToString yields "True" or "False" for the attribute value.
    ''' </summary>
    Private Sub SendAutoExceptStatus()
        If Config.RemoteEnabled Then

            For index As Integer = lsvClients.Items.Count - 1 To 0 Step -1

                Dim workSocket As Socket
                workSocket = lsvClients.Items(index).Tag

                If Not IsLegacy(workSocket.Handle.ToString()) Then
                    Send("<Msg" & " AutoAccept=" & Chr(34) & chkAutoAccept.Checked.ToString & Chr(34) & "/>", workSocket, False)
                End If
            Next index
        End If
    End Sub

    Private Sub frmServer_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fills the whole form with a vertical gradient from black at the top to BackColor at the
        ' bottom. Using disposes the brush after each paint.
        Dim rect = New Rectangle(0, 0, Me.Width, Me.Height)
        Using br = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.Black, Me.BackColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(br, rect)
        End Using
    End Sub

    Private Sub btnSongbookSignup_Click(sender As Object, e As EventArgs) Handles btnSongbookSignup.Click

    End Sub

    Private Sub mnuSetSingerInRotation_Click(sender As Object, e As EventArgs) Handles mnuSetSingerInRotation.Click
        Config.RemotesAutoSetSingerInRotation = mnuSetSingerInRotation.Checked
    End Sub

    Private Sub mnuSignUpForSongbookDB_Click(sender As Object, e As EventArgs) Handles mnuSignUpForSongbookDB.Click
        ' Process.Start opens the address held in the application settings with the system's
        ' default handler.
        Dim ALTAVOPluginWEBPage As String = My.Settings.SongbookDBSignUpURL
        System.Diagnostics.Process.Start(ALTAVOPluginWEBPage)

    End Sub

    Private Sub btnSongbookSignup_MouseClick(sender As Object, e As MouseEventArgs) Handles btnSongbookSignup.MouseClick
        ' Opens the plugin menu at the click point, relative to the button that was clicked.
        cmsPlugins.Show(sender, e.Location)
    End Sub

    Private Sub mnuStartSongbookPlugin_Click(sender As Object, e As EventArgs) Handles mnuStartSongbookPlugin.Click

        ' Or evaluates both sides, so File_Exists is called even when the path is empty.
        If SongBookPluginPath = "" Or Not File_Exists(SongBookPluginPath) Then
            Me.Hide()
            Me.Show()
            MsgBox("Cytevel is unable to find ‘SongbookDB’ plugin so Cytevel cannot start it!!", MsgBoxStyle.Exclamation, "Error")
        Else
            ' The plugin is launched only when no application with that name is already running,
            ' which avoids starting a second copy.
            If Not ApplicationRunning("SongbookDB ALTAVO Requests Plugin") Then
                System.Diagnostics.Process.Start(SongBookPluginPath)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the font currently assigned to the plugin menu, so it can be disposed when the next
    ''' opening builds a replacement.
    ''' </summary>
    Private PluginsMenuFont As Font

    Private Sub cmsPlugins_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsPlugins.Opening
        ' The size is Config.FontSize * FontCorrection / 1.05; with 10 and 1 that is about 9.52
        ' points.
        Dim fnt As Font = New Font("Microsoft Sans Serif", Config.FontSize * (FontCorrection / Csingle(1.05)), FontStyle.Bold)

        cmsPlugins.Font = fnt
        mnuSignUpForSongbookDB.Font = fnt

        mnuAutostartSongbookDBPlugin.Font = fnt
        mnuStartSongbookPlugin.Font = fnt
        mnuShowSongbookDB.Font = fnt
        mnuDisableRequestAlerts.Font = fnt
        mnuDisplayIncommingComms.Font = fnt
        mnuShutdownClientApplications.Font = fnt
        ' The old font is disposed only after the new one has been assigned to the menu items
        ' listed above.
        If PluginsMenuFont IsNot Nothing Then PluginsMenuFont.Dispose()
        PluginsMenuFont = fnt


        ' Check marks are reloaded from Config on each opening, so they match the stored settings.
        mnuShutdownClientApplications.Checked = Config.RemotesShutdownClientOnExit
        mnuDisableRequestAlerts.Checked = Config.RemotesDisableRequestAlerts
        mnuDisplayIncommingComms.Checked = Config.RemotesDisplayIncommingComms
        mnuDisplayIncommingComms.Visible = Config.RemotesEnable_DisplayIncommingComms_Option
        mnuSetSingerInRotation.Checked = Config.RemotesAutoSetSingerInRotation

        ' Show is enabled only while the plugin is running. Start is enabled only when the plugin
        ' is not running and its executable exists at a fixed install path, while
        ' mnuStartSongbookPlugin_Click launches SongBookPluginPath.
        If ApplicationRunning("SongbookDB ALTAVO Requests Plugin") Then
            mnuStartSongbookPlugin.Enabled = False
            mnuShowSongbookDB.Enabled = True
        Else
            If File_Exists("C:\Program Files (x86)\SongbookDB ALTAVO Requests Plugin\SongbookDB ALTAVO Requests Plugin.exe") Then
                mnuStartSongbookPlugin.Enabled = True
            Else
                mnuStartSongbookPlugin.Enabled = False
            End If
            mnuShowSongbookDB.Enabled = False
        End If
        mnuAutostartSongbookDBPlugin.Checked = Config.RemotesAutoStartSongbookDB

        ' This only ever makes the item visible; nothing here hides it again.
        If File_Exists("C:\Program Files (x86)\SongbookDB ALTAVO Requests Plugin\SongbookDB ALTAVO Requests Plugin.exe") Then
            mnuSongBookDB.Visible = True
        End If

    End Sub

    Private Sub mnuAutostartSongbookDBPlugin_Click(sender As Object, e As EventArgs) Handles mnuAutostartSongbookDBPlugin.Click
        Config.RemotesAutoStartSongbookDB = mnuAutostartSongbookDBPlugin.Checked
    End Sub

    Private Sub lblAlert_MouseDown(sender As Object, e As MouseEventArgs) Handles lblAlert.MouseDown

    End Sub

    Private Sub mnuShowSongbookDB_Click(sender As Object, e As EventArgs) Handles mnuShowSongbookDB.Click
        ' Shows the plugin for every client row whose third column reads "SongbookDB", after
        ' sending this form and the main form to the back. Exceptions are swallowed per row, so
        ' the remaining rows are still processed.
        For index As Integer = lsvClients.Items.Count - 1 To 0 Step -1

            Dim workSocket As Socket
            workSocket = lsvClients.Items(index).Tag
            Dim TagStr = lsvClients.Items(index).SubItems(2).Text
            If TagStr = "SongbookDB" Then
                Try
                    Me.SendToBack()
                    FrmMain.SendToBack()
                    ShowPlugin(workSocket)
                Catch
                End Try
            End If
        Next index
    End Sub

    Private Sub mnuCopy_Click(sender As Object, e As EventArgs) Handles mnuCopy.Click
        rtbComms.Copy()
    End Sub

    Private Sub mnuClear_Click(sender As Object, e As EventArgs) Handles mnuClear.Click
        rtbComms.Clear()
    End Sub

    Private Sub mnuSongBookDB_Click(sender As Object, e As EventArgs) Handles mnuSongBookDB.Click
    End Sub

#End Region

End Class

''' <summary>
''' Holds receive state for a single connection. Because VB array declarations give the upper bound,
''' buffer has BufferSize + 1 = 1025 bytes.
''' </summary>
Public Class StateObject
    ' Client socket.
    Public workSocket As Socket = Nothing
    ' Size of receive buffer.
    Public Const BufferSize As Integer = 1024
    ' Receive buffer.
    Public buffer(BufferSize) As Byte
    ' Received data string.
    Public sb As New StringBuilder()
End Class

''' <summary>
''' Differs from SingerInfoData in naming (singer, Mail, Times_Up) and has no Venue. All fields are
''' strings.
''' </summary>
Friend Structure XML_Data
    Public singer As String
    Public First As String
    Public Last As String
    Public Phone As String
    Public Mail As String
    Public Comment As String
    Public Times_Up As String
End Structure

Friend Structure SingerInfoData
    Public SingerAlias As String
    Public Venue As String
    Public First As String
    Public Last As String
    Public Phone As String
    Public Email As String
    Public Comment As String
    Public TimesUp As String
End Structure

''' <summary>
''' Every field is a string, including Index and InRotation. The disc field here is spelled DiskID,
''' unlike RequestData.DiscID.
''' </summary>
Friend Structure SongData
    Public Song As String
    Public Key As String
    Public SungDate As String
    Public CaseName As String
    Public FileName As String
    Public MediaType As String
    Public Index As String
    Public DiskID As String
    Public InRotation As String
End Structure
