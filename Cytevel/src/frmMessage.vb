''' <summary>
''' Edits one ticker message. The caller sets Message before showing and reads it after OK;
''' Cancel leaves Message as the caller set it.
''' </summary>
Public Class frmMessage
    Public Message As String

    Private Sub frmMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtMessage.Text = Message
        ' All selected, so typing replaces a prompt such as "Enter your message here".
        txtMessage.SelectAll()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Message = txtMessage.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
