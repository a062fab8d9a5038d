''' <summary>
''' Shows the tag fields of the file named in Filename, which the caller must set before the form
''' loads. On load, the form reads the tag through ExtractTag and fills its text boxes, or closes at
''' once if no name was given.
''' </summary>
Public Class frmTagInfo
    Public Filename As String

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub frmTagInfo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fill your form.
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim drawBrush As Brush
        ' Vertical gradient from black at the top to the form's BackColor at the bottom, spanning
        ' the form's full size.
        drawBrush = New Drawing2D.LinearGradientBrush(rect, Color.Black, Me.BackColor, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(drawBrush, rect)
        ' A new brush is made on every repaint, so it is disposed each time.
        drawBrush.Dispose()
    End Sub

    Private Sub frmTagInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbFilename.Text = Filename
        ' Exit Sub stops Load here so no tag is read for an empty name.
        If tbFilename.Text = "" Then
            Me.Close()
            Exit Sub
        End If

        ExtractTag.GetTag(Filename, True)

        ' Each "??" pair is removed, so "??Rock" shows as "Rock"; Description is shown unchanged.
        tbArtist.Text = ExtractTag.ID3Tag.Artist.Replace("??", "")
        tbTitle.Text = ExtractTag.ID3Tag.Title.Replace("??", "")
        tbGenre.Text = ExtractTag.ID3Tag.Genre.Replace("??", "")
        tbAlbum.Text = ExtractTag.ID3Tag.Album.Replace("??", "")
        tbYear.Text = ExtractTag.ID3Tag.Year.Replace("??", "")
        ' Reading Track can throw, for example if it is Nothing; the box is then left empty.
        Try
            tbTrack.Text = ExtractTag.ID3Tag.Track.Replace("??", "")
        Catch
            tbTrack.Text = ""
        End Try
        tbDescription.Text = ExtractTag.ID3Tag.Description

        ' Bold font scaled by FontCorrection; a factor of 1.25 gives 10 points.
        Dim _f As New Font("Microsoft Sans Serif", 8 * FontCorrection, FontStyle.Bold)
        btnOK.Font = _f
    End Sub
End Class
