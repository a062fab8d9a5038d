''' <summary>
''' Lets the host pick one of several library tracks matching a remote request. The caller sets
''' Found_List (frmServer.RequestData items, which differ by TrackFile) and SelectedIndex, shows
''' the form and reads SelectedIndex back.
''' </summary>
Public Class frmChooseTrack
    Public Found_List As ArrayList
    Public SelectedIndex As Integer

    Private Sub frmChooseTrack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lstTracks.Items.Clear()
        For Each Track As frmServer.RequestData In Found_List
            lstTracks.Items.Add(Track.Artist & " - " & Track.Title & "  (" & Track.TrackFile & ")")
        Next
        If SelectedIndex < lstTracks.Items.Count Then lstTracks.SelectedIndex = SelectedIndex
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click, lstTracks.DoubleClick
        ' With nothing selected the caller's SelectedIndex is kept.
        If lstTracks.SelectedIndex >= 0 Then SelectedIndex = lstTracks.SelectedIndex
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
