<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBackgroundImageAndTicker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackgroundImageAndTicker))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.dgvBackgrounds = New System.Windows.Forms.DataGridView()
        Me.ImageName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TickerColours = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImageFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TickerBackgroundColour = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmLC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmlImageList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetAsDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClearList = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSlideMenu = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkWithTracksInRotation = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cbxTickerEnable = New System.Windows.Forms.CheckBox()
        Me.chkSingerListEnabled = New System.Windows.Forms.CheckBox()
        Me.btnMessageMenu = New System.Windows.Forms.Button()
        Me.lblTicker = New System.Windows.Forms.Label()
        Me.lblList = New System.Windows.Forms.Label()
        Me.chkOverVideo = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chkDisplayTracks = New System.Windows.Forms.CheckBox()
        Me.chkCapitalize = New System.Windows.Forms.CheckBox()
        Me.cbxSingersDisplayed_5 = New System.Windows.Forms.CheckBox()
        Me.cbxSingersDisplayed_4 = New System.Windows.Forms.CheckBox()
        Me.cbxSingersDisplayed_3 = New System.Windows.Forms.CheckBox()
        Me.cbxSingersDisplayed_2 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxSingersDisplayed_1 = New System.Windows.Forms.CheckBox()
        Me.cbxSingersDisplayed_0 = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmlMessageMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiAddMessage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEditMessage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDelMessage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDefaultMessage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiClearMessage = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvTickerMessages = New System.Windows.Forms.DataGridView()
        Me.Message = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pbxImageViewer = New System.Windows.Forms.PictureBox()
        CType(Me.dgvBackgrounds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmlImageList.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.cmlMessageMenu.SuspendLayout()
        CType(Me.dgvTickerMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxImageViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.CmdOK.Location = New System.Drawing.Point(454, 415)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(60, 28)
        Me.CmdOK.TabIndex = 20
        Me.CmdOK.Text = "Ok"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'dgvBackgrounds
        '
        Me.dgvBackgrounds.AllowUserToAddRows = False
        Me.dgvBackgrounds.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.dgvBackgrounds.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBackgrounds.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvBackgrounds.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.dgvBackgrounds.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBackgrounds.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBackgrounds.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBackgrounds.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ImageName, Me.Image, Me.TickerColours, Me.ImageFile, Me.TickerBackgroundColour, Me.clmLC})
        Me.dgvBackgrounds.ContextMenuStrip = Me.cmlImageList
        Me.dgvBackgrounds.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBackgrounds.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvBackgrounds.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvBackgrounds.EnableHeadersVisualStyles = False
        Me.dgvBackgrounds.GridColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.dgvBackgrounds.Location = New System.Drawing.Point(5, 5)
        Me.dgvBackgrounds.MultiSelect = False
        Me.dgvBackgrounds.Name = "dgvBackgrounds"
        Me.dgvBackgrounds.ReadOnly = True
        Me.dgvBackgrounds.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.dgvBackgrounds.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        Me.dgvBackgrounds.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvBackgrounds.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Silver
        Me.dgvBackgrounds.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgvBackgrounds.RowTemplate.Height = 25
        Me.dgvBackgrounds.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBackgrounds.Size = New System.Drawing.Size(305, 182)
        Me.dgvBackgrounds.TabIndex = 22
        '
        'ImageName
        '
        Me.ImageName.HeaderText = "Backgrounds"
        Me.ImageName.Name = "ImageName"
        Me.ImageName.ReadOnly = True
        Me.ImageName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ImageName.Width = 255
        '
        'Image
        '
        Me.Image.HeaderText = ""
        Me.Image.Name = "Image"
        Me.Image.ReadOnly = True
        Me.Image.Width = 25
        '
        'TickerColours
        '
        Me.TickerColours.HeaderText = "TC"
        Me.TickerColours.Name = "TickerColours"
        Me.TickerColours.ReadOnly = True
        Me.TickerColours.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TickerColours.ToolTipText = "Ticker Colors"
        Me.TickerColours.Visible = False
        Me.TickerColours.Width = 45
        '
        'ImageFile
        '
        Me.ImageFile.HeaderText = "Image File"
        Me.ImageFile.Name = "ImageFile"
        Me.ImageFile.ReadOnly = True
        Me.ImageFile.Visible = False
        '
        'TickerBackgroundColour
        '
        Me.TickerBackgroundColour.HeaderText = "Ticker Back Color"
        Me.TickerBackgroundColour.Name = "TickerBackgroundColour"
        Me.TickerBackgroundColour.ReadOnly = True
        Me.TickerBackgroundColour.Visible = False
        '
        'clmLC
        '
        Me.clmLC.HeaderText = "LC"
        Me.clmLC.Name = "clmLC"
        Me.clmLC.ReadOnly = True
        Me.clmLC.ToolTipText = "List Text Color"
        Me.clmLC.Visible = False
        Me.clmLC.Width = 45
        '
        'cmlImageList
        '
        Me.cmlImageList.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmlImageList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddImage, Me.mnuEditItem, Me.mnuDeleteImage, Me.mnuSetAsDefault, Me.ToolStripSeparator2, Me.mnuClearList})
        Me.cmlImageList.Name = "ContextMenuStrip1"
        Me.cmlImageList.ShowImageMargin = False
        Me.cmlImageList.Size = New System.Drawing.Size(231, 140)
        '
        'mnuAddImage
        '
        Me.mnuAddImage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAddImage.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuAddImage.Name = "mnuAddImage"
        Me.mnuAddImage.Size = New System.Drawing.Size(230, 26)
        Me.mnuAddImage.Text = "Add Background"
        '
        'mnuEditItem
        '
        Me.mnuEditItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditItem.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuEditItem.Name = "mnuEditItem"
        Me.mnuEditItem.Size = New System.Drawing.Size(230, 26)
        Me.mnuEditItem.Text = "Edit"
        '
        'mnuDeleteImage
        '
        Me.mnuDeleteImage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDeleteImage.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuDeleteImage.Name = "mnuDeleteImage"
        Me.mnuDeleteImage.Size = New System.Drawing.Size(230, 26)
        Me.mnuDeleteImage.Text = "Delete"
        '
        'mnuSetAsDefault
        '
        Me.mnuSetAsDefault.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSetAsDefault.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuSetAsDefault.Name = "mnuSetAsDefault"
        Me.mnuSetAsDefault.Size = New System.Drawing.Size(230, 26)
        Me.mnuSetAsDefault.Text = "Set At Default (Startup)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(227, 6)
        '
        'mnuClearList
        '
        Me.mnuClearList.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuClearList.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuClearList.Name = "mnuClearList"
        Me.mnuClearList.Size = New System.Drawing.Size(230, 26)
        Me.mnuClearList.Text = "Clear List"
        '
        'btnSlideMenu
        '
        Me.btnSlideMenu.BackColor = System.Drawing.Color.Transparent
        Me.btnSlideMenu.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSlideMenu.FlatAppearance.BorderSize = 0
        Me.btnSlideMenu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSlideMenu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnSlideMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSlideMenu.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSlideMenu.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnSlideMenu.Image = CType(resources.GetObject("btnSlideMenu.Image"), System.Drawing.Image)
        Me.btnSlideMenu.Location = New System.Drawing.Point(5, 189)
        Me.btnSlideMenu.Name = "btnSlideMenu"
        Me.btnSlideMenu.Size = New System.Drawing.Size(25, 25)
        Me.btnSlideMenu.TabIndex = 164
        Me.ToolTip1.SetToolTip(Me.btnSlideMenu, "Layout Menu")
        Me.btnSlideMenu.UseVisualStyleBackColor = False
        '
        'chkWithTracksInRotation
        '
        Me.chkWithTracksInRotation.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkWithTracksInRotation.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkWithTracksInRotation.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.chkWithTracksInRotation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkWithTracksInRotation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkWithTracksInRotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWithTracksInRotation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkWithTracksInRotation.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWithTracksInRotation.ImageKey = "CHECKMRK_None.png"
        Me.chkWithTracksInRotation.ImageList = Me.ImageList1
        Me.chkWithTracksInRotation.Location = New System.Drawing.Point(12, 171)
        Me.chkWithTracksInRotation.Name = "chkWithTracksInRotation"
        Me.chkWithTracksInRotation.Size = New System.Drawing.Size(158, 28)
        Me.chkWithTracksInRotation.TabIndex = 26
        Me.chkWithTracksInRotation.Text = "Queued Only"
        Me.ToolTip1.SetToolTip(Me.chkWithTracksInRotation, "Only Display Singers With Tracks In Queue. ")
        Me.chkWithTracksInRotation.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "CHECKMRK_RED.png")
        Me.ImageList1.Images.SetKeyName(1, "CHECKMRK_None.png")
        Me.ImageList1.Images.SetKeyName(2, "CHECKMRK_BLUE.png")
        '
        'cbxTickerEnable
        '
        Me.cbxTickerEnable.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxTickerEnable.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxTickerEnable.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxTickerEnable.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxTickerEnable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTickerEnable.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cbxTickerEnable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxTickerEnable.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxTickerEnable.ImageKey = "CHECKMRK_None.png"
        Me.cbxTickerEnable.ImageList = Me.ImageList1
        Me.cbxTickerEnable.Location = New System.Drawing.Point(178, 415)
        Me.cbxTickerEnable.Name = "cbxTickerEnable"
        Me.cbxTickerEnable.Size = New System.Drawing.Size(132, 28)
        Me.cbxTickerEnable.TabIndex = 173
        Me.cbxTickerEnable.Text = "Ticker Enable"
        Me.ToolTip1.SetToolTip(Me.cbxTickerEnable, "Enable/Display Ticker")
        Me.cbxTickerEnable.UseVisualStyleBackColor = False
        '
        'chkSingerListEnabled
        '
        Me.chkSingerListEnabled.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSingerListEnabled.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkSingerListEnabled.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.chkSingerListEnabled.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkSingerListEnabled.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSingerListEnabled.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkSingerListEnabled.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkSingerListEnabled.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSingerListEnabled.ImageKey = "CHECKMRK_None.png"
        Me.chkSingerListEnabled.ImageList = Me.ImageList1
        Me.chkSingerListEnabled.Location = New System.Drawing.Point(316, 415)
        Me.chkSingerListEnabled.Name = "chkSingerListEnabled"
        Me.chkSingerListEnabled.Size = New System.Drawing.Size(132, 28)
        Me.chkSingerListEnabled.TabIndex = 174
        Me.chkSingerListEnabled.Text = "Singers List"
        Me.ToolTip1.SetToolTip(Me.chkSingerListEnabled, "Display Singers on the List on Screen 2")
        Me.chkSingerListEnabled.UseVisualStyleBackColor = False
        '
        'btnMessageMenu
        '
        Me.btnMessageMenu.BackColor = System.Drawing.Color.Transparent
        Me.btnMessageMenu.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnMessageMenu.FlatAppearance.BorderSize = 0
        Me.btnMessageMenu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnMessageMenu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnMessageMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMessageMenu.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessageMenu.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnMessageMenu.Image = CType(resources.GetObject("btnMessageMenu.Image"), System.Drawing.Image)
        Me.btnMessageMenu.Location = New System.Drawing.Point(5, 411)
        Me.btnMessageMenu.Name = "btnMessageMenu"
        Me.btnMessageMenu.Size = New System.Drawing.Size(25, 25)
        Me.btnMessageMenu.TabIndex = 168
        Me.ToolTip1.SetToolTip(Me.btnMessageMenu, "Messages Menu")
        Me.btnMessageMenu.UseVisualStyleBackColor = False
        '
        'lblTicker
        '
        Me.lblTicker.BackColor = System.Drawing.Color.Transparent
        Me.lblTicker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTicker.ForeColor = System.Drawing.Color.White
        Me.lblTicker.Location = New System.Drawing.Point(316, 159)
        Me.lblTicker.Name = "lblTicker"
        Me.lblTicker.Size = New System.Drawing.Size(99, 28)
        Me.lblTicker.TabIndex = 175
        Me.lblTicker.Text = "Ticker"
        Me.lblTicker.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTicker, "Ticker Colors")
        '
        'lblList
        '
        Me.lblList.BackColor = System.Drawing.Color.Transparent
        Me.lblList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblList.ForeColor = System.Drawing.Color.White
        Me.lblList.Location = New System.Drawing.Point(414, 159)
        Me.lblList.Name = "lblList"
        Me.lblList.Size = New System.Drawing.Size(99, 28)
        Me.lblList.TabIndex = 176
        Me.lblList.Text = "List"
        Me.lblList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblList, "List Color")
        '
        'chkOverVideo
        '
        Me.chkOverVideo.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkOverVideo.Enabled = False
        Me.chkOverVideo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkOverVideo.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.chkOverVideo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkOverVideo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkOverVideo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkOverVideo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkOverVideo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOverVideo.ImageKey = "CHECKMRK_None.png"
        Me.chkOverVideo.ImageList = Me.ImageList1
        Me.chkOverVideo.Location = New System.Drawing.Point(41, 415)
        Me.chkOverVideo.Name = "chkOverVideo"
        Me.chkOverVideo.Size = New System.Drawing.Size(132, 28)
        Me.chkOverVideo.TabIndex = 177
        Me.chkOverVideo.Text = "Beneath Video"
        Me.ToolTip1.SetToolTip(Me.chkOverVideo, "Display Ticker Below CDG/Video image when playing")
        Me.chkOverVideo.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.chkWithTracksInRotation)
        Me.Panel4.Controls.Add(Me.chkDisplayTracks)
        Me.Panel4.Controls.Add(Me.chkCapitalize)
        Me.Panel4.Controls.Add(Me.cbxSingersDisplayed_5)
        Me.Panel4.Controls.Add(Me.cbxSingersDisplayed_4)
        Me.Panel4.Controls.Add(Me.cbxSingersDisplayed_3)
        Me.Panel4.Controls.Add(Me.cbxSingersDisplayed_2)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.cbxSingersDisplayed_1)
        Me.Panel4.Controls.Add(Me.cbxSingersDisplayed_0)
        Me.Panel4.Location = New System.Drawing.Point(316, 196)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(197, 214)
        Me.Panel4.TabIndex = 165
        '
        'chkDisplayTracks
        '
        Me.chkDisplayTracks.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkDisplayTracks.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkDisplayTracks.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.chkDisplayTracks.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkDisplayTracks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDisplayTracks.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisplayTracks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkDisplayTracks.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDisplayTracks.ImageKey = "CHECKMRK_None.png"
        Me.chkDisplayTracks.ImageList = Me.ImageList1
        Me.chkDisplayTracks.Location = New System.Drawing.Point(12, 137)
        Me.chkDisplayTracks.Name = "chkDisplayTracks"
        Me.chkDisplayTracks.Size = New System.Drawing.Size(158, 28)
        Me.chkDisplayTracks.TabIndex = 25
        Me.chkDisplayTracks.Text = "Display Tracks"
        Me.chkDisplayTracks.UseVisualStyleBackColor = False
        '
        'chkCapitalize
        '
        Me.chkCapitalize.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCapitalize.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkCapitalize.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.chkCapitalize.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkCapitalize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCapitalize.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCapitalize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkCapitalize.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCapitalize.ImageKey = "CHECKMRK_None.png"
        Me.chkCapitalize.ImageList = Me.ImageList1
        Me.chkCapitalize.Location = New System.Drawing.Point(12, 103)
        Me.chkCapitalize.Name = "chkCapitalize"
        Me.chkCapitalize.Size = New System.Drawing.Size(158, 28)
        Me.chkCapitalize.TabIndex = 24
        Me.chkCapitalize.Text = "Auto Capitalize "
        Me.chkCapitalize.UseVisualStyleBackColor = False
        '
        'cbxSingersDisplayed_5
        '
        Me.cbxSingersDisplayed_5.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxSingersDisplayed_5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxSingersDisplayed_5.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxSingersDisplayed_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxSingersDisplayed_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSingersDisplayed_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSingersDisplayed_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxSingersDisplayed_5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxSingersDisplayed_5.ImageKey = "CHECKMRK_None.png"
        Me.cbxSingersDisplayed_5.ImageList = Me.ImageList1
        Me.cbxSingersDisplayed_5.Location = New System.Drawing.Point(122, 67)
        Me.cbxSingersDisplayed_5.Name = "cbxSingersDisplayed_5"
        Me.cbxSingersDisplayed_5.Size = New System.Drawing.Size(48, 28)
        Me.cbxSingersDisplayed_5.TabIndex = 21
        Me.cbxSingersDisplayed_5.Text = "5"
        Me.cbxSingersDisplayed_5.UseVisualStyleBackColor = False
        '
        'cbxSingersDisplayed_4
        '
        Me.cbxSingersDisplayed_4.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxSingersDisplayed_4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxSingersDisplayed_4.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxSingersDisplayed_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxSingersDisplayed_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSingersDisplayed_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSingersDisplayed_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxSingersDisplayed_4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxSingersDisplayed_4.ImageKey = "CHECKMRK_None.png"
        Me.cbxSingersDisplayed_4.ImageList = Me.ImageList1
        Me.cbxSingersDisplayed_4.Location = New System.Drawing.Point(68, 67)
        Me.cbxSingersDisplayed_4.Name = "cbxSingersDisplayed_4"
        Me.cbxSingersDisplayed_4.Size = New System.Drawing.Size(48, 28)
        Me.cbxSingersDisplayed_4.TabIndex = 20
        Me.cbxSingersDisplayed_4.Text = "4"
        Me.cbxSingersDisplayed_4.UseVisualStyleBackColor = False
        '
        'cbxSingersDisplayed_3
        '
        Me.cbxSingersDisplayed_3.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxSingersDisplayed_3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxSingersDisplayed_3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxSingersDisplayed_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxSingersDisplayed_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSingersDisplayed_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSingersDisplayed_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxSingersDisplayed_3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxSingersDisplayed_3.ImageKey = "CHECKMRK_None.png"
        Me.cbxSingersDisplayed_3.ImageList = Me.ImageList1
        Me.cbxSingersDisplayed_3.Location = New System.Drawing.Point(14, 67)
        Me.cbxSingersDisplayed_3.Name = "cbxSingersDisplayed_3"
        Me.cbxSingersDisplayed_3.Size = New System.Drawing.Size(48, 28)
        Me.cbxSingersDisplayed_3.TabIndex = 19
        Me.cbxSingersDisplayed_3.Text = "3"
        Me.cbxSingersDisplayed_3.UseVisualStyleBackColor = False
        '
        'cbxSingersDisplayed_2
        '
        Me.cbxSingersDisplayed_2.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxSingersDisplayed_2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxSingersDisplayed_2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxSingersDisplayed_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxSingersDisplayed_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSingersDisplayed_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSingersDisplayed_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxSingersDisplayed_2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxSingersDisplayed_2.ImageKey = "CHECKMRK_None.png"
        Me.cbxSingersDisplayed_2.ImageList = Me.ImageList1
        Me.cbxSingersDisplayed_2.Location = New System.Drawing.Point(122, 33)
        Me.cbxSingersDisplayed_2.Name = "cbxSingersDisplayed_2"
        Me.cbxSingersDisplayed_2.Size = New System.Drawing.Size(48, 28)
        Me.cbxSingersDisplayed_2.TabIndex = 18
        Me.cbxSingersDisplayed_2.Text = "2"
        Me.cbxSingersDisplayed_2.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(15, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 20)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Singers Displayed"
        '
        'cbxSingersDisplayed_1
        '
        Me.cbxSingersDisplayed_1.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxSingersDisplayed_1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxSingersDisplayed_1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxSingersDisplayed_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxSingersDisplayed_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSingersDisplayed_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSingersDisplayed_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxSingersDisplayed_1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxSingersDisplayed_1.ImageKey = "CHECKMRK_None.png"
        Me.cbxSingersDisplayed_1.ImageList = Me.ImageList1
        Me.cbxSingersDisplayed_1.Location = New System.Drawing.Point(68, 33)
        Me.cbxSingersDisplayed_1.Name = "cbxSingersDisplayed_1"
        Me.cbxSingersDisplayed_1.Size = New System.Drawing.Size(48, 28)
        Me.cbxSingersDisplayed_1.TabIndex = 16
        Me.cbxSingersDisplayed_1.Text = "1"
        Me.cbxSingersDisplayed_1.UseVisualStyleBackColor = False
        '
        'cbxSingersDisplayed_0
        '
        Me.cbxSingersDisplayed_0.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxSingersDisplayed_0.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxSingersDisplayed_0.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxSingersDisplayed_0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxSingersDisplayed_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSingersDisplayed_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSingersDisplayed_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxSingersDisplayed_0.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxSingersDisplayed_0.ImageKey = "CHECKMRK_None.png"
        Me.cbxSingersDisplayed_0.ImageList = Me.ImageList1
        Me.cbxSingersDisplayed_0.Location = New System.Drawing.Point(14, 33)
        Me.cbxSingersDisplayed_0.Name = "cbxSingersDisplayed_0"
        Me.cbxSingersDisplayed_0.Size = New System.Drawing.Size(48, 28)
        Me.cbxSingersDisplayed_0.TabIndex = 15
        Me.cbxSingersDisplayed_0.Text = "0"
        Me.cbxSingersDisplayed_0.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'cmlMessageMenu
        '
        Me.cmlMessageMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmlMessageMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAddMessage, Me.tsmiEditMessage, Me.tsmiDelMessage, Me.tsmiDefaultMessage, Me.ToolStripSeparator1, Me.tsmiClearMessage})
        Me.cmlMessageMenu.Name = "ContextMenuStrip1"
        Me.cmlMessageMenu.ShowImageMargin = False
        Me.cmlMessageMenu.Size = New System.Drawing.Size(231, 140)
        '
        'tsmiAddMessage
        '
        Me.tsmiAddMessage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsmiAddMessage.ForeColor = System.Drawing.Color.DarkOrange
        Me.tsmiAddMessage.Name = "tsmiAddMessage"
        Me.tsmiAddMessage.Size = New System.Drawing.Size(230, 26)
        Me.tsmiAddMessage.Text = "Add Message"
        '
        'tsmiEditMessage
        '
        Me.tsmiEditMessage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsmiEditMessage.ForeColor = System.Drawing.Color.DarkOrange
        Me.tsmiEditMessage.Name = "tsmiEditMessage"
        Me.tsmiEditMessage.Size = New System.Drawing.Size(230, 26)
        Me.tsmiEditMessage.Text = "Edit"
        '
        'tsmiDelMessage
        '
        Me.tsmiDelMessage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsmiDelMessage.ForeColor = System.Drawing.Color.DarkOrange
        Me.tsmiDelMessage.Name = "tsmiDelMessage"
        Me.tsmiDelMessage.Size = New System.Drawing.Size(230, 26)
        Me.tsmiDelMessage.Text = "Delete "
        '
        'tsmiDefaultMessage
        '
        Me.tsmiDefaultMessage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsmiDefaultMessage.ForeColor = System.Drawing.Color.DarkOrange
        Me.tsmiDefaultMessage.Name = "tsmiDefaultMessage"
        Me.tsmiDefaultMessage.Size = New System.Drawing.Size(230, 26)
        Me.tsmiDefaultMessage.Text = "Set At Default (Startup)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(227, 6)
        '
        'tsmiClearMessage
        '
        Me.tsmiClearMessage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsmiClearMessage.ForeColor = System.Drawing.Color.DarkOrange
        Me.tsmiClearMessage.Name = "tsmiClearMessage"
        Me.tsmiClearMessage.Size = New System.Drawing.Size(230, 26)
        Me.tsmiClearMessage.Text = "Clear List"
        '
        'dgvTickerMessages
        '
        Me.dgvTickerMessages.AllowUserToAddRows = False
        Me.dgvTickerMessages.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.White
        Me.dgvTickerMessages.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTickerMessages.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvTickerMessages.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.dgvTickerMessages.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTickerMessages.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTickerMessages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTickerMessages.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Message})
        Me.dgvTickerMessages.ContextMenuStrip = Me.cmlMessageMenu
        Me.dgvTickerMessages.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTickerMessages.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvTickerMessages.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTickerMessages.EnableHeadersVisualStyles = False
        Me.dgvTickerMessages.GridColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.dgvTickerMessages.Location = New System.Drawing.Point(5, 223)
        Me.dgvTickerMessages.MultiSelect = False
        Me.dgvTickerMessages.Name = "dgvTickerMessages"
        Me.dgvTickerMessages.ReadOnly = True
        Me.dgvTickerMessages.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.dgvTickerMessages.RowHeadersVisible = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.White
        Me.dgvTickerMessages.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvTickerMessages.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Silver
        Me.dgvTickerMessages.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgvTickerMessages.RowTemplate.Height = 25
        Me.dgvTickerMessages.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTickerMessages.Size = New System.Drawing.Size(305, 187)
        Me.dgvTickerMessages.TabIndex = 171
        '
        'Message
        '
        Me.Message.HeaderText = "Ticker Messages"
        Me.Message.Name = "Message"
        Me.Message.ReadOnly = True
        Me.Message.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Message.Width = 282
        '
        'pbxImageViewer
        '
        Me.pbxImageViewer.BackColor = System.Drawing.Color.Transparent
        Me.pbxImageViewer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbxImageViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxImageViewer.Location = New System.Drawing.Point(316, 5)
        Me.pbxImageViewer.Name = "pbxImageViewer"
        Me.pbxImageViewer.Size = New System.Drawing.Size(197, 151)
        Me.pbxImageViewer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxImageViewer.TabIndex = 172
        Me.pbxImageViewer.TabStop = False
        '
        'frmBackgroundImageAndTicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(519, 448)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkOverVideo)
        Me.Controls.Add(Me.lblList)
        Me.Controls.Add(Me.lblTicker)
        Me.Controls.Add(Me.chkSingerListEnabled)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.dgvBackgrounds)
        Me.Controls.Add(Me.cbxTickerEnable)
        Me.Controls.Add(Me.dgvTickerMessages)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.pbxImageViewer)
        Me.Controls.Add(Me.btnSlideMenu)
        Me.Controls.Add(Me.btnMessageMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBackgroundImageAndTicker"
        Me.Text = "Ticker / Background Images"
        CType(Me.dgvBackgrounds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmlImageList.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.cmlMessageMenu.ResumeLayout(False)
        CType(Me.dgvTickerMessages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxImageViewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CmdOK As Button
    Friend WithEvents dgvBackgrounds As DataGridView
    Friend WithEvents cmlImageList As ContextMenuStrip
    Friend WithEvents mnuAddImage As ToolStripMenuItem
    Friend WithEvents mnuEditItem As ToolStripMenuItem
    Friend WithEvents mnuDeleteImage As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnuClearList As ToolStripMenuItem
    Friend WithEvents btnSlideMenu As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Panel4 As Panel
    Friend WithEvents chkWithTracksInRotation As CheckBox
    Friend WithEvents chkDisplayTracks As CheckBox
    Friend WithEvents chkCapitalize As CheckBox
    Friend WithEvents cbxSingersDisplayed_5 As CheckBox
    Friend WithEvents cbxSingersDisplayed_4 As CheckBox
    Friend WithEvents cbxSingersDisplayed_3 As CheckBox
    Friend WithEvents cbxSingersDisplayed_2 As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cbxSingersDisplayed_1 As CheckBox
    Friend WithEvents cbxSingersDisplayed_0 As CheckBox
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents mnuSetAsDefault As ToolStripMenuItem
    Friend WithEvents Timer1 As Timer
    Friend WithEvents btnMessageMenu As Button
    Friend WithEvents cmlMessageMenu As ContextMenuStrip
    Friend WithEvents tsmiAddMessage As ToolStripMenuItem
    Friend WithEvents tsmiEditMessage As ToolStripMenuItem
    Friend WithEvents tsmiDelMessage As ToolStripMenuItem
    Friend WithEvents tsmiDefaultMessage As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsmiClearMessage As ToolStripMenuItem
    Friend WithEvents dgvTickerMessages As DataGridView
    Friend WithEvents pbxImageViewer As PictureBox
    Friend WithEvents cbxTickerEnable As CheckBox
    Friend WithEvents chkSingerListEnabled As CheckBox
    Friend WithEvents lblTicker As Label
    Friend WithEvents lblList As Label
    Friend WithEvents ImageName As DataGridViewTextBoxColumn
    Friend WithEvents Image As DataGridViewImageColumn
    Friend WithEvents TickerColours As DataGridViewTextBoxColumn
    Friend WithEvents ImageFile As DataGridViewTextBoxColumn
    Friend WithEvents TickerBackgroundColour As DataGridViewTextBoxColumn
    Friend WithEvents clmLC As DataGridViewTextBoxColumn
    Friend WithEvents Message As DataGridViewTextBoxColumn
    Friend WithEvents chkOverVideo As CheckBox
End Class
