<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KaraokeCloudProForm1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.btnLogin = New System.Windows.Forms.Button
        Me.btnSignUp = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.cbxEnable = New System.Windows.Forms.CheckBox
        Me.cbxAutoUpdateCase = New System.Windows.Forms.CheckBox
        Me.BtnUpdateCaseNow = New System.Windows.Forms.Button
        Me.btnSaveTo = New System.Windows.Forms.Button
        Me.lblSaveTo = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "User Name"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(90, 12)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(200, 20)
        Me.txtUserName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(90, 38)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtPassword.TabIndex = 3
        '
        'btnLogin
        '
        Me.btnLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogin.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnLogin.Location = New System.Drawing.Point(300, 10)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(80, 23)
        Me.btnLogin.TabIndex = 4
        Me.btnLogin.Text = "Log In"
        '
        'btnSignUp
        '
        Me.btnSignUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSignUp.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnSignUp.Location = New System.Drawing.Point(300, 36)
        Me.btnSignUp.Name = "btnSignUp"
        Me.btnSignUp.Size = New System.Drawing.Size(80, 23)
        Me.btnSignUp.TabIndex = 5
        Me.btnSignUp.Text = "Sign Up"
        '
        'lblStatus
        '
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(12, 66)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(368, 20)
        Me.lblStatus.TabIndex = 6
        '
        'cbxEnable
        '
        Me.cbxEnable.AutoSize = True
        Me.cbxEnable.ForeColor = System.Drawing.Color.White
        Me.cbxEnable.Location = New System.Drawing.Point(12, 94)
        Me.cbxEnable.Name = "cbxEnable"
        Me.cbxEnable.Size = New System.Drawing.Size(150, 17)
        Me.cbxEnable.TabIndex = 7
        Me.cbxEnable.Text = "Enable Karaoke Cloud Pro"
        '
        'cbxAutoUpdateCase
        '
        Me.cbxAutoUpdateCase.AutoSize = True
        Me.cbxAutoUpdateCase.ForeColor = System.Drawing.Color.White
        Me.cbxAutoUpdateCase.Location = New System.Drawing.Point(12, 120)
        Me.cbxAutoUpdateCase.Name = "cbxAutoUpdateCase"
        Me.cbxAutoUpdateCase.Size = New System.Drawing.Size(112, 17)
        Me.cbxAutoUpdateCase.TabIndex = 8
        Me.cbxAutoUpdateCase.Text = "Auto Update Case"
        '
        'BtnUpdateCaseNow
        '
        Me.BtnUpdateCaseNow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUpdateCaseNow.ForeColor = System.Drawing.Color.DarkOrange
        Me.BtnUpdateCaseNow.Location = New System.Drawing.Point(270, 116)
        Me.BtnUpdateCaseNow.Name = "BtnUpdateCaseNow"
        Me.BtnUpdateCaseNow.Size = New System.Drawing.Size(110, 23)
        Me.BtnUpdateCaseNow.TabIndex = 9
        Me.BtnUpdateCaseNow.Text = "Update Case Now"
        '
        'btnSaveTo
        '
        Me.btnSaveTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveTo.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnSaveTo.Location = New System.Drawing.Point(12, 146)
        Me.btnSaveTo.Name = "btnSaveTo"
        Me.btnSaveTo.Size = New System.Drawing.Size(80, 23)
        Me.btnSaveTo.TabIndex = 10
        Me.btnSaveTo.Text = "Save To..."
        '
        'lblSaveTo
        '
        Me.lblSaveTo.AutoEllipsis = True
        Me.lblSaveTo.ForeColor = System.Drawing.Color.White
        Me.lblSaveTo.Location = New System.Drawing.Point(100, 151)
        Me.lblSaveTo.Name = "lblSaveTo"
        Me.lblSaveTo.Size = New System.Drawing.Size(280, 18)
        Me.lblSaveTo.TabIndex = 11
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnClose.Location = New System.Drawing.Point(300, 180)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 23)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "Close"
        '
        'KaraokeCloudProForm1
        '
        Me.AcceptButton = Me.btnLogin
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(394, 215)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.btnSignUp)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.cbxEnable)
        Me.Controls.Add(Me.cbxAutoUpdateCase)
        Me.Controls.Add(Me.BtnUpdateCaseNow)
        Me.Controls.Add(Me.btnSaveTo)
        Me.Controls.Add(Me.lblSaveTo)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KaraokeCloudProForm1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Karaoke Cloud Pro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Public WithEvents btnSignUp As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents cbxEnable As System.Windows.Forms.CheckBox
    Public WithEvents cbxAutoUpdateCase As System.Windows.Forms.CheckBox
    Public WithEvents BtnUpdateCaseNow As System.Windows.Forms.Button
    Public WithEvents btnSaveTo As System.Windows.Forms.Button
    Friend WithEvents lblSaveTo As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

End Class
