Imports System.Net.Sockets

Partial Public Class frmServer

    ' The row under the mouse in either list, drawn in the hover colour.
    Private HotItem As ListViewItem
    ' The client that asked for the queue list and the next rotation row to send it.
    Private QueueListClient As Socket
    Private QueueListIndex As Integer

    ''' <summary>
    ''' Acts every 50 ms on the flags the socket and parser code set: resizes the clients' dummy
    ''' column, drops closed connections, counts down the legacy comms window (20 ticks, one
    ''' second) and sends the queue list one rotation row at a time, each after the client's
    ''' SingerListItem="OK".
    ''' </summary>
    Private Sub EventTimer_Tick(sender As Object, e As EventArgs) Handles EventTimer.Tick
        If ClientsUpdateColumn Then
            ClientsUpdateColumn = False
            UpdateClientsDummyColumn()
        End If

        If NewConnection Then
            NewConnection = False
            lblStatus.Text = "Remote Client Connected (" & lsvClients.Items.Count & " Connected)"
        End If

        If CheckConnectionClosed Then
            CheckConnectionClosed = False
            For intI As Integer = lsvClients.Items.Count - 1 To 0 Step -1
                If Not CType(lsvClients.Items(intI).Tag, Socket).Connected Then
                    lsvClients.Items.RemoveAt(intI)
                    ClientsUpdateColumn = True
                End If
            Next
            RefreshConnectionsButtons()
        End If

        If iCommsTimer > 0 Then iCommsTimer -= 1

        If DoListSend Then
            DoListSend = False
            QueueListClient = LastClientReceived
            QueueListIndex = 0
            WaitToSendNextListItem = False
            Send("<Msg QueueList=""" & FrmMain.SingerList.RowCount & """/>", QueueListClient, False)
        End If
        If QueueListClient IsNot Nothing And Not WaitToSendNextListItem Then
            If QueueListIndex < FrmMain.SingerList.RowCount Then
                With FrmMain.SingerList.Rows(QueueListIndex)
                    Dim Parts() As String = Split(CStr(.Cells(1).Value), " - ", 2)
                    Send("<SingerListItem Position=""" & QueueListIndex + 1 & """ Singer=""" & XML_Format(CStr(.Cells(0).Value)) & """ Artist=""" & XML_Format(Parts(0)) & """ Title=""" & XML_Format(Parts(Parts.Length - 1)) & """ FileName=""" & XML_Format(CStr(.Cells(2).Value)) & """ Track_ID=""" & XML_Format(CStr(.Cells(7).Value)) & """/>", QueueListClient, False)
                End With
                QueueListIndex += 1
                WaitToSendNextListItem = True
            Else
                QueueListClient = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Flashes the request alert here and on FrmMain; CancelAlert stops it and puts the colours
    ''' back.
    ''' </summary>
    Private Sub tmrFlash_Tick(sender As Object, e As EventArgs) Handles tmrFlash.Tick
        If lblAlert.BackColor = Color.OrangeRed Then
            lblAlert.BackColor = Color.Transparent
            lblAlert.ForeColor = Color.Black
            FrmMain.lblAlert.BackColor = Color.Black
            FrmMain.lblAlert.ForeColor = Color.DarkOrange
        Else
            lblAlert.BackColor = Color.OrangeRed
            lblAlert.ForeColor = Color.White
            FrmMain.lblAlert.BackColor = Color.DarkOrange
            FrmMain.lblAlert.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' One shot after a client asked to be shown: brings the window above the others once.
    ''' </summary>
    Private Sub tmrPopup_Tick(sender As Object, e As EventArgs) Handles tmrPopup.Tick
        tmrPopup.Enabled = False
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        Me.TopMost = True
        Me.TopMost = False
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Both lists are owner drawn in the form's colours: the selected row as the buttons' pressed
    ''' colour, the row under the mouse as their hover colour.
    ''' </summary>
    Private Sub ListViews_DrawItem(sender As Object, e As DrawListViewItemEventArgs) Handles lsvClients.DrawItem, lsvRequests.DrawItem
        Dim lv As ListView = CType(sender, ListView)
        Dim Back As Color = lv.BackColor
        Dim Fore As Color = lv.ForeColor
        If e.Item.Selected Then
            Back = Color.OrangeRed
            Fore = Color.Black
        ElseIf e.Item Is HotItem Then
            Back = Color.Black
        End If
        Using br As New SolidBrush(Back)
            e.Graphics.FillRectangle(br, e.Bounds)
        End Using

        Dim Left As Integer = e.Bounds.Left
        For intI As Integer = 0 To Math.Min(lv.Columns.Count, e.Item.SubItems.Count) - 1
            Dim Flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
            If lv.Columns(intI).TextAlign = HorizontalAlignment.Center Then Flags = Flags Or TextFormatFlags.HorizontalCenter
            If lv.Columns(intI).TextAlign = HorizontalAlignment.Right Then Flags = Flags Or TextFormatFlags.Right
            Dim Cell As New Rectangle(Left, e.Bounds.Top, lv.Columns(intI).Width, e.Bounds.Height)
            If Cell.Width > 0 Then TextRenderer.DrawText(e.Graphics, e.Item.SubItems(intI).Text, lv.Font, Cell, Fore, Flags)
            Left += lv.Columns(intI).Width
        Next
    End Sub

    Private Sub ListViews_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles lsvClients.DrawColumnHeader, lsvRequests.DrawColumnHeader
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' Tracks the row under the mouse and redraws the rows that gain or lose the hover colour. Over
    ''' the clients the tooltip follows the row.
    ''' </summary>
    Private Sub ListViews_MouseMove(sender As Object, e As EventArgs) Handles lsvClients.MouseMove, lsvRequests.MouseMove, lsvClients.MouseLeave, lsvRequests.MouseLeave
        Dim lv As ListView = CType(sender, ListView)
        Dim pt As Point = lv.PointToClient(Cursor.Position)
        Dim Item As ListViewItem = lv.GetItemAt(pt.X, pt.Y)
        If Item IsNot HotItem Then
            If HotItem IsNot Nothing AndAlso HotItem.ListView IsNot Nothing Then HotItem.ListView.Invalidate(HotItem.Bounds)
            HotItem = Item
            If Item IsNot Nothing Then lv.Invalidate(Item.Bounds)
            If lv Is lsvClients Then ToolTip1.SetToolTip(lsvClients, ClientTip(Item))
        End If
    End Sub

    Private Sub ListViews_MouseDown(sender As Object, e As MouseEventArgs) Handles lsvClients.MouseDown, lsvRequests.MouseDown
        Dim Item As ListViewItem = CType(sender, ListView).GetItemAt(e.X, e.Y)
        If Item IsNot Nothing Then
            Item.Selected = True
            Item.Focused = True
        End If
    End Sub

    Private Sub lsvClients_MouseHover(sender As Object, e As EventArgs) Handles lsvClients.MouseHover
        Dim pt As Point = lsvClients.PointToClient(Cursor.Position)
        ToolTip1.SetToolTip(lsvClients, ClientTip(lsvClients.GetItemAt(pt.X, pt.Y)))
    End Sub

    Private Function ClientTip(ByVal Item As ListViewItem) As String
        If Item Is Nothing Then Return ""
        Return "IP: " & Item.SubItems(1).Text & vbCrLf & "Terminal: " & Item.SubItems(2).Text & vbCrLf & "Version: " & Item.SubItems(3).Text
    End Function

    ''' <summary>
    ''' The selected client is the one btnMessageUser and btnCloseConnection act on.
    ''' </summary>
    Private Sub lsvClients_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lsvClients.SelectedIndexChanged
        If lsvClients.SelectedItems.Count > 0 Then
            LastClientSelected = CType(lsvClients.SelectedItems(0).Tag, Socket)
        Else
            LastClientSelected = Nothing
        End If
        btnMessageUser.Enabled = LastClientSelected IsNot Nothing
        btnCloseConnection.Enabled = LastClientSelected IsNot Nothing
    End Sub

    Private Sub oMakeMasterTSV_Process(Precent As Integer) Handles oMakeMasterTSV.Process
        lblStatus.Text = "Making Master TSV... " & Precent & "%"
        lblStatus.Refresh()
    End Sub

    Private Sub oMakeMasterTSV_Done(Complete As Boolean, FilePath As String) Handles oMakeMasterTSV.Done
        If Complete Then
            lblStatus.Text = "Master TSV Saved: " & FilePath
        Else
            lblStatus.Text = "Master TSV Failed"
        End If
    End Sub

End Class
