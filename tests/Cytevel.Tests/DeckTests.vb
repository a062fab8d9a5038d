Imports System.IO
Imports System.Reflection

''' <summary>
''' The karaoke deck through FrmMain's controls as the program joins them: each control event is
''' raised as the control raises it when clicked, dragged onto or ticked.
''' </summary>
Public Class DeckTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temp folder, which Dispose deletes with everything the test
    ''' wrote.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "CytevelDeck_" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' The default form instance is shared by every test, so the constructor clears its lists and
    ''' boxes and Dispose stops playback.
    ''' </summary>
    Private ReadOnly Main As FrmMain = Global.Cytevel.My.MyProject.Forms.FrmMain
    ''' <summary>
    ''' Captured at construction so Dispose can restore the documents folder; GetUserPath.UserPath
    ''' is not restored.
    ''' </summary>
    Private ReadOnly DocumentsFolder As String = ModData.MyDocumentsAppFolder

    Public Sub New()
        Directory.CreateDirectory(Folder)
        GetUserPath.UserPath = Folder
        ModData.MyDocumentsAppFolder = Folder
        ' Loads the UI message strings, which the auto-karaoke test compares the countdown label
        ' against.
        ModData.Init_UI_Message()
        ' Settings are pinned so that nothing left by an earlier test or a saved config changes
        ' the behaviour: no load warning, no fading, no rotation changes, no remote and no
        ' automatic play.
        With ModData.Config
            .DisableLoadWarning = True
            .PauseOnLoadSinger = True
            .AutoFade = False
            .FixedRotationMode = False
            .RemoveSinger = False
            .RemoteEnabled = False
            .AutoPlayDwellTime = 0
            .AutoPlayAutoStart = False
            .Key_Mode = "3"
        End With
        ' GetDb runs with UserPath already pointing at the temp folder, so the rotation data Queue
        ' writes to belongs to this test.
        Dim Db As New Rotation._Rotation
        Db.GetDb()
        Main.SingerList.Rows.Clear()
        Main.SearchList.Rows.Clear()
        Main.chkAutoPlay.Checked = False
        Main.ChkTempoLock1.Checked = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The menu item toggles auto karaoke, so it is clicked only while checked, to switch it
        ' off rather than on.
        If Main.mnuAutoKaraokeRun.Checked Then Raise(Main.mnuAutoKaraokeRun, "OnClick", EventArgs.Empty)
        Raise(Main.Stop1, "OnClick", EventArgs.Empty)
        ' Player 0 is the first deck; closing its sound and zeroing the player length leaves the
        ' next test an empty deck.
        Main.AudioDjStudio1.CloseSound(0)
        ModData.KJ_Player.Length = 0
        ModData.MyDocumentsAppFolder = DocumentsFolder
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        ' Looks up the protected On method by the exact runtime type of Args and invokes it, which
        ' raises the event and runs every handler the program attached; a MouseEventArgs goes to
        ' the MouseEventArgs overload, EventArgs.Empty to the EventArgs one.
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {Args.GetType()}, Nothing).Invoke(Target, New Object() {Args})
    End Sub

    Private Shared Sub Tick(ByVal Timer As Timer)
        ' Fires one Tick now whether or not the timer is enabled, so tests step timers at chosen
        ' moments.
        Raise(Timer, "OnTick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' An MP3 of silent 128 kbit/s frames (about 26 ms each) the stand-in engine can load, with a
    ''' CDG of the same length beside it (300 packets of 24 bytes a second) when asked.
    ''' </summary>
    Private Function MakeTrack(ByVal Name As String, ByVal Seconds As Single, Optional ByVal WithCdg As Boolean = False) As String
        Dim FileName As String = Path.Combine(Folder, Name & ".mp3")
        Using Stream As New FileStream(FileName, FileMode.Create)
            ' The frame count is CInt(Seconds × 38.3) + 1: 1 s gives 39 frames of 417 bytes
            ' (16,263 bytes) and 0.5 s gives 20; the extra frame keeps the file at least as long
            ' as asked.
            For Frame As Integer = 1 To CInt(Seconds * 38.3) + 1
                ' Data(416) declares 417 bytes; only the first four are set per frame and the rest
                ' stay zero.
                Dim Data(416) As Byte
                Data(0) = &HFF : Data(1) = &HFB : Data(2) = &H90 : Data(3) = &H0
                Stream.Write(Data, 0, Data.Length)
            Next
        End Using
        ' Seconds × 7200 bytes, all zero: 1 s gives 7200 bytes, that is 300 packets of 24 bytes.
        If WithCdg Then File.WriteAllBytes(Path.Combine(Folder, Name & ".cdg"), New Byte(CInt(Seconds * 7200) - 1) {})
        Return FileName
    End Function

    ''' <summary>
    ''' Adds the singer at that rotation position with one track, whose song "Artist - Singer", key
    ''' "0.00" and case "Case" later show up in the history assertions.
    ''' </summary>
    Private Shared Sub Queue(ByVal Singer As String, ByVal Position As Integer, ByVal File As String)
        Dim Db As New Rotation._Rotation
        Db.NewSinger(Singer, Position)
        Db.AddRecord(Singer, "Artist - " & Singer, File, "0.00", "Case", "A", "", "0", "0", "", "", "True")
    End Sub

    Private Function History() As List(Of FrmHistoryDB.SH2)
        Dim HistoryFile As String = Path.Combine(Folder, "Cytevel", "History", "Default.hst")
        ' The history file must carry the current version before its records are read.
        Assert.Equal(ModData.HISTORY_FILE_VERSION, Main.GetFileVersion(HistoryFile))
        Dim Records As New List(Of FrmHistoryDB.SH2)
        Dim FNum As Integer = FreeFile()
        FileOpen(FNum, HistoryFile, OpenMode.Binary)
        ' Seek is 1-based and gives the next read position; reading stops once it passes LOF − 4,
        ' so the file's last four bytes are never read as a record.
        While Seek(FNum) < LOF(FNum) - 4
            Dim Record As New FrmHistoryDB.SH2
            FileGet(FNum, Record)
            Records.Add(Record)
        End While
        FileClose(FNum)
        Return Records
    End Function

    Private Function Status() As AudioDjStudio.enumPlayerStatus
        Return Main.AudioDjStudio1.GetPlayerStatus(0)
    End Function

    ''' <summary>
    ''' One Play click on a freshly loaded track starts playback from the beginning.
    ''' </summary>
    Private Sub LoadAndPlay(ByVal Track As String)
        Main.LoadPlayer1(Track)
        Raise(Main.Play1, "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub ACdgPairLoadedFromTheSearchListPlaysToItsEndAndLandsInTheHistory()
        Dim Track As String = MakeTrack("song", 1, True)
        Main.SearchList.Rows.Add("Artist", "Title", "", Track, "Case", "song.mp3", " ", "K", "")
        Main.SearchList.CurrentCell = Main.SearchList.Item(0, 0)
        ' Focus on the search box makes the search list the source Load reads from; focus on the
        ' background-music list instead makes Load leave the deck alone.
        Raise(Main.txtSearch, "OnGotFocus", EventArgs.Empty)

        Raise(Main.LoadSound1, "OnClick", EventArgs.Empty)
        Assert.Equal(Track, ModData.KJ_Player.Lastfile)
        Assert.Equal("CDG", Main.lblMedia.Text)

        Raise(Main.Play1, "OnClick", EventArgs.Empty)
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Playing, Status())
        Assert.True(Main.CdgVisible())
        ' After 500 ms of a 39-frame track (about 1 s), one position tick must report 20 to 90 %
        ' played; the wide range absorbs timing jitter.
        Threading.Thread.Sleep(500)
        Tick(Main.TimerPosition)
        Assert.InRange(ModData.KJ_Player.Percent, 20, 90)

        ' 1.3 s in total passes the end, so this tick sees playback stopped, hides the graphics,
        ' resets the performed time and writes one history record.
        Threading.Thread.Sleep(800)
        Tick(Main.TimerPosition)
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Stopped, Status())
        Assert.False(Main.CdgVisible())
        Assert.Equal("0:00", Main.Performed1.Text)
        Dim Sung As FrmHistoryDB.SH2 = Assert.Single(History())
        Assert.Equal(Track, Sung.FileName)
        Assert.Equal("song", Sung.Song)
        ' The key is "0.00" because no pitch was set.
        Assert.Equal("0.00", Sung.Key)
    End Sub

    <Fact>
    Public Sub AScannedCdgPairOpensItsGraphics()
        MakeTrack("scanned", 1, True)
        Main.CaseList.Rows.Clear()
        ' Scanning fills the case list, whose column 4 holds the scanned file's path.
        Main.ScanFolderIntoCase(Folder)

        LoadAndPlay(CStr(Main.CaseList.Item(4, 0).Value))
        Assert.True(Main.CdgVisible())
    End Sub

    <Fact>
    Public Sub AtTheEndWithAutoPlayTheNextSingerLoadsAndStarts()
        Dim BobsTrack As String = MakeTrack("bob", 1)
        Dim CatsTrack As String = MakeTrack("cat", 1)
        Queue("Bob", 1, BobsTrack)
        Queue("Cat", 2, CatsTrack)
        Main.LoadSingersIntoRotation()
        ' Auto-start is off from the constructor and turned on only for this test.
        ModData.Config.AutoPlayAutoStart = True
        Main.chkAutoPlay.Checked = True
        Main.LoadNextSinger()
        Raise(Main.Play1, "OnClick", EventArgs.Empty)

        ' 1.3 s covers Bob's 1-s track; the position tick records his performance, and one
        ' auto-karaoke tick then loads Cat's track and starts it.
        Threading.Thread.Sleep(1300)
        Tick(Main.TimerPosition)
        Assert.Equal(BobsTrack, Assert.Single(History()).FileName)

        Tick(Main.tmrAutoKaraoke)
        Assert.Equal(CatsTrack, ModData.KJ_Player.Lastfile)
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Playing, Status())
    End Sub

    <Fact>
    Public Sub APerformanceLoadedByLoadNextSingerIsInTheHistoryWithItsSinger()
        Dim Track As String = MakeTrack("bob", 0.5F)
        Queue("Bob", 1, Track)
        Main.LoadSingersIntoRotation()
        Main.LoadNextSinger()
        Raise(Main.Play1, "OnClick", EventArgs.Empty)
        ' 800 ms outlasts the 20-frame track (about 0.52 s).
        Threading.Thread.Sleep(800)
        Tick(Main.TimerPosition)

        Dim Sung As FrmHistoryDB.SH2 = Assert.Single(History())
        Assert.Equal("Bob", Sung.Singer)
        Assert.Equal("Artist - Bob", Sung.Song)
        Assert.Equal("Case", Sung._Case)
    End Sub

    <Fact>
    Public Sub WithTheHistoryWindowOpenAPerformanceIsSavedAndTheFileKeepsItsTrailer()
        ModData.Config.FontSize = 9
        ModData.FontCorrection = 1
        Dim Window As FrmHistoryDB = Global.Cytevel.My.MyProject.Forms.FrmHistoryDB
        ' An error box the save shows is answered as a user would.
        Dim Dismiss As New Timer With {.Interval = 200}
        AddHandler Dismiss.Tick, Sub()
                                     For Each Open As Form In Application.OpenForms
                                         ' Closes any message box, visible or not, one per tick,
                                         ' so a save error can't block the test.
                                         If Open.GetType.Name = "MessageBoxForm" Then Open.Close() : Exit For
                                     Next
                                 End Sub
        Dismiss.Start()
        Window.Show()
        Try
            Dim Track As String = MakeTrack("open", 0.5F)
            LoadAndPlay(Track)
            Threading.Thread.Sleep(800)
            Tick(Main.TimerPosition)
            Assert.Equal(Track, Assert.Single(History()).FileName)
        Finally
            ' The timer is disposed before the window closes, so it stops acting once the test is
            ' over.
            Dismiss.Dispose()
            Window.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheHistoryFileIsUnchangedWhenTheExitClosesTheHistoryWindow()
        ModData.Config.FontSize = 9
        ModData.FontCorrection = 1
        LoadAndPlay(MakeTrack("kept", 0.5F))
        Threading.Thread.Sleep(800)
        Tick(Main.TimerPosition)
        Dim HistoryFile As String = Path.Combine(Folder, "Cytevel", "History", "Default.hst")
        ' Captured after the performance is written; showing and closing the window must leave
        ' every byte of the file the same.
        Dim Before As Byte() = File.ReadAllBytes(HistoryFile)

        Dim Window As FrmHistoryDB = Global.Cytevel.My.MyProject.Forms.FrmHistoryDB
        Window.Show()
        Window.Close()

        Assert.Equal(Before, File.ReadAllBytes(HistoryFile))
    End Sub

    <Fact>
    Public Sub EachPerformanceIsAddedAfterTheOnesBefore()
        Dim Track As String = MakeTrack("twice", 0.5F)
        For Each Key As String In {"1", "-2"}
            LoadAndPlay(Track)
            ' The pitch is set while playing, so the record holds the key in effect at the end,
            ' with two decimals: "1" becomes "1.00" and "-2" becomes "-2.00"; the order shows new
            ' records are appended.
            Main.SetPitch(Key)
            Threading.Thread.Sleep(800)
            Tick(Main.TimerPosition)
        Next

        Dim Records As List(Of FrmHistoryDB.SH2) = History()
        Assert.Equal(2, Records.Count)
        Assert.Equal("1.00", Records(0).Key)
        Assert.Equal("-2.00", Records(1).Key)
    End Sub

    <Fact>
    Public Sub PlayPausesAndResumesWhereItStopped()
        LoadAndPlay(MakeTrack("pause", 1))
        Threading.Thread.Sleep(300)

        Raise(Main.Play1, "OnClick", EventArgs.Empty)
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Paused, Status())
        ' Positions are in milliseconds; 300 ms of pause must not move it, and a resume must
        ' continue within 150 ms of the pause point.
        Dim Paused As Integer = Main.AudioDjStudio1.GetPlaybackPosition(0)
        Threading.Thread.Sleep(300)
        Assert.Equal(Paused, Main.AudioDjStudio1.GetPlaybackPosition(0))

        Raise(Main.Play1, "OnClick", EventArgs.Empty)
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Playing, Status())
        Assert.InRange(Main.AudioDjStudio1.GetPlaybackPosition(0), Paused, Paused + 150)
    End Sub

    <Fact>
    Public Sub TheKeyButtonsStepByTheKeyModeAndStopAtEightSemitones()
        Main.LoadPlayer1(MakeTrack("key", 1))
        ' From 7, two Up clicks can't pass 8 whatever the step; Key_Mode "1" then makes Down step
        ' a quarter semitone, 8 to 7.75.
        Main.SetPitch("7")

        Raise(Main.PitchUp1, "OnClick", EventArgs.Empty)
        Raise(Main.PitchUp1, "OnClick", EventArgs.Empty)
        Assert.Equal(8.0F, Main.AudioDjStudio1.GetPitch(0))
        Assert.Equal("8.00", Main.LblPitch1.Text)

        ModData.Config.Key_Mode = "1"
        Raise(Main.PitchDn1, "OnClick", EventArgs.Empty)
        Assert.Equal("7.75", Main.LblPitch1.Text)
    End Sub

    <Fact>
    Public Sub ForwardAndRewindStepFiveSecondsAndHoldingForwardKeepsSeeking()
        ' A 12-s track so five-second steps never reach the end; a click adds 5000 ms, a held
        ' button adds 1000 ms per position tick (5000 to 6000), and two Rewinds go 6000 to 1000 to
        ' 0, clamped at 0.
        Main.LoadPlayer1(MakeTrack("seek", 12))

        Raise(Main.Forward1, "OnClick", EventArgs.Empty)
        Assert.Equal(5000, Main.AudioDjStudio1.GetPlaybackPosition(0))
        Raise(Main.Forward1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        Tick(Main.TimerPosition)
        Assert.Equal(6000, Main.AudioDjStudio1.GetPlaybackPosition(0))
        Raise(Main.Forward1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))

        Raise(Main.Rewind1, "OnClick", EventArgs.Empty)
        Raise(Main.Rewind1, "OnClick", EventArgs.Empty)
        Assert.Equal(0, Main.AudioDjStudio1.GetPlaybackPosition(0))
    End Sub

    <Fact>
    Public Sub DraggingTheTempoKnobChangesTheTempoUnlessItIsLocked()
        Main.LoadPlayer1(MakeTrack("tempo", 1))
        ' Pressing at y = 5 and moving to y = 20 drags the knob; the test requires only a positive
        ' tempo, shown in the label formatted "0.0" with a percent sign.
        Raise(Main.picTempoSlider, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Raise(Main.picTempoSlider, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5, 20, 0))
        Dim Tempo As Single = Main.AudioDjStudio1.GetTempo(0)
        Assert.True(Tempo > 0)
        Assert.Equal(Format(Tempo, "0.0") & "%", Main.LblTempo1.Text)

        Main.ChkTempoLock1.Checked = True
        Raise(Main.picTempoSlider, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        ' With the lock on, dragging the other way to y = −30 must leave the tempo where it was.
        Raise(Main.picTempoSlider, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5, -30, 0))
        Assert.Equal(Tempo, Main.AudioDjStudio1.GetTempo(0))
    End Sub

    <Fact>
    Public Sub FadeAndStopFadesThePlayingDeckOutAndStopsIt()
        LoadAndPlay(MakeTrack("fade", 5))
        Main.SetVolume1(80)

        Raise(Main.btnFadeAndStop, "OnClick", EventArgs.Empty)
        ' Ticks the fade timer at most 100 times, until the deck leaves Playing; afterwards the
        ' stream volume must be back at the 80 set before the fade.
        For Steps As Integer = 1 To 100
            If Status() <> AudioDjStudio.enumPlayerStatus.Playing Then Exit For
            Tick(Main.tmrFade)
        Next

        Assert.Equal(AudioDjStudio.enumPlayerStatus.Stopped, Status())
        Assert.Equal(80S, Main.AudioDjStudio1.StreamVolumeLevelGet(0))
    End Sub

    ''' <summary>
    ''' After a search, a case row pressed is the one Load puts on the deck; with a background-music
    ''' row the deck stays as it was.
    ''' </summary>
    <Fact>
    Public Sub LoadTakesThePressedCaseRowAndLeavesABackgroundMusicRowAlone()
        Dim Found As String = MakeTrack("found", 1)
        Dim Picked As String = MakeTrack("picked", 1)
        Main.SearchList.Rows.Add("Beta Duo", "Found", "", Found, "Case", "found.mp3", " ", "K", "")
        Main.SearchList.CurrentCell = Main.SearchList.Item(0, 0)
        Raise(Main.txtSearch, "OnGotFocus", EventArgs.Empty)
        Main.CaseList.Rows.Clear()
        Main.CaseList.Rows.Add("", "Alpha Band", "Picked", "", Picked, "", "", "A", "", "")
        Main.CaseList.CurrentCell = Main.CaseList.Item(1, 0)
        ' Pressing a case row after setting its current cell makes the case list Load's source,
        ' replacing the search list focused just before.
        Raise(Main.CaseList, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Raise(Main.LoadSound1, "OnClick", EventArgs.Empty)
        Assert.Equal(Picked, ModData.KJ_Player.Lastfile)

        Main.BackgroundMusicList.Rows.Clear()
        Main.BackgroundMusicList.Rows.Add("Gamma", "Tune", Found, "", "", "")
        Main.BackgroundMusicList.CurrentCell = Main.BackgroundMusicList.Item(0, 0)
        ' With the background-music list focused, Load leaves Picked on the deck.
        Raise(Main.BackgroundMusicList, "OnGotFocus", EventArgs.Empty)
        Raise(Main.LoadSound1, "OnClick", EventArgs.Empty)
        Assert.Equal(Picked, ModData.KJ_Player.Lastfile)
        Main.BackgroundMusicList.Rows.Clear()
    End Sub

    <Fact>
    Public Sub ARotationRowDroppedOnPlayPlaysInItsKeyAndABackgroundMusicRowIsRefused()
        Dim Track As String = MakeTrack("drop", 1)
        Main.SingerList.Rows.Add("Ann", "Artist - Ann", Track, "-3.00", "Case", "A", "1", "")
        ' The DataObject wraps the DataGridViewRow itself; column 3 carries the key "-3.00" the
        ' drop must apply.
        Dim Data As New DataObject(Main.SingerList.Rows(0))

        ' While BGMListStartDrag is set, DragOver answers None, refusing the drop.
        Main.BGMListStartDrag = True
        Dim Over As New DragEventArgs(Data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Raise(Main.Play1, "OnDragOver", Over)
        Assert.Equal(DragDropEffects.None, Over.Effect)
        Main.BGMListStartDrag = False

        Main.SingerListDragStart = True
        ' With SingerListDragStart set, the drop loads the row's track, applies its key, plays it
        ' and clears the flag.
        Raise(Main.Play1, "OnDragDrop", New DragEventArgs(Data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal(Track, ModData.KJ_Player.Lastfile)
        Assert.Equal(-3.0F, Main.AudioDjStudio1.GetPitch(0))
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Playing, Status())
        Assert.False(Main.SingerListDragStart)
    End Sub

    <Fact>
    Public Sub AutoKaraokeStartsTheNextSingerAfterItsCountdown()
        ' With a dwell of 1, the first tick after switching on only shows the countdown with 1
        ' second left, and the next one loads Ann's track and plays it.
        ModData.Config.AutoPlayDwellTime = 1
        Dim Track As String = MakeTrack("ann", 1)
        Queue("Ann", 1, Track)
        Main.LoadSingersIntoRotation()

        Raise(Main.mnuAutoKaraokeRun, "OnClick", EventArgs.Empty)
        Tick(Main.tmrAutoKaraoke)
        Assert.Equal(ModData.UI_Messages.AutoKaraokeNextUpMessage & "1" & ModData.UI_Messages.AutoKaraokeSecondsMessage, Global.Cytevel.My.MyProject.Forms.Form3.lblNextUp.Text)
        Assert.NotEqual(Track, ModData.KJ_Player.Lastfile)

        Tick(Main.tmrAutoKaraoke)
        Assert.Equal(Track, ModData.KJ_Player.Lastfile)
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Playing, Status())
    End Sub

    <Fact>
    Public Sub MarkingTheTrackInThePlayerAsBadListsItWhereTheCaseScannerLooks()
        Dim Track As String = MakeTrack("bad", 1)
        Main.LoadPlayer1(Track)

        Raise(Main.mnuMarkTrackInPlayerAsBad, "OnClick", EventArgs.Empty)

        ' The bad-tracks list stores the full path and sits in the user folder's root.
        Assert.Contains(Path.GetFullPath(Track), File.ReadAllText(Path.Combine(Folder, "Bad Tracks.txt")))
    End Sub

    <Fact>
    Public Sub AnAutoCueItemSetsItsSecondsAndIsTheOnlyOneTicked()
        Raise(Main.mnuAutoCue_3, "OnClick", EventArgs.Empty)
        ' Auto_Cue takes the item's seconds, and −1 means off; ticking one item unticks the
        ' others.
        Assert.Equal(3, ModData.Config.Auto_Cue)
        Raise(Main.mnuAutoCueOff, "OnClick", EventArgs.Empty)
        Assert.Equal(-1, ModData.Config.Auto_Cue)
        Assert.True(Main.mnuAutoCueOff.Checked)
        Assert.False(Main.mnuAutoCue_3.Checked)
    End Sub

    <Fact>
    Public Sub TheVideoSyncSliderSetsTheDelayAndDefaultSetsItBackToNone()
        Dim Settings As frmVideoSettings = Global.Cytevel.My.MyProject.Forms.frmVideoSettings
        Settings.Show()
        Try
            Settings.trkSync.Value = 50
            ' Setting Value doesn't raise Scroll, so OnScroll is raised to run the handler;
            ' Default must reset both the renderer delay and Video_Sync to 0.
            Raise(Settings.trkSync, "OnScroll", EventArgs.Empty)
            Dim Delay As Integer
            Main.AudioDjStudio1.DisplayVideoPlayer.AudioRendererDelayGet(0, Delay)
            Assert.Equal(50, Delay)
            Settings.btnDefault.PerformClick()
            Main.AudioDjStudio1.DisplayVideoPlayer.AudioRendererDelayGet(0, Delay)
            Assert.Equal(0, Delay)
            Assert.Equal(0, ModData.Config.Video_Sync)
        Finally
            Settings.Close()
        End Try
    End Sub

End Class
