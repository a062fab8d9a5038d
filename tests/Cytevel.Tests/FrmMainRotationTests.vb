Imports System.IO

''' <summary>
''' The rules FrmMain's rotation members carry, through the main window's default instance as the
''' program uses it.
''' </summary>
Public Class FrmMainRotationTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "CytevelTests_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Main As FrmMain = Global.Cytevel.My.MyProject.Forms.FrmMain

    ''' <summary>
    ''' Unlike DisplayTests this neither redirects the user folder nor reloads the configuration; it
    ''' only forces the rotation flags these tests depend on on the configuration as it stands.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
        ModData.Init_UI_Message()
        ModData.Config.DisableLoadWarning = True
        ModData.Config.PauseOnLoadSinger = True
        ModData.Config.FixedRotationMode = False
        ModData.Config.RemoveSinger = False
        ModData.Config.RemoteEnabled = False
        Dim Db As New Rotation._Rotation
        Db.GetDb()
        Main.SingerList.Rows.Clear()
        Main.CaseList.Rows.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.AudioDjStudio1.CloseSound(0)
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' A one-second MP3 (constant 128 kbit/s frames of silence) the stand-in engine can load.
    ''' </summary>
    Private Function MakeMp3(ByVal Name As String) As String
        Dim FileName As String = Path.Combine(Folder, Name & ".mp3")
        Using Stream As New FileStream(FileName, FileMode.Create)
            For Frame As Integer = 1 To 40
                Dim Data(416) As Byte
                Data(0) = &HFF : Data(1) = &HFB : Data(2) = &H90 : Data(3) = &H0
                Stream.Write(Data, 0, Data.Length)
            Next
        End Using
        Return FileName
    End Function

    ''' <summary>
    ''' An empty File makes a singer with no track, as Ann has in the first two tests.
    ''' </summary>
    Private Shared Sub Queue(ByVal Singer As String, ByVal Position As Integer, ByVal File As String)
        Dim Db As New Rotation._Rotation
        Db.NewSinger(Singer, Position)
        If File <> "" Then Db.AddRecord(Singer, "Artist - " & Singer, File, "0.00", "Case", "A", "", "0", "0", "", "", "True")
    End Sub

    ''' <summary>
    ''' Column 0 of each row joined with commas, e.g. "Ann,Bob,Cat", so a whole order is checked in
    ''' one assert.
    ''' </summary>
    Private Function Singers() As String
        Dim Names As New List(Of String)
        For Row As Integer = 0 To Main.SingerList.RowCount - 1
            Names.Add(CStr(Main.SingerList.Item(0, Row).Value))
        Next
        Return String.Join(",", Names)
    End Function

    <Fact>
    Public Sub LoadNextSinger_LoadsTheFirstSingerWithATrackAndSendsOnlyThemToTheEnd()
        Dim BobsTrack As String = MakeMp3("bob")
        Queue("Ann", 1, "")
        Queue("Bob", 2, BobsTrack)
        Queue("Cat", 3, MakeMp3("cat"))
        Main.LoadSingersIntoRotation()
        Assert.Equal("Ann,Bob,Cat", Singers())

        Main.LoadNextSinger()

        ' Ann has no track and is passed over; Bob's file is loaded with a length above zero, only
        ' Bob moves to the end, and his row, now row 2, holds SkipSingerMessage in column 1.
        Assert.Equal(BobsTrack, ModData.KJ_Player.Lastfile)
        Assert.True(ModData.KJ_Player.Length > 0)
        Assert.Equal("Ann,Cat,Bob", Singers())
        Assert.Equal(ModData.UI_Messages.SkipSingerMessage, CStr(Main.SingerList.Item(1, 2).Value))
    End Sub

    <Fact>
    Public Sub LoadNextSinger_InFixedRotationTheSingersPassedOverGoRoundToo()
        ModData.Config.FixedRotationMode = True
        Queue("Ann", 1, "")
        Queue("Bob", 2, MakeMp3("bob"))
        Queue("Cat", 3, MakeMp3("cat"))
        Main.LoadSingersIntoRotation()

        Main.LoadNextSinger()

        ' In fixed rotation Ann, passed over, goes round too: Ann and Bob both move behind Cat in
        ' their old order.
        Assert.Equal("Cat,Ann,Bob", Singers())
    End Sub

    <Fact>
    Public Sub AddToRotation_RefusesATrackTheSingerAlreadyHasQueued()
        ' RequestData is a structure, so its fields are set without New; the file named need not
        ' exist for the request to be queued.
        Dim Request As frmServer.RequestData
        Request.Singer = "Dan"
        Request.Artist = "Artist"
        Request.Title = "Song"
        Request.TrackFile = Path.Combine(Folder, "song.mp3")
        Request.Key = "1"
        Request.DiscID = ""
        Request.Index = ""
        Request.Track_ID = ""
        Request.In_Case = "External"

        Assert.True(Main.AddToRotation(Request))
        Dim Rows As Integer = Rotation.Rotation_DT.Rows.Count
        ' The same request a second time returns False and adds no row; the lookup with "dan"
        ' still finds the singer at row 0, and column 6 stays "1", the column that reads "2" for a
        ' singer with two tracks in RotationJobTests.
        Assert.False(Main.AddToRotation(Request))
        Assert.Equal(Rows, Rotation.Rotation_DT.Rows.Count)
        Assert.Equal(0, Main.FindSingerInRotation("dan"))
        Assert.Equal("1", CStr(Main.SingerList.Item(6, 0).Value))
    End Sub

    <Fact>
    Public Sub SongExistsInCase_FindsTheFileInTheOpenCaseIgnoringCase()
        Main.CaseList.Rows.Add("1", "Artist", "Title", "", "C:\Karaoke\Song.mp3", "", "Song.mp3", "K", "", "")

        ' Column 4 holds the file; the lookup matches it whatever the letter case of path and
        ' extension.
        Assert.True(Main.SongExistsInCase("c:\karaoke\song.MP3"))
        Assert.False(Main.SongExistsInCase("C:\Karaoke\Other.mp3"))
    End Sub

End Class
