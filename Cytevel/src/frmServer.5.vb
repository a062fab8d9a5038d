' Runs the remote-request side of the server form. It keeps connected client sockets in
' lsvClients, sends them XML commands through Send, handles the incoming request list and banned
' singers, flashes request alerts and loads a case file into a grid. AddClient, ItemsExists,
' RemoveItems and IsLegacy marshal onto the UI thread with Invoke, so socket code can call them
' from other threads. Later lookups find a client by the socket handle text that AddClient writes
' in the first column. The broadcast methods walk lsvClients and skip legacy clients, and
' accepting a request hands it to FrmMain's rotation before telling clients.
#Region " Imports "

Imports System.Data.OleDb
Imports system.threading
Imports System.IO
Imports System.Threading.Thread
Imports System.Net.Sockets
Imports System.Net.Mail
Imports Microsoft.VisualBasic
Imports ID3Tags
Imports System.Environment
Imports Microsoft.Win32
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Reflection
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.Compatibility
Imports Xceed.Zip

#End Region

Partial Public Class frmServer
    Inherits System.Windows.Forms.Form

#Region " Metodos privados "

    'Agrega un cliente a la lista
    Private Sub AddClient(ByVal client As Socket)

        ' Socket callbacks can arrive off the UI thread, so the call is re-posted to the form
        ' thread through the _AddClient delegate before lsvClients is touched.
        If Me.InvokeRequired Then
            Dim d As New _AddClient(AddressOf AddClient)
            Me.Invoke(d, New Object() {client})
        Else
            Dim a() As String = Application.ProductVersion.Split(".")
            Dim VersionString As String = a(0) & "." & a(1) & "." & a(2)

            ' The columns are the handle, the remote endpoint and three blanks filled in later.
            ' Other methods read column 2 as the client kind and column 4 as the legacy flag, and
            ' the socket itself lives in Tag.
            Dim item As New ListViewItem(New String() {client.Handle.ToString, client.RemoteEndPoint.ToString, "", "", ""})
            item.Tag = client

            ' LastClientReceived is assigned before the handshake below, which sends through that
            ' field rather than through the parameter.
            LastClientReceived = client

            lsvClients.Items.Add(item)
            ' ClientsUpdateColumn is set here and in RemoveItems whenever the client count
            ' changes.
            ClientsUpdateColumn = True

            ' Handshake sent to every new client: it asks for the terminal ID and passes the
            ' auto-accept setting and the host version built above.
            Send("<Msg Command=""GetTerminalID"" ServerID=""ALTAVO Cytevel"" AutoAccept=""" & Config.RemotesAutoAccept.ToString & """ HostVersion=""" & VersionString & """/>", LastClientReceived, False)
            NewConnection = True
            RefreshConnectionsButtons()
        End If
    End Sub

    'Habilita o deshabilita los botones de acciones para todos los clientes
    Private Sub RefreshConnectionsButtons()
        ' Called after each add or remove, so the all-client buttons are usable only while at
        ' least one client is listed.
        If lsvClients.Items.Count > 0 Then
            btnCloseAll.Enabled = True
            btnMessageAll.Enabled = True
        Else
            btnCloseAll.Enabled = False
            btnMessageAll.Enabled = False
        End If
    End Sub

    'Cargas en grid el estado del case seleccionado en el KCF 
    Private Sub LoadGridFromFile(ByRef LoadFile As String)
        Dim ansLFile As String
        Dim br As System.IO.BinaryReader
        Dim fs As System.IO.FileStream
        Dim rec As Record1 = Nothing

        Try
            ' A missing file is skipped silently; only an exception while reading reaches the
            ' message box below.
            If File.Exists(LoadFile) Then
                CaseList.Rows.Clear()
                ' Layout stays suspended until every row is added, and ResumeLayout runs only on
                ' the success path.
                CaseList.SuspendLayout()

                ansLFile = ""

                fs = New System.IO.FileStream(LoadFile, IO.FileMode.Open, IO.FileAccess.Read)
                br = New System.IO.BinaryReader(fs)

                br.BaseStream.Seek(0, SeekOrigin.Begin)

                ' Each record is eight length-prefixed strings in BinaryReader.ReadString format,
                ' read back to back until the stream ends. The last two are read only to move to
                ' the next record and are not shown in the grid.
                While fs.Position < fs.Length
                    rec.Ind = br.ReadString
                    rec.Artist = br.ReadString
                    rec.Track = br.ReadString
                    rec.Genre = br.ReadString
                    rec.FileName = br.ReadString
                    rec.SaveTime = br.ReadString
                    rec.MediaType = br.ReadString
                    rec.DiscID = br.ReadString

                    ' The grid gets six trimmed columns: index, artist, track, genre, file name
                    ' and save time.
                    CaseList.Rows.Add(Trim(rec.Ind), Trim(rec.Artist), Trim(rec.Track), Trim(rec.Genre), Trim(rec.FileName), Trim(rec.SaveTime))
                    ' DoEvents keeps the form responsive while large files load row by row.
                    Application.DoEvents()
                End While
                br.Close()
                fs.Close()
                fs.Dispose()
                ' Ident takes the save-time column of the first row, so a file with no records
                ' throws here and falls into the Catch.
                Ident = CaseList.Item(5, 0).Value.ToString
                Records = CaseList.RowCount
                CaseList.ResumeLayout()
            End If
        Catch
            ' Any read error lands here, including a truncated record or an empty file, and the
            ' path is shown to the user.
            ansLFile = MsgBox("Invalid or Missing libary File (Load Grid), " & LoadFile, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Error")

        End Try

    End Sub

    'Devuelve el valor del siguiente record al del rowindex 
    Public Function GetNextRecord(ByVal RowIndex As Integer) As String
        ' RowIndex is decremented first, so the row read is RowIndex - 1. For example, a call with
        ' 3 reads grid row 2 and returns "2" as Ind.
        RowIndex -= 1
        Dim ans, Ind, Track, DiscID, Artist, FileName As String
        Ind = CStr(RowIndex)
        Artist = CaseList.Item(1, RowIndex).Value.ToString
        Track = CaseList.Item(2, RowIndex).Value.ToString
        ' Column 3 is the one LoadGridFromFile fills from each record's Genre field.
        DiscID = CaseList.Item(3, RowIndex).Value.ToString
        FileName = CaseList.Item(4, RowIndex).Value.ToString
        ' Fields are tab-separated in this order: index, artist, track, column 3 and file name.
        ans = Ind + ControlChars.Tab + Artist & ControlChars.Tab & Track + ControlChars.Tab + DiscID + ControlChars.Tab + FileName
        GetNextRecord = ans
        Return GetNextRecord
    End Function

    'Actualizar dummy column cuando la grilla de requests se redimensiona
    Private Sub UpdateRequestsDummyColumn()

        'Cuando llega a 7 pedidos, la lista se hace scrollable y es modificar la columan dummy

        If lsvRequests.Items.Count > 7 Then
            lsvRequests.Columns(7).Width = 5 'Esto ajusta el tamaño al margen  derecho
        Else
            lsvRequests.Columns(7).Width = 21 'Esto ajusta el tamaño a no tener margen derecho
        End If


        Dim lastItemHeight As Integer

        ' The dummy width is whatever the first seven columns leave of the control width, so
        ' column 7 absorbs the slack.
        Dim dummyWidth As Integer = lsvRequests.Width - lsvRequests.Columns(0).Width - lsvRequests.Columns(1).Width - lsvRequests.Columns(2).Width - _
                                    lsvRequests.Columns(3).Width - lsvRequests.Columns(4).Width - lsvRequests.Columns(5).Width - lsvRequests.Columns(6).Width
        If lsvRequests.Items.Count > 0 Then
            ' Every row is taken to have the height of the first row. With no items the height
            ' stays 0.
            lastItemHeight = lsvRequests.GetItemRect(0).Height
        End If

        ' The +1 counts the header as one row. For example, 10 items of 17 px give 11 * 17 + 5 =
        ' 192 px, which triggers the scrollbar deduction if the control is shorter than that.
        Dim totalHeight As Integer = (lsvRequests.Items.Count + 1) * lastItemHeight + 5 '21px para margen superior (header) y 5 para margen inferior

        'Si la altura de las columnas no es suficente como para que aparezca la scrollbar
        If totalHeight > lsvRequests.Height Then
            dummyWidth = dummyWidth - 18 '18 por el ancho de la scrollbar
        End If

        ' Narrow controls can make the remainder negative, and a column width cannot go below
        ' zero.
        If dummyWidth < 0 Then dummyWidth = 0

        lsvRequests.Columns(7).Width = dummyWidth
    End Sub

    'Actualizar dummy column cuando la grilla de clientes se redimensiona
    Private Sub UpdateClientsDummyColumn()

        Dim lastItemHeight As Integer

        ' Same sizing as UpdateRequestsDummyColumn, but here columns 0 to 3 are fixed and column 4
        ' takes the rest.
        Dim dummyWidth As Integer = lsvClients.Width - lsvClients.Columns(0).Width - lsvClients.Columns(1).Width - lsvClients.Columns(2).Width - lsvClients.Columns(3).Width
        If lsvClients.Items.Count > 0 Then
            lastItemHeight = lsvClients.GetItemRect(0).Height
        End If

        ' Same estimate as for requests. For example, 3 clients at 17 px give 4 * 17 + 5 = 73 px
        ' against the list height.
        Dim totalHeight As Integer = (lsvClients.Items.Count + 1) * lastItemHeight + 5 '21px para margen superior (header) y 5 para margen inferior

        'Si la altura de las columnas no es suficente como para que aparezca la scrollbar
        If totalHeight > lsvClients.Height Then
            dummyWidth = dummyWidth - 18 '18 por el ancho de la scrollbar
        End If

        If dummyWidth < 0 Then dummyWidth = 0

        lsvClients.Columns(4).Width = dummyWidth
    End Sub

    'Retorna la posicion del singer a mover SONGBOOK
    Private Function MoveSingerPossition(ByVal Singer As String, ByVal Artist As String, ByVal Title As String, ByVal FileName As String, ByVal Position As Integer) As Integer

        ' Returns -1 when the singer's row is found, whether or not it moved. Returns 0 when no
        ' row matches, when the position is outside the list or when any exception occurs.
        Dim SingerPossitionStart As Integer = 0
        Dim Request_Singer, Request_Artist, Request_Title, Request_Filename As String
        Dim StringParts() As String
        Try
            With FrmMain.SingerList
                For Each Row As DataGridViewRow In .Rows
                    ' Column 0 holds the singer, column 1 holds "Artist - Title" and column 2
                    ' holds the file name.
                    Request_Singer = .Rows(Row.Index).Cells(0).Value.ToString
                    StringParts = .Rows(Row.Index).Cells(1).Value.ToString.Split(New String() {" - "}, StringSplitOptions.None)
                    Request_Artist = "" 'artista
                    Request_Title = "" 'titulo

                    ' With no " - " separator the whole text is used as both artist and title.
                    If StringParts.Length < 2 Then 'el string no tiene doble guión
                        Request_Title = StringParts(0)
                        Request_Artist = StringParts(0)
                    Else 'el string TIENE doble guión
                        Request_Artist = StringParts(0)
                        Request_Title = StringParts(1)
                    End If

                    Request_Filename = .Rows(Row.Index).Cells(2).Value.ToString
                    ' Only singer and file name decide the match, and both are compared
                    ' case-insensitively; the first match wins.
                    If Request_Singer.ToLower = Singer.ToLower And Request_Filename.ToLower = FileName.ToLower Then 'Si se encuentra encuentra con el singer que necesito mover, salgo 
                        ' The position is stored 1-based so that 0 can mean not found.
                        SingerPossitionStart = Row.Index + 1
                        Exit For
                    End If
                Next

                ' Both positions are 1-based and must lie within the current row count.
                If SingerPossitionStart > 0 And SingerPossitionStart <= .Rows.Count And Position >= 1 And Position <= .Rows.Count Then 'Si existe
                    If SingerPossitionStart <> Position Then 'Si las posiciones son distintas, lo muevo
                        Dim FromInd As Integer = SingerPossitionStart - 1
                        Dim FromRow As DataGridViewRow = .Rows(FromInd)
                        ' The row is removed before it is inserted, so Position - 1 counts in the
                        ' shortened list. For example, moving from position 5 to 2 removes index 4
                        ' and inserts at index 1.
                        .Rows.RemoveAt(FromRow.Index)
                        .EndEdit()
                        Application.DoEvents()
                        .Rows.Insert(Position - 1, FromRow)
                        .EndEdit()
                        Application.DoEvents()
                        'Actualizo el archivo en disco
                        FrmMain.UpdateRotationDb()
                    End If
                    Return -1
                End If
                Return 0
            End With

        Catch ex As Exception
            Return 0
        End Try

    End Function

    'Busca que el cliente ya este en la lista
    Private Function ItemsExists(ByVal pstrID As String) As Boolean
        Dim intI As Integer
        Dim strT As String
        Dim blnE As Boolean = False

        If Me.InvokeRequired Then
            Dim d As New _ItemsExists(AddressOf ItemsExists)
            ' Invoke returns an Object, which is narrowed to Boolean by the function's return
            ' type.
            Return Me.Invoke(d, New Object() {pstrID})
        End If

        ' The match is on the item text, which is the socket handle string AddClient writes in
        ' column 0.
        For intI = lsvClients.Items.Count - 1 To 0 Step -1
            strT = lsvClients.Items(intI).Text
            If strT = pstrID Then
                blnE = True
                Exit For
            End If
        Next

        Return blnE
    End Function

    'Retira cliente del listado
    Private Sub RemoveItems(ByVal pstrID As String)
        Dim intI As Integer
        Dim strT As String

        If Me.InvokeRequired Then
            Dim d As New _RemoveItems(AddressOf RemoveItems)
            Me.Invoke(d, New Object() {pstrID})
            Exit Sub
        End If

        ' The loop runs backwards so that RemoveAt does not shift rows that haven't been checked
        ' yet, and every matching row is removed.
        For intI = lsvClients.Items.Count - 1 To 0 Step -1
            strT = lsvClients.Items(intI).Text
            If strT = pstrID Then
                lsvClients.Items.RemoveAt(intI)
                ClientsUpdateColumn = True
                RefreshConnectionsButtons()
            End If
        Next
    End Sub

    'Determina si un cliente es legacy por su Handle
    Private Function IsLegacy(ByVal pstrID As String) As Boolean
        Dim intI As Integer
        Dim ClientHandle As String

        If Me.InvokeRequired Then
            Dim d As New _IsLegacy(AddressOf IsLegacy)
            Return Me.Invoke(d, New Object() {pstrID})
        Else
            For intI = lsvClients.Items.Count - 1 To 0 Step -1
                ClientHandle = lsvClients.Items(intI).Text
                If ClientHandle = pstrID Then
                    ' A client is legacy when column 4 holds "l" in either case. When no row
                    ' matches the handle, the loop ends and the function returns the default
                    ' False.
                    If lsvClients.Items(intI).SubItems(4).Text.ToLower = "l" Then
                        Return True
                    Else
                        Return False
                    End If
                End If

            Next
        End If
    End Function

    'Determina si un cliente es una SongBookDB
    Private Function IsSongbookDB(ByVal Handle As String) As Boolean
        Dim intI As Integer
        Dim Kind As String

        For intI = lsvClients.Items.Count - 1 To 0 Step -1
            ' This lookup and IsKaraoQ match the handle in column 0 and then compare the kind text
            ' in column 2 case-insensitively.
            If lsvClients.Items(intI).SubItems(0).Text = Handle Then
                Kind = lsvClients.Items(intI).SubItems(2).Text.ToLower
                If Kind = "songbookdb" Then Return True
            End If
        Next

        Return False

    End Function

    'Determina si un cliente es una Karaoq
    Private Function IsKaraoQ(ByVal Handle As String) As Boolean
        Dim intI As Integer
        Dim Kind As String

        For intI = lsvClients.Items.Count - 1 To 0 Step -1
            If lsvClients.Items(intI).SubItems(0).Text = Handle Then
                Kind = lsvClients.Items(intI).SubItems(2).Text.ToLower
                If Kind = "karaoq" Then Return True
            End If
        Next

        Return False

    End Function

    'Determina si un despediente fue baneado (Ignore)
    Public Function IsSingerBanned(ByVal UserName As String) As Boolean
        Dim intI As Integer

        ' Names must match exactly, case included.
        For intI = 0 To lstBannedUsers.Items.Count - 1 'Recorro toda la lista
            If lstBannedUsers.Items.Item(intI).ToString = UserName Then
                Return True
            End If
        Next
        Return False
    End Function

    'Devuelve si un request esta ya en la grilla
    Private Function RequestExists(ByVal UserName As String, ByVal Artist As String, ByVal Title As String, ByVal DiskID As String) As Boolean
        Dim intI As Integer

        For intI = 0 To lsvRequests.Items.Count - 1
            ' A request counts as a duplicate only if singer, artist, title and disc ID all match
            ' one row exactly.
            If lsvRequests.Items.Item(intI).SubItems(0).Text = UserName AndAlso _
               (lsvRequests.Items.Item(intI).SubItems(1).Text = Artist And _
               lsvRequests.Items.Item(intI).SubItems(2).Text = Title And _
               lsvRequests.Items.Item(intI).SubItems(3).Text = DiskID) Then
                Return True
            End If
        Next

        Return False

    End Function
#End Region

#Region " Metodos publicos "

    'Pide al cliente que muestre el plugin
    Public Sub ShowPlugin(ByVal SendSocket As Socket)
        Send("<Msg Command=""ShowPlugin""/>", SendSocket, False)
    End Sub

    'Cierra los plugins de los clientes al salir
    Public Sub ShutdownClients()
        Dim intI As Integer
        Dim Client As Socket

        ' Both settings must be on; otherwise clients are left running.
        If Config.RemotesShutdownClientOnExit And Config.RemoteEnabled Then
            For intI = lsvClients.Items.Count - 1 To 0 Step -1
                Client = CType(lsvClients.Items(intI).Tag, Socket)
                MessageTable.Rows.Clear()
                ' Legacy clients get no close command, since they only receive the plain-text
                ' messages used in btnMessageUser_Click.
                If Not IsLegacy(Client.Handle.ToString) Then
                    Send("<Msg Command=""ClosePlugin""/>", Client, False)
                End If
            Next
        End If
    End Sub

    'Cancela la alerta de pedidos
    Public Sub CancelAlert()
        ' Undoes everything EnableAlert turned on, on this form and on FrmMain.
        tmrFlash.Enabled = False
        lblAlert.Enabled = False
        lblAlert.BackColor = Color.Transparent
        lblAlert.ForeColor = Color.Black
        ApplicationFlash.FlashIcon(CInt(Me.Handle), 0)
        FrmMain.lblAlert.Visible = False
        FrmMain.lblAlert.BackColor = Color.Black
        FrmMain.lblAlert.ForeColor = Color.DarkOrange
    End Sub

    'Activa la alerta de pedidos
    Public Sub EnableAlert(ByVal ClientHandle As String)
        ' When alerts are disabled in Config, nothing changes, including Alert.
        If Not Config.RemotesDisableRequestAlerts Then
            tmrFlash.Enabled = True
            lblAlert.Enabled = True
            FrmMain.lblAlert.Visible = True
            ' Alert records the kind of the requesting client, so frmServer_Click knows whether to
            ' show the songbook plugin.
            If IsSongbookDB(ClientHandle) Then
                Alert = "Songbook"
            Else
                Alert = "Other"
            End If
            Application.DoEvents()
            ApplicationFlash.FlashIcon(CInt(Me.Handle), 6)
        End If
    End Sub

    'Reemplaza los caracteres reservados de XML
    Public Function XML_Format(ByVal FormatString As String) As Object
        ' Ampersands must be escaped first. Otherwise the "&" in entities added by later
        ' replacements would be escaped again, turning "<" into "&amp;lt;" instead of "&lt;".
        FormatString = FormatString.Replace("&", "&amp;")
        ' The four remaining replacements can run in any order, because none of their outputs
        ' contain ', <, > or ".
        FormatString = FormatString.Replace("'", "&apos;")
        FormatString = FormatString.Replace("<", "&lt;")
        FormatString = FormatString.Replace(">", "&gt;")
        FormatString = FormatString.Replace("""", "&quot;")
        Return FormatString
    End Function

    'Habilita o deshabilita los botones de edicion de requests
    Private Sub UpdateEditButtons() Handles lsvRequests.SelectedIndexChanged
        Dim intI As Integer

        ' Accept, decline and edit act on the first selected request, so they are enabled only
        ' when something is selected.
        If lsvRequests.SelectedItems.Count > 0 Then
            BtnAccept.Enabled = True
            btnDecline.Enabled = True
            BtnEdit.Enabled = True
            ' The ban button is reset to Ban here, while lstBannedUsers_SelectedIndexChanged
            ' switches it to Unban.
            btnBan.Text = "Ban"
            Dim Banned As Boolean = False
            For intI = 0 To lstBannedUsers.Items.Count - 1
                If lstBannedUsers.Items.Item(intI).ToString = lsvRequests.SelectedItems(0).Text Then
                    Banned = True
                    Exit For
                End If
            Next
            ' When the selected singer is already banned, btnBan's enabled state is left as it
            ' was.
            If Not Banned Then
                btnBan.Enabled = True
            End If
        Else
            BtnAccept.Enabled = False
            btnDecline.Enabled = False
            BtnEdit.Enabled = False
            btnBan.Enabled = False
        End If
        ' Clearing the banned-list selection ties btnBan to the selected request and not to a
        ' banned name.
        lstBannedUsers.ClearSelected()
    End Sub

    'Mide el tamaño de un texto con la fuente indicada
    Public Sub MeasureTextString(ByVal StringToMeasure As String, ByVal TestFont As Font, ByRef Width As Single, ByRef Height As Single)
        ' A 1x1 bitmap supplies a Graphics to measure with, without needing a visible control; the
        ' results come back through the ByRef parameters.
        Dim bmp As New Bitmap(1, 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim TextSize As SizeF = g.MeasureString(StringToMeasure, TestFont)
        Width = TextSize.Width
        Height = TextSize.Height
        g.Dispose()
        bmp.Dispose()
    End Sub

    'Avisa a los clientes que un track fue aceptado o rechazado
    Public Sub SendTrackAccepted(ByVal Accept As Boolean, ByVal Singer As String, ByVal Artist As String, ByVal Title As String, ByVal FileName As String, ByVal Track_ID As String)
        Dim intI As Integer
        Dim Client As Socket

        ' This broadcast and the ones below walk every listed client and send only to non-legacy
        ' ones, with each text field XML-escaped.
        For intI = lsvClients.Items.Count - 1 To 0 Step -1
            Client = CType(lsvClients.Items(intI).Tag, Socket)
            If Not IsLegacy(Client.Handle.ToString) Then
                If Accept Then
                    Send("<TrackAccepted Singer=""" & XML_Format(Singer) & """ Artist=""" & XML_Format(Artist) & """ Title=""" & XML_Format(Title) & """ FileName=""" & XML_Format(FileName) & """ Track_ID=""" & XML_Format(Track_ID) & """/>", Client, False)
                Else
                    Send("<TrackDeclined Singer=""" & XML_Format(Singer) & """ Artist=""" & XML_Format(Artist) & """ Title=""" & XML_Format(Title) & """ FileName=""" & XML_Format(FileName) & """ Track_ID=""" & XML_Format(Track_ID) & """/>", Client, False)
                End If
            End If
        Next
    End Sub

    'Avisa a los clientes quien esta cantando
    Public Sub SendNowPerforming(ByVal Singer As String, ByVal Artist As String, ByVal Title As String, ByVal FileName As String, ByVal Track_ID As String)
        Dim intI As Integer
        Dim Client As Socket

        For intI = lsvClients.Items.Count - 1 To 0 Step -1
            Client = CType(lsvClients.Items(intI).Tag, Socket)
            If Not IsLegacy(Client.Handle.ToString) Then
                Send("<NowPerforming Singer=""" & XML_Format(Singer) & """ Artist=""" & XML_Format(Artist) & """ Title=""" & XML_Format(Title) & """ FileName=""" & XML_Format(FileName) & """ Track_ID=""" & XML_Format(Track_ID) & """/>", Client, False)
            End If
        Next
    End Sub

    'Avisa a los clientes que un singer fue retirado
    Public Sub SendSingerRemoved(ByVal Singer As String)
        Dim intI As Integer
        Dim Client As Socket

        For intI = lsvClients.Items.Count - 1 To 0 Step -1
            Client = CType(lsvClients.Items(intI).Tag, Socket)
            If Not IsLegacy(Client.Handle.ToString) Then
                Send("<Msg QueueListChanged=""SingerRemoved"" Singer=""" & XML_Format(Singer) & """/>", Client, False)
            End If
        Next
    End Sub

    'Avisa a los clientes quien canta a continuacion
    Public Sub SendNextUp(ByVal Singer As String, ByVal Artist As String, ByVal Title As String, ByVal FileName As String, ByVal Track_ID As String)
        Dim intI As Integer
        Dim Client As Socket

        For intI = lsvClients.Items.Count - 1 To 0 Step -1
            Client = CType(lsvClients.Items(intI).Tag, Socket)
            If Not IsLegacy(Client.Handle.ToString) Then
                Send("<NextUp Singer=""" & XML_Format(Singer) & """ Artist=""" & XML_Format(Artist) & """ Title=""" & XML_Format(Title) & """ FileName=""" & XML_Format(FileName) & """ Track_ID=""" & XML_Format(Track_ID) & """/>", Client, False)
            End If
        Next
    End Sub

    'Avisa a los clientes un cambio en la rotacion
    Public Sub SendRotationChange(ByVal State As String, ByVal Singer As String, ByVal Artist As String, ByVal Title As String, ByVal FileName As String, ByVal Track_ID As String, Optional ByVal Position As String = "-1")
        Dim intI As Integer
        Dim Client As Socket

        For intI = lsvClients.Items.Count - 1 To 0 Step -1
            Client = CType(lsvClients.Items(intI).Tag, Socket)
            If Not IsLegacy(Client.Handle.ToString) Then
                ' State and Position are inserted without XML_Format, so they are expected to hold
                ' no XML-reserved characters. Position defaults to "-1".
                Send("<Msg QueueListChanged=""" & State & """ Singer=""" & XML_Format(Singer) & """ Artist=""" & XML_Format(Artist) & """ Title=""" & XML_Format(Title) & """ FileName=""" & XML_Format(FileName) & """ Track_ID=""" & XML_Format(Track_ID) & """ Position=""" & Position.ToString & """/>", Client, False)
            End If
        Next
    End Sub

#End Region

#Region " Eventos "

    Private Sub lstBannedUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstBannedUsers.SelectedIndexChanged
        ' Selecting a banned name turns the shared button into an unban action.
        btnBan.Text = "Unban"
        btnBan.Enabled = True
    End Sub

    Private Sub frmServer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Fonts are applied before both lists are redrawn.
        SetFonts()
        lsvClients.Refresh()
        lsvRequests.Refresh()
    End Sub

    'Habilita o deshabilita el servidor remoto
    Private Sub chkEnable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnable.CheckedChanged
        Dim intI As Integer
        Dim Client As Socket

        ' Enabling starts listening and saves the port text into Config; disabling closes each
        ' connected client socket and then the server-side sockets.
        If chkEnable.Checked Then
            chkEnable.FlatAppearance.BorderColor = Color.OrangeRed
            Init_Scockets()
            Config.RemotePort = tbxPort.Text
            chkEnable.Text = "Remote Enabled"
        Else
            chkEnable.FlatAppearance.BorderColor = Color.Gray
            For intI = lsvClients.Items.Count - 1 To 0 Step -1
                Client = CType(lsvClients.Items(intI).Tag, Socket)
                If Client.Connected Then
                    Client.Close()
                End If
            Next
            ' CheckConnectionClosed is raised before the server and client sockets are closed.
            CheckConnectionClosed = True
            If serverSocket IsNot Nothing Then
                serverSocket.Close()
            End If
            If clientSocket IsNot Nothing Then
                clientSocket.Close()
            End If
            chkEnable.Text = "Remote Enable"
        End If
        ' The panels follow the checkbox, and the port box can only be edited while the server is
        ' off.
        EnableControls(chkEnable.Checked)
        Config.RemoteEnabled = chkEnable.Checked
    End Sub

    'Habilita o deshabilita los paneles del servidor
    Private Sub EnableControls(ByVal Enable As Boolean)
        Panel1.Enabled = Enable
        Panel3.Enabled = Enable
        ' The port box is locked while the server runs, because Config.RemotePort is stored only
        ' at enable time.
        tbxPort.Enabled = Not Enable
        If Not Enable Then
            lsvRequests.SelectedItems.Clear()
        End If
    End Sub

    'Carga el case seleccionado
    Private Sub lstCase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCase.SelectedIndexChanged
        ' The case name is stored in Config.RemoteCase after the grid load is attempted, even when
        ' loading fails.
        LoadedCase = CStr(lstCase.SelectedItem)
        ' The file name is the decoded case name plus ".krc", while LoadedCase keeps the list text
        ' as shown.
        LoadGridFromFile(CasePath & "\" & DecodeReserveCharacters(CStr(lstCase.SelectedItem)) & ".krc")
        Config.RemoteCase = LoadedCase
    End Sub

    'Envia un mensaje al usuario del cliente seleccionado
    Private Sub btnMessageUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMessageUser.Click
        ' The client is looked up from the selected row's handle text, but the message goes to
        ' LastClientSelected.
        If IsLegacy(lsvClients.SelectedItems(0).Text) Then
            ' Legacy clients get raw text behind a control character, with the third Send argument
            ' True; other clients get an escaped XML message with False.
            Send(ChrW(6) & tbxUserMessage.Text, LastClientSelected, True)
        Else
            Send("<Msg MessageClientUser=""" & XML_Format(tbxUserMessage.Text) & """/>", LastClientSelected, False)
        End If
    End Sub

    'Acepta el request seleccionado y lo agrega a la rotacion
    Private Sub BtnAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        ' Sub-items 0 to 6, 8 and 9 are copied. Column 7 is skipped because it is the dummy filler
        ' column sized by UpdateRequestsDummyColumn.
        TrackRequest.Singer = lsvRequests.SelectedItems(0).SubItems(0).Text
        TrackRequest.Artist = lsvRequests.SelectedItems(0).SubItems(1).Text
        TrackRequest.Title = lsvRequests.SelectedItems(0).SubItems(2).Text
        TrackRequest.DiscID = lsvRequests.SelectedItems(0).SubItems(3).Text
        TrackRequest.Key = lsvRequests.SelectedItems(0).SubItems(4).Text
        TrackRequest.TrackFile = lsvRequests.SelectedItems(0).SubItems(5).Text
        TrackRequest.Index = lsvRequests.SelectedItems(0).SubItems(6).Text
        TrackRequest.Track_ID = lsvRequests.SelectedItems(0).SubItems(8).Text
        TrackRequest.In_Case = lsvRequests.SelectedItems(0).SubItems(9).Text
        ' The request enters the rotation first, then clients are notified, then the row is
        ' removed and the filler column is resized for the new item count.
        FrmMain.AddToRotation(TrackRequest)
        SendTrackAccepted(True, TrackRequest.Singer, TrackRequest.Artist, TrackRequest.Title, TrackRequest.TrackFile, TrackRequest.Track_ID)
        lsvRequests.Items.RemoveAt(lsvRequests.SelectedItems(0).Index)
        UpdateRequestsDummyColumn()
        lsvRequests.Refresh()
    End Sub

    'Cancela la alerta y muestra el plugin del songbook
    Private Sub frmServer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Any click on the form clears the alert.
        CancelAlert()
        If Alert = "Songbook" Then
            ' Any exception while sending to AlertScocket is swallowed, so the click still clears
            ' the alert.
            Try
                ShowPlugin(AlertScocket)
            Catch ex As Exception
            End Try
        End If
        ' Alert is reset so that a later click does not show the plugin again.
        Alert = ""
    End Sub

#End Region

End Class
