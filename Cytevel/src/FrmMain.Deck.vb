Option Compare Text
Imports System.IO

''' <summary>
''' The karaoke deck's controls: transport buttons, key, tempo and volume, the progress bar and
''' position timer, graphics offset, multiplex coach, auto-cue, auto play and auto karaoke, the deck
''' menus (CDG options, video settings, tag info, bad track, deck select) and drops of list rows
''' onto the deck.
''' </summary>
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations (deck controls)"

    ''' <summary>
    ''' True while the tempo knob is dragged.
    ''' </summary>
    Dim TempoDrag As Boolean
    ''' <summary>
    ''' The tempo change in percent the bend buttons add while held.
    ''' </summary>
    Dim TempoBend As Single
    ''' <summary>
    ''' Whether Play1 last showed the playing image, so the timer changes it only when that changes.
    ''' </summary>
    Dim Play1ShowsPlaying As Boolean

    ''' <summary>
    ''' A click on Forward1 or Rewind1 moves this far; held, the timer moves a second a tick.
    ''' </summary>
    Const SeekStepSeconds As Integer = 5
    ''' <summary>
    ''' The bend: a fixed 4 % while held with Config.FixedBend, otherwise growing 0.5 % a tick up to
    ''' the tempo range.
    ''' </summary>
    Const FixedBendPercent As Single = 4
    Const BendStepPercent As Single = 0.5F
    ''' <summary>
    ''' The tempo ranges TempoRange1 steps through, in percent either way.
    ''' </summary>
    Private Shared ReadOnly TempoRanges() As Integer = {8, 16, 50}

#End Region

#Region "Button images and tooltips"

    ''' <summary>
    ''' Shows a deck button in a state, 0 normal, 1 mouse over, 2 pressed, with the skin's images
    ''' LoadGraphics put in the button's image list: a button that draws from that list by index
    ''' moves to the state's index, any other gets the state's image.
    ''' </summary>
    Private Sub ShowDeckButton(ByVal Btn As ButtonBase, ByVal State As Integer)
        Dim Images As ImageList = PlusMinusList
        Dim Index() As Integer = {0, 2, 4}
        If Btn Is Play1 Then
            Images = imgStart : Index = New Integer() {PlayImageIndex(), 0, 2}
        ElseIf Btn Is Stop1 Then
            Images = imgStart : Index = New Integer() {5, 4, 6}
        ElseIf Btn Is LoadSound1 Then
            Images = ImageList1 : Index = New Integer() {3, 4, 5}
        ElseIf Btn Is ChkTempoLock1 Then
            Images = ImageList1 : Index = New Integer() {If(ChkTempoLock1.Checked, 2, 0), 1, 2}
        ElseIf Btn Is rdoAudioStreamA Or Btn Is rdoAudioStreamB Then
            Images = imgAudioTrack
            Dim Stream As Integer = If(Btn Is rdoAudioStreamA, 0, 1)
            Index = New Integer() {If(CType(Btn, RadioButton).Checked, Stream, Stream + 2), Stream, Stream}
        ElseIf Btn Is PitchUp1 Or Btn Is Forward1 Or Btn Is cmdGraphicsOffsetInc Then
            Index = New Integer() {1, 3, 5}
        End If
        If Images.Images.Count <= Index(State) Then Exit Sub
        If Btn.ImageList Is Images Then
            Btn.ImageIndex = Index(State)
        Else
            Btn.Image = Images.Images(Index(State))
        End If
    End Sub

    ''' <summary>
    ''' imgStart: 3 (green) while the deck plays, 1 (gray) otherwise.
    ''' </summary>
    Private Function PlayImageIndex() As Integer
        Return If(bPlaying And Not bPaused, 3, 1)
    End Function

    ''' <summary>
    ''' The control's tooltip, shown only while Config.ToolTip is on.
    ''' </summary>
    Private Sub ShowDeckTip(ByVal Ctrl As Control)
        Dim Tip As String = ""
        Select Case Ctrl.Name
            Case "LoadSound1" : Tip = "Load Selected Track"
            Case "Play1" : Tip = "Play / Pause"
            Case "Stop1" : Tip = "Stop"
            Case "Cue1" : Tip = "Cue And Play"
            Case "Forward1" : Tip = "Forward (hold to seek)"
            Case "Rewind1" : Tip = "Rewind (hold to seek)"
            Case "PitchUp1" : Tip = "Key Up"
            Case "PitchDn1" : Tip = "Key Down"
            Case "BendUP1" : Tip = "Tempo Bend Up (hold)"
            Case "BendDn1" : Tip = "Tempo Bend Down (hold)"
            Case "ChkTempoLock1" : Tip = "Tempo Lock"
            Case "LblTempo1" : Tip = "Tempo (double click to reset)"
            Case "TempoRange1" : Tip = "Tempo Range"
            Case "btnFadeAndStop" : Tip = "Fade And Stop"
            Case "chkAutoPlay" : Tip = "Auto Play Next Singer"
            Case "chk_M_Plex" : Tip = "Multiplex"
            Case "cmdGraphicsOffsetInc" : Tip = "Graphics Earlier"
            Case "cmdGraphicsOffsetDec" : Tip = "Graphics Later"
            Case "lblOffsetNum" : Tip = "Graphics Offset, seconds (double click to reset)"
        End Select
        ToolTip1.SetToolTip(Ctrl, If(Config.ToolTip, Tip, ""))
    End Sub

    Private Sub DeckButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoadSound1.MouseHover, LoadSound1.MouseUp, Play1.MouseEnter, Play1.MouseHover, Play1.MouseUp, Stop1.MouseHover, Stop1.MouseUp, Forward1.MouseHover, Forward1.MouseUp, Rewind1.MouseHover, Rewind1.MouseUp, PitchUp1.MouseHover, PitchUp1.MouseUp, PitchDn1.MouseHover, PitchDn1.MouseUp, cmdGraphicsOffsetInc.MouseHover, cmdGraphicsOffsetInc.MouseUp, cmdGraphicsOffsetDec.MouseHover, cmdGraphicsOffsetDec.MouseUp, ChkTempoLock1.MouseEnter
        ShowDeckButton(CType(sender, ButtonBase), 1)
        ShowDeckTip(CType(sender, Control))
    End Sub

    Private Sub DeckButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoadSound1.MouseDown, Play1.MouseDown, Stop1.MouseDown, Forward1.MouseDown, Rewind1.MouseDown, PitchUp1.MouseDown, PitchDn1.MouseDown, cmdGraphicsOffsetInc.MouseDown, cmdGraphicsOffsetDec.MouseDown, ChkTempoLock1.MouseDown
        ShowDeckButton(CType(sender, ButtonBase), 2)
    End Sub

    Private Sub DeckButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoadSound1.MouseLeave, Play1.MouseLeave, Stop1.MouseLeave, Forward1.MouseLeave, Rewind1.MouseLeave, PitchUp1.MouseLeave, PitchDn1.MouseLeave, cmdGraphicsOffsetInc.MouseLeave, cmdGraphicsOffsetDec.MouseLeave, ChkTempoLock1.MouseLeave
        ShowDeckButton(CType(sender, ButtonBase), 0)
    End Sub

    ''' <summary>
    ''' Controls whose hover colours come from FlatAppearance only need the tooltip.
    ''' </summary>
    Private Sub DeckControl_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cue1.MouseHover, BendUP1.MouseHover, BendDn1.MouseHover, LblTempo1.MouseHover, TempoRange1.MouseHover, btnFadeAndStop.MouseEnter, btnFadeAndStop.MouseHover, chkAutoPlay.MouseHover, chk_M_Plex.MouseHover, lblOffsetNum.MouseHover
        ShowDeckTip(CType(sender, Control))
    End Sub

    Private Sub DeckControl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cue1.MouseLeave, BendUP1.MouseLeave, BendDn1.MouseLeave, LblTempo1.MouseLeave, TempoRange1.MouseLeave, btnFadeAndStop.MouseLeave, chkAutoPlay.MouseLeave, chk_M_Plex.MouseLeave, lblOffsetNum.MouseLeave
        ToolTip1.Hide(CType(sender, Control))
    End Sub

    Private Sub rdoAudioStream_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoAudioStreamA.CheckedChanged, rdoAudioStreamB.CheckedChanged
        ShowDeckButton(CType(sender, ButtonBase), 0)
    End Sub

#End Region

#Region "Transport"

    ''' <summary>
    ''' As Ctrl+T: the selected row of the active list goes into the deck.
    ''' </summary>
    Private Sub LoadSound1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoadSound1.Click
        LoadSelectedTrack()
    End Sub

    ''' <summary>
    ''' As Ctrl+P and Ctrl+O: plays a stopped or paused deck, pauses a playing one.
    ''' </summary>
    Private Sub Play1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Play1.Click
        lLastPossition = -1000
        If KJ_Player.Length > 0 Then
            If Not bPlaying Or bPaused Then
                PlayCDG()
            Else
                PauseCDG()
            End If
        Else
            MsgBox("No or bad file loaded", MsgBoxStyle.Critical, "Error")
            If Config.AutoFade And (Not BM_Player.DetectEndSilence Or KJ_Player.Possition > 15000) Then FadeIn(1, LastBGM_Volume, 3.0F, False)
        End If
    End Sub

    ''' <summary>
    ''' Stops the deck at its start; with AutoFade the background music comes back.
    ''' </summary>
    Private Sub Stop1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stop1.Click
        StopDeck()
        If Config.AutoFade Then FadeIn(1, LastBGM_Volume, 3.0F, False)
    End Sub

    ''' <summary>
    ''' As Ctrl+N: to the cue point, and play.
    ''' </summary>
    Private Sub Cue1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cue1.Click
        AutoCueAndStart()
    End Sub

    ''' <summary>
    ''' Ctrl+B clicks this: the playing deck fades out and stops.
    ''' </summary>
    Private Sub btnFadeAndStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFadeAndStop.Click
        If bPlaying And Not bPaused Then FadeIn(0, 0, 3.0F, True)
    End Sub

    Private Sub Forward1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Forward1.Click
        SeekDeck(AudioDjStudio1.GetPlaybackPosition(0) + SeekStepSeconds * 1000)
    End Sub

    Private Sub Rewind1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rewind1.Click
        SeekDeck(AudioDjStudio1.GetPlaybackPosition(0) - SeekStepSeconds * 1000)
    End Sub

    Private Sub Forward1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Forward1.MouseDown
        SeekFwd = True
    End Sub

    Private Sub Forward1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Forward1.MouseUp
        SeekFwd = False
    End Sub

    Private Sub Rewind1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Rewind1.MouseDown
        SeekRew = True
    End Sub

    Private Sub Rewind1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Rewind1.MouseUp
        SeekRew = False
    End Sub

    ''' <summary>
    ''' Moves the deck, and its graphics with the offset, to a position in milliseconds.
    ''' </summary>
    Private Sub SeekDeck(ByVal Milliseconds As Integer)
        If KJ_Player.Length <= 0 Then Exit Sub
        Milliseconds = Math.Max(0, Math.Min(CInt(KJ_Player.Length), Milliseconds))
        AudioDjStudio1.SeekSound(0, Milliseconds)
        For Each CdgHandle As Integer In CdgHandles()
            CDGPlayerPosSet(CdgHandle, Milliseconds + CInt(GraphicsOffset * 1000))
        Next
        KJ_Player.Possition = Milliseconds
    End Sub

#End Region

#Region "Progress bar and position timer"

    ''' <summary>
    ''' Ten times a second: the deck's position, times and progress bar, its end, seeking and
    ''' bending while a button is held, graphics kept with the audio, and the background music's
    ''' position and end.
    ''' </summary>
    Private Sub TimerPosition_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPosition.Tick
        If KJ_Player.Length > 0 Then
            If bPlaying And Not bPaused And AudioDjStudio1.GetPlayerStatus(0) = AudioDjStudio.enumPlayerStatus.Stopped Then DeckTrackEnded()
            If SeekFwd Then SeekDeck(AudioDjStudio1.GetPlaybackPosition(0) + 1000)
            If SeekRew Then SeekDeck(AudioDjStudio1.GetPlaybackPosition(0) - 1000)
            Dim Position As Integer = AudioDjStudio1.GetPlaybackPosition(0)
            Dim Speed As Single = 1 + AudioDjStudio1.GetTempo(0) / 100
            KJ_Player.Possition = Position
            KJ_Player.Remaining = KJ_Player.Length - Position
            KJ_Player.Percent = Position / KJ_Player.Length * 100
            If Not PlayerProgMove Then
                KjPlayerPercent = KJ_Player.Percent
                Performed1.Text = FormatTime(Position)
            End If
            lblRemaining.Text = FormatTime(KJ_Player.Remaining / Speed)
            LabelDurationEff1.Text = FormatTime(KJ_Player.Length / Speed)
            pbxKPlayerProgbar.Invalidate()
            If bCDG And bPlaying And Not bPaused Then
                Dim Graphics As Integer = Position + CInt(GraphicsOffset * 1000)
                For Each CdgHandle As Integer In CdgHandles()
                    If Math.Abs(CDGPlayerPosGet(CdgHandle) - Graphics) > 200 Then CDGPlayerPosSet(CdgHandle, Graphics)
                Next
            End If
        End If

        If bBendUp Or bBendDn Then
            If Not Config.FixedBend Then TempoBend = Math.Min(TempoBend + BendStepPercent, TempoRange())
            ApplyTempo()
        End If

        If (bPlaying And Not bPaused) <> Play1ShowsPlaying Then
            Play1ShowsPlaying = bPlaying And Not bPaused
            ShowDeckButton(Play1, 0)
        End If

        Dim BgmLength As Integer = AudioDjStudio1.GetSoundDuration(1)
        If BgmLength > 0 Then
            Dim BgmStatus As AudioDjStudio.enumPlayerStatus = AudioDjStudio1.GetPlayerStatus(1)
            If BM_Player.Status = AudioDjStudio.enumPlayerStatus.Playing And BgmStatus = AudioDjStudio.enumPlayerStatus.Stopped And BM_Player.Possition >= BgmLength - 1000 Then DoLoadNextBackgroundSong = True
            BM_Player.Status = BgmStatus
            BM_Player.Length = BgmLength
            BM_Player.Possition = AudioDjStudio1.GetPlaybackPosition(1)
            BM_Player.Remaining = BgmLength - BM_Player.Possition
            BgmPlayerPercent = BM_Player.Possition / BgmLength * 100
            BackgroundPerformed.Text = FormatTime(BM_Player.Possition)
            lblBackgroundRemaining.Text = FormatTime(BM_Player.Remaining)
            lblBackgroundDurationEff1.Text = FormatTime(BgmLength)
            pbxBgmPlayerProgbar.Invalidate()
        End If
        AutoPauseBackgroundMusic()
    End Sub

    ''' <summary>
    ''' The deck played to its end: it stops, the performance goes into the history, the background
    ''' music comes back with AutoFade, and with auto play or auto karaoke on the next singer follows.
    ''' </summary>
    Private Sub DeckTrackEnded()
        Dim Key As String = Format(AudioDjStudio1.GetPitch(0), "0.00")
        StopDeck()
        If LastSingerData.FileName = KJ_Player.Lastfile And LastSingerData.FileName <> "" Then
            AddToHistory(LastSingerData.Singer, LastSingerData.Song, KJ_Player.Lastfile, Key, LastSingerData._Case)
        Else
            AddToHistory("", Title1.Text.Replace("&&", "&"), KJ_Player.Lastfile, Key, "")
        End If
        LogFile(">Track ended, " & KJ_Player.Lastfile)
        If Config.AutoFade Then FadeIn(1, LastBGM_Volume, 3.0F, False)
        If chkAutoPlay.Checked Or mnuAutoKaraokeRun.Checked Then StartAutoPlayCountdown()
    End Sub

    ''' <summary>
    ''' Adds a performance to the history FrmHistoryDB keeps: to its list while it is open (the list
    ''' saves itself), otherwise at the end of Default.hst in the file's own record format.
    ''' </summary>
    Private Sub AddToHistory(ByVal Singer As String, ByVal Song As String, ByVal FileName As String, ByVal Key As String, ByVal InCase As String)
        Dim SungTime As String = Now.ToString("HH:mm")
        Dim SungDate As String = Now.ToString("MMM-dd-yyyy")
        Dim HistoryFolder As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\History"
        If EnumForm("FrmHistoryDB") Then
            Directory.CreateDirectory(HistoryFolder)
            Dim Row As New DataGridViewRow
            Row.CreateCells(FrmHistoryDB.SingerList, Singer, Song, FileName, Key, SungTime, SungDate, InCase)
            FrmHistoryDB.SingerList.Rows.Add(Row)
            Exit Sub
        End If
        Dim HistoryFile As String = HistoryFolder & "\Default.hst"
        If FileExists(HistoryFile) AndAlso FileLen(HistoryFile) > 4 AndAlso GetFileVersion(HistoryFile) <> HISTORY_FILE_VERSION Then
            LogFile(">Error, History file in an older format, performance not added, " & FileName)
            Exit Sub
        End If
        NewSingerHistoryData.Singer = Singer & ""
        NewSingerHistoryData.Song = Song & ""
        NewSingerHistoryData.FileName = FileName & ""
        NewSingerHistoryData.Key = Key & ""
        NewSingerHistoryData.Time = SungTime
        NewSingerHistoryData.SungDate = SungDate
        NewSingerHistoryData._Case = InCase & ""
        Dim FNum As Integer = FreeFile()
        Try
            Directory.CreateDirectory(HistoryFolder)
            FileOpen(FNum, HistoryFile, OpenMode.Binary)
            ' The new record goes over the version trailer, and the trailer follows it again.
            FilePut(FNum, NewSingerHistoryData, Math.Max(1, LOF(FNum) - 3))
            FilePut(FNum, HISTORY_FILE_VERSION)
        Catch ex As Exception
            LogFile(">Error, Invalid File (Add To History), " & ex.Message)
        End Try
        FileClose(FNum)
    End Sub

    ''' <summary>
    ''' The karaoke progress: the played part of the bar in the skin's time colour.
    ''' </summary>
    Private Sub pbxKPlayerProgbar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxKPlayerProgbar.Paint
        Dim Played As Integer = CInt(pbxKPlayerProgbar.Width * Math.Max(0, Math.Min(100, KjPlayerPercent)) / 100)
        If Played <= 0 Then Exit Sub
        Using Fill As New SolidBrush(Performed1.ForeColor)
            e.Graphics.FillRectangle(Fill, 0, 0, Played, pbxKPlayerProgbar.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Dragging along the bar shows where the deck will go.
    ''' </summary>
    Private Sub pbxKPlayerProgbar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxKPlayerProgbar.MouseMove
        If e.Button <> MouseButtons.Left Or KJ_Player.Length <= 0 Or pbxKPlayerProgbar.Width <= 0 Then Exit Sub
        PlayerProgMove = True
        KjPlayerPercent = Math.Max(0, Math.Min(100, e.X / pbxKPlayerProgbar.Width * 100))
        Performed1.Text = FormatTime(KJ_Player.Length * KjPlayerPercent / 100)
        pbxKPlayerProgbar.Invalidate()
    End Sub

    Private Sub pbxKPlayerProgbar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxKPlayerProgbar.MouseUp
        PlayerProgMove = False
        If e.Button <> MouseButtons.Left Or pbxKPlayerProgbar.Width <= 0 Then Exit Sub
        SeekDeck(CInt(KJ_Player.Length * e.X / pbxKPlayerProgbar.Width))
    End Sub

    ''' <summary>
    ''' A deck panel without a skin image gets the windows' black-to-BackColor gradient.
    ''' </summary>
    Private Sub DeckPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlK_Deck.Paint, pnlMplex.Paint, pnl_K_Controls.Paint, pnlBackgroungPlayer.Paint
        Dim Pnl As Panel = CType(sender, Panel)
        If Pnl.BackgroundImage IsNot Nothing Or Pnl.Width <= 0 Or Pnl.Height <= 0 Then Exit Sub
        Dim rect As New Rectangle(0, 0, Pnl.Width, Pnl.Height)
        Using bground As New Drawing2D.LinearGradientBrush(rect, Color.Black, Pnl.BackColor, Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(bground, rect)
        End Using
    End Sub

    ''' <summary>
    ''' The preview of the video or CDG graphics follows picbxVideo's size.
    ''' </summary>
    Private Sub picbxVideo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles picbxVideo.Resize
        If VideoWindowsAdded Then AudioDjStudio1.DisplayVideoPlayer.VideoWindowMove(0, Window_Main, 0, 0, picbxVideo.Width, picbxVideo.Height)
        If CdgPreviewHandle <> 0 Then CDGVideoResize(CInt(Form3.Width / 52))
    End Sub

#End Region

#Region "Key, tempo and volume"

    ''' <summary>
    ''' The key step Config.Key_Mode sets, as the history's key buttons use it.
    ''' </summary>
    Private Function KeyStep() As Single
        Select Case Config.Key_Mode
            Case "0" : Return 0.01F
            Case "1" : Return 0.25F
            Case "2" : Return 0.5F
            Case Else : Return 1
        End Select
    End Function

    Private Sub PitchUp1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PitchUp1.Click
        Dim Key As Single = AudioDjStudio1.GetPitch(0)
        If Key < 8 Then SetPitch(CStr(Key + KeyStep()))
    End Sub

    Private Sub PitchDn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PitchDn1.Click
        Dim Key As Single = AudioDjStudio1.GetPitch(0)
        If Key > -8 Then SetPitch(CStr(Key - KeyStep()))
    End Sub

    ''' <summary>
    ''' The tempo range in percent TempoRange1 shows ("16%"); 8 until one is chosen.
    ''' </summary>
    Private Function TempoRange() As Integer
        Dim Range As Integer = CInt(Val(TempoRange1.Text))
        Return If(Array.IndexOf(TempoRanges, Range) < 0, TempoRanges(0), Range)
    End Function

    ''' <summary>
    ''' The tempo the knob stands for: 0 at the middle of its track (the bend buttons are its ends),
    ''' the full range at the ends, faster towards BendUP1.
    ''' </summary>
    Private Function SliderTempo() As Single
        Dim TopEnd As Integer = BendDn1.Top
        Dim Half As Single = (BendUP1.Top + BendUP1.Height - TopEnd) / 2
        If Half <= 0 Then Return 0
        Dim Centre As Integer = picTempoSlider.Top + picTempoSlider.Height \ 2
        Return CSng(Math.Round((Centre - TopEnd - Half) / Half * TempoRange(), 1))
    End Function

    ''' <summary>
    ''' The deck's tempo from the knob and any bend held, shown on LblTempo1.
    ''' </summary>
    Private Sub ApplyTempo()
        Dim Bend As Single = 0
        If bBendUp Then Bend = TempoBend
        If bBendDn Then Bend = -TempoBend
        Dim Tempo As Single = SliderTempo() + Bend
        AudioDjStudio1.SetTempo(0, Tempo)
        LblTempo1.Text = Format(Tempo, "0.0") & "%"
    End Sub

    Private Sub picTempoSlider_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTempoSlider.MouseDown
        TempoDrag = True
        StartFaderMove = e.Y
    End Sub

    ''' <summary>
    ''' Drags the tempo knob along its track; a locked tempo does not move.
    ''' </summary>
    Private Sub picTempoSlider_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTempoSlider.MouseMove
        If Not TempoDrag Or ChkTempoLock1.Checked Then Exit Sub
        Dim Centre As Integer = picTempoSlider.Top + picTempoSlider.Height \ 2 + e.Y - StartFaderMove
        Centre = Math.Max(BendDn1.Top, Math.Min(BendUP1.Top + BendUP1.Height, Centre))
        picTempoSlider.Top = Centre - picTempoSlider.Height \ 2
        ApplyTempo()
    End Sub

    Private Sub picTempoSlider_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTempoSlider.MouseUp
        TempoDrag = False
    End Sub

    Private Sub ChkTempoLock1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkTempoLock1.CheckedChanged
        TempoDrag = False
        ShowDeckButton(ChkTempoLock1, 0)
    End Sub

    Private Sub LblTempo1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblTempo1.DoubleClick
        If Not ChkTempoLock1.Checked Then ResetTempo()
    End Sub

    ''' <summary>
    ''' Steps to the next tempo range and back to normal tempo.
    ''' </summary>
    Private Sub TempoRange1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TempoRange1.Click
        If ChkTempoLock1.Checked Then Exit Sub
        TempoRange1.Text = TempoRanges((Array.IndexOf(TempoRanges, TempoRange()) + 1) Mod TempoRanges.Length) & "%"
        ResetTempo()
    End Sub

    ''' <summary>
    ''' A bend lasts while its button is held (FixedBend: a fixed amount, otherwise growing).
    ''' </summary>
    Private Sub BendUP1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BendUP1.MouseDown
        bBendUp = True
        TempoBend = If(Config.FixedBend, FixedBendPercent, 0)
        ApplyTempo()
    End Sub

    Private Sub BendDn1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BendDn1.MouseDown
        bBendDn = True
        TempoBend = If(Config.FixedBend, FixedBendPercent, 0)
        ApplyTempo()
    End Sub

    Private Sub Bend_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BendUP1.MouseUp, BendDn1.MouseUp
        bBendUp = False
        bBendDn = False
        TempoBend = 0
        ApplyTempo()
    End Sub

    Private Sub picTrackVolume1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTrackVolume1.MouseDown
        Kar_VolScroll = True
        StartFaderMove = e.Y
    End Sub

    ''' <summary>
    ''' Drags the volume knob; SetVolume1 keeps it on its track and saves the level.
    ''' </summary>
    Private Sub picTrackVolume1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTrackVolume1.MouseMove
        If Not Kar_VolScroll Then Exit Sub
        picTrackVolume1.Top += e.Y - StartFaderMove
        SetVolume1(GetFader(picTrackVolume1, Meter_VU, 100))
    End Sub

    Private Sub picTrackVolume1_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTrackVolume1.MouseUp, picTrackVolume1.MouseLeave
        Kar_VolScroll = False
    End Sub

#End Region

#Region "Graphics offset and multiplex"

    ''' <summary>
    ''' The graphics run GraphicsOffset seconds ahead of the audio (behind when negative).
    ''' </summary>
    Private Sub SetGraphicsOffset(ByVal Seconds As Single)
        GraphicsOffset = CSng(Math.Round(Seconds, 1))
        lblOffsetNum.Text = Format(GraphicsOffset, "0.0")
        If bCDG Then SeekDeck(AudioDjStudio1.GetPlaybackPosition(0))
    End Sub

    Private Sub cmdGraphicsOffsetInc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGraphicsOffsetInc.Click
        SetGraphicsOffset(GraphicsOffset + 0.1F)
    End Sub

    Private Sub cmdGraphicsOffsetDec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGraphicsOffsetDec.Click
        SetGraphicsOffset(GraphicsOffset - 0.1F)
    End Sub

    Private Sub lblOffsetNum_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOffsetNum.DoubleClick
        SetGraphicsOffset(0)
    End Sub

    Private Sub chk_M_Plex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_M_Plex.CheckedChanged
        LoadMPX = chk_M_Plex.Checked
        pbK_plxCoach.Enabled = LoadMPX
    End Sub

    Private Sub pbK_plxCoach_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbK_plxCoach.MouseDown
        PlxCoachStartValue = e.Y
    End Sub

    ''' <summary>
    ''' Dragging up turns the coach knob up a frame of its strip every 3 pixels, down turns it down.
    ''' </summary>
    Private Sub pbK_plxCoach_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbK_plxCoach.MouseMove
        If e.Button <> MouseButtons.Left Or iltKnob.Images.Count = 0 Then Exit Sub
        Dim Steps As Integer = (PlxCoachStartValue - e.Y) \ 3
        If Steps = 0 Then Exit Sub
        PlxCoachStartValue -= Steps * 3
        PlxCoachValue = Math.Max(0, Math.Min(iltKnob.Images.Count - 1, PlxCoachValue + Steps))
        pbK_plxCoach.Image = iltKnob.Images(PlxCoachValue)
    End Sub

#End Region

#Region "Auto play and auto karaoke"

    ''' <summary>
    ''' The next singer follows in Config.AutoPlayDwellTime seconds, counted down on screen 2.
    ''' </summary>
    Private Sub StartAutoPlayCountdown()
        iAutoPlayTimer = Math.Max(0, Config.AutoPlayDwellTime)
        bAutoStart = True
        tmrAutoKaraoke.Enabled = True
    End Sub

    Private Sub StopAutoPlayCountdown()
        bAutoStart = False
        iAutoPlayTimer = 0
        tmrAutoKaraoke.Enabled = False
        Form3.lblNextUp.Text = If(Config.PerformerMode, UI_Messages.NextSong_PerformerMode, UI_Messages.NextUpMessage)
    End Sub

    ''' <summary>
    ''' Once a second while the countdown runs; at its end the next singer loads and, with auto
    ''' karaoke or AutoPlayAutoStart, plays. A deck the host has started meanwhile ends it.
    ''' </summary>
    Private Sub tmrAutoKaraoke_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoKaraoke.Tick
        If Not bAutoStart Or (bPlaying And Not bPaused) Then
            StopAutoPlayCountdown()
            Exit Sub
        End If
        If iAutoPlayTimer > 0 Then
            Form3.lblNextUp.Text = If(Config.PerformerMode, UI_Messages.AutoKaraokeNextSong_PerformerMode, UI_Messages.AutoKaraokeNextUpMessage) & iAutoPlayTimer & UI_Messages.AutoKaraokeSecondsMessage
            iAutoPlayTimer -= 1
            Exit Sub
        End If
        StopAutoPlayCountdown()
        sLoadedFile = ""
        LoadNextSinger()
        If sLoadedFile <> "" And (Not bPlaying Or bPaused) And (mnuAutoKaraokeRun.Checked Or Config.AutoPlayAutoStart) Then PlayCDG()
    End Sub

    Private Sub chkAutoPlay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoPlay.CheckedChanged
        If Not chkAutoPlay.Checked And Not mnuAutoKaraokeRun.Checked Then StopAutoPlayCountdown()
    End Sub

    ''' <summary>
    ''' Auto karaoke on: the show runs itself, starting with the next singer when the deck is idle.
    ''' </summary>
    Private Sub mnuAutoKaraokeRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAutoKaraokeRun.Click
        mnuAutoKaraokeRun.Checked = Not mnuAutoKaraokeRun.Checked
        pbxAutoKaraokeRunning.Visible = mnuAutoKaraokeRun.Checked
        lblAutoKaraokeRunning.Visible = mnuAutoKaraokeRun.Checked
        If mnuAutoKaraokeRun.Checked Then
            If Not bPlaying And Not bAutoStart Then StartAutoPlayCountdown()
        ElseIf Not chkAutoPlay.Checked Then
            StopAutoPlayCountdown()
        End If
    End Sub

    Private Sub mnuRunAutoKaraokeAtStartup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRunAutoKaraokeAtStartup.Click
        mnuRunAutoKaraokeAtStartup.Checked = Not mnuRunAutoKaraokeAtStartup.Checked
        Config.AutoKaraokeAtStartup = mnuRunAutoKaraokeAtStartup.Checked
    End Sub

    ''' <summary>
    ''' The auto karaoke timer: the seconds before the next singer (Config.AutoPlayDwellTime).
    ''' </summary>
    Private Sub mnuTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTimer.Click
        Dim Answer As String = InputBox("Seconds before the next singer starts:", "Auto Karaoke Timer", Config.AutoPlayDwellTime.ToString)
        If IsNumeric(Answer) AndAlso CInt(Answer) >= 0 Then Config.AutoPlayDwellTime = CInt(Answer)
    End Sub

    Private Sub AutoKaraokeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoKaraokeToolStripMenuItem.Click
        mnuRunAutoKaraokeAtStartup.Checked = Config.AutoKaraokeAtStartup
    End Sub

#End Region

#Region "Menus"

    ''' <summary>
    ''' Auto cue: Off (-1) or 0 to 5 seconds before the audio starts; only the chosen item is ticked.
    ''' </summary>
    Private Sub mnuAutoCueItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAutoCueOff.Click, mnuAutoCue_0.Click, mnuAutoCue_1.Click, mnuAutoCue_2.Click, mnuAutoCue_3.Click, mnuAutoCue_4.Click, mnuAutoCue_5.Click
        Config.Auto_Cue = mnuAutoCue.DropDownItems.IndexOf(CType(sender, ToolStripItem)) - 1
        mnuAutoCue_Click(sender, e)
    End Sub

    Private Sub mnuAutoCue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAutoCue.Click
        For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
            CType(mnuAutoCue.DropDownItems(i), ToolStripMenuItem).Checked = i = Config.Auto_Cue + 1
        Next
    End Sub

    ''' <summary>
    ''' The DJ app's deck, 1 to 4; only the chosen item is ticked.
    ''' </summary>
    Private Sub MenuItemDeck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemDeck1.Click, MenuItemDeck2.Click, MenuItemDeck3.Click, MenuItemDeck4.Click
        Dim Decks() As ToolStripMenuItem = {MenuItemDeck1, MenuItemDeck2, MenuItemDeck3, MenuItemDeck4}
        iDeckSellected = Array.IndexOf(Decks, sender) + 1
        Config.DeckSellected = iDeckSellected
        For Each Item As ToolStripMenuItem In Decks
            Item.Checked = Item Is sender
        Next
    End Sub

    Private Sub cmsCDGOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsCDGOptions.Click
        frmCDG_Options.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The dialog sets the engine and Config as it goes; OK keeps the settings.
    ''' </summary>
    Private Sub mnuVideoPlaybackSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVideoPlaybackSettings.Click
        If frmVideoSettings.ShowDialog(Me) = DialogResult.OK Then SaveConfigXMLData()
    End Sub

    ''' <summary>
    ''' Tag info for the current row's file: case list, search list, rotation, background music.
    ''' </summary>
    Private Sub mnuViewID3Tag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewID3Tag.Click, mnuViewID3Tag2.Click, mnuViewID3Tag3.Click, mnuViewID3Tag4.Click
        Dim Grid As DataGridView = CaseList
        Dim FileColumn As Integer = 4
        If sender Is mnuViewID3Tag2 Then
            Grid = SearchList : FileColumn = 3
        ElseIf sender Is mnuViewID3Tag3 Then
            Grid = SingerList : FileColumn = 2
        ElseIf sender Is mnuViewID3Tag4 Then
            Grid = BackgroundMusicList
        End If
        If Grid.CurrentRow Is Nothing Then Exit Sub
        frmTagInfo.Filename = CStr(Grid.Item(FileColumn, Grid.CurrentRow.Index).Value)
        frmTagInfo.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Lists the deck's track in Bad Tracks.txt, where the case scanner looks for bad tracks.
    ''' </summary>
    Private Sub mnuMarkTrackInPlayerAsBad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkTrackInPlayerAsBad.Click
        If KJ_Player.Lastfile = "" Then Exit Sub
        File.AppendAllText(MyDocumentsAppFolder & "\Bad Tracks.txt", IO.Path.GetFullPath(KJ_Player.Lastfile) & vbCrLf)
        LogFile(">Track marked as bad, " & KJ_Player.Lastfile)
    End Sub

#End Region

#Region "Dropping list rows on the deck"

    ''' <summary>
    ''' Rows dragged from the rotation, search or case list may be dropped; background music may not.
    ''' </summary>
    Private Sub Deck_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnlK_Deck.DragEnter, pnlK_Deck.DragOver, pnl_K_Controls.DragEnter, pnl_K_Controls.DragOver, Cue1.DragEnter, Cue1.DragOver, Play1.DragEnter, Play1.DragOver, Stop1.DragEnter, Stop1.DragOver, LoadSound1.DragOver
        If SingerListDragStart Or SearchListDragStart Or CaseListDragStart Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Deck_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlK_Deck.DragLeave, pnl_K_Controls.DragLeave, Cue1.DragLeave, Play1.DragLeave, Stop1.DragLeave, LoadSound1.DragLeave
        _DraggingFileName = ""
    End Sub

    ''' <summary>
    ''' On the panels or Stop1 the row is loaded; on Play1 it plays, on Cue1 it plays from the cue.
    ''' </summary>
    Private Sub Deck_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnlK_Deck.DragDrop, pnl_K_Controls.DragDrop, Stop1.DragDrop, Play1.DragDrop, Cue1.DragDrop
        If Not LoadDroppedRow(e) Then Exit Sub
        If sender Is Play1 Then PlayCDG()
        If sender Is Cue1 Then AutoCueAndStart()
    End Sub

    ''' <summary>
    ''' Loads the file of a dropped row as LoadSelectedTrack does for its list's current row; a
    ''' rotation row sets its key and is the singer now performing. The drag flags are cleared.
    ''' </summary>
    Private Function LoadDroppedRow(ByVal e As System.Windows.Forms.DragEventArgs) As Boolean
        Dim Row As DataGridViewRow = CType(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)
        SingerListDragStart = False
        SearchListDragStart = False
        CaseListDragStart = False
        If Row Is Nothing OrElse Row.Index < 0 Then Return False
        Return LoadListRow(Row)
    End Function

    ''' <summary>
    ''' Loads a rotation, case or search row's file; a row of any other list is left alone.
    ''' </summary>
    Private Function LoadListRow(ByVal Row As DataGridViewRow) As Boolean
        If Row.DataGridView Is SingerList Then
            Return LoadRotationRow(Row)
        ElseIf Row.DataGridView Is CaseList Then
            Return LoadDeck(CStr(Row.Cells(4).Value))
        ElseIf Row.DataGridView Is SearchList Then
            Return LoadDeck(CStr(Row.Cells(3).Value))
        End If
        Return False
    End Function

    ''' <summary>
    ''' Loads a rotation row's file with its key; the row's singer is the one now performing, whose
    ''' performance goes into the history at the track's end.
    ''' </summary>
    Private Function LoadRotationRow(ByVal Row As DataGridViewRow) As Boolean
        If Not LoadDeck(CStr(Row.Cells(2).Value)) Then Return False
        SetPitch(CStr(Row.Cells(3).Value))
        LastSingerData.Singer = CStr(Row.Cells(0).Value)
        LastSingerData.Song = CStr(Row.Cells(1).Value)
        LastSingerData.FileName = KJ_Player.Lastfile
        LastSingerData.Key = CStr(Row.Cells(3).Value)
        LastSingerData._Case = CStr(Row.Cells(4).Value)
        Return True
    End Function

#End Region

End Class
