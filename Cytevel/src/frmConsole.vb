''' <summary>
''' Shows the lines FrmMain.LogConsole writes through AddLine. Closing only hides the window,
''' so the lines are kept until the program ends.
''' </summary>
Public Class frmConsole

    Public Sub AddLine(ByVal Line As String)
        ' A line logged from a worker thread is passed to the thread that owns the window.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of String)(AddressOf AddLine), Line)
        Else
            txtConsole.AppendText(Line & vbCrLf)
        End If
    End Sub

    Private Sub frmConsole_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
