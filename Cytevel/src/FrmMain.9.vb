Option Compare Text
Imports System.IO
Imports System.Text

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations (deck, fade and search helpers)"

    ''' <summary>
    ''' The fade tmrFade steps: the player (0 deck, 1 background music), the level it has reached,
    ''' the level it goes to, the change per tick and whether the player stops at the end.
    ''' </summary>
    Dim FadePlayer As Short
    Dim FadeLevelNow As Single
    Dim FadeTarget As Integer
    Dim FadeStepSize As Single
    Dim FadeStopAtEnd As Boolean

    ''' <summary>
    ''' The engine's video windows are added once: Window_Main is picbxVideo, Window_Secondary is
    ''' Form3's picVideoBox.
    ''' </summary>
    Dim VideoWindowsAdded As Boolean

    ''' <summary>
    ''' Filled from Country.txt on first use and kept; the file does not change while running.
    ''' </summary>
    Dim CountryTable As DataTable

    ''' <summary>
    ''' Serialises writers of the log file; LogFile is called from worker threads too.
    ''' </summary>
    Private Shared ReadOnly LogLock As New Object

#End Region

#Region "Log"

    ''' <summary>
    ''' Appends one line, the date and time then the text, to Log.txt in the user's data folder.
    ''' A failed write is dropped, so logging never stops the caller.
    ''' </summary>
    Public Shared Sub LogFile(ByVal LogText As String)
        Dim FileName As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\Log.txt"
        Try
            SyncLock LogLock
                Using Writer As New StreamWriter(FileName, True)
                    Writer.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss") & ControlChars.Tab & LogText)
                End Using
            End SyncLock
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Adds the text as a line to the console window (frmConsole), which keeps it while hidden.
    ''' </summary>
    Public Sub LogConsole(ByVal LogText As String)
        frmConsole.AddLine(Now.ToString("HH:mm:ss") & " " & LogText)
    End Sub

    ''' <summary>
    ''' Shift+Ctrl+O shows the console, Shift+Ctrl+W shows it with verbose logging on, Shift+Ctrl+P
    ''' hides it and ends verbose logging. bShift is reset because the key-up goes to the console.
    ''' </summary>
    Public Sub ConsoleMode(ByVal ShowConsole As Boolean, Optional ByVal Verbose As Boolean = False)
        bShift = False
        VerboseLog = ShowConsole And Verbose
        If ShowConsole Then
            frmConsole.Show()
            frmConsole.BringToFront()
        Else
            frmConsole.Hide()
        End If
    End Sub

#End Region

#Region "Rotation"

    ''' <summary>
    ''' The SingerList row of a singer, matched on column 0 ignoring case and spaces around the
    ''' name, or -1 when the singer has no row.
    ''' </summary>
    Public Function FindSingerInRotation(ByVal Singer As String) As Integer
        Singer = Trim(Singer)
        For Row As Integer = 0 To SingerList.RowCount - 1
            If Trim(CStr(SingerList.Item(0, Row).Value)) = Singer Then Return Row
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Refills SingerList from the rotation: one row for each singer in rotation, in position
    ''' order, showing the singer's next queued track (or the skip or on-break message).
    ''' </summary>
    Public Sub LoadSingersIntoRotation()
        OpenRotation()
        ' A call that comes while the list is being filled (through DoEvents) is left to the flag.
        If DoingLoadSingersIntoRotation Then
            DoLoadSingersIntoRotation = True
            Exit Sub
        End If
        DoingLoadSingersIntoRotation = True
        DoLoadSingersIntoRotation = False
        Try
            SingerList.Rows.Clear()
            For Each Singer As String In oRotation.GetSingers()
                If Singer <> "" AndAlso oRotation.GetSingerInRotation(Singer) Then
                    SingerList.Rows.Add(SingerRowData(Singer))
                End If
            Next
        Catch ex As Exception
            LogFile(">Error loading singers into rotation, " & ex.Message)
        End Try
        DoingLoadSingersIntoRotation = False
        DoUpdateSingers = True
    End Sub

    ''' <summary>
    ''' Brings every SingerList row up to date with the rotation (next track, key, queue count and
    ''' the singer's name as AutoCapitalize shows it) without changing the rows' order.
    ''' </summary>
    Public Sub UpdateRotationList()
        OpenRotation()
        DoingUpdateRotationList = True
        Try
            For Row As Integer = 0 To SingerList.RowCount - 1
                Dim Data As Object() = SingerRowData(CStr(SingerList.Item(0, Row).Value))
                For Col As Integer = 0 To Data.Length - 1
                    SingerList.Item(Col, Row).Value = Data(Col)
                Next
            Next
        Catch ex As Exception
            LogFile(">Error updating rotation list, " & ex.Message)
        End Try
        DoingUpdateRotationList = False
        DoUpdateRotationList = False
        DoUpdateSingers = True
    End Sub

    ''' <summary>
    ''' A SingerList row for the singer: name, song, file, key, case, media, tracks queued and
    ''' track ID. A singer on break shows the on-break message instead of a track.
    ''' </summary>
    Private Function SingerRowData(ByVal Singer As String) As Object()
        Dim Track As String() = oRotation.GetNextTrack(Singer, True)
        Dim Song As String = "", File As String = "", Key As String = "0.00", Cas As String = "", Media As String = "", ID As String = ""
        If Track.Length > 11 Then
            Song = Track(Rotation.DbSongData.Song)
            File = Track(Rotation.DbSongData.File)
            Key = Track(Rotation.DbSongData.Key)
            Cas = Track(Rotation.DbSongData.CaseName)
            Media = Track(Rotation.DbSongData.Media)
            ID = Track(Rotation.DbSongData.UniqueID)
        Else
            Song = UI_Messages.SkipSingerMessage
        End If
        If oRotation.GetSingerOnBreak(Singer) Then
            Song = UI_Messages.SingerOnBreakMessage
            File = ""
        End If
        Return New Object() {AutoCapitalize(Trim(Singer)), Song, File, Key, Cas, Media, oRotation.GetSingersTrackCount(Singer).ToString, ID}
    End Function

    ''' <summary>
    ''' Takes a remote request into the rotation. A singer not yet in the show is added at the end
    ''' of the rotation; one out of rotation is put back only when RemotesAutoSetSingerInRotation is
    ''' on. Returns False, adding nothing, when the request has no singer or file or when that
    ''' singer already has the same track queued; a track already sung is queued again.
    ''' </summary>
    Public Function AddToRotation(ByVal Request As frmServer.RequestData) As Boolean
        OpenRotation()
        Dim Singer As String = AutoCapitalize(Trim(Request.Singer))
        Dim File As String = Trim(Request.TrackFile)
        If Singer = "" Or File = "" Then Return False
        Dim Song As String = Trim(Request.Artist) & " - " & Trim(Request.Title)
        If TrackQueued(Singer, File, Song) Then
            LogFile(">Request refused, already queued: " & Singer & ", " & Song)
            Return False
        End If

        If Not oRotation.SingerExists(Singer) Then
            oRotation.NewSinger(Singer, oRotation.GetNextSingerPossition())
        ElseIf Not oRotation.GetSingerInRotation(Singer) And Config.RemotesAutoSetSingerInRotation Then
            If Config.Rotation_AlwaysPutSingersInRotationAtEnd Then oRotation.SetSingerPossition(Singer, oRotation.GetNextSingerPossition())
            oRotation.SetSingerInRotation(Singer, True)
        End If

        Dim Key As String = "0.00"
        If IsNumeric(Request.Key) Then Key = Format(CSng(Request.Key), "0.00")
        oRotation.AddRecord(Singer, Song, File, Key, Request.In_Case, GetMediaType(File), Request.DiscID, "0", "0", Request.Track_ID, "", "True")

        LoadSingersIntoRotation()
        DoSendRotationChangeToClients = True
        LogFile(">Request added to rotation: " & Singer & ", " & Song)
        Return True
    End Function

    ''' <summary>
    ''' The rotation is opened the first time it is needed.
    ''' </summary>
    Private Sub OpenRotation()
        If oRotation Is Nothing Then oRotation = New Rotation._Rotation
        If Rotation_DT Is Nothing Then oRotation.GetDb()
    End Sub

    ''' <summary>
    ''' True when the singer has this file, under this song text, in rotation and not yet sung.
    ''' </summary>
    Private Function TrackQueued(ByVal Singer As String, ByVal File As String, ByVal Song As String) As Boolean
        For Each Row As DataRow In Rotation_DT.Select("Singer = '" & Singer.Replace("'", "''") & "'")
            If Row.Item(Rotation.DbSongData.File).ToString = File And Row.Item(Rotation.DbSongData.Song).ToString = Song _
               And Row.Item(Rotation.DbSongData.InRotation).ToString = "True" Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Loads the next singer: the first SingerList row, in rotation order, that has a track (rows
    ''' showing the skip or on-break message are passed over). The track is marked sung and the
    ''' singer moves to the end of the rotation; in fixed rotation mode the singers passed over go
    ''' round with them, and with RemoveSinger on the singer leaves the rotation instead.
    ''' </summary>
    Public Sub LoadNextSinger()
        OpenRotation()
        Dim Row As Integer = -1
        For i As Integer = 0 To SingerList.RowCount - 1
            Dim Song As String = CStr(SingerList.Item(1, i).Value)
            If CStr(SingerList.Item(2, i).Value) <> "" And Song <> UI_Messages.SkipSingerMessage And Song <> UI_Messages.SingerOnBreakMessage Then
                Row = i
                Exit For
            End If
        Next
        If Row = -1 Then
            lblStatus.Text = "No singer in the rotation has a track queued."
            Exit Sub
        End If

        Dim Singer As String = CStr(SingerList.Item(0, Row).Value)
        Dim SongText As String = CStr(SingerList.Item(1, Row).Value)
        Dim File As String = CStr(SingerList.Item(2, Row).Value)
        Dim ID As String = CStr(SingerList.Item(7, Row).Value)
        If Not LoadRotationRow(SingerList.Rows(Row)) Then Exit Sub

        oRotation.SetSongInRotation(Singer, File, False, SongText)
        oRotation.UpdateLastSungDate(Singer, File)
        oRotation.IncrementSingerTimesUp(Singer)
        If Config.RemoveSinger Then
            oRotation.SetSingerInRotation(Singer, False)
        ElseIf Config.FixedRotationMode Then
            For i As Integer = 0 To Row
                oRotation.SetSingerPossition(CStr(SingerList.Item(0, i).Value), oRotation.GetNextSingerPossition())
            Next
        Else
            oRotation.SetSingerPossition(Singer, oRotation.GetNextSingerPossition())
        End If
        ReindexRotationDataTable()
        LoadSingersIntoRotation()
        DoSendRotationChangeToClients = True
        LogFile(">Next singer loaded: " & Singer & ", " & SongText)

        If Config.RemoteEnabled Then
            Dim Parts As String() = Split(SongText, " - ", 2)
            frmServer.SendNowPerforming(Singer, Parts(0), Parts(Parts.Length - 1), File, ID)
            If SingerList.RowCount > 0 Then
                Parts = Split(CStr(SingerList.Item(1, 0).Value), " - ", 2)
                frmServer.SendNextUp(CStr(SingerList.Item(0, 0).Value), Parts(0), Parts(Parts.Length - 1), CStr(SingerList.Item(2, 0).Value), CStr(SingerList.Item(7, 0).Value))
            End If
        End If

        If Not Config.PauseOnLoadSinger Then PlayCDG()
    End Sub

    ''' <summary>
    ''' Numbers the singers' positions 1, 2, 3... in their present order, closing any gaps.
    ''' </summary>
    Public Sub ReindexRotationDataTable()
        OpenRotation()
        Dim Position As Integer = 0
        For Each Singer As String In oRotation.GetSingers()
            If Singer <> "" Then
                Position += 1
                oRotation.SetSingerPossition(Singer, Position)
            End If
        Next
        DoReindexRotationDataTable = False
    End Sub

    ''' <summary>
    ''' Takes every row of the singer, header and tracks, out of the rotation table.
    ''' </summary>
    Public Sub RemoveSingerFromRotationDataTable(ByVal Singer As String)
        OpenRotation()
        oRotation.RemoveAllSingerData(Singer, True)
    End Sub

    ''' <summary>
    ''' Removes the singer's rows from SingerList.
    ''' </summary>
    Public Sub RemoveSingerFromRotationList(ByVal Singer As String)
        Dim Row As Integer = FindSingerInRotation(Singer)
        Do While Row <> -1
            SingerList.Rows.RemoveAt(Row)
            Row = FindSingerInRotation(Singer)
        Loop
        DoSendRotationChangeToClients = True
    End Sub

    ''' <summary>
    ''' Writes SingerList's order back as the singers' positions and saves the show to disk, after
    ''' rows were moved in the list.
    ''' </summary>
    Public Sub UpdateRotationDb()
        OpenRotation()
        For Row As Integer = 0 To SingerList.RowCount - 1
            oRotation.SetSingerPossition(CStr(SingerList.Item(0, Row).Value), Row + 1)
        Next
        oRotation.SaveDb("Rotation")
        DoSendRotationChangeToClients = True
    End Sub

    ''' <summary>
    ''' Sets the media column (5) of a SingerList row from the file in column 2.
    ''' </summary>
    Public Sub UpdateSingerMedia(ByVal Row As Integer)
        SingerList.Item(5, Row).Value = GetMediaType(CStr(SingerList.Item(2, Row).Value))
    End Sub

    ''' <summary>
    ''' The media letter CaseScanner gives a file: V video, K karaoke (CDG pair, zip or .cbk), A
    ''' audio only, KCP a cloud .cbk not yet downloaded, X missing.
    ''' </summary>
    Private Function GetMediaType(ByVal File As String) As String
        If Not File_Exists(File, False) Then
            If InStr(File, ".cbk") Then Return "KCP"
            Return "X"
        End If
        If IsVideo(File) <> "" Then Return "V"
        If CheckIfCDG(File) Or InStr(File, ".zip") <> 0 Or InStr(File, ".cbk") <> 0 Then Return "K"
        Return "A"
    End Function

    ''' <summary>
    ''' Replaces {SingerList} in the last ticker message with the singers in rotation order and
    ''' shows it on both screens; without such a message the configured ticker text is shown.
    ''' </summary>
    Public Sub RefreshTicker()
        Dim Message As String = LastTickerMessage
        If InStr(Message, "{SingerList}") = 0 Then Message = ("" & Config.TickerBtm).Replace("&", "&&").Replace(vbCrLf, "    ")
        Dim Singers As New StringBuilder
        For Row As Integer = 0 To SingerList.RowCount - 1
            If Row > 0 Then Singers.Append(",   ")
            Singers.Append(CStr(SingerList.Item(0, Row).Value).Replace("&", "&&"))
        Next
        Message = Message.Replace("{SingerList}", Singers.ToString)
        txtBtmTicker.Text = Message
        Form3.txtBtmTicker.Text = Message
    End Sub

#End Region

#Region "Deck"

    ''' <summary>
    ''' Loads a track into the karaoke deck (player 0). An MP3 with a CDG beside it, a zip or cloud .cbk
    ''' holding the pair, or the CDG itself opens the graphics too; a video shows in picbxVideo and on
    ''' screen 2. Key and (unless locked) tempo go back to 0.
    ''' </summary>
    Public Sub LoadPlayer1(ByVal FileName As String)
        LoadDeck(FileName)
    End Sub

    ''' <summary>
    ''' The work of LoadPlayer1. False when nothing was loaded: no file, the host kept the playing
    ''' track, or the engine could not open it (KJ_Player.Length is then 0).
    ''' </summary>
    Private Function LoadDeck(ByVal FileName As String) As Boolean
        FileName = Trim(FileName)
        If FileName = "" Then Return False
        If bPlaying And Not bPaused And Not Config.DisableLoadWarning Then
            If MsgBox("A track is playing. Load '" & GetFileName(FileName) & "' anyway?", MsgBoxStyle.YesNo, "Track Playing") <> MsgBoxResult.Yes Then Return False
        End If
        StopDeck()
        CloseCDG()
        KJ_Player.Length = 0

        Dim AudioFile As String = FileName
        Dim CdgFile As String = ""
        If FileName.ToLower.EndsWith(".zip") Then
            Dim UnZipPath As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\UnZip"
            vbExtractZIP(FileName, UnZipPath)
            If Unzipped_MP3 = "****ZIP ERROR****" Then
                LogFile(">Error, Invalid Zip File (Load Track), " & FileName)
                Return False
            End If
            AudioFile = UnZipPath & "\" & Unzipped_MP3
        ElseIf FileName.ToLower.EndsWith(".cbk") Then
            ' A cloud track: DownloadTrack packed "name.mp3" and "name.cdg" with this computer's password.
            Unzip.ExtractZIP_Passworded(FileName, GetUserPath.UserPath & "\" & My.Application.Info.Title & "\UnZip", Encription.Encrypt(AntiCopy.GetCode("c").ToString))
            AudioFile = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\UnZip\" & IO.Path.GetFileNameWithoutExtension(FileName) & ".mp3"
        ElseIf FileName.ToLower.EndsWith(".cdg") Then
            AudioFile = LeftString(FileName, Len(FileName) - 3) & "mp3"
        End If
        If CheckIfCDG(AudioFile) Then CdgFile = LeftString(AudioFile, Len(AudioFile) - 3) & "cdg"

        If AudioDjStudio1.LoadSound(0, AudioFile, False, Config.AudioMono) <> AudioDjStudio.enumErrorCodes.NoError Then
            LogFile(">Error, Invalid File (Load Track), " & FileName)
            Title1.Text = ""
            Return False
        End If
        frmConfig.SetSpeakers(0, Config.AudioSpeakers_A)
        AudioDjStudio1.StreamVolumeLevelSet(0, CShort(iLastVolume), AudioDjStudio.enumVolumeScales.Linear)

        KJ_Player.Lastfile = FileName
        KJ_Player.Length = AudioDjStudio1.GetSoundDuration(0)
        KJ_Player.Possition = 0
        KJ_Player.Remaining = KJ_Player.Length
        KJ_Player.Percent = 0
        KJ_Player.Status = AudioDjStudio1.GetPlayerStatus(0)
        KjPlayerPercent = 0
        KaraokeCuePoint = 0
        sLoadedFile = FileName
        If FileName.ToLower.EndsWith(".cbk") Then oCloud_Log.KCP_FileName = FileName

        ExtractTag.GetTag(AudioFile, False)
        Dim TitleText As String = IO.Path.GetFileNameWithoutExtension(FileName)
        If ID3Tag.Artist <> "" And ID3Tag.Title <> "" Then TitleText = ID3Tag.Artist & " - " & ID3Tag.Title

        bCDG = False
        If CdgFile <> "" Then
            Try
                CdgMainOutputDllHandle = CDGPlayerOpenExt(Me.Handle, CdgFile, Form3.picVideoBox.Handle.ToInt32, 1)
                CdgPreviewHandle = CDGPlayerOpenExt(Me.Handle, CdgFile, picbxVideo.Handle.ToInt32, 1)
                For Each CdgHandle As Integer In CdgHandles()
                    CDGPlayerCaptionSet(CdgHandle, TitleText)
                    ApplyCDGSettings(CdgHandle)
                Next
                CDGVideoResize(CInt(Form3.Width / 52))
                bCDG = True
            Catch ex As Exception
                LogFile(">Error opening CDG graphics, " & ex.Message)
            End Try
        End If
        bIsVideo = CdgFile = "" And IsVideo(AudioFile) <> ""
        If bIsVideo Then AudioDjStudio1.DisplayVideoPlayer.VideoStreamKeepAspectRatio(0, Config.Video_KeepAspect)
        ShowVideo(False)

        Title1.Text = TitleText.Replace("&", "&&")
        If bCDG Then
            lblMedia.Text = "CDG"
        ElseIf bIsVideo Then
            lblMedia.Text = "Video"
        Else
            lblMedia.Text = IO.Path.GetExtension(AudioFile).TrimStart("."c).ToUpper
        End If
        Performed1.Text = FormatTime(0)
        LabelDurationEff1.Text = FormatTime(KJ_Player.Length)
        lblRemaining.Text = FormatTime(KJ_Player.Length)
        SetPitch("0")
        If Not ChkTempoLock1.Checked Then ResetTempo()
        If VerboseLog Then LogFile(">Loaded track " & FileName)
        Return True
    End Function

    ''' <summary>
    ''' Loads the current row of the active list into the deck; a row of the rotation also sets
    ''' its key and is the singer now performing.
    ''' </summary>
    Public Sub LoadSelectedTrack()
        Dim Grid As DataGridView = ActiveGrid()
        If Grid.CurrentRow Is Nothing Then Exit Sub
        Dim Row As Integer = Grid.CurrentRow.Index
        LoadListRow(Grid.CurrentRow)
        LastLoadIndex = Row
    End Sub

    ''' <summary>
    ''' Ctrl+Q: the selection moves one row down the active list.
    ''' </summary>
    Public Sub CtrlKeyIncrementSelectedSong()
        MoveSelectedRow(ActiveGrid(), 1)
    End Sub

    ''' <summary>
    ''' Ctrl+W: the selection moves one row up the active list.
    ''' </summary>
    Public Sub CtrlKeyDecrementSelectedSong()
        MoveSelectedRow(ActiveGrid(), -1)
    End Sub

    ''' <summary>
    ''' Ctrl+U: loads the selected row into the deck, then selects the row after it.
    ''' </summary>
    Public Sub CtrlKeyLoadNextSelectedSongAndIncrement()
        LoadSelectedTrack()
        MoveSelectedRow(ActiveGrid(), 1)
    End Sub

    Private Sub MoveSelectedRow(ByVal Grid As DataGridView, ByVal Offset As Integer)
        If Grid.RowCount = 0 Then Exit Sub
        Dim Row As Integer = 0
        If Grid.CurrentRow IsNot Nothing Then Row = Math.Min(Math.Max(Grid.CurrentRow.Index + Offset, 0), Grid.RowCount - 1)
        Dim Col As Integer = Grid.Columns.GetFirstColumn(DataGridViewElementStates.Visible).Index
        If Grid.CurrentCell IsNot Nothing Then Col = Grid.CurrentCell.ColumnIndex
        Grid.CurrentCell = Grid.Item(Col, Row)
        Grid.Rows(Row).Selected = True
    End Sub

    ''' <summary>
    ''' The grid ActiveList names; the search list when the search box has the focus.
    ''' </summary>
    Private Function ActiveGrid() As DataGridView
        Select Case ActiveList
            Case CasesList_Active
                Return CaseList
            Case SingerList_Active
                Return SingerList
            Case BGM_List_Active
                Return BackgroundMusicList
            Case Else
                Return SearchList
        End Select
    End Function

    ''' <summary>
    ''' Nothing stays selected in the list.
    ''' </summary>
    Public Sub ClearListRowSelection(ByVal List As ListControls)
        Select Case List
            Case ListControls.SearchList
                SearchList.ClearSelection()
        End Select
    End Sub

    ''' <summary>
    ''' Starts the deck (or resumes it after a pause) with its graphics or video. With AutoFade on,
    ''' playing background music fades out and pauses.
    ''' </summary>
    Public Sub PlayCDG()
        If KJ_Player.Length <= 0 Then Exit Sub
        If bPaused Then
            AudioDjStudio1.ResumeSound(0)
        Else
            AudioDjStudio1.PlaySound(0)
            ' A cloud track counts as played each time it starts, not when it resumes.
            If sLoadedFile.ToLower.EndsWith(".cbk") Then DoCloudLog = True
        End If
        Dim Position As Integer = AudioDjStudio1.GetPlaybackPosition(0)
        For Each CdgHandle As Integer In CdgHandles()
            CDGPlayerPosSet(CdgHandle, Position)
            CDGPlayerShow(CdgHandle)
            CDGPlayerPlay(CdgHandle)
        Next
        If bIsVideo Then ShowVideo(True)
        picbxVideo.Visible = Not VideoHiden Or CdgVisible()
        bPlaying = True
        bPaused = False
        KJ_Player.Status = AudioDjStudio1.GetPlayerStatus(0)
        If Config.AutoFade And AudioDjStudio1.GetPlayerStatus(1) = AudioDjStudio.enumPlayerStatus.Playing Then FadeIn(1, 0, 3.0F, True)
        TimerPosition.Enabled = True
        DoUpdateSingers = True
    End Sub

    ''' <summary>
    ''' Pauses the deck and its graphics; the graphics stay on screen only with ShowGraphicsOnPause.
    ''' </summary>
    Public Sub PauseCDG()
        AudioDjStudio1.PauseSound(0)
        For Each CdgHandle As Integer In CdgHandles()
            CDGPlayerPause(CdgHandle)
            If Not Config.ShowGraphicsOnPause Then CDGPlayerHide(CdgHandle)
        Next
        If bIsVideo And Not Config.ShowGraphicsOnPause Then ShowVideo(False)
        picbxVideo.Visible = Not VideoHiden Or CdgVisible()
        bPaused = True
        KJ_Player.Status = AudioDjStudio1.GetPlayerStatus(0)
        DoUpdateSingers = True
    End Sub

    ''' <summary>
    ''' Ctrl+N: goes to the cue point and plays. Without a cue point set, and with the audio start
    ''' known, it goes Auto_Cue seconds before the audio starts.
    ''' </summary>
    Public Sub AutoCueAndStart()
        If KJ_Player.Length <= 0 Then Exit Sub
        Dim CuePoint As Single = KaraokeCuePoint
        If CuePoint <= 0 And KJ_Player.AudioStart > 0 Then CuePoint = Math.Max(0, KJ_Player.AudioStart - Math.Max(0, Config.Auto_Cue) * 1000)
        AudioDjStudio1.SeekSound(0, CInt(CuePoint))
        For Each CdgHandle As Integer In CdgHandles()
            CDGPlayerPosSet(CdgHandle, CInt(CuePoint))
        Next
        KJ_Player.Possition = CuePoint
        PlayCDG()
    End Sub

    ''' <summary>
    ''' True while CDG graphics are on screen.
    ''' </summary>
    Public Function CdgVisible() As Boolean
        For Each CdgHandle As Integer In CdgHandles()
            If CDGPlayerVisible(CdgHandle) <> 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Places the screen-2 graphics inside Form3's video box, whose left iAdd pixels lie off the
    ''' form; with DisplayBorder on they keep a border of BorderWidth percent. The preview fills
    ''' picbxVideo.
    ''' </summary>
    Public Sub CDGVideoResize(ByVal iAdd As Integer)
        Dim BoxWidth As Integer = Form3.picVideoBox.Width - iAdd
        Dim BoxHeight As Integer = Form3.picVideoBox.Height
        Dim BorderX As Integer = 0, BorderY As Integer = 0
        If CDG_Settings.DisplayBorder Then
            Dim Percent As Integer = 2
            If IsNumeric(CDG_Settings.BorderWidth) AndAlso CInt(CDG_Settings.BorderWidth) >= 2 AndAlso CInt(CDG_Settings.BorderWidth) <= 5 Then Percent = CInt(CDG_Settings.BorderWidth)
            BorderX = BoxWidth * Percent \ 100
            BorderY = BoxHeight * Percent \ 100
        End If
        If CdgMainOutputDllHandle <> 0 Then
            CDGPlayerLeftSet(CInt(CdgMainOutputDllHandle), iAdd + BorderX)
            CDGPlayerTopSet(CInt(CdgMainOutputDllHandle), BorderY)
            CDGPlayerWidthSet(CInt(CdgMainOutputDllHandle), BoxWidth - 2 * BorderX)
            CDGPlayerHeightSet(CInt(CdgMainOutputDllHandle), BoxHeight - 2 * BorderY)
        End If
        If CdgPreviewHandle <> 0 Then
            CDGPlayerLeftSet(CInt(CdgPreviewHandle), 0)
            CDGPlayerTopSet(CInt(CdgPreviewHandle), 0)
            CDGPlayerWidthSet(CInt(CdgPreviewHandle), picbxVideo.Width)
            CDGPlayerHeightSet(CInt(CdgPreviewHandle), picbxVideo.Height)
        End If
    End Sub

    ''' <summary>
    ''' Saves CDG_Settings to CDG_Options.xml in the user's data folder and applies them to the
    ''' open graphics.
    ''' </summary>
    Public Sub SaveCDG_Options_Data()
        Dim FileName As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\CDG_Options.xml"
        Dim xx As New StringBuilder
        With CDG_Settings
            xx.Append("<?xml version=""1.0"" encoding=""utf-8"" ?>" & vbCrLf & "<CDG_Options>" & vbCrLf)
            xx.Append(vbTab & "<DisplayBorder>" & .DisplayBorder.ToString & "</DisplayBorder>" & vbCrLf)
            xx.Append(vbTab & "<BorderWidth>" & XML_Format(.BorderWidth) & "</BorderWidth>" & vbCrLf)
            xx.Append(vbTab & "<JitterReduction>" & .JitterReduction.ToString & "</JitterReduction>" & vbCrLf)
            xx.Append(vbTab & "<Anti_Aliasing>" & .Anti_Aliasing.ToString & "</Anti_Aliasing>" & vbCrLf)
            xx.Append(vbTab & "<TransparencyModeEnable>" & .TransparencyModeEnable.ToString & "</TransparencyModeEnable>" & vbCrLf)
            xx.Append(vbTab & "<TransparencyScollEnable>" & .TransparencyScollEnable.ToString & "</TransparencyScollEnable>" & vbCrLf)
            xx.Append(vbTab & "<TransparencyBorderEnable>" & .TransparencyBorderEnable.ToString & "</TransparencyBorderEnable>" & vbCrLf)
            xx.Append(vbTab & "<TransparencyLowerUpdatesEnable>" & .TransparencyLowerUpdatesEnable.ToString & "</TransparencyLowerUpdatesEnable>" & vbCrLf)
            xx.Append(vbTab & "<RandomBackgroundEnable>" & .RandomBackgroundEnable.ToString & "</RandomBackgroundEnable>" & vbCrLf)
            xx.Append(vbTab & "<TransparencyLoadBackground>" & XML_Format(.TransparencyLoadBackground) & "</TransparencyLoadBackground>" & vbCrLf)
            For Each Row As DataRow In .TransparencyBackgrounds.Rows
                xx.Append(vbTab & "<Background Enabled=""" & Row("Enabled").ToString & """>" & XML_Format(Row("BMP_File").ToString) & "</Background>" & vbCrLf)
            Next
            xx.Append("</CDG_Options>" & vbCrLf)
        End With
        Try
            IO.File.WriteAllText(FileName, xx.ToString, Encoding.UTF8)
        Catch ex As Exception
            LogFile(">Error, Invalid File (Save CDG_Options.xml)")
        End Try
        For Each CdgHandle As Integer In CdgHandles()
            ApplyCDGSettings(CdgHandle)
        Next
        CDGVideoResize(CInt(Form3.Width / 52))
    End Sub

    ''' <summary>
    ''' Hands the transparency options to one open CDG player. With RandomBackgroundEnable a
    ''' random enabled image from the list is the background, otherwise the chosen one.
    ''' </summary>
    Private Sub ApplyCDGSettings(ByVal CdgHandle As Integer)
        With CDG_Settings
            CDGPlayerTransparencyEnableSet(CdgHandle, If(.TransparencyModeEnable, 1, 0))
            CDGPlayerTransparencyScrollEnableSet(CdgHandle, If(.TransparencyModeEnable And .TransparencyScollEnable, 1, 0))
            CDGPlayerTransparencyBorderEnableSet(CdgHandle, If(.TransparencyModeEnable And .TransparencyBorderEnable, 1, 0))
            Dim Background As String = .TransparencyLoadBackground
            If .RandomBackgroundEnable Then
                Dim Enabled As DataRow() = .TransparencyBackgrounds.Select("Enabled = True")
                If Enabled.Length > 0 Then Background = Enabled(New Random().Next(Enabled.Length))("BMP_File").ToString
            End If
            If .TransparencyModeEnable And Background <> "" Then CDGPlayerTransparencyBackgroundSet(CdgHandle, Background)
        End With
    End Sub

    ''' <summary>
    ''' The open CDG players: screen 2 and the preview.
    ''' </summary>
    Private Function CdgHandles() As List(Of Integer)
        Dim HandleList As New List(Of Integer)
        If CdgMainOutputDllHandle <> 0 Then HandleList.Add(CInt(CdgMainOutputDllHandle))
        If CdgPreviewHandle <> 0 Then HandleList.Add(CInt(CdgPreviewHandle))
        Return HandleList
    End Function

    Private Sub CloseCDG()
        For Each CdgHandle As Integer In CdgHandles()
            CDGPlayerClose(CdgHandle)
        Next
        CdgMainOutputDllHandle = 0
        CdgPreviewHandle = 0
        bCDG = False
    End Sub

    ''' <summary>
    ''' Stops the deck at its start, graphics and video hidden.
    ''' </summary>
    Private Sub StopDeck()
        AudioDjStudio1.StopSound(0)
        For Each CdgHandle As Integer In CdgHandles()
            CDGPlayerPause(CdgHandle)
            CDGPlayerPosSet(CdgHandle, 0)
            CDGPlayerHide(CdgHandle)
        Next
        ShowVideo(False)
        picbxVideo.Visible = False
        bPlaying = False
        bPaused = False
        KJ_Player.Possition = 0
        KJ_Player.Status = AudioDjStudio1.GetPlayerStatus(0)
        DoUpdateSingers = True
    End Sub

    ''' <summary>
    ''' Shows or hides the deck's video in picbxVideo and on screen 2. picbxVideo itself is shown
    ''' while video or CDG graphics play in it.
    ''' </summary>
    Private Sub ShowVideo(ByVal Show As Boolean)
        If Not VideoWindowsAdded Then
            AudioDjStudio1.DisplayVideoPlayer.VideoWindowAdd(0, picbxVideo.Handle)
            AudioDjStudio1.DisplayVideoPlayer.VideoWindowAdd(0, Form3.picVideoBox.Handle)
            VideoWindowsAdded = True
        End If
        AudioDjStudio1.DisplayVideoPlayer.VideoWindowShow(0, Window_Main, Show)
        AudioDjStudio1.DisplayVideoPlayer.VideoWindowShow(0, Window_Secondary, Show)
        If Show Then
            AudioDjStudio1.DisplayVideoPlayer.VideoWindowMove(0, Window_Main, 0, 0, picbxVideo.Width, picbxVideo.Height)
            AudioDjStudio1.DisplayVideoPlayer.VideoWindowMove(0, Window_Secondary, 0, 0, Form3.picVideoBox.Width, Form3.picVideoBox.Height)
        End If
        VideoHiden = Not Show
    End Sub

    ''' <summary>
    ''' Sets the deck's key in semitones from text such as "-2.50"; anything not a number is 0,
    ''' and the key stays within -8 to +8 as the key buttons keep it.
    ''' </summary>
    Public Sub SetPitch(ByVal Key As String)
        Dim Semitones As Single = 0
        If IsNumeric(Key) Then Semitones = Math.Max(-8.0F, Math.Min(8.0F, CSng(Key)))
        AudioDjStudio1.SetPitch(0, Semitones)
        LblPitch1.Text = Format(Semitones, "0.00")
    End Sub

    ''' <summary>
    ''' Tempo back to normal: the engine at 0 % and the tempo knob centred between the bend
    ''' buttons, the ends of its track.
    ''' </summary>
    Public Sub ResetTempo()
        AudioDjStudio1.SetTempo(0, 0)
        picTempoSlider.Top = (BendDn1.Top + BendUP1.Top + BendUP1.Height) \ 2 - picTempoSlider.Height \ 2
        LblTempo1.Text = Format(0, "0.0") & "%"
    End Sub

    ''' <summary>
    ''' The deck's volume in percent, 0 to 100: the engine, the fader and the saved setting.
    ''' </summary>
    Public Sub SetVolume1(ByVal Volume As Integer)
        Volume = Math.Max(0, Math.Min(100, Volume))
        iLastVolume = Volume
        Config.KaraokeVolume = Volume
        AudioDjStudio1.StreamVolumeLevelSet(0, CShort(Volume), AudioDjStudio.enumVolumeScales.Linear)
        SetFader(picTrackVolume1, Meter_VU, Volume, 100)
    End Sub

    ''' <summary>
    ''' Places a fader knob for Value out of Max. The knob travels the height of the meter beside
    ''' it, Max at the top and 0 at the bottom.
    ''' </summary>
    Private Sub SetFader(ByVal Knob As Control, ByVal Track As Control, ByVal Value As Integer, ByVal Max As Integer)
        Value = Math.Max(0, Math.Min(Max, Value))
        Knob.Top = Track.Top + Track.Height - Knob.Height \ 2 - CInt(Track.Height * Value / Max)
    End Sub

    ''' <summary>
    ''' The value out of Max that a fader knob stands for.
    ''' </summary>
    Private Function GetFader(ByVal Knob As Control, ByVal Track As Control, ByVal Max As Integer) As Integer
        If Track.Height <= 0 Then Return 0
        Dim Value As Integer = CInt((Track.Top + Track.Height - Knob.Height \ 2 - Knob.Top) * Max / Track.Height)
        Return Math.Max(0, Math.Min(Max, Value))
    End Function

    ''' <summary>
    ''' Fades a player's volume (0 deck, 1 background music) to ToVolume percent over Seconds;
    ''' tmrFade does the steps. A paused or stopped player fading up starts again first. With
    ''' StopAtEnd the deck stops, or the background music pauses, when the fade ends.
    ''' </summary>
    Public Sub FadeIn(ByVal Player As Integer, ByVal ToVolume As Integer, ByVal Seconds As Single, ByVal StopAtEnd As Boolean)
        Dim Status As AudioDjStudio.enumPlayerStatus = AudioDjStudio1.GetPlayerStatus(CShort(Player))
        If Status = AudioDjStudio.enumPlayerStatus.None Then Exit Sub
        FadePlayer = CShort(Player)
        FadeTarget = Math.Max(0, Math.Min(100, ToVolume))
        FadeStopAtEnd = StopAtEnd
        FadeToStopFlg = Player = 0 And StopAtEnd
        FadeLevelNow = AudioDjStudio1.StreamVolumeLevelGet(FadePlayer)
        If FadeTarget > FadeLevelNow Then
            If Status = AudioDjStudio.enumPlayerStatus.Paused Then AudioDjStudio1.ResumeSound(FadePlayer)
            If Status = AudioDjStudio.enumPlayerStatus.Stopped Then AudioDjStudio1.PlaySound(FadePlayer)
        End If
        Dim Steps As Single = Math.Max(1, Seconds * 1000 / Math.Max(1, tmrFade.Interval))
        FadeStepSize = (FadeTarget - FadeLevelNow) / Steps
        tmrFade.Enabled = True
    End Sub

    ''' <summary>
    ''' One step of the fade FadeIn set up.
    ''' </summary>
    Private Sub tmrFade_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFade.Tick
        FadeLevelNow += FadeStepSize
        Dim Done As Boolean = FadeStepSize = 0 Or (FadeStepSize > 0 And FadeLevelNow >= FadeTarget) Or (FadeStepSize < 0 And FadeLevelNow <= FadeTarget)
        If Done Then FadeLevelNow = FadeTarget
        AudioDjStudio1.StreamVolumeLevelSet(FadePlayer, CShort(FadeLevelNow), AudioDjStudio.enumVolumeScales.Linear)
        If Not Done Then Exit Sub
        tmrFade.Enabled = False
        If FadeStopAtEnd Then
            If FadePlayer = 0 Then
                StopDeck()
                AudioDjStudio1.StreamVolumeLevelSet(0, CShort(iLastVolume), AudioDjStudio.enumVolumeScales.Linear)
            Else
                AudioDjStudio1.PauseSound(FadePlayer)
                Background_VU.Value = 7
            End If
        End If
        FadeToStopFlg = False
    End Sub

    Private Function FormatTime(ByVal Milliseconds As Single) As String
        Dim Span As TimeSpan = TimeSpan.FromMilliseconds(Math.Max(0, Milliseconds))
        Return Int(Span.TotalMinutes).ToString & ":" & Span.Seconds.ToString("00")
    End Function

#End Region

#Region "Background music"

    ''' <summary>
    ''' Plays the next row of the background music list on player 1 at the fader's volume, and
    ''' counts the play in column 5. Rows whose file will not load are passed over.
    ''' </summary>
    Public Sub LoadNextBackgroundSong()
        DoLoadNextBackgroundSong = False
        For Tried As Integer = 1 To BackgroundMusicList.RowCount
            If BGM_Next_Track < 0 Or BGM_Next_Track >= BackgroundMusicList.RowCount Then BGM_Next_Track = 0
            Dim Row As Integer = BGM_Next_Track
            BGM_Next_Track += 1
            BM_Player.Lastfile = CStr(BackgroundMusicList.Item(4, Row).Value)
            If AudioDjStudio1.LoadSound(1, BM_Player.Lastfile, False, Config.AudioMono) = AudioDjStudio.enumErrorCodes.NoError Then
                BM_Player.PlayingFile = BM_Player.Lastfile
                BM_Player.Length = AudioDjStudio1.GetSoundDuration(1)
                BM_Player.Possition = 0
                frmConfig.SetSpeakers(1, Config.AudioSpeakers_B)
                AudioDjStudio1.StreamVolumeLevelSet(1, CShort(GetBackgroundVolumeSliderValue()), AudioDjStudio.enumVolumeScales.Linear)
                AudioDjStudio1.PlaySound(1)
                lblBMP_Artist_Title.Text = CStr(BackgroundMusicList.Item(1, Row).Value) & " - " & CStr(BackgroundMusicList.Item(2, Row).Value)
                LblBackgroundExt.Text = IO.Path.GetExtension(BM_Player.Lastfile).TrimStart("."c).ToUpper
                If IsNumeric(BackgroundMusicList.Item(5, Row).Value) Then
                    BackgroundMusicList.Item(5, Row).Value = (CInt(BackgroundMusicList.Item(5, Row).Value) + 1).ToString
                Else
                    BackgroundMusicList.Item(5, Row).Value = "1"
                End If
                BackgroundMusicList.CurrentCell = BackgroundMusicList.Item(1, Row)
                Exit Sub
            End If
            LogFile(">Error, Invalid File (Background Music), " & BM_Player.Lastfile)
        Next
    End Sub

    ''' <summary>
    ''' Puts the background music list in a random order and starts the next song from its top.
    ''' </summary>
    Public Sub ShuffelBackgroundMusic()
        Dim Rows As New List(Of DataGridViewRow)
        For Each Row As DataGridViewRow In BackgroundMusicList.Rows
            If Not Row.IsNewRow Then Rows.Add(Row)
        Next
        Dim Rnd As New Random
        For i As Integer = Rows.Count - 1 To 1 Step -1
            Dim j As Integer = Rnd.Next(i + 1)
            Dim Temp As DataGridViewRow = Rows(i)
            Rows(i) = Rows(j)
            Rows(j) = Temp
        Next
        For Each Row As DataGridViewRow In Rows
            BackgroundMusicList.Rows.Remove(Row)
        Next
        For Each Row As DataGridViewRow In Rows
            BackgroundMusicList.Rows.Add(Row)
        Next
        BGM_Next_Track = 0
    End Sub

    ''' <summary>
    ''' Places the background volume fader for a level of 0 to 255, the scale of Config.FadeLevel.
    ''' </summary>
    Public Sub SetBackgroundVolumeSlider(ByVal Level As Integer)
        SetFader(PicBackgroundVolume, Background_VU, Level, 255)
    End Sub

    ''' <summary>
    ''' The background volume fader as a percent, the scale the engine's volume takes.
    ''' </summary>
    Public Function GetBackgroundVolumeSliderValue() As Integer
        Return GetFader(PicBackgroundVolume, Background_VU, 100)
    End Function

    ''' <summary>
    ''' The background music level in percent that fades return to. Music playing while the deck
    ''' is not takes it at once.
    ''' </summary>
    Public Sub SetLastBGM_Volume(ByVal Volume As Integer)
        LastBGM_Volume = Math.Max(0, Math.Min(100, Volume))
        SetBackgroundVolumeSlider(CInt(LastBGM_Volume * 2.55))
        If AudioDjStudio1.GetPlayerStatus(1) = AudioDjStudio.enumPlayerStatus.Playing And Not (bPlaying And Not bPaused) Then
            AudioDjStudio1.StreamVolumeLevelSet(1, CShort(LastBGM_Volume), AudioDjStudio.enumVolumeScales.Linear)
        End If
    End Sub

#End Region

#Region "Search and cases"

    ''' <summary>
    ''' Runs the search for the search box's text on the search database in the background; its
    ''' DoSearch_* events bring the results.
    ''' </summary>
    Public Sub DoSearchB()
        Dim DB As _SearchDB.SearchDB = SearchDatabase()
        DB.Search_String = txtSearch.Text
        DB.KCP_LoggedIn = KaraokeCloudProForm1.LogedIn
        DB.KCP_SubscriptionOK = KaraokeCloudProForm1.SubscriptionOK
        Dim Worker As New Threading.Thread(AddressOf DB.Do_Search_Go)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    ''' <summary>
    ''' Builds the search database again from every case in the library, in the background; its
    ''' MakeSearchDB_* events report the progress.
    ''' </summary>
    Public Sub RebuildSearchDB()
        If IsSearchBusy() Then Exit Sub
        LogFile(">Rebuilding Search Database")
        Dim DB As _SearchDB.SearchDB = SearchDatabase()
        Dim Worker As New Threading.Thread(AddressOf DB.MakeSearchDB_Go)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    ''' <summary>
    ''' True while a search or a rebuild of the search database runs.
    ''' </summary>
    Public Function IsSearchBusy() As Boolean
        Return (oSearchDB IsNot Nothing AndAlso oSearchDB.Busy) Or bgwSearch.IsBusy
    End Function

    ''' <summary>
    ''' The search database, loaded from Search_db.tsv the first time it is needed.
    ''' </summary>
    Private Function SearchDatabase() As _SearchDB.SearchDB
        If oSearchDB Is Nothing Then
            oSearchDB = New _SearchDB.SearchDB
            oSearchDB.Load_SearchDatatable()
        End If
        Return oSearchDB
    End Function

    ''' <summary>
    ''' The Track_ID the search database holds for a file of a case (the file matched ignoring
    ''' case), or "" when the database does not hold it.
    ''' </summary>
    Public Function Get_ID_From_Filename(ByVal R_Case As String, ByVal FileName As String) As String
        Dim Found As String = ""
        For Each Row As DataRow In SearchTable.Rows
            If Row("FilePath").ToString = FileName Then
                If Row("Case").ToString = R_Case Then Return Row("Track_ID").ToString
                If Found = "" Then Found = Row("Track_ID").ToString
            End If
        Next
        Return Found
    End Function

    ''' <summary>
    ''' True when a row of the open case list holds this file (compared ignoring case).
    ''' </summary>
    Public Function SongExistsInCase(ByVal FilePath As String) As Boolean
        For Each Row As DataGridViewRow In CaseList.Rows
            If Not Row.IsNewRow AndAlso CStr(Row.Cells(4).Value) = FilePath Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The clipboard's text on one line, or "" when it holds no text.
    ''' </summary>
    Public Function GetClipboardText() As String
        If Not Clipboard.ContainsText Then Return ""
        Return Clipboard.GetText.Replace(vbCrLf, " ").Replace(vbLf, " ").Trim
    End Function

    ''' <summary>
    ''' The countries of Country.txt, one row each, fields split at ";" (field 0 the name).
    ''' </summary>
    Public ReadOnly Property Country_Table() As DataTable
        Get
            If CountryTable IsNot Nothing Then Return CountryTable
            Dim Table As New DataTable("Country")
            Try
                For Each Line As String In IO.File.ReadAllLines(My.Application.Info.DirectoryPath & "\Country.txt", Encoding.UTF7)
                    If Line = "" Then Continue For
                    Dim Fields As String() = Line.Split(";"c)
                    Do While Table.Columns.Count < Fields.Length
                        Table.Columns.Add("Field" & Table.Columns.Count)
                    Loop
                    Table.Rows.Add(Fields)
                Next
                CountryTable = Table
            Catch ex As Exception
                LogFile(">Error, Invalid or Missing File (Country.txt), " & ex.Message)
            End Try
            Return Table
        End Get
    End Property

#End Region

#Region "Window"

    ''' <summary>
    ''' Fills the screen the window is on, taskbar left clear, and turns the button to Restore.
    ''' </summary>
    Public Sub Me_Maximized()
        doMe_Maximized = False
        MaximizedBounds = Screen.FromControl(Me).WorkingArea
        WindowState = FormWindowState.Maximized
        CmdMax.Image = imgMin_Max_Exit_Menu.Images(4)
        ToolTip1.SetToolTip(CmdMax, "Restore")
    End Sub

    ''' <summary>
    ''' Keeps what follows the window's size in place: the grip in the corner and the video and
    ''' CDG preview in picbxVideo. The normal size and place are kept in Cords.
    ''' </summary>
    Public Sub ResizeMe()
        DoResize = False
        If WindowState = FormWindowState.Normal Then
            Cords.Left = Left
            Cords.Top = Top
            Cords.Width = Width
            Cords.Height = Height
        End If
        pbxGrip.Left = ClientSize.Width - pbxGrip.Width
        pbxGrip.Top = ClientSize.Height - pbxGrip.Height
        pbxGrip.BringToFront()
        picbxVideo.Top = labelVideoPosition.Top
        picbxVideo.Left = labelVideoPosition.Left
        picbxVideo.Width = labelVideoPosition.Width
        picbxVideo.Height = labelVideoPosition.Height
        If VideoWindowsAdded Then AudioDjStudio1.DisplayVideoPlayer.VideoWindowMove(0, Window_Main, 0, 0, picbxVideo.Width, picbxVideo.Height)
        If CdgPreviewHandle <> 0 Then CDGVideoResize(CInt(Form3.Width / 52))
    End Sub

    ''' <summary>
    ''' Fills frmConfig's two device lists with the engine's output devices.
    ''' </summary>
    Public Sub LoadAudioDevices()
        frmConfig.cmbDevice_A.Items.Clear()
        frmConfig.cmbDevice_B.Items.Clear()
        For Device As Integer = 0 To AudioDjStudio1.GetOutputDevicesCount() - 1
            frmConfig.cmbDevice_A.Items.Add(AudioDjStudio1.GetOutputDeviceDesc(Device))
            frmConfig.cmbDevice_B.Items.Add(AudioDjStudio1.GetOutputDeviceDesc(Device))
        Next
    End Sub

    ''' <summary>
    ''' Ends the program: the settings and the show are saved, then the window closes.
    ''' </summary>
    Public Sub Close_me()
        Do_Close_Me = False
        SessionClosing = True
        SaveConfigXMLData()
        OpenRotation()
        oRotation.SaveDb("Rotation")
        Close()
        Application.Exit()
    End Sub

#End Region

#Region "Web, licence and updates"

    ''' <summary>
    ''' True when the address answers HTTP 200 within five seconds.
    ''' </summary>
    Public Function WebPathExists(ByVal URL As String) As Boolean
        Try
            Dim Request As Net.HttpWebRequest = CType(Net.WebRequest.Create(URL), Net.HttpWebRequest)
            Request.Method = "HEAD"
            Request.Timeout = 5000
            Using Response As Net.HttpWebResponse = CType(Request.GetResponse(), Net.HttpWebResponse)
                Return Response.StatusCode = Net.HttpStatusCode.OK
            End Using
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The version number SaveHistory puts after a history file's records (its last four bytes),
    ''' or 0 for a file too short to have one or not there.
    ''' </summary>
    Public Function GetFileVersion(ByVal FileName As String) As Integer
        Try
            Using Stream As New FileStream(FileName, FileMode.Open, FileAccess.Read)
                If Stream.Length < 4 Then Return 0
                Stream.Seek(-4, SeekOrigin.End)
                Using Reader As New BinaryReader(Stream)
                    Return Reader.ReadInt32()
                End Using
            End Using
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Asks for the licence code and checks it with the licence server (security.GetLicenceFromFtp).
    ''' Only a code the server confirms is kept; one it cannot confirm is refused.
    ''' </summary>
    Public Sub RegisterCytevel()
        Dim Code As String = Trim(InputBox("Enter your licence code.", "Register " & My.Application.Info.Title))
        If Code = "" Then Exit Sub
        Dim Accepted As Boolean = False
        Try
            Accepted = security.GetLicenceFromFtp(Code)
        Catch ex As Exception
            LogFile(">Licence check failed, " & ex.Message)
        End Try
        If Accepted Then
            Config.Code = Code
            SaveConfigXMLData()
            MsgBox("Thank you, " & My.Application.Info.Title & " is registered.", MsgBoxStyle.Information, "Registered")
        Else
            LogFile(">Licence code refused")
            MsgBox("The licence code could not be confirmed. Check the code and your internet connection.", MsgBoxStyle.Exclamation, "Licence Not Confirmed")
        End If
    End Sub

    ''' <summary>
    ''' Sends the purchase request frmPurchaseSong built, with the selected track's code as pid.
    ''' The answer is text: a paid order carries order-status-complete (or
    ''' checkout-all-purchased) and one "name TAB URL" line per track, which is downloaded to the
    ''' Select-A-Track folder. Any other answer is shown as the reason the purchase failed.
    ''' </summary>
    Public Sub DownloadSong(ByVal URL As String)
        Dim TrackCode As String = ""
        If iListClick = 1 And CaseList.CurrentRow IsNot Nothing Then
            TrackCode = CStr(CaseList.Item(4, CaseList.CurrentRow.Index).Value)
        ElseIf iListClick = 2 And SearchList.CurrentRow IsNot Nothing Then
            TrackCode = CStr(SearchList.Item(3, SearchList.CurrentRow.Index).Value)
        End If
        Dim Answer As String
        Try
            Using Client As New Net.WebClient
                Answer = Client.DownloadString(URL & Uri.EscapeDataString(TrackCode))
            End Using
        Catch ex As Exception
            LogFile(">Purchase request failed, " & ex.Message)
            MsgBox("The purchase could not be sent: " & ex.Message, MsgBoxStyle.Exclamation, "Purchase Failed")
            Exit Sub
        End Try

        If InStr(Answer, SATResponce.Order_StatusComplete) = 0 And InStr(Answer, SATResponce.Checkout_All_Purchased) = 0 Then
            LogFile(">Purchase not completed: " & StripTags(Answer))
            MsgBox("The purchase was not completed." & vbCrLf & StripTags(Answer).Trim, MsgBoxStyle.Exclamation, "Purchase Failed")
            Exit Sub
        End If

        Dim SaveTo As String = Config.Select_A_TrackSavePath
        If SaveTo = "" Then SaveTo = MyDocumentsAppFolder
        Dim Saved As Integer = 0
        For Each Line As String In Answer.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim Fields As String() = Line.Split(ControlChars.Tab)
            If Fields.Length < 2 OrElse Not Fields(1).Trim.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim Order As SATResponce.Order
            Order.Name = Fields(0).Trim
            Order.URL = Fields(1).Trim
            Try
                My.Computer.Network.DownloadFile(Order.URL, SaveTo & "\" & Order.Name, "", "", False, 100000, True)
                Saved += 1
            Catch ex As Exception
                LogFile(">Error downloading purchased track " & Order.Name & ", " & ex.Message)
            End Try
        Next
        LogFile(">Purchase complete, " & Saved & " track(s) saved to " & SaveTo)
        MsgBox("Purchase complete. " & Saved & " track(s) saved to " & SaveTo & ".", MsgBoxStyle.Information, "Purchase Complete")
    End Sub

    ''' <summary>
    ''' Runs the update installer frmUpdate saved to the desktop and closes the program so it can
    ''' replace it.
    ''' </summary>
    Public Sub InstallNow(ByVal Install As String)
        Dim Installer As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\" & Install
        If Not File_Exists(Installer, False) Then
            MsgBox("The installer " & Installer & " was not found.", MsgBoxStyle.Exclamation, "Install")
            Exit Sub
        End If
        Process.Start(Installer)
        Close_me()
    End Sub

#End Region

End Class
