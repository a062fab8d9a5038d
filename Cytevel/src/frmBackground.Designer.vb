<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackground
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
        Me.components = New System.ComponentModel.Container()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnText1Colour = New System.Windows.Forms.Button()
        Me.lblText1Colour = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnSetTransparent = New System.Windows.Forms.Button()
        Me.btnRibbonColour = New System.Windows.Forms.Button()
        Me.lblRibbonColor = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btmSetBackgroundImage = New System.Windows.Forms.Button()
        Me.btnSingersListColourSet = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblListTextColor = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSetDefaultImage = New System.Windows.Forms.Button()
        Me.pbxBackgroundThum = New System.Windows.Forms.PictureBox()
        Me.txtImageName = New System.Windows.Forms.TextBox()
        Me.lblSlideName = New System.Windows.Forms.Label()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.pbxBackgroundThum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.Color.Transparent
        Me.Cancel_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Cancel_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Button.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Cancel_Button.Location = New System.Drawing.Point(242, 258)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 14
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.Color.Transparent
        Me.OK_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.OK_Button.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.OK_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OK_Button.Location = New System.Drawing.Point(315, 258)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 13
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnText1Colour)
        Me.Panel2.Controls.Add(Me.lblText1Colour)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(264, 159)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(119, 59)
        Me.Panel2.TabIndex = 201
        '
        'btnText1Colour
        '
        Me.btnText1Colour.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnText1Colour.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnText1Colour.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnText1Colour.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnText1Colour.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnText1Colour.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnText1Colour.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnText1Colour.Location = New System.Drawing.Point(17, 19)
        Me.btnText1Colour.Name = "btnText1Colour"
        Me.btnText1Colour.Size = New System.Drawing.Size(55, 25)
        Me.btnText1Colour.TabIndex = 204
        Me.btnText1Colour.Text = "Color"
        Me.ToolTip1.SetToolTip(Me.btnText1Colour, "Set Ticker Text Color")
        Me.btnText1Colour.UseVisualStyleBackColor = False
        '
        'lblText1Colour
        '
        Me.lblText1Colour.BackColor = System.Drawing.Color.Transparent
        Me.lblText1Colour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblText1Colour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblText1Colour.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblText1Colour.Location = New System.Drawing.Point(78, 19)
        Me.lblText1Colour.Name = "lblText1Colour"
        Me.lblText1Colour.Size = New System.Drawing.Size(23, 25)
        Me.lblText1Colour.TabIndex = 201
        Me.lblText1Colour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.Location = New System.Drawing.Point(15, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 16)
        Me.Label2.TabIndex = 198
        Me.Label2.Text = "Ticker Text"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnSetTransparent)
        Me.Panel3.Controls.Add(Me.btnRibbonColour)
        Me.Panel3.Controls.Add(Me.lblRibbonColor)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(6, 159)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(252, 59)
        Me.Panel3.TabIndex = 202
        '
        'btnSetTransparent
        '
        Me.btnSetTransparent.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSetTransparent.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSetTransparent.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSetTransparent.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnSetTransparent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetTransparent.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetTransparent.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnSetTransparent.Location = New System.Drawing.Point(78, 19)
        Me.btnSetTransparent.Name = "btnSetTransparent"
        Me.btnSetTransparent.Size = New System.Drawing.Size(123, 25)
        Me.btnSetTransparent.TabIndex = 207
        Me.btnSetTransparent.Text = "Set Transparent"
        Me.ToolTip1.SetToolTip(Me.btnSetTransparent, "Set Ticker Ribbon to Transparent")
        Me.btnSetTransparent.UseVisualStyleBackColor = False
        '
        'btnRibbonColour
        '
        Me.btnRibbonColour.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnRibbonColour.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnRibbonColour.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnRibbonColour.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnRibbonColour.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRibbonColour.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRibbonColour.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnRibbonColour.Location = New System.Drawing.Point(17, 19)
        Me.btnRibbonColour.Name = "btnRibbonColour"
        Me.btnRibbonColour.Size = New System.Drawing.Size(55, 25)
        Me.btnRibbonColour.TabIndex = 206
        Me.btnRibbonColour.Text = "Color"
        Me.ToolTip1.SetToolTip(Me.btnRibbonColour, "Set Ticker Ribbon Color")
        Me.btnRibbonColour.UseVisualStyleBackColor = False
        '
        'lblRibbonColor
        '
        Me.lblRibbonColor.BackColor = System.Drawing.Color.Transparent
        Me.lblRibbonColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRibbonColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRibbonColor.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblRibbonColor.Location = New System.Drawing.Point(207, 19)
        Me.lblRibbonColor.Name = "lblRibbonColor"
        Me.lblRibbonColor.Size = New System.Drawing.Size(23, 25)
        Me.lblRibbonColor.TabIndex = 205
        Me.lblRibbonColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.Location = New System.Drawing.Point(15, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 16)
        Me.Label3.TabIndex = 199
        Me.Label3.Text = "Ticker Ribbon"
        '
        'btmSetBackgroundImage
        '
        Me.btmSetBackgroundImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btmSetBackgroundImage.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btmSetBackgroundImage.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btmSetBackgroundImage.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btmSetBackgroundImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btmSetBackgroundImage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btmSetBackgroundImage.ForeColor = System.Drawing.Color.DarkOrange
        Me.btmSetBackgroundImage.Location = New System.Drawing.Point(16, 68)
        Me.btmSetBackgroundImage.Margin = New System.Windows.Forms.Padding(4)
        Me.btmSetBackgroundImage.Name = "btmSetBackgroundImage"
        Me.btmSetBackgroundImage.Size = New System.Drawing.Size(187, 62)
        Me.btmSetBackgroundImage.TabIndex = 194
        Me.btmSetBackgroundImage.Text = "Background Image"
        Me.ToolTip1.SetToolTip(Me.btmSetBackgroundImage, "Set Background Image")
        Me.btmSetBackgroundImage.UseVisualStyleBackColor = False
        '
        'btnSingersListColourSet
        '
        Me.btnSingersListColourSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSingersListColourSet.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSingersListColourSet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSingersListColourSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnSingersListColourSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSingersListColourSet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSingersListColourSet.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnSingersListColourSet.Location = New System.Drawing.Point(17, 19)
        Me.btnSingersListColourSet.Name = "btnSingersListColourSet"
        Me.btnSingersListColourSet.Size = New System.Drawing.Size(55, 25)
        Me.btnSingersListColourSet.TabIndex = 204
        Me.btnSingersListColourSet.Text = "Color"
        Me.ToolTip1.SetToolTip(Me.btnSingersListColourSet, "Set Singers List Text Color")
        Me.btnSingersListColourSet.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.OK_Button)
        Me.Panel1.Controls.Add(Me.Cancel_Button)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(390, 292)
        Me.Panel1.TabIndex = 203
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.btnSingersListColourSet)
        Me.Panel5.Controls.Add(Me.lblListTextColor)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Location = New System.Drawing.Point(6, 225)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(155, 59)
        Me.Panel5.TabIndex = 203
        '
        'lblListTextColor
        '
        Me.lblListTextColor.BackColor = System.Drawing.Color.Transparent
        Me.lblListTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblListTextColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblListTextColor.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblListTextColor.Location = New System.Drawing.Point(78, 19)
        Me.lblListTextColor.Name = "lblListTextColor"
        Me.lblListTextColor.Size = New System.Drawing.Size(23, 25)
        Me.lblListTextColor.TabIndex = 201
        Me.lblListTextColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.Location = New System.Drawing.Point(15, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 16)
        Me.Label4.TabIndex = 198
        Me.Label4.Text = "Singers List Text"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.btnSetDefaultImage)
        Me.Panel4.Controls.Add(Me.pbxBackgroundThum)
        Me.Panel4.Controls.Add(Me.btmSetBackgroundImage)
        Me.Panel4.Controls.Add(Me.txtImageName)
        Me.Panel4.Controls.Add(Me.lblSlideName)
        Me.Panel4.Location = New System.Drawing.Point(4, 11)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(379, 141)
        Me.Panel4.TabIndex = 202
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.Location = New System.Drawing.Point(12, 5)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 16)
        Me.Label6.TabIndex = 198
        Me.Label6.Text = "Background Details"
        '
        'btnSetDefaultImage
        '
        Me.btnSetDefaultImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSetDefaultImage.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSetDefaultImage.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSetDefaultImage.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnSetDefaultImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetDefaultImage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetDefaultImage.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnSetDefaultImage.Location = New System.Drawing.Point(207, 68)
        Me.btnSetDefaultImage.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSetDefaultImage.Name = "btnSetDefaultImage"
        Me.btnSetDefaultImage.Size = New System.Drawing.Size(88, 31)
        Me.btnSetDefaultImage.TabIndex = 196
        Me.btnSetDefaultImage.Text = "Default"
        Me.btnSetDefaultImage.UseVisualStyleBackColor = False
        '
        'pbxBackgroundThum
        '
        Me.pbxBackgroundThum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxBackgroundThum.Location = New System.Drawing.Point(301, 69)
        Me.pbxBackgroundThum.Margin = New System.Windows.Forms.Padding(4)
        Me.pbxBackgroundThum.Name = "pbxBackgroundThum"
        Me.pbxBackgroundThum.Size = New System.Drawing.Size(66, 59)
        Me.pbxBackgroundThum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxBackgroundThum.TabIndex = 195
        Me.pbxBackgroundThum.TabStop = False
        '
        'txtImageName
        '
        Me.txtImageName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImageName.Location = New System.Drawing.Point(80, 33)
        Me.txtImageName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtImageName.Name = "txtImageName"
        Me.txtImageName.Size = New System.Drawing.Size(287, 22)
        Me.txtImageName.TabIndex = 188
        '
        'lblSlideName
        '
        Me.lblSlideName.AutoSize = True
        Me.lblSlideName.BackColor = System.Drawing.Color.Transparent
        Me.lblSlideName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlideName.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblSlideName.Location = New System.Drawing.Point(13, 36)
        Me.lblSlideName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSlideName.Name = "lblSlideName"
        Me.lblSlideName.Size = New System.Drawing.Size(49, 16)
        Me.lblSlideName.TabIndex = 187
        Me.lblSlideName.Text = "Name"
        '
        'frmBackground
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(392, 295)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmBackground"
        Me.Text = "Ticker Message"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.pbxBackgroundThum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnText1Colour As System.Windows.Forms.Button
    Friend WithEvents lblText1Colour As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnRibbonColour As System.Windows.Forms.Button
    Friend WithEvents lblRibbonColor As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSetTransparent As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnSetDefaultImage As System.Windows.Forms.Button
    Friend WithEvents btmSetBackgroundImage As System.Windows.Forms.Button
    Friend WithEvents txtImageName As System.Windows.Forms.TextBox
    Friend WithEvents lblSlideName As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pbxBackgroundThum As System.Windows.Forms.PictureBox
    Public WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel5 As Panel
    Friend WithEvents btnSingersListColourSet As Button
    Friend WithEvents lblListTextColor As Label
    Friend WithEvents Label4 As Label
End Class
