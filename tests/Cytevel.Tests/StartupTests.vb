Imports System.IO

''' <summary>
''' The program's start: FrmMain's Load on a fresh user folder behind the trial gate, the settings
''' kept across runs, and the expired trial ending the program.
''' </summary>
Public Class StartupTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "CytevelStart_" & Guid.NewGuid.ToString("N"))
    Private DialogText As String = ""
    Private WithEvents Dismiss As New Timer With {.Interval = 200}

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "Cytevel"))
        ' The user's data folder the program asks the system for (SHGetFolderPath) is this one.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Folder)
        NewSettings()
        security.LicenceData(security.Licence_Code) = ""
    End Sub

    ''' <summary>
    ''' Settings as KJ.xml gives them: the version the security file keeps is never Nothing.
    ''' </summary>
    Private Shared Sub NewSettings()
        ModData.Config = New ModData.Conf
        ModData.Config.Version = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dismiss.Stop()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Nothing)
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Answers the trial dialog as a user would, with its one button ("Use Cytevel Demo" or
    ''' "Exit"), and keeps what it said.
    ''' </summary>
    Private Sub Dismiss_Tick(sender As Object, e As EventArgs) Handles Dismiss.Tick
        For Each Open As Form In Application.OpenForms
            If TypeOf Open Is Demo_Select AndAlso Open.Visible Then
                Dim Dialog As Demo_Select = DirectCast(Open, Demo_Select)
                DialogText = Dialog.lblMessage.Text & "|" & Dialog.cmdClose.Text
                Dialog.cmdClose.PerformClick()
                Exit For
            ElseIf Open.GetType.Name = "MessageBoxForm" AndAlso Open.Visible Then
                ' The test host is not the program's folder, so the skin art is not found there
                ' and LoadGraphics says so.
                Open.Close()
                Exit For
            End If
        Next
    End Sub

    Private Function StartProgram() As FrmMain
        Dim Main As New FrmMain
        Dismiss.Start()
        Main.Show()
        Return Main
    End Function

    <Fact>
    Public Sub FirstStartCreatesSettingsAndStartsTheTrial()
        Dim Main As FrmMain = StartProgram()
        Try
            Assert.Equal(Folder, GetUserPath.UserPath)
            Assert.True(File.Exists(Path.Combine(Folder, "KJ.xml")))
            Assert.Contains("14 days left", DialogText)
            Assert.EndsWith("|Use Cytevel Demo", DialogText)
            Assert.Equal(0, CInt(Config.Counter))
            Assert.Equal(GetDays(), Config.AntiRollback)
            Assert.True(Main.Visible)
            Assert.False(Main.IsDisposed)
        Finally
            Main.Close()
        End Try
        ' Closing saves the settings, the fields later versions added among them.
        Assert.Contains("<Video_Sync>0</Video_Sync>", File.ReadAllText(Path.Combine(Folder, "KJ.xml")))
    End Sub

    <Fact>
    Public Sub TrialDaysAreCountedAndASetBackClockCountsNone()
        GetUserPath.UserPath = Folder
        LoadRollbackPath()
        Directory.CreateDirectory(Folder & RollbackPath)
        Config.Counter = 3
        Config.AntiRollback = GetDays() - 2
        WriteToSecurity()
        NewSettings()
        Dismiss.Start()
        Assert.True(New FrmMain().TrialGate())
        Assert.Equal(5, CInt(Config.Counter))
        Assert.Contains("9 days left", DialogText)

        Config.AntiRollback = GetDays() + 30
        WriteToSecurity()
        NewSettings()
        Assert.True(New FrmMain().TrialGate())
        Assert.Equal(5, CInt(Config.Counter))
    End Sub

    <Fact>
    Public Sub ExpiredTrialEndsTheProgram()
        GetUserPath.UserPath = Folder
        LoadRollbackPath()
        Directory.CreateDirectory(Folder & RollbackPath)
        Config.Counter = 14
        Config.AntiRollback = GetDays()
        WriteToSecurity()
        NewSettings()

        Dim Main As FrmMain = StartProgram()
        Assert.Contains("trial period has expired", DialogText)
        Assert.EndsWith("|Exit", DialogText)
        Assert.True(Main.IsDisposed)
    End Sub

    ''' <summary>
    ''' A saved Remote Enable starts the requests server with the program: a client connects and
    ''' is listed while the server's window stays closed.
    ''' </summary>
    <Fact>
    Public Sub SavedRemoteEnableListensFromStartUp()
        Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Free.Start()
        Dim Port As Integer = CType(Free.LocalEndpoint, Net.IPEndPoint).Port
        Free.Stop()
        File.WriteAllText(Path.Combine(Folder, "KJ.xml"), File.ReadAllText(Path.Combine(Get_App_Path(), "KJ.xml")) _
            .Replace("<RemotePort></RemotePort>", "<RemotePort>" & Port & "</RemotePort>").Replace("<RemoteEnable></RemoteEnable>", "<RemoteEnable>True</RemoteEnable>"))
        Dim Main As FrmMain = StartProgram()
        Dim Server As frmServer = Global.Cytevel.My.MyProject.Forms.frmServer
        Try
            Using Client As New Net.Sockets.TcpClient("127.0.0.1", Port)
                Dim Limit As Date = Now.AddSeconds(5)
                Do Until Server.lsvClients.Items.Count > 0 Or Now > Limit
                    Application.DoEvents()
                Loop
                Assert.Equal(1, Server.lsvClients.Items.Count)
                Assert.False(Server.Visible)
            End Using
        Finally
            Server.chkEnable.Checked = False
            Server.Close()
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndReadBack()
        GetUserPath.UserPath = Folder
        Config = New ModData.Conf
        With Config
            .Code = "0" : .Licence = "" : .User = "" : .LibPath = "/music" : .LastCase = "" : .RemoteCase = ""
            .RemotePort = "81" : .Key_Mode = "2" : .TickerBtm = "Welcome" : .Version = "1" : .AudioDevice_A = ""
            .AudioDevice_B = "" : .AudioBufferSize = "500" : .LockerPath = "" : .Select_A_TrackSavePath = ""
            .DL_Pass = "" : .Screen2TxtColor = "" : .Screen2BackgroundImage = "/pics/stage.png"
            .Screen2TickerRibbonColor = "Red" : .Screen2TickerTxtColor = "White"
            .FontSize = 12 : .RemotesAutoAccept = True : .TickerOverVideo = True : .Video_Sync = 40
            .AddSingerOptions = ModData.Conf.SingerDefOptions.SetAllInRotation : .KaraokeVolume = 80
        End With
        Dim Saved As ModData.Conf = Config
        SaveConfigXMLData()
        Config = New ModData.Conf
        GetConfigXMLData()
        Assert.Equal(Saved.LibPath, Config.LibPath)
        Assert.Equal(Saved.TickerBtm, Config.TickerBtm)
        Assert.Equal(Saved.FontSize, Config.FontSize)
        Assert.Equal(Saved.KaraokeVolume, Config.KaraokeVolume)
        Assert.Equal(Saved.Screen2BackgroundImage, Config.Screen2BackgroundImage)
        Assert.Equal(Saved.Screen2TickerRibbonColor, Config.Screen2TickerRibbonColor)
        Assert.True(Config.RemotesAutoAccept)
        Assert.True(Config.TickerOverVideo)
        Assert.Equal(40, Config.Video_Sync)
        Assert.Equal(CInt(ModData.Conf.SingerDefOptions.SetAllInRotation), Config.AddSingerOptions)
    End Sub

End Class
