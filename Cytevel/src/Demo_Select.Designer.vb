<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Demo_Select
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Demo_Select))
        Me.lblMessage = New System.Windows.Forms.Label
        Me.cmdPurchase = New System.Windows.Forms.Button
        Me.cmdEnterLicence = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.btnCloudPorSub = New System.Windows.Forms.Button
        Me.btnCytevelSubscription = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblMessage.Location = New System.Drawing.Point(27, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(390, 81)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Cytevel is running as a free trial, there are ‘n’ days left until the trial perio" & _
            "d expires."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdPurchase
        '
        Me.cmdPurchase.AutoEllipsis = True
        Me.cmdPurchase.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.cmdPurchase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPurchase.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPurchase.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdPurchase.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdPurchase.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdPurchase.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdPurchase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPurchase.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPurchase.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdPurchase.Location = New System.Drawing.Point(27, 104)
        Me.cmdPurchase.Name = "cmdPurchase"
        Me.cmdPurchase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPurchase.Size = New System.Drawing.Size(120, 60)
        Me.cmdPurchase.TabIndex = 148
        Me.cmdPurchase.Text = "Purchase Cytevel"
        Me.cmdPurchase.UseVisualStyleBackColor = False
        '
        'cmdEnterLicence
        '
        Me.cmdEnterLicence.AutoEllipsis = True
        Me.cmdEnterLicence.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.cmdEnterLicence.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdEnterLicence.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEnterLicence.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdEnterLicence.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdEnterLicence.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdEnterLicence.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdEnterLicence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEnterLicence.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnterLicence.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdEnterLicence.Location = New System.Drawing.Point(162, 104)
        Me.cmdEnterLicence.Name = "cmdEnterLicence"
        Me.cmdEnterLicence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEnterLicence.Size = New System.Drawing.Size(120, 60)
        Me.cmdEnterLicence.TabIndex = 149
        Me.cmdEnterLicence.Text = "Enter Licence Details"
        Me.cmdEnterLicence.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.AutoEllipsis = True
        Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdClose.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdClose.Location = New System.Drawing.Point(297, 104)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(120, 60)
        Me.cmdClose.TabIndex = 150
        Me.cmdClose.Text = "Use Cytevel Demo"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'btnCloudPorSub
        '
        Me.btnCloudPorSub.AutoEllipsis = True
        Me.btnCloudPorSub.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnCloudPorSub.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloudPorSub.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCloudPorSub.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnCloudPorSub.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.btnCloudPorSub.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCloudPorSub.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnCloudPorSub.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloudPorSub.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloudPorSub.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnCloudPorSub.Location = New System.Drawing.Point(229, 181)
        Me.btnCloudPorSub.Name = "btnCloudPorSub"
        Me.btnCloudPorSub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCloudPorSub.Size = New System.Drawing.Size(188, 60)
        Me.btnCloudPorSub.TabIndex = 152
        Me.btnCloudPorSub.Text = "Karaoke Cloud Pro Subscription Login / Signup"
        Me.btnCloudPorSub.UseVisualStyleBackColor = False
        Me.btnCloudPorSub.Visible = False
        '
        'btnCytevelSubscription
        '
        Me.btnCytevelSubscription.AutoEllipsis = True
        Me.btnCytevelSubscription.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnCytevelSubscription.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCytevelSubscription.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCytevelSubscription.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnCytevelSubscription.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.btnCytevelSubscription.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCytevelSubscription.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnCytevelSubscription.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCytevelSubscription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCytevelSubscription.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnCytevelSubscription.Location = New System.Drawing.Point(30, 181)
        Me.btnCytevelSubscription.Name = "btnCytevelSubscription"
        Me.btnCytevelSubscription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCytevelSubscription.Size = New System.Drawing.Size(182, 60)
        Me.btnCytevelSubscription.TabIndex = 153
        Me.btnCytevelSubscription.Text = " Cytevel Subscription" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Login or Signup"
        Me.btnCytevelSubscription.UseVisualStyleBackColor = False
        Me.btnCytevelSubscription.Visible = False
        '
        'Demo_Select
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(442, 264)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCytevelSubscription)
        Me.Controls.Add(Me.btnCloudPorSub)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdEnterLicence)
        Me.Controls.Add(Me.cmdPurchase)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Demo_Select"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cytevel Demo Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Public WithEvents cmdPurchase As System.Windows.Forms.Button
    Public WithEvents cmdEnterLicence As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents btnCloudPorSub As System.Windows.Forms.Button
    Public WithEvents btnCytevelSubscription As System.Windows.Forms.Button
End Class
