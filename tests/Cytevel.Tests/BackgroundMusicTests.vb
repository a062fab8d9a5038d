Imports System.IO
Imports System.Reflection

''' <summary>
''' The background music player (player 1) through FrmMain's controls as the program joins them:
''' each control event is raised as the control raises it when clicked or ticked.
''' </summary>
Public Class BackgroundMusicTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the GUID gives every test its own folder; the
    ''' constructor points GetUserPath.UserPath at it, so config and list files the program writes
    ''' land here.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "CytevelBgm_" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' The program's default FrmMain instance, so every test works on the same form, and the
    ''' constructor and Dispose must reset what a test changes.
    ''' </summary>
    Private ReadOnly Main As FrmMain = Global.Cytevel.My.MyProject.Forms.FrmMain
    Private ReadOnly Tracks As New List(Of String)

    ''' <summary>
    ''' Auto-fade, auto-pause, loading the next track on pause and all end-fade timings are turned
    ''' off so that each test switches on only what it checks, and the two menu checks are cleared
    ''' to match.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
        GetUserPath.UserPath = Folder
        With ModData.Config
            .AutoFade = False
            .BGMAutoPause = False
            .BGMLoadNextTrackOnPause = False
            .BGMPreFadeTime = 0
            .BGMEndFadeDelayTime = 0
            .BGMEndFadeSilenceDetectorLevel = 0
            .FadeLevel = 204
        End With
        Main.mnuBgmAutoPauseEnabled.Checked = False
        Main.mnuPauseAndLoadNextBGM_Track.Checked = False
        Main.BackgroundMusicList.Rows.Clear()
        ' Three 60-second tracks are added in the order one, two, three; the tests compare list
        ' order and play order against Tracks in this order.
        For Each Name As String In New String() {"one", "two", "three"}
            Tracks.Add(MakeTrack(Name, 60))
            FindFiles.AddTagDataToBackgroundMusic(Tracks(Tracks.Count - 1))
        Next
    End Sub

    ''' <summary>
    ''' Stop1 is clicked and then TimerPosition ticks once, so the program handles the stopped deck
    ''' the same way the tests do. After that both engine players are closed and KJ_Player.Length
    ''' and the list are reset, so the shared form starts the next test clean, and the temp folder
    ''' is deleted with everything saved into it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Raise(Main.Stop1, "OnClick", EventArgs.Empty)
        Tick(Main.TimerPosition)
        Main.AudioDjStudio1.CloseSound(0)
        Main.AudioDjStudio1.CloseSound(1)
        ModData.KJ_Player.Length = 0
        Main.BackgroundMusicList.Rows.Clear()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Calls a control's On&lt;Event&gt; method, protected or public, whose single parameter is
    ''' exactly Args' runtime type, so OnOpening is found with a CancelEventArgs; the control then
    ''' raises the event to the program's handlers as a real click or tick would.
    ''' </summary>
    Private Shared Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {Args.GetType()}, Nothing).Invoke(Target, New Object() {Args})
    End Sub

    ''' <summary>
    ''' Runs one tick of the timer at once, without waiting for its interval, so a test decides
    ''' exactly how many ticks the program sees.
    ''' </summary>
    Private Shared Sub Tick(ByVal Timer As Timer)
        Raise(Timer, "OnTick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' An MP3 of silent 128 kbit/s frames (about 26 ms each) the stand-in engine can load.
    ''' </summary>
    Private Function MakeTrack(ByVal Name As String, ByVal Seconds As Single) As String
        Dim FileName As String = Path.Combine(Folder, Name & ".mp3")
        Using Stream As New FileStream(FileName, FileMode.Create)
            ' About 38.3 frames of 26 ms make a second, with one frame added: 60 seconds gives
            ' CInt(2298) + 1 = 2299 frames. Data(416) holds 417 bytes, because VB array bounds are
            ' inclusive.
            For Frame As Integer = 1 To CInt(Seconds * 38.3) + 1
                Dim Data(416) As Byte
                Data(0) = &HFF : Data(1) = &HFB : Data(2) = &H90 : Data(3) = &H0
                Stream.Write(Data, 0, Data.Length)
            Next
        End Using
        Return FileName
    End Function

    ''' <summary>
    ''' Player 1 of the engine is the background music; the karaoke deck is player 0, as the seek
    ''' test shows.
    ''' </summary>
    Private Function Status() As AudioDjStudio.enumPlayerStatus
        Return Main.AudioDjStudio1.GetPlayerStatus(1)
    End Function

    ''' <summary>
    ''' Column 4 of each row holds the full file path, and the paths are joined in row order, so a
    ''' string compare checks both the files and their order.
    ''' </summary>
    Private Function ListFiles() As String
        Dim Files As New List(Of String)
        For Row As Integer = 0 To Main.BackgroundMusicList.RowCount - 1
            Files.Add(CStr(Main.BackgroundMusicList.Item(4, Row).Value))
        Next
        Return String.Join(",", Files)
    End Function

    ''' <summary>
    ''' Order-free form of a comma-joined list, used to check that a shuffle kept exactly the same
    ''' files.
    ''' </summary>
    Private Shared Function Sorted(ByVal Files As String) As String
        Dim List As New List(Of String)(Files.Split(","c))
        List.Sort()
        Return String.Join(",", List)
    End Function

    ''' <summary>
    ''' Play pressed with the first row current.
    ''' </summary>
    Private Sub PlayFirstRow()
        ' Row 0 is made current first, so Play starts from the top of the list; the first test
        ' expects Tracks(0).
        Main.BackgroundMusicList.CurrentCell = Main.BackgroundMusicList.Item(1, 0)
        Raise(Main.btnAutoBGM_Play, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Next presses until the files played make a round of the list.
    ''' </summary>
    Private Function PlayRound() As String
        ' With three tracks, three Next presses from the first track play tracks 1, 2 and then 0
        ' again, wrapping at the end of the list; each press must leave the player playing.
        Dim Played As New List(Of String)
        For i As Integer = 1 To 3
            Raise(Main.btnAutoBGM_Next, "OnClick", EventArgs.Empty)
            Assert.Equal(AudioDjStudio.enumPlayerStatus.Playing, Status())
            Played.Add(ModData.BM_Player.PlayingFile)
        Next
        Return String.Join(",", Played)
    End Function

    Private Sub PlayKaraoke()
        ' The 30-second track goes to the karaoke deck. One position tick lets the program see
        ' that the deck is playing, and ten fade ticks let the background music react.
        Main.LoadPlayer1(MakeTrack("karaoke", 30))
        Raise(Main.Play1, "OnClick", EventArgs.Empty)
        Tick(Main.TimerPosition)
        For Steps As Integer = 1 To 10
            Tick(Main.tmrFade)
        Next
    End Sub

    <Fact>
    Public Sub ThreeTracksPlayInListOrderAndInTheShuffledOrder()
        PlayFirstRow()
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Playing, Status())
        Assert.Equal(Tracks(0), ModData.BM_Player.PlayingFile)
        Assert.Equal(String.Join(",", Tracks(1), Tracks(2), Tracks(0)), PlayRound())

        ' A second Play press on the playing music pauses it, and Stop then stops it.
        Raise(Main.btnAutoBGM_Play, "OnClick", EventArgs.Empty)
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Paused, Status())
        Raise(Main.btnAutoBGM_Stop, "OnClick", EventArgs.Empty)
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Stopped, Status())

        ' A shuffle can leave the order unchanged, so up to 20 shuffles are tried until the row
        ' order differs from Tracks.
        For i As Integer = 1 To 20
            Raise(Main.btnShuffle, "OnClick", EventArgs.Empty)
            If ListFiles() <> String.Join(",", Tracks) Then Exit For
        Next
        Dim Shuffled As String = ListFiles()
        Assert.NotEqual(String.Join(",", Tracks), Shuffled)
        Assert.Equal(Sorted(String.Join(",", Tracks)), Sorted(Shuffled))
        ' After a stop and a shuffle, Next presses must follow the new row order, not the old one.
        Assert.Equal(Shuffled, PlayRound())
    End Sub

    <Fact>
    Public Sub AutoPausePausesTheMusicWhileTheDeckPlaysAndMovesOnWhenItStops()
        ' The menu is opened before its items are clicked, as a user would do it.
        Raise(Main.cmsBGM, "OnOpening", New System.ComponentModel.CancelEventArgs)
        Raise(Main.mnuBgmAutoPauseEnabled, "OnClick", EventArgs.Empty)
        Raise(Main.mnuPauseAndLoadNextBGM_Track, "OnClick", EventArgs.Empty)
        PlayFirstRow()

        PlayKaraoke()
        ' While the deck plays, auto-pause holds the music paused on the track it was playing.
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Paused, Status())
        Assert.Equal(Tracks(0), ModData.BM_Player.PlayingFile)

        ' Stopping the deck and one position tick must resume the music. Because loading the next
        ' track on pause is on, it moves to Tracks(1), and 100 fade ticks bring its volume into
        ' the checked range.
        Raise(Main.Stop1, "OnClick", EventArgs.Empty)
        Tick(Main.TimerPosition)
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Playing, Status())
        Assert.Equal(Tracks(1), ModData.BM_Player.PlayingFile)
        For Steps As Integer = 1 To 100
            Tick(Main.tmrFade)
        Next
        Assert.InRange(Main.AudioDjStudio1.StreamVolumeLevelGet(1), 75S, 85S)
    End Sub

    <Fact>
    Public Sub ANegativeEndFadeDelayBringsTheMusicBackBeforeTheKaraokeTrackEnds()
        ' A -2000 ms delay asks for the music back 2 s before the karaoke end. Seeking to 28500 ms
        ' of the 30 s track leaves 1.5 s, so the music must already play while the deck is still
        ' playing.
        ModData.Config.BGMAutoPause = True
        ModData.Config.BGMEndFadeDelayTime = -2000
        PlayFirstRow()
        PlayKaraoke()
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Paused, Status())

        Main.AudioDjStudio1.SeekSound(0, 28500)
        Tick(Main.TimerPosition)
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Playing, Status())
        Assert.Equal(AudioDjStudio.enumPlayerStatus.Playing, Main.AudioDjStudio1.GetPlayerStatus(0))
        Assert.Equal(Tracks(0), ModData.BM_Player.PlayingFile)
    End Sub

    <Fact>
    Public Sub TheBgmMenuSettingsAreSavedAndReadBack()
        ' Settings as a first start has them: the defaults shipped beside the program.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "KJ.xml"), Path.Combine(Folder, "KJ.xml"))
        ' Reads the copied defaults from the test folder, which the constructor made the user
        ' path.
        XMLConfig.GetConfigXMLData()
        Raise(Main.cmsBGM, "OnOpening", New System.ComponentModel.CancelEventArgs)
        Raise(Main.MnuItmBGMPreFadeTime0750, "OnClick", EventArgs.Empty)
        Raise(Main.MnuEndSilenceDetectionTime15, "OnClick", EventArgs.Empty)
        Raise(Main.cmsItemEndFadeSilenceDetectorLevel3, "OnClick", EventArgs.Empty)
        Raise(Main.mnuBGMEndFadeDelayTimeN1000, "OnClick", EventArgs.Empty)
        Raise(Main.mnuBgmAutoPauseEnabled, "OnClick", EventArgs.Empty)
        Raise(Main.mnuPauseAndLoadNextBGM_Track, "OnClick", EventArgs.Empty)
        ' Flipping the checkbox against the current setting changes BM_PlayerEndCut, and the value
        ' is taken after the change.
        Main.chkAutoBGM_RemoveSilence.Checked = Not ModData.Config.BM_PlayerEndCut
        Assert.True(Main.MnuItmBGMPreFadeTime0750.Checked)
        Assert.False(Main.MnuItmBGMPreFadeTimeOff.Checked)
        Dim EndCut As Boolean = ModData.Config.BM_PlayerEndCut

        XMLConfig.SaveConfigXMLData()
        With ModData.Config
            ' Every setting is overwritten with other values after the save, so the asserts can
            ' only pass if the values are read back from the file.
            .BGMPreFadeTime = 0 : .EndSilenceDetectionTime = 0 : .BGMEndFadeSilenceDetectorLevel = 0 : .BGMEndFadeDelayTime = 0
            .BGMAutoPause = False : .BGMLoadNextTrackOnPause = False : .BM_PlayerEndCut = Not EndCut
        End With
        XMLConfig.GetConfigXMLData()

        Assert.Equal(750, ModData.Config.BGMPreFadeTime)
        Assert.Equal(15, ModData.Config.EndSilenceDetectionTime)
        Assert.Equal(3, ModData.Config.BGMEndFadeSilenceDetectorLevel)
        Assert.True(ModData.Config.BGMAutoPause)
        Assert.True(ModData.Config.BGMLoadNextTrackOnPause)
        Assert.Equal(EndCut, ModData.Config.BM_PlayerEndCut)
        Assert.Equal(-1000, ModData.Config.BGMEndFadeDelayTime)
    End Sub

    <Fact>
    Public Sub ASavedBackgroundMusicListLoadsBackInItsOrder()
        ' The list file is saved in the test folder, and the rows are cleared so that only the
        ' load can rebuild them in Tracks order.
        Dim ListFile As String = Path.Combine(Folder, "party.bgm")
        Main.SaveBackgroundMusicCase(ListFile)
        Main.BackgroundMusicList.Rows.Clear()

        Main.LoadBackgroundMusicCase(ListFile)

        Assert.Equal(String.Join(",", Tracks), ListFiles())
    End Sub

End Class
