Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' The remote requests job: a TCP client on 127.0.0.1 against the program's own frmServer, which
''' runs on one UI thread with a message loop as in the program and listens on a free port.
''' </summary>
Public Class ServerTests

    Private Shared Ui As Control
    Private Shared Port As Integer

    Private Shared ReadOnly Property Server As frmServer
        Get
            Return Global.Cytevel.My.MyProject.Forms.frmServer
        End Get
    End Property

    Private Shared ReadOnly Property Main As FrmMain
        Get
            Return Global.Cytevel.My.MyProject.Forms.FrmMain
        End Get
    End Property

    ''' <summary>
    ''' Runs a test body on the UI thread, starting it and the server the first time.
    ''' </summary>
    Private Shared Sub OnUi(ByVal Body As Action)
        If Ui Is Nothing Then
            Dim Ready As New ManualResetEvent(False)
            Dim T As New Thread(Sub()
                                    Ui = New Control()
                                    Dim H As IntPtr = Ui.Handle
                                    Ready.Set()
                                    Application.Run()
                                End Sub)
            T.IsBackground = True
            T.SetApartmentState(ApartmentState.STA)
            T.Start()
            Ready.WaitOne()
        End If
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEvent(False)
        Ui.BeginInvoke(New Action(Sub()
                                      Try
                                          If Port = 0 Then StartServer()
                                          Body()
                                      Catch ex As Exception
                                          Failure = ex
                                      End Try
                                      Done.Set()
                                  End Sub))
        ' A message box left open on the UI thread fails the test rather than hanging the run.
        Assert.True(Done.WaitOne(30000), "The UI thread is still busy: a dialog may be open.")
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>
    ''' Shows the server window and enables it on a free port, with the settings the program's
    ''' start-up leaves.
    ''' </summary>
    Private Shared Sub StartServer()
        ' Windows always has the machine's Uninstall key, which frmServer_Load reads; Mono's
        ' registry starts without it, so it gets one of its own.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Path.Combine(IO.Path.GetTempPath(), "CytevelTestsRegistry"))
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall")
        End If
        ModData.Init_UI_Message()
        ModData.Config.FontSize = 10
        ModData.FontCorrection = 1
        Dim Free As New TcpListener(IPAddress.Loopback, 0)
        Free.Start()
        Dim FreePort As Integer = CType(Free.LocalEndpoint, IPEndPoint).Port
        Free.Stop()
        Server.Show()
        Server.chkAutoAccept.Checked = False
        Server.tbxPort.Text = FreePort.ToString
        Server.chkEnable.Checked = True
        Port = FreePort
    End Sub

    ''' <summary>
    ''' Pumps the UI thread's messages (timers, socket callbacks) until the condition holds or five
    ''' seconds pass.
    ''' </summary>
    Private Shared Function WaitUntil(ByVal Condition As Func(Of Boolean)) As Boolean
        Dim Deadline As Date = Now.AddSeconds(5)
        While Not Condition() And Now < Deadline
            Application.DoEvents()
            Thread.Sleep(5)
        End While
        Return Condition()
    End Function

    Private Shared Sub Pump(ByVal Milliseconds As Integer)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        WaitUntil(Function() Now > Until)
    End Sub

    Private Class Client
        Implements IDisposable
        Private ReadOnly Sock As New TcpClient()
        Private ReadOnly Bytes As New IO.MemoryStream()

        Public Sub New()
            Sock.Connect("127.0.0.1", Port)
            Assert.True(WaitFor("<Msg Command=""GetTerminalID"" ServerID=""ALTAVO Cytevel"""))
        End Sub

        ''' <summary>
        ''' Sends one message (UTF-16 for XML, ASCII for the legacy protocol) and lets the server
        ''' take it before the next, as each read is parsed as one message.
        ''' </summary>
        Public Sub Send(ByVal Msg As String, Optional ByVal Ascii As Boolean = False)
            Write(Msg, Ascii)
            Pump(150)
        End Sub

        Public Sub Write(ByVal Msg As String, Optional ByVal Ascii As Boolean = False)
            Dim Data() As Byte = If(Ascii, Encoding.ASCII.GetBytes(Msg), Encoding.Unicode.GetBytes(Msg))
            Sock.GetStream().Write(Data, 0, Data.Length)
        End Sub

        Public Function Received(Optional ByVal Ascii As Boolean = False) As String
            While Sock.Available > 0
                Dim Buf(Sock.Available - 1) As Byte
                Bytes.Write(Buf, 0, Sock.GetStream().Read(Buf, 0, Buf.Length))
            End While
            Return If(Ascii, Encoding.ASCII.GetString(Bytes.ToArray()), Encoding.Unicode.GetString(Bytes.ToArray()))
        End Function

        Public Function WaitFor(ByVal Text As String, Optional ByVal Ascii As Boolean = False) As Boolean
            Return WaitUntil(Function() Received(Ascii).Contains(Text))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sock.Close()
        End Sub
    End Class

    Private Shared Function FindRow(ByVal List As ListView, ByVal Column As Integer, ByVal Text As String) As ListViewItem
        For Each Item As ListViewItem In List.Items
            If Item.SubItems(Column).Text = Text Then Return Item
        Next
        Return Nothing
    End Function

    Private Shared Function InRotation(ByVal Singer As String, ByVal Song As String) As Boolean
        For Row As Integer = 0 To Main.SingerList.RowCount - 1
            If CStr(Main.SingerList.Item(0, Row).Value) = Singer And CStr(Main.SingerList.Item(1, Row).Value) = Song Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Sends a request, which waits in the list, and accepts it there.
    ''' </summary>
    Private Shared Sub RequestAndAccept(ByVal C As Client, ByVal Singer As String, ByVal Artist As String, ByVal Title As String)
        C.Send("<RequestSong Singer=""" & Singer & """ Artist=""" & Artist & """ Title=""" & Title & """ FileName=""C:\Karaoke\" & Title & ".zip""/>")
        Assert.True(C.WaitFor("<Response RequestAdded=""OK""/>"))
        FindRow(Server.lsvRequests, 0, Singer).Selected = True
        Server.BtnAccept.PerformClick()
    End Sub

    <Fact>
    Public Sub ClientConnectsAndIdentifies()
        OnUi(Sub()
                 Using C As New Client()
                     C.Send("<Msg Terminal=""Bar Tablet""/>")
                     C.Send("<Msg ClientVersion=""2.5""/>")
                     Dim Row As ListViewItem = FindRow(Server.lsvClients, 2, "Bar Tablet")
                     Assert.NotNull(Row)
                     Assert.Equal("2.5", Row.SubItems(3).Text)

                     ' Selecting the client picks it for a message from the host.
                     Row.Selected = True
                     Server.tbxUserMessage.Text = "Hello"
                     Server.btnMessageUser.PerformClick()
                     Assert.True(C.WaitFor("<Msg MessageClientUser=""Hello""/>"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub AcceptedRequestEntersRotationAndClientIsTold()
        OnUi(Sub()
                 Using C As New Client()
                     RequestAndAccept(C, "Ann Accept", "Abba", "Waterloo")
                     Assert.True(C.WaitFor("<TrackAccepted Singer=""Ann Accept"" Artist=""Abba"" Title=""Waterloo"" FileName=""C:\Karaoke\Waterloo.zip"""))
                     Assert.True(InRotation("Ann Accept", "Abba - Waterloo"))
                     Assert.Null(FindRow(Server.lsvRequests, 0, "Ann Accept"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub DeclinedRequestIsDroppedAndClientIsTold()
        OnUi(Sub()
                 Using C As New Client()
                     C.Send("<RequestSong Singer=""Bob Decline"" Artist=""Toto"" Title=""Africa"" FileName=""C:\Karaoke\Africa.zip""/>")
                     Assert.True(C.WaitFor("<Response RequestAdded=""OK""/>"))
                     FindRow(Server.lsvRequests, 0, "Bob Decline").Selected = True
                     Server.btnDecline.PerformClick()
                     Assert.True(C.WaitFor("<TrackDeclined Singer=""Bob Decline"" Artist=""Toto"" Title=""Africa"""))
                     Assert.Null(FindRow(Server.lsvRequests, 0, "Bob Decline"))
                     Assert.False(InRotation("Bob Decline", "Toto - Africa"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub LegacyRequestWaitsInListAndRaisesTheAlert()
        OnUi(Sub()
                 Using C As New Client()
                     C.Send(Chr(1) & "Old Jukebox", True)
                     Assert.Equal("L", FindRow(Server.lsvClients, 2, "Old Jukebox").SubItems(4).Text)
                     C.Send(Chr(5) & vbTab & "Queen" & vbTab & "Bohemian Rhapsody" & vbTab & "Cal Legacy" & vbTab & "C:\Karaoke\Queen.zip", True)
                     Dim Row As ListViewItem = FindRow(Server.lsvRequests, 0, "Cal Legacy")
                     Assert.NotNull(Row)
                     Assert.Equal("Queen", Row.SubItems(1).Text)
                     Assert.Equal("C:\Karaoke\Queen.zip", Row.SubItems(5).Text)
                     ' The alert flashes on the main window and clears on click there.
                     Assert.True(WaitUntil(Function() Main.lblAlert.BackColor = Drawing.Color.DarkOrange))
                     GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.lblAlert, New Object() {EventArgs.Empty})
                     Assert.False(Server.tmrFlash.Enabled)
                     Assert.Equal(Drawing.Color.Black, Main.lblAlert.BackColor)
                     Assert.True(Server.Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub QueueListIsSentOneRowPerAcknowledgement()
        OnUi(Sub()
                 Using C As New Client()
                     RequestAndAccept(C, "Dee Queue", "Blondie", "Atomic")
                     C.Send("<Msg Command=""GetQueueList""/>")
                     Assert.True(C.WaitFor("<Msg QueueList="""))
                     Dim Text As String = C.Received()
                     Dim Count As Integer = CInt(Split(Split(Text, "<Msg QueueList=""")(1), """")(0))
                     Assert.Equal(Main.SingerList.RowCount, Count)
                     For Position As Integer = 1 To Count
                         Assert.True(C.WaitFor("<SingerListItem Position=""" & Position & """"))
                         Pump(200)
                         Assert.DoesNotContain("<SingerListItem Position=""" & Position + 1 & """", C.Received())
                         C.Send("<Response SingerListItem=""OK""/>")
                     Next
                     Assert.Contains("Singer=""Dee Queue"" Artist=""Blondie"" Title=""Atomic""", C.Received())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub BannedSingerIsRefused()
        OnUi(Sub()
                 Using C As New Client()
                     C.Send("<Msg BanUser=""Eve Banned""/>")
                     Assert.True(C.WaitFor("<Response BanUser=""OK""/>"))
                     C.Send("<RequestSong Singer=""Eve Banned"" Artist=""Cher"" Title=""Believe""/>")
                     Assert.True(C.WaitFor("<Response RequestSong=""User_Banned""/>"))
                     Assert.True(C.WaitFor("<Response RequestAdded=""Declined""/>"))
                     Assert.Null(FindRow(Server.lsvRequests, 0, "Eve Banned"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SameRequestTwiceIsRefused()
        OnUi(Sub()
                 Using C As New Client()
                     C.Send("<RequestSong Singer=""Fay Twice"" Artist=""Adele"" Title=""Hello""/>")
                     Assert.True(C.WaitFor("<Response RequestAdded=""OK""/>"))
                     C.Send("<RequestSong Singer=""Fay Twice"" Artist=""Adele"" Title=""Hello""/>")
                     Assert.True(C.WaitFor("<Response RequestSong=""AlreadyExists""/>"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UnknownCommandIsNamedBack()
        OnUi(Sub()
                 Using C As New Client()
                     C.Send("<Msg Command=""Dance""/>")
                     Assert.True(C.WaitFor("<Msg Unknown=""Dance""/>"))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' An auto-accepted request for a track of a case the program saved is answered with the
    ''' track's own Track_ID, not its Index.
    ''' </summary>
    <Fact>
    Public Sub AutoAcceptedRequestIsAnsweredWithItsTrackID()
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "CytevelServer_" & Guid.NewGuid.ToString("N"))
        OnUi(Sub()
                 IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "Cytevel"))
                 Environment.SetEnvironmentVariable("XDG_DATA_HOME", Folder)
                 GetUserPath.UserPath = Folder
                 ModData.Config.LibPath = ""
                 Dim Track As String = IO.Path.Combine(Folder, "Sade - Smooth Operator.mp3")
                 IO.File.WriteAllBytes(Track, New Byte(127) {})
                 Main.CaseList.Rows.Clear()
                 Main.CaseList.Rows.Add("", "Sade", "Smooth Operator", "Pop", Track, "", "", "", "", "New")
                 Main.SaveCase("Requests")
                 Assert.True(WaitUntil(Function() Main.Get_ID_From_Filename("Requests", Track) <> ""))
                 Dim ID As String = Main.Get_ID_From_Filename("Requests", Track)
                 Server.chkAutoAccept.Checked = True
                 Try
                     Using C As New Client()
                         C.Send("<RequestSong Singer=""Hal Auto"" Artist=""Sade"" Title=""Smooth Operator"" FileName=""" & Track & """ Index=""11"" Track_ID=""" & ID & """/>")
                         Assert.True(C.WaitFor("<TrackAccepted Singer=""Hal Auto"" Artist=""Sade"" Title=""Smooth Operator"" FileName=""" & Track & """ Track_ID=""" & ID & """/>"))
                     End Using
                 Finally
                     Server.chkAutoAccept.Checked = False
                 End Try
             End Sub)
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Saves a case of these tracks (artist, title, file) for a fresh user, sends the request
    ''' with auto-accept on and tells whether the client was told it was added.
    ''' </summary>
    Private Shared Function AddedFromASavedCase(ByVal Request As String, ByVal ParamArray Tracks As String()()) As Boolean
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "CytevelServer_" & Guid.NewGuid.ToString("N"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Folder)
        ModData.Config.LibPath = ""
        Dim C As Client = Nothing
        OnUi(Sub()
                 Main.CaseList.Rows.Clear()
                 For Each Track As String() In Tracks
                     Main.CaseList.Rows.Add("", Track(0), Track(1), "", Track(2), "", "", "A", "", "")
                 Next
                 Main.SaveCase("Remote Songs", False)
                 Server.chkAutoAccept.Checked = True
                 C = New Client()
                 C.Send(Request)
             End Sub)
        ' The search worker reports through Mono's one WinForms context, made on whichever thread
        ' made the first control: this one too is pumped while waiting.
        Dim Added As Boolean = C.WaitFor("<Response RequestAdded=""OK""/>")
        C.Dispose()
        OnUi(Sub() Server.chkAutoAccept.Checked = False)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Nothing)
        IO.Directory.Delete(Folder, True)
        Return Added
    End Function

    ''' <summary>
    ''' A fresh user's request by file name alone is found in a case the program saved and
    ''' auto-accepted.
    ''' </summary>
    <Fact>
    Public Sub RequestByFileNameIsFoundInASavedCase()
        Assert.True(AddedFromASavedCase("<RequestSong Singer=""Gus File"" Artist=""Gamma Trio"" Title=""Night Ride"" FileName=""Gamma Trio - Night Ride.mp3""/>",
                                        {"Gamma Trio", "Night Ride", "/k/Gamma Trio - Night Ride.mp3"}))
    End Sub

    ''' <summary>
    ''' A request by a file-name part that two tracks share opens the chooser with both, and the
    ''' track picked there enters the rotation.
    ''' </summary>
    <Fact>
    Public Sub RequestMatchingTwoTracksLetsTheHostChoose()
        Dim Listed As Integer = 0
        ' The chooser is modal on whichever thread the search worker reports to: picked from here.
        Dim Picker As New Thread(Sub()
                                     Dim Deadline As Date = Now.AddSeconds(10)
                                     While Listed = 0 And Now < Deadline
                                         Thread.Sleep(100)
                                         Try
                                             For Each Open As Form In Application.OpenForms
                                                 Dim Chooser As frmChooseTrack = TryCast(Open, frmChooseTrack)
                                                 If Chooser IsNot Nothing AndAlso Chooser.Visible Then
                                                     Chooser.Invoke(Sub()
                                                                        Listed = Chooser.lstTracks.Items.Count
                                                                        Chooser.lstTracks.SelectedIndex = 1
                                                                        Chooser.OK_Button.PerformClick()
                                                                    End Sub)
                                                     Exit For
                                                 End If
                                             Next
                                         Catch ex As InvalidOperationException
                                         End Try
                                     End While
                                 End Sub)
        Picker.IsBackground = True
        Picker.Start()
        Assert.True(AddedFromASavedCase("<RequestSong Singer=""Jo Choose"" Artist=""Delta Duo"" Title=""Blue Ride"" FileName=""Delta Duo - ""/>",
                                        {"Delta Duo", "Red Ride", "/k/Delta Duo - Red Ride.mp3"}, {"Delta Duo", "Blue Ride", "/k/Delta Duo - Blue Ride.mp3"}))
        Assert.Equal(2, Listed)
        Assert.Single(Rotation.Rotation_DT.Select("Singer = 'Jo Choose' AND File = '/k/Delta Duo - Blue Ride.mp3'"))
    End Sub

    ''' <summary>
    ''' The main window's flag pump tells connected clients of a track entering the rotation.
    ''' </summary>
    <Fact>
    Public Sub ClientIsToldOfATrackAddedToTheRotation()
        OnUi(Sub()
                 Main.ScreenTimer.Enabled = True
                 Try
                     Using C As New Client()
                         RequestAndAccept(C, "Ida Added", "Sade", "Kiss Of Life")
                         Assert.True(C.WaitFor("<Msg QueueListChanged=""Added"""))
                     End Using
                 Finally
                     Main.ScreenTimer.Enabled = False
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' A legacy upload holds the line for one second (20 timer ticks): another terminal asking
    ''' inside it is told the line is busy, and gets the upload once the second is over.
    ''' </summary>
    <Fact>
    Public Sub LegacyUploadHoldsTheLineForASecond()
        OnUi(Sub()
                 Using A As New Client(), B As New Client()
                     Pump(1200)
                     A.Send(Chr(2), True)
                     Assert.True(A.WaitFor(Chr(3) & Server.Records, True))
                     B.Send(Chr(2), True)
                     Assert.True(B.WaitFor(Chr(7) & "TRUE", True))
                     Pump(1200)
                     B.Send(Chr(2), True)
                     Assert.True(B.WaitFor(Chr(3) & Server.Records, True))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Two terminals whose messages arrive while the window is busy each get their own name and
    ''' their own reply.
    ''' </summary>
    <Fact>
    Public Sub TwoTerminalsSendingAtOnceAreKeptApart()
        OnUi(Sub()
                 Using A As New Client(), B As New Client()
                     A.Write(Chr(1) & "Alpha Bar", True)
                     B.Write(Chr(1) & "Beta Bar", True)
                     Thread.Sleep(500)
                     Pump(300)
                     Assert.NotNull(FindRow(Server.lsvClients, 2, "Alpha Bar"))
                     Assert.NotNull(FindRow(Server.lsvClients, 2, "Beta Bar"))
                     A.Write(Chr(14), True)
                     B.Write(Chr(14), True)
                     Thread.Sleep(500)
                     Assert.True(A.WaitFor(Chr(14) & Server.Ident, True))
                     Assert.True(B.WaitFor(Chr(14) & Server.Ident, True))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' A terminal moves a singer's song in the rotation; a position past the end is declined and
    ''' the song stays.
    ''' </summary>
    <Fact>
    Public Sub MoveSongPositionMovesTheSingerOrDeclines()
        OnUi(Sub()
                 Using C As New Client()
                     RequestAndAccept(C, "Kim First", "Abba", "Mamma Mia")
                     RequestAndAccept(C, "Lou Move", "Abba", "Fernando")
                     Dim Move As String = "<MoveSongPosition Singer=""Lou Move"" Artist=""Abba"" Title=""Fernando"" FileName=""C:\Karaoke\Fernando.zip"" Position="""
                     C.Send(Move & Main.SingerList.RowCount + 1 & """/>")
                     Assert.True(C.WaitFor("<Response MoveSong=""Declined""/>"))
                     Assert.True(InRotation("Lou Move", "Abba - Fernando"))
                     C.Send(Move & "1""/>")
                     Assert.True(C.WaitFor("<Response MoveSong=""OK""/>"))
                     Assert.Equal("Lou Move", CStr(Main.SingerList.Item(0, 0).Value))
                 End Using
             End Sub)
    End Sub

End Class
