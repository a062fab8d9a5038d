' Runs the main form's search pane, its keyboard console in the search box, its font sizing and
' the singer grid's hover and edit handlers. Search clears SearchList, hides or suspends it, and
' either starts bgwSearch with an argument array or calls DoSearchB. Each hit comes back through
' ProgressChanged as an eight-item UserState array and becomes a grid row, and RunWorkerCompleted
' sorts the grid and shows it again. KeyDown sets the bShift and bCTRL flags, and KeyPress reads
' bShift to pick between a control key's plain and shifted action. Option Compare Text makes every
' = and InStr string test below case-insensitive.
Option Compare Text

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each progress report carries one hit as an array whose items 0 to 7 fill the grid's columns
    ''' in order, with item 5 reduced to a file name.
    ''' </summary>
    Private Sub bgwSearch_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwSearch.ProgressChanged
        Dim State       As Object()         = e.UserState
        Dim Found       As Boolean          = False

        ' A percentage of 100 is used as a signal rather than a fraction, and UserState is not
        ' read in that branch.
        If e.ProgressPercentage = 100 Then
            MsgBox("Search returned over 750 results, Please refine your search", 0, "Warning:- Too many results")
        Else
            ' A hit is a duplicate when an existing row matches it in both columns 3 and 4,
            ' compared without regard to case. The loop does not stop at a match, so every row is
            ' scanned on every report.
            For I As Integer = 0 To SearchList.RowCount - 1
                If SearchList.Item(3, I).Value.ToString = CStr(State(3)) And SearchList.Item(4, I).Value.ToString = CStr(State(4)) Then
                    Found = True
                End If
            Next
            If Not Found Then
                SearchList.Rows.Add(CStr(State(0)), _
                                CStr(State(1)), _
                                CStr(State(2)), _
                                CStr(State(3)), _
                                CStr(State(4)), _
                                GetFileName(CStr(State(5))), _
                                CStr(State(6)), _
                                CStr(State(7)))
                ' Search clears the grid before starting, so this runs only when the first hit of
                ' a new search is added.
                If SearchList.RowCount = 1 Then ClearListRowSelection(ListControls.SearchList)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes what Search did before starting the worker: the grid is shown again, the searching
    ''' label is hidden and sent back, and ResumeLayout pairs with Search's SuspendLayout. The rows
    ''' are then sorted ascending on column 6.
    ''' </summary>
    Private Sub bgwSearch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwSearch.RunWorkerCompleted
        SearchList.Visible = True
        lblSearching.Visible = False
        SearchList.Sort(SearchList.Columns(6), System.ComponentModel.ListSortDirection.Ascending)
        lblSearching.SendToBack()
        SearchList.ResumeLayout()
        SearchList.Visible = True
    End Sub

    Private Sub txtSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearch.Click
        ' Clears the placeholder on click. The comparison ignores case, so "searchfield" is
        ' cleared as well.
        If txtSearch.Text = "Searchfield" Then txtSearch.Text = ""
    End Sub

    Private Sub txtSearch_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearch.DoubleClick
        FrmLargeSearch.ShowDialog(Me)
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' Focusing the box makes SearchList the active list, which is the same value passed to
        ' ClearListRowSelection after the first hit.
        ActiveList = ListControls.SearchList
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        ' Marking KeyDown handled does not stop KeyPress, which still receives the character.
        e.Handled = True
        ' The flags are only set to true here. Of the code in this file, only the Shift+Tab branch
        ' sets bShift back to false.
        If e.KeyCode = System.Windows.Forms.Keys.ControlKey Then bCTRL = True
        If e.KeyCode = System.Windows.Forms.Keys.ShiftKey Then bShift = True

    End Sub

    ''' <summary>
    ''' Ctrl+letter chords reach KeyPress as control characters, which are matched against
    ''' ConsoleKeys. For most keys bShift either blocks the action or picks a second action. Cases
    ''' that do not set e.Handled leave the character to the text box.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress

        Select Case e.KeyChar
            Case ChrW(ConsoleKeys.CtrlV)
                ' Replaces the whole box text with the clipboard text instead of inserting it at
                ' the caret.
                txtSearch.Text = GetClipboardText()
            Case ChrW(ConsoleKeys.CtrlB)
                If Not bShift Then If btnFadeAndStop.Enabled Then btnFadeAndStop.PerformClick()
            Case ChrW(ConsoleKeys.CtrlD)
                If Not bShift Then
                    ' Toggles player 1. A status of 2 resumes it, a status of 1 pauses it, and any
                    ' other status does nothing.
                    If AudioDjStudio1.GetPlayerStatus(1) = CType(2, AudioDjStudio.enumPlayerStatus) Then
                        AudioDjStudio1.ResumeSound(1)
                    ElseIf AudioDjStudio1.GetPlayerStatus(1) = CType(1, AudioDjStudio.enumPlayerStatus) Then
                        AudioDjStudio1.PauseSound(1)
                        Background_VU.Value = 7
                        ' Lets the form process pending messages, so the meter change can paint
                        ' before the handler returns.
                        Application.DoEvents()
                    End If
                End If
            Case ChrW(ConsoleKeys.CtrlF)
                If Not bShift Then
                    Background_VU.Value = 7
                    LoadNextBackgroundSong()
                End If
            Case ChrW(ConsoleKeys.CtrlG)
                If Not bShift Then ShuffelBackgroundMusic()
            Case ChrW(ConsoleKeys.Backspace)
                e.Handled = True
                ' Backspace is handled here by removing the last character whatever the caret
                ' position or selection, then moving the caret to the end. For example, "abc" with
                ' the caret after "a" becomes "ab" with the caret at 2. An empty box is left
                ' alone.
                If txtSearch.TextLength <> 0 Then
                    txtSearch.Text = txtSearch.Text.Remove(txtSearch.TextLength - 1, 1)
                    txtSearch.SelectionStart = txtSearch.Text.Length
                End If
            Case ChrW(ConsoleKeys.Tab)
                If bShift Then
                    bShift = False
                    frmConfig.Show()
                Else
                    ' Plain Tab loads the next singer only while the load button is enabled, so
                    ' the key follows the button's availability.
                    If CmdLoadNextSinger.Enabled Then LoadNextSinger()
                End If
                e.Handled = True

            Case ChrW(ConsoleKeys.CtrlK)
                If Not bShift Then
                    LoadSelectedTrack()
                    If Not Config.PauseOnLoadSinger Then
                        ' Every play or pause attempt in these branches sets this to -1000 before
                        ' it checks the loaded track.
                        lLastPossition = -1000
                        If KJ_Player.Length > 0 Then
                            ' Play starts when nothing is playing or playback is paused.
                            If Not bPlaying Or bPaused Then Call PlayCDG()
                        Else
                            MsgBox("No or bad file loaded", MsgBoxStyle.Critical, "Error")
                            ' VB's And and Or evaluate every operand. Background music fades back
                            ' in when AutoFade is on and either end-silence detection is off or
                            ' the karaoke position is past 15000.
                            If Config.AutoFade And (Not BM_Player.DetectEndSilence Or KJ_Player.Possition > 15000) Then FadeIn(1, LastBGM_Volume, 3.0F, False)
                        End If
                    End If
                End If
                e.Handled = True
            Case ChrW(ConsoleKeys.Enter)
                ' InStr ignores case under Option Compare Text, so any text containing part of the
                ' placeholder is cleared. An empty query then opens the large search dialog
                ' instead of searching.
                If InStr(txtSearch.Text, "Searchfie") <> 0 Then txtSearch.Text = ""
                If txtSearch.Text = "" Then
                    FrmLargeSearch.ShowDialog(Me)
                Else
                    FrmLargeSearch.AddItemToSearchHistory(txtSearch.Text)
                    Search()
                End If
                e.Handled = True

            Case ChrW(ConsoleKeys.CtrlN)
                If bShift Then Exit Sub
                AutoCueAndStart()

            Case ChrW(ConsoleKeys.CtrlO)
                If bShift Then
                    ConsoleMode(True)
                Else
                    lLastPossition = -1000
                    If KJ_Player.Length > 0 Then
                        ' Not (Not bPlaying Or bPaused) equals bPlaying And Not bPaused, so pause
                        ' is called only while playing and not already paused.
                        If Not (Not bPlaying Or bPaused) Then PauseCDG()
                    Else
                        MsgBox("No or bad file loaded", MsgBoxStyle.Critical, "Error")
                        If Config.AutoFade And (Not BM_Player.DetectEndSilence Or KJ_Player.Possition > 15000) Then FadeIn(1, LastBGM_Volume, 3.0F, False)
                    End If
                End If
                e.Handled = True
            Case ChrW(ConsoleKeys.CtrlP)
                If bShift Then
                    ConsoleMode(False)
                Else
                    lLastPossition = -1000
                    If KJ_Player.Length > 0 Then
                        If Not bPlaying Or bPaused Then Call PlayCDG()
                    Else
                        MsgBox("No or bad file loaded", MsgBoxStyle.Critical, "Error")
                        If Config.AutoFade And (Not BM_Player.DetectEndSilence Or KJ_Player.Possition > 15000) Then FadeIn(1, LastBGM_Volume, 3.0F, False)
                    End If
                End If
                e.Handled = True

            Case ChrW(ConsoleKeys.CtrlQ)
                If bShift Then
                    Dim sAnswer As String = ""
                    ' Style 4 is Yes/No. The Integer result is stored as a String and compared
                    ' with vbYes through implicit conversion, so only Yes closes the form.
                    sAnswer = CInt(MsgBox("Are You Sure?", 4, "EXIT?"))
                    If sAnswer = vbYes Then Call Close_me()
                Else
                    CtrlKeyIncrementSelectedSong()
                End If
                e.Handled = True

            Case ChrW(ConsoleKeys.CtrlS)
                If bShift Then Exit Sub
                ' Status 2 resumes player 1. Status 3 or 0 loads the background list's current
                ' row, but only when that row exists; the AndAlso guards the CurrentRow reads
                ' below.
                If AudioDjStudio1.GetPlayerStatus(1) = CType(2, AudioDjStudio.enumPlayerStatus) Then
                    AudioDjStudio1.ResumeSound(1)
                ElseIf ((AudioDjStudio1.GetPlayerStatus(1) = CType(3, AudioDjStudio.enumPlayerStatus)) Or (AudioDjStudio1.GetPlayerStatus(1) = CType(0, AudioDjStudio.enumPlayerStatus))) AndAlso BackgroundMusicList.CurrentRow IsNot Nothing Then
                    Background_VU.Value = 7
                    ' Lastfile takes column 4 of the current row even if the load that follows
                    ' fails.
                    BM_Player.Lastfile = BackgroundMusicList.Item(4, BackgroundMusicList.CurrentRow.Index).Value.ToString
                    ' Only an error code of 0 updates PlayingFile, the speakers, the volume and
                    ' the labels.
                    If AudioDjStudio1.LoadSound(1, BM_Player.Lastfile, False, Config.AudioMono) = CType(0, AudioDjStudio.enumErrorCodes) Then
                        BM_Player.PlayingFile = BM_Player.Lastfile
                        frmConfig.SetSpeakers(1, Config.AudioSpeakers_B)
                        ' The slider is set to the fade level first, so the stream volume read
                        ' back from it starts at that level.
                        SetBackgroundVolumeSlider(Config.FadeLevel)
                        AudioDjStudio1.StreamVolumeLevelSet(1, CShort(GetBackgroundVolumeSliderValue()), CType(0, AudioDjStudio.enumVolumeScales))
                        lblBMP_Artist_Title.Text = BackgroundMusicList.Item(1, BackgroundMusicList.CurrentRow.Index).Value.ToString & " - " & BackgroundMusicList.Item(2, BackgroundMusicList.CurrentRow.Index).Value.ToString

                        ' The suffix test ignores case through ToUpper, so "song.Mp3" shows "MP3".
                        ' Other suffixes leave the label unchanged.
                        If BM_Player.Lastfile.ToUpper.EndsWith("MP3") Then
                            LblBackgroundExt.Text = "MP3"
                        ElseIf BM_Player.Lastfile.ToUpper.EndsWith("WAV") Then
                            LblBackgroundExt.Text = "Wav"
                        End If
                    End If
                    Application.DoEvents()
                End If

            Case ChrW(ConsoleKeys.CtrlU)
                If Not bShift Then CtrlKeyLoadNextSelectedSongAndIncrement()
                e.Handled = True

            Case ChrW(ConsoleKeys.CtrlT)
                If bShift Then Exit Sub
                LoadSelectedTrack()

            Case ChrW(ConsoleKeys.CtrlW)
                If bShift Then
                    ' Shift with W, O and P each switch console mode: W passes (True, True), O
                    ' passes True and P passes False.
                    ConsoleMode(True, True)
                Else
                    CtrlKeyDecrementSelectedSong()
                End If
                e.Handled = True
        End Select
    End Sub

    Private Sub CmdMax_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdMax.Click
        ' Restoring sets a fixed height of 750 along with the maximize image and tooltip.
        ' Maximizing is left to Me_Maximized, and both paths finish with ResizeMe.
        If WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Normal
            Height = 750
            CmdMax.Image = imgMin_Max_Exit_Menu.Images(2)
            ToolTip1.SetToolTip(CmdMax, UI_Messages.Max)
        Else
            Call Me_Maximized()
        End If
        Call ResizeMe()
    End Sub

    Public Sub Search()
        ' A search still running keeps the query in the box, to be sent again when it is done.
        If bgwSearch.IsBusy Then Exit Sub
        ' The background-music checkbox picks the worker arguments. Background searches send
        ' {query, True, False, False} with cancellation off. Library searches send the query,
        ' False and the login and subscription states with cancellation on, or go through
        ' DoSearchB when legacy search is off.
        If Not ChkBackgroundMusic.Checked Then
            lblSearching.Visible = True
            ' A query of one character or less starts no search, but the box is still cleared at
            ' the end.
            If Len(txtSearch.Text) > 1 Then
                lblSearching.Visible = True
                lblSearching.BringToFront()
                If Config.HideCaseWhenLoading Then SearchList.Visible = False
                ' The layout is suspended and the rows cleared, so that RunWorkerCompleted's
                ' ResumeLayout has a matching call and duplicates are checked only against this
                ' search's hits.
                SearchList.SuspendLayout()
                SearchList.Rows.Clear()
                If Config.UseLegacySearch Then
                    bgwSearch.WorkerReportsProgress = True
                    bgwSearch.WorkerSupportsCancellation = True
                    bgwSearch.RunWorkerAsync(New Object() {txtSearch.Text, False, KaraokeCloudProForm1.LogedIn, KaraokeCloudProForm1.SubscriptionOK})
                Else
                    DoSearchB()
                End If
            End If
        Else
            lblSearching.Visible = True
            If Len(txtSearch.Text) > 1 Then
                lblSearching.Visible = True
                lblSearching.BringToFront()
                If Config.HideCaseWhenLoading Then SearchList.Visible = False
                SearchList.SuspendLayout()
                SearchList.Rows.Clear()
                bgwSearch.WorkerReportsProgress = True
                bgwSearch.WorkerSupportsCancellation = False
                bgwSearch.RunWorkerAsync(New Object() {txtSearch.Text, True, False, False})
            End If
        End If
        ' The worker already holds the query in its argument array, so clearing the box does not
        ' affect the search in progress.
        txtSearch.Text = ""
    End Sub


    Private Sub UpdateTextSize()
        With Config
            ' Sizes outside 8 to 16 fall back to 8. For example, 20 becomes 8 and 12 is kept.
            If .FontSize < 8 Or .FontSize > 16 Then .FontSize = 8
        End With
        ' A FontCorrection of 0 is treated as 1, so no font below is built with a size of zero.
        If FontCorrection = 0 Then FontCorrection = 1
        ' Only the regular branch assigns txtSearch's font. In bold mode the box keeps the font it
        ' already had.
        If Config.FontBold Then
            Dim Font As New Font("Microsoft Sans Serif", Config.FontSize * FontCorrection, FontStyle.Bold)
            LibraryTreeView.Font = Font
            CaseList.Font = Font
            BackgroundMusicList.Font = Font
            SingerList.Font = Font
            SearchList.Font = Font
            ContextMenuStrip1.Font = Font
            ContextMenuStrip2.Font = Font
            ContextMenuStrip3.Font = Font
            ContextMenuStrip4.Font = Font
            cmsBackgroundMusic.Font = Font
            cmsConfig.Font = Font
            cmsAddTracks.Font = Font
            cmsBGM.Font = Font
            cmsMPX.Font = Font
            LoadSound1.Font = Font
            Rewind1.Font = Font
            Forward1.Font = Font
            If Skin = ActiveSkin.Crystal Then
                ' Title1's font set here is replaced near the end of the method by the Arial
                ' 14-point title font.
                Title1.Font = New Font("Microsoft Sans Serif", 12 * FontCorrection, FontStyle.Bold)
            Else
                Title1.Font = Font
            End If
            lblBackgroundMusicDeck.Font = Font
            ' The deck label matches the singer grid's header height only when that height is
            ' above 15.
            If SingerList.ColumnHeadersHeight > 15 Then lblBackgroundMusicDeck.Height = SingerList.ColumnHeadersHeight

        Else
            Dim FontNorm As New Font("Microsoft Sans Serif", Config.FontSize * FontCorrection, FontStyle.Regular)
            txtSearch.Font = FontNorm
            LibraryTreeView.Font = FontNorm
            CaseList.Font = FontNorm
            BackgroundMusicList.Font = FontNorm
            SingerList.Font = FontNorm
            SearchList.Font = FontNorm
            ContextMenuStrip1.Font = FontNorm
            ContextMenuStrip2.Font = FontNorm
            ContextMenuStrip3.Font = FontNorm
            ContextMenuStrip4.Font = FontNorm
            cmsBackgroundMusic.Font = FontNorm
            cmsConfig.Font = FontNorm
            cmsAddTracks.Font = FontNorm
            cmsBGM.Font = FontNorm
            cmsMPX.Font = FontNorm
            LoadSound1.Font = FontNorm
            Rewind1.Font = FontNorm
            Forward1.Font = FontNorm
            Title1.Font = FontNorm
            lblBackgroundMusicDeck.Font = FontNorm
            If SingerList.ColumnHeadersHeight > 15 Then lblBackgroundMusicDeck.Height = SingerList.ColumnHeadersHeight
        End If
        ' Mono copies a grid's Font into its cell style only once and sizes no row to it, so the
        ' rows take the new font and the height WinForms gives a row of it (font height + 9) here.
        For Each List As DataGridView In {CaseList, BackgroundMusicList, SingerList, SearchList}
            List.DefaultCellStyle.Font = List.Font
            List.RowTemplate.Height = List.Font.Height + 9
            For Each Row As DataGridViewRow In List.Rows
                Row.Height = List.RowTemplate.Height
            Next
        Next
        ' Only the six menu sizes are matched. A size such as 11 passes the range check but
        ' changes no check marks, so the previous marks remain.
        Select Case Config.FontSize
            Case 8
                mnuFont8.Checked = True
                mnuFont9.Checked = False
                mnuFont10.Checked = False
                mnuFont12.Checked = False
                mnuFont14.Checked = False
                mnuFont16.Checked = False
            Case 9
                mnuFont8.Checked = False
                mnuFont9.Checked = True
                mnuFont10.Checked = False
                mnuFont12.Checked = False
                mnuFont14.Checked = False
                mnuFont16.Checked = False
            Case 10
                mnuFont8.Checked = False
                mnuFont9.Checked = False
                mnuFont10.Checked = True
                mnuFont12.Checked = False
                mnuFont14.Checked = False
                mnuFont16.Checked = False
            Case 12
                mnuFont8.Checked = False
                mnuFont9.Checked = False
                mnuFont10.Checked = False
                mnuFont12.Checked = True
                mnuFont14.Checked = False
                mnuFont16.Checked = False
            Case 14
                mnuFont8.Checked = False
                mnuFont9.Checked = False
                mnuFont10.Checked = False
                mnuFont12.Checked = False
                mnuFont14.Checked = True
                mnuFont16.Checked = False
            Case 16
                mnuFont8.Checked = False
                mnuFont9.Checked = False
                mnuFont10.Checked = False
                mnuFont12.Checked = False
                mnuFont14.Checked = False
                mnuFont16.Checked = True
        End Select
        Try
            ' A blank row is inserted at index 0 and then removed around switching CaseList to
            ' auto-size all rows. Any exception is swallowed, so the rest of the font update still
            ' runs.
            CaseList.Rows.Insert(0, "")
            CaseList.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            CaseList.Rows.RemoveAt(0)
        Catch
        End Try

        ' These fixed sizes scale only by FontCorrection and ignore Config.FontSize. With a
        ' correction of 1.25, for example, 9 points becomes 11.25.
        Dim fnt As New Font("Microsoft Sans Serif", 9 * FontCorrection, FontStyle.Bold)
        ChkBackgroundMusic.Font = fnt
        cmdConfig.Font = fnt
        Min1.Font = fnt
        CmdMax.Font = fnt
        Close1.Font = fnt
        lblMedia.Font = fnt
        Stop1.Font = fnt
        LblPitch1.Font = fnt
        Cue1.Font = fnt

        lblStatus.Font = fnt
        lblStatus2.Font = fnt
        lblStatus3.Font = fnt


        Dim fntArtistTitle As New Font("Arial", 8 * FontCorrection, FontStyle.Bold) 'Artist Title
        lblBMP_Artist_Title.Font = fntArtistTitle

        Dim FontSinger As New Font("Microsoft Sans Serif", 10 * FontCorrection, FontStyle.Bold)
        ChkScreen2.Font = FontSinger
        BtnOffset.Font = FontSinger
        lblOffsetNum.Font = FontSinger
        CmdLoadNextSinger.Font = FontSinger

        Dim FontTempoMax As New Font("Arial", 9 * FontCorrection, FontStyle.Bold)
        TempoRange1.Font = FontTempoMax
        LblTempo1.Font = FontTempoMax
        LblBackgroundBPM1.Font = FontTempoMax
        LblBackgroundExt.Font = FontTempoMax

        Dim LabelBPMFont As New Font("Arial", 12 * FontCorrection, FontStyle.Bold)
        If Skin = ActiveSkin.Crystal Then
            LabelBPM1.Font = LabelBPMFont
        Else
            LabelBPM1.Font = LabelBPMFont
        End If
        BackgroundPerformed.Font = LabelBPMFont
        lblBackgroundDurationEff1.Font = LabelBPMFont
        lblBackgroundRemaining.Font = LabelBPMFont

        Dim FontVideoTitle As New Font("Microsoft Sans Serif", 14 * FontCorrection, FontStyle.Bold)
        Performed1.Font = FontVideoTitle
        LabelDurationEff1.Font = FontVideoTitle
        lblRemaining.Font = FontVideoTitle

        Dim FontPlex As New Font("Microsoft Sans Serif", 8 * FontCorrection, FontStyle.Bold)   'Plex
        chk_M_Plex.Font = FontPlex
        Dim FontTitle As New Font("Arial", 14 * FontCorrection, FontStyle.Bold)  'Main Screen Title
        Title1.Font = FontTitle

        ' The video picture box follows the position label, which takes the deck panel's height.
        labelVideoPosition.Height = pnlK_Deck.Height
        picbxVideo.Top = labelVideoPosition.Top
        picbxVideo.Height = labelVideoPosition.Height

        ' frmServer's fonts are refreshed only when EnumForm reports that form.
        If EnumForm("frmServer") Then frmServer.SetFonts()
    End Sub

    Private Sub SingerList_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles SingerList.CellBeginEdit
        ' SingerEditActive stays true from the start of a cell edit until CellEndEdit sets it
        ' back.
        SingerEditActive = True
        LogConsole("Editing cell")
    End Sub

    Private Sub SingerList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SingerList.CellContentClick
        If SingerList.RowCount <= 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 4
                ' A click on column 4 logs the header text of column 3.
                LogConsole("> " & SingerList.Columns(3).HeaderText)
        End Select
    End Sub

    Private Sub SingerList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SingerList.CellDoubleClick
    End Sub

    Private Sub SingerList_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SingerList.CellEndEdit
        SingerEditActive = False
        LogConsole("End Editing cell")
    End Sub

    Private Sub SingerList_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SingerList.CellMouseEnter
        ' Row -1 is the header row and passes this check. Column 0 skips it, while column 6 still
        ' shows the total for it.
        If e.RowIndex < -1 Or e.ColumnIndex <= -1 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                If e.RowIndex < 0 Then Exit Select
                ' Performer mode turns off the per-singer statistics for column 0.
                If Config.PerformerMode Then Exit Select
                Dim singerName As String = SingerList.Item(0, e.RowIndex).Value.ToString
                Dim singerTimesUp As String = oRotation.GetSingerTimesUp(singerName)
                Dim SingerCount As String = oRotation.GetSingerCount
                Dim KIndex As String = oRotation.GetSingerPossition(singerName).ToString
                Dim TotalKCount As Integer = oRotation.GetSingersTrackCount(singerName)
                ' Builds, for example, " Ann:   Position = 2 of 5,   Sung = 1,   In Queue = 3,
                ' Total Tracks In Queue = 9." from the rotation queries.
                LblRotationStats.Text = " " & singerName & ":   Position = " & KIndex & " of " & SingerCount & ",   Sung = " & singerTimesUp & ",   In Queue = " & TotalKCount.ToString.Trim & ",   Total Tracks In Queue = " & oRotation.GetTotalTrackCount.ToString & "."
                LblRotationStats.Visible = True
                LblRotationStats.BringToFront()
            Case 6
                LblRotationStats.Text = "Total Tracks In Queue = " & oRotation.GetTotalTrackCount.ToString
                LblRotationStats.Visible = True
        End Select
    End Sub

    Private Sub SingerList_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SingerList.CellMouseLeave
        If e.RowIndex < -1 Or e.ColumnIndex <= -1 Then Exit Sub
        ' Only columns 0 and 6 show the statistics label, so leaving any other cell keeps its
        ' text.
        Select Case e.ColumnIndex
            Case 0
            Case 6
            Case Else
                Exit Sub
        End Select
        LblRotationStats.Text = ""
        LblRotationStats.Visible = False
    End Sub

    Private Sub SingerList_CellStyleChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SingerList.CellStyleChanged
    End Sub

    Private Sub SingerList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SingerList.DoubleClick
        With SingerList
            ' Only a double-click in the name column opens the user database.
            If SingerList.CurrentCellAddress.X <> 0 Then Exit Sub
            If oRotation.SingerExists(.Item(0, .CurrentRow.Index).Value.ToString) Then
                FrmUserDB.Show()
                FrmUserDB.SelectSinger = .Item(0, .CurrentRow.Index).Value.ToString
            Else
                ' A name not yet in the rotation is first created with NewSinger, then selected
                ' just like an existing one.
                FrmUserDB.Show()
                FrmUserDB.NewSinger(.Item(0, .CurrentRow.Index).Value.ToString)
                FrmUserDB.SelectSinger = .Item(0, .CurrentRow.Index).Value.ToString
            End If
            FrmUserDB.BringToFront()
        End With
    End Sub

    Public Sub UpdateSingerListQty(ByVal Singer As Object)
        ' A singer with no rotation row (-1) is skipped. Otherwise column 6 gets the singer's
        ' queued track count as trimmed text, which is the same column whose hover shows queue
        ' totals.
        Dim SingerRow As Integer = FindSingerInRotation(Singer)
        If SingerRow = -1 Then Exit Sub
        Dim Q As Integer = oRotation.GetSingersTrackCount(Singer)
        SingerList.Item(6, SingerRow).Value = Q.ToString.Trim
    End Sub

End Class
