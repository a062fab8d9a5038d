Public Class frmComputerName
    Public ComputerName As String

    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If tbxComputerName.Text = "" Then
            MsgBox("You must give your computer a unique name", MsgBoxStyle.OkOnly, "No Computer Name")
        Else
            ' ComputerName is set only here, so it stays unset unless a non-empty name was
            ' accepted.
            ComputerName = tbxComputerName.Text
            Me.Close()
        End If
    End Sub

#Region "FormEvents"
    Private Sub frmComputerName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only an empty box gets the machine name, so text preset by the caller is kept.
        If tbxComputerName.Text = "" Then
            tbxComputerName.Text = Environment.MachineName
        End If

        ' Colours are copied from the main window once, at load.
        btnOk.ForeColor = FrmMain.Close1.ForeColor
        btnOk.BackColor = FrmMain.Close1.BackColor
        btnOk.FlatAppearance.MouseOverBackColor = FrmMain.Close1.FlatAppearance.MouseOverBackColor
        btnOk.FlatAppearance.MouseDownBackColor = FrmMain.Close1.FlatAppearance.MouseDownBackColor
    End Sub
#End Region

#Region "ControlEvents"
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Variables
        Dim Painter As System.Drawing.Brush
        Dim BackRect As System.Drawing.Rectangle

        ' Paint a vertical gradient background
        BackRect = New Rectangle(0, 0, Me.Width, Me.Height)
        ' Black at the top fades to BackColor; the form size fits because the panel fills the
        ' form.
        Painter = New Drawing2D.LinearGradientBrush(BackRect, Color.Black, Me.BackColor, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(Painter, BackRect)
        Painter.Dispose()
    End Sub
#End Region
End Class
