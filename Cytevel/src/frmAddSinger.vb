''' <summary>
''' The singer name prompt of frmSingerEdit, asking who sings the selected search track. Result
''' holds the name after OK; each showing starts with an empty box.
''' </summary>
Public Class frmAddSinger

    Private Sub frmAddSinger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs after frmSingerEdit's Load, which fills the box from the last Result.
        Result = ""
        TxtSinger.Text = ""
    End Sub
End Class
