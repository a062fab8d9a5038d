''' <summary>
''' Edits a remote request: the caller fills the boxes and lblKey, shows the form and copies
''' them back when OK is True. OK is cleared each time the form loads, so Cancel leaves it False.
''' </summary>
Public Class frmEdit_Singer_Track
    Public OK As Boolean

    Private Sub frmEdit_Singer_Track_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        OK = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        OK = True
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
