' Drives the singer-data window: a grid of the current singer's songs (column 0 is the in-rotation
' check, column 3 the title text, column 8 the file path) beside a list of singers. Clicks on the
' grid toggle the check, write the change to the rotation object `oRotation`, and raise
' `FrmMain`'s `DoUpdateRotationList` and `DoUpdateSingers` flags so the main form refreshes on its
' own schedule. `Timer1` does deferred work posted through shared fields:
' `Rotation.Rotation_UpdateSinger`, `UpdateSingers`, `SelectSinger` and the `SetTrackOrderTimeout`
' countdown. Singer-detail text edits set `bUpdateSinger` only while `LoadingSingerData` is off.
' `ResizeMe` lays the controls out from the client size and stores the window geometry in `Cords`,
' and a context-menu item prints a text report of one singer.
Partial Public Class FrmUserDB
    Inherits System.Windows.Forms.Form


#Region " Song Playlist Events / Subs "

    ''' <summary>
    ''' Drops are only accepted while `cmdDel` is enabled. Drags from the singer, search or case
    ''' lists become copies, a drag from the BGM list is refused, and any other source leaves the
    ''' effect unchanged.
    ''' </summary>
    Private Sub SongList_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SongList.DragOver
        If cmdDel.Enabled Then
            If FrmMain.SingerListDragStart Or FrmMain.SearchListDragStart Or FrmMain.CaseListDragStart Then
                e.Effect = DragDropEffects.Copy
            ElseIf FrmMain.BGMListStartDrag = True Then
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' A left click first starts a drag of the row under the pointer. The WinForms `DoDragDrop`
    ''' call returns only when that drag ends, so the checkbox handling below runs after the mouse
    ''' is released.
    ''' </summary>
    Private Sub SongList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SongList.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Dim ht As DataGridView.HitTestInfo = SongList.HitTest(e.X, e.Y)
                If ht.RowIndex >= 0 Then
                    Dim row As DataGridViewRow = SongList.Rows(ht.RowIndex)
                    If Not row Is Nothing Then SongList.DoDragDrop(row, DragDropEffects.Copy)
                End If
                If ht.RowIndex >= 0 Then
                    ' Buttons are enabled for every row except one whose title column holds the
                    ' skip-singer message. A row whose title cell has no value throws here and is
                    ' caught by the empty `Catch` below.
                    If SongList.Item(3, ht.RowIndex).Value.ToString <> UI_Messages.SkipSingerMessage Then EnableButtons()
                    ' Only a click in the check column changes the rotation state; clicks
                    ' elsewhere just select and drag.
                    If ht.ColumnIndex = 0 And ht.RowIndex >= 0 Then

                        If SongList.Rows(ht.RowIndex).Cells(0).Value = False Then
                            SongList.Rows(ht.RowIndex).Cells(0).Value = True
                        Else
                            SongList.Rows(ht.RowIndex).Cells(0).Value = False
                        End If

                        ' `EndEdit` commits the toggled cell, so the value read back on the next
                        ' line is the new state rather than the pre-click one.
                        SongList.EndEdit()
                        ' The rotation entry is keyed by the displayed singer and the file path in
                        ' column 8, and the title from column 3 is passed along with the new flag.
                        oRotation.SetSongInRotation(LastSinger, CStr(SongList.Item(8, ht.RowIndex).Value), CBool(SongList.Rows(ht.RowIndex).Cells(0).Value), CStr(SongList.Rows(ht.RowIndex).Cells(3).Value))

                        ' In set-track-order mode each toggle also moves the row. Every toggle
                        ' resets the countdown to 600 timer ticks, and `Timer1_Tick` turns the
                        ' mode off when it reaches zero.
                        If SetTrackOrder = True Then
                            SetTrackOrderTimeout = 600
                            Dim NewSongIndex As Integer = 0
                            ' Later matches overwrite earlier ones, so the target comes from the
                            ' last checked row other than the clicked one. Example: rows 1 and 2
                            ' are checked and row 4 is clicked on, so the target is 2 + 1 = 3. If
                            ' row 4 is clicked off instead, the target is 2. With no other checked
                            ' row the target stays 0.
                            For Each Row As DataGridViewRow In SongList.Rows
                                If Row.Cells(0).Value = True Then
                                    If Row.Index <> ht.RowIndex Then
                                        If SongList.Rows(ht.RowIndex).Cells(0).Value = True Then
                                            NewSongIndex = Row.Index + 1
                                        Else
                                            NewSongIndex = Row.Index
                                        End If
                                    End If
                                End If
                            Next

                            Dim MoveRow As DataGridViewRow = SongList.Rows(ht.RowIndex)
                            ' The row at index 0 is never moved.
                            If MoveRow.Index > 0 Then
                                ' The row is removed and reinserted as the same object, so its
                                ' cells and values travel with it. `ReIndexSongs` then runs
                                ' against the new row order.
                                SongList.Rows.Remove(MoveRow)
                                Application.DoEvents()
                                SongList.Rows.Insert(NewSongIndex, MoveRow)
                                SongList.EndEdit()
                                Application.DoEvents()
                                ReIndexSongs()
                            End If
                        End If

                        FrmMain.DoUpdateRotationList = True
                        FrmMain.DoUpdateSingers = True

                        ' The track-count label is reread from the rotation, not counted from the
                        ' grid.
                        lblSingerTracks.Text = oRotation.GetSingersTrackCount(LastSinger).ToString.Trim
                    End If
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                Dim ht As DataGridView.HitTestInfo = SongList.HitTest(e.X, e.Y)
                ' A right click opens the in-rotation menu at the pointer, but only when the grid
                ' has rows.
                If SongList.RowCount > 0 Then
                    cmsInRotation.Show(DirectCast(sender, Control), e.Location)
                End If
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' This is the public path other forms use to change one song's rotation state. It returns
    ''' False only when an exception is thrown, and True otherwise, even if no grid row matched.
    ''' </summary>
    Public Function SetSongInRotation(ByVal Singer As String, ByVal FilePath As String, ByVal InRotation As Boolean, Optional ByVal Track As String = "") As Boolean
        Dim Ret As Integer = -1
        Try

            ' The grid is touched only when the named singer is the one on display. The match is
            ' the first row whose path in column 8 equals `FilePath`, ignoring case.
            If Singer = LastSinger Then
                For Each Row As DataGridViewRow In SongList.Rows
                    If Row.Cells(8).Value.ToString.ToLower = FilePath.ToLower Then
                        Ret = Row.Index
                        Exit For
                    End If
                Next
                If Not Ret < 0 Then
                    ' The cell is written only when it differs, which avoids a needless change on
                    ' a row that already shows the state.
                    If SongList.Rows(Ret).Cells(0).Value <> InRotation Then SongList.Rows(Ret).Cells(0).Value = InRotation
                    SongList.EndEdit()
                End If
            End If

            ' An entry with an empty path whose track text contains the skip-singer message
            ' (`InStr` gives a nonzero position, which counts as true) takes the whole singer out
            ' of rotation and reloads the main list. Every other case updates a single song.
            If FilePath = "" And InStr(Track, UI_Messages.SkipSingerMessage, CompareMethod.Text) And InRotation = False Then
                oRotation.SetSingerInRotation(Singer, False)
                Application.DoEvents()
                FrmMain.LoadSingersIntoRotation()
            Else
                oRotation.SetSongInRotation(Singer, FilePath, InRotation, Track)
            End If

            FrmMain.DoUpdateRotationList = True
            FrmMain.DoUpdateSingers = True
            ' The label is refreshed only for the singer on display, matching the grid update
            ' above.
            If Singer = LastSinger Then lblSingerTracks.Text = oRotation.GetSingersTrackCount(LastSinger).ToString.Trim

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub SongList_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SongList.MouseEnter
    End Sub

    Private Sub SongList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SongList.MouseUp

    End Sub

    ''' <summary>
    ''' Colours the title cell by file type from column 8, first match wins: a zip or CDG path is
    ''' white, the literal "user's cdg" is pink, a video is orange, a .cbk path is blue, and
    ''' anything else is yellow. Only the row at `e.RowIndex` is styled. Any exception, such as an
    ''' empty path cell, leaves the default colour.
    ''' </summary>
    Private Sub SongList_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles SongList.RowsAdded
        Try
            Dim FilePath As String = SongList.Item(8, e.RowIndex).Value.ToString
            If InStr(FilePath.ToLower, ".zip") Or CheckIfCDG(FilePath) Then
                SongList.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.White
            ElseIf FilePath.ToLower = "user's cdg" Then
                SongList.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Pink
            ElseIf IsVideo(FilePath.ToLower) <> "" Then
                SongList.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.DarkOrange
            ElseIf InStr(FilePath.ToLower, ".cbk") Then
                SongList.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.FromArgb(3, 111, 193)
            Else
                SongList.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Yellow
            End If
        Catch
        End Try
    End Sub

#End Region 'Song Playlist Events / Subs

#Region " Singer List Box Events / Subs "


    Private Sub LblTimesUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblTimesUp.Click

    End Sub

    ''' <summary>
    ''' A double-click resets the times-up count to 0 and marks the singer as changed, unless singer
    ''' data is being loaded.
    ''' </summary>
    Private Sub LblTimesUp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblTimesUp.DoubleClick
        LblTimesUp.Text = "0"
        If Not LoadingSingerData Then bUpdateSinger = True
    End Sub

    ''' <summary>
    ''' Pressing turns the label blue, hovering turns it red, and leaving or releasing clears it.
    ''' </summary>
    Private Sub LblTimesUp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblTimesUp.MouseDown
        LblTimesUp.BackColor = Color.Blue
    End Sub

    Private Sub LblTimesUp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblTimesUp.MouseHover
        LblTimesUp.BackColor = Color.Red
    End Sub

    Private Sub LblTimesUp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblTimesUp.MouseLeave
        LblTimesUp.BackColor = Color.Transparent
    End Sub

    Private Sub LblTimesUp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblTimesUp.MouseUp
        LblTimesUp.BackColor = Color.Transparent
    End Sub

    Private Sub lblMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Because this handles `Click` and not `CheckedChanged`, setting `Checked` from code writes
    ''' nothing. On a click the checkbox has already toggled, so `Checked` holds the new break
    ''' state.
    ''' </summary>
    Private Sub chkBreak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBreak.Click
        oRotation = New Rotation._Rotation
        oRotation.SetSingerOnBreak(SingerLst.Text, chkBreak.Checked)
        FrmMain.DoUpdateRotationList = True
        FrmMain.DoUpdateSingers = True
    End Sub

    ''' <summary>
    ''' Runs the work other handlers and forms post through shared fields, so it happens outside the
    ''' event that requested it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Singer As String = ""

        oRotation = New Rotation._Rotation

        Try
            ' The shared request is read and cleared at once, so each request is handled on one
            ' tick only. It is also cleared if reading it throws.
            Singer = Rotation.Rotation_UpdateSinger
            Rotation.Rotation_UpdateSinger = ""
        Catch ex As Exception
            Rotation.Rotation_UpdateSinger = ""
        End Try

        ' `And` binds tighter than `Or`. The data reloads for any named singer in performer mode,
        ' or otherwise only when the named singer is the one on display.
        If Config.PerformerMode And Singer <> "" Or Singer <> "" And Singer = LastSinger Then
            LoadSingerData(Singer)
            Rotation.Rotation_UpdateSinger = ""
            Singer = ""
        End If

        If UpdateSingers = True Then
            UpdateSingers = False
            UpdateSingersLst()
        End If

        If Not SelectSinger = "" Then
            SingerLst.Text = SelectSinger
            SelectSinger = ""
        End If

        ' Counts down the set-track-order window started in `SongList_MouseDown`. At zero the mode
        ' ends and the menu item's colours and the window title are restored.
        If SetTrackOrderTimeout > 0 Then
            SetTrackOrderTimeout -= 1
            If SetTrackOrderTimeout = 0 Then
                SetTrackOrder = False
                mnuSetTrackOrder.ForeColor = mnuCheckAll.ForeColor
                mnuSetTrackOrder.BackColor = Color.FromArgb(40, 40, 40)
                Text = "Singer Data"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list rows are sized to the grid's header height.
    ''' </summary>
    Private Sub UpdateSingersLst()
        SingerLst.ItemHeight = SongList.ColumnHeadersHeight
        SingerLst.Items.Clear()


        ' Performer mode shows only "Solo Artist" and skips the rotation entirely.
        If Config.PerformerMode Then
            SingerLst.Items.Add("Solo Artist")
            Return
        End If

        oRotation = New Rotation._Rotation()
        Dim i As Integer = 0

        i = i + 1

        If i > 5 Then
            Application.DoEvents()
            i = 0
        End If

        Dim vSingers() As String = oRotation.GetSingers()
        For Each sing As String In vSingers

            ' Blank names and any stored "Solo Artist" entry are left out of the normal list.
            If sing <> "" And sing <> "Solo Artist" Then
                SingerLst.Items.Add(sing)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Settings are reapplied every time the window is shown. The font is Arial at the configured
    ''' size times `FontCorrection`, bold when configured.
    ''' </summary>
    Private Sub FrmUserDB_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged


        If Me.Visible Then
            If Config.FontBold Then
                Dim CurFont As New Font("Arial", Config.FontSize * FontCorrection, FontStyle.Bold)
                SongList.Font = CurFont
                SingerLst.Font = CurFont
            Else
                Dim CurFont As New Font("Arial", Config.FontSize * FontCorrection, FontStyle.Regular)
                SongList.Font = CurFont
                SingerLst.Font = CurFont
            End If

            ' Performer mode disables the editing controls and the position and times-up labels.
            ' The other branch re-enables only the labels.
            If Config.PerformerMode = True Then
                cmdNew.Enabled = False

                mnuDeleteFromShow.Enabled = False
                mnuDeleteSingerFromShow.Enabled = False

                CmdEdit.Enabled = False
                cmdEditSong.Enabled = False
                chkBreak.Enabled = False
                cbxInRotation.Enabled = False

                Label1.Enabled = False
                lblPosition.Enabled = False
                Label8.Enabled = False
                LblTimesUp.Enabled = False
                Label7.Enabled = False
            Else
                Label1.Enabled = True
                lblPosition.Enabled = True
                Label8.Enabled = True
                LblTimesUp.Enabled = True
                Label7.Enabled = True
            End If

            ' The list is rebuilt before `LastSinger` is reselected, so the name can be found, and
            ' the layout is refreshed last.
            UpdateSingersLst()
            SingerLst.Text = LastSinger
            ResizeMe()
        End If
    End Sub

    ''' <summary>
    ''' Checked shows white and unchecked shows orange; the same colouring is used for the
    ''' in-rotation box below.
    ''' </summary>
    Private Sub chkBreak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBreak.CheckedChanged
        If chkBreak.Checked Then
            chkBreak.ForeColor = Color.White
        Else
            chkBreak.ForeColor = Color.DarkOrange
        End If
    End Sub

    Private Sub cbxInRotation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxInRotation.CheckedChanged
        If cbxInRotation.Checked Then
            cbxInRotation.ForeColor = Color.White
        Else
            cbxInRotation.ForeColor = Color.DarkOrange
        End If
    End Sub

    ''' <summary>
    ''' As with `chkBreak`, this runs only on a user click, with `Checked` already holding the new
    ''' state.
    ''' </summary>
    Private Sub cbxInRotation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxInRotation.Click
        oRotation = New Rotation._Rotation

        ' When the config asks for it, a singer being added is given the next free position before
        ' the in-rotation flag is set, so they join at the end.
        If Config.Rotation_AlwaysPutSingersInRotationAtEnd Then
            If cbxInRotation.Checked Then
                'set singers possision to the next avalible
                oRotation.SetSingerPossition(SingerLst.Text, oRotation.GetNextSingerPossition())
            End If
        End If

        oRotation.SetSingerInRotation(SingerLst.Text, cbxInRotation.Checked)
        lblSingerTracks.Text = oRotation.GetSingersTrackCount(LastSinger).ToString.Trim
        ' The main rotation list is reloaded, and it is reindexed only when a singer was added.
        FrmMain.LoadSingersIntoRotation()
        If cbxInRotation.Checked Then FrmMain.ReindexRotationDataTable()
        FrmMain.DoUpdateRotationList = True
        SingerLst.Refresh()
        FrmMain.DoUpdateSingers = True
    End Sub

    ''' <summary>
    ''' These handlers mark the singer as changed. `LoadingSingerData` keeps fields that are filled
    ''' from code from counting as edits.
    ''' </summary>
    Private Sub txtFirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        If Not LoadingSingerData Then bUpdateSinger = True
    End Sub

    Private Sub txtLastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        If Not LoadingSingerData Then bUpdateSinger = True
    End Sub

    Private Sub txtPhoneNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhoneNo.TextChanged
        If Not LoadingSingerData Then bUpdateSinger = True
    End Sub

    Private Sub txtVenue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVenue.TextChanged
        If Not LoadingSingerData Then bUpdateSinger = True
    End Sub

    Private Sub txtComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        If Not LoadingSingerData Then bUpdateSinger = True
    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        If Not LoadingSingerData Then bUpdateSinger = True
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' `EditSinger` is True only while the rename dialog is open, and names are limited to 20
    ''' characters. An empty result or a cancel changes nothing.
    ''' </summary>
    Private Sub CmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdEdit.Click
        If SingerLst.Items.Count > 0 Then
            EditSinger = True
            frmSingerEdit.Result = SingerLst.Text
            frmSingerEdit.Text = "Edit Singer"
            frmSingerEdit.Width = 180
            frmSingerEdit.TxtSinger.MaxLength = 20
            If frmSingerEdit.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If frmSingerEdit.Result <> "" Then
                    ' The rename is applied before the list is updated, so `SingerLst.Text` still
                    ' holds the old name when the main form's row is found.
                    oRotation.RenameSinger(SingerLst.Text, frmSingerEdit.Result)
                    Dim SingNo As Integer = FrmMain.FindSingerInRotation(SingerLst.Text)
                    If SingNo <> -1 Then
                        FrmMain.SingerList.Item(0, SingNo).Value = frmSingerEdit.Result
                    End If
                    LastSinger = frmSingerEdit.Result
                    ' The list item, selected text and `LastSinger` all take the new name, so
                    ' later lookups keyed by name match.
                    SingerLst.Items(SingerLst.SelectedIndex) = frmSingerEdit.Result
                    SingerLst.Text = frmSingerEdit.Result
                    Application.DoEvents()
                    FrmMain.UpdateSingers()
                End If
            End If
            EditSinger = False
        End If
    End Sub

    ''' <summary>
    ''' Edits the title text (column 3) of the current row, up to 125 characters. The file path is
    ''' captured before the dialog opens.
    ''' </summary>
    Private Sub cmdEditSong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditSong.Click
        oRotation = New Rotation._Rotation

        If SongList.RowCount > 0 Then
            Dim FilePath As String = SongList.Item(8, SongList.CurrentRow.Index).Value

            frmSingerEdit.Result = CStr(SongList.Item(3, SongList.CurrentRow.Index).Value)
            frmSingerEdit.Text = "Edit Song"
            frmSingerEdit.Width = 380
            frmSingerEdit.TxtSinger.MaxLength = 125
            If frmSingerEdit.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If frmSingerEdit.Result <> "" Then
                    Dim oldresult As String = CStr(SongList.Item(3, SongList.CurrentRow.Index).Value)
                    SongList.Item(3, SongList.CurrentRow.Index).Value = frmSingerEdit.Result
                    ' The old title is passed with the new one, and the entry is identified by the
                    ' singer shown in the list and the file path.
                    oRotation.EditSongText(SingerLst.Text, FilePath, frmSingerEdit.Result, oldresult)
                    FrmMain.DoUpdateRotationList = True
                    Application.DoEvents()
                    FrmMain.DoUpdateSingers = True
                End If
            End If

        End If
    End Sub

#End Region 'Singer List Box Events

#Region " Main Form resize Event/Sub "

    Private Sub FrmUserDB_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ResizeMe()
    End Sub

    ''' <summary>
    ''' Every offset is fixed from the client size. The buttons share `CmdOK`'s top, 35 pixels above
    ''' the bottom edge.
    ''' </summary>
    Private Sub ResizeMe()
        txtComment.Width = ClientSize.Width - 481
        txtEmail.Width = ClientSize.Width - 531
        SongList.Width = ClientSize.Width - 190
        CmdOK.Left = ClientSize.Width - 72
        Label7.Left = ClientSize.Width - 85
        LblTimesUp.Left = Label7.Left - 40

        CmdOK.Top = ClientSize.Height - 35
        cmdNew.Top = CmdOK.Top
        cmdRemove.Top = CmdOK.Top
        CmdEdit.Top = CmdOK.Top
        cbxInRotation.Top = CmdOK.Top
        chkBreak.Top = CmdOK.Top
        cmdClear.Top = CmdOK.Top
        cmdEditSong.Top = CmdOK.Top
        cmdDel.Top = CmdOK.Top
        cmdLoad.Top = CmdOK.Top
        cmdKeyDn.Top = CmdOK.Top
        cmdKeyUp.Top = CmdOK.Top

        SongList.Height = ClientSize.Height - 199
        SingerLst.Height = ClientSize.Height - 88

        ' The outer window geometry is saved to `Cords`. A size below 858 by 467 is replaced by
        ' 858 by 467 at position 40, 40.
        Cords.SD_Width = Width
        Cords.SD_Height = Height
        Cords.SD_Left = Left
        Cords.SD_Top = Top

        If Cords.SD_Width < 858 Or Cords.SD_Height < 467 Then
            Cords.SD_Width = 858
            Cords.SD_Height = 467
            Cords.SD_Left = 40
            Cords.SD_Top = 40
        End If


        ' The main form picks up the resize through this flag instead of a direct call.
        FrmMain.DoResize = True

    End Sub

#End Region 'Main Form resize Event/Sub

#Region " Song List Menu Strip Events / Subs "


    Private Sub cmdNew_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdNew.MouseDown
    End Sub

    ''' <summary>
    ''' Values 0 to 8 of `Config.MenuColour` pick the print item's colour, and any other value falls
    ''' back to orange. The other singer items then copy that colour.
    ''' </summary>
    Private Sub SingerMenuStrip_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsSingerMenu.Opening
        Select Case Config.MenuColour
            Case 0
                mnuPrintSingerData.ForeColor = Color.DarkOrange
            Case 1
                mnuPrintSingerData.ForeColor = Color.Purple
            Case 2
                mnuPrintSingerData.ForeColor = Color.Pink
            Case 3
                mnuPrintSingerData.ForeColor = Color.Red
            Case 4
                mnuPrintSingerData.ForeColor = Color.Blue
            Case 5
                mnuPrintSingerData.ForeColor = Color.Yellow
            Case 6
                mnuPrintSingerData.ForeColor = Color.Lime
            Case 7
                mnuPrintSingerData.ForeColor = Color.Cyan
            Case 8
                mnuPrintSingerData.ForeColor = Color.FromArgb(3, 110, 194)
            Case Else
                mnuPrintSingerData.ForeColor = Color.DarkOrange
        End Select

        mnuSaveSingerDataAsTextFile.ForeColor = mnuPrintSingerData.ForeColor
        mnuSaveSinger.ForeColor = mnuPrintSingerData.ForeColor
        mnuBanSinger.ForeColor = mnuPrintSingerData.ForeColor
        mnuUnbanSinger.ForeColor = mnuPrintSingerData.ForeColor
        mnuDeleteSingerFromShow.ForeColor = mnuPrintSingerData.ForeColor

        ' Performer mode hides ban, unban and save, and leaves the visibility of the print items
        ' unchanged.
        If Config.PerformerMode Then
            mnuBanSinger.Visible = False
            mnuUnbanSinger.Visible = False
            mnuSaveSinger.Visible = False
        Else

            ' Ban and unban appear only with remote access on, and only the one that fits the
            ' singer's current banned state.
            If Config.RemoteEnabled Then
                If frmServer.IsSingerBanned(SingerLst.Text) Then
                    mnuBanSinger.Visible = False
                    mnuUnbanSinger.Visible = True
                Else
                    mnuBanSinger.Visible = True
                    mnuUnbanSinger.Visible = False
                End If
            Else
                mnuBanSinger.Visible = False
                mnuUnbanSinger.Visible = False
            End If

            ' Save and print items appear only when the list holds at least one singer.
            If SingerLst.Items.Count > 0 Then
                mnuSaveSinger.Visible = True
                mnuPrintSingerData.Visible = True
                mnuSaveSingerDataAsTextFile.Visible = True
            Else
                mnuSaveSinger.Visible = False
                mnuPrintSingerData.Visible = False
                mnuSaveSingerDataAsTextFile.Visible = False
            End If
        End If

    End Sub
#End Region 'Song List Menu Strip Events

#Region " Print Data / Script Import / Save As Text File "

    ''' <summary>
    ''' Builds a plain-text report for the right-clicked singer from tab-separated track records,
    ''' then prints it.
    ''' </summary>
    Private Sub mnuPrintSingerData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintSingerData.Click
        Dim Ret() As String
        Dim SaveText As String = ""
        oRotation = New Rotation._Rotation

        ' Performer mode prints even when the singer is not found in the rotation.
        If oRotation.SingerExists(R_Click_SelectedSinger) Or Config.PerformerMode Then

            Dim sb As New System.Text.StringBuilder
            Dim vList() As String = oRotation.GetAllTrack(R_Click_SelectedSinger)
            Dim SingerName As String = ""
            ' The first pass writes the header from the record tagged "Singer Name Tag": fields 6
            ' and 7 are the names, 2 the venue, 8 the phone, 9 the email, 4 the times up and 10
            ' the comment.
            For Each Entry As String In vList
                If Entry <> "" Then
                    Ret = Entry.Split(vbTab)
                    If Ret(1).Trim = "Singer Name Tag" Then
                        SingerName = Ret(2).Trim
                        Dim CountonPg As Integer = 0
                        Dim My7 As String = Ret(4).Trim : If IsNumeric(My7) Then CountonPg = CInt(My7)

                        sb.Append("Singer Alias: " + R_Click_SelectedSinger + Environment.NewLine)
                        sb.Append("First Name: " + Ret(6).Trim + Environment.NewLine)
                        sb.Append("Last Name: " + Ret(7).Trim + Environment.NewLine)
                        sb.Append("Venue: " + Ret(2).Trim + Environment.NewLine)
                        sb.Append("Phone: " + Ret(8).Trim + Environment.NewLine)
                        sb.Append("Email: " + Ret(9).Trim + Environment.NewLine)
                        sb.Append("Times Up: " + Ret(4).Trim + Environment.NewLine)
                        sb.Append("Comment: " + Ret(10).Trim + Environment.NewLine)

                        sb.Append(Environment.NewLine)
                        sb.Append("Songs....... " + Environment.NewLine)
                    End If
                End If
                Application.DoEvents()
            Next

            ' The second pass writes every other record as a song: field 1 is the title, 3 the
            ' key, 10 the last-sung value and 6 the disc ID.
            For Each Entry As String In vList
                If Entry <> "" Then
                    Ret = Entry.Split(vbTab)
                    If Ret(1).Trim <> "Singer Name Tag" Then
                        ' The key is formatted to two decimals, so "2" prints as "2.00".
                        Dim myKey As String = Format$(CSng(Ret(3)), "0.00")

                        sb.Append("Song: " + Ret(1).Trim + Environment.NewLine)
                        ' "Never" is padded to 17 characters and any other last-sung value to 11,
                        ' before the disc ID.
                        If Ret(10).Trim = "Never" Then
                            sb.Append("Key: " + myKey.Trim + "    Last Sung: " + String.Format("{0,-17}", Ret(10).Trim) + "     DiskID: " + Ret(6).Trim + Environment.NewLine)
                        Else
                            sb.Append("Key: " + myKey.Trim + "    Last Sung: " + String.Format("{0,-11}", Ret(10).Trim) + "     DiskID: " + Ret(6).Trim + Environment.NewLine)
                        End If
                        sb.Append(Environment.NewLine)
                    End If
                End If

                Application.DoEvents()
            Next

            ' The report is printed only if the print dialog is confirmed, in 10-point Courier on
            ' the chosen printer, and the print object is disposed afterwards.
            If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim a As String = PrintDialog1.PrinterSettings.PrinterName.ToString()
                Dim pd As New PCPrint
                pd.PrinterSettings.PrinterName = a
                pd.PrinterFont = New Font("Courier", 10)
                pd.TextToPrint = sb.ToString
                pd.Print()
                pd.Dispose()
            End If
        End If
    End Sub


#End Region


End Class
