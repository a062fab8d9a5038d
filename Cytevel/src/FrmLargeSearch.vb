' Shows a borderless search dialog where the user types a query or picks one from a history
' dropdown. Submitting copies the text into FrmMain's search box, runs FrmMain.Search and closes
' the dialog. Dragging anywhere on Panel1 moves the form, using the grab offset stored in
' MouseDownX and MouseDownY while IsFormBeingDragged is set. The history keeps at most 25 entries,
' newest first, and is stored one per line in SearchHistory.txt under ConfigPath.
' LoadSearchHistory and SaveSearchHistory build ConfigPath themselves when it is still empty, so
' they do not depend on the Load handler having run.
Imports System.IO
Public Class FrmLargeSearch

    Dim IsFormBeingDragged As Boolean = False
    Dim MouseDownX As Integer
    Dim MouseDownY As Integer
    ''' <summary>
    ''' Folder holding SearchHistory.txt; it stays empty until Load, LoadSearchHistory or
    ''' SaveSearchHistory fills it.
    ''' </summary>
    Dim ConfigPath As String

    Private Sub FrmLargeSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub FrmLargeSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Panel1 covers the whole form, so its mouse events drive dragging and its Paint handler
        ' draws the visible background.
        Panel1.Top = 0
        Panel1.Left = 0
        Panel1.Height = Me.Height
        Panel1.Width = Me.Width

        btnOk.ForeColor = Color.DarkOrange
        btnOk.BackColor = Color.Transparent
        btnOk.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
        btnOk.FlatAppearance.MouseDownBackColor = FrmMain.Close1.FlatAppearance.MouseDownBackColor
        ' Dividing by FontCorrection scales the 20 and 15 pixel margins; with a value of 2 they
        ' become 10 and 7.5, which rounds to 8 on assignment to Integer.
        btnOk.Left = Panel1.Width - btnOk.Width - (20 / FontCorrection)
        btnOk.Top = Panel1.Height - btnOk.Height - (15 / FontCorrection)

        btnCancel.ForeColor = Color.DarkOrange
        btnCancel.BackColor = Color.Transparent
        btnCancel.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
        btnCancel.FlatAppearance.MouseDownBackColor = FrmMain.Close1.FlatAppearance.MouseDownBackColor
        ' Cancel sits one Ok-width plus 15 pixels left of Ok, on the same row.
        btnCancel.Left = btnOk.Left - btnOk.Width - 15
        btnCancel.Top = btnOk.Top

        btnClear.ForeColor = Color.DarkOrange
        btnClear.BackColor = Color.Transparent
        btnClear.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
        btnClear.FlatAppearance.MouseDownBackColor = FrmMain.Close1.FlatAppearance.MouseDownBackColor
        btnClear.Left = cmbSearchHistory.Left
        btnClear.Top = btnOk.Top

        txtSearch.Focus()
        ' "Searchfield" acts as placeholder text; the click, keypress and submit handlers all
        ' treat it as empty input.
        txtSearch.Text = "Searchfield"
        txtSearch.Select()
        ConfigPath = GetUserPath.UserPath & "\" & ApplicationName
    End Sub

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        ' Only the left button starts a drag; MouseUp applies the same check to end it.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Return
        Me.IsFormBeingDragged = True

        Me.MouseDownX = e.X
        Me.MouseDownY = e.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        If Me.IsFormBeingDragged Then
            Dim newLocation As Point
            newLocation = Nothing
            ' e.X and e.Y are relative to the panel, which moves with the form, so the form shifts
            ' by the distance from the grab point; grabbed at (10,10) with the mouse now at
            ' (15,12), the form moves by (5,2) and the grab point is back under the cursor.
            newLocation.X = Me.Location.X + (e.X - Me.MouseDownX)
            newLocation.Y = Me.Location.Y + (e.Y - Me.MouseDownY)
            Me.Location = newLocation
            newLocation = Nothing
        End If
    End Sub

    Private Sub Panel1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Left Then Return
        Me.IsFormBeingDragged = False
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

        Dim LGB As Brush
        ' Fills the form's full size with a vertical gradient from black at the top to BackColor
        ' at the bottom, then disposes the brush. The form's own Paint handler below does the
        ' same.
        Dim LGR As New Rectangle(0, 0, Me.Width, Me.Height)
        LGB = New System.Drawing.Drawing2D.LinearGradientBrush(LGR, Color.Black, Me.BackColor, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(LGB, LGR)
        LGB.Dispose()
    End Sub

    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' On resize, Ok is re-anchored at fixed offsets from the client area's bottom-right
        ' corner, and Cancel is placed 15 pixels left of it using Cancel's own width.
        btnOk.Left = Me.ClientSize.Width - 82
        btnOk.Top = Me.ClientSize.Height - 35
        btnCancel.Left = btnOk.Left - btnCancel.Width - 15
        btnCancel.Top = btnOk.Top
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' InStr returns a position, or 0 when nothing is found, and any nonzero value counts as
        ' True. Text containing "Searchfie" in any letter case is therefore discarded, so "my
        ' searchfield" becomes empty. Empty text skips the search, and the form just closes.
        If InStr(txtSearch.Text, "Searchfie", CompareMethod.Text) Then txtSearch.Text = ""
        If txtSearch.Text <> "" Then
            AddItemToSearchHistory(txtSearch.Text)
            FrmMain.txtSearch.Text = txtSearch.Text
            FrmMain.Search()
            txtSearch.Text = ""
        End If
        Me.Close()
    End Sub

    Private Sub FrmLargeSearch_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim LGB As Brush
        Dim LGR As New Rectangle(0, 0, Me.Width, Me.Height)
        LGB = New System.Drawing.Drawing2D.LinearGradientBrush(LGR, Color.Black, Me.BackColor, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(LGB, LGR)
        LGB.Dispose()
    End Sub

    Private Sub txtSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.Click
        If txtSearch.Text = "Searchfield" Then
            txtSearch.Text = ""
        End If
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        ' Setting Handled here does not set SuppressKeyPress, so the KeyPress handler below still
        ' runs for character keys.
        e.Handled = True
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If txtSearch.Text = "Searchfield" Then
            txtSearch.Text = ""
        End If
        Select Case e.KeyChar
            ' Backspace always deletes the last character, wherever the caret is, and then puts
            ' the caret at the end.
            Case Chr(Keys.Back) 'intercept backspace
                e.Handled = True
                If txtSearch.TextLength > 0 Then
                    ' For "abc", Remove(2, 1) leaves "ab".
                    Dim selectionStart As Integer = txtSearch.TextLength - 1
                    txtSearch.Text = txtSearch.Text.Remove(selectionStart, 1)
                    ' Move the cursor to the end of the text
                    txtSearch.SelectionStart = txtSearch.Text.Length
                End If

            ' Enter repeats the submit steps of btnOk_Click, including the placeholder check and
            ' closing the form.
            Case Chr(Keys.Enter)
                If InStr(txtSearch.Text, "Searchfie", CompareMethod.Text) Then txtSearch.Text = ""

                If txtSearch.Text <> "" Then
                    AddItemToSearchHistory(txtSearch.Text)
                    FrmMain.txtSearch.Text = txtSearch.Text
                    FrmMain.Search()
                    txtSearch.Text = ""
                End If
                Me.Close()
        End Select
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub
    Private Sub cmbSearchHistory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearchHistory.SelectedIndexChanged

        If cmbSearchHistory.Text <> "" Then

            ' Copies the chosen entry into the search box. Clearing the selection afterwards lets
            ' the same entry be chosen again later.
            txtSearch.Text = cmbSearchHistory.Text
            cmbSearchHistory.SelectedItem = Nothing

            txtSearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Inserts at index 0, so the newest search comes first; duplicate entries are kept. After an
    ''' insert the count is at most 26, so removing index 25 drops the oldest entry and leaves 25.
    ''' Any exception is swallowed.
    ''' </summary>
    Public Sub AddItemToSearchHistory(ByVal SearchText As String)
        Try
            'Beschikbare zoekgeschiedenis bijwerken
            cmbSearchHistory.Items.Insert(0, SearchText) 'Zoekgeschiedenis bijwerken

            If cmbSearchHistory.Items.Count > 25 Then cmbSearchHistory.Items.RemoveAt(25) 'maximaal 25 items
            If btnClear.Enabled = False And cmbSearchHistory.Items.Count > 0 Then btnClear.Enabled = True 'Knop 'Clear' inschakelen indien nodig

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Empties the list and deletes the file, so the next LoadSearchHistory finds nothing to load.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Clear Search
        btnClear.Enabled = False
        cmbSearchHistory.Items.Clear()

        If FileExists(ConfigPath & "\SearchHistory.txt") Then
            Kill(ConfigPath & "\SearchHistory.txt")
        End If
    End Sub

    Public Sub SaveSearchHistory() 'SAVE SearchHistory
        ' Builds the same path as the Load handler when it has not been set yet.
        If ConfigPath = vbNullString Then ConfigPath = GetUserPath.UserPath & "\" & ApplicationName

        ' The old file is deleted first, and a new one is written only when there are items. An
        ' empty list therefore leaves no file behind.
        If FileExists(ConfigPath & "\SearchHistory.txt") Then
            Kill(ConfigPath & "\SearchHistory.txt") 'verwijderen
        End If

        Dim TextLine As Object
        Try
            If cmbSearchHistory.Items.Count > 0 Then
                Using sw As New IO.StreamWriter(ConfigPath & "\SearchHistory.txt")
                    ' Writes the entries in list order, newest first, which LoadSearchHistory
                    ' reads back in that same order.
                    For Each TextLine In cmbSearchHistory.Items
                        sw.WriteLine(TextLine.ToString()) 'Write a new line in the file.
                    Next
                End Using
            End If
        Catch ex As Exception
            ' Write errors are logged through FrmMain rather than shown to the user.
            FrmMain.LogFile(">Error Saving SearchHistory.txt: " & ex.ToString)
        End Try

    End Sub

    Public Sub LoadSearchHistory() 'LOAD SearchHistory
        If ConfigPath = vbNullString Then ConfigPath = GetUserPath.UserPath & "\" & ApplicationName

        Dim MyFile As String = ConfigPath & "\SearchHistory.txt"

        ' If the file is missing, the current items and the Clear button's state are left
        ' unchanged.
        If Not FileExists(MyFile) Then Exit Sub 'Exit: as we still need to create a file to find one.

        Try
            ' The button is disabled before the list is cleared and re-enabled only if the file
            ' supplied at least one line.
            btnClear.Enabled = False
            cmbSearchHistory.Items.Clear()

            Using sr As StreamReader = New StreamReader(ConfigPath & "\SearchHistory.txt")

                Dim Line As String = sr.ReadLine
                ' ReadLine returns Nothing at end of file, which ends the loop. Blank lines are
                ' still added as empty entries.
                Do While Line IsNot Nothing
                    cmbSearchHistory.Items.Add(Line)
                    Line = sr.ReadLine
                Loop
            End Using
            If cmbSearchHistory.Items.Count > 0 Then btnClear.Enabled = True
        Catch ex As Exception
            FrmMain.LogFile(">Error Loading SearchHistory.txt: " & ex.ToString)
        End Try

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

    End Sub
End Class
