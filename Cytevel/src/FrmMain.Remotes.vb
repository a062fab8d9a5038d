Partial Class FrmMain

    ''' <summary>
    ''' "Remote Connections..." in the config menu opens the remote requests window.
    ''' </summary>
    Private Sub cmsRemotes_Click(sender As Object, e As EventArgs) Handles cmsRemotes.Click
        frmServer.Show()
        frmServer.BringToFront()
    End Sub

    ''' <summary>
    ''' The request alert opens the remote requests window and clears the alert, as clicking any
    ''' alert area there does; a Songbook alert also shows the plugin.
    ''' </summary>
    Private Sub lblAlert_Click(sender As Object, e As EventArgs) Handles lblAlert.Click
        frmServer.Show()
        frmServer.BringToFront()
        frmServer.CancelAlert()
        If frmServer.Alert = "Songbook" Then
            Try
                frmServer.ShowPlugin(frmServer.AlertScocket)
            Catch
            End Try
        End If
        frmServer.Alert = ""
    End Sub

End Class
