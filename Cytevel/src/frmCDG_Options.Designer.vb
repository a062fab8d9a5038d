<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCDG_Options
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCDG_Options))
        Me.BackgroundBMP_List = New System.Windows.Forms.DataGridView()
        Me.BMP_Enabled = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ImageFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdDel = New System.Windows.Forms.Button()
        Me.cbxTransparencyEnabled = New System.Windows.Forms.CheckBox()
        Me.cbxScroll = New System.Windows.Forms.CheckBox()
        Me.cbxBorder = New System.Windows.Forms.CheckBox()
        Me.cbxRefresh = New System.Windows.Forms.CheckBox()
        Me.cbxRandom = New System.Windows.Forms.CheckBox()
        Me.cbxAntiAliasing = New System.Windows.Forms.CheckBox()
        Me.cbxDisplayBorder = New System.Windows.Forms.CheckBox()
        Me.rbtBorder2 = New System.Windows.Forms.RadioButton()
        Me.rbtBorder3 = New System.Windows.Forms.RadioButton()
        Me.rbtBorder4 = New System.Windows.Forms.RadioButton()
        Me.rbtBorder5 = New System.Windows.Forms.RadioButton()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.cbxJitterReduction = New System.Windows.Forms.CheckBox()
        Me.pnlCDG_Options = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenBGFD = New System.Windows.Forms.OpenFileDialog()
        CType(Me.BackgroundBMP_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCDG_Options.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundBMP_List
        '
        Me.BackgroundBMP_List.AllowUserToAddRows = False
        Me.BackgroundBMP_List.AllowUserToDeleteRows = False
        Me.BackgroundBMP_List.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.BackgroundBMP_List.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.BackgroundBMP_List.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.BackgroundBMP_List.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.BackgroundBMP_List.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Gray
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BackgroundBMP_List.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.BackgroundBMP_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BackgroundBMP_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BMP_Enabled, Me.ImageFile})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BackgroundBMP_List.DefaultCellStyle = DataGridViewCellStyle3
        Me.BackgroundBMP_List.EnableHeadersVisualStyles = False
        Me.BackgroundBMP_List.GridColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.BackgroundBMP_List.Location = New System.Drawing.Point(14, 77)
        Me.BackgroundBMP_List.Name = "BackgroundBMP_List"
        Me.BackgroundBMP_List.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.BackgroundBMP_List.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.BackgroundBMP_List.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.BackgroundBMP_List.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Black
        Me.BackgroundBMP_List.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.BackgroundBMP_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BackgroundBMP_List.Size = New System.Drawing.Size(426, 227)
        Me.BackgroundBMP_List.TabIndex = 106
        '
        'BMP_Enabled
        '
        Me.BMP_Enabled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.BMP_Enabled.FillWeight = 50.0!
        Me.BMP_Enabled.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BMP_Enabled.HeaderText = ""
        Me.BMP_Enabled.MinimumWidth = 30
        Me.BMP_Enabled.Name = "BMP_Enabled"
        Me.BMP_Enabled.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BMP_Enabled.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.BMP_Enabled.Width = 30
        '
        'ImageFile
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ImageFile.DefaultCellStyle = DataGridViewCellStyle5
        Me.ImageFile.HeaderText = "BMP Image File"
        Me.ImageFile.Name = "ImageFile"
        Me.ImageFile.ReadOnly = True
        Me.ImageFile.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ImageFile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ImageFile.Width = 367
        '
        'CmdOK
        '
        Me.CmdOK.AutoEllipsis = True
        Me.CmdOK.BackColor = System.Drawing.Color.Transparent
        Me.CmdOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CmdOK.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.CmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.CmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOK.ForeColor = System.Drawing.Color.DarkOrange
        Me.CmdOK.Location = New System.Drawing.Point(727, 363)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(60, 25)
        Me.CmdOK.TabIndex = 140
        Me.CmdOK.Text = "Ok"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.Blue
        Me.ToolTip1.ForeColor = System.Drawing.Color.White
        Me.ToolTip1.IsBalloon = True
        '
        'cmdNew
        '
        Me.cmdNew.AutoEllipsis = True
        Me.cmdNew.BackColor = System.Drawing.Color.Transparent
        Me.cmdNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.Enabled = False
        Me.cmdNew.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdNew.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdNew.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNew.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdNew.ImageKey = "(none)"
        Me.cmdNew.Location = New System.Drawing.Point(14, 310)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(51, 25)
        Me.cmdNew.TabIndex = 162
        Me.cmdNew.Text = "+"
        Me.cmdNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdNew, "Add BMP Image")
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cmdDel
        '
        Me.cmdDel.AutoEllipsis = True
        Me.cmdDel.BackColor = System.Drawing.Color.Transparent
        Me.cmdDel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDel.Enabled = False
        Me.cmdDel.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdDel.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdDel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdDel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDel.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdDel.Location = New System.Drawing.Point(71, 310)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDel.Size = New System.Drawing.Size(47, 25)
        Me.cmdDel.TabIndex = 161
        Me.cmdDel.Text = "-"
        Me.cmdDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdDel, "Delete BMP Image")
        Me.cmdDel.UseVisualStyleBackColor = False
        '
        'cbxTransparencyEnabled
        '
        Me.cbxTransparencyEnabled.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxTransparencyEnabled.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxTransparencyEnabled.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxTransparencyEnabled.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxTransparencyEnabled.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.cbxTransparencyEnabled.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTransparencyEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTransparencyEnabled.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxTransparencyEnabled.Location = New System.Drawing.Point(14, 25)
        Me.cbxTransparencyEnabled.Name = "cbxTransparencyEnabled"
        Me.cbxTransparencyEnabled.Size = New System.Drawing.Size(117, 25)
        Me.cbxTransparencyEnabled.TabIndex = 163
        Me.cbxTransparencyEnabled.Text = "Enable"
        Me.cbxTransparencyEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.cbxTransparencyEnabled, "Enable Transparency Mode")
        Me.cbxTransparencyEnabled.UseVisualStyleBackColor = True
        '
        'cbxScroll
        '
        Me.cbxScroll.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxScroll.Enabled = False
        Me.cbxScroll.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxScroll.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxScroll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxScroll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.cbxScroll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxScroll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxScroll.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxScroll.Location = New System.Drawing.Point(430, 25)
        Me.cbxScroll.Name = "cbxScroll"
        Me.cbxScroll.Size = New System.Drawing.Size(117, 25)
        Me.cbxScroll.TabIndex = 164
        Me.cbxScroll.Text = "Scroll"
        Me.cbxScroll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.cbxScroll, "Scroll Backbround Image")
        Me.cbxScroll.UseVisualStyleBackColor = True
        '
        'cbxBorder
        '
        Me.cbxBorder.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxBorder.Enabled = False
        Me.cbxBorder.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxBorder.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxBorder.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxBorder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.cbxBorder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxBorder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxBorder.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxBorder.Location = New System.Drawing.Point(222, 25)
        Me.cbxBorder.Name = "cbxBorder"
        Me.cbxBorder.Size = New System.Drawing.Size(117, 25)
        Me.cbxBorder.TabIndex = 165
        Me.cbxBorder.Text = "CDG Border"
        Me.cbxBorder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.cbxBorder, "Display border on CDG Text")
        Me.cbxBorder.UseVisualStyleBackColor = True
        '
        'cbxRefresh
        '
        Me.cbxRefresh.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxRefresh.Enabled = False
        Me.cbxRefresh.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxRefresh.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxRefresh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.cbxRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxRefresh.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxRefresh.Location = New System.Drawing.Point(640, 25)
        Me.cbxRefresh.Name = "cbxRefresh"
        Me.cbxRefresh.Size = New System.Drawing.Size(117, 25)
        Me.cbxRefresh.TabIndex = 166
        Me.cbxRefresh.Text = "Lower Refresh"
        Me.cbxRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.cbxRefresh, "Lower Background Image Refresh Rate When Scrolling (lowers CPU Loading)")
        Me.cbxRefresh.UseVisualStyleBackColor = True
        '
        'cbxRandom
        '
        Me.cbxRandom.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxRandom.Enabled = False
        Me.cbxRandom.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxRandom.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxRandom.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxRandom.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.cbxRandom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxRandom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxRandom.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxRandom.Location = New System.Drawing.Point(323, 308)
        Me.cbxRandom.Name = "cbxRandom"
        Me.cbxRandom.Size = New System.Drawing.Size(117, 25)
        Me.cbxRandom.TabIndex = 169
        Me.cbxRandom.TabStop = False
        Me.cbxRandom.Text = "Random Image"
        Me.cbxRandom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.cbxRandom, "Choose Random Backgrounds From List")
        Me.cbxRandom.UseVisualStyleBackColor = True
        '
        'cbxAntiAliasing
        '
        Me.cbxAntiAliasing.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxAntiAliasing.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxAntiAliasing.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxAntiAliasing.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxAntiAliasing.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.cbxAntiAliasing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxAntiAliasing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAntiAliasing.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxAntiAliasing.Location = New System.Drawing.Point(153, 363)
        Me.cbxAntiAliasing.Name = "cbxAntiAliasing"
        Me.cbxAntiAliasing.Size = New System.Drawing.Size(117, 25)
        Me.cbxAntiAliasing.TabIndex = 174
        Me.cbxAntiAliasing.TabStop = False
        Me.cbxAntiAliasing.Text = "Anti-Aliasing"
        Me.cbxAntiAliasing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.cbxAntiAliasing, "Choose Random Backgrounds From List")
        Me.cbxAntiAliasing.UseVisualStyleBackColor = True
        Me.cbxAntiAliasing.Visible = False
        '
        'cbxDisplayBorder
        '
        Me.cbxDisplayBorder.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxDisplayBorder.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxDisplayBorder.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxDisplayBorder.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxDisplayBorder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.cbxDisplayBorder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxDisplayBorder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDisplayBorder.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxDisplayBorder.Location = New System.Drawing.Point(335, 362)
        Me.cbxDisplayBorder.Name = "cbxDisplayBorder"
        Me.cbxDisplayBorder.Size = New System.Drawing.Size(117, 25)
        Me.cbxDisplayBorder.TabIndex = 173
        Me.cbxDisplayBorder.TabStop = False
        Me.cbxDisplayBorder.Text = "Underscan"
        Me.cbxDisplayBorder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.cbxDisplayBorder, "Underscan CDG Image.")
        Me.cbxDisplayBorder.UseVisualStyleBackColor = True
        '
        'rbtBorder2
        '
        Me.rbtBorder2.AutoSize = True
        Me.rbtBorder2.BackColor = System.Drawing.Color.Transparent
        Me.rbtBorder2.Enabled = False
        Me.rbtBorder2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbtBorder2.ForeColor = System.Drawing.Color.DarkOrange
        Me.rbtBorder2.Location = New System.Drawing.Point(469, 365)
        Me.rbtBorder2.Name = "rbtBorder2"
        Me.rbtBorder2.Size = New System.Drawing.Size(45, 19)
        Me.rbtBorder2.TabIndex = 175
        Me.rbtBorder2.Text = "2%"
        Me.ToolTip1.SetToolTip(Me.rbtBorder2, "Set Underscan Border width to 2% Of Screen")
        Me.rbtBorder2.UseVisualStyleBackColor = False
        '
        'rbtBorder3
        '
        Me.rbtBorder3.AutoSize = True
        Me.rbtBorder3.BackColor = System.Drawing.Color.Transparent
        Me.rbtBorder3.Enabled = False
        Me.rbtBorder3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbtBorder3.ForeColor = System.Drawing.Color.DarkOrange
        Me.rbtBorder3.Location = New System.Drawing.Point(522, 365)
        Me.rbtBorder3.Name = "rbtBorder3"
        Me.rbtBorder3.Size = New System.Drawing.Size(45, 19)
        Me.rbtBorder3.TabIndex = 176
        Me.rbtBorder3.Text = "3%"
        Me.ToolTip1.SetToolTip(Me.rbtBorder3, "Set Underscan Border width to 3% Of Screen")
        Me.rbtBorder3.UseVisualStyleBackColor = False
        '
        'rbtBorder4
        '
        Me.rbtBorder4.AutoSize = True
        Me.rbtBorder4.BackColor = System.Drawing.Color.Transparent
        Me.rbtBorder4.Enabled = False
        Me.rbtBorder4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbtBorder4.ForeColor = System.Drawing.Color.DarkOrange
        Me.rbtBorder4.Location = New System.Drawing.Point(575, 365)
        Me.rbtBorder4.Name = "rbtBorder4"
        Me.rbtBorder4.Size = New System.Drawing.Size(45, 19)
        Me.rbtBorder4.TabIndex = 177
        Me.rbtBorder4.Text = "4%"
        Me.ToolTip1.SetToolTip(Me.rbtBorder4, "Set Underscan Border width to 4% Of Screen")
        Me.rbtBorder4.UseVisualStyleBackColor = False
        '
        'rbtBorder5
        '
        Me.rbtBorder5.AutoSize = True
        Me.rbtBorder5.BackColor = System.Drawing.Color.Transparent
        Me.rbtBorder5.Enabled = False
        Me.rbtBorder5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbtBorder5.ForeColor = System.Drawing.Color.DarkOrange
        Me.rbtBorder5.Location = New System.Drawing.Point(628, 365)
        Me.rbtBorder5.Name = "rbtBorder5"
        Me.rbtBorder5.Size = New System.Drawing.Size(45, 19)
        Me.rbtBorder5.TabIndex = 178
        Me.rbtBorder5.Text = "5%"
        Me.ToolTip1.SetToolTip(Me.rbtBorder5, "Set Underscan Border width to 5% Of Screen")
        Me.rbtBorder5.UseVisualStyleBackColor = False
        '
        'CommonDialog1Open
        '
        Me.CommonDialog1Open.Title = "Open History"
        '
        'cbxJitterReduction
        '
        Me.cbxJitterReduction.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxJitterReduction.AutoSize = True
        Me.cbxJitterReduction.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxJitterReduction.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxJitterReduction.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxJitterReduction.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.cbxJitterReduction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxJitterReduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxJitterReduction.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxJitterReduction.Location = New System.Drawing.Point(11, 363)
        Me.cbxJitterReduction.Name = "cbxJitterReduction"
        Me.cbxJitterReduction.Size = New System.Drawing.Size(118, 25)
        Me.cbxJitterReduction.TabIndex = 161
        Me.cbxJitterReduction.Text = "Jitter Reduction"
        Me.cbxJitterReduction.UseVisualStyleBackColor = True
        '
        'pnlCDG_Options
        '
        Me.pnlCDG_Options.BackColor = System.Drawing.Color.Transparent
        Me.pnlCDG_Options.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCDG_Options.Controls.Add(Me.PictureBox1)
        Me.pnlCDG_Options.Controls.Add(Me.cbxRandom)
        Me.pnlCDG_Options.Controls.Add(Me.Label2)
        Me.pnlCDG_Options.Controls.Add(Me.Label1)
        Me.pnlCDG_Options.Controls.Add(Me.cbxRefresh)
        Me.pnlCDG_Options.Controls.Add(Me.cbxBorder)
        Me.pnlCDG_Options.Controls.Add(Me.cbxScroll)
        Me.pnlCDG_Options.Controls.Add(Me.cbxTransparencyEnabled)
        Me.pnlCDG_Options.Controls.Add(Me.cmdNew)
        Me.pnlCDG_Options.Controls.Add(Me.cmdDel)
        Me.pnlCDG_Options.Controls.Add(Me.BackgroundBMP_List)
        Me.pnlCDG_Options.Location = New System.Drawing.Point(11, 12)
        Me.pnlCDG_Options.Name = "pnlCDG_Options"
        Me.pnlCDG_Options.Size = New System.Drawing.Size(775, 345)
        Me.pnlCDG_Options.TabIndex = 162
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(455, 77)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(302, 227)
        Me.PictureBox1.TabIndex = 170
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(157, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 15)
        Me.Label2.TabIndex = 168
        Me.Label2.Text = "Background Images"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(320, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 15)
        Me.Label1.TabIndex = 167
        Me.Label1.Text = "Transparency Mode"
        '
        'frmCDG_Options
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(799, 403)
        Me.ControlBox = False
        Me.Controls.Add(Me.rbtBorder5)
        Me.Controls.Add(Me.rbtBorder4)
        Me.Controls.Add(Me.rbtBorder3)
        Me.Controls.Add(Me.rbtBorder2)
        Me.Controls.Add(Me.cbxAntiAliasing)
        Me.Controls.Add(Me.cbxDisplayBorder)
        Me.Controls.Add(Me.pnlCDG_Options)
        Me.Controls.Add(Me.cbxJitterReduction)
        Me.Controls.Add(Me.CmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCDG_Options"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CDG Options"
        CType(Me.BackgroundBMP_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCDG_Options.ResumeLayout(False)
        Me.pnlCDG_Options.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundBMP_List As System.Windows.Forms.DataGridView
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cbxJitterReduction As System.Windows.Forms.CheckBox
    Friend WithEvents pnlCDG_Options As System.Windows.Forms.Panel
    Public WithEvents cmdNew As System.Windows.Forms.Button
    Public WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents cbxTransparencyEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents cbxRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents cbxBorder As System.Windows.Forms.CheckBox
    Friend WithEvents cbxScroll As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxRandom As System.Windows.Forms.CheckBox
    Friend WithEvents OpenBGFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BMP_Enabled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ImageFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cbxAntiAliasing As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDisplayBorder As System.Windows.Forms.CheckBox
    Friend WithEvents rbtBorder2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtBorder3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtBorder4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtBorder5 As System.Windows.Forms.RadioButton
End Class
