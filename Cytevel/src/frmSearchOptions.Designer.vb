<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchOptions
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchOptions))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbxBGMSearchAll = New System.Windows.Forms.CheckBox
        Me.cbxMain_in_BGM = New System.Windows.Forms.CheckBox
        Me.cbxBGM_in_Main = New System.Windows.Forms.CheckBox
        Me.btnSetDefault = New System.Windows.Forms.Button
        Me.cbxUnlock = New System.Windows.Forms.CheckBox
        Me.btnRebuildSearch_db = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkUseLegacySearch = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkEnhancedFilter = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cbxAllWords = New System.Windows.Forms.CheckBox
        Me.cbxExact = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cbxSetAll = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbxFileName = New System.Windows.Forms.CheckBox
        Me.cbxGenre = New System.Windows.Forms.CheckBox
        Me.cbxDiskID = New System.Windows.Forms.CheckBox
        Me.cbxTitle = New System.Windows.Forms.CheckBox
        Me.cbxArtist = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "CHECKMRK_RED.png")
        Me.ImageList1.Images.SetKeyName(1, "CHECKMRK_None.png")
        Me.ImageList1.Images.SetKeyName(2, "CHECKMRK_BLUE.png")
        Me.ImageList1.Images.SetKeyName(3, "stock_lock_Orange_Small.png")
        Me.ImageList1.Images.SetKeyName(4, "stock_lock_Orange_unlocked_Small.png")
        '
        'cbxBGMSearchAll
        '
        Me.cbxBGMSearchAll.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxBGMSearchAll.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxBGMSearchAll.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxBGMSearchAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxBGMSearchAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxBGMSearchAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxBGMSearchAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxBGMSearchAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxBGMSearchAll.ImageList = Me.ImageList1
        Me.cbxBGMSearchAll.Location = New System.Drawing.Point(19, 39)
        Me.cbxBGMSearchAll.Name = "cbxBGMSearchAll"
        Me.cbxBGMSearchAll.Size = New System.Drawing.Size(188, 60)
        Me.cbxBGMSearchAll.TabIndex = 11
        Me.cbxBGMSearchAll.Text = "Search Saved" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cases"
        Me.cbxBGMSearchAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.cbxBGMSearchAll, "Search All Saved BGM Cases")
        Me.cbxBGMSearchAll.UseVisualStyleBackColor = False
        '
        'cbxMain_in_BGM
        '
        Me.cbxMain_in_BGM.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxMain_in_BGM.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxMain_in_BGM.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxMain_in_BGM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxMain_in_BGM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxMain_in_BGM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMain_in_BGM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxMain_in_BGM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxMain_in_BGM.ImageList = Me.ImageList1
        Me.cbxMain_in_BGM.Location = New System.Drawing.Point(20, 105)
        Me.cbxMain_in_BGM.Name = "cbxMain_in_BGM"
        Me.cbxMain_in_BGM.Size = New System.Drawing.Size(187, 28)
        Me.cbxMain_in_BGM.TabIndex = 12
        Me.cbxMain_in_BGM.Text = "Main In BGM "
        Me.cbxMain_in_BGM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.cbxMain_in_BGM, "Also Search Main cases when in BGM")
        Me.cbxMain_in_BGM.UseVisualStyleBackColor = False
        Me.cbxMain_in_BGM.Visible = False
        '
        'cbxBGM_in_Main
        '
        Me.cbxBGM_in_Main.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxBGM_in_Main.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxBGM_in_Main.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxBGM_in_Main.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxBGM_in_Main.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxBGM_in_Main.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxBGM_in_Main.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxBGM_in_Main.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxBGM_in_Main.ImageList = Me.ImageList1
        Me.cbxBGM_in_Main.Location = New System.Drawing.Point(19, 57)
        Me.cbxBGM_in_Main.Name = "cbxBGM_in_Main"
        Me.cbxBGM_in_Main.Size = New System.Drawing.Size(188, 28)
        Me.cbxBGM_in_Main.TabIndex = 13
        Me.cbxBGM_in_Main.Text = "BGM In Main"
        Me.ToolTip1.SetToolTip(Me.cbxBGM_in_Main, "Also search BGM when not displayed")
        Me.cbxBGM_in_Main.UseVisualStyleBackColor = False
        Me.cbxBGM_in_Main.Visible = False
        '
        'btnSetDefault
        '
        Me.btnSetDefault.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSetDefault.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnSetDefault.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSetDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetDefault.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnSetDefault.Location = New System.Drawing.Point(46, 319)
        Me.btnSetDefault.Name = "btnSetDefault"
        Me.btnSetDefault.Size = New System.Drawing.Size(192, 28)
        Me.btnSetDefault.TabIndex = 11
        Me.btnSetDefault.Text = "Reset Options"
        Me.ToolTip1.SetToolTip(Me.btnSetDefault, "Restore Default Search Settings")
        Me.btnSetDefault.UseVisualStyleBackColor = True
        '
        'cbxUnlock
        '
        Me.cbxUnlock.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxUnlock.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxUnlock.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxUnlock.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cbxUnlock.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxUnlock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxUnlock.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxUnlock.ImageIndex = 3
        Me.cbxUnlock.ImageList = Me.ImageList1
        Me.cbxUnlock.Location = New System.Drawing.Point(11, 320)
        Me.cbxUnlock.Name = "cbxUnlock"
        Me.cbxUnlock.Size = New System.Drawing.Size(28, 28)
        Me.cbxUnlock.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cbxUnlock, "Unlock/Lock Search Options")
        Me.cbxUnlock.UseVisualStyleBackColor = True
        '
        'btnRebuildSearch_db
        '
        Me.btnRebuildSearch_db.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnRebuildSearch_db.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnRebuildSearch_db.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnRebuildSearch_db.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRebuildSearch_db.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRebuildSearch_db.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnRebuildSearch_db.Location = New System.Drawing.Point(244, 320)
        Me.btnRebuildSearch_db.Name = "btnRebuildSearch_db"
        Me.btnRebuildSearch_db.Size = New System.Drawing.Size(172, 28)
        Me.btnRebuildSearch_db.TabIndex = 14
        Me.btnRebuildSearch_db.Text = "Rebuild Search db."
        Me.ToolTip1.SetToolTip(Me.btnRebuildSearch_db, "Rebuild Search database.")
        Me.btnRebuildSearch_db.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chkUseLegacySearch)
        Me.Panel2.Controls.Add(Me.btnRebuildSearch_db)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.chkEnhancedFilter)
        Me.Panel2.Controls.Add(Me.btnSetDefault)
        Me.Panel2.Controls.Add(Me.cbxUnlock)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(486, 359)
        Me.Panel2.TabIndex = 4
        '
        'chkUseLegacySearch
        '
        Me.chkUseLegacySearch.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkUseLegacySearch.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkUseLegacySearch.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.chkUseLegacySearch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkUseLegacySearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUseLegacySearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseLegacySearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkUseLegacySearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseLegacySearch.ImageKey = "CHECKMRK_None.png"
        Me.chkUseLegacySearch.ImageList = Me.ImageList1
        Me.chkUseLegacySearch.Location = New System.Drawing.Point(244, 274)
        Me.chkUseLegacySearch.Name = "chkUseLegacySearch"
        Me.chkUseLegacySearch.Size = New System.Drawing.Size(228, 28)
        Me.chkUseLegacySearch.TabIndex = 15
        Me.chkUseLegacySearch.Text = "Use Legacy Search"
        Me.chkUseLegacySearch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkUseLegacySearch.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(7, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Search Fields"
        '
        'chkEnhancedFilter
        '
        Me.chkEnhancedFilter.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkEnhancedFilter.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkEnhancedFilter.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.chkEnhancedFilter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkEnhancedFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEnhancedFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnhancedFilter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkEnhancedFilter.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkEnhancedFilter.ImageList = Me.ImageList1
        Me.chkEnhancedFilter.Location = New System.Drawing.Point(11, 274)
        Me.chkEnhancedFilter.Name = "chkEnhancedFilter"
        Me.chkEnhancedFilter.Size = New System.Drawing.Size(227, 28)
        Me.chkEnhancedFilter.TabIndex = 12
        Me.chkEnhancedFilter.Text = "Enhanced Filter"
        Me.chkEnhancedFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkEnhancedFilter.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Button1.Location = New System.Drawing.Point(422, 319)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(50, 28)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cbxBGMSearchAll)
        Me.Panel4.Controls.Add(Me.cbxMain_in_BGM)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.cbxBGM_in_Main)
        Me.Panel4.Location = New System.Drawing.Point(244, 157)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(228, 116)
        Me.Panel4.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(23, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "BGM Search Options"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cbxAllWords)
        Me.Panel3.Controls.Add(Me.cbxExact)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Location = New System.Drawing.Point(244, 34)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(228, 116)
        Me.Panel3.TabIndex = 1
        '
        'cbxAllWords
        '
        Me.cbxAllWords.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxAllWords.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxAllWords.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxAllWords.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxAllWords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxAllWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAllWords.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxAllWords.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxAllWords.ImageList = Me.ImageList1
        Me.cbxAllWords.Location = New System.Drawing.Point(20, 66)
        Me.cbxAllWords.Name = "cbxAllWords"
        Me.cbxAllWords.Size = New System.Drawing.Size(187, 28)
        Me.cbxAllWords.TabIndex = 11
        Me.cbxAllWords.Text = "All Words"
        Me.cbxAllWords.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbxAllWords.UseVisualStyleBackColor = False
        '
        'cbxExact
        '
        Me.cbxExact.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxExact.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxExact.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxExact.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxExact.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxExact.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxExact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxExact.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxExact.ImageList = Me.ImageList1
        Me.cbxExact.Location = New System.Drawing.Point(20, 34)
        Me.cbxExact.Name = "cbxExact"
        Me.cbxExact.Size = New System.Drawing.Size(187, 28)
        Me.cbxExact.TabIndex = 10
        Me.cbxExact.Text = "Exact"
        Me.cbxExact.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbxExact.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(58, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Search Type"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cbxSetAll)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cbxFileName)
        Me.Panel1.Controls.Add(Me.cbxGenre)
        Me.Panel1.Controls.Add(Me.cbxDiskID)
        Me.Panel1.Controls.Add(Me.cbxTitle)
        Me.Panel1.Controls.Add(Me.cbxArtist)
        Me.Panel1.Location = New System.Drawing.Point(10, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(228, 234)
        Me.Panel1.TabIndex = 0
        '
        'cbxSetAll
        '
        Me.cbxSetAll.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxSetAll.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxSetAll.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxSetAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxSetAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSetAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSetAll.ForeColor = System.Drawing.Color.DarkOrange
        Me.cbxSetAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxSetAll.ImageList = Me.ImageList1
        Me.cbxSetAll.Location = New System.Drawing.Point(20, 195)
        Me.cbxSetAll.Name = "cbxSetAll"
        Me.cbxSetAll.Size = New System.Drawing.Size(187, 28)
        Me.cbxSetAll.TabIndex = 12
        Me.cbxSetAll.Text = "Set All Fields"
        Me.cbxSetAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbxSetAll.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(53, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 20)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Search Fields"
        '
        'cbxFileName
        '
        Me.cbxFileName.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxFileName.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxFileName.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxFileName.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxFileName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxFileName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxFileName.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxFileName.ImageList = Me.ImageList1
        Me.cbxFileName.Location = New System.Drawing.Point(20, 155)
        Me.cbxFileName.Name = "cbxFileName"
        Me.cbxFileName.Size = New System.Drawing.Size(187, 28)
        Me.cbxFileName.TabIndex = 11
        Me.cbxFileName.Text = "File Name"
        Me.cbxFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbxFileName.UseVisualStyleBackColor = False
        '
        'cbxGenre
        '
        Me.cbxGenre.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxGenre.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxGenre.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxGenre.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxGenre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxGenre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxGenre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxGenre.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxGenre.ImageList = Me.ImageList1
        Me.cbxGenre.Location = New System.Drawing.Point(20, 124)
        Me.cbxGenre.Name = "cbxGenre"
        Me.cbxGenre.Size = New System.Drawing.Size(187, 28)
        Me.cbxGenre.TabIndex = 9
        Me.cbxGenre.Text = "Genre"
        Me.cbxGenre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbxGenre.UseVisualStyleBackColor = False
        '
        'cbxDiskID
        '
        Me.cbxDiskID.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxDiskID.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxDiskID.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxDiskID.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxDiskID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxDiskID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDiskID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxDiskID.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxDiskID.ImageList = Me.ImageList1
        Me.cbxDiskID.Location = New System.Drawing.Point(20, 93)
        Me.cbxDiskID.Name = "cbxDiskID"
        Me.cbxDiskID.Size = New System.Drawing.Size(187, 28)
        Me.cbxDiskID.TabIndex = 8
        Me.cbxDiskID.Text = "DiskID"
        Me.cbxDiskID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbxDiskID.UseVisualStyleBackColor = False
        '
        'cbxTitle
        '
        Me.cbxTitle.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxTitle.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxTitle.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxTitle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxTitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxTitle.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxTitle.ImageKey = "CHECKMRK_None.png"
        Me.cbxTitle.ImageList = Me.ImageList1
        Me.cbxTitle.Location = New System.Drawing.Point(20, 62)
        Me.cbxTitle.Name = "cbxTitle"
        Me.cbxTitle.Size = New System.Drawing.Size(187, 28)
        Me.cbxTitle.TabIndex = 7
        Me.cbxTitle.Text = "Title"
        Me.cbxTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbxTitle.UseVisualStyleBackColor = False
        '
        'cbxArtist
        '
        Me.cbxArtist.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxArtist.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxArtist.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cbxArtist.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbxArtist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxArtist.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxArtist.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxArtist.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxArtist.ImageKey = "CHECKMRK_None.png"
        Me.cbxArtist.ImageList = Me.ImageList1
        Me.cbxArtist.Location = New System.Drawing.Point(20, 31)
        Me.cbxArtist.Name = "cbxArtist"
        Me.cbxArtist.Size = New System.Drawing.Size(187, 28)
        Me.cbxArtist.TabIndex = 6
        Me.cbxArtist.Text = "Artist"
        Me.cbxArtist.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbxArtist.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 250
        '
        'frmSearchOptions
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(512, 379)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSearchOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Search Options"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkEnhancedFilter As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetDefault As System.Windows.Forms.Button
    Friend WithEvents cbxUnlock As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cbxBGMSearchAll As System.Windows.Forms.CheckBox
    Friend WithEvents cbxMain_in_BGM As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxBGM_in_Main As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cbxAllWords As System.Windows.Forms.CheckBox
    Friend WithEvents cbxExact As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxSetAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxFileName As System.Windows.Forms.CheckBox
    Friend WithEvents cbxGenre As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDiskID As System.Windows.Forms.CheckBox
    Friend WithEvents cbxTitle As System.Windows.Forms.CheckBox
    Friend WithEvents cbxArtist As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnRebuildSearch_db As System.Windows.Forms.Button
    Friend WithEvents chkUseLegacySearch As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
