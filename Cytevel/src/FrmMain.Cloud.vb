Imports System.ComponentModel

Partial Class FrmMain

#Region "Cloud menus"

    Private Sub mnuKaraokeCloudProSubscription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKaraokeCloudProSubscription.Click
        KaraokeCloudProForm1.ShowDialog(Me)
    End Sub

    Private Sub mnuIncludeTracksToBeRetrieved_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIncludeTracksToBeRetrieved.Click
        mnuIncludeTracksToBeRetrieved.Checked = Not mnuIncludeTracksToBeRetrieved.Checked
        ' The menu tick is the only source for the setting, so the Config value always matches
        ' what the menu shows.
        Config.MasterTSVIncAllCloud = mnuIncludeTracksToBeRetrieved.Checked
    End Sub

    ''' <summary>
    ''' The two cloud search filters have no setting behind them yet; the item only shows its state.
    ''' </summary>
    Private Sub mnuKCPFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKCPNoLyrics.Click, mnuKCPNoTriviaTracks.Click
        ' Both filter items share this handler, so the sender cast flips whichever item was
        ' clicked.
        CType(sender, ToolStripMenuItem).Checked = Not CType(sender, ToolStripMenuItem).Checked
    End Sub

    Private Sub mnuS_A_T_AutoDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuS_A_T_AutoDownload.Click
        mnuS_A_T_AutoDownload.Checked = Not mnuS_A_T_AutoDownload.Checked
        Config.Select_A_TrackEnable = mnuS_A_T_AutoDownload.Checked
    End Sub

    Private Sub mnuS_A_T_Hide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuS_A_T_Hide.Click
        mnuS_A_T_Hide.Checked = Not mnuS_A_T_Hide.Checked
        Config.Select_A_TrackHideCase = mnuS_A_T_Hide.Checked
    End Sub

    Private Sub mnuS_A_T_SaveTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuS_A_T_SaveTo.Click
        ' The dialog opens on the current save path, and the setting changes only on OK, so Cancel
        ' keeps the old folder.
        FolderBrowserDialog1.SelectedPath = Config.Select_A_TrackSavePath
        If FolderBrowserDialog1.ShowDialog(Me) = DialogResult.OK Then Config.Select_A_TrackSavePath = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub mnuS_A_T_UpdateNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuS_A_T_UpdateNow.Click
        ' RunWorkerAsync throws on a busy BackgroundWorker, so a click during an update is ignored
        ' rather than starting a second run.
        If Not bgwLoad_Select_A_Track.IsBusy Then bgwLoad_Select_A_Track.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' frmPurchaseSong buys the track selected in the list last clicked (DownloadSong reads it).
    ''' </summary>
    Private Sub mnuPurchase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGetTrack.Click, mnuPurchaseSong.Click, mnuPurchaseTrack.Click
        frmPurchaseSong.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Queues the search list's cloud track for bgwDownloadLockerSongs. A cloud case names its
    ''' file "InternalID - Artist - Title.cbk" in DownloadPath; the download writes that file.
    ''' </summary>
    Private Sub mnuRetrieveTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRetrieveTrack.Click
        ' An empty search list has no current row, so nothing is queued.
        If SearchList.CurrentRow Is Nothing Then Exit Sub
        ' Column 3 holds the case's file path, and only the bare name is kept: "D:\Cases\123 -
        ' Artist - Title.cbk" gives "123 - Artist - Title".
        Dim SaveAs As String = IO.Path.GetFileNameWithoutExtension(CStr(SearchList.Item(3, SearchList.CurrentRow.Index).Value))
        QueueCloudTrack(SaveAs)
        ' A track queued while the worker is busy is not lost: the worker's loop re-reads the
        ' queue count on every pass and picks it up.
        If Not bgwDownloadLockerSongs.IsBusy Then bgwDownloadLockerSongs.RunWorkerAsync()
    End Sub

    Public Shared Sub QueueCloudTrack(ByVal SaveAs As String)
        ' The shared table is created before the SyncLock because locking on Nothing throws in
        ' Visual Basic.
        If KaraokeCloudPro_Downloadlist_DT Is Nothing Then
            KaraokeCloudPro_Downloadlist_DT = New DataTable
            KaraokeCloudPro_Downloadlist_DT.Columns.Add("SaveAs", GetType(String))
            KaraokeCloudPro_Downloadlist_DT.Columns.Add("Link", GetType(String))
        End If
        SyncLock KaraokeCloudPro_Downloadlist_DT
            ' The link passed is the text before the first " - ", so "123 - Artist - Title" queues
            ' link "123"; a name without " - " passes itself whole.
            Call New KaraokeCloudPro_DownloadQue().DownloadQueueAddFile(SaveAs, SaveAs.Split(New String() {" - "}, StringSplitOptions.None)(0))
        End SyncLock
    End Sub

#End Region

#Region "Cloud workers"

    ''' <summary>
    ''' Downloads the queued tracks one at a time into .cbk files; each reports its name and result.
    ''' </summary>
    Private Sub bgwDownloadLockerSongs_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgwDownloadLockerSongs.DoWork
        ' Set on the worker thread and cleared only in RunWorkerCompleted, which runs after
        ' success or error alike.
        TrackDownloadInProgress = True
        e.Result = DownloadQueuedTracks(bgwDownloadLockerSongs)
    End Sub

    ''' <summary>
    ''' Downloads every queued track, reporting {SaveAs, done} per track; returns how many were downloaded.
    ''' </summary>
    Public Shared Function DownloadQueuedTracks(ByVal Worker As BackgroundWorker) As Integer
        Dim Que As New KaraokeCloudPro_DownloadQue
        Dim Done As Integer = 0
        ' Total is taken once, before the loop, as the base for the progress percentage.
        Dim Total As Integer = Que.DownloadDbRowCount
        ' The count is checked again on each pass, so rows added by QueueCloudTrack during the run
        ' are downloaded in the same run.
        While Que.DownloadDbRowCount > 0
            Dim Item As KaraokeCloudPro_DownloadQue.TrackItem
            SyncLock KaraokeCloudPro_Downloadlist_DT
                ' Row 0 is read under the same lock QueueCloudTrack uses, so a row being added
                ' cannot be read half-written.
                Item = Que.GetTrackData(0)
            End SyncLock
            Dim Ended As Boolean = False
            Dim Track As New DownloadTrack
            Track.ID = Item.Link
            Track.SaveAs = Item.SaveAs
            Track.Path = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\KCP_Temp\"
            ' Ended is checked as soon as Download returns, so only a DownloadEnded raised before
            ' Download returns counts as a success.
            AddHandler Track.DownloadEnded, Sub(Complete As Boolean) Ended = Complete
            AddHandler Track.LogMessage, AddressOf LogFile
            Track.Download()
            If Ended Then Done += 1
            SyncLock KaraokeCloudPro_Downloadlist_DT
                ' The head row is removed whether or not the download worked, so a failed track is
                ' not retried and the loop always moves on.
                Que.DeleteRow(0)
            End SyncLock
            ' With 4 tracks queued, after the first is deleted 3 remain, so 100 * (4 - 3) / 4
            ' gives 25. Math.Max avoids a division by zero, and a Nothing worker lets the method
            ' run without progress reports.
            If Worker IsNot Nothing Then Worker.ReportProgress(CInt(100 * (Total - Que.DownloadDbRowCount) / Math.Max(Total, 1)), New Object() {Item.SaveAs, Ended})
        End While
        Return Done
    End Function

    Private Sub bgwDownloadLockerSongs_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgwDownloadLockerSongs.ProgressChanged
        ' UserState is the {SaveAs, Ended} pair from DownloadQueuedTracks, handled here on the UI
        ' thread.
        Dim State As Object() = CType(e.UserState, Object())
        LoadingBarPercent = e.ProgressPercentage
        If CBool(State(1)) Then
            LoadingBarText = "Retrieved " & CStr(State(0))
            ' The path is rebuilt as DownloadPath & SaveAs & ".cbk", the file a successful
            ' download writes.
            updateCBKCase(DownloadPath & CStr(State(0)) & ".cbk")
        Else
            LoadingBarText = "Could not retrieve " & CStr(State(0))
            LogFile(">Cloud track not retrieved: " & CStr(State(0)))
        End If
    End Sub

    Private Sub bgwDownloadLockerSongs_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgwDownloadLockerSongs.RunWorkerCompleted
        TrackDownloadInProgress = False
        ' LockerUpdated is set even when DoWork threw; e.Error is only logged.
        LockerUpdated = True
        If e.Error IsNot Nothing Then LogFile(">Cloud download error: " & e.Error.Message)
    End Sub

    ''' <summary>
    ''' Refreshes the Select-A-Track cases from the save-to folder.
    ''' </summary>
    Private Sub bgwLoad_Select_A_Track_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgwLoad_Select_A_Track.DoWork
        Select_A_TrackCatalogueDownloadInProgress = True
        ' With no search database nothing is refreshed, but RunWorkerCompleted still marks
        ' Select-A-Track as updated.
        If oSearchDB IsNot Nothing Then oSearchDB.Do_UpdateS_A_T()
    End Sub

    Private Sub bgwLoad_Select_A_Track_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgwLoad_Select_A_Track.ProgressChanged
        LoadingBarPercent = e.ProgressPercentage
    End Sub

    Private Sub bgwLoad_Select_A_Track_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgwLoad_Select_A_Track.RunWorkerCompleted
        Select_A_TrackCatalogueDownloadInProgress = False
        Select_A_TrackUpdated = True
        If e.Error IsNot Nothing Then LogFile(">Select-A-Track update error: " & e.Error.Message)
    End Sub

    ''' <summary>
    ''' The online check: pings the account API for this user and computer off the UI thread.
    ''' </summary>
    Private Sub bgwPing_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgwPing.DoWork
        Dim oUser As New User_API
        ' Result stays "False" unless PingComlete is raised while Ping runs.
        Dim Result As String = "False"
        oUser.UserName = UserName
        oUser.MachineCode = Encription.Encrypt(AntiCopy.GetCode("c").ToString.Replace("+", " "))
        AddHandler oUser.PingComlete, Sub(Complete As String) Result = Complete
        oUser.Ping()
        e.Result = Result
    End Sub

    Private Sub bgwPing_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgwPing.RunWorkerCompleted
        ' A failed ping becomes text starting "False (", so it disables the cloud the same way a
        ' negative answer does.
        Dim Result As String = If(e.Error Is Nothing, CStr(e.Result), "False (" & e.Error.Message & ")")
        If ModData.VerboseLog Then LogFile(">Cloud ping: " & Result)
        ' Only the exact text "True" keeps the cloud enabled; any other answer, including an
        ' error, sets DisableCloud.
        DisableCloud = (Result <> "True")
    End Sub

#End Region

End Class
