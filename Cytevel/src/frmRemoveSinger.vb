''' <summary>
''' The singer name prompt of frmSingerEdit for removing a singer from this computer. The caller
''' clears Result before showing and reads it after OK; the saved singers are offered as the
''' name is typed.
''' </summary>
Public Class frmRemoveSinger

    Private Sub frmRemoveSinger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TxtSinger.AutoCompleteCustomSource.Clear()
        TxtSinger.AutoCompleteCustomSource.AddRange(frmImportOrAddSinger.SavedSingers())
    End Sub
End Class
