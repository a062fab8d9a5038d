Option Compare Text

''' <summary>
''' The singer rotation on the main window: the singer list's mouse, drag and row events, its
''' menu (add, edit, key, song text, move, remove, delete, clear), the show menu (new, save, load,
''' history import, start-up option), the singer database and history buttons, and the events of
''' the rotation itself.
''' </summary>
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Where the left button went down on the singer, search or case list; a drag starts once the
    ''' mouse has moved farther than the system drag size from here.
    ''' </summary>
    Dim ListMouseDownAt As Point

#Region "Singer list"

    Private Sub SingerList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SingerList.GotFocus
        ActiveList = SingerList_Active
    End Sub

    ''' <summary>
    ''' Left button: a drag of the row may follow. Right button: the row under the mouse becomes
    ''' the current row, so the rotation menu acts on it.
    ''' </summary>
    Private Sub SingerList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SingerList.MouseDown
        Dim ht As DataGridView.HitTestInfo = SingerList.HitTest(e.X, e.Y)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SingerListMouseIsDown = ht.RowIndex >= 0
            ListMouseDownAt = e.Location
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            If ht.RowIndex >= 0 And ht.ColumnIndex >= 0 Then SingerList.CurrentCell = SingerList(ht.ColumnIndex, ht.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Drags the row pressed on, to reorder the rotation or to drop it on FrmUserDB's song list.
    ''' DoDragDrop returns when the drop is over.
    ''' </summary>
    Private Sub SingerList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SingerList.MouseMove
        If Not SingerListMouseIsDown Or e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If Math.Abs(e.X - ListMouseDownAt.X) < SystemInformation.DragSize.Width And Math.Abs(e.Y - ListMouseDownAt.Y) < SystemInformation.DragSize.Height Then Exit Sub
        Dim Row As Integer = SingerList.HitTest(ListMouseDownAt.X, ListMouseDownAt.Y).RowIndex
        SingerListMouseIsDown = False
        If Row < 0 Then Exit Sub
        SingerListDragStart = True
        SingerList.DoDragDrop(SingerList.Rows(Row), DragDropEffects.Copy)
        SingerListDragStart = False
    End Sub

    Private Sub SingerList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SingerList.MouseUp
        SingerListMouseIsDown = False
        SingerListDragStart = False
    End Sub

    ''' <summary>
    ''' The search and case lists' rows are dragged to the rotation, FrmUserDB's songs or the deck,
    ''' which read SearchListDragStart and CaseListDragStart to know where a row comes from. A press
    ''' makes the list the active one, whose row the Load button loads.
    ''' </summary>
    Private Sub TrackList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SearchList.MouseDown, CaseList.MouseDown
        ActiveList = If(sender Is SearchList, ListControls.SearchList, CasesList_Active)
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim OnRow As Boolean = CType(sender, DataGridView).HitTest(e.X, e.Y).RowIndex >= 0
        If sender Is SearchList Then SearchListMouseIsDown = OnRow Else CaseListMouseIsDown = OnRow
        ListMouseDownAt = e.Location
    End Sub

    Private Sub TrackList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SearchList.MouseMove, CaseList.MouseMove
        Dim List As DataGridView = CType(sender, DataGridView)
        If Not (SearchListMouseIsDown And List Is SearchList Or CaseListMouseIsDown And List Is CaseList) Or e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If Math.Abs(e.X - ListMouseDownAt.X) < SystemInformation.DragSize.Width And Math.Abs(e.Y - ListMouseDownAt.Y) < SystemInformation.DragSize.Height Then Exit Sub
        Dim Row As Integer = List.HitTest(ListMouseDownAt.X, ListMouseDownAt.Y).RowIndex
        SearchListMouseIsDown = False
        CaseListMouseIsDown = False
        If Row < 0 Then Exit Sub
        If List Is SearchList Then
            SearchListDragStart = True
            _DraggingFileName = CStr(SearchList.Item(3, Row).Value)
        Else
            CaseListDragStart = True
            _DraggingFileName = CStr(CaseList.Item(4, Row).Value)
        End If
        List.DoDragDrop(List.Rows(Row), DragDropEffects.Copy)
        SearchListDragStart = False
        CaseListDragStart = False
        _DraggingFileName = ""
    End Sub

    Private Sub TrackList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SearchList.MouseUp, CaseList.MouseUp
        SearchListMouseIsDown = False
        CaseListMouseIsDown = False
    End Sub

    ''' <summary>
    ''' Rows of the singer, search and case lists are taken; background music is refused.
    ''' </summary>
    Private Sub SingerList_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SingerList.DragEnter, SingerList.DragOver
        If SingerListDragStart Or SearchListDragStart Or CaseListDragStart Then
            e.Effect = DragDropEffects.Copy
        ElseIf BGMListStartDrag Then
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub SingerList_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SingerList.DragLeave
        _DraggingFileName = ""
    End Sub

    ''' <summary>
    ''' A singer row dropped on another row takes its place in the rotation. A search or case row
    ''' is added to the rotation for the singer named in frmAddSinger.
    ''' </summary>
    Private Sub SingerList_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SingerList.DragDrop
        Dim Source As DataGridViewRow = CType(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)
        If Source IsNot Nothing Then
            If SingerListDragStart Then
                Dim MyPoint As Point = SingerList.PointToClient(New Point(e.X, e.Y))
                Dim Index As Integer = SingerList.HitTest(MyPoint.X, MyPoint.Y).RowIndex
                If Index >= 0 And Index <> Source.Index Then
                    Dim OtherRow As DataGridViewRow = SingerList.Rows(Index)
                    SingerList.Rows.RemoveAt(Source.Index)
                    SingerList.Rows.Insert(OtherRow.Index, Source)
                    UpdateRotationDb()
                End If
            ElseIf SearchListDragStart Then
                AddListRowToRotation(SearchList, Source.Index)
            ElseIf CaseListDragStart Then
                AddListRowToRotation(CaseList, Source.Index)
            End If
        End If
        SingerListDragStart = False
        SearchListDragStart = False
        CaseListDragStart = False
    End Sub

    ''' <summary>
    ''' A row put in the list by hand (search, case or history list) is taken into the rotation.
    ''' Rows LoadSingersIntoRotation adds come from the rotation already. Mono fills the cells of a
    ''' row added with values only after RowsAdded; such rows are taken in once the add is over.
    ''' </summary>
    Private Sub SingerList_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles SingerList.RowsAdded
        If DoUpdateSingers = False Then DoUpdateSingers = True
        EditSingerToolStripMenuItem.Visible = True
        If CdgVisible() = False Then CmdLoadNextSinger.Enabled = True
        If DoingLoadSingersIntoRotation Then Exit Sub

        Dim Added As New List(Of DataGridViewRow)
        For Row As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            Added.Add(SingerList.Rows(Row))
        Next
        If IsHandleCreated AndAlso Added(0).Cells(0).Value Is Nothing Then
            BeginInvoke(New Action(Of List(Of DataGridViewRow))(AddressOf TakeRowsIntoRotation), Added)
        Else
            TakeRowsIntoRotation(Added)
        End If
    End Sub

    ''' <summary>
    ''' A new singer goes to the end of the rotation, one out of rotation comes back, and the
    ''' track is queued unless the singer already has it queued. The list is then refilled from
    ''' the rotation, one row a singer. Rows removed meanwhile are passed over.
    ''' </summary>
    Private Sub TakeRowsIntoRotation(ByVal Added As List(Of DataGridViewRow))
        OpenRotation()
        For Each Row As DataGridViewRow In Added
            If Row.Index < 0 Then Continue For
            Dim Singer As String = AutoCapitalize(Trim(CStr(Row.Cells(0).Value)))
            Dim Song As String = CStr(Row.Cells(1).Value)
            Dim File As String = CStr(Row.Cells(2).Value)
            If Singer = "" Or File = "" Then Continue For
            Dim Changed As Boolean = True
            If Not oRotation.SingerExists(Singer) Then
                oRotation.NewSinger(Singer, oRotation.GetNextSingerPossition())
            ElseIf Not oRotation.GetSingerInRotation(Singer) Then
                oRotation.SetSingerInRotation(Singer, True)
            Else
                Changed = False
            End If
            If Not TrackQueued(Singer, File, Song) Then
                If Trim(CStr(Row.Cells(5).Value)) = "" Then UpdateSingerMedia(Row.Index)
                oRotation.AddRecord(Singer, Song, File, CStr(Row.Cells(3).Value), CStr(Row.Cells(4).Value), _
                                    CStr(Row.Cells(5).Value), "", "0", "0", CStr(Row.Cells(7).Value), "", "True")
                Changed = True
            End If
            If Changed Then
                DoLoadSingersIntoRotation = True
                DoSendRotationChangeToClients = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rows showing the skip or on-break message are grey; the others take the colour of their
    ''' media as the history and singer database lists do: karaoke white, video orange, a cloud
    ''' track not yet downloaded blue, a user's CDG pink, anything else yellow.
    ''' </summary>
    Private Sub SingerList_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles SingerList.RowPrePaint
        If e.RowIndex < 0 Or e.RowIndex >= SingerList.RowCount Then Exit Sub
        Dim Row As DataGridViewRow = SingerList.Rows(e.RowIndex)
        Dim Song As String = CStr(Row.Cells(1).Value)
        Dim Media As String = Trim(CStr(Row.Cells(5).Value))
        Dim Colour As Color
        If Song = UI_Messages.SkipSingerMessage Or Song = UI_Messages.SingerOnBreakMessage Then
            Colour = Color.Gray
        ElseIf Media = "K" Then
            Colour = Color.White
        ElseIf Media = "V" Then
            Colour = Color.DarkOrange
        ElseIf Media = "KCP" Then
            Colour = Color.FromArgb(3, 111, 193)
        ElseIf CStr(Row.Cells(2).Value) = "user's cdg" Then
            Colour = Color.Pink
        Else
            Colour = Color.Yellow
        End If
        ' Only a change is written, since writing the style repaints the row.
        If Row.DefaultCellStyle.ForeColor <> Colour Then Row.DefaultCellStyle.ForeColor = Colour
    End Sub

    ''' <summary>
    ''' The current SingerList row, or -1 when there is none.
    ''' </summary>
    Private Function SelectedSingerRow() As Integer
        If SingerList.CurrentRow Is Nothing Then Return -1
        Return SingerList.CurrentRow.Index
    End Function

#End Region

#Region "Rotation menu"

    ''' <summary>
    ''' Items acting on a singer are enabled only with a current row; moves only where the row can
    ''' go. The start-up show option shows its setting.
    ''' </summary>
    Private Sub ContextMenuStrip3_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip3.Opening
        Dim Row As Integer = SelectedSingerRow()
        For Each Item As ToolStripMenuItem In New ToolStripMenuItem() {EditSingerToolStripMenuItem, Key1ToolStripMenuItem1, mnuEditSongText, mnuViewID3Tag3, mnuAddUserCDG, MnuRemoveTrackFromRotation, mnuRemoveSingerFromRotation, DeleteSingerToolStripMenuItem2}
            Item.Enabled = Row >= 0
        Next
        mnuMoveToTop.Enabled = Row > 0
        mnuMoveUpOne.Enabled = Row > 0
        mnuMoveDownOne.Enabled = Row >= 0 And Row < SingerList.RowCount - 1
        mnuMoveToBottom.Enabled = mnuMoveDownOne.Enabled
        mnuClearRotation.Enabled = SingerList.RowCount > 0
        ShowStartupShowOption()
    End Sub

    ''' <summary>
    ''' The search list's items that act on its current row are enabled only when it has one.
    ''' </summary>
    Private Sub ContextMenuStrip4_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip4.Opening
        For Each Item As ToolStripMenuItem In New ToolStripMenuItem() {AddToRotation2, mnuPreviewTrack2, mnuViewID3Tag2, mnuRetrieveTrack, mnuPurchaseSong}
            Item.Enabled = SearchList.CurrentRow IsNot Nothing
        Next
    End Sub

    ''' <summary>
    ''' A singer is added as FrmUserDB's New button adds one: a singer saved on this computer is
    ''' imported, any other name starts empty, and FrmUserDB opens on the singer for their songs.
    ''' </summary>
    Private Sub mnuAddSinger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddSinger.Click
        If frmImportOrAddSinger.ShowDialog() = DialogResult.OK Then
            Dim NewSinger As String = frmImportOrAddSinger.Result.Trim
            If NewSinger <> "" Then
                FrmUserDB.Show()
                FrmUserDB.Load_Singer(NewSinger)
                ' A saved singer's name may carry its venue in brackets; the show lists them without.
                FrmUserDB.SelectSinger = System.Text.RegularExpressions.Regex.Replace(NewSinger, "\[([^\]]*)\]", "").Trim
                FrmUserDB.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The case list's current track goes into the rotation for the singer named in
    ''' frmAddSinger, as "Add To Rotation" does for the search list.
    ''' </summary>
    Private Sub AddTrackToRotationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddTrackToRotationToolStripMenuItem.Click
        If CaseList.CurrentRow IsNot Nothing Then AddListRowToRotation(CaseList, CaseList.CurrentRow.Index)
    End Sub

    ''' <summary>
    ''' Adds a SingerList row for a search or case list row, in the layout AddToRotation2_Click
    ''' uses, with the singer named in frmAddSinger; RowsAdded takes it into the rotation. A case
    ''' row's case is the case open in the list.
    ''' </summary>
    Private Sub AddListRowToRotation(ByVal List As DataGridView, ByVal Row As Integer)
        If frmAddSinger.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If frmAddSinger.Result.Trim = "" Then Exit Sub
        If List Is SearchList Then
            Dim ID As String = Get_ID_From_Filename(SearchList(4, Row).Value.ToString, SearchList(3, Row).Value.ToString)
            SingerList.Rows.Add(Strings.Trim(frmAddSinger.Result), SearchList(0, Row).Value.ToString & " - " & SearchList(1, Row).Value.ToString, SearchList(3, Row).Value.ToString, "0.00", SearchList(4, Row).Value.ToString, SearchList(6, Row).Value.ToString, "", ID)
        Else
            Dim ID As String = Get_ID_From_Filename(Config.LastCase, CaseList(4, Row).Value.ToString)
            SingerList.Rows.Add(Strings.Trim(frmAddSinger.Result), CaseList(1, Row).Value.ToString & " - " & CaseList(2, Row).Value.ToString, CaseList(4, Row).Value.ToString, "0.00", Config.LastCase, CaseList(7, Row).Value.ToString, "", ID)
        End If
        DoSendRotationChangeToClients = True
    End Sub

    ''' <summary>
    ''' Opens the singer database on the current singer, as a double-click on the name does.
    ''' </summary>
    Private Sub EditSingerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditSingerToolStripMenuItem.Click
        Dim Row As Integer = SelectedSingerRow()
        If Row < 0 Then Exit Sub
        SingerList.CurrentCell = SingerList(0, Row)
        SingerList_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' Sets the key of the current singer's next track, asked in frmSingerEdit.
    ''' </summary>
    Private Sub Key1ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Key1ToolStripMenuItem1.Click
        Dim Row As Integer = SelectedSingerRow()
        If Row < 0 Then Exit Sub
        If CStr(SingerList.Item(2, Row).Value) = "" Then Exit Sub
        frmSingerEdit.Result = CStr(SingerList.Item(3, Row).Value)
        frmSingerEdit.Text = "Key"
        frmSingerEdit.Width = 180
        frmSingerEdit.TxtSinger.MaxLength = 6
        If frmSingerEdit.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If IsNumeric(frmSingerEdit.Result) Then
                OpenRotation()
                oRotation.SetSongKey(CStr(SingerList.Item(0, Row).Value), CStr(SingerList.Item(2, Row).Value), Format(CSng(frmSingerEdit.Result), "0.00"))
                UpdateRotationList()
                DoSendRotationChangeToClients = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits the text of the current singer's next track, as FrmUserDB's Edit Song does.
    ''' </summary>
    Private Sub mnuEditSongText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSongText.Click
        Dim Row As Integer = SelectedSingerRow()
        If Row < 0 Then Exit Sub
        If CStr(SingerList.Item(2, Row).Value) = "" Then Exit Sub
        Dim OldText As String = CStr(SingerList.Item(1, Row).Value)
        frmSingerEdit.Result = OldText
        frmSingerEdit.Text = "Edit Song"
        frmSingerEdit.Width = 380
        frmSingerEdit.TxtSinger.MaxLength = 125
        If frmSingerEdit.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If frmSingerEdit.Result <> "" Then
                OpenRotation()
                oRotation.EditSongText(CStr(SingerList.Item(0, Row).Value), CStr(SingerList.Item(2, Row).Value), frmSingerEdit.Result, OldText)
                UpdateRotationList()
                DoSendRotationChangeToClients = True
            End If
        End If
    End Sub

    Private Sub mnuMoveToTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveToTop.Click
        MoveSelectedSinger(0)
    End Sub

    Private Sub mnuMoveUpOne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveUpOne.Click
        MoveSelectedSinger(SelectedSingerRow() - 1)
    End Sub

    Private Sub mnuMoveDownOne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveDownOne.Click
        MoveSelectedSinger(SelectedSingerRow() + 1)
    End Sub

    Private Sub mnuMoveToBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveToBottom.Click
        MoveSelectedSinger(SingerList.RowCount - 1)
    End Sub

    ''' <summary>
    ''' Moves the current row to the given row; UpdateRotationDb makes the list's order the
    ''' singers' positions and saves the show.
    ''' </summary>
    Private Sub MoveSelectedSinger(ByVal ToRow As Integer)
        Dim Row As Integer = SelectedSingerRow()
        If Row < 0 Or ToRow < 0 Or ToRow >= SingerList.RowCount Or ToRow = Row Then Exit Sub
        Dim MoveRow As DataGridViewRow = SingerList.Rows(Row)
        SingerList.Rows.Remove(MoveRow)
        SingerList.Rows.Insert(ToRow, MoveRow)
        SingerList.CurrentCell = MoveRow.Cells(0)
        UpdateRotationDb()
    End Sub

    ''' <summary>
    ''' Takes the current singer's next track out of the rotation; it stays in their song list.
    ''' </summary>
    Private Sub MnuRemoveTrackFromRotation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuRemoveTrackFromRotation.Click
        Dim Row As Integer = SelectedSingerRow()
        If Row < 0 Then Exit Sub
        If CStr(SingerList.Item(2, Row).Value) = "" Then Exit Sub
        OpenRotation()
        oRotation.SetSongInRotation(CStr(SingerList.Item(0, Row).Value), CStr(SingerList.Item(2, Row).Value), False, CStr(SingerList.Item(1, Row).Value))
        Rotation.Rotation_UpdateSinger = CStr(SingerList.Item(0, Row).Value)
        UpdateRotationList()
        DoSendRotationChangeToClients = True
    End Sub

    ''' <summary>
    ''' Takes the current singer out of the rotation; their data stays in the show, as unticking
    ''' "In Rotation" in FrmUserDB leaves it.
    ''' </summary>
    Private Sub mnuRemoveSingerFromRotation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRemoveSingerFromRotation.Click
        Dim Row As Integer = SelectedSingerRow()
        If Row < 0 Then Exit Sub
        Dim Singer As String = CStr(SingerList.Item(0, Row).Value)
        OpenRotation()
        oRotation.SetSingerInRotation(Singer, False)
        Rotation.Rotation_UpdateSinger = Singer
        LoadSingersIntoRotation()
        DoSendRotationChangeToClients = True
    End Sub

    ''' <summary>
    ''' Deletes the current singer from the show, as FrmUserDB's Delete From Show does, after
    ''' asking, and offering to save their data first.
    ''' </summary>
    Private Sub DeleteSingerToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteSingerToolStripMenuItem2.Click
        Dim Row As Integer = SelectedSingerRow()
        If Row < 0 Then Exit Sub
        Dim Singer As String = CStr(SingerList.Item(0, Row).Value)
        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Remove Singer From Database") <> MsgBoxResult.Yes Then Exit Sub
        If MsgBox("Save Singers Data?", MsgBoxStyle.YesNo, "Save Data") = MsgBoxResult.Yes Then
            vbMakeFolder(GetUserPath.UserPath & "\" & ApplicationName & "\Singers")
            SaveXML_Singer(Singer)
        End If
        RemoveSingerFromRotationDataTable(Singer)
        RemoveSingerFromRotationList(Singer)
        If Config.RemoteEnabled Then frmServer.SendSingerRemoved(Singer)
        ReindexRotationDataTable()
        FrmUserDB.UpdateSingers = True
    End Sub

    Private Sub mnuClearRotation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearRotation.Click
        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Clear Rotation?") = MsgBoxResult.Yes Then ClearRotation()
    End Sub

    ''' <summary>
    ''' Empties the rotation, its list and the next-up labels.
    ''' </summary>
    Public Sub ClearRotation()
        OpenRotation()
        oRotation.ClearList()
        SingerList.Rows.Clear()
        UpdateSingers()
        FrmUserDB.UpdateSingers = True
        DoSendRotationChangeToClients = True
    End Sub

#End Region

#Region "Shows"

    Private Sub mnuNewShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNewShow.Click
        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Start A New Show?") = MsgBoxResult.Yes Then
            ClearRotation()
            ShowName = ""
        End If
    End Sub

    Private Sub mnuSaveShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveShow.Click
        SaveFileDialog1.Filter = "Show (*.rdb)|*.rdb"
        SaveFileDialog1.InitialDirectory = GetUserPath.UserPath & "\" & ApplicationName
        SaveFileDialog1.FileName = ShowName
        If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then SaveShow(SaveFileDialog1.FileName)
    End Sub

    Private Sub mnuLoadShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadShow.Click
        OpenFileDialog1.Filter = "Show (*.rdb)|*.rdb"
        OpenFileDialog1.InitialDirectory = GetUserPath.UserPath & "\" & ApplicationName
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If Not LoadShow(OpenFileDialog1.FileName) Then MsgBox("Invalid File (Load Show), " & OpenFileDialog1.FileName, MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Writes the rotation to the .rdb file named, through _Rotation.SaveDb.
    ''' </summary>
    Public Sub SaveShow(ByVal FileName As String)
        OpenRotation()
        ShowName = IO.Path.GetFileNameWithoutExtension(FileName)
        oRotation.SaveDb(ShowName, IO.Path.GetDirectoryName(FileName) & IO.Path.DirectorySeparatorChar)
        LogFile(">Show saved: " & FileName)
    End Sub

    ''' <summary>
    ''' Replaces the rotation with the show in the .rdb file named, through _Rotation.OpenDb.
    ''' False when the file could not be read; the rotation is then empty.
    ''' </summary>
    Public Function LoadShow(ByVal FileName As String) As Boolean
        OpenRotation()
        oRotation.ClearList()
        Dim Loaded As Boolean = oRotation.OpenDb(IO.Path.GetFileNameWithoutExtension(FileName), IO.Path.GetDirectoryName(FileName) & IO.Path.DirectorySeparatorChar)
        If Loaded Then ShowName = IO.Path.GetFileNameWithoutExtension(FileName)
        LoadSingersIntoRotation()
        FrmUserDB.UpdateSingers = True
        DoSendRotationChangeToClients = True
        LogFile(">Show loaded: " & FileName)
        Return Loaded
    End Function

    ''' <summary>
    ''' The chosen .hst file becomes the history (Default.hst) and FrmHistoryDB opens on it.
    ''' </summary>
    Private Sub mnuImportHstHistoryFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImportHstHistoryFile.Click
        OpenFileDialog1.Filter = "History (*.hst)|*.hst"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        If MsgBox("The history will be replaced. Are You Sure?", MsgBoxStyle.YesNo, "Import History File") <> MsgBoxResult.Yes Then Exit Sub
        Dim HistoryFolder As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\History"
        vbMakeFolder(HistoryFolder)
        If EnumForm("FrmHistoryDB") Then FrmHistoryDB.Close()
        If IO.Path.GetFullPath(OpenFileDialog1.FileName) <> IO.Path.GetFullPath(HistoryFolder & "\Default.hst") Then
            IO.File.Copy(OpenFileDialog1.FileName, HistoryFolder & "\Default.hst", True)
        End If
        FrmHistoryDB.Show()
        FrmHistoryDB.BringToFront()
    End Sub

    Private Sub mnuItemAskToLoadLastShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItemAskToLoadLastShow.Click
        SetStartupShowOption(0)
    End Sub

    Private Sub mnuItemAlwaysLoadLastShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItemAlwaysLoadLastShow.Click
        SetStartupShowOption(1)
    End Sub

    Private Sub mnuItemAlwaysStartNewShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItemAlwaysStartNewShow.Click
        SetStartupShowOption(2)
    End Sub

    ''' <summary>
    ''' Sets and saves what the start-up does with the last show: 0 ask, 1 load it, 2 new show.
    ''' </summary>
    Private Sub SetStartupShowOption(ByVal Mode As Integer)
        Config.StartupShowOption = Mode
        ShowStartupShowOption()
        SaveConfigXMLData()
    End Sub

    Private Sub ShowStartupShowOption()
        mnuItemAskToLoadLastShow.Checked = Config.StartupShowOption = 0
        mnuItemAlwaysLoadLastShow.Checked = Config.StartupShowOption = 1
        mnuItemAlwaysStartNewShow.Checked = Config.StartupShowOption = 2
    End Sub

#End Region

#Region "Singer database and history buttons"

    Private Sub cmdUserDB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUserDB.Click
        FrmUserDB.Show()
        FrmUserDB.BringToFront()
    End Sub

    Private Sub cmdHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHistory.Click
        FrmHistoryDB.Show()
        FrmHistoryDB.BringToFront()
    End Sub

    Private Sub Close1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Close1.Click
        Close_me()
    End Sub

    Private Sub Min1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Min1.Click
        WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The skin's button images: ButtonImageList holds blank (0), Active (1) and MouseOver (2),
    ''' ButtonImageListLarge Inactive (0), MouseOver (1) and Active (2). A skin that loads fewer
    ''' leaves the button as it is.
    ''' </summary>
    Private Sub SetButtonImage(ByVal Button As Button, ByVal Images As ImageList, ByVal Index As Integer)
        If Images.Images.Count > Index Then Button.BackgroundImage = Images.Images(Index)
    End Sub

    ''' <summary>
    ''' The small top-bar buttons: pressed (1), hovered and released (2), left (0), with their tooltip.
    ''' </summary>
    Private Sub TopButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdConfig.MouseDown, CmdMax.MouseDown, cmdUserDB.MouseDown, cmdHistory.MouseDown
        SetButtonImage(CType(sender, Button), ButtonImageList, 1)
    End Sub

    Private Sub TopButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConfig.MouseHover, CmdMax.MouseHover, cmdUserDB.MouseHover, cmdHistory.MouseHover
        SetButtonImage(CType(sender, Button), ButtonImageList, 2)
        Select Case True
            Case sender Is cmdConfig : ToolTip1.SetToolTip(cmdConfig, "Menu")
            Case sender Is CmdMax : ToolTip1.SetToolTip(CmdMax, If(WindowState = FormWindowState.Maximized, "Restore", UI_Messages.Max))
            Case sender Is cmdUserDB : ToolTip1.SetToolTip(cmdUserDB, "Singer Database")
            Case sender Is cmdHistory : ToolTip1.SetToolTip(cmdHistory, "History")
        End Select
    End Sub

    Private Sub TopButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConfig.MouseLeave, CmdMax.MouseLeave, cmdUserDB.MouseLeave, cmdHistory.MouseLeave
        SetButtonImage(CType(sender, Button), ButtonImageList, 0)
    End Sub

    Private Sub TopButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdConfig.MouseUp, CmdMax.MouseUp, cmdUserDB.MouseUp, cmdHistory.MouseUp
        SetButtonImage(CType(sender, Button), ButtonImageList, 2)
    End Sub

    Private Sub CmdLoadNextSinger_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CmdLoadNextSinger.MouseDown
        SetButtonImage(CmdLoadNextSinger, ButtonImageListLarge, 2)
    End Sub

    Private Sub CmdLoadNextSinger_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdLoadNextSinger.MouseHover
        SetButtonImage(CmdLoadNextSinger, ButtonImageListLarge, 1)
        ToolTip1.SetToolTip(CmdLoadNextSinger, UI_Messages.LoadNextSinger)
    End Sub

    Private Sub CmdLoadNextSinger_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdLoadNextSinger.MouseLeave
        SetButtonImage(CmdLoadNextSinger, ButtonImageListLarge, 0)
    End Sub

    Private Sub CmdLoadNextSinger_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CmdLoadNextSinger.MouseUp
        SetButtonImage(CmdLoadNextSinger, ButtonImageListLarge, 1)
    End Sub

#End Region

#Region "Rotation events"

    ''' <summary>
    ''' Raised by DoSaveDb when its save has ended.
    ''' </summary>
    Private Sub oRotation_SaveRorationDbDone(ByVal Complete As Boolean) Handles oRotation.SaveRorationDbDone
        If Complete Then
            LogFile(">Rotation saved")
        Else
            LogFile(">Error, rotation not saved")
        End If
    End Sub

    ''' <summary>
    ''' Raised from every Catch of the rotation.
    ''' </summary>
    Private Sub oRotation_SendError(ByVal Message As String) Handles oRotation.SendError
        LogFile(">Rotation error, " & Message)
        LogConsole(">Rotation error, " & Message)
    End Sub

#End Region

End Class
