''' <summary>
''' Dialog for choosing a background image and the colours of the ticker text, the ticker ribbon and
''' the singer list. The caller fills the public fields before showing the form and reads them back
''' afterwards. Load copies those fields into the preview controls. Each picker then writes its
''' confirmed choice straight back into its field, so Cancel only sets the result and leaves the
''' fields as they are. Only the image name is copied from its text box, and that happens on OK. The
''' thumbnail image is owned by the form: it is replaced through ReplaceThumbnail and released when
''' the form is disposed.
''' </summary>
Public Class frmBackground

    Public ImageName As String
    Public Ticker_Message_Color As String
    Public ImageFile As String
    Public Ticker_Ribbon_Color As String
    Public Singer_MessageList_Color As String

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The image name is the only value gathered at confirmation; the colour and image-path
        ' fields were already updated by their pickers.
        ImageName = txtImageName.Text
        DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmMessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ButtonFont As New Font("Microsoft Sans Serif", 8 * FontCorrection, FontStyle.Bold)
        Cancel_Button.Font = ButtonFont
        OK_Button.Font = ButtonFont
        txtImageName.Text = ImageName

        If File_Exists(ImageFile, False) Then
            ' Any failure while loading the stored file is swallowed, so the dialog still opens,
            ' just without a preview.
            Try
                pbxBackgroundThum.BackgroundImageLayout = ImageLayout.Zoom
                pbxBackgroundThum.BackgroundImage = Image.FromFile(ImageFile) 'Put the background picture thumnail in
                ToolTip1.SetToolTip(pbxBackgroundThum, ImageFile)
            Catch
            End Try
        Else
            pbxBackgroundThum.BackgroundImage = Nothing
        End If

        lblText1Colour.BackColor = StringToColor(Ticker_Message_Color)
        lblListTextColor.BackColor = StringToColor(Singer_MessageList_Color)
        ' The word "Transparent" and an empty string both mean no ribbon colour, so neither is
        ' passed to StringToColor.
        If Ticker_Ribbon_Color = "Transparent" Or Ticker_Ribbon_Color = "" Then
            lblRibbonColor.BackColor = Color.Transparent
        Else
            lblRibbonColor.BackColor = StringToColor(Ticker_Ribbon_Color)
        End If


    End Sub

    Private Sub btnText1Colour_Click(sender As Object, e As EventArgs) Handles btnText1Colour.Click
        ' With no stored message colour, the picker starts on WhiteSmoke.
        If Ticker_Message_Color <> "" Then
            ColorDialog1.Color = StringToColor(Ticker_Message_Color)
        Else

            ColorDialog1.Color = Color.WhiteSmoke
        End If
        ColorDialog1.FullOpen = True
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblText1Colour.BackColor = ColorDialog1.Color
            Ticker_Message_Color = ColorToString(ColorDialog1.Color)
        End If
    End Sub

    Private Sub btnSetTransparent_Click(sender As Object, e As EventArgs) Handles btnSetTransparent.Click
        Ticker_Ribbon_Color = "Transparent"
        lblRibbonColor.BackColor = Color.Transparent
    End Sub

    Private Sub btnRibbonColour_Click(sender As Object, e As EventArgs) Handles btnRibbonColour.Click
        If Ticker_Ribbon_Color <> "" Then
            ' A transparent or empty ribbon cannot be shown in the colour dialog, so it starts on
            ' dark grey, RGB 40,40,40.
            If Ticker_Ribbon_Color = "Transparent" Then 'Set transparent to the dark background colour
                ColorDialog1.Color = Color.FromArgb(40, 40, 40)
            Else
                ColorDialog1.Color = StringToColor(Ticker_Ribbon_Color)
            End If
        Else
            ColorDialog1.Color = Color.FromArgb(40, 40, 40)
        End If
        ColorDialog1.FullOpen = True
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblRibbonColor.BackColor = ColorDialog1.Color
            Ticker_Ribbon_Color = ColorToString(ColorDialog1.Color)
        End If
    End Sub

    Private Sub btmSetBackgroundImage_Click(sender As Object, e As EventArgs) Handles btmSetBackgroundImage.Click
        With CommonDialog1Open
            .Filter = "Image Files (*.bmp; *.jpg; *.gif; *.tiff; *.png) | *.bmp;*.jpg;*.gif;*.tiff;*.png"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim NewImage As Image
                ' The file is loaded into a local first, so an unreadable file leaves the previous
                ' path and thumbnail untouched.
                Try
                    NewImage = Image.FromFile(.FileName)
                Catch
                    MsgBox("The selected file cannot be loaded as an image.", vbOKOnly + vbInformation, "Error Loading Image")
                    Exit Sub
                End Try
                ImageFile = .FileName
                pbxBackgroundThum.BackgroundImageLayout = ImageLayout.Zoom
                ReplaceThumbnail(NewImage) 'Put the background picture thumnail in
                ToolTip1.SetToolTip(pbxBackgroundThum, ImageFile)
            End If
        End With
    End Sub

    Private Sub btnSetDefaultImage_Click(sender As Object, e As EventArgs) Handles btnSetDefaultImage.Click
        ' This local shadows the field of the same name, which is why the field is set through Me
        ' at the end of the branch.
        Dim ImageFile As String = My.Application.Info.DirectoryPath & "/Grafix/DefaultBackground.png"
        If File_Exists(ImageFile, False) Then
            pbxBackgroundThum.BackgroundImageLayout = ImageLayout.Zoom
            ReplaceThumbnail(Image.FromFile(ImageFile)) 'Put the background picture thumnail in
            ToolTip1.SetToolTip(pbxBackgroundThum, ImageFile)
            Me.ImageFile = ImageFile
        Else
            MsgBox("The default Image cannot be found.", vbOKOnly + vbInformation, "Error Loading Image")
            ' A missing default file clears the stored path and the preview rather than keeping
            ' the old image.
            Me.ImageFile = ""
            ReplaceThumbnail(Nothing)
            ToolTip1.SetToolTip(pbxBackgroundThum, "")
        End If
    End Sub

    ''' <summary>
    ''' The new image is swapped in before the old one is disposed, so the picture box never holds a
    ''' disposed image. Images from Image.FromFile keep their file open until they are disposed.
    ''' </summary>
    Private Sub ReplaceThumbnail(NewImage As Image)
        Dim OldImage As Image = pbxBackgroundThum.BackgroundImage
        pbxBackgroundThum.BackgroundImage = NewImage
        If OldImage IsNot Nothing Then OldImage.Dispose()
    End Sub

    Private Sub frmBackground_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' This releases whichever image ReplaceThumbnail or Load left in the preview.
        If pbxBackgroundThum.BackgroundImage IsNot Nothing Then pbxBackgroundThum.BackgroundImage.Dispose()
    End Sub
    Private Sub btnSingersListColourSet_Click(sender As Object, e As EventArgs) Handles btnSingersListColourSet.Click
        ColorDialog1.Color = StringToColor(Singer_MessageList_Color)
        ColorDialog1.FullOpen = True
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblListTextColor.BackColor = ColorDialog1.Color
            Singer_MessageList_Color = ColorToString(ColorDialog1.Color)
        End If
    End Sub


    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
