' Runs the form for remote song requests and hosts the TCP server behind it. Init_Scockets binds a
' listening socket, and OnAccept accepts each client, re-arms itself and starts an asynchronous
' receive. Outgoing text does not go straight to a socket. Send appends a "Pending" row to
' MessageTable, tmrTX_Tick sends one pending row per tick in row order through TX, and OnSend
' completes each write. The KaraoQ add and decline notices read and update the shared
' lstKaraoQ_Added list while they pass through the queue.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Partial Public Class frmServer
    Inherits System.Windows.Forms.Form

    Private WithEvents oMakeMasterTSV As MasterSongbookTSV.MakeSongbookTSV
    Private WithEvents oSearchDB As _SearchDB.SearchDB

    ''' <summary>
    ''' The port text is saved on every close attempt. While remote requests are enabled, the close
    ''' is cancelled and the form is only hidden, so the listening socket and queued messages stay
    ''' alive.
    ''' </summary>
    Private Sub frmServer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Config.RemotePort = tbxPort.Text
        If Config.RemoteEnabled Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This form will be used for:
        '     Client Server (Cytevel Record)
        '     Music Request Form
        '     Accept or Reject Music Request
        '     Display Accepted or Rejected Music Requests
        '     Send Music Request
        '     Case File List
        '     KJ Comments

        If Debugger.IsAttached Then
            ' Columns 8 and 9 are shown at width 60 only under a debugger and get zero width
            ' otherwise, so they are hidden from normal users.
            lsvRequests.Columns(8).Width = 60
            lsvRequests.Columns(9).Width = 60
        Else
            lsvRequests.Columns(8).Width = 0
            lsvRequests.Columns(9).Width = 0
        End If

        ' Clears KaraoQ_User each time the form loads.
        KaraoQ_User = ""

        oSearchDB = New _SearchDB.SearchDB

        ' The designer has a set size that is too big so it goes off the screen 
        Me.Height = 595 - rtbComms.Height

        'decrease lblStatus length to prevent wrapping when window is resized
        lblStatus.Width = 601
        lblStatus.Left = 7

        ' Load the songbook files if any
        lstCase.Items.Clear()
        ' Fills lstCase with the case files found in CasePath and then selects the case that is
        ' already loaded.
        CaseListLoad(CasePath, "***.krc")
        lstCase.SelectedItem = LoadedCase

        ' lblIP shows the first IPv4 address of this host and skips any IPv6 entries; if there is
        ' none, the label keeps its designer text.
        Dim host = Dns.GetHostEntry(Dns.GetHostName())
        For Each ipAddr As IPAddress In host.AddressList
            If ipAddr.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                lblIP.Text = ipAddr.ToString
                Exit For
            End If
        Next

        ' Runs with the checkbox state as it is before the Config values below are applied to
        ' chkEnable.
        EnableControls(chkEnable.Checked)

        tbxPort.Text = Config.RemotePort
        If Config.RemoteEnabled Then
            chkEnable.Checked = True
        Else
            chkEnable.Checked = False
        End If

        If Config.RemotesAutoAccept Then
            chkAutoAccept.Checked = True
        Else
            chkAutoAccept.Checked = False
        End If

        DisplayComms(Config.RemotesEnable_DisplayIncommingComms_Option)

        ' Takes the first installed path for the plugin that exists on disk; if none exists,
        ' SongBookPluginPath is left as it was.
        For Each pluginname As String In IsAppInstalled("SongbookDB ALTAVO Requests Plugin")
            If File_Exists(pluginname, False) Then
                SongBookPluginPath = pluginname
                Exit For
            End If
        Next

        If File_Exists(My.Application.Info.DirectoryPath & "\SynQ\synQ.exe", False) Then
            SynqPluginPath = My.Application.Info.DirectoryPath & "\SynQ\synQ.exe"
        End If

    End Sub

    Public Sub SetFonts()
        ' Label sizes are scaled by FontCorrection / 1.05, so a FontCorrection of 1.05 gives
        ' exactly 8 pt and 10 pt. Unlike these, the list views further down use Config.FontSize *
        ' FontCorrection without the divisor.
        Dim FontLabelBold As Font = New Drawing.Font("Microsoft Sans Serif", 8.0F * (FontCorrection / Csingle(1.05)), FontStyle.Bold)
        Dim FontLabelRegular As Font = New Drawing.Font("Microsoft Sans Serif", 8.0F * (FontCorrection / Csingle(1.05)), FontStyle.Regular)
        Dim FontCaseBoxBold As Font = New Drawing.Font("Microsoft Sans Serif", 10.0F * (FontCorrection / Csingle(1.05)), FontStyle.Bold)

        IP.Font = FontLabelBold
        lblIP.Font = FontLabelBold
        lblPort.Font = FontLabelBold
        lblAlert.Font = FontLabelBold

        lblBannedSingers.Font = FontLabelBold
        lblComms.Font = FontLabelBold
        lblRemoteRequestStation.Font = FontLabelBold
        lblStatus.Font = FontLabelBold
        lblCase.Font = FontLabelBold
        lblRequestedTracks.Font = FontLabelBold

        chkEnable.Font = FontLabelBold
        chkAutoAccept.Font = FontLabelBold
        BtnAccept.Font = FontLabelBold
        btnBan.Font = FontLabelBold
        btnCloseAll.Font = FontLabelBold
        btnCloseConnection.Font = FontLabelBold
        btnDecline.Font = FontLabelBold
        BtnEdit.Font = FontLabelBold
        btnMessageUser.Font = FontLabelBold
        btnMessageAll.Font = FontLabelBold

        mnuDisableRequestAlerts.Font = FontLabelBold
        mnuDisplayIncommingComms.Font = FontLabelBold
        mnuShutdownClientApplications.Font = FontLabelBold

        lstBannedUsers.Font = FontLabelRegular
        tbxPort.Font = FontLabelRegular
        tbxUserMessage.Font = FontLabelRegular

        lstCase.Font = FontCaseBoxBold

        If Config.FontBold Then 'bold
            Dim FontListviewBold As Font = New Drawing.Font("Microsoft Sans Serif", Config.FontSize * FontCorrection, FontStyle.Bold)
            lsvClients.Font = FontListviewBold
            lsvRequests.Font = FontListviewBold
        Else 'not bold
            Dim FontListviewRegular As Font = New Drawing.Font("Microsoft Sans Serif", Config.FontSize * FontCorrection, FontStyle.Regular)
            lsvClients.Font = FontListviewRegular
            lsvRequests.Font = FontListviewRegular
        End If
    End Sub

    Public Sub Init_Scockets()
        'VbWinSck, the only system used for remote requests and when using KaraoQueue - Old Version
        Dim server As IPEndPoint
        Try
            ' IsNumeric accepts inputs such as "1.5", which CInt rounds to 2. A number outside the
            ' port range, such as "70000", makes IPEndPoint throw, and the Catch below reports it.
            If IsNumeric(tbxPort.Text) Then
                serverSocket = New System.Net.Sockets.Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
                server = New IPEndPoint(IPAddress.Any, CInt(tbxPort.Text))
                serverSocket.Bind(server)
                ' The backlog is 100 pending connections. BeginAccept passes Nothing as state, so
                ' OnAccept uses the serverSocket field rather than ar.AsyncState.
                serverSocket.Listen(100)
                serverSocket.BeginAccept(New AsyncCallback(AddressOf OnAccept), Nothing)
            Else
                MsgBox("The value in the 'Port' box is not valid", MsgBoxStyle.Critical, "Port Error")
                chkEnable.Checked = False
            End If
        Catch ex As Exception
            If serverSocket IsNot Nothing Then serverSocket.Close()
            MsgBox("Unable to open Communications port, Error Message = " & ex.Message, MsgBoxStyle.Critical, "Port Error")
            FrmMain.LogFile(">Port Opening Error, Error Message = " & ex.Message)
        End Try
    End Sub

    Private Sub OnAccept(ByVal ar As IAsyncResult)
        Dim client As Socket
        Dim server As Sockets.Socket
        Try
            ' AsyncState was passed as Nothing, so server ends up Nothing here.
            server = CType(ar.AsyncState, Socket)
            Try
                ' ObjectDisposedException means serverSocket has been closed, so the accept loop
                ' ends. A SocketException only drops this one connection, and accepting is
                ' re-armed.
                client = serverSocket.EndAccept(ar)
            Catch ex As ObjectDisposedException
                Exit Sub
            Catch ex As SocketException
                serverSocket.BeginAccept(New AsyncCallback(AddressOf OnAccept), Nothing)
                Exit Sub
            End Try
            client.NoDelay = True
            ' Accepting is re-armed before this client is set up, so other clients can connect
            ' while this one is handled.
            serverSocket.BeginAccept(New AsyncCallback(AddressOf OnAccept), Nothing)
            ' Each client reads into a buffer of its own, handed on with the socket.
            Dim Buffer As Byte() = New Byte(byteData.Length - 1) {}
            ' The receive buffer has byteData's length. The client and its buffer go to OnRecieve
            ' together as a two-element state array.
            client.BeginReceive(Buffer, 0, Buffer.Length, SocketFlags.None, New AsyncCallback(AddressOf OnRecieve), New Object() {client, Buffer})
            AddClient(client)
        Catch

        End Try
    End Sub
    Private Sub Init_MessageTable()
        'init tx table
        If MessageTable.Columns.Count < 4 Then
            MessageTable.Columns.Add("Message", GetType(System.String))
            MessageTable.Columns.Add("Client", GetType(System.Net.Sockets.Socket))
            MessageTable.Columns.Add("Ascii", GetType(System.Boolean))
            MessageTable.Columns.Add("Status", GetType(System.String))
        End If
    End Sub
    Public Sub Send(ByVal msg As String, ByVal TX_Client As Socket, Optional ByVal Ascii As Boolean = False)
        Init_MessageTable()
        ' Nothing is written to the socket here. The row waits as "Pending" until tmrTX_Tick picks
        ' it up, so messages leave in the order Send was called.
        MessageTable.Rows.Add(msg, TX_Client, Ascii, "Pending")
    End Sub
    Private Sub tmrTX_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTX.Tick
        'Detect messages and Send them in correct order
        Dim SendMsg As Boolean
        Dim RequestMsg As String
        If MessageTable.Rows.Count > 0 Then
            For Each row As DataRow In MessageTable.Rows
                SendMsg = True
                If row.Item("Status").ToString = "Pending" Then

                    ' InStr returns a position, and VB treats any nonzero position as True. Unless
                    ' the message already contains the literal skip text, every occurrence of
                    ' UI_Messages.SkipSingerMessage is replaced with that text.
                    If InStr(row.Item("Message").ToString, "Add a track or you will be skipped", CompareMethod.Text) Then
                        RequestMsg = row.Item("Message").ToString
                    Else
                        RequestMsg = row.Item("Message").ToString.Replace(UI_Messages.SkipSingerMessage, "Add a track or you will be skipped")
                    End If

                    If InStr(RequestMsg, "<Msg QueueListChanged=""Added""", CompareMethod.Text) Then
                        'Track has been added to KaraoQueue
                        Dim ClientHex As String = row.Item("Client").handle.ToString
                        ' Example: <Msg QueueListChanged="Added" Singer="Ann" Track_ID="42"/>
                        ' becomes QueueListChanged="Added" Singer="Ann" Track_ID="42 after the tag
                        ' ends are stripped. Splitting on a quote plus a space then yields Singer
                        ' "Ann" and TrackID "42".
                        Dim X() As String = RequestMsg.Replace("<Msg ", "").Replace("""/>", "").Split(New String() {""" "}, StringSplitOptions.None)
                        Dim Singer As String = ""
                        Dim TrackID As String = ""
                        Dim KaraoQuser As Boolean = IsKaraoQ(ClientHex)
                        For Each XX As String In X
                            If InStr(XX, "Singer=""") Then
                                Singer = XX.Replace("Singer=""", "")
                            ElseIf InStr(XX, "Track_ID=""") Then
                                TrackID = XX.Replace("Track_ID=""", "")
                            End If
                        Next
                        If lstKaraoQ_Added.Count > 0 Then
                            ' The loop runs backwards because matching entries are removed from
                            ' the list during it. The add notice is suppressed, and its
                            ' "Ann<Tab>42" entry dropped, only when the target client is a KaraoQ
                            ' user.
                            For I12 As Integer = lstKaraoQ_Added.Count - 1 To 0 Step -1
                                Try
                                    Dim Val12 As String = lstKaraoQ_Added(I12)
                                    If Val12 = Singer & vbTab & TrackID Then
                                        If KaraoQuser Then
                                            SendMsg = False
                                            lstKaraoQ_Added.Remove(Val12)
                                        End If
                                    End If
                                Catch

                                End Try
                            Next
                        End If
                    End If

                    If InStr(RequestMsg, "<TrackDeclined ", CompareMethod.Text) Then
                        Dim X() As String = RequestMsg.Replace("<TrackDeclined ", "").Replace("""/>", "").Split(New String() {""" "}, StringSplitOptions.None)
                        Dim Singer As String = ""
                        Dim TrackID As String = ""
                        For Each XX As String In X
                            If InStr(XX, "Singer=""") Then
                                Singer = XX.Replace("Singer=""", "")
                            ElseIf InStr(XX, "Track_ID=""") Then
                                TrackID = XX.Replace("Track_ID=""", "")
                            End If
                        Next
                        ' A decline removes the first matching Singer<Tab>TrackID entry, even
                        ' though the decline itself is still sent.
                        lstKaraoQ_Added.Remove(Singer & vbTab & TrackID)
                    End If

                    'Send message
                    If SendMsg Then TX(RequestMsg, row.Item("Client"), row.Item("Ascii"))
                    'Set message as TXed
                    row.Item("Status") = "Sent"
                    ' At most one pending message is sent per timer tick, which paces the output
                    ' and keeps the order.
                    Exit For
                End If
            Next

            ' Rows are deleted from the end backwards so that indexes of rows not yet checked do
            ' not shift; suppressed messages were also marked "Sent" and are removed here too.
            For I As Integer = MessageTable.Rows.Count - 1 To 0 Step -1
                If MessageTable.Rows(I).Item("Status") = "Sent" Then
                    MessageTable.Rows(I).Delete()
                End If
            Next

        End If
    End Sub
    Private Sub TX(ByVal msg As String, ByVal client As Socket, Optional ByVal Ascii As Boolean = False)
        Try
            ' A call from a non-UI thread is marshalled to Send, so the message is queued again
            ' and sent on a later tick.
            If Me.InvokeRequired Then
                Dim d As New _TX(AddressOf Send)
                Me.Invoke(d, New Object() {msg, client})
            Else
                ' Null characters are removed before encoding. Ascii messages are sent one byte
                ' per character, and all others as UTF-16 little-endian through Encoding.Unicode.
                msg = msg.Replace(vbNullChar, "")
                If Ascii Then
                    Dim byteData() As Byte = System.Text.Encoding.ASCII.GetBytes(msg)
                    client.BeginSend(byteData, 0, byteData.Length, SocketFlags.None, New AsyncCallback(AddressOf OnSend), client)
                Else
                    Dim byteData() As Byte = System.Text.Encoding.Unicode.GetBytes(msg)
                    client.BeginSend(byteData, 0, byteData.Length, SocketFlags.None, New AsyncCallback(AddressOf OnSend), client)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Completes the asynchronous write started in TX; any failure, such as a closed client, is
    ''' ignored.
    ''' </summary>
    Private Sub OnSend(ByVal ar As IAsyncResult)
        Dim client As Socket
        Try
            client = CType(ar.AsyncState, Socket)
            client.EndSend(ar)
        Catch ex As Exception

        End Try
    End Sub

End Class
