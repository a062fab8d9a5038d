''' <summary>
''' A modal edit box for one text value. The caller puts the current value in Result before showing
''' the form, and Load copies it into TxtSinger. OK copies the edited text back into Result and
''' returns DialogResult.OK. Cancel returns DialogResult.Cancel and leaves Result as it was. The
''' form and Panel1 both paint the same black-to-BackColor vertical gradient, and Resize keeps the
''' height fixed at 102.
''' </summary>
Public Class frmSingerEdit
    Public Result As String
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Result = TxtSinger.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSingerEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both buttons get bold 8-point text scaled by FontCorrection.
        Dim MyFont As New System.Drawing.Font("Microsoft Sans Serif", 8 * FontCorrection, FontStyle.Bold)
        Cancel_Button.Font = MyFont
        ' The label repeats the caption, so the caller's Title text becomes the prompt.
        Label1.Text = Me.Text
        OK_Button.Font = MyFont
        TxtSinger.Text = Result
    End Sub

    Private Sub frmSingerEdit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim bground As Brush
        bground = New Drawing2D.LinearGradientBrush(rect, Drawing.Color.Black, Me.BackColor, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(bground, rect)
        bground.Dispose()
    End Sub

    Private Sub frmSingerEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Panel1.Width = Me.Width
        TxtSinger.Width = Me.Width - 29
        ' Resetting Height here locks the height at 102, so only width can change. Panel1's height
        ' is set afterwards so it matches the locked value.
        Me.Height = 102
        Panel1.Height = Me.Height
    End Sub

    Private Sub frmSingerEdit_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' The rectangle uses the form's size, not Panel1's. Resize keeps Panel1 the same size as
        ' the form, so both gradients cover the same extent.
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim bground As Brush
        bground = New Drawing2D.LinearGradientBrush(rect, Drawing.Color.Black, Me.BackColor, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(bground, rect)
        bground.Dispose()
    End Sub
End Class
