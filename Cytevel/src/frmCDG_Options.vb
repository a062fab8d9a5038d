' Edits the CDG display settings held in FrmMain.CDG_Settings: jitter reduction, a transparency
' mode with its own options and list of background images, anti-aliasing, and a display border
' whose width is 2 to 5. Each control's handler writes its value into CDG_Settings as soon as it
' changes, so CmdOK only persists those values through FrmMain.SaveCDG_Options_Data and closes the
' form. The grid BackgroundBMP_List mirrors the TransparencyBackgrounds DataTable, with the
' enabled flag in column 0 and the file path in column 1, and every add, toggle or removal is
' applied to both. Jitter reduction overrides transparency, and transparency in turn enables its
' sub-options and the grid, so the order in which those check boxes are set matters.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Public Class frmCDG_Options

    Dim AppName As String

    Dim XML_Builder_Data As New XML_Data
    Dim bMakeingNewCase As Boolean
    Dim UserRemove As Boolean


    Private Sub frmCDG_Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = FrmMain.Icon

        ' Both branches use the same size, the configured font size multiplied by
        ' ModData.FontCorrection, and differ only in weight.
        If ModData.Config.FontBold = True Then
            Dim MyFont As New Font("Arial", ModData.Config.FontSize * ModData.FontCorrection, FontStyle.Bold)
            BackgroundBMP_List.Font = MyFont
        Else
            Dim Myfont As New Font("Arial", ModData.Config.FontSize * ModData.FontCorrection, FontStyle.Regular)
            BackgroundBMP_List.Font = Myfont
        End If

        Me.ToolTip1.Active = ModData.Config.ToolTip

        ' Skin 1 uses an orange selection colour and any other skin uses blue; TransparencyEnabled
        ' repeats this choice when it restyles the grid.
        If ModData.Skin = 1 Then
            BackgroundBMP_List.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkOrange
        Else
            BackgroundBMP_List.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(2, 32, 254)
        End If


        Dim Tahoma10 As New Font("Microsoft Sans Serif", 8 * ModData.FontCorrection, FontStyle.Bold)

        Me.CmdOK.Font = Tahoma10
        Me.cbxTransparencyEnabled.Font = Tahoma10
        Me.cbxBorder.Font = Tahoma10
        Me.cbxScroll.Font = Tahoma10
        Me.cbxRefresh.Font = Tahoma10
        Me.cbxRandom.Font = Tahoma10
        Me.cbxJitterReduction.Font = Tahoma10
        Me.cbxAntiAliasing.Font = Tahoma10
        Me.cbxDisplayBorder.Font = Tahoma10

        Me.rbtBorder2.Font = Tahoma10
        Me.rbtBorder3.Font = Tahoma10
        Me.rbtBorder4.Font = Tahoma10
        Me.rbtBorder5.Font = Tahoma10


        ' BorderWidth is stored as text, and any value outside "2" to "5" falls back to the 2
        ' button; for example "7" checks rbtBorder2. Setting Checked here raises only the empty
        ' CheckedChanged handlers, not the Click handlers, so loading does not resize the video.
        Select Case FrmMain.CDG_Settings.BorderWidth
            Case "2"
                Me.rbtBorder2.Checked = True
            Case "3"
                Me.rbtBorder3.Checked = True
            Case "4"
                Me.rbtBorder4.Checked = True
            Case "5"
                Me.rbtBorder5.Checked = True
            Case Else
                Me.rbtBorder2.Checked = True
        End Select


        Me.Label1.Font = Tahoma10
        Me.Label2.Font = Tahoma10

        Dim Tahoma11 As New Font("Microsoft Sans Serif", 10 * ModData.FontCorrection, FontStyle.Bold)
        Me.cmdNew.Font = Tahoma11
        Me.cmdDel.Font = Tahoma11

        ' Starts from the disabled, greyed state before the saved states are applied, so the
        ' sub-options and grid are switched back on only through the transparency check box's own
        ' handler.
        TransparencyEnabled(False)

        Me.cbxJitterReduction.Checked = FrmMain.CDG_Settings.JitterReduction

        ' When jitter reduction is on, transparency stays unchecked; otherwise checking the box
        ' runs cbxTransparencyEnabled_CheckedChanged, which restores the sub-options from the
        ' settings.
        If cbxJitterReduction.Checked = False Then
            Me.cbxTransparencyEnabled.Checked = FrmMain.CDG_Settings.TransparencyModeEnable
        End If
        Me.cbxAntiAliasing.Checked = FrmMain.CDG_Settings.Anti_Aliasing
        Me.cbxDisplayBorder.Checked = FrmMain.CDG_Settings.DisplayBorder


    End Sub

#Region "Form Movement"


#Region "- Form Paint ................................."

    Private Sub frmCDG_Options_Paint(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        ' Paints a vertical gradient over the whole form, from black at the top edge to the form's
        ' BackColor at the bottom, and disposes the brush once the fill is done.
        Dim bounds As New Rectangle(0, 0, Me.Width, Me.Height)
        ' Make a System.Drawing.Drawing2D.LinearGradientBrush.
        Dim linear_brush As Brush
        linear_brush = New Drawing2D.LinearGradientBrush( _
                bounds, Color.Black, Me.BackColor, _
                Drawing2D.LinearGradientMode.Vertical)

        ' Fill the form with the LinearGradientBrush.
        e.Graphics.FillRectangle(linear_brush, bounds)
        linear_brush.Dispose()

    End Sub

#End Region

#End Region

    Private Sub BackgroundBMP_List_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles BackgroundBMP_List.CellContentClick

        ' Guards the CurrentRow lookup below; any failure while reading the row or loading the
        ' image is ignored.
        If BackgroundBMP_List.RowCount > 0 Then
            Try
                ' Commits a pending check box edit at once, which raises CellValueChanged so the
                ' enabled flag reaches the DataTable without waiting for the cell to lose focus.
                Me.BackgroundBMP_List.CommitEdit(DataGridViewDataErrorContexts.Commit)
                ' The clicked row's path becomes the background that is loaded and selected the
                ' next time the list is filled.
                FrmMain.CDG_Settings.TransparencyLoadBackground = Me.BackgroundBMP_List.Item(1, Me.BackgroundBMP_List.CurrentRow.Index).Value
                If Me.cbxTransparencyEnabled.Checked = True Then Me.cmdDel.Enabled = True
                If File_Exists(FrmMain.CDG_Settings.TransparencyLoadBackground, False) Then Me.PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(FrmMain.CDG_Settings.TransparencyLoadBackground)
            Catch
            End Try
        End If

    End Sub

    Private Sub BackgroundBMP_List_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles BackgroundBMP_List.CellValueChanged

        ' Reacts only to the enabled column; RowIndex -1 is the header row.
        If e.ColumnIndex = 0 And e.RowIndex >= 0 Then
            Update_BMP_Data(BackgroundBMP_List.Item(1, e.RowIndex).Value.ToString, BackgroundBMP_List.Item(0, e.RowIndex).Value)
        End If

    End Sub

    Private Sub BackgroundBMP_List_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundBMP_List.DoubleClick

        If BackgroundBMP_List.RowCount > 0 Then
            If BackgroundBMP_List.CurrentRow.Index >= 0 Then
            End If

        End If

    End Sub

    Private Sub BackgroundBMP_List_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundBMP_List.MouseLeave

        ' After hover previews, the preview reverts to the chosen background when the pointer
        ' leaves the grid.
        If File_Exists(FrmMain.CDG_Settings.TransparencyLoadBackground, False) Then SetPreviewImage(FrmMain.CDG_Settings.TransparencyLoadBackground)

    End Sub

    ''' <summary>
    ''' Assigns the new image before disposing the old one, so the PictureBox does not hold a
    ''' disposed image, and the replaced image's resources are released.
    ''' </summary>
    Private Sub SetPreviewImage(ByVal ImagePath As String)
        Dim OldImage As System.Drawing.Image = Me.PictureBox1.BackgroundImage
        Me.PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(ImagePath)
        If OldImage IsNot Nothing Then OldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Row index last seen under the pointer, so the preview is reloaded only when the hovered row
    ''' changes; it starts at 0.
    ''' </summary>
    Private m_old_Row As Integer
    Private Sub BackgroundBMP_List_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackgroundBMP_List.MouseMove

        ' p is the grid's client origin on screen shifted by Location, so adding Left and Top back
        ' gives the pointer position in grid client coordinates; for example, origin at screen X
        ' 300, Left 12 and pointer at 350 gives p.X 312 and RelX 350 - 312 + 12 = 38... more
        ' exactly 50, the pointer's distance from the origin.
        Dim p As System.Drawing.Point = Me.BackgroundBMP_List.PointToScreen(Me.BackgroundBMP_List.Location)
        Dim hti As DataGridView.HitTestInfo
        Dim RelX As Integer = MousePosition.X - p.X + Me.BackgroundBMP_List.Left
        Dim RelY As Integer = MousePosition.Y - p.Y + Me.BackgroundBMP_List.Top

        hti = BackgroundBMP_List.HitTest(RelX, RelY)

        If m_old_Row <> hti.RowIndex Then
            m_old_Row = hti.RowIndex
            ' HitTest returns row -1 over the header or the empty area, and then the preview shows
            ' the chosen background instead of a hovered row.
            If m_old_Row = -1 Then

                If File_Exists(FrmMain.CDG_Settings.TransparencyLoadBackground, False) Then SetPreviewImage(FrmMain.CDG_Settings.TransparencyLoadBackground)

            Else

                If File_Exists(Me.BackgroundBMP_List.Rows(m_old_Row).Cells(1).Value.ToString, False) Then SetPreviewImage(Me.BackgroundBMP_List.Rows(m_old_Row).Cells(1).Value.ToString)

            End If

        End If

    End Sub

    Private Sub BackgroundBMP_List_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles BackgroundBMP_List.RowPrePaint


        ' Reapplies the grey or white row styles on every row paint, so the grid's look follows
        ' the transparency check box even for rows added after TransparencyEnabled last ran.
        If cbxTransparencyEnabled.Checked = False Then

            With BackgroundBMP_List
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Gray
                .AlternatingRowsDefaultCellStyle.ForeColor = Color.Gray
                .AlternatingRowsDefaultCellStyle.SelectionForeColor = Color.DarkGray
                .RowsDefaultCellStyle.ForeColor = Color.Gray
                .RowTemplate.DefaultCellStyle.ForeColor = Color.Gray
                .RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkGray
            End With

        Else

            With BackgroundBMP_List
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
                .AlternatingRowsDefaultCellStyle.ForeColor = Color.White
                .AlternatingRowsDefaultCellStyle.SelectionForeColor = Color.White
                .RowsDefaultCellStyle.ForeColor = Color.White
                .RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkOrange
                .RowTemplate.DefaultCellStyle.ForeColor = Color.White
            End With

        End If

    End Sub

    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click

        ' Random backgrounds need at least two enabled images, but only while transparency is on;
        ' while the check fails the form stays open. The other settings were already written by
        ' the handlers, so OK only saves and closes.
        If cbxRandom.Checked = True And cbxTransparencyEnabled.Checked = True Then

            If CheckForMinimunOfTwoImagesInList() = False Then
                MsgBox("To use the ‘Random Image’ option you must have at least 2 items in the ‘Background Images’ list, of which at least two must be enabled.", MsgBoxStyle.OkOnly, "Insufficient Enabled (checked) Images Available")
            Else
                FrmMain.SaveCDG_Options_Data()
                Me.Close()
            End If
        Else

            FrmMain.SaveCDG_Options_Data()
            Me.Close()
        End If

    End Sub

#Region "SortOutButtonPress "
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click

#Region "Add File to List"

        ' Offers only the listed image extensions.
        Me.OpenBGFD.Filter = "Image Files |*.bmp;*.png;*.jpg;*.jpeg;*.wmf;*.tiff;*.gif"
        If Me.OpenBGFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The duplicate check runs against the DataTable by path; a new image is added as
            ' enabled to both the table and the grid so the two stay in step.
            If BMP_Data_Exists(Me.OpenBGFD.FileName) = False Then
                FrmMain.CDG_Settings.TransparencyBackgrounds.Rows.Add(True, Me.OpenBGFD.FileName)
                BackgroundBMP_List.Rows.Add(True, Me.OpenBGFD.FileName)
            Else
                MsgBox("Image already in database, please select another image", MsgBoxStyle.OkOnly, "Duplicate image selected!!")
            End If
        End If
#End Region

    End Sub

    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click

        Dim Question As String = ""

        Question = MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Remove Image From List")

        If Question = vbYes Then

#Region "Delete Selected Item"



            ' If the image being removed is the saved background, the saved path is cleared so it
            ' does not name an image that is no longer in the list.
            If (FrmMain.CDG_Settings.TransparencyLoadBackground = Me.BackgroundBMP_List.Item(1, Me.BackgroundBMP_List.CurrentRow.Index).Value) Then
                FrmMain.CDG_Settings.TransparencyLoadBackground = ""
            End If


            ' Only the first selected row is removed, and Exit For leaves the loop before the row
            ' collection changes under it. Making the row current first lets the removal work
            ' through CurrentRow.
            For Each row As DataGridViewRow In Me.BackgroundBMP_List.Rows
                If row.Selected Then
                    Me.BackgroundBMP_List.CurrentCell = Me.BackgroundBMP_List.Rows(row.Index).Cells(1)
                    Me.Remove_BMP_Data(Me.BackgroundBMP_List.Item(1, Me.BackgroundBMP_List.CurrentRow.Index).Value)
                    Me.BackgroundBMP_List.Rows.Remove(Me.BackgroundBMP_List.CurrentRow)
                    Exit For
                End If
            Next

            ' Delete stays disabled until another row is clicked or the list is reloaded with a
            ' selected background.
            Me.cmdDel.Enabled = False

            DeselectRows()

#End Region

        End If

    End Sub

#End Region


#Region "CheckBoxCDG"

    Private Sub cbxJitterReduction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxJitterReduction.CheckedChanged

#Region "DisableAllForJitterReductionActivate"

        ' The setting is stored before the transparency box is changed below, so
        ' cbxTransparencyEnabled_CheckedChanged sees jitter reduction already on and leaves
        ' TransparencyModeEnable alone. That keeps the stored transparency choice, and the Else
        ' branch restores it when jitter reduction is switched off.
        FrmMain.CDG_Settings.JitterReduction = cbxJitterReduction.Checked

        If cbxJitterReduction.Checked = True Then
            cbxJitterReduction.ForeColor = Color.White
            pnlCDG_Options.Enabled = False
            cbxTransparencyEnabled.Checked = False

        Else
            cbxJitterReduction.ForeColor = Color.DarkOrange
            pnlCDG_Options.Enabled = True
            cbxTransparencyEnabled.Checked = FrmMain.CDG_Settings.TransparencyModeEnable
        End If

#End Region

    End Sub

    Private Sub cbxTransparencyEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTransparencyEnabled.CheckedChanged

        ' While jitter reduction is on, the box's state is not saved; the panel stays greyed and
        ' transparency is shown as off.
        If FrmMain.CDG_Settings.JitterReduction = False Then

            ' The mode is stored before TransparencyEnabled(False) unchecks the sub-options, so
            ' their handlers see the mode as off and keep the saved scroll, border, refresh and
            ' random choices for the next time the mode is switched on.
            FrmMain.CDG_Settings.TransparencyModeEnable = cbxTransparencyEnabled.Checked

            If cbxTransparencyEnabled.Checked = True Then
                cbxTransparencyEnabled.ForeColor = Color.White
                TransparencyEnabled(True)
            Else
                cbxTransparencyEnabled.ForeColor = Color.DarkOrange
                TransparencyEnabled(False)
            End If

        Else
            'if jitter reduction is enabled.... reset transparency mode off
            cbxTransparencyEnabled.ForeColor = Color.DarkOrange
            TransparencyEnabled(False)

        End If


    End Sub

    ''' <summary>
    ''' Switches the transparency sub-options and the grid between the active and greyed states,
    ''' then rebuilds the grid from the DataTable so its rows pick up the new styles.
    ''' </summary>
    Private Sub TransparencyEnabled(ByVal Enabled As Boolean)

        ' Disabling unchecks the four sub-options; their handlers store nothing while the mode is
        ' off, so these unchecks only change the display.
        If Enabled = False Then
            cbxScroll.Checked = Enabled
            cbxBorder.Checked = Enabled
            cbxRefresh.Checked = Enabled
            cbxRandom.Checked = Enabled
            With BackgroundBMP_List
                ' Turning header visual styles off lets the header colours set here apply instead
                ' of the system theme.
                .EnableHeadersVisualStyles = False
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Gray
                .AlternatingRowsDefaultCellStyle.ForeColor = Color.Gray
                .AlternatingRowsDefaultCellStyle.SelectionForeColor = Color.DarkGray
                .RowsDefaultCellStyle.ForeColor = Color.Gray
                .RowsDefaultCellStyle.SelectionForeColor = Color.DarkGray
                .RowTemplate.DefaultCellStyle.ForeColor = Color.Gray
                .RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkGray

            End With
        Else
            ' Enabling restores each sub-option from the settings, and each restore runs that
            ' box's handler to set its colour.
            cbxScroll.Checked = FrmMain.CDG_Settings.TransparencyScollEnable
            cbxBorder.Checked = FrmMain.CDG_Settings.TransparencyBorderEnable
            cbxRefresh.Checked = FrmMain.CDG_Settings.TransparencyLowerUpdatesEnable
            cbxRandom.Checked = FrmMain.CDG_Settings.RandomBackgroundEnable

            With BackgroundBMP_List
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
                .AlternatingRowsDefaultCellStyle.ForeColor = Color.White
                .AlternatingRowsDefaultCellStyle.SelectionForeColor = Color.White
                .RowsDefaultCellStyle.ForeColor = Color.White

                If ModData.Skin = 1 Then
                    .RowsDefaultCellStyle.SelectionForeColor = Color.DarkOrange
                    .RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkOrange
                Else
                    .RowsDefaultCellStyle.SelectionForeColor = Color.FromArgb(2, 32, 254)
                    .RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(2, 32, 254)
                End If

                .RowTemplate.DefaultCellStyle.ForeColor = Color.White
            End With
        End If
        ' The grid is cleared and refilled in both states; DoEvents lets the cleared grid repaint
        ' before the reload.
        BackgroundBMP_List.Rows.Clear()
        Application.DoEvents()

        LoadBMP_List()

        cbxScroll.Enabled = Enabled
        cbxBorder.Enabled = Enabled
        cbxRefresh.Enabled = Enabled
        cbxRandom.Enabled = Enabled
        cmdNew.Enabled = Enabled

        BackgroundBMP_List.Enabled = Enabled

    End Sub

    Private Sub cbxBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxBorder.CheckedChanged

        ' The scroll, border, refresh and random handlers share one rule: the value is stored only
        ' while jitter reduction is off and transparency is on. A white label means checked and
        ' active; orange means unchecked or inactive.
        If FrmMain.CDG_Settings.JitterReduction = False And FrmMain.CDG_Settings.TransparencyModeEnable = True Then
            FrmMain.CDG_Settings.TransparencyBorderEnable = cbxBorder.Checked

            If cbxBorder.Checked = True Then
                cbxBorder.ForeColor = Color.White
            Else
                cbxBorder.ForeColor = Color.DarkOrange
            End If

        Else
            cbxBorder.ForeColor = Color.DarkOrange
        End If

    End Sub

    Private Sub cbxScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxScroll.CheckedChanged

        If FrmMain.CDG_Settings.JitterReduction = False And FrmMain.CDG_Settings.TransparencyModeEnable = True Then
            FrmMain.CDG_Settings.TransparencyScollEnable = cbxScroll.Checked

            If cbxScroll.Checked = True Then
                cbxScroll.ForeColor = Color.White
            Else
                cbxScroll.ForeColor = Color.DarkOrange
            End If

        Else
            cbxScroll.ForeColor = Color.DarkOrange
        End If

    End Sub

    Private Sub cbxRefresh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxRefresh.CheckedChanged

        If FrmMain.CDG_Settings.JitterReduction = False And FrmMain.CDG_Settings.TransparencyModeEnable = True Then
            FrmMain.CDG_Settings.TransparencyLowerUpdatesEnable = cbxRefresh.Checked

            If cbxRefresh.Checked = True Then
                cbxRefresh.ForeColor = Color.White
            Else
                cbxRefresh.ForeColor = Color.DarkOrange
            End If

        Else
            cbxRefresh.ForeColor = Color.DarkOrange
        End If

    End Sub

    Private Sub cbxRandom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxRandom.CheckedChanged

        If FrmMain.CDG_Settings.JitterReduction = False And FrmMain.CDG_Settings.TransparencyModeEnable = True Then
            FrmMain.CDG_Settings.RandomBackgroundEnable = cbxRandom.Checked

            If cbxRandom.Checked = True Then
                cbxRandom.ForeColor = Color.White
            Else
                cbxRandom.ForeColor = Color.DarkOrange
            End If

        Else
            cbxRandom.ForeColor = Color.DarkOrange
        End If

    End Sub

    Private Sub cbxRandom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxRandom.Click

        ' Only warns; the box stays checked, and CmdOK refuses to close until enough images are
        ' enabled.
        If cbxRandom.Checked = True Then

            If CheckForMinimunOfTwoImagesInList() = False Then
                MsgBox("To use the ‘Random Image’ option you must have at least 2 items in the ‘Background Images’ list, of which at least two must be enabled (checked).", MsgBoxStyle.OkOnly, "Insufficient Enabled Images Available")
            End If
        End If

    End Sub

#End Region

#Region "SupportFunctions"

    ''' <summary>
    ''' Clears the grid selection; errors are ignored so an empty or changing grid does not
    ''' interrupt the caller.
    ''' </summary>
    Private Sub DeselectRows()

        Try
            If Me.BackgroundBMP_List.RowCount > 0 Then
                With Me.BackgroundBMP_List
                    Dim row As DataGridViewRow
                    For Each row In BackgroundBMP_List.SelectedRows
                        BackgroundBMP_List.Rows(row.Index).Selected = False
                    Next
                End With
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Unselects only the current row, which is the row the grid selected while filling, before
    ''' LoadBMP_List marks the saved background.
    ''' </summary>
    Private Sub DeselectRow()

        Try
            If Me.BackgroundBMP_List.RowCount > 0 Then
                With Me.BackgroundBMP_List
                    BackgroundBMP_List.Rows(BackgroundBMP_List.CurrentRow.Index).Selected = False
                End With
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Copies each DataTable row into the grid as enabled flag and path; a row that fails to add is
    ''' skipped, and DoEvents keeps the form responsive during long lists.
    ''' </summary>
    Private Sub LoadBMP_List()

        Dim BMPListToLoad As DataRow
        For Each BMPListToLoad In FrmMain.CDG_Settings.TransparencyBackgrounds.Rows
            Try
                Me.BackgroundBMP_List.Rows.Add(BMPListToLoad.Item(0), BMPListToLoad.Item(1).ToString)
            Catch ex As Exception
            End Try
            Application.DoEvents()
        Next

        DeselectRow()

        ' An empty saved path means no background is chosen, so no row is selected. Otherwise the
        ' first row whose path matches the saved one exactly is selected and previewed, and Delete
        ' is enabled only while transparency is on.
        If FrmMain.CDG_Settings.TransparencyLoadBackground <> "" Then
            Dim row As DataGridViewRow
            For Each row In BackgroundBMP_List.Rows
                If BackgroundBMP_List.Rows(row.Index).Cells(1).Value.ToString = FrmMain.CDG_Settings.TransparencyLoadBackground Then
                    row.Selected = True
                    If Me.cbxTransparencyEnabled.Checked = True Then Me.cmdDel.Enabled = True
                    If File_Exists(FrmMain.CDG_Settings.TransparencyLoadBackground, False) Then Me.PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(FrmMain.CDG_Settings.TransparencyLoadBackground)
                    Exit For
                End If
                Application.DoEvents()
            Next row
        End If

    End Sub

    Private Sub Update_BMP_Data(ByVal BMP_File As String, ByVal Enabled As Boolean)

        ' Doubles single quotes so the path can sit inside a quoted DataTable.Select literal; for
        ' example C:\it's\a.png becomes the filter BMP_File = 'C:\it''s\a.png'.
        BMP_File = BMP_File.Replace("'", "''")


        Dim SelectString As String = "BMP_File = '" & BMP_File & "'"
        Dim FoundRows As DataRow() = FrmMain.CDG_Settings.TransparencyBackgrounds.Select(SelectString)

        If FoundRows.Length >= 0 Then
            Dim i As DataRow
            ' Sets the enabled flag on every matching row; a row that rejects the value is
            ' skipped.
            For Each i In FoundRows
                Try
                    i.Item("Enabled") = Enabled
                Catch ex As Exception
                End Try
            Next i
        End If

    End Sub

    Private Function BMP_Data_Exists(ByVal BMP_File As String) As Boolean

        Dim _return As Boolean = False

        ' Uses the same quote escaping as Update_BMP_Data; the result is True as soon as one row
        ' matches the path.
        BMP_File = BMP_File.Replace("'", "''")

        Dim SelectString As String = "BMP_File = '" & BMP_File & "'"
        Dim FoundRows As DataRow() = FrmMain.CDG_Settings.TransparencyBackgrounds.Select(SelectString)

        If FoundRows.Length >= 0 Then

            Dim SearchedRow As DataRow
            For Each SearchedRow In FoundRows
                _return = True
                Exit For
            Next
        End If

        Return _return

    End Function

    Public Sub Remove_BMP_Data(ByVal BMP_To_Remove As String)

        Dim i As Integer
        Dim dt As DataTable = FrmMain.CDG_Settings.TransparencyBackgrounds
        ' Walks the table backwards so RemoveAt shifts only rows already visited, and removes
        ' every row with that path. For example, with rows 0 to 3 and matches at 1 and 2, removing
        ' 2 moves row 3 into index 2, which has already been checked.
        For i = dt.Rows.Count - 1 To 0 Step -1
            Dim dr As DataRow = dt.Rows(i)
            If dr("BMP_File").ToString = BMP_To_Remove Then dt.Rows.RemoveAt(i)
        Next
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Counts the grid rows whose enabled cell is True and returns True from two upward; a count of
    ''' 1 gives False and 2 gives True. It reads the grid, which cmdNew, cmdDel and CellValueChanged
    ''' keep in step with the table.
    ''' </summary>
    Public Function CheckForMinimunOfTwoImagesInList() As Boolean
        Dim i As Integer = 0
        Dim _Return As Boolean = False

        Dim row As DataGridViewRow
        For Each row In BackgroundBMP_List.Rows
            If BackgroundBMP_List.Rows(row.Index).Cells(0).Value = True Then
                i = i + 1
            End If
        Next

        If i > 1 Then
            _Return = True
        Else
            _Return = False
        End If

        Return _Return
    End Function
#End Region

    Private Sub frmCDG_Options_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Rebuilds the grid once the form is shown; clearing first stops the rows already added
        ' during Load from appearing twice.
        BackgroundBMP_List.Rows.Clear()
        Application.DoEvents()
        LoadBMP_List()

    End Sub


    Private Sub cbxDisplayBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxDisplayBorder.CheckedChanged

        FrmMain.CDG_Settings.DisplayBorder = cbxDisplayBorder.Checked

        If cbxDisplayBorder.Checked = True Then
            cbxDisplayBorder.ForeColor = Color.White
        Else
            cbxDisplayBorder.ForeColor = Color.DarkOrange
        End If

        ' The width buttons can be changed only while the border is shown.
        rbtBorder2.Enabled = cbxDisplayBorder.Checked
        rbtBorder3.Enabled = cbxDisplayBorder.Checked
        rbtBorder4.Enabled = cbxDisplayBorder.Checked
        rbtBorder5.Enabled = cbxDisplayBorder.Checked


        ' The division is floating-point and is rounded to Integer on assignment; for example a
        ' width of 1040 gives 20, and 1066 gives 20.5, which rounds to even as 20.
        Dim NewSize As Integer = (Form3.Width) / 52
        FrmMain.CDGVideoResize(NewSize)

    End Sub

    Private Sub cbxAntiAliasing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxAntiAliasing.CheckedChanged
        ' Stored immediately, like the other options; white means on and orange means off.
        FrmMain.CDG_Settings.Anti_Aliasing = cbxAntiAliasing.Checked

        If cbxAntiAliasing.Checked = True Then
            cbxAntiAliasing.ForeColor = Color.White
        Else
            cbxAntiAliasing.ForeColor = Color.DarkOrange
        End If

    End Sub

    Private Sub rbtBorder2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBorder2.CheckedChanged

    End Sub


    Private Sub rbtBorder3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBorder3.CheckedChanged

    End Sub

    ''' <summary>
    ''' Width changes are handled on Click, not CheckedChanged, so the programmatic check in Load
    ''' does not resize. Each button stores its width as text and resizes the video with the same
    ''' size formula as the display border box.
    ''' </summary>
    Private Sub rbtBorder3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBorder3.Click
        If rbtBorder3.Checked = True Then
            FrmMain.CDG_Settings.BorderWidth = "3"
            Dim NewSize As Integer = (Form3.Width) / 52
            FrmMain.CDGVideoResize(NewSize)
        End If
    End Sub

    Private Sub rbtBorder2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBorder2.Click
        If rbtBorder2.Checked = True Then
            FrmMain.CDG_Settings.BorderWidth = "2"
            Dim NewSize As Integer = (Form3.Width) / 52
            FrmMain.CDGVideoResize(NewSize)
        End If
    End Sub

    Private Sub rbtBorder4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBorder4.CheckedChanged

    End Sub

    Private Sub rbtBorder4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBorder4.Click
        If rbtBorder4.Checked = True Then
            FrmMain.CDG_Settings.BorderWidth = "4"
            Dim NewSize As Integer = (Form3.Width) / 52
            FrmMain.CDGVideoResize(NewSize)
        End If
    End Sub


    Private Sub rbtBorder5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBorder5.CheckedChanged

    End Sub

    Private Sub rbtBorder5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBorder5.Click
        If rbtBorder5.Checked = True Then
            FrmMain.CDG_Settings.BorderWidth = "5"
            Dim NewSize As Integer = (Form3.Width) / 52
            FrmMain.CDGVideoResize(NewSize)
        End If
    End Sub

End Class
