' Shows one singer's song list in a grid and lets the user reorder, re-key, delete, clear or load
' songs, copying each change into a Rotation._Rotation instance. Each handler creates a fresh
' instance in the shared oRotation field and keys its calls on LastSinger. The grid's column 8
' value is sent as the track to rotation calls and to FrmMain.LoadPlayer1, column 4 holds the key
' offset, column 3 is compared with the skip message and column 2 holds the order index. A cell
' click enables the buttons, and delete, clear and load disable them again. Changes set
' FrmMain.DoUpdateRotationList so the main form refreshes its rotation view.
Partial Public Class FrmUserDB
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    Private Sub FrmUserDB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SingerLst.Text <> "" Then
        End If
    End Sub

    Private Sub FrmHistoryDB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        'Declare color gradient to form background
        Dim MyRect As New Rectangle(0, 0, Me.Width, Me.Height)

        ' Vertical mode fades from black at the top edge to the form's BackColor at the bottom,
        ' across the whole client rectangle.
        Dim MyBrush As Brush = New Drawing2D.LinearGradientBrush( _
          MyRect, _
          Color.Black, _
          Me.BackColor, _
          Drawing2D.LinearGradientMode.Vertical)

        e.Graphics.FillRectangle(MyBrush, MyRect)
        ' The brush holds GDI resources, so it is disposed on every paint rather than left for
        ' collection.
        MyBrush.Dispose()
    End Sub
#End Region

#Region "SongList Events"
    Private Sub SongList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SongList.CellContentClick
        Try
            If e.RowIndex >= 0 Then
                oRotation = New Rotation._Rotation

                If e.ColumnIndex = 0 Then
                    ' Commits the pending checkbox edit so Cells(0).Value already holds the new
                    ' checked state when it is read on the next line.
                    SongList.EndEdit()
                    oRotation.SetSongInRotation(LastSinger, CStr(SongList.Item(8, e.RowIndex).Value), CBool(SongList.Rows(e.RowIndex).Cells(0).Value), "")
                End If
                'Only enable button if SKIP not selected, but don't disable, if nothing is selected
                'disable is called whenever row is deleted.
                If SongList.Item(3, e.RowIndex).Value.ToString <> ModData.UI_Messages.SkipSingerMessage Then
                    EnableButtons()
                End If
            End If
        Catch ex As Exception
            ' Errors from a click are only written to the log, so the grid keeps whatever state it
            ' reached before the failure.
            FrmMain.LogFile(ex.ToString)
        End Try
    End Sub
    Private Sub SongList_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SongList.CellValueChanged
    End Sub
    Private Sub SongList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SongList.Click
    End Sub
#End Region

#Region "Buttons"
    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        SetTrackOrder = False
        ' The form is hidden, not closed, so its grid and fields keep their state for the next
        ' time it is shown.
        Me.Hide()
        FrmMain.BringToFront()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        oRotation = New Rotation._Rotation 'declare new rotation class
        Dim strResult As String = ""
        ' MsgBox returns a MsgBoxResult whose Yes value is 6. It is stored as a string and
        ' converted back for the comparison below.
        strResult = MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Clear Song List?")
        If strResult = 6 Then
            oRotation.RemoveAllSingerData(LastSinger, False)
            SongList.Rows.Clear()
            DisableButtons(True)
            chkBreak.Checked = False
            ' Reloads the singer from the rotation so the emptied grid reflects what the rotation
            ' now holds.
            LoadSingerData(LastSinger)
        End If
    End Sub

    Private Sub cmdKeyDn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeyDn.Click
        Dim KeyIncrement As Single = 0.5
        oRotation = New Rotation._Rotation
        ' Key_Mode "0" gives a step of 0.01, "1" gives 0.25, "2" gives 0.5, and "3" or any other
        ' value gives 1, so the starting 0.5 is always replaced.
        Select Case Config.Key_Mode
            Case "1"
                KeyIncrement = 0.25
            Case "2"
                KeyIncrement = 0.5
            Case "3"
                KeyIncrement = 1
            Case "0"
                KeyIncrement = 0.01
            Case Else
                KeyIncrement = 1
        End Select

        ' The bound is checked before stepping, so with a step of 1 a value of -7.5 becomes -8.50.
        ' The stored value is the formatted string "-8.50".
        If SongList.Item(4, SongList.CurrentRow.Index).Value > -8 Then
            SongList.Item(4, SongList.CurrentRow.Index).Value = Format(SongList.Item(4, SongList.CurrentRow.Index).Value - KeyIncrement, "0.00")
        End If
        ' The key is sent to the rotation even when the bound stopped the change.
        oRotation.SetSongKey(LastSinger, SongList.Item(8, SongList.CurrentRow.Index).Value.ToString, SongList.Item(4, SongList.CurrentRow.Index).Value.ToString)
        FrmMain.DoUpdateRotationList = True
    End Sub

    Private Sub cmdKeyUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeyUp.Click
        Dim KeyIncrement As Single = 0.5
        oRotation = New Rotation._Rotation
        Select Case Config.Key_Mode
            Case "1"
                KeyIncrement = 0.25
            Case "2"
                KeyIncrement = 0.5
            Case "3"
                KeyIncrement = 1
            Case "0"
                KeyIncrement = 0.01
            Case Else
                KeyIncrement = 1
        End Select

        ' Mirror of the key-down check: with a step of 0.25, 7.9 becomes 8.15, and the next click
        ' does nothing because 8.15 is not below 8.
        If SongList.Item(4, SongList.CurrentRow.Index).Value < 8 Then
            SongList.Item(4, SongList.CurrentRow.Index).Value = Format(SongList.Item(4, SongList.CurrentRow.Index).Value + KeyIncrement, "0.00")
        End If
        oRotation.SetSongKey(LastSinger, SongList.Item(8, SongList.CurrentRow.Index).Value.ToString, SongList.Item(4, SongList.CurrentRow.Index).Value.ToString)
        FrmMain.DoUpdateRotationList = True
    End Sub

    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        oRotation = New Rotation._Rotation 'declare new rotation class
        Dim strResult As String = ""
        Dim RowCount As Integer
        strResult = MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Remove Song From List")
        If strResult = 6 Then
            For Each objSel As DataGridViewRow In SongList.SelectedRows
                ' The column 3 value is passed along with the track, so the rotation call receives
                ' both values from the row.
                oRotation.RemoveTrack(LastSinger, SongList.Item(8, objSel.Index).Value.ToString, SongList.Item(3, objSel.Index).Value.ToString)
                SongList.Rows.Remove(objSel)
            Next
            ' The label count comes from the rotation, not from the remaining grid rows.
            RowCount = oRotation.GetSingersTrackCount(LastSinger)
            lblSingerTracks.Text = RowCount.ToString.Trim
            DisableButtons(True)
            DeselectRow()
            ' Renumbering is needed after removal so the order indexes have no gaps.
            ReIndexSongs()
            FrmMain.DoUpdateRotationList = True
        End If
    End Sub

    ''' <summary>
    ''' Numbers the rows 1 to n in grid order, writing each number to column 2 and to the rotation.
    ''' For example, after the middle of three rows is deleted, the remaining two become 1 and 2.
    ''' </summary>
    Private Sub ReIndexSongs()
        oRotation = New Rotation._Rotation
        Dim Count As Integer
        For Each R As DataGridViewRow In SongList.Rows
            Count += 1
            R.Cells(2).Value = Count
            oRotation.SetTrackOrderIndex(LastSinger, SongList.Item(8, R.Index).Value.ToString, Count, SongList.Item(3, R.Index).Value.ToString)

            ' Yields to the message loop every fifth row so long lists do not freeze the form.
            If Count Mod 5 = 0 Then
                Application.DoEvents()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears every selected row. Any exception is swallowed.
    ''' </summary>
    Private Sub DeselectRows()
        Try
            If SongList.RowCount > 0 Then
                For Each objSel As DataGridViewRow In SongList.SelectedRows
                    SongList.Rows(objSel.Index).Selected = False
                Next
            End If
        Catch
        End Try
    End Sub

    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        If SongList.RowCount > 0 Then
            ' iList is set to 7 before the track is loaded into player 1, and the row's key is
            ' then applied as the pitch.
            FrmMain.iList = 7
            FrmMain.LoadPlayer1(SongList.Item(8, SongList.CurrentRow.Index).Value)
            FrmMain.SetPitch(CStr(SongList.Item(4, SongList.CurrentRow.Index).Value))
            DeselectRow()
            DisableButtons(True)
        End If
    End Sub
#End Region

#Region "Button Functions"
    ''' <summary>
    ''' Key controls whether the key up/down buttons are disabled too. Delete, load, edit and clear
    ''' are always disabled.
    ''' </summary>
    Private Sub DisableButtons(ByVal Key As Boolean)
        cmdDel.Enabled = False
        cmdLoad.Enabled = False
        cmdEditSong.Enabled = False
        If Key Then
            cmdKeyDn.Enabled = False
            cmdKeyUp.Enabled = False

        End If
        cmdClear.Enabled = False
    End Sub

    Private Sub EnableButtons()
        ' GetRowCount with None counts every row, so nothing is enabled on an empty grid.
        If Not SongList.Rows.GetRowCount(DataGridViewElementStates.None) = 0 Then
            cmdDel.Enabled = True
            cmdLoad.Enabled = True
            cmdKeyDn.Enabled = True
            cmdKeyUp.Enabled = True
            cmdClear.Enabled = True
            cmdEditSong.Enabled = True

            ' Performer mode turns off the show-editing controls. Otherwise the new, edit, break
            ' and rotation controls are turned back on.
            If Config.PerformerMode Then
                Label1.Enabled = False
                lblPosition.Enabled = False

                Label8.Enabled = False
                LblTimesUp.Enabled = False
                Label7.Enabled = False
                cmdNew.Enabled = False
                mnuDeleteFromShow.Enabled = False
                mnuDeleteSingerFromShow.Enabled = False
                chkBreak.Enabled = False
                cbxInRotation.Enabled = False
                CmdEdit.Enabled = False
            Else
                cmdNew.Enabled = True

                mnuDeleteFromShow.Enabled = True
                mnuDeleteSingerFromShow.Enabled = True
                chkBreak.Enabled = True
                cbxInRotation.Enabled = True
                CmdEdit.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unselects only the current row. Exceptions are swallowed, for example when there is no
    ''' current row.
    ''' </summary>
    Private Sub DeselectRow()
        Try
            If SongList.RowCount > 0 Then
                SongList.Rows(SongList.CurrentRow.Index).Selected = False
            End If
        Catch
        End Try
    End Sub

    Public Sub NewSinger(ByVal strSinger As String)
        Dim strCurrentSinger As String = SingerLst.Text
        oRotation = New Rotation._Rotation()
        If SingerLst.Text <> "" Then
        End If

        ' The existence check uses the name as typed, while the stored and listed name is
        ' proper-cased, so "big band" is added as "Big Band".
        If Not oRotation.SingerExists(strSinger) Then
            ' The current item count is passed as the new singer's position, so the singer goes
            ' after every listed singer.
            oRotation.NewSinger(StrConv(strSinger, VbStrConv.ProperCase), SingerLst.Items.Count, "True")
            SingerLst.Items.Add(StrConv(strSinger, VbStrConv.ProperCase))
            ' Restores the list's previous text so adding a singer does not change which singer is
            ' shown.
            SingerLst.Text = strCurrentSinger
        Else
            MsgBox("Singer '" & strSinger & "' already in rotation, please use another name.", MsgBoxStyle.Exclamation, "Singer exists")
        End If
    End Sub

    Private Sub SingerLst_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SingerLst.DragDrop
    End Sub

    Private Sub SingerLst_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SingerLst.DragOver
    End Sub

#End Region
End Class
