Partial Class frmServer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServer))
        Me.lsvClients = New System.Windows.Forms.ListView()
        Me.InstHandler = New System.Windows.Forms.ColumnHeader()
        Me.colIP = New System.Windows.Forms.ColumnHeader()
        Me.TerminalID = New System.Windows.Forms.ColumnHeader()
        Me.ColSW_Vers = New System.Windows.Forms.ColumnHeader()
        Me.Paser = New System.Windows.Forms.ColumnHeader()
        Me.rtbComms = New System.Windows.Forms.RichTextBox()
        Me.cmsCopyClear = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnMessageAll = New System.Windows.Forms.Button()
        Me.tbxUserMessage = New System.Windows.Forms.TextBox()
        Me.btnMessageUser = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkAutoAccept = New System.Windows.Forms.CheckBox()
        Me.lblBannedSingers = New System.Windows.Forms.Label()
        Me.lstBannedUsers = New System.Windows.Forms.ListBox()
        Me.btnBan = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.btnDecline = New System.Windows.Forms.Button()
        Me.BtnAccept = New System.Windows.Forms.Button()
        Me.lsvRequests = New System.Windows.Forms.ListView()
        Me.ColumnSinger = New System.Windows.Forms.ColumnHeader()
        Me.ColumnArtist = New System.Windows.Forms.ColumnHeader()
        Me.ColumnTitle = New System.Windows.Forms.ColumnHeader()
        Me.ColumnDiskID = New System.Windows.Forms.ColumnHeader()
        Me.ColumnKey = New System.Windows.Forms.ColumnHeader()
        Me.ColumnFile = New System.Windows.Forms.ColumnHeader()
        Me.ColumnIndex = New System.Windows.Forms.ColumnHeader()
        Me.DummyCol = New System.Windows.Forms.ColumnHeader()
        Me.ColumnTrack_ID = New System.Windows.Forms.ColumnHeader()
        Me.ColumnInCase = New System.Windows.Forms.ColumnHeader()
        Me.lblRequestedTracks = New System.Windows.Forms.Label()
        Me.lblComms = New System.Windows.Forms.Label()
        Me.IP = New System.Windows.Forms.Label()
        Me.tbxPort = New System.Windows.Forms.TextBox()
        Me.tmrPopup = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFlash = New System.Windows.Forms.Timer(Me.components)
        Me.lblAlert = New System.Windows.Forms.Label()
        Me.EventTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblCase = New System.Windows.Forms.Label()
        Me.lblRemoteRequestStation = New System.Windows.Forms.Label()
        Me.lstCase = New System.Windows.Forms.ComboBox()
        Me.CaseList = New System.Windows.Forms.DataGridView()
        Me.IndexCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ArtistCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TitleCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GenreCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSongbookSignup = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnCloseConnection = New System.Windows.Forms.Button()
        Me.btnCloseAll = New System.Windows.Forms.Button()
        Me.chkEnable = New System.Windows.Forms.CheckBox()
        Me.bgwSearch = New System.ComponentModel.BackgroundWorker()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.cmsPlugins = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSongBookDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSignUpForSongbookDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStartSongbookPlugin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutostartSongbookDBPlugin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowSongbookDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuShutdownClientApplications = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisableRequestAlerts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisplayIncommingComms = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetSingerInRotation = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrTX = New System.Windows.Forms.Timer(Me.components)
        Me.cmsCopyClear.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.CaseList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsPlugins.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsvClients
        '
        Me.lsvClients.AutoArrange = False
        Me.lsvClients.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.lsvClients.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lsvClients.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.InstHandler, Me.colIP, Me.TerminalID, Me.ColSW_Vers, Me.Paser})
        Me.lsvClients.ForeColor = System.Drawing.Color.OrangeRed
        Me.lsvClients.FullRowSelect = True
        Me.lsvClients.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvClients.HideSelection = False
        Me.lsvClients.Location = New System.Drawing.Point(4, 30)
        Me.lsvClients.MultiSelect = False
        Me.lsvClients.Name = "lsvClients"
        Me.lsvClients.OwnerDraw = True
        Me.lsvClients.Size = New System.Drawing.Size(364, 113)
        Me.lsvClients.TabIndex = 0
        Me.lsvClients.UseCompatibleStateImageBehavior = False
        Me.lsvClients.View = System.Windows.Forms.View.Details
        '
        'InstHandler
        '
        Me.InstHandler.Text = "Handle"
        '
        'colIP
        '
        Me.colIP.Text = "IP Adderss Port"
        Me.colIP.Width = 116
        '
        'TerminalID
        '
        Me.TerminalID.Text = "Terminal ID"
        Me.TerminalID.Width = 110
        '
        'ColSW_Vers
        '
        Me.ColSW_Vers.Text = "SW Vers"
        Me.ColSW_Vers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Paser
        '
        Me.Paser.Text = ""
        Me.Paser.Width = 16
        '
        'rtbComms
        '
        Me.rtbComms.ContextMenuStrip = Me.cmsCopyClear
        Me.rtbComms.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.rtbComms.Location = New System.Drawing.Point(0, 433)
        Me.rtbComms.Name = "rtbComms"
        Me.rtbComms.Size = New System.Drawing.Size(731, 134)
        Me.rtbComms.TabIndex = 1
        Me.rtbComms.Text = ""
        Me.rtbComms.Visible = False
        '
        'cmsCopyClear
        '
        Me.cmsCopyClear.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopy, Me.mnuClear})
        Me.cmsCopyClear.Name = "cmsCopyClear"
        Me.cmsCopyClear.ShowImageMargin = False
        Me.cmsCopyClear.Size = New System.Drawing.Size(78, 48)
        '
        'mnuCopy
        '
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.Size = New System.Drawing.Size(77, 22)
        Me.mnuCopy.Text = "Copy"
        '
        'mnuClear
        '
        Me.mnuClear.Name = "mnuClear"
        Me.mnuClear.Size = New System.Drawing.Size(77, 22)
        Me.mnuClear.Text = "Clear"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnMessageAll)
        Me.Panel1.Controls.Add(Me.tbxUserMessage)
        Me.Panel1.Controls.Add(Me.btnMessageUser)
        Me.Panel1.ForeColor = System.Drawing.Color.LightGray
        Me.Panel1.Location = New System.Drawing.Point(370, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(353, 88)
        Me.Panel1.TabIndex = 2
        '
        'btnMessageAll
        '
        Me.btnMessageAll.BackColor = System.Drawing.Color.Transparent
        Me.btnMessageAll.Enabled = False
        Me.btnMessageAll.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnMessageAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.OrangeRed
        Me.btnMessageAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btnMessageAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMessageAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessageAll.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnMessageAll.Location = New System.Drawing.Point(7, 44)
        Me.btnMessageAll.Name = "btnMessageAll"
        Me.btnMessageAll.Size = New System.Drawing.Size(106, 37)
        Me.btnMessageAll.TabIndex = 17
        Me.btnMessageAll.Text = "Message All Terminals"
        Me.btnMessageAll.UseVisualStyleBackColor = False
        '
        'tbxUserMessage
        '
        Me.tbxUserMessage.Location = New System.Drawing.Point(116, 3)
        Me.tbxUserMessage.Multiline = True
        Me.tbxUserMessage.Name = "tbxUserMessage"
        Me.tbxUserMessage.Size = New System.Drawing.Size(232, 77)
        Me.tbxUserMessage.TabIndex = 10
        Me.tbxUserMessage.Text = "Type your message here"
        Me.tbxUserMessage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMessageUser
        '
        Me.btnMessageUser.BackColor = System.Drawing.Color.Transparent
        Me.btnMessageUser.Enabled = False
        Me.btnMessageUser.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnMessageUser.FlatAppearance.MouseDownBackColor = System.Drawing.Color.OrangeRed
        Me.btnMessageUser.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btnMessageUser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMessageUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessageUser.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnMessageUser.Location = New System.Drawing.Point(7, 3)
        Me.btnMessageUser.Name = "btnMessageUser"
        Me.btnMessageUser.Size = New System.Drawing.Size(106, 37)
        Me.btnMessageUser.TabIndex = 9
        Me.btnMessageUser.Text = "Message Terminal"
        Me.btnMessageUser.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chkAutoAccept)
        Me.Panel2.Controls.Add(Me.lblBannedSingers)
        Me.Panel2.Controls.Add(Me.lstBannedUsers)
        Me.Panel2.Controls.Add(Me.btnBan)
        Me.Panel2.Controls.Add(Me.BtnEdit)
        Me.Panel2.Controls.Add(Me.btnDecline)
        Me.Panel2.Controls.Add(Me.BtnAccept)
        Me.Panel2.Controls.Add(Me.lsvRequests)
        Me.Panel2.Controls.Add(Me.lblRequestedTracks)
        Me.Panel2.ForeColor = System.Drawing.Color.LightGray
        Me.Panel2.Location = New System.Drawing.Point(2, 187)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(727, 209)
        Me.Panel2.TabIndex = 3
        '
        'chkAutoAccept
        '
        Me.chkAutoAccept.AutoSize = True
        Me.chkAutoAccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoAccept.ForeColor = System.Drawing.Color.DarkOrange
        Me.chkAutoAccept.Location = New System.Drawing.Point(628, 4)
        Me.chkAutoAccept.Name = "chkAutoAccept"
        Me.chkAutoAccept.Size = New System.Drawing.Size(96, 17)
        Me.chkAutoAccept.TabIndex = 130
        Me.chkAutoAccept.Text = "Auto Accept"
        Me.chkAutoAccept.UseVisualStyleBackColor = True
        '
        'lblBannedSingers
        '
        Me.lblBannedSingers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBannedSingers.ForeColor = System.Drawing.Color.White
        Me.lblBannedSingers.Location = New System.Drawing.Point(286, 178)
        Me.lblBannedSingers.Name = "lblBannedSingers"
        Me.lblBannedSingers.Size = New System.Drawing.Size(118, 20)
        Me.lblBannedSingers.TabIndex = 129
        Me.lblBannedSingers.Text = "Banned Singers"
        Me.lblBannedSingers.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstBannedUsers
        '
        Me.lstBannedUsers.BackColor = System.Drawing.Color.White
        Me.lstBannedUsers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstBannedUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBannedUsers.ForeColor = System.Drawing.Color.OrangeRed
        Me.lstBannedUsers.FormattingEnabled = True
        Me.lstBannedUsers.ItemHeight = 15
        Me.lstBannedUsers.Location = New System.Drawing.Point(410, 173)
        Me.lstBannedUsers.Name = "lstBannedUsers"
        Me.lstBannedUsers.Size = New System.Drawing.Size(209, 32)
        Me.lstBannedUsers.Sorted = True
        Me.lstBannedUsers.TabIndex = 128
        Me.lstBannedUsers.UseTabStops = False
        '
        'btnBan
        '
        Me.btnBan.BackColor = System.Drawing.Color.Transparent
        Me.btnBan.Enabled = False
        Me.btnBan.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnBan.FlatAppearance.MouseDownBackColor = System.Drawing.Color.OrangeRed
        Me.btnBan.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btnBan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBan.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnBan.Location = New System.Drawing.Point(636, 176)
        Me.btnBan.Name = "btnBan"
        Me.btnBan.Size = New System.Drawing.Size(85, 23)
        Me.btnBan.TabIndex = 127
        Me.btnBan.Text = "Ban"
        Me.btnBan.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.BackColor = System.Drawing.Color.Transparent
        Me.BtnEdit.Enabled = False
        Me.BtnEdit.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BtnEdit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.OrangeRed
        Me.BtnEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.BtnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEdit.ForeColor = System.Drawing.Color.DarkOrange
        Me.BtnEdit.Location = New System.Drawing.Point(185, 177)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(85, 23)
        Me.BtnEdit.TabIndex = 126
        Me.BtnEdit.Text = "Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'btnDecline
        '
        Me.btnDecline.BackColor = System.Drawing.Color.Transparent
        Me.btnDecline.Enabled = False
        Me.btnDecline.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnDecline.FlatAppearance.MouseDownBackColor = System.Drawing.Color.OrangeRed
        Me.btnDecline.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btnDecline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDecline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDecline.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnDecline.Location = New System.Drawing.Point(94, 177)
        Me.btnDecline.Name = "btnDecline"
        Me.btnDecline.Size = New System.Drawing.Size(85, 23)
        Me.btnDecline.TabIndex = 125
        Me.btnDecline.Text = "Decline"
        Me.btnDecline.UseVisualStyleBackColor = False
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.Color.Transparent
        Me.BtnAccept.Enabled = False
        Me.BtnAccept.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BtnAccept.FlatAppearance.MouseDownBackColor = System.Drawing.Color.OrangeRed
        Me.BtnAccept.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.BtnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAccept.ForeColor = System.Drawing.Color.DarkOrange
        Me.BtnAccept.Location = New System.Drawing.Point(3, 177)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.Size = New System.Drawing.Size(85, 23)
        Me.BtnAccept.TabIndex = 124
        Me.BtnAccept.Text = "Accept"
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'lsvRequests
        '
        Me.lsvRequests.AutoArrange = False
        Me.lsvRequests.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.lsvRequests.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lsvRequests.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnSinger, Me.ColumnArtist, Me.ColumnTitle, Me.ColumnDiskID, Me.ColumnKey, Me.ColumnFile, Me.ColumnIndex, Me.DummyCol, Me.ColumnTrack_ID, Me.ColumnInCase})
        Me.lsvRequests.ForeColor = System.Drawing.Color.OrangeRed
        Me.lsvRequests.FullRowSelect = True
        Me.lsvRequests.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvRequests.HideSelection = False
        Me.lsvRequests.Location = New System.Drawing.Point(3, 21)
        Me.lsvRequests.MultiSelect = False
        Me.lsvRequests.Name = "lsvRequests"
        Me.lsvRequests.OwnerDraw = True
        Me.lsvRequests.ShowItemToolTips = True
        Me.lsvRequests.Size = New System.Drawing.Size(719, 150)
        Me.lsvRequests.TabIndex = 123
        Me.lsvRequests.UseCompatibleStateImageBehavior = False
        Me.lsvRequests.View = System.Windows.Forms.View.Details
        '
        'ColumnSinger
        '
        Me.ColumnSinger.Text = "Singer"
        Me.ColumnSinger.Width = 70
        '
        'ColumnArtist
        '
        Me.ColumnArtist.Text = "Artist"
        Me.ColumnArtist.Width = 119
        '
        'ColumnTitle
        '
        Me.ColumnTitle.Text = "Title"
        Me.ColumnTitle.Width = 170
        '
        'ColumnDiskID
        '
        Me.ColumnDiskID.Text = "DiskID"
        Me.ColumnDiskID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnKey
        '
        Me.ColumnKey.Text = "Key"
        Me.ColumnKey.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnKey.Width = 27
        '
        'ColumnFile
        '
        Me.ColumnFile.Text = "File"
        Me.ColumnFile.Width = 210
        '
        'ColumnIndex
        '
        Me.ColumnIndex.Text = "Index"
        Me.ColumnIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnIndex.Width = 40
        '
        'DummyCol
        '
        Me.DummyCol.Text = ""
        Me.DummyCol.Width = 21
        '
        'ColumnTrack_ID
        '
        Me.ColumnTrack_ID.Text = "Track_ID"
        Me.ColumnTrack_ID.Width = 0
        '
        'ColumnInCase
        '
        Me.ColumnInCase.Text = "Case"
        Me.ColumnInCase.Width = 0
        '
        'lblRequestedTracks
        '
        Me.lblRequestedTracks.AutoSize = True
        Me.lblRequestedTracks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequestedTracks.ForeColor = System.Drawing.Color.White
        Me.lblRequestedTracks.Location = New System.Drawing.Point(5, 5)
        Me.lblRequestedTracks.Name = "lblRequestedTracks"
        Me.lblRequestedTracks.Size = New System.Drawing.Size(170, 13)
        Me.lblRequestedTracks.TabIndex = 0
        Me.lblRequestedTracks.Text = "Incoming Requested Tracks "
        '
        'lblComms
        '
        Me.lblComms.AutoSize = True
        Me.lblComms.BackColor = System.Drawing.Color.Transparent
        Me.lblComms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblComms.ForeColor = System.Drawing.Color.White
        Me.lblComms.Location = New System.Drawing.Point(4, 410)
        Me.lblComms.Name = "lblComms"
        Me.lblComms.Size = New System.Drawing.Size(170, 13)
        Me.lblComms.TabIndex = 19
        Me.lblComms.Text = "[Handle] Incoming Messages"
        Me.lblComms.Visible = False
        '
        'IP
        '
        Me.IP.AutoSize = True
        Me.IP.BackColor = System.Drawing.Color.Transparent
        Me.IP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.IP.ForeColor = System.Drawing.Color.White
        Me.IP.Location = New System.Drawing.Point(8, 8)
        Me.IP.Name = "IP"
        Me.IP.Size = New System.Drawing.Size(105, 13)
        Me.IP.TabIndex = 22
        Me.IP.Text = "My IP Address is:"
        '
        'tbxPort
        '
        Me.tbxPort.Location = New System.Drawing.Point(311, 6)
        Me.tbxPort.Name = "tbxPort"
        Me.tbxPort.Size = New System.Drawing.Size(57, 20)
        Me.tbxPort.TabIndex = 21
        Me.tbxPort.Text = "81"
        Me.tbxPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tmrPopup
        '
        Me.tmrPopup.Interval = 20
        '
        'tmrFlash
        '
        Me.tmrFlash.Interval = 660
        '
        'lblAlert
        '
        Me.lblAlert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlert.Enabled = False
        Me.lblAlert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlert.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAlert.Location = New System.Drawing.Point(614, 405)
        Me.lblAlert.Name = "lblAlert"
        Me.lblAlert.Size = New System.Drawing.Size(100, 23)
        Me.lblAlert.TabIndex = 27
        Me.lblAlert.Text = "Request Alert"
        Me.lblAlert.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EventTimer
        '
        Me.EventTimer.Enabled = True
        Me.EventTimer.Interval = 50
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblCase)
        Me.Panel3.Controls.Add(Me.lblRemoteRequestStation)
        Me.Panel3.Controls.Add(Me.lstCase)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(374, 124)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(353, 58)
        Me.Panel3.TabIndex = 28
        '
        'lblCase
        '
        Me.lblCase.AutoSize = True
        Me.lblCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCase.ForeColor = System.Drawing.Color.White
        Me.lblCase.Location = New System.Drawing.Point(6, 29)
        Me.lblCase.Name = "lblCase"
        Me.lblCase.Size = New System.Drawing.Size(35, 13)
        Me.lblCase.TabIndex = 122
        Me.lblCase.Text = "Case"
        '
        'lblRemoteRequestStation
        '
        Me.lblRemoteRequestStation.AutoSize = True
        Me.lblRemoteRequestStation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemoteRequestStation.ForeColor = System.Drawing.Color.White
        Me.lblRemoteRequestStation.Location = New System.Drawing.Point(6, 5)
        Me.lblRemoteRequestStation.Name = "lblRemoteRequestStation"
        Me.lblRemoteRequestStation.Size = New System.Drawing.Size(145, 13)
        Me.lblRemoteRequestStation.TabIndex = 121
        Me.lblRemoteRequestStation.Text = "Remote Request Station"
        '
        'lstCase
        '
        Me.lstCase.BackColor = System.Drawing.Color.White
        Me.lstCase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstCase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lstCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCase.ForeColor = System.Drawing.Color.OrangeRed
        Me.lstCase.Location = New System.Drawing.Point(112, 24)
        Me.lstCase.Name = "lstCase"
        Me.lstCase.Size = New System.Drawing.Size(231, 24)
        Me.lstCase.TabIndex = 120
        '
        'CaseList
        '
        Me.CaseList.AllowDrop = True
        Me.CaseList.AllowUserToAddRows = False
        Me.CaseList.AllowUserToDeleteRows = False
        Me.CaseList.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.CaseList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.CaseList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.CaseList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CaseList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.CaseList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CaseList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IndexCol, Me.ArtistCol, Me.TitleCol, Me.GenreCol, Me.FileCol, Me.DateCol})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CaseList.DefaultCellStyle = DataGridViewCellStyle4
        Me.CaseList.EnableHeadersVisualStyles = False
        Me.CaseList.GridColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.CaseList.Location = New System.Drawing.Point(32, 448)
        Me.CaseList.MultiSelect = False
        Me.CaseList.Name = "CaseList"
        Me.CaseList.ReadOnly = True
        Me.CaseList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.CaseList.RowHeadersVisible = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        Me.CaseList.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.CaseList.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Black
        Me.CaseList.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DodgerBlue
        Me.CaseList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.CaseList.Size = New System.Drawing.Size(228, 94)
        Me.CaseList.TabIndex = 121
        Me.CaseList.Visible = False
        '
        'IndexCol
        '
        Me.IndexCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IndexCol.DefaultCellStyle = DataGridViewCellStyle3
        Me.IndexCol.HeaderText = "Index"
        Me.IndexCol.MinimumWidth = 45
        Me.IndexCol.Name = "IndexCol"
        Me.IndexCol.ReadOnly = True
        Me.IndexCol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.IndexCol.Visible = False
        Me.IndexCol.Width = 45
        '
        'ArtistCol
        '
        Me.ArtistCol.HeaderText = "Artist"
        Me.ArtistCol.MinimumWidth = 45
        Me.ArtistCol.Name = "ArtistCol"
        Me.ArtistCol.ReadOnly = True
        Me.ArtistCol.Width = 155
        '
        'TitleCol
        '
        Me.TitleCol.HeaderText = "Title"
        Me.TitleCol.MinimumWidth = 45
        Me.TitleCol.Name = "TitleCol"
        Me.TitleCol.ReadOnly = True
        Me.TitleCol.Width = 228
        '
        'GenreCol
        '
        Me.GenreCol.HeaderText = "Genre"
        Me.GenreCol.MinimumWidth = 45
        Me.GenreCol.Name = "GenreCol"
        Me.GenreCol.ReadOnly = True
        Me.GenreCol.Width = 98
        '
        'FileCol
        '
        Me.FileCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.FileCol.HeaderText = "File"
        Me.FileCol.MinimumWidth = 45
        Me.FileCol.Name = "FileCol"
        Me.FileCol.ReadOnly = True
        Me.FileCol.Width = 45
        '
        'DateCol
        '
        Me.DateCol.HeaderText = "Save Date"
        Me.DateCol.Name = "DateCol"
        Me.DateCol.ReadOnly = True
        Me.DateCol.Visible = False
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.BackColor = System.Drawing.Color.Transparent
        Me.lblPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblPort.ForeColor = System.Drawing.Color.White
        Me.lblPort.Location = New System.Drawing.Point(271, 8)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(34, 13)
        Me.lblPort.TabIndex = 122
        Me.lblPort.Text = "Port:"
        '
        'btnSongbookSignup
        '
        Me.btnSongbookSignup.BackColor = System.Drawing.Color.Transparent
        Me.btnSongbookSignup.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnSongbookSignup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.OrangeRed
        Me.btnSongbookSignup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btnSongbookSignup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSongbookSignup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSongbookSignup.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnSongbookSignup.Location = New System.Drawing.Point(378, 3)
        Me.btnSongbookSignup.Name = "btnSongbookSignup"
        Me.btnSongbookSignup.Size = New System.Drawing.Size(106, 24)
        Me.btnSongbookSignup.TabIndex = 136
        Me.btnSongbookSignup.Text = "Plugin Options"
        Me.ToolTip1.SetToolTip(Me.btnSongbookSignup, "Plugin Options")
        Me.btnSongbookSignup.UseVisualStyleBackColor = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Black
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblStatus.Location = New System.Drawing.Point(190, 405)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(418, 23)
        Me.lblStatus.TabIndex = 128
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCloseConnection
        '
        Me.btnCloseConnection.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseConnection.Enabled = False
        Me.btnCloseConnection.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnCloseConnection.FlatAppearance.MouseDownBackColor = System.Drawing.Color.OrangeRed
        Me.btnCloseConnection.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btnCloseConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseConnection.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnCloseConnection.Location = New System.Drawing.Point(11, 146)
        Me.btnCloseConnection.Name = "btnCloseConnection"
        Me.btnCloseConnection.Size = New System.Drawing.Size(106, 37)
        Me.btnCloseConnection.TabIndex = 131
        Me.btnCloseConnection.Text = "Close Connection"
        Me.btnCloseConnection.UseVisualStyleBackColor = False
        '
        'btnCloseAll
        '
        Me.btnCloseAll.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseAll.Enabled = False
        Me.btnCloseAll.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnCloseAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.OrangeRed
        Me.btnCloseAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btnCloseAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseAll.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnCloseAll.Location = New System.Drawing.Point(122, 146)
        Me.btnCloseAll.Name = "btnCloseAll"
        Me.btnCloseAll.Size = New System.Drawing.Size(106, 37)
        Me.btnCloseAll.TabIndex = 132
        Me.btnCloseAll.Text = "Close  All Connections"
        Me.btnCloseAll.UseVisualStyleBackColor = False
        '
        'chkEnable
        '
        Me.chkEnable.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkEnable.BackColor = System.Drawing.Color.Transparent
        Me.chkEnable.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.chkEnable.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.chkEnable.FlatAppearance.MouseDownBackColor = System.Drawing.Color.OrangeRed
        Me.chkEnable.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.chkEnable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEnable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnable.ForeColor = System.Drawing.Color.DarkOrange
        Me.chkEnable.Location = New System.Drawing.Point(608, 3)
        Me.chkEnable.Name = "chkEnable"
        Me.chkEnable.Size = New System.Drawing.Size(110, 24)
        Me.chkEnable.TabIndex = 133
        Me.chkEnable.Text = "Remote Enable"
        Me.chkEnable.UseVisualStyleBackColor = False
        '
        'bgwSearch
        '
        Me.bgwSearch.WorkerSupportsCancellation = True
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.Color.Transparent
        Me.lblIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.ForeColor = System.Drawing.Color.White
        Me.lblIP.Location = New System.Drawing.Point(113, 9)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(116, 13)
        Me.lblIP.TabIndex = 135
        Me.lblIP.Text = "127.255.255.255"
        '
        'cmsPlugins
        '
        Me.cmsPlugins.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSongBookDB, Me.ToolStripSeparator1, Me.mnuShutdownClientApplications, Me.mnuDisableRequestAlerts, Me.mnuDisplayIncommingComms, Me.mnuSetSingerInRotation})
        Me.cmsPlugins.Name = "cmsSongBookDB"
        Me.cmsPlugins.Size = New System.Drawing.Size(317, 142)
        '
        'mnuSongBookDB
        '
        Me.mnuSongBookDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuSongBookDB.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSignUpForSongbookDB, Me.mnuStartSongbookPlugin, Me.mnuAutostartSongbookDBPlugin, Me.mnuShowSongbookDB})
        Me.mnuSongBookDB.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuSongBookDB.Name = "mnuSongBookDB"
        Me.mnuSongBookDB.Size = New System.Drawing.Size(316, 22)
        Me.mnuSongBookDB.Text = "SongbookDB"
        '
        'mnuSignUpForSongbookDB
        '
        Me.mnuSignUpForSongbookDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuSignUpForSongbookDB.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuSignUpForSongbookDB.Name = "mnuSignUpForSongbookDB"
        Me.mnuSignUpForSongbookDB.Size = New System.Drawing.Size(160, 22)
        Me.mnuSignUpForSongbookDB.Text = "Sign Up"
        '
        'mnuStartSongbookPlugin
        '
        Me.mnuStartSongbookPlugin.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuStartSongbookPlugin.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuStartSongbookPlugin.Name = "mnuStartSongbookPlugin"
        Me.mnuStartSongbookPlugin.Size = New System.Drawing.Size(160, 22)
        Me.mnuStartSongbookPlugin.Text = "Start Plugin"
        '
        'mnuAutostartSongbookDBPlugin
        '
        Me.mnuAutostartSongbookDBPlugin.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuAutostartSongbookDBPlugin.CheckOnClick = True
        Me.mnuAutostartSongbookDBPlugin.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuAutostartSongbookDBPlugin.Name = "mnuAutostartSongbookDBPlugin"
        Me.mnuAutostartSongbookDBPlugin.Size = New System.Drawing.Size(160, 22)
        Me.mnuAutostartSongbookDBPlugin.Text = "Autostart Plugin"
        '
        'mnuShowSongbookDB
        '
        Me.mnuShowSongbookDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuShowSongbookDB.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuShowSongbookDB.Name = "mnuShowSongbookDB"
        Me.mnuShowSongbookDB.Size = New System.Drawing.Size(160, 22)
        Me.mnuShowSongbookDB.Text = "Bring To Front"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(313, 6)
        '
        'mnuShutdownClientApplications
        '
        Me.mnuShutdownClientApplications.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuShutdownClientApplications.CheckOnClick = True
        Me.mnuShutdownClientApplications.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuShutdownClientApplications.Name = "mnuShutdownClientApplications"
        Me.mnuShutdownClientApplications.Size = New System.Drawing.Size(316, 22)
        Me.mnuShutdownClientApplications.Text = "Shutdown Client Applications/Plugins on exit."
        '
        'mnuDisableRequestAlerts
        '
        Me.mnuDisableRequestAlerts.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuDisableRequestAlerts.CheckOnClick = True
        Me.mnuDisableRequestAlerts.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuDisableRequestAlerts.Name = "mnuDisableRequestAlerts"
        Me.mnuDisableRequestAlerts.Size = New System.Drawing.Size(316, 22)
        Me.mnuDisableRequestAlerts.Text = "Disable 'Request Alerts'."
        '
        'mnuDisplayIncommingComms
        '
        Me.mnuDisplayIncommingComms.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuDisplayIncommingComms.CheckOnClick = True
        Me.mnuDisplayIncommingComms.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuDisplayIncommingComms.Name = "mnuDisplayIncommingComms"
        Me.mnuDisplayIncommingComms.Size = New System.Drawing.Size(316, 22)
        Me.mnuDisplayIncommingComms.Text = "Display Incoming Comms"
        '
        'mnuSetSingerInRotation
        '
        Me.mnuSetSingerInRotation.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.mnuSetSingerInRotation.CheckOnClick = True
        Me.mnuSetSingerInRotation.ForeColor = System.Drawing.Color.DarkOrange
        Me.mnuSetSingerInRotation.Name = "mnuSetSingerInRotation"
        Me.mnuSetSingerInRotation.Size = New System.Drawing.Size(316, 22)
        Me.mnuSetSingerInRotation.Text = "Auto Set Singer 'In Rotation'"
        '
        'tmrTX
        '
        Me.tmrTX.Enabled = True
        Me.tmrTX.Interval = 10
        '
        'frmServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(731, 567)
        Me.Controls.Add(Me.btnSongbookSignup)
        Me.Controls.Add(Me.lblIP)
        Me.Controls.Add(Me.chkEnable)
        Me.Controls.Add(Me.btnCloseAll)
        Me.Controls.Add(Me.btnCloseConnection)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.CaseList)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.lblAlert)
        Me.Controls.Add(Me.IP)
        Me.Controls.Add(Me.tbxPort)
        Me.Controls.Add(Me.lblComms)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.rtbComms)
        Me.Controls.Add(Me.lsvClients)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Remote Connections"
        Me.cmsCopyClear.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.CaseList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsPlugins.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
