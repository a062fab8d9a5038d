<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _lblSinger_No_4 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_3 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_2 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_1 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_0 As System.Windows.Forms.Label
    Public WithEvents lblNextUp As System.Windows.Forms.Label
    Public WithEvents lblSinger_Name As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblSinger_No As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblSinger_Song As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRestore = New System.Windows.Forms.Button
        Me._lblSinger_No_4 = New System.Windows.Forms.Label
        Me._lblSinger_No_3 = New System.Windows.Forms.Label
        Me._lblSinger_No_2 = New System.Windows.Forms.Label
        Me._lblSinger_No_1 = New System.Windows.Forms.Label
        Me._lblSinger_No_0 = New System.Windows.Forms.Label
        Me.lblNextUp = New System.Windows.Forms.Label
        Me.lblSinger_Name = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblSinger_No = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblSinger_Song = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtBtmTicker = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LBLMask = New System.Windows.Forms.Label
        Me.pbxBackground = New System.Windows.Forms.PictureBox
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl1 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.lbl4 = New System.Windows.Forms.Label
        Me.lbl5 = New System.Windows.Forms.Label
        Me.picVideoBox = New System.Windows.Forms.PictureBox
        CType(Me.lblSinger_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSinger_No, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSinger_Song, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVideoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRestore
        '
        Me.btnRestore.BackColor = System.Drawing.Color.Black
        Me.btnRestore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRestore.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnRestore.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnRestore.FlatAppearance.BorderSize = 0
        Me.btnRestore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestore.ForeColor = System.Drawing.Color.Transparent
        Me.btnRestore.Location = New System.Drawing.Point(0, 0)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(554, 2)
        Me.btnRestore.TabIndex = 156
        Me.ToolTip1.SetToolTip(Me.btnRestore, "Restore Window")
        Me.btnRestore.UseVisualStyleBackColor = False
        Me.btnRestore.Visible = False
        '
        '_lblSinger_No_4
        '
        Me._lblSinger_No_4.AutoEllipsis = True
        Me._lblSinger_No_4.BackColor = System.Drawing.Color.Transparent
        Me._lblSinger_No_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSinger_No_4.Font = New System.Drawing.Font("Verdana", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSinger_No_4.ForeColor = System.Drawing.Color.White
        Me.lblSinger_No.SetIndex(Me._lblSinger_No_4, CType(4, Short))
        Me._lblSinger_No_4.Location = New System.Drawing.Point(62, 284)
        Me._lblSinger_No_4.Name = "_lblSinger_No_4"
        Me._lblSinger_No_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSinger_No_4.Size = New System.Drawing.Size(130, 33)
        Me._lblSinger_No_4.TabIndex = 6
        Me._lblSinger_No_4.Text = "5:"
        Me._lblSinger_No_4.Visible = False
        '
        '_lblSinger_No_3
        '
        Me._lblSinger_No_3.AutoEllipsis = True
        Me._lblSinger_No_3.BackColor = System.Drawing.Color.Transparent
        Me._lblSinger_No_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSinger_No_3.Font = New System.Drawing.Font("Verdana", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSinger_No_3.ForeColor = System.Drawing.Color.White
        Me.lblSinger_No.SetIndex(Me._lblSinger_No_3, CType(3, Short))
        Me._lblSinger_No_3.Location = New System.Drawing.Point(62, 243)
        Me._lblSinger_No_3.Name = "_lblSinger_No_3"
        Me._lblSinger_No_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSinger_No_3.Size = New System.Drawing.Size(130, 33)
        Me._lblSinger_No_3.TabIndex = 5
        Me._lblSinger_No_3.Text = "4:"
        Me._lblSinger_No_3.Visible = False
        '
        '_lblSinger_No_2
        '
        Me._lblSinger_No_2.AutoEllipsis = True
        Me._lblSinger_No_2.BackColor = System.Drawing.Color.Transparent
        Me._lblSinger_No_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSinger_No_2.Font = New System.Drawing.Font("Verdana", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSinger_No_2.ForeColor = System.Drawing.Color.White
        Me.lblSinger_No.SetIndex(Me._lblSinger_No_2, CType(2, Short))
        Me._lblSinger_No_2.Location = New System.Drawing.Point(62, 202)
        Me._lblSinger_No_2.Name = "_lblSinger_No_2"
        Me._lblSinger_No_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSinger_No_2.Size = New System.Drawing.Size(130, 33)
        Me._lblSinger_No_2.TabIndex = 4
        Me._lblSinger_No_2.Text = "3:"
        Me._lblSinger_No_2.Visible = False
        '
        '_lblSinger_No_1
        '
        Me._lblSinger_No_1.AutoEllipsis = True
        Me._lblSinger_No_1.BackColor = System.Drawing.Color.Transparent
        Me._lblSinger_No_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSinger_No_1.Font = New System.Drawing.Font("Verdana", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSinger_No_1.ForeColor = System.Drawing.Color.White
        Me.lblSinger_No.SetIndex(Me._lblSinger_No_1, CType(1, Short))
        Me._lblSinger_No_1.Location = New System.Drawing.Point(62, 161)
        Me._lblSinger_No_1.Name = "_lblSinger_No_1"
        Me._lblSinger_No_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSinger_No_1.Size = New System.Drawing.Size(130, 33)
        Me._lblSinger_No_1.TabIndex = 3
        Me._lblSinger_No_1.Text = "2:"
        Me._lblSinger_No_1.Visible = False
        '
        '_lblSinger_No_0
        '
        Me._lblSinger_No_0.AutoEllipsis = True
        Me._lblSinger_No_0.BackColor = System.Drawing.Color.Transparent
        Me._lblSinger_No_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSinger_No_0.Font = New System.Drawing.Font("Verdana", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSinger_No_0.ForeColor = System.Drawing.Color.White
        Me.lblSinger_No.SetIndex(Me._lblSinger_No_0, CType(0, Short))
        Me._lblSinger_No_0.Location = New System.Drawing.Point(62, 122)
        Me._lblSinger_No_0.Name = "_lblSinger_No_0"
        Me._lblSinger_No_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSinger_No_0.Size = New System.Drawing.Size(120, 31)
        Me._lblSinger_No_0.TabIndex = 2
        Me._lblSinger_No_0.Text = "1:"
        Me._lblSinger_No_0.Visible = False
        '
        'lblNextUp
        '
        Me.lblNextUp.BackColor = System.Drawing.Color.Transparent
        Me.lblNextUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNextUp.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNextUp.ForeColor = System.Drawing.Color.White
        Me.lblNextUp.Location = New System.Drawing.Point(62, 35)
        Me.lblNextUp.Name = "lblNextUp"
        Me.lblNextUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNextUp.Size = New System.Drawing.Size(469, 87)
        Me.lblNextUp.TabIndex = 1
        Me.lblNextUp.Text = "Next Singer....."
        Me.lblNextUp.Visible = False
        '
        'txtBtmTicker
        '
        Me.txtBtmTicker.AutoSize = True
        Me.txtBtmTicker.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.txtBtmTicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtBtmTicker.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBtmTicker.ForeColor = System.Drawing.Color.White
        Me.txtBtmTicker.Location = New System.Drawing.Point(62, 391)
        Me.txtBtmTicker.Name = "txtBtmTicker"
        Me.txtBtmTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBtmTicker.Size = New System.Drawing.Size(0, 23)
        Me.txtBtmTicker.TabIndex = 141
        Me.txtBtmTicker.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Location = New System.Drawing.Point(1, 310)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(14, 132)
        Me.PictureBox3.TabIndex = 146
        Me.PictureBox3.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(535, 272)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 132)
        Me.PictureBox1.TabIndex = 147
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'LBLMask
        '
        Me.LBLMask.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.LBLMask.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLMask.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLMask.ForeColor = System.Drawing.Color.White
        Me.LBLMask.Location = New System.Drawing.Point(46, 381)
        Me.LBLMask.Name = "LBLMask"
        Me.LBLMask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLMask.Size = New System.Drawing.Size(97, 23)
        Me.LBLMask.TabIndex = 148
        Me.LBLMask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbxBackground
        '
        Me.pbxBackground.Location = New System.Drawing.Point(24, 12)
        Me.pbxBackground.Name = "pbxBackground"
        Me.pbxBackground.Size = New System.Drawing.Size(100, 50)
        Me.pbxBackground.TabIndex = 149
        Me.pbxBackground.TabStop = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 200
        '
        'lbl1
        '
        Me.lbl1.AutoEllipsis = True
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl1.Font = New System.Drawing.Font("Verdana", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.White
        Me.lbl1.Location = New System.Drawing.Point(37, 122)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl1.Size = New System.Drawing.Size(30, 22)
        Me.lbl1.TabIndex = 150
        Me.lbl1.Text = "1."
        Me.lbl1.Visible = False
        '
        'lbl2
        '
        Me.lbl2.AutoEllipsis = True
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.Transparent
        Me.lbl2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl2.Font = New System.Drawing.Font("Verdana", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.ForeColor = System.Drawing.Color.White
        Me.lbl2.Location = New System.Drawing.Point(37, 161)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl2.Size = New System.Drawing.Size(30, 22)
        Me.lbl2.TabIndex = 151
        Me.lbl2.Text = "2."
        Me.lbl2.Visible = False
        '
        'lbl3
        '
        Me.lbl3.AutoEllipsis = True
        Me.lbl3.AutoSize = True
        Me.lbl3.BackColor = System.Drawing.Color.Transparent
        Me.lbl3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl3.Font = New System.Drawing.Font("Verdana", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.ForeColor = System.Drawing.Color.White
        Me.lbl3.Location = New System.Drawing.Point(37, 202)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl3.Size = New System.Drawing.Size(30, 22)
        Me.lbl3.TabIndex = 152
        Me.lbl3.Text = "3."
        Me.lbl3.Visible = False
        '
        'lbl4
        '
        Me.lbl4.AutoEllipsis = True
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.Color.Transparent
        Me.lbl4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl4.Font = New System.Drawing.Font("Verdana", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.ForeColor = System.Drawing.Color.White
        Me.lbl4.Location = New System.Drawing.Point(37, 245)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl4.Size = New System.Drawing.Size(30, 22)
        Me.lbl4.TabIndex = 153
        Me.lbl4.Text = "4."
        Me.lbl4.Visible = False
        '
        'lbl5
        '
        Me.lbl5.AutoEllipsis = True
        Me.lbl5.AutoSize = True
        Me.lbl5.BackColor = System.Drawing.Color.Transparent
        Me.lbl5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl5.Font = New System.Drawing.Font("Verdana", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5.ForeColor = System.Drawing.Color.White
        Me.lbl5.Location = New System.Drawing.Point(37, 286)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl5.Size = New System.Drawing.Size(30, 22)
        Me.lbl5.TabIndex = 154
        Me.lbl5.Text = "5."
        Me.lbl5.Visible = False
        '
        'picVideoBox
        '
        Me.picVideoBox.BackColor = System.Drawing.Color.Black
        Me.picVideoBox.Location = New System.Drawing.Point(106, 47)
        Me.picVideoBox.Name = "picVideoBox"
        Me.picVideoBox.Size = New System.Drawing.Size(343, 346)
        Me.picVideoBox.TabIndex = 155
        Me.picVideoBox.TabStop = False
        Me.picVideoBox.Visible = False
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(554, 440)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.picVideoBox)
        Me.Controls.Add(Me._lblSinger_No_3)
        Me.Controls.Add(Me._lblSinger_No_4)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me._lblSinger_No_2)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me._lblSinger_No_1)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me._lblSinger_No_0)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.LBLMask)
        Me.Controls.Add(Me.txtBtmTicker)
        Me.Controls.Add(Me.lblNextUp)
        Me.Controls.Add(Me.pbxBackground)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 4)
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.Text = "Screen 2"
        CType(Me.lblSinger_Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSinger_No, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSinger_Song, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxBackground, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVideoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txtBtmTicker As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents LBLMask As System.Windows.Forms.Label
    Friend WithEvents pbxBackground As System.Windows.Forms.PictureBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents lbl1 As System.Windows.Forms.Label
    Public WithEvents lbl2 As System.Windows.Forms.Label
    Public WithEvents lbl3 As System.Windows.Forms.Label
    Public WithEvents lbl4 As System.Windows.Forms.Label
    Public WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents picVideoBox As System.Windows.Forms.PictureBox
    Friend WithEvents btnRestore As System.Windows.Forms.Button
End Class
