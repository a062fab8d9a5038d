''' <summary>
''' Draws the user's eye to a window by flashing its caption, which the taskbar button shows
''' too: the caption is swapped with a marked one on every tick until the flashes are done.
''' </summary>
Module ApplicationFlash

    Private WithEvents FlashTimer As New System.Windows.Forms.Timer With {.Interval = 500}
    Private FlashForm As Form
    Private FlashCaption As String
    Private TicksLeft As Integer

    ''' <summary>
    ''' Flashes the form whose handle is hwnd Count times. A Count of 0 stops the flashing and puts
    ''' the caption back.
    ''' </summary>
    Public Sub FlashIcon(ByVal hwnd As Integer, ByVal Count As Integer)
        StopFlash()
        If Count > 0 Then
            FlashForm = TryCast(Control.FromHandle(New IntPtr(hwnd)), Form)
            If FlashForm IsNot Nothing Then
                FlashCaption = FlashForm.Text
                TicksLeft = Count * 2
                FlashTimer.Start()
            End If
        End If
    End Sub

    Private Sub StopFlash()
        FlashTimer.Stop()
        If FlashForm IsNot Nothing AndAlso Not FlashForm.IsDisposed Then FlashForm.Text = FlashCaption
        FlashForm = Nothing
    End Sub

    Private Sub FlashTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles FlashTimer.Tick
        TicksLeft -= 1
        If TicksLeft <= 0 Or FlashForm.IsDisposed Then
            StopFlash()
        ElseIf TicksLeft Mod 2 = 1 Then
            FlashForm.Text = "*** " & FlashCaption & " ***"
        Else
            FlashForm.Text = FlashCaption
        End If
    End Sub

End Module
