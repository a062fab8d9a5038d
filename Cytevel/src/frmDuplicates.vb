''' <summary>
''' Finds duplicate entries in the main form's list and deletes the ones the user leaves ticked. A
''' scan first numbers every main-list row in column 0, then copies suspect rows into this form's
''' grid: rows whose column 4 equals the next row's after a column 4 sort, and pairs whose title
''' (column 2) and artist (column 1) match. Column 7 of the results is a tick that marks a row for
''' removal, and row selection is kept in step with it. Dedupe uses each ticked row's column 0
''' number to find and remove the matching main-list row, so those numbers must stay unchanged
''' between scan and dedupe.
''' </summary>
Public Class frmDuplicates


    Private Sub frmDuplicates_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkDupeSongs.ForeColor = CmdOK.ForeColor
        chkDupFiles.ForeColor = chkDupeSongs.ForeColor
        cmdDeDupe.Enabled = False
        Panel1.Width = Me.Width
        Panel1.Height = Me.Height
        ' Skin 0 gets a blue selection text colour; any other skin value gets dark orange.
        If ModData.Skin = 0 Then
            CaseList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(2, 32, 254)
        Else
            CaseList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkOrange
        End If
        ' Moves the tick column to the left edge on screen; its index stays 7 in code.
        CaseList.Columns(7).DisplayIndex = 0
    End Sub

    Private Sub frmDuplicates_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim sbrush As Drawing.Brush
        Dim rectArea As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The whole form is filled top to bottom from BackColor to black on every paint, and the
        ' brush is disposed each time.
        sbrush = New Drawing2D.LinearGradientBrush(rectArea, Me.BackColor, Color.Black, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(sbrush, rectArea)
        sbrush.Dispose()
    End Sub

    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Enabled = False
        ' The grid loses 20 pixels while the progress bar shows and gets them back afterwards.
        CaseList.Height = 265
        CaseList.Rows.Clear()
        ProgressBar1.Visible = True
        ' Must run before either check: results and dedupe match rows only through the column 0
        ' numbers it writes.
        IndexCase()
        If chkDupFiles.Checked = True Then
            CheckForDuplicateFiles()
        End If
        If chkDupeSongs.Checked = True Then
            CheckForDuplicateSongs()
            ' Only song matches need this pass, since file matches are added already ticked.
            SelectRepeteRows()
        End If
        UpdateRowSellecton()
        CaseList.Height = 285
        ProgressBar1.Visible = False
        If CaseList.RowCount = 0 Then
            cmdDeDupe.Enabled = False
            MsgBox("No Duplicates Found", , "Scan Complete")
        Else
            cmdDeDupe.Enabled = True
            MsgBox("Duplicates Found, click the 'Dedup' button to remove selected Duplicates", , "Scan Complete")
        End If
        Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' After a title sort of this grid, ticks each later row whose title and artist match an
    ''' earlier one and leaves the other ticks as they are.
    ''' </summary>
    Private Sub SelectRepeteRows()
        Dim intIndex1 As Integer
        Dim intIndex2 As Integer
        CaseList.Sort(CaseList.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
        Application.DoEvents()
        ' Each row is compared with every row below it; in the title-sorted grid the first row of
        ' a group stays unticked and each later match is ticked.
        For intIndex1 = 0 To CaseList.RowCount - 2
            If CaseList.RowCount > 1 Then
                For intIndex2 = intIndex1 + 1 To CaseList.RowCount - 1
                    If CaseList.Item(2, intIndex1).Value.ToString.ToUpper = CaseList.Item(2, intIndex2).Value.ToString.ToUpper And _
                        CaseList.Item(1, intIndex1).Value.ToString.ToUpper = CaseList.Item(1, intIndex2).Value.ToString.ToUpper Then
                        CaseList.Item(7, intIndex2).Value = True
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub UpdateRowSellecton()
        Dim intIndex1 As Integer
        Application.DoEvents()
        For intIndex1 = 0 To CaseList.RowCount - 1
            ' Selection mirrors the tick, so selected rows are exactly the rows dedupe will
            ' remove.
            If CaseList.Item(7, intIndex1).Value = True Then
                CaseList.Rows(intIndex1).Selected = True
            Else
                CaseList.Rows(intIndex1).Selected = False
            End If
        Next
    End Sub

    Private Sub IndexCase()
        Dim intIndex As Integer
        ' The title sort sets which number each row gets; later sorts reorder rows but carry their
        ' numbers with them.
        FrmMain.CaseList.Sort(FrmMain.CaseList.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
        Application.DoEvents()
        ProgressBar1.TextFormat = "Indexing Case"
        For intIndex = 0 To FrmMain.CaseList.RowCount - 1
            If intIndex Mod 100 = 0 Then
                ' Progress updates only every 100 rows, and Math.Max keeps the divisor at least 1
                ' for one-row lists. With 250 rows the update at row 100 shows CInt(100 / 249 *
                ' 100) = 40.
                ProgressBar1.Value = CInt(intIndex / Math.Max(FrmMain.CaseList.RowCount - 1, 1) * 100)
                Application.DoEvents()
                ProgressBar1.TextFormat = "Indexing Case {0} % Done"
            End If
            FrmMain.CaseList.Item(0, intIndex).Value = intIndex
        Next
    End Sub

    Private Sub CheckForDuplicateFiles()
        Dim intIndex1 As Integer
        ' After this sort equal column 4 values sit side by side, so comparing each row only with
        ' the next one finds every repeat, ignoring case.
        FrmMain.CaseList.Sort(FrmMain.CaseList.Columns(4), System.ComponentModel.ListSortDirection.Ascending)
        Application.DoEvents()
        ProgressBar1.TextFormat = "Duplicate File Check"
        For intIndex1 = 0 To FrmMain.CaseList.RowCount - 2
            If intIndex1 Mod 100 = 0 Then
                ProgressBar1.Value = CInt(intIndex1 / Math.Max(FrmMain.CaseList.RowCount - 2, 1) * 100)
                Application.DoEvents()
                ProgressBar1.TextFormat = "Duplicate File Check {0} % Done"
            End If
            If FrmMain.CaseList.Item(4, intIndex1).Value.ToString.ToUpper = FrmMain.CaseList.Item(4, intIndex1 + 1).Value.ToString.ToUpper Then
                ' For three equal rows at 5, 6 and 7: pass 5 adds row 5 unticked and row 6 ticked;
                ' pass 6 finds row 6 already listed, skips it, and adds row 7 ticked, so only the
                ' first copy is kept.
                AddToResults(intIndex1)
                ' The later row is added directly, ticked, without the already-listed check that
                ' AddToResults makes.
                CaseList.Rows.Add(FrmMain.CaseList.Item(0, intIndex1 + 1).Value.ToString, FrmMain.CaseList.Item(1, intIndex1 + 1).Value.ToString, FrmMain.CaseList.Item(2, intIndex1 + 1).Value.ToString, FrmMain.CaseList.Item(3, intIndex1 + 1).Value.ToString, FrmMain.CaseList.Item(4, intIndex1 + 1).Value.ToString, FrmMain.CaseList.Item(5, intIndex1 + 1).Value.ToString, FrmMain.CaseList.Item(6, intIndex1 + 1).Value.ToString, True, FrmMain.CaseList.Item(8, intIndex1 + 1).Value.ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies main-list row Row into the results, unticked, unless a row with its column 0 index
    ''' is there already.
    ''' </summary>
    Private Sub AddToResults(ByVal Row As Integer)
        For Listed As Integer = 0 To CaseList.RowCount - 1
            ' Column 0 numbers are compared as text, so a row already copied by either check is
            ' not copied again by AddToResults.
            If CaseList.Item(0, Listed).Value.ToString = FrmMain.CaseList.Item(0, Row).Value.ToString Then Exit Sub
        Next
        CaseList.Rows.Add(FrmMain.CaseList.Item(0, Row).Value.ToString, FrmMain.CaseList.Item(1, Row).Value.ToString, FrmMain.CaseList.Item(2, Row).Value.ToString, FrmMain.CaseList.Item(3, Row).Value.ToString, FrmMain.CaseList.Item(4, Row).Value.ToString, FrmMain.CaseList.Item(5, Row).Value.ToString, FrmMain.CaseList.Item(6, Row).Value.ToString, False, FrmMain.CaseList.Item(8, Row).Value.ToString)
    End Sub

    Private Sub CheckForDuplicateSongs()
        Dim intIndex1 As Integer
        Dim intIndex2 As Integer
        FrmMain.CaseList.Sort(FrmMain.CaseList.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
        Application.DoEvents()
        ProgressBar1.Max = 100
        ProgressBar1.TextFormat = "Duplicate Song Check {0} % Done"
        Application.DoEvents()
        For intIndex1 = 0 To FrmMain.CaseList.RowCount - 2
            If intIndex1 Mod 100 = 0 Then
                ProgressBar1.Value = CInt(intIndex1 / Math.Max(FrmMain.CaseList.RowCount - 2, 1) * 100)
                ProgressBar1.TextFormat = "Duplicate Song Check {0} % Done"
                Application.DoEvents()
            End If
            For intIndex2 = intIndex1 + 1 To FrmMain.CaseList.RowCount - 1
                ' Compares each row with every later row, not just its neighbour, so work grows
                ' with the square of the row count.
                If FrmMain.CaseList.Item(2, intIndex1).Value.ToString.ToUpper = FrmMain.CaseList.Item(2, intIndex2).Value.ToString.ToUpper And _
                    FrmMain.CaseList.Item(1, intIndex1).Value.ToString.ToUpper = FrmMain.CaseList.Item(1, intIndex2).Value.ToString.ToUpper Then
                    ' Both rows go in unticked; SelectRepeteRows decides which to tick once the
                    ' scan is done.
                    AddToResults(intIndex1)
                    AddToResults(intIndex2)
                End If
            Next
        Next
    End Sub

    Private Sub CaseList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CaseList.CellContentClick
        ' A content click in any column toggles the current row's tick, then selection is
        ' resynced.
        If CaseList.Item(7, CaseList.CurrentRow.Index).Value = True Then
            CaseList.Item(7, CaseList.CurrentRow.Index).Value = False
        Else
            CaseList.Item(7, CaseList.CurrentRow.Index).Value = True
        End If
        UpdateRowSellecton()
    End Sub

    Private Sub CaseList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CaseList.MouseDown
    End Sub

    Private Sub cmdDeDupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeDupe.Click
        Dim intIndex1 As Integer
        Dim intIndex2 As Integer
        Dim intOrgIndex As Integer
        Dim intNewIndex As Integer
        CaseList.Height = 265
        ProgressBar1.Visible = True
        Application.DoEvents()
        For intIndex1 = 0 To CaseList.RowCount - 1
            If intIndex1 Mod 100 = 0 Then
                ' Progress is refreshed every 100 result rows.
                ProgressBar1.Value = CInt(intIndex1 / (CaseList.RowCount - 1) * 100)
                Application.DoEvents()
                ProgressBar1.TextFormat = "Removing Duplicate files {0} % Done"
            End If
            If CaseList.Item(7, intIndex1).Value = True Then
                ' The main list may have been resorted since the scan, so its row is found by
                ' matching the column 0 number, not by position.
                intOrgIndex = CaseList.Item(0, intIndex1).Value
                For intIndex2 = 0 To FrmMain.CaseList.RowCount - 1
                    intNewIndex = FrmMain.CaseList.Item(0, intIndex2).Value
                    If intNewIndex = intOrgIndex Then
                        ' Only one main-list row carries each number, so the search stops after
                        ' the first removal.
                        FrmMain.CaseList.Rows.RemoveAt(intIndex2)
                        Exit For
                    End If
                Next
            End If
        Next
        CaseList.Height = 285
        ProgressBar1.Visible = False
    End Sub

End Class
