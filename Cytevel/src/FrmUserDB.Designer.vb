Partial Class FrmUserDB
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle16 = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUserDB))
        Me.SongList = New System.Windows.Forms.DataGridView()
        Me.SongInRotation = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Media = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Index = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Key = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiskID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sung_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdKeyUp = New System.Windows.Forms.Button()
        Me.cmdKeyDn = New System.Windows.Forms.Button()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.cmdDel = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.LblTimesUp = New System.Windows.Forms.Label()
        Me.CmdEdit = New System.Windows.Forms.Button()
        Me.cmdEditSong = New System.Windows.Forms.Button()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.lblSingerTracks = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbxSort = New System.Windows.Forms.CheckBox()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPhoneNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SingerLst = New System.Windows.Forms.ListBox()
        Me.chkBreak = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbxInRotation = New System.Windows.Forms.CheckBox()
        Me.txtVenue = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmsSingerMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPrintSingerData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveSingerDataAsTextFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveSinger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanSinger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnbanSinger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteSingerFromShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.cmsInRotation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCheckAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUncheckAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetTrackOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddUserCDG = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveToTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveUpOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveDownOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveToBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisplayInRotationTracksOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsListMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteFromShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteFromComputer = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SongList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsSingerMenu.SuspendLayout()
        Me.cmsInRotation.SuspendLayout()
        Me.cmsListMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'SongList
        '
        Me.SongList.AllowDrop = True
        Me.SongList.AllowUserToAddRows = False
        Me.SongList.AllowUserToDeleteRows = False
        Me.SongList.AllowUserToOrderColumns = True
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        Me.SongList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.SongList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.SongList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.SongList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SongList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.SongList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SongList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SongInRotation, Me.Media, Me.Index, Me.DataGridViewTextBoxColumn2, Me.Key, Me.DiskID, Me.DataGridViewTextBoxColumn1, Me.Sung_Date, Me.DataGridViewTextBoxColumn4})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SongList.DefaultCellStyle = DataGridViewCellStyle20
        Me.SongList.EnableHeadersVisualStyles = False
        Me.SongList.GridColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.SongList.Location = New System.Drawing.Point(179, 154)
        Me.SongList.Name = "SongList"
        Me.SongList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.SongList.RowHeadersVisible = False
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.SongList.RowsDefaultCellStyle = DataGridViewCellStyle21
        Me.SongList.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Black
        Me.SongList.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.SongList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SongList.Size = New System.Drawing.Size(653, 232)
        Me.SongList.TabIndex = 20
        '
        'SongInRotation
        '
        Me.SongInRotation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.SongInRotation.FalseValue = ""
        Me.SongInRotation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SongInRotation.HeaderText = "In Rotation"
        Me.SongInRotation.Name = "SongInRotation"
        Me.SongInRotation.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SongInRotation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SongInRotation.TrueValue = ""
        Me.SongInRotation.Width = 83
        '
        'Media
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Media.DefaultCellStyle = DataGridViewCellStyle14
        Me.Media.FillWeight = 30.0!
        Me.Media.HeaderText = ""
        Me.Media.MinimumWidth = 40
        Me.Media.Name = "Media"
        Me.Media.ReadOnly = True
        Me.Media.Width = 40
        '
        'Index
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Format = "N0"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.Index.DefaultCellStyle = DataGridViewCellStyle15
        Me.Index.HeaderText = ""
        Me.Index.Name = "Index"
        Me.Index.Visible = False
        Me.Index.Width = 30
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Song"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 257
        '
        'Key
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Key.DefaultCellStyle = DataGridViewCellStyle16
        Me.Key.HeaderText = "Key"
        Me.Key.Name = "Key"
        Me.Key.ReadOnly = True
        Me.Key.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Key.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Key.Width = 60
        '
        'DiskID
        '
        Me.DiskID.HeaderText = "DiskID"
        Me.DiskID.Name = "DiskID"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Case"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 132
        '
        'Sung_Date
        '
        Me.Sung_Date.HeaderText = "Date"
        Me.Sung_Date.Name = "Sung_Date"
        Me.Sung_Date.ReadOnly = True
        Me.Sung_Date.ToolTipText = "Last Sung"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "File"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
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
        Me.CmdOK.Location = New System.Drawing.Point(769, 396)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(60, 25)
        Me.CmdOK.TabIndex = 19
        Me.CmdOK.Text = "Ok"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.Blue
        Me.ToolTip1.ForeColor = System.Drawing.Color.White
        Me.ToolTip1.IsBalloon = True
        '
        'cmdClear
        '
        Me.cmdClear.AutoEllipsis = True
        Me.cmdClear.BackColor = System.Drawing.Color.Transparent
        Me.cmdClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdClear.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdClear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdClear.ImageKey = "(none)"
        Me.cmdClear.Location = New System.Drawing.Point(351, 396)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(51, 25)
        Me.cmdClear.TabIndex = 13
        Me.cmdClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Clear All Songs Form Singers Songlist")
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cmdKeyUp
        '
        Me.cmdKeyUp.AutoEllipsis = True
        Me.cmdKeyUp.BackColor = System.Drawing.Color.Transparent
        Me.cmdKeyUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdKeyUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKeyUp.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdKeyUp.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdKeyUp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdKeyUp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdKeyUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdKeyUp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeyUp.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdKeyUp.Location = New System.Drawing.Point(690, 396)
        Me.cmdKeyUp.Name = "cmdKeyUp"
        Me.cmdKeyUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKeyUp.Size = New System.Drawing.Size(56, 25)
        Me.cmdKeyUp.TabIndex = 18
        Me.cmdKeyUp.Text = "Key +"
        Me.ToolTip1.SetToolTip(Me.cmdKeyUp, "Increase Key")
        Me.cmdKeyUp.UseVisualStyleBackColor = False
        '
        'cmdKeyDn
        '
        Me.cmdKeyDn.AutoEllipsis = True
        Me.cmdKeyDn.BackColor = System.Drawing.Color.Transparent
        Me.cmdKeyDn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdKeyDn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKeyDn.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdKeyDn.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdKeyDn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdKeyDn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdKeyDn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdKeyDn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeyDn.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdKeyDn.Location = New System.Drawing.Point(629, 396)
        Me.cmdKeyDn.Name = "cmdKeyDn"
        Me.cmdKeyDn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKeyDn.Size = New System.Drawing.Size(56, 25)
        Me.cmdKeyDn.TabIndex = 17
        Me.cmdKeyDn.Text = "Key -"
        Me.ToolTip1.SetToolTip(Me.cmdKeyDn, "Decrease Key")
        Me.cmdKeyDn.UseVisualStyleBackColor = False
        '
        'cmdLoad
        '
        Me.cmdLoad.AutoEllipsis = True
        Me.cmdLoad.BackColor = System.Drawing.Color.Transparent
        Me.cmdLoad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdLoad.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoad.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdLoad.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdLoad.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdLoad.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdLoad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLoad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoad.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdLoad.Location = New System.Drawing.Point(570, 396)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoad.Size = New System.Drawing.Size(47, 25)
        Me.cmdLoad.TabIndex = 16
        Me.cmdLoad.Text = "Load"
        Me.ToolTip1.SetToolTip(Me.cmdLoad, "Load Song into Player")
        Me.cmdLoad.UseVisualStyleBackColor = False
        '
        'cmdDel
        '
        Me.cmdDel.AutoEllipsis = True
        Me.cmdDel.BackColor = System.Drawing.Color.Transparent
        Me.cmdDel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDel.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdDel.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdDel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdDel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDel.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdDel.Location = New System.Drawing.Point(491, 396)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDel.Size = New System.Drawing.Size(73, 25)
        Me.cmdDel.TabIndex = 15
        Me.cmdDel.Text = "Del Song"
        Me.ToolTip1.SetToolTip(Me.cmdDel, "Delete Song From Singers Songlist")
        Me.cmdDel.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.AutoEllipsis = True
        Me.cmdNew.BackColor = System.Drawing.Color.Transparent
        Me.cmdNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdNew.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdNew.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNew.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdNew.ImageKey = "(none)"
        Me.cmdNew.Location = New System.Drawing.Point(12, 396)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(45, 25)
        Me.cmdNew.TabIndex = 8
        Me.cmdNew.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.cmdNew, "Add New or Load Existing Singer")
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cmdRemove
        '
        Me.cmdRemove.AutoEllipsis = True
        Me.cmdRemove.BackColor = System.Drawing.Color.Transparent
        Me.cmdRemove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdRemove.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdRemove.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdRemove.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRemove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdRemove.ImageKey = "(none)"
        Me.cmdRemove.Location = New System.Drawing.Point(68, 396)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(45, 25)
        Me.cmdRemove.TabIndex = 9
        Me.cmdRemove.Text = "Del"
        Me.ToolTip1.SetToolTip(Me.cmdRemove, "Remove Singer From DB")
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'LblTimesUp
        '
        Me.LblTimesUp.BackColor = System.Drawing.Color.Transparent
        Me.LblTimesUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTimesUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTimesUp.ForeColor = System.Drawing.Color.White
        Me.LblTimesUp.Location = New System.Drawing.Point(717, 14)
        Me.LblTimesUp.Name = "LblTimesUp"
        Me.LblTimesUp.Size = New System.Drawing.Size(40, 22)
        Me.LblTimesUp.TabIndex = 169
        Me.LblTimesUp.Text = "-"
        Me.LblTimesUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblTimesUp, "Double Click to Reset Counter")
        '
        'CmdEdit
        '
        Me.CmdEdit.AutoEllipsis = True
        Me.CmdEdit.BackColor = System.Drawing.Color.Transparent
        Me.CmdEdit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEdit.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CmdEdit.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.CmdEdit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CmdEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.CmdEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEdit.ForeColor = System.Drawing.Color.DarkOrange
        Me.CmdEdit.ImageKey = "(none)"
        Me.CmdEdit.Location = New System.Drawing.Point(122, 396)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEdit.Size = New System.Drawing.Size(45, 25)
        Me.CmdEdit.TabIndex = 10
        Me.CmdEdit.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.CmdEdit, "Edit Singer Name")
        Me.CmdEdit.UseVisualStyleBackColor = False
        '
        'cmdEditSong
        '
        Me.cmdEditSong.AutoEllipsis = True
        Me.cmdEditSong.BackColor = System.Drawing.Color.Transparent
        Me.cmdEditSong.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdEditSong.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditSong.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdEditSong.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdEditSong.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdEditSong.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdEditSong.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditSong.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditSong.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdEditSong.Location = New System.Drawing.Point(412, 396)
        Me.cmdEditSong.Name = "cmdEditSong"
        Me.cmdEditSong.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditSong.Size = New System.Drawing.Size(73, 25)
        Me.cmdEditSong.TabIndex = 14
        Me.cmdEditSong.Text = "Edit Song"
        Me.ToolTip1.SetToolTip(Me.cmdEditSong, "Edit Song 'Artist-Name'")
        Me.cmdEditSong.UseVisualStyleBackColor = False
        '
        'lblPosition
        '
        Me.lblPosition.BackColor = System.Drawing.Color.Transparent
        Me.lblPosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosition.ForeColor = System.Drawing.Color.White
        Me.lblPosition.Location = New System.Drawing.Point(259, 14)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(28, 25)
        Me.lblPosition.TabIndex = 180
        Me.lblPosition.Text = "-"
        Me.lblPosition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPosition, "Singer Position in Rotation")
        '
        'lblSingerTracks
        '
        Me.lblSingerTracks.BackColor = System.Drawing.Color.Transparent
        Me.lblSingerTracks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSingerTracks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSingerTracks.ForeColor = System.Drawing.Color.White
        Me.lblSingerTracks.Location = New System.Drawing.Point(417, 13)
        Me.lblSingerTracks.Name = "lblSingerTracks"
        Me.lblSingerTracks.Size = New System.Drawing.Size(40, 25)
        Me.lblSingerTracks.TabIndex = 187
        Me.lblSingerTracks.Text = "-"
        Me.lblSingerTracks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSingerTracks, "Total Singers Tracks In Rotation")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(380, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 16)
        Me.Label10.TabIndex = 188
        Me.Label10.Text = "Qty"
        Me.ToolTip1.SetToolTip(Me.Label10, "Total Singers Tracks In Rotation")
        '
        'cbxSort
        '
        Me.cbxSort.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxSort.BackColor = System.Drawing.Color.Transparent
        Me.cbxSort.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cbxSort.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxSort.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxSort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxSort.Location = New System.Drawing.Point(108, 12)
        Me.cbxSort.Name = "cbxSort"
        Me.cbxSort.Size = New System.Drawing.Size(54, 23)
        Me.cbxSort.TabIndex = 21
        Me.cbxSort.Text = "A to Z"
        Me.ToolTip1.SetToolTip(Me.cbxSort, "When set the singers are listed alphabetically, otherwise the singers are listed " & _
                "in rotation order. ")
        Me.cbxSort.UseVisualStyleBackColor = False
        '
        'CommonDialog1Open
        '
        Me.CommonDialog1Open.Title = "Open History"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(9, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "Singers"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(188, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 16)
        Me.Label2.TabIndex = 150
        Me.Label2.Text = "First Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(188, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 16)
        Me.Label3.TabIndex = 151
        Me.Label3.Text = "Last Name"
        '
        'txtFirstName
        '
        Me.txtFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(296, 43)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(161, 22)
        Me.txtFirstName.TabIndex = 2
        '
        'txtLastName
        '
        Me.txtLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(296, 70)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(161, 22)
        Me.txtLastName.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(188, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 154
        Me.Label4.Text = "Phone #"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhoneNo.Location = New System.Drawing.Point(296, 97)
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(161, 22)
        Me.txtPhoneNo.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(467, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 16)
        Me.Label5.TabIndex = 156
        Me.Label5.Text = "Email"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(520, 125)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(312, 22)
        Me.txtEmail.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(466, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 158
        Me.Label6.Text = "Comments"
        '
        'txtComment
        '
        Me.txtComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.Location = New System.Drawing.Point(470, 43)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(361, 76)
        Me.txtComment.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(757, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 16)
        Me.Label7.TabIndex = 167
        Me.Label7.Text = "Times Up"
        '
        'SingerLst
        '
        Me.SingerLst.AllowDrop = True
        Me.SingerLst.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.SingerLst.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SingerLst.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.SingerLst.ForeColor = System.Drawing.Color.Black
        Me.SingerLst.FormattingEnabled = True
        Me.SingerLst.ItemHeight = 15
        Me.SingerLst.Location = New System.Drawing.Point(12, 43)
        Me.SingerLst.Name = "SingerLst"
        Me.SingerLst.Size = New System.Drawing.Size(155, 344)
        Me.SingerLst.TabIndex = 1
        '
        'chkBreak
        '
        Me.chkBreak.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkBreak.AutoSize = True
        Me.chkBreak.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkBreak.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkBreak.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.chkBreak.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.chkBreak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBreak.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBreak.ForeColor = System.Drawing.Color.DarkOrange
        Me.chkBreak.Location = New System.Drawing.Point(262, 396)
        Me.chkBreak.Name = "chkBreak"
        Me.chkBreak.Size = New System.Drawing.Size(70, 25)
        Me.chkBreak.TabIndex = 12
        Me.chkBreak.Text = "On Break"
        Me.chkBreak.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(188, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 179
        Me.Label8.Text = "Position"
        '
        'cbxInRotation
        '
        Me.cbxInRotation.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxInRotation.AutoSize = True
        Me.cbxInRotation.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxInRotation.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxInRotation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxInRotation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cbxInRotation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxInRotation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxInRotation.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxInRotation.Location = New System.Drawing.Point(179, 396)
        Me.cbxInRotation.Name = "cbxInRotation"
        Me.cbxInRotation.Size = New System.Drawing.Size(77, 25)
        Me.cbxInRotation.TabIndex = 11
        Me.cbxInRotation.Text = "In Rotation"
        Me.cbxInRotation.UseVisualStyleBackColor = True
        '
        'txtVenue
        '
        Me.txtVenue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenue.Location = New System.Drawing.Point(296, 125)
        Me.txtVenue.Name = "txtVenue"
        Me.txtVenue.Size = New System.Drawing.Size(161, 22)
        Me.txtVenue.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(188, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 16)
        Me.Label9.TabIndex = 183
        Me.Label9.Text = "Venue"
        '
        'cmsSingerMenu
        '
        Me.cmsSingerMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmsSingerMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmsSingerMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintSingerData, Me.mnuSaveSingerDataAsTextFile, Me.mnuSaveSinger, Me.mnuBanSinger, Me.mnuUnbanSinger, Me.mnuDeleteSingerFromShow})
        Me.cmsSingerMenu.Name = "cmsSingerMenu"
        Me.cmsSingerMenu.ShowImageMargin = False
        Me.cmsSingerMenu.Size = New System.Drawing.Size(198, 136)
        '
        'mnuPrintSingerData
        '
        Me.mnuPrintSingerData.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuPrintSingerData.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPrintSingerData.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuPrintSingerData.Name = "mnuPrintSingerData"
        Me.mnuPrintSingerData.Size = New System.Drawing.Size(197, 22)
        Me.mnuPrintSingerData.Text = "Print Singer Data"
        '
        'mnuSaveSingerDataAsTextFile
        '
        Me.mnuSaveSingerDataAsTextFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuSaveSingerDataAsTextFile.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSaveSingerDataAsTextFile.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuSaveSingerDataAsTextFile.Name = "mnuSaveSingerDataAsTextFile"
        Me.mnuSaveSingerDataAsTextFile.Size = New System.Drawing.Size(197, 22)
        Me.mnuSaveSingerDataAsTextFile.Text = "Save Singer data as text file"
        '
        'mnuSaveSinger
        '
        Me.mnuSaveSinger.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.mnuSaveSinger.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuSaveSinger.Name = "mnuSaveSinger"
        Me.mnuSaveSinger.Size = New System.Drawing.Size(197, 22)
        Me.mnuSaveSinger.Text = "Save Singer Data"
        '
        'mnuBanSinger
        '
        Me.mnuBanSinger.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuBanSinger.Name = "mnuBanSinger"
        Me.mnuBanSinger.Size = New System.Drawing.Size(197, 22)
        Me.mnuBanSinger.Text = "Ban Singer"
        Me.mnuBanSinger.ToolTipText = "Disable remote requests for this singer."
        Me.mnuBanSinger.Visible = False
        '
        'mnuUnbanSinger
        '
        Me.mnuUnbanSinger.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuUnbanSinger.Name = "mnuUnbanSinger"
        Me.mnuUnbanSinger.Size = New System.Drawing.Size(197, 22)
        Me.mnuUnbanSinger.Text = "Unban Singer"
        Me.mnuUnbanSinger.ToolTipText = "Enable remote requests for this singer."
        '
        'mnuDeleteSingerFromShow
        '
        Me.mnuDeleteSingerFromShow.Enabled = False
        Me.mnuDeleteSingerFromShow.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuDeleteSingerFromShow.Name = "mnuDeleteSingerFromShow"
        Me.mnuDeleteSingerFromShow.Size = New System.Drawing.Size(197, 22)
        Me.mnuDeleteSingerFromShow.Text = "Delete Singer From Show"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'cmsInRotation
        '
        Me.cmsInRotation.BackColor = System.Drawing.SystemColors.Control
        Me.cmsInRotation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmsInRotation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCheckAll, Me.mnuUncheckAll, Me.mnuSetTrackOrder, Me.mnuAddUserCDG, Me.mnuMoveToTop, Me.mnuMoveUpOne, Me.mnuMoveDownOne, Me.mnuMoveToBottom, Me.mnuDisplayInRotationTracksOnly})
        Me.cmsInRotation.Name = "cmsSingerMenu"
        Me.cmsInRotation.ShowCheckMargin = True
        Me.cmsInRotation.ShowImageMargin = False
        Me.cmsInRotation.Size = New System.Drawing.Size(241, 202)
        '
        'mnuCheckAll
        '
        Me.mnuCheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuCheckAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuCheckAll.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCheckAll.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuCheckAll.Name = "mnuCheckAll"
        Me.mnuCheckAll.Size = New System.Drawing.Size(240, 22)
        Me.mnuCheckAll.Text = "Check All"
        '
        'mnuUncheckAll
        '
        Me.mnuUncheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuUncheckAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuUncheckAll.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUncheckAll.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuUncheckAll.Name = "mnuUncheckAll"
        Me.mnuUncheckAll.Size = New System.Drawing.Size(240, 22)
        Me.mnuUncheckAll.Text = "Uncheck All"
        '
        'mnuSetTrackOrder
        '
        Me.mnuSetTrackOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuSetTrackOrder.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuSetTrackOrder.Name = "mnuSetTrackOrder"
        Me.mnuSetTrackOrder.Size = New System.Drawing.Size(240, 22)
        Me.mnuSetTrackOrder.Text = "Set Track Order"
        '
        'mnuAddUserCDG
        '
        Me.mnuAddUserCDG.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuAddUserCDG.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuAddUserCDG.Name = "mnuAddUserCDG"
        Me.mnuAddUserCDG.Size = New System.Drawing.Size(240, 22)
        Me.mnuAddUserCDG.Text = "Add User CD+G Disk Data"
        '
        'mnuMoveToTop
        '
        Me.mnuMoveToTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuMoveToTop.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuMoveToTop.Name = "mnuMoveToTop"
        Me.mnuMoveToTop.Size = New System.Drawing.Size(240, 22)
        Me.mnuMoveToTop.Text = "Move To Top"
        '
        'mnuMoveUpOne
        '
        Me.mnuMoveUpOne.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuMoveUpOne.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuMoveUpOne.Name = "mnuMoveUpOne"
        Me.mnuMoveUpOne.Size = New System.Drawing.Size(240, 22)
        Me.mnuMoveUpOne.Text = "Move Up One "
        '
        'mnuMoveDownOne
        '
        Me.mnuMoveDownOne.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuMoveDownOne.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuMoveDownOne.Name = "mnuMoveDownOne"
        Me.mnuMoveDownOne.Size = New System.Drawing.Size(240, 22)
        Me.mnuMoveDownOne.Text = "Move Down One"
        '
        'mnuMoveToBottom
        '
        Me.mnuMoveToBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuMoveToBottom.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuMoveToBottom.Name = "mnuMoveToBottom"
        Me.mnuMoveToBottom.Size = New System.Drawing.Size(240, 22)
        Me.mnuMoveToBottom.Text = "Move To Bottom"
        '
        'mnuDisplayInRotationTracksOnly
        '
        Me.mnuDisplayInRotationTracksOnly.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuDisplayInRotationTracksOnly.CheckOnClick = True
        Me.mnuDisplayInRotationTracksOnly.ForeColor = System.Drawing.SystemColors.Highlight
        Me.mnuDisplayInRotationTracksOnly.Name = "mnuDisplayInRotationTracksOnly"
        Me.mnuDisplayInRotationTracksOnly.Size = New System.Drawing.Size(240, 22)
        Me.mnuDisplayInRotationTracksOnly.Text = "Display In-Rotation Tracks Only"
        Me.mnuDisplayInRotationTracksOnly.Visible = False
        '
        'cmsListMenu
        '
        Me.cmsListMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmsListMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeleteFromShow, Me.mnuDeleteFromComputer})
        Me.cmsListMenu.Name = "cmsListMenu"
        Me.cmsListMenu.ShowImageMargin = False
        Me.cmsListMenu.Size = New System.Drawing.Size(239, 48)
        '
        'mnuDeleteFromShow
        '
        Me.mnuDeleteFromShow.Enabled = False
        Me.mnuDeleteFromShow.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuDeleteFromShow.Name = "mnuDeleteFromShow"
        Me.mnuDeleteFromShow.Size = New System.Drawing.Size(238, 22)
        Me.mnuDeleteFromShow.Text = "Remove Selected Singer From Show"
        '
        'mnuDeleteFromComputer
        '
        Me.mnuDeleteFromComputer.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuDeleteFromComputer.Name = "mnuDeleteFromComputer"
        Me.mnuDeleteFromComputer.Size = New System.Drawing.Size(238, 22)
        Me.mnuDeleteFromComputer.Text = "Remove A Singer From Computer"
        '
        'FrmUserDB
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(842, 451)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbxSort)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblSingerTracks)
        Me.Controls.Add(Me.cmdEditSong)
        Me.Controls.Add(Me.CmdEdit)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtVenue)
        Me.Controls.Add(Me.cbxInRotation)
        Me.Controls.Add(Me.lblPosition)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkBreak)
        Me.Controls.Add(Me.SingerLst)
        Me.Controls.Add(Me.LblTimesUp)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPhoneNo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdDel)
        Me.Controls.Add(Me.cmdLoad)
        Me.Controls.Add(Me.cmdKeyDn)
        Me.Controls.Add(Me.cmdKeyUp)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.SongList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(858, 467)
        Me.Name = "FrmUserDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Singer Data"
        CType(Me.SongList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsSingerMenu.ResumeLayout(False)
        Me.cmsInRotation.ResumeLayout(False)
        Me.cmsListMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
