' Shows a borderless window that takes a preview address from the command line, checks that it
' answers HTTP status 200, and then plays it in a WebBrowser. Load reads the address into TrackID
' and sizes the form and close button. Shown then calls PlayPreview, which calls PathExists before
' it builds the browser. On failure a message appears and the form closes itself. The mouse
' handlers share the drag flag and the grab offset to move the window.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class FrmPreviewPlayer
    'Variables used for Form Dragging
    Private IsFormBeingDragged As Boolean = False
    Private MouseDownX As Integer
    Private MouseDownY As Integer
    ''' <summary>
    ''' Default value; Load replaces it with the first command-line argument before Shown plays it.
    ''' </summary>
    Public TrackID As String = "http://d.previews.example/swf/AX00034.swf"
    Dim F_Error As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


    'Load Preview
    Public Sub PlayPreview(ByVal Previewfile As String)
       
        ' Blocks for up to the 5 second timeout in PathExists, and the browser is only created
        ' when the address answered OK.
        If PathExists((Previewfile)) Then

            WebBrowser1 = New WebBrowser()
            Try
                With WebBrowser1

                    .Top = 15

                    .Left = 15

                    .Height = 225

                    .Width = 300

                    ' Margins around the browser give 300 + 29 = 329 wide and 225 + 55 = 280 high,
                    ' the same size Load sets, so the close button stays where Load placed it.
                    Me.Width = .Width + 29


                    Me.Height = .Height + 55
                    .Navigate(TrackID)


                    Me.Controls.Add(WebBrowser1)
                    .Visible = True
                    .BringToFront()
                    


                End With

            Catch
                MsgBox("Sorry, Preview not available")
                WebBrowser1.Dispose()
                Me.Close()
                Me.Dispose()
            End Try

        Else
            MsgBox("Sorry, Preview not available")
            If WebBrowser1 IsNot Nothing Then
                WebBrowser1.Dispose()
            End If
            Me.Close()
            Me.Dispose()

            
        End If

    End Sub
    Public Function PathExists(ByVal path As String) As Boolean
        Dim fileRequest As System.Net.HttpWebRequest = Nothing
        Dim fileResponse As System.Net.HttpWebResponse = Nothing
        ' Starts as False, so any exception returns False through Exit Function, including a
        ' timeout or an error status that GetResponse raises as a WebException.
        PathExists = False
        Try
            fileRequest = System.Net.WebRequest.Create(path)
            fileRequest.Timeout = 5000
            fileResponse = fileRequest.GetResponse
            If fileResponse.StatusCode = System.Net.HttpStatusCode.OK Then
                PathExists = True
            End If
        Catch
            Exit Function
        Finally
            ' Runs on both the success path and the exception path, so the response is closed
            ' either way.
            If fileResponse IsNot Nothing Then
                fileResponse.Close()
            End If
        End Try

    End Function

    'Exit
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click, _
    btnClose.Click
        Try

            ' Wrapped in Try so that a failure while disposing the browser still lets the form
            ' close.
            WebBrowser1.Dispose()

        Catch
        End Try
        Me.Close()
        Me.Dispose()

        'Transfer control back to calling application


    End Sub


    'Handle Form dragging w/o border and title
    Private Sub FrmPreviewPlayer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then

            IsFormBeingDragged = True

            ' Grab point in the form's client coordinates, which MouseMove keeps under the cursor.
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub

    'Put something on background?!?!
    Private Sub FrmPreviewPlayer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        ' A vertical gradient from black at the top to BackColor at the bottom covers the whole
        ' form, and the brush is disposed right after use.
        Dim rBackGround As New Rectangle(0, 0, Width, Height)
        Dim myLinearGradientBrush _
           As New LinearGradientBrush(rBackGround, Color.Black, _
               BackColor, LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(myLinearGradientBrush, rBackGround)
        myLinearGradientBrush.Dispose()
    End Sub


    Private Sub FrmPreviewPlayer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Lets the form finish painting before PlayPreview blocks on the network check.
        System.Windows.Forms.Application.DoEvents()
        Me.PlayPreview(Me.TrackID)
    End Sub

    'Function: check for existence of flash
    Private Function IsFlashInstalled() As Boolean
        ' Flash counts as found if either the native key or the Wow6432Node key exists under
        ' LocalMachine.
        Dim reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim key As Microsoft.Win32.RegistryKey
        Dim keyWow64 As Microsoft.Win32.RegistryKey
        Dim found As Boolean = False
        Label1.Text = ""
        key = reg.OpenSubKey("SOFTWARE\Macromedia\FlashPlayer")
        If Not key Is Nothing Then found = True
        keyWow64 = reg.OpenSubKey("SOFTWARE\Wow6432Node\Macromedia\FlashPlayer")
        If Not keyWow64 Is Nothing Then found = True
        If Not found Then
            Label1.Text = "Flash Not Found"
            MsgBox("Unable to play Preview, Macromedia Flash not installed", MsgBoxStyle.OkOnly, "Error")
        End If

        Return found
    End Function

    'Check parameters passed
    Private Sub FrmPreviewPlayer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim args() As String
        args = System.Environment.GetCommandLineArgs()
        ' Index 0 is the executable path, so the address is args(1); with no argument, End stops
        ' the whole process.
        If args.Length > 1 Then
            TrackID = args(1).ToString
        Else
            MsgBox("No Parameters Passed.", MsgBoxStyle.OkOnly, "Error")
            End

        End If

        Me.Width = 329
        Me.Height = 280

        btnClose.ForeColor = System.Drawing.Color.DarkOrange
        btnClose.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
        btnClose.FlatAppearance.MouseDownBackColor = Color.FromArgb(10, 10, 10)

        ' With the form 329 wide, the button's right edge sits 14 pixels in, and its top is at 280
        ' - 34 = 246.
        btnClose.Left = Me.Width - btnClose.Width - 14
        btnClose.Top = Me.Height - 34

        btnClose.Visible = True

    End Sub

    'form dragging h/l
    Private Sub FrmPreviewPlayer_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If IsFormBeingDragged Then

            Dim mousePos As Point
            ' e is relative to the form, so moving the cursor 10 pixels right gives e.X -
            ' MouseDownX = 10 and shifts the form by that amount.
            mousePos.X = Location.X + (e.X - MouseDownX)
            mousePos.Y = Location.Y + (e.Y - MouseDownY)
            Location = mousePos
        End If
    End Sub

    Private Sub FrmPreviewPlayer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then

            IsFormBeingDragged = False

        End If
    End Sub


    Private Sub FlashObj_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
