''' <summary>
''' Dialog whose two button handlers set OK or Cancel as the dialog result and then close the form,
''' which ends a modal ShowDialog call.
''' </summary>
Public Class FrmWaitSearch
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
