Imports System.IO

''' <summary>
''' The cloud jobs against the stand-ins (stubs/CloudServices) started here on the ports Cytevel is
''' pointed at: HTTP on CYTEVEL_HOST_URL's port (CI: 18760), WCF on the next (this project's App.config: 18761).
''' </summary>
Public Class CloudTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own uniquely named temp folder, so repeated or parallel runs
    ''' never share user data, library files, downloads or paid markers; Dispose deletes it
    ''' recursively.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "CytevelCloud_" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' This folder is passed to CloudServices with --paid, and a user counts as subscribed once an
    ''' empty file named after that user exists here, as Retrieve and the subscription tests do for
    ''' "demo".
    ''' </summary>
    Private ReadOnly Paid As String = Path.Combine(Folder, "paid")
    ''' <summary>
    ''' Started in the constructor and normally killed in Dispose; one test kills it early to reach
    ''' the failure path, which is why Dispose checks HasExited before Kill.
    ''' </summary>
    Private ReadOnly Services As Process

    ''' <summary>
    ''' Points every user-data location the program reads at the temp folder, then starts
    ''' CloudServices and blocks until its HTTP side answers, so each test starts with the server
    ''' already up.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "Cytevel"))
        Directory.CreateDirectory(Paid)
        ' These are set before any program code runs in the test, because the program finds
        ' Cytevel\Log.txt, the Library folder and downloads through them; the Cytevel subfolder
        ' created above is where the log is later read from.
        GetUserPath.UserPath = Folder
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Folder)
        ModData.MyDocumentsAppFolder = Folder
        ModData.Config.LibPath = Folder
        ' Kept with a trailing backslash because the program appends file names to it; Retrieve
        ' later replaces it with the subscription's Save To folder.
        KaraokeCloudProAPI.DownloadPath = Folder & "\"
        ' Goes five folders up from the test binary folder and into the CloudServices build
        ' output; the exe is started through mono, so mono has to be on the PATH.
        Dim Exe As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "CloudServices", "bin", "Debug", "net48", "CloudServices.exe"))
        Dim Host As New Uri(If(Environment.GetEnvironmentVariable("CYTEVEL_HOST_URL"), "http://127.0.0.1:18760"))
        ' The paths are quoted because the temp folder may contain spaces; UseShellExecute must be
        ' False for standard output to be redirected.
        Services = Process.Start(New ProcessStartInfo("mono", """" & Exe & """ --http " & Host.Port & " --wcf " & Host.Port + 1 & " --paid """ & Paid & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Polls for up to 20 seconds: every WebException before the limit sleeps 200 ms and
        ' retries, and once Now reaches Limit the When filter no longer matches, so the exception
        ' escapes and construction fails.
        Dim Limit As Date = Now.AddSeconds(20)
        Do
            Try
                Using Client As New Net.WebClient
                    ' Checked inside the Try so that a process that has already exited fails at
                    ' once; a failed assertion is not a WebException, so the retry filter does not
                    ' swallow it.
                    Assert.False(Services.HasExited, "The stand-ins could not start (ports in use?)")
                    ' Any successful response, whatever its body, shows the HTTP endpoint is
                    ' listening.
                    Client.DownloadString(Host.AbsoluteUri & "api/check_password.php")
                End Using
                Exit Do
            Catch ex As Net.WebException When Now < Limit
                Threading.Thread.Sleep(200)
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' WaitForExit makes sure the process has released its ports and its open files before the
        ' folder is deleted and before the next test starts a new one.
        If Not Services.HasExited Then Services.Kill()
        Services.WaitForExit()
        ' Cleared so later test classes in the same process don't inherit this folder through the
        ' environment.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Nothing)
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Sets the shared credentials, stores StartSession's answer in the shared Session_ID that
    ''' later download calls use, and reports success; an empty answer, or one starting with "F:" or
    ''' "Error", counts as a refused login, and any other text is taken as a session id.
    ''' </summary>
    Private Shared Function LogIn(ByVal User As String, ByVal Pass As String) As Boolean
        KaraokeCloudProAPI.UserName = User
        KaraokeCloudProAPI.Password = Pass
        Session_ID = StartSession()
        Return Not (Session_ID = "" OrElse Session_ID.StartsWith("F:") OrElse Session_ID.StartsWith("Error"))
    End Function

    ''' <summary>
    ''' Starts the program on this user folder (its Load, as the user starts it), answering the
    ''' trial dialog and closing the message boxes.
    ''' </summary>
    Private Function StartProgram() As FrmMain
        ModData.Config.Version = ""
        ' Show runs Load synchronously, and the dialogs Load opens are modal; this timer ticks
        ' from their message loop and closes them, the trial dialog through its Close button and a
        ' message box directly, one form per 200 ms tick.
        Dim Dismiss As New Timer With {.Interval = 200}
        AddHandler Dismiss.Tick, Sub()
                                     For Each Open As Form In Application.OpenForms
                                         If TypeOf Open Is Demo_Select AndAlso Open.Visible Then
                                             DirectCast(Open, Demo_Select).cmdClose.PerformClick()
                                             Exit For
                                         ElseIf Open.GetType.Name = "MessageBoxForm" AndAlso Open.Visible Then
                                             Open.Close()
                                             Exit For
                                         End If
                                     Next
                                 End Sub
        Dim Main As New FrmMain
        ' Started just before Show and stopped right after it, so the timer only acts while Load's
        ' dialogs can be open.
        Dismiss.Start()
        Main.Show()
        Dismiss.Stop()
        Return Main
    End Function

    ''' <summary>
    ''' Retrieves a cloud track as a paid new user into the Save To folder the cloud window reads
    ''' (not made yet); the .cbk the download wrote. The program runs the download off its window's
    ''' thread, so it is called before a window is started here.
    ''' </summary>
    Private Function Retrieve(ByVal SaveAs As String) As String
        Call New CaseBuilder().BuildCase()
        ' The empty marker turns "demo" into a paid user before logging in, so GetSubscription
        ' sees an active subscription.
        File.WriteAllText(Path.Combine(Paid, "demo"), "")
        Assert.True(LogIn("demo", "demo123"))
        GetSubscription()
        ' Downloads now go to the subscription's Save To folder; the returned path assumes this is
        ' Folder\Karaoke Cloud Pro.
        KaraokeCloudProAPI.DownloadPath = Subscription.SaveTo & "\"
        FrmMain.QueueCloudTrack(SaveAs)
        ' DownloadQueuedTracks returns how many tracks it downloaded, so exactly 1 means the
        ' single queued track arrived.
        Assert.Equal(1, FrmMain.DownloadQueuedTracks(Nothing))
        Return Path.Combine(Folder, "Karaoke Cloud Pro", SaveAs & ".cbk")
    End Function

    <Fact>
    Public Sub LogInAcceptsOnlyTheRightPassword()
        Assert.False(LogIn("demo", "wrong"))
        Assert.True(LogIn("demo", "demo123"))
    End Sub

    <Fact>
    Public Sub CatalogueBuildsCaseOfAvailableTracks()
        ' A fresh user: no library path until the start-up's case tree sets the default one.
        Dim Main As FrmMain = Global.Cytevel.My.MyProject.Forms.FrmMain
        ' Emptied so LoadCasesTree fills in the default library folder, which BuildCase then
        ' writes Karaoke Cloud Pro.krc into.
        ModData.Config.LibPath = ""
        Main.LoadCasesTree()
        Dim Built As Boolean = False
        Dim Builder As New CaseBuilder
        AddHandler Builder.CaseBuildEnded, Sub(Complete As Boolean) Built = Complete
        Builder.BuildCase()
        Assert.True(Built)
        Dim Rows As New List(Of String())
        ' The .krc is a run of rows, each stored as eight length-prefixed strings; reading until
        ' the stream ends turns each row into an 8-element array, so a row with a different field
        ' count would shift every row after it.
        Using Reader As New BinaryReader(File.OpenRead(Path.Combine(Folder, "Cytevel", "Library", "Karaoke Cloud Pro.krc")))
            While Reader.BaseStream.Position < Reader.BaseStream.Length
                Rows.Add(Enumerable.Range(0, 8).Select(Function(i) Reader.ReadString).ToArray)
            End While
        End Using
        ' Track 1004 has no files on the service, so it is left out.
        Assert.Equal(New String() {"SC100101 [SC]", "SC100201 [SC]", "PRI100302 [EK]"}, Rows.Select(Function(r) r(7)).ToArray)
        ' Checks fields 1 to 4 and 6 of the first row; field 4 is the .cbk path built from the
        ' DownloadPath set in the constructor, named "id - artist - title".
        Assert.Equal(New String() {"The Test Tones", "Middle A", "Pop", Folder & "\SC100101 - The Test Tones - Middle A.cbk", "KCP"}, {Rows(0)(1), Rows(0)(2), Rows(0)(3), Rows(0)(4), Rows(0)(6)})
        ' A plus sign and a colon are kept in the names.
        Assert.Equal(New String() {"Sample + Singers", "Low E: Blues"}, {Rows(2)(1), Rows(2)(2)})
        ' Reloaded after the build so the tree now lists the new case file.
        Main.LoadCasesTree()
        Assert.Contains("Karaoke Cloud Pro", Main.LibraryTreeView.Nodes.Cast(Of TreeNode).Select(Function(N) N.Text))
    End Sub

    <Fact>
    Public Sub AnUpdatedCaseShowsInTheCaseTreeAndTheSearch()
        Dim Main As FrmMain = Global.Cytevel.My.MyProject.Forms.FrmMain
        Dim Cloud As KaraokeCloudProForm1 = Global.Cytevel.My.MyProject.Forms.KaraokeCloudProForm1
        ' A fresh user: the start-up's case tree sets the library folder, KJ.xml's empty
        ' Select-A-TrackSearchStore reads as True and no SearchOptions.xml searches every field.
        ModData.Config.LibPath = ""
        ' KJ.xml's value is set here directly, and GetSearchOptions runs with no
        ' SearchOptions.xml, before the case tree is loaded.
        ModData.Config.Select_A_TrackSearchStore = True
        SearchOptions.GetSearchOptions()
        Main.LoadCasesTree()
        File.WriteAllText(Path.Combine(Paid, "demo"), "")
        ' The cloud window is driven only through its controls: credentials, the enable box,
        ' Login, then a case update.
        Cloud.Show()
        Cloud.txtUserName.Text = "demo"
        Cloud.txtPassword.Text = "demo123"
        Cloud.cbxEnable.Checked = True
        Cloud.btnLogin.PerformClick()
        Cloud.BtnUpdateCaseNow.PerformClick()
        ' DataTable.Select throws on an unknown column, so the Case column check comes before the
        ' query; the wait ends once the search is idle and exactly three catalogue rows are
        ' searchable.
        Pump(Function() Not Main.IsSearchBusy() AndAlso _SearchDB.SearchTable.Columns.Contains("Case") AndAlso _SearchDB.SearchTable.Select("Case = 'Karaoke Cloud Pro'").Length = 3)
        Assert.Contains("Karaoke Cloud Pro", Main.LibraryTreeView.Nodes.Cast(Of TreeNode).Select(Function(Node) Node.Text))

        Main.txtSearch.Text = "Middle A"
        Main.Search()
        Pump(Function() Main.SearchList.RowCount > 0 And Not Main.IsSearchBusy())
        ' Column 1 of the first result row holds the title.
        Assert.Equal("Middle A", CStr(Main.SearchList.Item(1, 0).Value))
    End Sub

    <Fact>
    Public Sub QueuedTrackDownloadsIntoCbkOnlyWhenSubscribed()
        Call New CaseBuilder().BuildCase()
        Assert.True(LogIn("demo", "demo123"))
        Dim Cbk As String = Path.Combine(Folder, "SC100101 - The Test Tones - Middle A.cbk")

        FrmMain.QueueCloudTrack("SC100101 - The Test Tones - Middle A")
        ' Logged in but not yet paid, the download yields 0 and writes no file.
        Assert.Equal(0, FrmMain.DownloadQueuedTracks(Nothing))
        Assert.False(File.Exists(Cbk))

        ' The marker makes the same logged-in user subscribed without a new login; the track is
        ' then queued a second time.
        File.WriteAllText(Path.Combine(Paid, "demo"), "")
        FrmMain.QueueCloudTrack("SC100101 - The Test Tones - Middle A")
        Assert.Equal(1, FrmMain.DownloadQueuedTracks(Nothing))
        Assert.True(File.Exists(Cbk))
        ' A non-empty file shows that content arrived, not only that the file was created.
        Assert.True(New FileInfo(Cbk).Length > 0)
    End Sub

    <Fact>
    Public Sub ARetrievalWithTheServiceStoppedNamesItsCauseInTheLog()
        Call New CaseBuilder().BuildCase()
        Assert.True(LogIn("demo", "demo123"))
        ' Killed after login, so a session exists but the availability check made during the
        ' download finds no server; the program must write that failure to the log under the
        ' TrackIsAvailable heading.
        Services.Kill()
        Services.WaitForExit()
        FrmMain.QueueCloudTrack("SC100101 - The Test Tones - Middle A")
        Assert.Equal(0, FrmMain.DownloadQueuedTracks(Nothing))
        Assert.Contains(">> TrackIsAvailable Error", File.ReadAllText(Path.Combine(Folder, "Cytevel", "Log.txt")))
    End Sub

    <Fact>
    Public Sub ARetrievedCbkLoadsOnTheDeckWithItsGraphics()
        Dim Cbk As String = Retrieve("SC100101 - The Test Tones - Middle A")
        Dim Main As FrmMain = StartProgram()
        Try
            Main.LoadPlayer1(Cbk)
            Assert.True(ModData.KJ_Player.Length > 0)
            ' "CDG" in the media label shows the graphics part of the .cbk was found and loaded.
            Assert.Equal("CDG", Main.lblMedia.Text)
        Finally
            ' Closed in Finally so a failed assertion doesn't leave this window open for the next
            ' test.
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub APlayedCbkRaisesItsPlayCountOnTheService()
        Dim Cbk As String = Retrieve("SC100101 - The Test Tones - Middle A")
        Dim Main As FrmMain = StartProgram()
        ' Invokes the timer's protected OnTick by reflection, raising one Tick exactly as the
        ' running timer would, so the play-count logic runs at a moment the test picks.
        Dim Tick As Action = Sub() Main.ScreenTimer.GetType.GetMethod("OnTick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main.ScreenTimer, New Object() {EventArgs.Empty})
        ' The log keys a track by its InternalID with "-" before the last character, the catalogue's
        ' own id; adding 0 answers the count.
        Dim Count As Func(Of String) = Function() New Net.WebClient().DownloadString(Global.Cytevel.My.MySettings.Default.CloudProServerURL & "increment_playcount.php?internalid=SC10010-1&playcount=0")
        Try
            ' A load alone is no play; each start is one, a resume after a pause is not.
            Main.LoadPlayer1(Cbk)
            Tick()
            Assert.Equal("0", Count())
            ' Each round clicks Play three times (start, pause, resume), ticks once and stops; two
            ' rounds must give a count of exactly 2, so only the first Play of a round may count.
            For Play As Integer = 1 To 2
                Main.Play1.PerformClick()
                Main.Play1.PerformClick()
                Main.Play1.PerformClick()
                Tick()
                Main.Stop1.PerformClick()
            Next
            Assert.Equal("2", Count())
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub APurchaseIsDeclinedAndNothingIsSaved()
        ' Holds the caption of the message box the timer closes.
        Dim Shown As String = ""
        Dim Dismiss As New Timer With {.Interval = 200}
        AddHandler Dismiss.Tick, Sub()
                                     For Each Open As Form In Application.OpenForms
                                         If Open.GetType.Name = "MessageBoxForm" AndAlso Open.Visible Then
                                             Shown = Open.Text
                                             Open.Close()
                                             Exit For
                                         End If
                                     Next
                                 End Sub
        ' The save path is the temp folder, so any .mp3 a purchase wrote would be caught by the
        ' check below.
        Config.Select_A_TrackSavePath = Folder
        Dismiss.Start()
        ' DownloadSong runs synchronously while the timer closes its message box; the query's pid
        ' is empty, and the service's answer must lead to a "Purchase Failed" box.
        Global.Cytevel.My.MyProject.Forms.FrmMain.DownloadSong(Global.Cytevel.My.MySettings.Default.TrackPaymentURL & "?fn=Ann&ln=Lee&ccnum=4111111111111111&pid=")
        Dismiss.Stop()
        Assert.Equal("Purchase Failed", Shown)
        Assert.Empty(Directory.GetFiles(Folder, "*.mp3"))
    End Sub

End Class
