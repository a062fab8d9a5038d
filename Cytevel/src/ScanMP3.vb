''' <summary>
''' Shows the progress of a folder scan: FindFiles.FilesSearch counts each track it adds in
''' iSongCounter and writes the count to LblFound. Cancel stops the scan at its next file.
''' </summary>
Public Class ScanMP3
    Public iSongCounter As Integer

    Private Sub ScanMP3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        iSongCounter = 0
        LblFound.Text = "Found 0 Files."
        FindFiles.bExitSearch = False
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        FindFiles.bExitSearch = True
    End Sub
End Class
