Imports System.Environment
Imports System.Net.Sockets
Imports System.Text

Partial Public Class frmServer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts the records sent to a legacy terminal during an upload. It is reset to 0 when an
    ''' upload starts and raised before each next-record reply, so the first reply asks
    ''' GetNextRecord for record 1.
    ''' </summary>
    Private cf As Integer


#Region "Async Socket Opperations"
    ''' <summary>
    ''' Runs on a thread-pool thread. AsyncState is the {socket, buffer} pair that OnAccept passes,
    ''' and that pair is handed back unchanged to each new BeginReceive.
    ''' </summary>
    Private Sub OnRecieve(ByVal ar As IAsyncResult)
        Dim State() As Object = CType(ar.AsyncState, Object())
        Dim socket As Socket = CType(State(0), Socket)
        Dim sHandle As String = socket.Handle.ToString
        Try
            'End Receive
            Dim iRx As Integer = socket.EndReceive(ar)

            Dim bytes() As Byte = CType(State(1), Byte())


            Dim TextBuf As String
            If iRx > 0 Then
                ' A first byte of 60 ("<") followed by 0 is read as UTF-16, so iRx bytes give iRx
                ' / 2 characters. For example, "<Msg" arrives as 60,0,77,0,115,0,103,0 and yields
                ' 4 characters. Any other data is decoded as ASCII, one byte per character.
                If bytes(0) = 60 And bytes(1) = 0 Then
                    TextBuf = Encoding.Unicode.GetString(bytes)
                    TextBuf = TextBuf.Substring(0, CInt(iRx / 2))
                Else
                    TextBuf = Encoding.ASCII.GetString(bytes)
                    TextBuf = TextBuf.Substring(0, iRx)
                End If
                ' The buffer is reused between reads, so only the first iRx bytes are kept.
                ' Trailing nulls are then trimmed.
                TextBuf = TextBuf.TrimEnd(Chr(0))

                If Not socket.Connected Then
                    'Client Has Disconnected
                    RemoveItems(sHandle)
                    Return
                End If
                ' Blank text is not passed on, but the receive below is still restarted, so the
                ' client stays connected.
                If TextBuf = "" Then
                    'Ingore Blank Commands
                Else
                    Read(TextBuf, sHandle, socket)
                End If
                'Start Receive Again
                socket.BeginReceive(bytes, 0, bytes.Length, SocketFlags.None, AddressOf OnRecieve, State)
            Else
                'Client Has Disconnected (a read of 0 bytes)
                RemoveItems(sHandle)
                ' A read of zero bytes is treated as a disconnect: the client's row is removed and
                ' the socket is closed, and no further receive is started.
                socket.Close()
            End If
        Catch ex As Exception
            ' A connection reset or failed read ends this client: the timer drops its row.
            socket.Close()
            CheckConnectionClosed = True
        End Try
    End Sub

    Private Sub OnDisconnect(ByVal ar As IAsyncResult)
    End Sub

#End Region

    Private Sub Read(ByVal msg As String, ByVal Handle As String, ByVal Client As Socket)
        Try
            If msg <> "" Then
                ' Invoke blocks until Read has run on the UI thread. The receive thread therefore
                ' only restarts BeginReceive after the message is parsed, so each client's
                ' messages are handled in order.
                If Me.InvokeRequired Then
                    Dim da As New _Read(AddressOf Read)
                    Me.Invoke(da, New Object() {msg, Handle, Client})
                    Return
                End If
                ' Set on this thread, so each message is answered to the client that sent it.
                LastClientReceived = Client  'Store The Last Client That Sent Us Any Data, Allowing Responses
                'Display Incomming Commands
                If InStr(msg, "<Ms", CompareMethod.Text) Or InStr(msg, "<Re", CompareMethod.Text) Or InStr(msg, "<Mo", CompareMethod.Text) Or InStr(msg, "<De", CompareMethod.Text) Then
                    ' Text containing "<Ms", "<Re", "<Mo" or "<De" anywhere goes to Parser;
                    ' anything else goes to Legacy_Parser.
                    If Config.RemotesEnable_DisplayIncommingComms_Option = True Then
                        Me.rtbComms.Text = rtbComms.Text & "[" & Handle & "] " & msg
                        Me.rtbComms.AppendText(Environment.NewLine)
                    End If
                    'Now Parse KarKlient Message
                    Me.Parser(msg.Trim, Handle)
                Else
                    'Send Command Legacy Style Back To Terminal
                    Me.Legacy_Parser(msg.Trim, Handle)

                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles single-control-character commands. Each check is independent, so one message holding
    ''' several control characters runs several branches, in the order 1, 2, 4, 5, 14, 8. Every
    ''' reply goes through Send to LastClientReceived as ASCII.
    ''' </summary>
    Private Sub Legacy_Parser(ByVal msg As String, ByVal Handle As String)
        'Display Incomming Commands
        Dim sBuff As String
        Dim Artist As String
        Dim Title As String
        Dim Singer As String
        Dim Data(10) As String
        Dim TrackFile As String

        Try
            If InStr(1, msg, Chr(1), CompareMethod.Binary) <> 0 Then
                'Terminal Is Sending Name Of Terminal
                sBuff = Mid(msg, 2).Trim
                If Config.RemotesEnable_DisplayIncommingComms_Option = True Then
                    rtbComms.Text = rtbComms.Text & "[" & Handle & "] Terminal Name Received = " & sBuff
                    rtbComms.AppendText(Environment.NewLine)
                End If

                Dim NewHandle As String
                NewHandle = sBuff
                Dim x As Integer
                Dim OldHandle As String
                'Find The Terminal Entry Based On Handle, Then Update Its Name
                For x = 0 To lsvClients.Items.Count - 1
                    OldHandle = lsvClients.Items(x).Text
                    If OldHandle = Handle Then
                        lsvClients.Items(x).SubItems(2).Text = NewHandle
                        lsvClients.Items(x).SubItems(4).Text = "L"
                    End If
                Next
                iCommsTimer = 20
            End If

            If InStr(1, msg, Chr(2), CompareMethod.Binary) <> 0 Then
                'Terminal Is Sending The Upload Command
                If Config.RemotesEnable_DisplayIncommingComms_Option = True Then
                    rtbComms.Text = rtbComms.Text & "[" & Handle & "] Received Upload Command"
                    rtbComms.AppendText(Environment.NewLine)
                End If
                ' Every handled command sets iCommsTimer to 20. An upload only starts while it is
                ' 0; otherwise the terminal gets Chr(7) & "TRUE" instead of the records.
                If iCommsTimer = 0 Then
                    Send(Chr(&H3) & Records, LastClientReceived, True)
                    Me.cf = 0
                    iCommsTimer = 20
                Else
                    'Ignore As Its An Another Terminal
                    Send(Chr(&H7) & "TRUE", LastClientReceived, True)
                End If
            End If

            If InStr(1, msg, Chr(4), CompareMethod.Binary) <> 0 Then
                'Terminal Is Requesting Next Record
                cf += 1
                Send(Chr(4) & GetNextRecord(cf), LastClientReceived, True)
                ' The status is refreshed only on every fifth record (5, 10, 15), not on each one.
                If cf Mod 5 = 0 Then
                    lblStatus.Text = "Terminal... Loading " + cf.ToString + " Tracks"
                End If
                iCommsTimer = 20

            End If
            If InStr(1, msg, Chr(5), CompareMethod.Binary) <> 0 Then
                'Terminal Has Sent A Track Reguest
                sBuff = Mid(msg, 2)
                ' The fields after the command character are split on tabs: 1 is the artist, 2 the
                ' title, 3 the singer and 4 the track file. With fewer than five fields, Data(4)
                ' throws and the outer Catch drops the rest of the message.
                Data = Split(sBuff, vbTab, -1, CompareMethod.Text)

                Artist = Trim(Data(1))
                Title = Trim(Data(2))
                Singer = Trim(AutoCapitalize(Data(3)))
                Singer = Singer.Replace(vbCr, "").Replace(vbLf, "")
                TrackFile = Trim(Data(4)).ToString

                'User Auto Accepts Overwrite
                If chkAutoAccept.Checked = True Then

                    If IsSingerBanned(Singer) = False Then
                        TrackRequest.Singer = Singer
                        TrackRequest.Artist = Artist
                        TrackRequest.Title = Title
                        TrackRequest.DiscID = ""
                        TrackRequest.Key = "0"
                        TrackRequest.TrackFile = TrackFile
                        TrackRequest.Index = ""
                        TrackRequest.Track_ID = ""
                        TrackRequest.In_Case = "External"
                        FrmMain.AddToRotation(Me.TrackRequest)
                    Else
                        lblStatus.Text = "Request From Banned Singer: '" & Singer & "'"
                    End If
                Else
                    'Add To Requestor
                    Dim sItem() As String = {Singer, Artist, Title, "", "0", TrackFile, "", "", "", Nothing}

                    If IsSingerBanned(Singer) = False Then
                        ' A duplicate (same singer, artist, title and fourth field) is only
                        ' reported in lblStatus and is not added.
                        If RequestExists(sItem(0), sItem(1), sItem(2), sItem(3)) = False Then
                            Dim lvItem As New ListViewItem(sItem)
                            lsvRequests.Items.Add(lvItem)
                            Me.UpdateRequestsDummyColumn()
                            EnableAlert(Handle)
                        Else
                            lblStatus.Text = "Request Exists.... Singer: '" & sItem(0) & "', Atrist: '" & sItem(1) & "', Track: '" & sItem(2) & "'"
                        End If
                    Else
                        lblStatus.Text = "Request From Banned Singer: '" & sItem(0) & "'"
                    End If
                End If

                iCommsTimer = 20

            End If

            If InStr(1, msg, Chr(14), CompareMethod.Binary) <> 0 Then
                ' Chr(14) is answered by echoing Chr(14) followed by Ident.
                Send(Chr(14) & Ident, LastClientReceived, True)
                iCommsTimer = 20

            End If

            If InStr(1, msg, Chr(&H8), CompareMethod.Binary) <> 0 Then
                'Send The Live Case
                Send(Chr(&H8) & lstCase.SelectedItem & ".krc", LastClientReceived, True)
                iCommsTimer = 20

            End If

        Catch ex As Exception
        End Try

    End Sub
End Class
