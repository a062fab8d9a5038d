' Shows the page at URL in a form whose close box is greyed, so it is left through the OK button.
' Load hides the browser behind a wait cursor until DocumentCompleted shows it. Resize re-greys
' the close item and lays out the controls. URL must be set before loading, since a Uri is built
' from it.
Imports System.Runtime.InteropServices

Public Class frmWebBrowser

    <DllImportAttribute("user32")> _
    Private Shared Function GetSystemMenu(ByVal hwnd As Integer, ByVal revert As Integer) As Integer
    End Function
    <DllImportAttribute("user32")> _
    Private Shared Function EnableMenuItem(ByVal menu As Integer, _
                                           ByVal ideEnableItem As Integer, _
                                           ByVal enable As Integer) As Integer
    End Function
    'Define constants that define the X button
    Const SC_CLOSE As Integer = &HF060
    Const MF_BYCOMMAND As Integer = &H0
    'Define constants you use with the EnableMenuItem API to 
    'enable or disable menu commands
    Const MF_GRAYED As Integer = &H1
    Const MF_ENABLED As Integer = &H0
    Public Shared Sub Disable(ByVal form As Form)
        ' Greys Close in the window's system menu, which also disables the title-bar X.
        ' EnableMenuItem returns the previous state, so only -1, meaning no such item, throws.
        Select Case EnableMenuItem(GetSystemMenu(CInt(form.Handle.ToInt32()), MF_BYCOMMAND), SC_CLOSE, MF_GRAYED)
            Case MF_ENABLED
            Case MF_GRAYED
            Case -1
                Throw New Exception("The Close menu item does not exist.")
        End Select
    End Sub
    Public URL As String

    Private Sub frmWebBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Disable(Me)


        btnOk.ForeColor = Color.DarkOrange
        btnOk.BackColor = Color.Transparent
        btnOk.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
        btnOk.FlatAppearance.MouseDownBackColor = FrmMain.Close1.FlatAppearance.MouseDownBackColor
        btnhome.ForeColor = Color.DarkOrange
        btnhome.BackColor = Color.Transparent
        btnhome.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
        btnhome.FlatAppearance.MouseDownBackColor = FrmMain.Close1.FlatAppearance.MouseDownBackColor
        Me.Width = 1015
        Me.Height = 700
        WebBrowser1.Visible = False
        WebBrowser1.Url = New Uri(URL)
        Me.Cursor = Cursors.WaitCursor
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' If the other form is not already shown, it opens modally with StartMask set and its
        ' checkbox and sign-up button hidden. These are restored after it closes, and this form
        ' hides first.
        If Not KaraokeCloudProForm1.Visible Then
            KaraokeCloudProForm1.StartMask = True
            KaraokeCloudProForm1.ForceEnable = True
            KaraokeCloudProForm1.Visible = False
            KaraokeCloudProForm1.cbxEnable.Visible = False
            KaraokeCloudProForm1.btnSignUp.Visible = False
            Me.Hide()
            KaraokeCloudProForm1.ShowDialog(Me)
            KaraokeCloudProForm1.StartMask = False
            KaraokeCloudProForm1.cbxEnable.Visible = True
            KaraokeCloudProForm1.btnSignUp.Visible = True
        End If
        Me.Close()
    End Sub
    Private Sub frmWebBrowser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Re-disabling on every resize keeps the X grey. For example, a 1015 by 700 form gives a
        ' 1007 by 620 browser, with OK at left 915 and top 630.
        Disable(Me)
        WebBrowser1.Width = Me.Width - 8
        WebBrowser1.Height = Me.Height - 80
        btnOk.Left = Me.Width - 100
        btnOk.Top = Me.Height - 70
        btnhome.Left = Me.Width - 175
        btnhome.Top = Me.Height - 70
        ' Centres Label1 on the form by taking half of each form dimension minus half the label's.
        Label1.Top = ((Me.Height / 2)) - (Label1.Height / 2)
        Label1.Left = ((Me.Width / 2)) - (Label1.Width / 2)
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        WebBrowser1.Visible = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnhome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhome.Click
        WebBrowser1.Url = New Uri(URL)
    End Sub

End Class
