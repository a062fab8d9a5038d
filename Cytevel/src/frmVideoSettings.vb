''' <summary>
''' Borderless dialog that adjusts the audio renderer delay and the keep-aspect-ratio flag of
''' frmMain.AudioDjStudio1's display player, mirroring each value into Config. Load removes the
''' Win32 caption through the ShowCaption property, then fills the trackbar, label and checkbox from
''' the player and Config. The form, lblTitle and Panel1 each drag the window through the four
''' shared move fields. Scroll, the checkbox and the default button push changes to the player at
''' once.
''' </summary>
Public Class frmVideoSettings
    ''' <summary>
    ''' Pointer position recorded on MouseDown by any of the three drag surfaces, in that surface's
    ''' own client coordinates.
    ''' </summary>
    Private moveStartX As Integer
    Private moveStartY As Integer
    ''' <summary>
    ''' Despite the names, these hold the pointer's offset from the press point, recomputed on each
    ''' MouseMove and added to Location.
    ''' </summary>
    Private moveEndX As Integer
    Private moveEndY As Integer
    Private Declare Function SetWindowText Lib "user32" Alias "SetWindowTextA" (ByVal hwnd As Long, ByVal lpString As String) As Long
    Private Declare Auto Function GetWindowLong Lib "user32" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
    Private Declare Auto Function SetWindowLong Lib "user32" (ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function SetWindowPos Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Int32, ByVal y As Int32, ByVal cx As Int32, ByVal cy As Int32, ByVal wFlags As Int32) As Integer

    ''' <summary>
    ''' GWL_STYLE selects the style word for Get/SetWindowLong; WS_CAPTION is the title-bar bit pair
    ''' that ShowCaption tests and toggles.
    ''' </summary>
    Private Const GWL_STYLE = (-16)
    Private Const WS_CAPTION = &HC00000
    Private Const SWP_NOSIZE = &H1
    Private Const SWP_NOMOVE = &H2
    Private Const SWP_NOZORDER = &H4
    Private Const SWP_NOACTIVATE = &H10
    Private Const SWP_FRAMECHANGED = &H20
    ''' <summary>
    ''' These flags make SetWindowPos only re-evaluate the frame, leaving position, size, Z-order
    ''' and activation unchanged.
    ''' </summary>
    Private Const SWP_REFRESH = SWP_FRAMECHANGED Or SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOZORDER Or SWP_NOACTIVATE

    Public Property ShowCaption() As Boolean
        Get
            ' True only when every WS_CAPTION bit is set; a window with just one of the two bits
            ' reports False.
            Return CBool((GetWindowLong(Me.Handle, GWL_STYLE) And WS_CAPTION) = WS_CAPTION)
        End Get
        Set(ByVal aValue As Boolean)
            Dim aStyle As Integer = GetWindowLong(Me.Handle, GWL_STYLE)
            If aValue Then aStyle = aStyle Or WS_CAPTION Else aStyle = aStyle And Not WS_CAPTION
            SetWindowLong(Me.Handle, GWL_STYLE, aStyle)
            ' Windows does not redraw the frame after a style change through SetWindowLong;
            ' SWP_FRAMECHANGED makes the new style take effect.
            SetWindowPos(Me.Handle, New IntPtr(0), 0, 0, 0, 0, SWP_REFRESH)
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub frmVideoSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Removes the title bar; moving the window is then left to the drag handlers below.
        ShowCaption = False

        Dim i_audiovideo_sync As Integer
        With frmMain
            ' Fills i_audiovideo_sync by reference, using the same index 0 that the Set calls use.
            .AudioDjStudio1.DisplayVideoPlayer.AudioRendererDelayGet(0, i_audiovideo_sync)
        End With
        ' Setting Value raises no Scroll, so loading writes nothing back; a delay outside
        ' Minimum..Maximum throws ArgumentOutOfRangeException.
        Me.trkSync.Value = i_audiovideo_sync
        Me.lblSync.Text = i_audiovideo_sync.ToString
        ' If this differs from the designer value, CheckedChanged fires and re-applies the flag to
        ' the player.
        Me.chkAspectRatio.Checked = Config.Video_KeepAspect
    End Sub
    Private Sub frmVideoSettings_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        moveStartX = e.X
        moveStartY = e.Y
    End Sub
    Private Sub frmVideoSettings_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Example: press at (20,5), pointer at (26,8), offset (6,3) shifts the form by that much;
        ' the form then moves under the pointer, so each step adds only new motion.
        moveEndX = e.X - moveStartX
        moveEndY = e.Y - moveStartY
        ' Moves only while the left button is held and the pointer is within 15 px of the top or
        ' within 40 px of the form's bottom.
        If e.Button = Windows.Forms.MouseButtons.Left And (e.Y < 15 Or e.Y > Me.Height - 40) Then
            Me.Location = New Point(moveEndX + Me.Location.X, moveEndY + Me.Location.Y)
        End If
    End Sub
    Private Sub frmVideoSettings_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim backBrush As System.Drawing.Brush
        ' Covers the whole form, so the gradient runs vertically from black at the top to
        ' BackColor at the bottom.
        Dim r As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        backBrush = New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.Black, Me.BackColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(backBrush, r)
        backBrush.Dispose()
    End Sub
    Private Sub trkSync_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkSync.Scroll
        ' Applied live on every scroll, and stored in Config.
        frmMain.AudioDjStudio1.DisplayVideoPlayer.AudioRendererDelaySet(0, Me.trkSync.Value)
        Me.lblSync.Text = Me.trkSync.Value.ToString
        Config.Video_Sync = Me.trkSync.Value
    End Sub
    Private Sub lblTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.Click
    End Sub
    Private Sub lblTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        ' The same drag logic as the form's handlers, fed by the label's own coordinates.
        moveStartX = e.X
        moveStartY = e.Y
    End Sub
    Private Sub lblTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        moveEndX = e.X - moveStartX
        moveEndY = e.Y - moveStartY
        ' e.Y here is relative to lblTitle, but the bottom band uses the form's Height, so a
        ' shorter label drags only from its top 15 px.
        If e.Button = Windows.Forms.MouseButtons.Left And (e.Y < 15 Or e.Y > Me.Height - 40) Then
            Me.Location = New Point(moveEndX + Me.Location.X, moveEndY + Me.Location.Y)
        End If
    End Sub
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        ' Panel1 coordinates; the same shared fields as the form and label.
        moveStartX = e.X
        moveStartY = e.Y
    End Sub
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        moveEndX = e.X - moveStartX
        moveEndY = e.Y - moveStartY
        If e.Button = Windows.Forms.MouseButtons.Left And (e.Y < 15 Or e.Y > Me.Height - 40) Then
            Me.Location = New Point(moveEndX + Me.Location.X, moveEndY + Me.Location.Y)
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
    Private Sub chkAspectRatio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAspectRatio.CheckedChanged
        ' Stores the flag first, then applies it to the player's stream 0.
        Config.Video_KeepAspect = chkAspectRatio.Checked
        frmMain.AudioDjStudio1.DisplayVideoPlayer.VideoStreamKeepAspectRatio(0, chkAspectRatio.Checked)
    End Sub
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' Restores the default delay, 0 ms (the value KJ.xml gives when it holds none), and applies
        ' and stores it as a scroll does.
        Me.trkSync.Value = 0
        ' Setting Value raises no Scroll, so the handler is called directly to apply the delay and
        ' store it.
        trkSync_Scroll(trkSync, e)
    End Sub
End Class
