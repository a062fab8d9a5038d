' Drives a secondary display window that shows an upcoming-singers list, a bottom ticker strip and
' a video area over a stretched background picture. Load parents the labels and ticker to
' pbxBackground and applies colours and images from Config. Resize and Shown reset iDelay and
' start Timer1. From its third tick, Timer1 lays out every control from the form's current size,
' removes or restores the caption to match the window state, and disables itself once
' audioDjStudio1 is set. Mouse-down handlers record a grab point that the mouse-move handlers use
' to drag the window, and a user close only hides the form.
Imports Microsoft.VisualBasic.Compatibility.VB6

Friend Class Form3
    Inherits System.Windows.Forms.Form

    Dim newPoint As New Point
    Dim a, b As Integer
    ''' <summary>
    ''' moveStartX/Y hold the cursor position inside the pressed control at mouse-down. moveEndX/Y
    ''' hold how far the cursor is from that point at the latest mouse-move, which is how far the
    ''' window is shifted.
    ''' </summary>
    Dim moveStartX, moveStartY, moveEndX, moveEndY As Integer
    Dim bMouseDown As Boolean 'flag to show whether mouse button is pressed, for any control
    ''' <summary>
    ''' Counts Timer1 ticks since the latest Resize or Shown; the layout in Timer1_Tick runs only
    ''' once this exceeds 2.
    ''' </summary>
    Dim iDelay As Integer
    ''' <summary>
    ''' While this is Nothing, Timer1_Tick stops just before moving the video window, so Timer1 is
    ''' never disabled and the layout repeats on every tick.
    ''' </summary>
    Friend audioDjStudio1 As AudioDjStudio.AudioDjStudio

    ''' <summary>
    ''' Applies one colour string to the Next Up label, the five number labels and the five singer
    ''' labels. If any assignment throws, the Catch sets all eleven labels to white, so a bad string
    ''' cannot leave some labels coloured and others not.
    ''' </summary>
    Public Sub SetTextColor(ByVal Color As String)
        Try
            Me.lblNextUp.ForeColor = StringToColor(Color)
            Me.lbl1.ForeColor = StringToColor(Color)
            Me.lbl2.ForeColor = StringToColor(Color)
            Me.lbl3.ForeColor = StringToColor(Color)
            Me.lbl4.ForeColor = StringToColor(Color)
            Me.lbl5.ForeColor = StringToColor(Color)
            Me._lblSinger_No_0.ForeColor = StringToColor(Color)
            Me._lblSinger_No_1.ForeColor = StringToColor(Color)
            Me._lblSinger_No_2.ForeColor = StringToColor(Color)
            Me._lblSinger_No_3.ForeColor = StringToColor(Color)
            Me._lblSinger_No_4.ForeColor = StringToColor(Color)
        Catch ex As Exception
            Me.lblNextUp.ForeColor = System.Drawing.Color.White
            Me.lbl1.ForeColor = System.Drawing.Color.White
            Me.lbl2.ForeColor = System.Drawing.Color.White
            Me.lbl3.ForeColor = System.Drawing.Color.White
            Me.lbl4.ForeColor = System.Drawing.Color.White
            Me.lbl5.ForeColor = System.Drawing.Color.White
            Me._lblSinger_No_0.ForeColor = System.Drawing.Color.White
            Me._lblSinger_No_1.ForeColor = System.Drawing.Color.White
            Me._lblSinger_No_2.ForeColor = System.Drawing.Color.White
            Me._lblSinger_No_3.ForeColor = System.Drawing.Color.White
            Me._lblSinger_No_4.ForeColor = System.Drawing.Color.White
        End Try
    End Sub

#Region "Private Declarations"

    ''' <summary>
    ''' Win32 style access used only by ShowCaption to read and rewrite the style bits of this
    ''' form's handle.
    ''' </summary>
    Private Declare Auto Function GetWindowLong Lib "user32" _
    Alias "GetWindowLong" _
(ByVal hWnd As IntPtr, _
ByVal nIndex As Integer) As Integer

    Private Declare Auto Function SetWindowLong Lib "user32" _
    Alias "SetWindowLong" _
(ByVal hWnd As IntPtr, _
ByVal nIndex As Integer, _
ByVal dwNewLong As Integer) As Integer

    Private Declare Function SetWindowPos Lib "user32.dll" _
    (ByVal hWnd As IntPtr, _
    ByVal hWndInsertAfter As IntPtr, _
    ByVal x As Integer, _
    ByVal y As Integer, _
    ByVal cx As Integer, _
    ByVal cy As Integer, _
    ByVal wFlags As Integer) As Integer

    Private Const GWL_STYLE As Integer = (-16)
    Private Const WS_CAPTION As Integer = &HC00000
    Private Const SWP_NOSIZE As Integer = &H1
    Private Const SWP_NOMOVE As Integer = &H2
    Private Const SWP_NOZORDER As Integer = &H4
    Private Const SWP_NOACTIVATE As Integer = &H10
    Private Const SWP_FRAMECHANGED As Integer = &H20

    ''' <summary>
    ''' With these flags SetWindowPos keeps size, position, Z order and activation unchanged and
    ''' only applies the changed frame, so the zero coordinates ShowCaption passes are ignored.
    ''' </summary>
    Private Const SWP_REFRESH As Integer = SWP_NOACTIVATE Or _
    SWP_NOSIZE Or _
    SWP_NOMOVE Or _
    SWP_NOZORDER Or _
    SWP_FRAMECHANGED

#End Region

    ''' <summary>
    ''' Toggles between Normal and Maximized; DoEvents lets the resulting resize messages run at
    ''' once, and Form3_Resize then restarts the delayed layout.
    ''' </summary>
    Private Sub Form3_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.DoubleClick

        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
            Application.DoEvents()
        Else
            Me.WindowState = FormWindowState.Normal
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' While the left button is held, the form moves by the cursor's offset from the grab point.
    ''' Example: grabbed at (100, 50) and now at (110, 45), the form moves 10 right and 5 up, which
    ''' puts the cursor back at the grab point for the next event.
    ''' </summary>
    Private Sub Form3_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        moveEndX = eventArgs.X - moveStartX
        moveEndY = eventArgs.Y - moveStartY
        If (eventArgs.Button = MouseButtons.Left) Then
            Me.Location = New Point(moveEndX + Me.Location.X, moveEndY + Me.Location.Y)
        End If
        Exit Sub
    End Sub

    Public Property ShowCaption() As Boolean
        Get
            ' True only when every bit of WS_CAPTION is present in the style.
            Return (GetWindowLong(Handle, GWL_STYLE) And _
                WS_CAPTION) = WS_CAPTION
        End Get
        Set(ByVal Value As Boolean)
            Dim windowLong As Integer = _
                GetWindowLong(Handle, GWL_STYLE)
            ' Sets or clears only the WS_CAPTION bits and leaves every other style bit as read.
            If Value Then windowLong = _
                windowLong Or WS_CAPTION Else _
                windowLong = windowLong And Not WS_CAPTION
            SetWindowLong(Handle, GWL_STYLE, windowLong)
            ' A changed frame style is not applied until the frame is recalculated, which
            ' SWP_FRAMECHANGED in SWP_REFRESH forces.
            SetWindowPos(Handle, System.IntPtr.Zero, _
                0, 0, 0, 0, SWP_REFRESH)
        End Set
    End Property

    Private Sub Form3_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' Each resize restarts the count, so the layout runs three ticks after the last size
        ' change instead of on every step of a drag-resize.
        iDelay = 0
        Timer1.Enabled = True
    End Sub

    Sub ChangeFont(ByVal NewFont As String)

        ' Repositions the ticker and its mask for the current height without involving Timer1.
        ' Example: a form 600 high gives Top 528 and Height 40.
        txtBtmTicker.Top = Me.Height * 0.88

        txtBtmTicker.Height = Me.Height / 15

        ' With AutoSize on, the ticker takes the width of its text. That width plus the form width
        ' becomes the fixed width once AutoSize is off. Example: text 800 wide on a 1024-wide form
        ' gives 1824.
        txtBtmTicker.AutoSize = True
        Dim i As Long
        i = txtBtmTicker.Width
        txtBtmTicker.AutoSize = False
        txtBtmTicker.Width = i + Me.Width
        txtBtmTicker.Height = Me.Height / 15

        PictureBox3.Height = txtBtmTicker.Height
        PictureBox1.Height = txtBtmTicker.Height

        ' LBLMask spans the whole form width at the ticker's top and height. SendToBack puts it
        ' under its siblings, including the ticker.
        LBLMask.Left = 1
        LBLMask.Width = Me.Width
        LBLMask.Top = txtBtmTicker.Top
        LBLMask.Height = txtBtmTicker.Height

        LBLMask.SendToBack()
    End Sub

    Private Sub Form3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' Records the grab point in form coordinates for Form3_MouseMove.
        moveStartX = e.X
        moveStartY = e.Y
    End Sub

    ''' <summary>
    ''' Same drag as Form3_MouseMove, measured in the label's coordinates; the label moves with the
    ''' form, so the arithmetic is unchanged.
    ''' </summary>
    Private Sub lblNextUp_MouseMove(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles lblNextUp.MouseMove

        moveEndX = EventArgs.X - moveStartX
        moveEndY = EventArgs.Y - moveStartY
        If (EventArgs.Button = MouseButtons.Left) Then
            Me.Location = New Point(moveEndX + Me.Location.X, moveEndY + Me.Location.Y)
        End If
        Exit Sub

    End Sub


    Private Sub _lblSinger_Name_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub _lblSinger_Name_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Records the grab point in the pressed label's coordinates, as the form and lblNextUp
        ' handlers do.
        moveStartX = e.X
        moveStartY = e.Y
    End Sub

    Private Sub _lblSinger_Name_0_MouseMove(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs)

        moveEndX = EventArgs.X - moveStartX
        moveEndY = EventArgs.Y - moveStartY
        If (EventArgs.Button = MouseButtons.Left) Then
            Me.Location = New Point(moveEndX + Me.Location.X, moveEndY + Me.Location.Y)
        End If
        Exit Sub

    End Sub


    Private Sub _lblSinger_Song_0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        moveStartX = e.X
        moveStartY = e.Y
    End Sub

    Private Sub _lblSinger_Song_0_MouseMove(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs)

        moveEndX = EventArgs.X - moveStartX
        moveEndY = EventArgs.Y - moveStartY
        If (EventArgs.Button = MouseButtons.Left) Then
            Me.Location = New Point(moveEndX + Me.Location.X, moveEndY + Me.Location.Y)
        End If
        Exit Sub

    End Sub


    Private Sub lblNextUp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblNextUp.MouseDown

        moveStartX = e.X
        moveStartY = e.Y
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sBackGround As String = ""
        ' pbxBackground copies the form's background image and first covers the form 10 pixels
        ' short in each direction.
        pbxBackground.Image = Me.BackgroundImage
        pbxBackground.Top = 0
        pbxBackground.Left = 0
        pbxBackground.Height = Me.Height - 10
        pbxBackground.Width = Me.Width - 10

        picVideoBox.Top = 0
        picVideoBox.Left = 0
        picVideoBox.Height = Me.Height - 10
        picVideoBox.Width = Me.Width - 10

        ' Dark default ribbon colour for the ticker and mask, replaced below when
        ' Screen2BackgroundImage is set.
        txtBtmTicker.BackColor = Color.FromArgb(23, 23, 23)
        LBLMask.BackColor = Color.FromArgb(23, 23, 23)

        ' Making these controls children of pbxBackground draws them over its picture, and their
        ' positions are then relative to it.
        lblNextUp.Parent = pbxBackground
        txtBtmTicker.Parent = pbxBackground
        LBLMask.Parent = pbxBackground
        PictureBox1.Parent = pbxBackground
        PictureBox3.Parent = pbxBackground

        _lblSinger_No_0.Parent = pbxBackground
        _lblSinger_No_1.Parent = pbxBackground
        _lblSinger_No_2.Parent = pbxBackground
        _lblSinger_No_3.Parent = pbxBackground
        _lblSinger_No_4.Parent = pbxBackground

        Dim i As Long
        Try
            ' When BackGround.txt exists, frmConfig.GetBackground supplies an image path. An empty
            ' path is skipped, and any load failure is swallowed, leaving the existing background.
            If Basicfunctions.File_Exists((UserPath & "\" & My.Application.Info.Title & "\" & "BackGround.txt"), False) Then
                sBackGround = frmConfig.GetBackground
                If sBackGround <> "" Then Me.BackgroundImage = Image.FromFile(sBackGround)
            End If
        Catch
        End Try
        ' The slide the backgrounds dialog set at default (startup), shown as its double-click shows it.
        If Config.Screen2BackgroundImage <> "" Then
            ' The image file replaces the background only if it exists. The ticker colours apply
            ' whenever the setting is non-empty, and the mask copies the ribbon colour.
            If Basicfunctions.File_Exists(Config.Screen2BackgroundImage, False) Then Me.BackgroundImage = Image.FromFile(Config.Screen2BackgroundImage)
            txtBtmTicker.ForeColor = StringToColor(Config.Screen2TickerTxtColor)
            txtBtmTicker.BackColor = StringToColor(Config.Screen2TickerRibbonColor)
            LBLMask.BackColor = txtBtmTicker.BackColor
        End If


        ' The ticker and its mask are always shown or hidden together.
        If Config.TickerEnable Then
            txtBtmTicker.Visible = True
            LBLMask.Visible = True
        Else
            txtBtmTicker.Visible = False
            LBLMask.Visible = False
        End If

        ' Falls back to white labels if Config.Screen2TxtColor cannot be converted.
        SetTextColor(Config.Screen2TxtColor)


        ' Same widening as ChangeFont, done here once; Timer1_Tick repeats it on each layout pass.
        txtBtmTicker.AutoSize = True
        i = txtBtmTicker.Width
        txtBtmTicker.AutoSize = False
        txtBtmTicker.Width = i + Me.Width

    End Sub


    Private Sub Form3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub


    Private Sub lblNextUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNextUp.Click

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i As Integer

        ' Example: after Resize sets iDelay to 0, the ticks give 1, 2, 3, and only the third
        ' passes the check.
        iDelay = iDelay + 1
        If iDelay > 2 Then

            ' The caption is removed while the window is not Normal, and a Normal window always
            ' regains its frame.
            If Not (Me.WindowState = FormWindowState.Normal) Then
                ShowCaption = False
            Else
                ShowCaption = True
            End If

            For i = 0 To 4

                lblSinger_No(CShort(i)).Refresh()

            Next


            If Not (Me.WindowState = FormWindowState.Normal) Then

                ' The restore button appears only when the window is not Normal. Clicking it sets
                ' Normal, and that resize restarts the layout that restores the caption and hides
                ' the button.
                btnRestore.Visible = True

                btnRestore.BringToFront()

            Else
                btnRestore.Visible = False
            End If

            ' Example: a 1200 by 900 form gives Left and Top about 75, Width about 1000 and Height
            ' about 180. The twips round trip keeps these ratios in pixels.
            lblNextUp.Top = TwipsToPixelsY(PixelsToTwipsY(Me.Height) / 12)
            lblNextUp.Left = TwipsToPixelsX(PixelsToTwipsX(Me.Width) / 16)
            lblNextUp.Width = TwipsToPixelsX(PixelsToTwipsX(Me.Width) / 1.2)
            lblNextUp.Height = TwipsToPixelsY(PixelsToTwipsY(Me.Height) / 5)

            ' With auto-karaoke run checked and CloudProLogin true, FontChangeSize receives the
            ' width in twips over 650 instead of 420, and the label drops to a ninth of the
            ' height.
            If FrmMain.mnuAutoKaraokeRun.CheckState = System.Windows.Forms.CheckState.Checked And CloudProLogin Then
                lblNextUp.Font = FontChangeSize(lblNextUp.Font, PixelsToTwipsX(Me.Width) / 650)
                lblNextUp.Top = TwipsToPixelsY(PixelsToTwipsY(Me.Height) / 9)
            Else
                lblNextUp.Font = FontChangeSize(lblNextUp.Font, PixelsToTwipsX(Me.Width) / 420)
            End If

            ' Row 0 sits at a quarter of the height and row 4 at two thirds. Row 2 bisects them,
            ' and rows 1 and 3 bisect each half. Example: a height of 900 gives rows at about 225,
            ' 318, 412, 506 and 600.
            lblSinger_No(0).Top = TwipsToPixelsY(PixelsToTwipsY(Me.Height) / 4)
            lblSinger_No(4).Top = TwipsToPixelsY(PixelsToTwipsY(Me.Height) / 1.5)

            lblSinger_No(2).Top = (lblSinger_No(4).Top - lblSinger_No(0).Top) / 2 + lblSinger_No(0).Top
            lblSinger_No(1).Top = (lblSinger_No(2).Top - lblSinger_No(0).Top) / 2 + lblSinger_No(0).Top
            lblSinger_No(3).Top = (lblSinger_No(4).Top - lblSinger_No(2).Top) / 2 + lblSinger_No(2).Top


            ' The number labels share the singer rows.
            lbl1.Top = lblSinger_No(0).Top
            lbl2.Top = lblSinger_No(1).Top
            lbl3.Top = lblSinger_No(2).Top
            lbl4.Top = lblSinger_No(3).Top
            lbl5.Top = lblSinger_No(4).Top
            ' Re-copied on each pass so a background changed since Load is shown.
            pbxBackground.Image = Me.BackgroundImage

            ' Trims pbxBackground per window state and per KjEnvironment.OS value. Normal
            ' subtracts more height because the caption was restored above, and Me.Height includes
            ' it.
            If Not (Me.WindowState = FormWindowState.Normal) Then
                pbxBackground.Top = 2

                If KjEnvironment.OS = "WinXP" Then

                    pbxBackground.Height = Me.Height - 11
                    pbxBackground.Width = Me.Width - 8
                Else
                    pbxBackground.Height = Me.Height - 18
                    pbxBackground.Width = Me.Width - 15
                End If

            Else
                pbxBackground.Top = 0

                If KjEnvironment.OS = "WinXP" Then

                    pbxBackground.Height = Me.Height - 34
                    pbxBackground.Width = Me.Width - 8
                Else
                    pbxBackground.Height = Me.Height - 38
                    pbxBackground.Width = Me.Width - 14
                End If


            End If


            pbxBackground.Left = 0
            pbxBackground.SizeMode = PictureBoxSizeMode.StretchImage

            If FrmMain.CDG_Settings.DisplayBorder And Me.WindowState = FormWindowState.Maximized Then
                picVideoBox.Top = 35
                picVideoBox.Left = 35
                picVideoBox.Height = Me.Height - 70
                picVideoBox.Width = Me.Width - 70

            Else
                picVideoBox.Top = 0
                picVideoBox.Left = 0
                picVideoBox.Height = Me.Height - 10
                picVideoBox.Width = Me.Width - 10

            End If

            For i = 0 To 4

                ' Example: a 1200-wide form gives Left about 132 and Width 1200 - 132 - 20 = 1048.
                ' FontChangeSize then receives that width in twips over 668.36.
                lblSinger_No(CShort(i)).Left = TwipsToPixelsX(PixelsToTwipsX(Me.Width) / 9.1)
                lblSinger_No(CShort(i)).Width = Me.Width - lblSinger_No(CShort(i)).Left - 20

                lblSinger_No(CShort(i)).Font = FontChangeSize(lblSinger_No(CShort(i)).Font, PixelsToTwipsX(lblSinger_No(CShort(i)).Width) / 668.36)


                lblSinger_No(CShort(i)).Height = TwipsToPixelsY(PixelsToTwipsY(Me.Height) / 8.5)

                lblSinger_No(CShort(i)).BringToFront()
            Next

            ' The number labels copy row 0's font. Each is placed lbl1.Width left of the singer
            ' column, so all five share one left edge.
            lbl1.Font = lblSinger_No(0).Font
            lbl2.Font = lblSinger_No(0).Font
            lbl3.Font = lblSinger_No(0).Font
            lbl4.Font = lblSinger_No(0).Font
            lbl5.Font = lblSinger_No(0).Font

            lbl1.Left = lblSinger_No(0).Left - lbl1.Width
            lbl2.Left = lblSinger_No(0).Left - lbl1.Width
            lbl3.Left = lblSinger_No(0).Left - lbl1.Width
            lbl4.Left = lblSinger_No(0).Left - lbl1.Width
            lbl5.Left = lblSinger_No(0).Left - lbl1.Width

            ' The ticker sits 30 pixels higher in Normal state. Example: height 900 gives Top 792
            ' when maximized and 762 when Normal.
            If Not (Me.WindowState = FormWindowState.Normal) Then
                txtBtmTicker.Top = Me.Height * 0.88
            Else
                txtBtmTicker.Top = Me.Height * 0.88 - 30
            End If

            txtBtmTicker.Height = Me.Height / 15
            ' The ticker's font is derived from its height, which is a fifteenth of the form
            ' height.
            txtBtmTicker.Font = FontChangeSize(txtBtmTicker.Font, PixelsToTwipsX(txtBtmTicker.Height) / 30.28)

            txtBtmTicker.AutoSize = True
            Dim i2 As Long
            i2 = txtBtmTicker.Width
            txtBtmTicker.AutoSize = False
            txtBtmTicker.Width = i2 + Me.Width
            txtBtmTicker.Height = Me.Height / 15

            PictureBox3.Height = txtBtmTicker.Height
            PictureBox1.Height = txtBtmTicker.Height
            ' PictureBox3 sits at the ticker's left end and PictureBox1 at its right end, both
            ' matching its height. Example: width 1200 gives widths 24 and 34, with PictureBox1 at
            ' Left 1166.
            PictureBox3.Left = 0
            PictureBox3.Top = txtBtmTicker.Top
            PictureBox1.Top = txtBtmTicker.Top
            PictureBox3.Width = Me.Width / 50
            PictureBox1.Width = PictureBox3.Width + 10
            PictureBox1.Left = Me.Width - PictureBox1.Width

            LBLMask.Left = 1
            LBLMask.Width = Me.Width
            LBLMask.Top = txtBtmTicker.Top
            LBLMask.Height = txtBtmTicker.Height

            LBLMask.SendToBack()
            lblNextUp.Refresh()
            Dim iAdd As Object
            ' picVideoBox starts iAdd pixels left of the form and is widened by the same amount,
            ' so its right edge stays at the form's width. Example: width 1040 gives iAdd 20, Left
            ' -20 and Width 1060.
            iAdd = Me.Width / 52
            picVideoBox.Top = 0
            picVideoBox.Left = -iAdd
            picVideoBox.Width = Me.Width + iAdd
            picVideoBox.Height = Me.Height


            If audioDjStudio1 Is Nothing Then Exit Sub

            ' The player's video window gets picVideoBox's width and height, and
            ' FrmMain.CDGVideoResize receives the same iAdd offset.
            Call audioDjStudio1.DisplayVideoPlayer.VideoWindowMove(0, CInt(FrmMain.Window_Secondary), 0, 0, picVideoBox.Width, picVideoBox.Height)
            FrmMain.CDGVideoResize(iAdd)

            Me.Refresh()

            ' Only after a full pass does Timer1 stop, so the next layout waits for another Resize
            ' or Shown.
            Timer1.Enabled = False

            ' The end pieces are raised above the ticker last so it cannot cover them.
            PictureBox1.BringToFront()
            PictureBox3.BringToFront()
        End If
    End Sub

    Private Sub _lblSinger_Song_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Form3_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Raises the end pieces again once a drag-resize finishes.
        PictureBox1.BringToFront()
        PictureBox3.BringToFront()
    End Sub

    Private Sub pbxBackground_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxBackground.Click

    End Sub


    Private Sub Form3_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Starts the same delayed layout as Resize, so the first layout uses the size the form is
        ' shown at.
        iDelay = 0
        Timer1.Enabled = True
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Exit Sub
    End Sub

    Private Sub Form3_RegionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.RegionChanged

    End Sub

    ''' <summary>
    ''' The user's close only hides the form, and the main form's Screen 2 checkbox is cleared to
    ''' match; at the program's exit the form closes.
    ''' </summary>
    Private Sub Form3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Other close reasons, such as an application exit or a Windows shutdown, fall through and
        ' the form really closes.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
        FrmMain.ChkScreen2.Checked = False
    End Sub

    Private Sub picVideoBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picVideoBox.Click

    End Sub

    Private Sub picVideoBox_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVideoBox.MouseHover
        ' The pointer is hidden when it rests over the video area and shown again on leave; the
        ' form and background use the same pair below.
        Call Cursor.Hide()
    End Sub

    Private Sub picVideoBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVideoBox.MouseLeave
        Call Cursor.Show()
    End Sub


    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click

        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub btnRestore_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.DoubleClick
    End Sub


    Private Sub picVideoBox_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVideoBox.VisibleChanged
        If picVideoBox.Visible Then
            ' Keeps the restore button above the video box whenever the box becomes visible.
            btnRestore.BringToFront()
        End If
    End Sub

    Private Sub Form3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover
        Call Cursor.Hide()
    End Sub

    Private Sub Form3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Call Cursor.Show()
    End Sub

    Private Sub pbxBackground_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxBackground.MouseHover
        Call Cursor.Hide()
    End Sub

    Private Sub pbxBackground_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxBackground.MouseLeave
        Call Cursor.Show()
    End Sub
End Class
