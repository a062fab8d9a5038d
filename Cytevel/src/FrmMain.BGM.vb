Option Compare Text
Imports System.IO

''' <summary>
''' The background music player (player 1 of AudioDjStudio1) and its list: play, stop, next,
''' shuffle, the volume fader and progress bar, adding tracks (button, drop, scan, M3U, by hand),
''' background music lists saved and loaded, and the BGM options menu: auto pause while the
''' karaoke deck plays, with its pre-fade, end fade delay and end silence settings.
''' </summary>
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations (background music)"

    ''' <summary>
    ''' Where the left button went down on BackgroundMusicList, so a drag starts only once the mouse
    ''' has moved.
    ''' </summary>
    Dim BGMListMouseDownAt As Point
    ''' <summary>
    ''' Auto pause: 0 ready, 1 the background music is paused for the karaoke deck, 2 it has come
    ''' back before the karaoke track stopped (it is not paused again until the deck stops).
    ''' </summary>
    Dim BGMAutoPauseState As Integer
    ''' <summary>
    ''' When the deck has stopped, the time the paused background music comes back.
    ''' </summary>
    Dim BGMReturnAt As Date = Date.MaxValue

    ''' <summary>
    ''' The kinds of file a folder scan adds to the background music (the ones FindFiles reads tags from).
    ''' </summary>
    Private Shared ReadOnly MusicPatterns() As String = {"*.mp3", "*.wma", "*.wav"}

#End Region

#Region "Player"

    ''' <summary>
    ''' Plays a row of the background music list on player 1: LoadNextBackgroundSong plays the row
    ''' BGM_Next_Track points at.
    ''' </summary>
    Private Sub PlayBackgroundRow(ByVal Row As Integer)
        BGM_Next_Track = Row
        LoadNextBackgroundSong()
    End Sub

    ''' <summary>
    ''' As Ctrl+D and Ctrl+S: pauses playing music, resumes paused music, and otherwise plays the
    ''' current row (the next one when none is current) at the fade level.
    ''' </summary>
    Private Sub btnAutoBGM_Play_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoBGM_Play.Click
        Select Case AudioDjStudio1.GetPlayerStatus(1)
            Case AudioDjStudio.enumPlayerStatus.Paused
                AudioDjStudio1.ResumeSound(1)
            Case AudioDjStudio.enumPlayerStatus.Playing
                AudioDjStudio1.PauseSound(1)
                Background_VU.Value = 7
            Case Else
                If BackgroundMusicList.RowCount = 0 Then Exit Sub
                Background_VU.Value = 7
                SetLastBGM_Volume(Fix(Config.FadeLevel / 2.55))
                If BackgroundMusicList.CurrentRow IsNot Nothing Then
                    PlayBackgroundRow(BackgroundMusicList.CurrentRow.Index)
                Else
                    LoadNextBackgroundSong()
                End If
        End Select
        ShowBgmButton(btnAutoBGM_Play, 0)
    End Sub

    Private Sub btnAutoBGM_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoBGM_Stop.Click
        AudioDjStudio1.StopSound(1)
        Background_VU.Value = 7
        BGMAutoPauseState = 0
        ShowBgmButton(btnAutoBGM_Play, 0)
    End Sub

    ''' <summary>
    ''' As Ctrl+F.
    ''' </summary>
    Private Sub btnAutoBGM_Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoBGM_Next.Click
        Background_VU.Value = 7
        LoadNextBackgroundSong()
        ShowBgmButton(btnAutoBGM_Play, 0)
    End Sub

    ''' <summary>
    ''' As Ctrl+G.
    ''' </summary>
    Private Sub btnShuffle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShuffle.Click
        ShuffelBackgroundMusic()
    End Sub

    Private Sub BackgroundMusicList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundMusicList.DoubleClick
        If BackgroundMusicList.CurrentRow Is Nothing Then Exit Sub
        Background_VU.Value = 7
        PlayBackgroundRow(BackgroundMusicList.CurrentRow.Index)
        ShowBgmButton(btnAutoBGM_Play, 0)
    End Sub

    ''' <summary>
    ''' Cut End Silence: the end silence detector of the karaoke track (see BgmEndFadeDue).
    ''' </summary>
    Private Sub chkAutoBGM_RemoveSilence_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoBGM_RemoveSilence.CheckedChanged
        BM_Player.DetectEndSilence = chkAutoBGM_RemoveSilence.Checked
        Config.BM_PlayerEndCut = chkAutoBGM_RemoveSilence.Checked
        Dim Index As Integer = If(chkAutoBGM_RemoveSilence.Checked, 1, 0)
        If imgCutEnd.Images.Count > Index Then chkAutoBGM_RemoveSilence.Image = imgCutEnd.Images(Index)
    End Sub

#End Region

#Region "Volume fader and progress bar"

    Private Sub PicBackgroundVolume_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBackgroundVolume.MouseDown
        BGM_VolScroll = True
        StartFaderMove = e.Y
    End Sub

    ''' <summary>
    ''' Drags the knob; SetLastBGM_Volume keeps it on its track and sets the level.
    ''' </summary>
    Private Sub PicBackgroundVolume_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBackgroundVolume.MouseMove
        If Not BGM_VolScroll Then Exit Sub
        PicBackgroundVolume.Top += e.Y - StartFaderMove
        SetLastBGM_Volume(GetBackgroundVolumeSliderValue())
    End Sub

    ''' <summary>
    ''' The level the drag ended on is kept as the fade level, the setting the fader starts from.
    ''' </summary>
    Private Sub PicBackgroundVolume_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBackgroundVolume.MouseUp, PicBackgroundVolume.MouseLeave
        If BGM_VolScroll Then Config.FadeLevel = CInt(LastBGM_Volume * 2.55)
        BGM_VolScroll = False
    End Sub

    ''' <summary>
    ''' The played part of the background music in the colour of its time.
    ''' </summary>
    Private Sub pbxBgmPlayerProgbar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxBgmPlayerProgbar.Paint
        Dim Played As Integer = CInt(pbxBgmPlayerProgbar.Width * Math.Max(0, Math.Min(100, BgmPlayerPercent)) / 100)
        If Played <= 0 Then Exit Sub
        Using Fill As New SolidBrush(BackgroundPerformed.ForeColor)
            e.Graphics.FillRectangle(Fill, 0, 0, Played, pbxBgmPlayerProgbar.Height)
        End Using
    End Sub

    Private Sub pbxBgmPlayerProgbar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxBgmPlayerProgbar.MouseUp
        Dim Length As Integer = AudioDjStudio1.GetSoundDuration(1)
        If e.Button <> MouseButtons.Left Or Length <= 0 Or pbxBgmPlayerProgbar.Width <= 0 Then Exit Sub
        AudioDjStudio1.SeekSound(1, CInt(Length * e.X / pbxBgmPlayerProgbar.Width))
    End Sub

#End Region

#Region "Auto pause"

    ''' <summary>
    ''' Ten times a second, from TimerPosition. With auto pause on, music playing when the karaoke
    ''' deck plays fades out over the pre-fade time and pauses; once the deck has stopped, after the
    ''' end fade delay, or before the end (BgmEndFadeDue), it comes back: the paused track, or with
    ''' Pause And Load Next Track the next one.
    ''' </summary>
    Private Sub AutoPauseBackgroundMusic()
        Select Case BGMAutoPauseState
            Case 0
                If Config.BGMAutoPause And bPlaying And Not bPaused And AudioDjStudio1.GetPlayerStatus(1) = AudioDjStudio.enumPlayerStatus.Playing And Not BgmEndFadeDue() Then
                    BGMAutoPauseState = 1
                    BGMReturnAt = Date.MaxValue
                    FadeIn(1, 0, Config.BGMPreFadeTime / 1000.0F, True)
                End If
            Case 1
                If Not bPlaying Then
                    If BGMReturnAt = Date.MaxValue Then BGMReturnAt = Now.AddMilliseconds(Math.Max(0, Config.BGMEndFadeDelayTime))
                    If Now >= BGMReturnAt Then
                        BGMAutoPauseState = 0
                        BackgroundMusicReturns()
                    End If
                ElseIf Not bPaused And BgmEndFadeDue() Then
                    BGMAutoPauseState = 2
                    BackgroundMusicReturns()
                End If
            Case 2
                If Not bPlaying Then BGMAutoPauseState = 0
        End Select
    End Sub

    ''' <summary>
    ''' True when the playing karaoke track is near enough its end for the background music to come
    ''' back: within a negative end fade delay of its end, or, with Cut End Silence and a detector
    ''' level set, in its last EndSilenceDetectionTime seconds with its level (KJ_Player.VU) at or
    ''' under that level.
    ''' </summary>
    Private Function BgmEndFadeDue() As Boolean
        If KJ_Player.Length <= 0 Then Return False
        If Config.BGMEndFadeDelayTime < 0 And KJ_Player.Remaining <= -Config.BGMEndFadeDelayTime Then Return True
        Return BM_Player.DetectEndSilence And Config.BGMEndFadeSilenceDetectorLevel > 0 And KJ_Player.Remaining <= Config.EndSilenceDetectionTime * 1000 And KJ_Player.VU <= Config.BGMEndFadeSilenceDetectorLevel
    End Function

    Private Sub BackgroundMusicReturns()
        If Config.BGMLoadNextTrackOnPause Then
            LoadNextBackgroundSong()
            AudioDjStudio1.StreamVolumeLevelSet(1, 0, AudioDjStudio.enumVolumeScales.Linear)
        End If
        FadeIn(1, LastBGM_Volume, 3.0F, False)
    End Sub

#End Region

#Region "BGM options menu (cmsBGM)"

    ''' <summary>
    ''' The value an option item stands for, from the end of its name: "Off" 0, "N500" -500,
    ''' "0250" 250.
    ''' </summary>
    Private Shared Function BgmOptionValue(ByVal Item As ToolStripItem, ByVal Prefix As String) As Integer
        Dim Value As String = Item.Name.Substring(Prefix.Length)
        If Value = "Off" Then Return 0
        If Value.StartsWith("N") Then Return -CInt(Value.Substring(1))
        Return CInt(Value)
    End Function

    ''' <summary>
    ''' Ticks the one item of an option's sub-menu that stands for the value.
    ''' </summary>
    Private Shared Sub TickBgmOption(ByVal Parent As ToolStripMenuItem, ByVal Prefix As String, ByVal Value As Integer)
        For Each Item As ToolStripItem In Parent.DropDownItems
            If TypeOf Item Is ToolStripMenuItem Then CType(Item, ToolStripMenuItem).Checked = BgmOptionValue(Item, Prefix) = Value
        Next
    End Sub

    ''' <summary>
    ''' The menu shows the settings in Config each time it opens.
    ''' </summary>
    Private Sub cmsBGM_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsBGM.Opening
        TickBgmOption(PreFadeTimeToolStripMenuItem, "MnuItmBGMPreFadeTime", Config.BGMPreFadeTime)
        TickBgmOption(MnuEndSilenceDetectionTime, "MnuEndSilenceDetectionTime", Config.EndSilenceDetectionTime)
        TickBgmOption(EndFadeSilenceDetectorLevel, "cmsItemEndFadeSilenceDetectorLevel", Config.BGMEndFadeSilenceDetectorLevel)
        TickBgmOption(mnuBGMEndFadeDelayTime, "mnuBGMEndFadeDelayTime", Config.BGMEndFadeDelayTime)
        mnuBgmAutoPauseEnabled.Checked = Config.BGMAutoPause
        mnuPauseAndLoadNextBGM_Track.Checked = Config.BGMLoadNextTrackOnPause
    End Sub

    Private Sub MnuItmBGMPreFadeTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuItmBGMPreFadeTimeOff.Click, MnuItmBGMPreFadeTime0250.Click, MnuItmBGMPreFadeTime0500.Click, MnuItmBGMPreFadeTime0750.Click, MnuItmBGMPreFadeTime1000.Click, MnuItmBGMPreFadeTime1250.Click, MnuItmBGMPreFadeTime1500.Click, MnuItmBGMPreFadeTime1750.Click, MnuItmBGMPreFadeTime2000.Click
        Config.BGMPreFadeTime = BgmOptionValue(CType(sender, ToolStripItem), "MnuItmBGMPreFadeTime")
        TickBgmOption(PreFadeTimeToolStripMenuItem, "MnuItmBGMPreFadeTime", Config.BGMPreFadeTime)
    End Sub

    Private Sub MnuEndSilenceDetectionTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEndSilenceDetectionTime5.Click, MnuEndSilenceDetectionTime10.Click, MnuEndSilenceDetectionTime15.Click, MnuEndSilenceDetectionTime20.Click, MnuEndSilenceDetectionTime25.Click, MnuEndSilenceDetectionTime30.Click
        Config.EndSilenceDetectionTime = BgmOptionValue(CType(sender, ToolStripItem), "MnuEndSilenceDetectionTime")
        TickBgmOption(MnuEndSilenceDetectionTime, "MnuEndSilenceDetectionTime", Config.EndSilenceDetectionTime)
    End Sub

    Private Sub cmsItemEndFadeSilenceDetectorLevel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsItemEndFadeSilenceDetectorLevelOff.Click, cmsItemEndFadeSilenceDetectorLevel1.Click, cmsItemEndFadeSilenceDetectorLevel2.Click, cmsItemEndFadeSilenceDetectorLevel3.Click, cmsItemEndFadeSilenceDetectorLevel4.Click, cmsItemEndFadeSilenceDetectorLevel5.Click, cmsItemEndFadeSilenceDetectorLevel6.Click, cmsItemEndFadeSilenceDetectorLevel7.Click, cmsItemEndFadeSilenceDetectorLevel8.Click, cmsItemEndFadeSilenceDetectorLevel9.Click, cmsItemEndFadeSilenceDetectorLevel10.Click
        Config.BGMEndFadeSilenceDetectorLevel = BgmOptionValue(CType(sender, ToolStripItem), "cmsItemEndFadeSilenceDetectorLevel")
        TickBgmOption(EndFadeSilenceDetectorLevel, "cmsItemEndFadeSilenceDetectorLevel", Config.BGMEndFadeSilenceDetectorLevel)
    End Sub

    Private Sub mnuBGMEndFadeDelayTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBGMEndFadeDelayTimeN2000.Click, mnuBGMEndFadeDelayTimeN1500.Click, mnuBGMEndFadeDelayTimeN1000.Click, mnuBGMEndFadeDelayTimeN500.Click, mnuBGMEndFadeDelayTime0.Click, mnuBGMEndFadeDelayTime500.Click, mnuBGMEndFadeDelayTime1000.Click, mnuBGMEndFadeDelayTime1500.Click, mnuBGMEndFadeDelayTime2000.Click
        Config.BGMEndFadeDelayTime = BgmOptionValue(CType(sender, ToolStripItem), "mnuBGMEndFadeDelayTime")
        TickBgmOption(mnuBGMEndFadeDelayTime, "mnuBGMEndFadeDelayTime", Config.BGMEndFadeDelayTime)
    End Sub

    Private Sub mnuBgmAutoPauseEnabled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBgmAutoPauseEnabled.Click
        mnuBgmAutoPauseEnabled.Checked = Not mnuBgmAutoPauseEnabled.Checked
        Config.BGMAutoPause = mnuBgmAutoPauseEnabled.Checked
    End Sub

    Private Sub mnuPauseAndLoadNextBGM_Track_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPauseAndLoadNextBGM_Track.Click
        mnuPauseAndLoadNextBGM_Track.Checked = Not mnuPauseAndLoadNextBGM_Track.Checked
        Config.BGMLoadNextTrackOnPause = mnuPauseAndLoadNextBGM_Track.Checked
    End Sub

#End Region

#Region "Background music list"

    ''' <summary>
    ''' Checked, the lower pane shows the background music list in place of the case list, and
    ''' adding, scanning and searching work on it.
    ''' </summary>
    Private Sub ChkBackgroundMusic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBackgroundMusic.CheckedChanged
        BackgroundMusicList.Visible = ChkBackgroundMusic.Checked
        CaseList.Visible = Not ChkBackgroundMusic.Checked
        If ChkBackgroundMusic.Checked Then BackgroundMusicList.BringToFront()
        Dim Index As Integer = If(ChkBackgroundMusic.Checked, 6, 5)
        If ChkBackgroundMusic.Text = "" And imgMin_Max_Exit_Menu.Images.Count > Index Then ChkBackgroundMusic.Image = imgMin_Max_Exit_Menu.Images(Index)
    End Sub

    Private Sub BackgroundMusicList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundMusicList.GotFocus
        ActiveList = BGM_List_Active
    End Sub

    ''' <summary>
    ''' Left button: a drag of the row may follow. Right button: the row under the mouse becomes the
    ''' current row, so the list's menu acts on it.
    ''' </summary>
    Private Sub BackgroundMusicList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackgroundMusicList.MouseDown
        Dim ht As DataGridView.HitTestInfo = BackgroundMusicList.HitTest(e.X, e.Y)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            BGMListMouseIsDown = ht.RowIndex >= 0
            BGMListMouseDownAt = e.Location
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            If ht.RowIndex >= 0 And ht.ColumnIndex >= 0 Then BackgroundMusicList.CurrentCell = BackgroundMusicList(ht.ColumnIndex, ht.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Drags the row pressed on, to reorder the list or to play it on the player panel.
    ''' </summary>
    Private Sub BackgroundMusicList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackgroundMusicList.MouseMove
        If Not BGMListMouseIsDown Or e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If Math.Abs(e.X - BGMListMouseDownAt.X) < SystemInformation.DragSize.Width And Math.Abs(e.Y - BGMListMouseDownAt.Y) < SystemInformation.DragSize.Height Then Exit Sub
        Dim Row As Integer = BackgroundMusicList.HitTest(BGMListMouseDownAt.X, BGMListMouseDownAt.Y).RowIndex
        BGMListMouseIsDown = False
        If Row < 0 Then Exit Sub
        BGMListStartDrag = True
        _DraggingFileName = CStr(BackgroundMusicList.Item(4, Row).Value)
        BackgroundMusicList.DoDragDrop(BackgroundMusicList.Rows(Row), DragDropEffects.Copy)
        BGMListStartDrag = False
        _DraggingFileName = ""
    End Sub

    Private Sub BackgroundMusicList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackgroundMusicList.MouseUp
        BGMListMouseIsDown = False
        BGMListStartDrag = False
    End Sub

    ''' <summary>
    ''' Files and background music rows may be dropped on the list and on the player.
    ''' </summary>
    Private Sub BackgroundMusic_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles BackgroundMusicList.DragEnter, BackgroundMusicList.DragOver, pnlBackgroungPlayer.DragEnter, pnlBackgroungPlayer.DragOver
        If BGMListStartDrag Or e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub BackgroundMusic_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundMusicList.DragLeave, pnlBackgroungPlayer.DragLeave
        _DraggingFileName = ""
    End Sub

    ''' <summary>
    ''' Dropped files join the end of the list; a row dropped on another row takes its place.
    ''' </summary>
    Private Sub BackgroundMusicList_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles BackgroundMusicList.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            AddDroppedMusic(e)
        ElseIf BGMListStartDrag Then
            Dim Source As DataGridViewRow = CType(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)
            Dim MyPoint As Point = BackgroundMusicList.PointToClient(New Point(e.X, e.Y))
            Dim Index As Integer = BackgroundMusicList.HitTest(MyPoint.X, MyPoint.Y).RowIndex
            If Source IsNot Nothing AndAlso Index >= 0 And Index <> Source.Index Then
                Dim OtherRow As DataGridViewRow = BackgroundMusicList.Rows(Index)
                BackgroundMusicList.Rows.RemoveAt(Source.Index)
                BackgroundMusicList.Rows.Insert(OtherRow.Index, Source)
            End If
        End If
        BGMListStartDrag = False
    End Sub

    ''' <summary>
    ''' A row dropped on the player plays; dropped files join the list and the first of them plays.
    ''' </summary>
    Private Sub pnlBackgroungPlayer_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnlBackgroungPlayer.DragDrop
        Dim Row As Integer = -1
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Row = BackgroundMusicList.RowCount
            If AddDroppedMusic(e) = 0 Then Row = -1
        ElseIf BGMListStartDrag Then
            Dim Source As DataGridViewRow = CType(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)
            If Source IsNot Nothing Then Row = Source.Index
        End If
        BGMListStartDrag = False
        If Row < 0 Then Exit Sub
        Background_VU.Value = 7
        PlayBackgroundRow(Row)
        ShowBgmButton(btnAutoBGM_Play, 0)
    End Sub

    ''' <summary>
    ''' Adds the dropped files that exist to the list; returns how many.
    ''' </summary>
    Private Function AddDroppedMusic(ByVal e As System.Windows.Forms.DragEventArgs) As Integer
        Dim Added As Integer = 0
        For Each FileName As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
            If File.Exists(FileName) Then
                AddTagDataToBackgroundMusic(FileName)
                Added += 1
            End If
        Next
        Return Added
    End Function

    ''' <summary>
    ''' Edit, delete and tag info need a current row.
    ''' </summary>
    Private Sub cmsBackgroundMusic_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsBackgroundMusic.Opening
        Dim HasRow As Boolean = BackgroundMusicList.CurrentRow IsNot Nothing
        cmsBackgroundMusicEditTrack.Enabled = HasRow
        cmsBackgroundMusicDeleteTrack.Enabled = HasRow
        mnuViewID3Tag4.Enabled = HasRow
    End Sub

    ''' <summary>
    ''' Shows the background music list and its Add menu under the button.
    ''' </summary>
    Private Sub btnAddMusic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddMusic.Click
        ChkBackgroundMusic.Checked = True
        cmsBackgroundMusicAdd.DropDown.Show(btnAddMusic, New Point(0, btnAddMusic.Height))
    End Sub

    ''' <summary>
    ''' FindFiles adds to the background music while ChkBackgroundMusic is checked.
    ''' </summary>
    Private Sub cmsBackgroundMusicScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsBackgroundMusicScan.Click
        If FolderBrowserDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ChkBackgroundMusic.Checked = True
        ScanMP3.Show(Me)
        FindFiles.bAddNewOnly = False
        For Each Pattern As String In MusicPatterns
            If FindFiles.bExitSearch Then Exit For
            FindFiles.FilesSearch(FolderBrowserDialog1.SelectedPath, Pattern)
        Next
        ScanMP3.Close()
    End Sub

    Private Sub cmsBackgroundMusicScanSingle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsBackgroundMusicScanSingle.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Music (*.mp3;*.wma;*.wav)|*.mp3;*.wma;*.wav|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        AddTagDataToBackgroundMusic(OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Adds each track an M3U list names (one path a line, "#" lines are comments, relative paths
    ''' are taken from the list's folder) that exists.
    ''' </summary>
    Private Sub cmsBackgroundMusicImportM3u_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsBackgroundMusicImportM3u.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "M3U Playlist (*.m3u)|*.m3u|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        For Each Line As String In File.ReadAllLines(OpenFileDialog1.FileName)
            Dim Track As String = Line.Trim
            If Track = "" Or Track.StartsWith("#") Then Continue For
            If Not IO.Path.IsPathRooted(Track) Then Track = IO.Path.Combine(IO.Path.GetDirectoryName(OpenFileDialog1.FileName), Track)
            If File.Exists(Track) Then AddTagDataToBackgroundMusic(Track)
        Next
    End Sub

    ''' <summary>
    ''' FrmAddTyped adds to the background music while ChkBackgroundMusic is checked.
    ''' </summary>
    Private Sub cmsBackgroundMusicAddManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsBackgroundMusicAddManual.Click
        ChkBackgroundMusic.Checked = True
        FrmAddTyped.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Artist and title of the current row, edited as "Artist - Title".
    ''' </summary>
    Private Sub cmsBackgroundMusicEditTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsBackgroundMusicEditTrack.Click
        If BackgroundMusicList.CurrentRow Is Nothing Then Exit Sub
        Dim Row As Integer = BackgroundMusicList.CurrentRow.Index
        frmSingerEdit.Result = BackgroundMusicList.Item(1, Row).Value & " - " & BackgroundMusicList.Item(2, Row).Value
        frmSingerEdit.Text = "Edit Track"
        frmSingerEdit.Width = 380
        frmSingerEdit.TxtSinger.MaxLength = 125
        If frmSingerEdit.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim Dash As Integer = InStr(frmSingerEdit.Result, " - ")
        If Dash > 0 Then
            BackgroundMusicList.Item(1, Row).Value = Trim(Microsoft.VisualBasic.Left(frmSingerEdit.Result, Dash - 1))
            BackgroundMusicList.Item(2, Row).Value = Trim(Mid(frmSingerEdit.Result, Dash + 3))
        Else
            BackgroundMusicList.Item(2, Row).Value = Trim(frmSingerEdit.Result)
        End If
    End Sub

    Private Sub cmsBackgroundMusicDeleteTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsBackgroundMusicDeleteTrack.Click
        If BackgroundMusicList.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Remove " & BackgroundMusicList.Item(2, BackgroundMusicList.CurrentRow.Index).Value & " from the background music?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete Track") <> MsgBoxResult.Yes Then Exit Sub
        BackgroundMusicList.Rows.RemoveAt(BackgroundMusicList.CurrentRow.Index)
    End Sub

    Private Sub ClearBackgroundMusicToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearBackgroundMusicToolStripMenuItem.Click
        If MsgBox("Clear the background music list?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Clear Background Music") <> MsgBoxResult.Yes Then Exit Sub
        BackgroundMusicList.Rows.Clear()
        BGM_Next_Track = 0
    End Sub

    Private Sub cmsBackgroundMusicShowGenre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsBackgroundMusicShowGenre.Click
        ToggleColumn(cmsBackgroundMusicShowGenre, BackgroundMusicList.Columns(3))
    End Sub

    Private Sub cmsBackgroundMusicShowFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsBackgroundMusicShowFile.Click
        ToggleColumn(cmsBackgroundMusicShowFile, BackgroundMusicList.Columns(4))
    End Sub

#End Region

#Region "Background music lists (cases)"

    Const BackgroundMusicCaseFilter As String = "Background Music List (*.bgm)|*.bgm|All files (*.*)|*.*"

    ''' <summary>
    ''' Writes the list, a BGMRecord of six strings a row (index, artist, title, genre, file, save
    ''' time) as SaveCase writes a case.
    ''' </summary>
    Public Sub SaveBackgroundMusicCase(ByVal FileName As String)
        Using Writer As New BinaryWriter(New FileStream(FileName, FileMode.Create, FileAccess.Write))
            For Each Row As DataGridViewRow In BackgroundMusicList.Rows
                BGMRecord.Ind = Row.Index.ToString
                BGMRecord.Artist = CStr(Row.Cells(1).Value & "")
                BGMRecord.Track = CStr(Row.Cells(2).Value & "")
                BGMRecord.Genre = CStr(Row.Cells(3).Value & "")
                BGMRecord.FileName = CStr(Row.Cells(4).Value & "")
                BGMRecord.SaveTime = Now.ToString("yyyy-MM-dd")
                For Each Field As String In New String() {BGMRecord.Ind, BGMRecord.Artist, BGMRecord.Track, BGMRecord.Genre, BGMRecord.FileName, BGMRecord.SaveTime}
                    Writer.Write(Field)
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Replaces the list with a saved one; the next song is its first row.
    ''' </summary>
    Public Sub LoadBackgroundMusicCase(ByVal FileName As String)
        BackgroundMusicList.Rows.Clear()
        BGM_Next_Track = 0
        Using Stream As New FileStream(FileName, FileMode.Open, FileAccess.Read), Reader As New BinaryReader(Stream)
            Do While Stream.Position < Stream.Length
                BGMRecord.Ind = Reader.ReadString
                BGMRecord.Artist = Reader.ReadString
                BGMRecord.Track = Reader.ReadString
                BGMRecord.Genre = Reader.ReadString
                BGMRecord.FileName = Reader.ReadString
                BGMRecord.SaveTime = Reader.ReadString
                BackgroundMusicList.Rows.Add(imgCheck.Images(2), BGMRecord.Artist, BGMRecord.Track, BGMRecord.Genre, BGMRecord.FileName, "0")
            Loop
        End Using
    End Sub

    Private Sub LoadBackgroundMusicCaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoadBackgroundMusicCaseToolStripMenuItem.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = BackgroundMusicCaseFilter
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Try
            LoadBackgroundMusicCase(OpenFileDialog1.FileName)
        Catch ex As Exception
            LogFile(">Error, Invalid File (Background Music List), " & ex.Message)
        End Try
    End Sub

    Private Sub SaveBackgroundMusicCaseAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveBackgroundMusicCaseAsToolStripMenuItem.Click
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Filter = BackgroundMusicCaseFilter
        If SaveFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        SaveBackgroundMusicCase(SaveFileDialog1.FileName)
    End Sub

#End Region

#Region "Button images and tooltips"

    ''' <summary>
    ''' A player button in a state, 0 normal, 1 mouse over, 2 pressed, from imgStart: play 1/0/2
    ''' (3 while the music plays), stop 5/4/6, next 8/7/9.
    ''' </summary>
    Private Sub ShowBgmButton(ByVal Btn As ButtonBase, ByVal State As Integer)
        Dim Index() As Integer = {If(AudioDjStudio1.GetPlayerStatus(1) = AudioDjStudio.enumPlayerStatus.Playing, 3, 1), 0, 2}
        If Btn Is btnAutoBGM_Stop Then Index = New Integer() {5, 4, 6}
        If Btn Is btnAutoBGM_Next Then Index = New Integer() {8, 7, 9}
        If imgStart.Images.Count > Index(State) Then Btn.Image = imgStart.Images(Index(State))
    End Sub

    ''' <summary>
    ''' The control's tooltip, shown only while Config.ToolTip is on.
    ''' </summary>
    Private Sub ShowBgmTip(ByVal Ctrl As Control)
        Dim Tip As String = ""
        Select Case Ctrl.Name
            Case "btnAutoBGM_Play" : Tip = "Play / Pause Background Music"
            Case "btnAutoBGM_Stop" : Tip = "Stop Background Music"
            Case "btnAutoBGM_Next" : Tip = "Next Background Track"
            Case "ChkBackgroundMusic" : Tip = "Show Background Music List"
            Case "btnAddMusic" : Tip = "Add Background Music"
        End Select
        ToolTip1.SetToolTip(Ctrl, If(Config.ToolTip, Tip, ""))
    End Sub

    Private Sub BgmButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoBGM_Play.MouseEnter, btnAutoBGM_Play.MouseHover, btnAutoBGM_Stop.MouseEnter, btnAutoBGM_Stop.MouseHover, btnAutoBGM_Next.MouseEnter, btnAutoBGM_Next.MouseHover
        ShowBgmButton(CType(sender, ButtonBase), 1)
        ShowBgmTip(CType(sender, Control))
    End Sub

    Private Sub BgmButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoBGM_Play.MouseLeave, btnAutoBGM_Stop.MouseLeave, btnAutoBGM_Next.MouseLeave
        ShowBgmButton(CType(sender, ButtonBase), 0)
        ToolTip1.Hide(CType(sender, Control))
    End Sub

    Private Sub btnAutoBGM_Next_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnAutoBGM_Next.MouseDown
        ShowBgmButton(btnAutoBGM_Next, 2)
    End Sub

    Private Sub ChkBackgroundMusic_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBackgroundMusic.MouseHover
        If ButtonImageList.Images.Count > ButtonBlue Then ChkBackgroundMusic.BackgroundImage = ButtonImageList.Images(ButtonBlue)
        ShowBgmTip(ChkBackgroundMusic)
    End Sub

    Private Sub ChkBackgroundMusic_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBackgroundMusic.MouseLeave
        If ButtonImageList.Images.Count > ButtonGray Then ChkBackgroundMusic.BackgroundImage = ButtonImageList.Images(ButtonGray)
        ToolTip1.Hide(ChkBackgroundMusic)
    End Sub

    Private Sub btnAddMusic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnAddMusic.MouseDown
        If ButtonImageListWide.Images.Count > ButtonRed Then btnAddMusic.BackgroundImage = ButtonImageListWide.Images(ButtonRed)
    End Sub

    Private Sub btnAddMusic_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddMusic.MouseHover, btnAddMusic.MouseUp
        If ButtonImageListWide.Images.Count > ButtonBlue Then btnAddMusic.BackgroundImage = ButtonImageListWide.Images(ButtonBlue)
        ShowBgmTip(btnAddMusic)
    End Sub

    Private Sub btnAddMusic_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddMusic.MouseLeave
        If ButtonImageListWide.Images.Count > ButtonGray Then btnAddMusic.BackgroundImage = ButtonImageListWide.Images(ButtonGray)
        ToolTip1.Hide(btnAddMusic)
    End Sub

#End Region

End Class
