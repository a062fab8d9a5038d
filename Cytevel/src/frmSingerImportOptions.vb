''' <summary>
''' Asks how a singer's song data should be handled during import. The caller sets Singer before
''' showing the form; Singer is used in the captions and passed to frmUserDB.SetAllTracksInRotation.
''' One button leaves the tracks alone, one calls it with False and one with True. When chkRemember
''' is ticked, each button stores its choice in ModData.Config.AddSingerOptions as 1, 2 or 3 before
''' closing. Load colours the three buttons from ModData.Config.MenuColour.
''' </summary>
Public Class frmSingerImportOptions
    Public Singer As String
    Private Sub btnAsIs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsIs.Click
        ' Code 1 records the as-is choice and changes no tracks.
        If chkRemember.Checked = True Then
            ModData.Config.AddSingerOptions = 1
        End If
        Me.Close()
    End Sub

    Private Sub btnNoSongs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoSongs.Click
        ' Tracks change before the preference is saved, so they change even when Remember is
        ' unticked.
        frmUserDB.SetAllTracksInRotation(Singer, False)
        If chkRemember.Checked = True Then
            ModData.Config.AddSingerOptions = 2
        End If
        Me.Close()
    End Sub

    Private Sub btnAllSongs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllSongs.Click
        frmUserDB.SetAllTracksInRotation(Singer, True)
        If chkRemember.Checked = True Then
            ModData.Config.AddSingerOptions = 3
        End If
        Me.Close()
    End Sub

    Private Sub frmSingerImportOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim MenuColour As Drawing.Color
        With Me
            ' Codes 0 to 8 each choose a colour. Any other value falls back to DarkOrange, the
            ' same as 0.
            Select Case ModData.Config.MenuColour
                Case 0
                    MenuColour = Drawing.Color.DarkOrange
                Case 1
                    MenuColour = Drawing.Color.Purple
                Case 2
                    MenuColour = Drawing.Color.Pink
                Case 3
                    MenuColour = Drawing.Color.Red
                Case 4
                    MenuColour = Drawing.Color.Blue
                Case 5
                    MenuColour = Drawing.Color.Yellow
                Case 6
                    MenuColour = Drawing.Color.Lime
                Case 7
                    MenuColour = Drawing.Color.Cyan
                Case 8
                    MenuColour = Drawing.Color.FromArgb(3, 110, 194)
                Case Else
                    MenuColour = Drawing.Color.DarkOrange
            End Select
            btnAllSongs.ForeColor = MenuColour
            btnNoSongs.ForeColor = MenuColour
            btnAsIs.ForeColor = MenuColour
        End With
        ' vbCr splits the title into two lines, and the caption repeats the first line without the
        ' prompt.
        lblSingerTitle.Text = "Importing " + Singer + "'s Song Data," + vbCr + "Please Select An Option."
        Me.Text = "Importing " + Singer + "'s Song Data."
    End Sub

    Private Sub frmSingerImportOptions_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim bground As Brush
        ' A new brush is made on each paint and disposed straight after filling.
        bground = New Drawing2D.LinearGradientBrush(rect, Drawing.Color.Black, Me.BackColor, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(bground, rect)
        bground.Dispose()
    End Sub
End Class
