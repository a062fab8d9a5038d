<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtBtmTicker = New System.Windows.Forms.TextBox()
        Me.chKTickerEnable = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.BendFixed = New System.Windows.Forms.RadioButton()
        Me.BendContinuous = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chkShowGraphicsWhenPaused = New System.Windows.Forms.CheckBox()
        Me.chkPauseOnLoad = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fadMaxVolume = New Dotnetrix.Controls.TrackBar()
        Me.chkAutoFade = New System.Windows.Forms.CheckBox()
        Me.CmdConsole = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.cmdBackground = New System.Windows.Forms.Button()
        Me.BtnDefault = New System.Windows.Forms.Button()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TempoKeySel_1 = New System.Windows.Forms.RadioButton()
        Me.TempoKeySel_2 = New System.Windows.Forms.RadioButton()
        Me.TempoKeySel_3 = New System.Windows.Forms.RadioButton()
        Me.TempoKeySel_4 = New System.Windows.Forms.RadioButton()
        Me.chkToolTip = New System.Windows.Forms.CheckBox()
        Me.ChkHighPrioty = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.color2 = New System.Windows.Forms.RadioButton()
        Me.Color1 = New System.Windows.Forms.RadioButton()
        Me.Color0 = New System.Windows.Forms.RadioButton()
        Me.Color7 = New System.Windows.Forms.RadioButton()
        Me.Color6 = New System.Windows.Forms.RadioButton()
        Me.Color5 = New System.Windows.Forms.RadioButton()
        Me.Color4 = New System.Windows.Forms.RadioButton()
        Me.Colour3 = New System.Windows.Forms.RadioButton()
        Me.chkDisableWarning = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.chkHideCase = New System.Windows.Forms.CheckBox()
        Me.chkProgessMode = New System.Windows.Forms.CheckBox()
        Me.chkMono = New System.Windows.Forms.CheckBox()
        Me.VU_Update = New System.Windows.Forms.CheckBox()
        Me.cmbDevice_A = New System.Windows.Forms.ComboBox()
        Me.CmbSpeakerAssign_A = New System.Windows.Forms.ComboBox()
        Me.cmbDevice_B = New System.Windows.Forms.ComboBox()
        Me.CmbSpeakerAssign_B = New System.Windows.Forms.ComboBox()
        Me.Num_U_D_AudioBuffer = New System.Windows.Forms.NumericUpDown()
        Me.cbxSearchPriorty = New System.Windows.Forms.CheckBox()
        Me.cbxDoubleBufferListDrawing = New System.Windows.Forms.CheckBox()
        Me.chkDefaultSizeLock = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gboxAudio = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_DL_Pass = New System.Windows.Forms.TextBox()
        Me.Color8 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.fadMaxVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.Num_U_D_AudioBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.gboxAudio.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txtBtmTicker)
        Me.GroupBox4.Controls.Add(Me.chKTickerEnable)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(293, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(276, 188)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "                         "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(108, 17)
        Me.Label14.TabIndex = 110
        Me.Label14.Text = "Ticker Message"
        '
        'txtBtmTicker
        '
        Me.txtBtmTicker.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtBtmTicker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBtmTicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBtmTicker.ForeColor = System.Drawing.Color.White
        Me.txtBtmTicker.Location = New System.Drawing.Point(13, 45)
        Me.txtBtmTicker.MaxLength = 250
        Me.txtBtmTicker.Multiline = True
        Me.txtBtmTicker.Name = "txtBtmTicker"
        Me.txtBtmTicker.Size = New System.Drawing.Size(250, 136)
        Me.txtBtmTicker.TabIndex = 109
        Me.txtBtmTicker.Text = "Type your message here"
        Me.ToolTip1.SetToolTip(Me.txtBtmTicker, "Type Ticker Message Here")
        '
        'chKTickerEnable
        '
        Me.chKTickerEnable.Location = New System.Drawing.Point(13, -9)
        Me.chKTickerEnable.Name = "chKTickerEnable"
        Me.chKTickerEnable.Size = New System.Drawing.Size(234, 38)
        Me.chKTickerEnable.TabIndex = 2
        Me.chKTickerEnable.Text = "Enable Ticker"
        Me.ToolTip1.SetToolTip(Me.chKTickerEnable, "Enable News Ticker")
        Me.chKTickerEnable.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdCancel.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.cmdCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Location = New System.Drawing.Point(433, 547)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(63, 25)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdOk.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdOk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.cmdOk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.ForeColor = System.Drawing.Color.White
        Me.cmdOk.Location = New System.Drawing.Point(502, 547)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(65, 25)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 581)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(585, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(192, 17)
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.BendFixed)
        Me.GroupBox7.Controls.Add(Me.BendContinuous)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.White
        Me.GroupBox7.Location = New System.Drawing.Point(293, 206)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(192, 55)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Pitch Bend"
        '
        'BendFixed
        '
        Me.BendFixed.Appearance = System.Windows.Forms.Appearance.Button
        Me.BendFixed.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BendFixed.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BendFixed.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.BendFixed.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.BendFixed.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.BendFixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BendFixed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BendFixed.Location = New System.Drawing.Point(96, 19)
        Me.BendFixed.Name = "BendFixed"
        Me.BendFixed.Size = New System.Drawing.Size(83, 25)
        Me.BendFixed.TabIndex = 1
        Me.BendFixed.Text = "Fixed 7%"
        Me.BendFixed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.BendFixed, "Sets Pitch Bend to fixed 7%")
        Me.BendFixed.UseVisualStyleBackColor = False
        '
        'BendContinuous
        '
        Me.BendContinuous.Appearance = System.Windows.Forms.Appearance.Button
        Me.BendContinuous.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BendContinuous.Checked = True
        Me.BendContinuous.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BendContinuous.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.BendContinuous.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.BendContinuous.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.BendContinuous.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BendContinuous.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BendContinuous.Location = New System.Drawing.Point(13, 19)
        Me.BendContinuous.Name = "BendContinuous"
        Me.BendContinuous.Size = New System.Drawing.Size(83, 25)
        Me.BendContinuous.TabIndex = 0
        Me.BendContinuous.TabStop = True
        Me.BendContinuous.Text = "Continuous"
        Me.BendContinuous.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.BendContinuous, "Sets Pitch Bend to Continuous")
        Me.BendContinuous.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.chkShowGraphicsWhenPaused)
        Me.GroupBox8.Controls.Add(Me.chkPauseOnLoad)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.White
        Me.GroupBox8.Location = New System.Drawing.Point(293, 325)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(276, 87)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Player Options"
        '
        'chkShowGraphicsWhenPaused
        '
        Me.chkShowGraphicsWhenPaused.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkShowGraphicsWhenPaused.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkShowGraphicsWhenPaused.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowGraphicsWhenPaused.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkShowGraphicsWhenPaused.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.chkShowGraphicsWhenPaused.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.chkShowGraphicsWhenPaused.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.chkShowGraphicsWhenPaused.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowGraphicsWhenPaused.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowGraphicsWhenPaused.ForeColor = System.Drawing.Color.White
        Me.chkShowGraphicsWhenPaused.Location = New System.Drawing.Point(13, 47)
        Me.chkShowGraphicsWhenPaused.Margin = New System.Windows.Forms.Padding(1)
        Me.chkShowGraphicsWhenPaused.Name = "chkShowGraphicsWhenPaused"
        Me.chkShowGraphicsWhenPaused.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowGraphicsWhenPaused.Size = New System.Drawing.Size(250, 25)
        Me.chkShowGraphicsWhenPaused.TabIndex = 108
        Me.chkShowGraphicsWhenPaused.Text = "Show CDG Graphics When Paused"
        Me.chkShowGraphicsWhenPaused.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkShowGraphicsWhenPaused, "Show Karaoke Graphics When Paused")
        Me.chkShowGraphicsWhenPaused.UseVisualStyleBackColor = False
        '
        'chkPauseOnLoad
        '
        Me.chkPauseOnLoad.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPauseOnLoad.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkPauseOnLoad.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPauseOnLoad.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkPauseOnLoad.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.chkPauseOnLoad.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.chkPauseOnLoad.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.chkPauseOnLoad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPauseOnLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPauseOnLoad.ForeColor = System.Drawing.Color.White
        Me.chkPauseOnLoad.Location = New System.Drawing.Point(13, 19)
        Me.chkPauseOnLoad.Margin = New System.Windows.Forms.Padding(1)
        Me.chkPauseOnLoad.Name = "chkPauseOnLoad"
        Me.chkPauseOnLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPauseOnLoad.Size = New System.Drawing.Size(250, 25)
        Me.chkPauseOnLoad.TabIndex = 107
        Me.chkPauseOnLoad.Text = "Pause On Load"
        Me.chkPauseOnLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkPauseOnLoad, "Pause Player When Next Singer Loaded")
        Me.chkPauseOnLoad.UseVisualStyleBackColor = False
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.fadMaxVolume)
        Me.GroupBox9.Controls.Add(Me.chkAutoFade)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.White
        Me.GroupBox9.Location = New System.Drawing.Point(293, 415)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(276, 55)
        Me.GroupBox9.TabIndex = 7
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Background Music Automation"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(142, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 111
        Me.Label4.Text = "Fade To Volume"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fadMaxVolume
        '
        Me.fadMaxVolume.BackColor = System.Drawing.Color.Transparent
        Me.fadMaxVolume.Cursor = System.Windows.Forms.Cursors.Hand
        Me.fadMaxVolume.Location = New System.Drawing.Point(153, 10)
        Me.fadMaxVolume.Maximum = 255
        Me.fadMaxVolume.Name = "fadMaxVolume"
        Me.fadMaxVolume.Size = New System.Drawing.Size(110, 45)
        Me.fadMaxVolume.TabIndex = 107
        Me.fadMaxVolume.TickFrequency = 22
        Me.fadMaxVolume.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ToolTip1.SetToolTip(Me.fadMaxVolume, "Auto Fade Background Volume Level")
        Me.fadMaxVolume.Value = 255
        '
        'chkAutoFade
        '
        Me.chkAutoFade.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkAutoFade.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkAutoFade.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoFade.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkAutoFade.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.chkAutoFade.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.chkAutoFade.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.chkAutoFade.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAutoFade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoFade.ForeColor = System.Drawing.Color.White
        Me.chkAutoFade.Location = New System.Drawing.Point(13, 18)
        Me.chkAutoFade.Margin = New System.Windows.Forms.Padding(1)
        Me.chkAutoFade.Name = "chkAutoFade"
        Me.chkAutoFade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoFade.Size = New System.Drawing.Size(125, 25)
        Me.chkAutoFade.TabIndex = 106
        Me.chkAutoFade.Text = "Auto Fade"
        Me.chkAutoFade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkAutoFade, "Background Music Auto Fade ON / OFF")
        Me.chkAutoFade.UseVisualStyleBackColor = False
        '
        'CmdConsole
        '
        Me.CmdConsole.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CmdConsole.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CmdConsole.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.CmdConsole.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.CmdConsole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdConsole.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdConsole.ForeColor = System.Drawing.Color.White
        Me.CmdConsole.Location = New System.Drawing.Point(102, 547)
        Me.CmdConsole.Name = "CmdConsole"
        Me.CmdConsole.Size = New System.Drawing.Size(65, 25)
        Me.CmdConsole.TabIndex = 8
        Me.CmdConsole.Text = "Console"
        Me.ToolTip1.SetToolTip(Me.CmdConsole, "Show Console")
        Me.CmdConsole.UseVisualStyleBackColor = False
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.cmdBackground)
        Me.GroupBox10.Controls.Add(Me.BtnDefault)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.White
        Me.GroupBox10.Location = New System.Drawing.Point(293, 479)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(276, 55)
        Me.GroupBox10.TabIndex = 9
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Screen 2 Background Image"
        '
        'cmdBackground
        '
        Me.cmdBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBackground.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdBackground.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.cmdBackground.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.cmdBackground.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBackground.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBackground.ForeColor = System.Drawing.Color.White
        Me.cmdBackground.Location = New System.Drawing.Point(71, 18)
        Me.cmdBackground.Name = "cmdBackground"
        Me.cmdBackground.Size = New System.Drawing.Size(199, 25)
        Me.cmdBackground.TabIndex = 10
        Me.cmdBackground.Text = "Change"
        Me.ToolTip1.SetToolTip(Me.cmdBackground, "Change Image")
        Me.cmdBackground.UseVisualStyleBackColor = False
        '
        'BtnDefault
        '
        Me.BtnDefault.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnDefault.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnDefault.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.BtnDefault.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.BtnDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDefault.ForeColor = System.Drawing.Color.White
        Me.BtnDefault.Location = New System.Drawing.Point(6, 18)
        Me.BtnDefault.Name = "BtnDefault"
        Me.BtnDefault.Size = New System.Drawing.Size(59, 25)
        Me.BtnDefault.TabIndex = 9
        Me.BtnDefault.Text = "Default"
        Me.ToolTip1.SetToolTip(Me.BtnDefault, "Set Default Image")
        Me.BtnDefault.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.Blue
        Me.ToolTip1.ForeColor = System.Drawing.Color.White
        Me.ToolTip1.IsBalloon = True
        '
        'TempoKeySel_1
        '
        Me.TempoKeySel_1.Appearance = System.Windows.Forms.Appearance.Button
        Me.TempoKeySel_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TempoKeySel_1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.TempoKeySel_1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.TempoKeySel_1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.TempoKeySel_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.TempoKeySel_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TempoKeySel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempoKeySel_1.Location = New System.Drawing.Point(6, 21)
        Me.TempoKeySel_1.Name = "TempoKeySel_1"
        Me.TempoKeySel_1.Size = New System.Drawing.Size(66, 25)
        Me.TempoKeySel_1.TabIndex = 1
        Me.TempoKeySel_1.Text = "Tempo"
        Me.TempoKeySel_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.TempoKeySel_1, "Select Tempo")
        Me.TempoKeySel_1.UseVisualStyleBackColor = False
        '
        'TempoKeySel_2
        '
        Me.TempoKeySel_2.Appearance = System.Windows.Forms.Appearance.Button
        Me.TempoKeySel_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TempoKeySel_2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.TempoKeySel_2.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.TempoKeySel_2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.TempoKeySel_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.TempoKeySel_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TempoKeySel_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempoKeySel_2.Location = New System.Drawing.Point(72, 21)
        Me.TempoKeySel_2.Name = "TempoKeySel_2"
        Me.TempoKeySel_2.Size = New System.Drawing.Size(66, 25)
        Me.TempoKeySel_2.TabIndex = 2
        Me.TempoKeySel_2.Text = "Key 0.25"
        Me.TempoKeySel_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.TempoKeySel_2, "Set Key to + / - 0.25 per click")
        Me.TempoKeySel_2.UseVisualStyleBackColor = False
        '
        'TempoKeySel_3
        '
        Me.TempoKeySel_3.Appearance = System.Windows.Forms.Appearance.Button
        Me.TempoKeySel_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TempoKeySel_3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.TempoKeySel_3.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.TempoKeySel_3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.TempoKeySel_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.TempoKeySel_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TempoKeySel_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempoKeySel_3.Location = New System.Drawing.Point(138, 21)
        Me.TempoKeySel_3.Name = "TempoKeySel_3"
        Me.TempoKeySel_3.Size = New System.Drawing.Size(66, 25)
        Me.TempoKeySel_3.TabIndex = 3
        Me.TempoKeySel_3.Text = "Key 0.5"
        Me.TempoKeySel_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.TempoKeySel_3, "Set Key to + / - 0.5 per click")
        Me.TempoKeySel_3.UseVisualStyleBackColor = False
        '
        'TempoKeySel_4
        '
        Me.TempoKeySel_4.Appearance = System.Windows.Forms.Appearance.Button
        Me.TempoKeySel_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TempoKeySel_4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.TempoKeySel_4.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.TempoKeySel_4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.TempoKeySel_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.TempoKeySel_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TempoKeySel_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempoKeySel_4.Location = New System.Drawing.Point(204, 21)
        Me.TempoKeySel_4.Name = "TempoKeySel_4"
        Me.TempoKeySel_4.Size = New System.Drawing.Size(66, 25)
        Me.TempoKeySel_4.TabIndex = 4
        Me.TempoKeySel_4.Text = "Key 1"
        Me.TempoKeySel_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.TempoKeySel_4, "Set Key to + / - 1 per click")
        Me.TempoKeySel_4.UseVisualStyleBackColor = False
        '
        'chkToolTip
        '
        Me.chkToolTip.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkToolTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkToolTip.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkToolTip.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkToolTip.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.chkToolTip.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.chkToolTip.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.chkToolTip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkToolTip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkToolTip.ForeColor = System.Drawing.Color.White
        Me.chkToolTip.Location = New System.Drawing.Point(15, 547)
        Me.chkToolTip.Margin = New System.Windows.Forms.Padding(1)
        Me.chkToolTip.Name = "chkToolTip"
        Me.chkToolTip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkToolTip.Size = New System.Drawing.Size(83, 25)
        Me.chkToolTip.TabIndex = 107
        Me.chkToolTip.Text = "Tool Tips"
        Me.chkToolTip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkToolTip, "Show / Hide Tool Tips")
        Me.chkToolTip.UseVisualStyleBackColor = False
        '
        'ChkHighPrioty
        '
        Me.ChkHighPrioty.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkHighPrioty.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ChkHighPrioty.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkHighPrioty.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ChkHighPrioty.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.ChkHighPrioty.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.ChkHighPrioty.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.ChkHighPrioty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkHighPrioty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHighPrioty.ForeColor = System.Drawing.Color.White
        Me.ChkHighPrioty.Location = New System.Drawing.Point(171, 547)
        Me.ChkHighPrioty.Margin = New System.Windows.Forms.Padding(1)
        Me.ChkHighPrioty.Name = "ChkHighPrioty"
        Me.ChkHighPrioty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkHighPrioty.Size = New System.Drawing.Size(107, 25)
        Me.ChkHighPrioty.TabIndex = 108
        Me.ChkHighPrioty.Text = "High Priority"
        Me.ChkHighPrioty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.ChkHighPrioty, "Run Cytevel as a High Priority Application.")
        Me.ChkHighPrioty.UseVisualStyleBackColor = False
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.Color8)
        Me.GroupBox11.Controls.Add(Me.color2)
        Me.GroupBox11.Controls.Add(Me.Color1)
        Me.GroupBox11.Controls.Add(Me.Color0)
        Me.GroupBox11.Controls.Add(Me.Color7)
        Me.GroupBox11.Controls.Add(Me.Color6)
        Me.GroupBox11.Controls.Add(Me.Color5)
        Me.GroupBox11.Controls.Add(Me.Color4)
        Me.GroupBox11.Controls.Add(Me.Colour3)
        Me.GroupBox11.ForeColor = System.Drawing.Color.White
        Me.GroupBox11.Location = New System.Drawing.Point(293, 542)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(134, 30)
        Me.GroupBox11.TabIndex = 110
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Menu Color"
        Me.ToolTip1.SetToolTip(Me.GroupBox11, "Set Menu Text Color")
        '
        'color2
        '
        Me.color2.Appearance = System.Windows.Forms.Appearance.Button
        Me.color2.BackColor = System.Drawing.Color.Pink
        Me.color2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.color2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.color2.Location = New System.Drawing.Point(108, 12)
        Me.color2.Name = "color2"
        Me.color2.Size = New System.Drawing.Size(12, 12)
        Me.color2.TabIndex = 117
        Me.color2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.color2, "Set Menu Color")
        Me.color2.UseVisualStyleBackColor = False
        '
        'Color1
        '
        Me.Color1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Color1.BackColor = System.Drawing.Color.Purple
        Me.Color1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Color1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Color1.Location = New System.Drawing.Point(96, 12)
        Me.Color1.Name = "Color1"
        Me.Color1.Size = New System.Drawing.Size(12, 12)
        Me.Color1.TabIndex = 116
        Me.Color1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Color1, "Set Menu Color")
        Me.Color1.UseVisualStyleBackColor = False
        '
        'Color0
        '
        Me.Color0.Appearance = System.Windows.Forms.Appearance.Button
        Me.Color0.BackColor = System.Drawing.Color.Blue
        Me.Color0.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Color0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Color0.Location = New System.Drawing.Point(84, 12)
        Me.Color0.Name = "Color0"
        Me.Color0.Size = New System.Drawing.Size(12, 12)
        Me.Color0.TabIndex = 115
        Me.Color0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Color0, "Set Menu Color")
        Me.Color0.UseVisualStyleBackColor = False
        '
        'Color7
        '
        Me.Color7.Appearance = System.Windows.Forms.Appearance.Button
        Me.Color7.BackColor = System.Drawing.Color.Cyan
        Me.Color7.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Color7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Color7.Location = New System.Drawing.Point(60, 12)
        Me.Color7.Name = "Color7"
        Me.Color7.Size = New System.Drawing.Size(12, 12)
        Me.Color7.TabIndex = 114
        Me.Color7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Color7, "Set Menu Color")
        Me.Color7.UseVisualStyleBackColor = False
        '
        'Color6
        '
        Me.Color6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Color6.BackColor = System.Drawing.Color.Lime
        Me.Color6.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Color6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Color6.Location = New System.Drawing.Point(48, 12)
        Me.Color6.Name = "Color6"
        Me.Color6.Size = New System.Drawing.Size(12, 12)
        Me.Color6.TabIndex = 113
        Me.Color6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Color6, "Set Menu Color")
        Me.Color6.UseVisualStyleBackColor = False
        '
        'Color5
        '
        Me.Color5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Color5.BackColor = System.Drawing.Color.Yellow
        Me.Color5.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Color5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Color5.Location = New System.Drawing.Point(36, 12)
        Me.Color5.Name = "Color5"
        Me.Color5.Size = New System.Drawing.Size(12, 12)
        Me.Color5.TabIndex = 112
        Me.Color5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Color5, "Set Menu Color")
        Me.Color5.UseVisualStyleBackColor = False
        '
        'Color4
        '
        Me.Color4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Color4.BackColor = System.Drawing.Color.DarkOrange
        Me.Color4.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Color4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Color4.Location = New System.Drawing.Point(24, 12)
        Me.Color4.Name = "Color4"
        Me.Color4.Size = New System.Drawing.Size(12, 12)
        Me.Color4.TabIndex = 111
        Me.Color4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Color4, "Set Menu Color")
        Me.Color4.UseVisualStyleBackColor = False
        '
        'Colour3
        '
        Me.Colour3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Colour3.BackColor = System.Drawing.Color.Red
        Me.Colour3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Colour3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Colour3.Location = New System.Drawing.Point(12, 12)
        Me.Colour3.Name = "Colour3"
        Me.Colour3.Size = New System.Drawing.Size(12, 12)
        Me.Colour3.TabIndex = 110
        Me.Colour3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Colour3, "Set Menu Color")
        Me.Colour3.UseVisualStyleBackColor = False
        '
        'chkDisableWarning
        '
        Me.chkDisableWarning.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkDisableWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkDisableWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDisableWarning.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkDisableWarning.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.chkDisableWarning.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.chkDisableWarning.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.chkDisableWarning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDisableWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisableWarning.ForeColor = System.Drawing.Color.White
        Me.chkDisableWarning.ImageIndex = 0
        Me.chkDisableWarning.ImageList = Me.ImageList1
        Me.chkDisableWarning.Location = New System.Drawing.Point(11, 19)
        Me.chkDisableWarning.Margin = New System.Windows.Forms.Padding(1)
        Me.chkDisableWarning.Name = "chkDisableWarning"
        Me.chkDisableWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDisableWarning.Size = New System.Drawing.Size(28, 25)
        Me.chkDisableWarning.TabIndex = 108
        Me.chkDisableWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkDisableWarning, "Disable Warning When Loading Song If Player Playing")
        Me.chkDisableWarning.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "W95MBX03.png")
        Me.ImageList1.Images.SetKeyName(1, "NoW95MBX03.png")
        Me.ImageList1.Images.SetKeyName(2, "List.png")
        Me.ImageList1.Images.SetKeyName(3, "List_off.png")
        '
        'chkHideCase
        '
        Me.chkHideCase.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkHideCase.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkHideCase.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHideCase.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkHideCase.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.chkHideCase.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.chkHideCase.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.chkHideCase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkHideCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHideCase.ForeColor = System.Drawing.Color.White
        Me.chkHideCase.ImageIndex = 2
        Me.chkHideCase.ImageList = Me.ImageList1
        Me.chkHideCase.Location = New System.Drawing.Point(41, 19)
        Me.chkHideCase.Margin = New System.Windows.Forms.Padding(1)
        Me.chkHideCase.Name = "chkHideCase"
        Me.chkHideCase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHideCase.Size = New System.Drawing.Size(28, 25)
        Me.chkHideCase.TabIndex = 109
        Me.chkHideCase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkHideCase, "Hide Case When Loading (Faster Case Loading)")
        Me.chkHideCase.UseVisualStyleBackColor = False
        '
        'chkProgessMode
        '
        Me.chkProgessMode.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkProgessMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkProgessMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkProgessMode.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkProgessMode.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.chkProgessMode.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.chkProgessMode.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.chkProgessMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkProgessMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProgessMode.ForeColor = System.Drawing.Color.White
        Me.chkProgessMode.Location = New System.Drawing.Point(171, 487)
        Me.chkProgessMode.Margin = New System.Windows.Forms.Padding(1)
        Me.chkProgessMode.Name = "chkProgessMode"
        Me.chkProgessMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkProgessMode.Size = New System.Drawing.Size(107, 25)
        Me.chkProgessMode.TabIndex = 116
        Me.chkProgessMode.Text = "Bar"
        Me.chkProgessMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkProgessMode, "Set Player Progress Bar to Dot or Bar Mode")
        Me.chkProgessMode.UseVisualStyleBackColor = False
        '
        'chkMono
        '
        Me.chkMono.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkMono.Location = New System.Drawing.Point(12, 21)
        Me.chkMono.Name = "chkMono"
        Me.chkMono.Size = New System.Drawing.Size(99, 20)
        Me.chkMono.TabIndex = 0
        Me.chkMono.Text = "Mono"
        Me.ToolTip1.SetToolTip(Me.chkMono, "Set For Mono Audio")
        Me.chkMono.UseVisualStyleBackColor = True
        '
        'VU_Update
        '
        Me.VU_Update.AutoSize = True
        Me.VU_Update.Location = New System.Drawing.Point(12, 44)
        Me.VU_Update.Name = "VU_Update"
        Me.VU_Update.Size = New System.Drawing.Size(189, 20)
        Me.VU_Update.TabIndex = 11
        Me.VU_Update.Text = "Refresh VU Meters at 10fps"
        Me.ToolTip1.SetToolTip(Me.VU_Update, "VU Meter Refresh rate. The default is 25fps, use 10fps on lower spec PC's.")
        Me.VU_Update.UseVisualStyleBackColor = True
        '
        'cmbDevice_A
        '
        Me.cmbDevice_A.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbDevice_A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDevice_A.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbDevice_A.ForeColor = System.Drawing.Color.White
        Me.cmbDevice_A.Location = New System.Drawing.Point(20, 107)
        Me.cmbDevice_A.Name = "cmbDevice_A"
        Me.cmbDevice_A.Size = New System.Drawing.Size(223, 24)
        Me.cmbDevice_A.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cmbDevice_A, "Select The Sound Device For the Karaoke Player")
        '
        'CmbSpeakerAssign_A
        '
        Me.CmbSpeakerAssign_A.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CmbSpeakerAssign_A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSpeakerAssign_A.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmbSpeakerAssign_A.ForeColor = System.Drawing.Color.White
        Me.CmbSpeakerAssign_A.Location = New System.Drawing.Point(20, 157)
        Me.CmbSpeakerAssign_A.MaxDropDownItems = 12
        Me.CmbSpeakerAssign_A.Name = "CmbSpeakerAssign_A"
        Me.CmbSpeakerAssign_A.Size = New System.Drawing.Size(223, 24)
        Me.CmbSpeakerAssign_A.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.CmbSpeakerAssign_A, "Assign Karaoke Speakers")
        '
        'cmbDevice_B
        '
        Me.cmbDevice_B.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbDevice_B.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDevice_B.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbDevice_B.ForeColor = System.Drawing.Color.White
        Me.cmbDevice_B.Location = New System.Drawing.Point(20, 231)
        Me.cmbDevice_B.Name = "cmbDevice_B"
        Me.cmbDevice_B.Size = New System.Drawing.Size(223, 24)
        Me.cmbDevice_B.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.cmbDevice_B, "Select The Sound Device For the Background Player")
        '
        'CmbSpeakerAssign_B
        '
        Me.CmbSpeakerAssign_B.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CmbSpeakerAssign_B.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSpeakerAssign_B.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmbSpeakerAssign_B.ForeColor = System.Drawing.Color.White
        Me.CmbSpeakerAssign_B.Location = New System.Drawing.Point(20, 281)
        Me.CmbSpeakerAssign_B.MaxDropDownItems = 12
        Me.CmbSpeakerAssign_B.Name = "CmbSpeakerAssign_B"
        Me.CmbSpeakerAssign_B.Size = New System.Drawing.Size(223, 24)
        Me.CmbSpeakerAssign_B.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.CmbSpeakerAssign_B, "Assign Background Player Speakers")
        '
        'Num_U_D_AudioBuffer
        '
        Me.Num_U_D_AudioBuffer.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Num_U_D_AudioBuffer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Num_U_D_AudioBuffer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Num_U_D_AudioBuffer.ForeColor = System.Drawing.Color.White
        Me.Num_U_D_AudioBuffer.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Num_U_D_AudioBuffer.Location = New System.Drawing.Point(183, 20)
        Me.Num_U_D_AudioBuffer.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.Num_U_D_AudioBuffer.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Num_U_D_AudioBuffer.Name = "Num_U_D_AudioBuffer"
        Me.Num_U_D_AudioBuffer.ReadOnly = True
        Me.Num_U_D_AudioBuffer.Size = New System.Drawing.Size(60, 22)
        Me.Num_U_D_AudioBuffer.TabIndex = 23
        Me.Num_U_D_AudioBuffer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Num_U_D_AudioBuffer, "Audio Buffer size")
        Me.Num_U_D_AudioBuffer.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'cbxSearchPriorty
        '
        Me.cbxSearchPriorty.AutoSize = True
        Me.cbxSearchPriorty.BackColor = System.Drawing.Color.Transparent
        Me.cbxSearchPriorty.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxSearchPriorty.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxSearchPriorty.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.cbxSearchPriorty.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.cbxSearchPriorty.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.cbxSearchPriorty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSearchPriorty.ForeColor = System.Drawing.Color.White
        Me.cbxSearchPriorty.Location = New System.Drawing.Point(15, 421)
        Me.cbxSearchPriorty.Margin = New System.Windows.Forms.Padding(1)
        Me.cbxSearchPriorty.Name = "cbxSearchPriorty"
        Me.cbxSearchPriorty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxSearchPriorty.Size = New System.Drawing.Size(142, 19)
        Me.cbxSearchPriorty.TabIndex = 121
        Me.cbxSearchPriorty.Text = "Lower Search Priority"
        Me.cbxSearchPriorty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.cbxSearchPriorty, "Lower Search Priority, Set if graphics are freezing while searching.")
        Me.cbxSearchPriorty.UseVisualStyleBackColor = False
        '
        'cbxDoubleBufferListDrawing
        '
        Me.cbxDoubleBufferListDrawing.AutoSize = True
        Me.cbxDoubleBufferListDrawing.BackColor = System.Drawing.Color.Transparent
        Me.cbxDoubleBufferListDrawing.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxDoubleBufferListDrawing.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxDoubleBufferListDrawing.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.cbxDoubleBufferListDrawing.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.cbxDoubleBufferListDrawing.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.cbxDoubleBufferListDrawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDoubleBufferListDrawing.ForeColor = System.Drawing.Color.White
        Me.cbxDoubleBufferListDrawing.Location = New System.Drawing.Point(15, 443)
        Me.cbxDoubleBufferListDrawing.Margin = New System.Windows.Forms.Padding(1)
        Me.cbxDoubleBufferListDrawing.Name = "cbxDoubleBufferListDrawing"
        Me.cbxDoubleBufferListDrawing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxDoubleBufferListDrawing.Size = New System.Drawing.Size(172, 19)
        Me.cbxDoubleBufferListDrawing.TabIndex = 124
        Me.cbxDoubleBufferListDrawing.TabStop = False
        Me.cbxDoubleBufferListDrawing.Text = "Double Buffer List Drawing"
        Me.cbxDoubleBufferListDrawing.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.cbxDoubleBufferListDrawing, "Set If lists are not drawing correctly..")
        Me.cbxDoubleBufferListDrawing.UseVisualStyleBackColor = False
        '
        'chkDefaultSizeLock
        '
        Me.chkDefaultSizeLock.AutoSize = True
        Me.chkDefaultSizeLock.BackColor = System.Drawing.Color.Transparent
        Me.chkDefaultSizeLock.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDefaultSizeLock.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkDefaultSizeLock.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.chkDefaultSizeLock.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.chkDefaultSizeLock.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.chkDefaultSizeLock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefaultSizeLock.ForeColor = System.Drawing.Color.White
        Me.chkDefaultSizeLock.Location = New System.Drawing.Point(15, 465)
        Me.chkDefaultSizeLock.Margin = New System.Windows.Forms.Padding(1)
        Me.chkDefaultSizeLock.Name = "chkDefaultSizeLock"
        Me.chkDefaultSizeLock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDefaultSizeLock.Size = New System.Drawing.Size(199, 19)
        Me.chkDefaultSizeLock.TabIndex = 125
        Me.chkDefaultSizeLock.TabStop = False
        Me.chkDefaultSizeLock.Text = "Main Window Default Size Lock"
        Me.chkDefaultSizeLock.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.chkDefaultSizeLock, "The position and size of Cytevel’s main screen when set will be stored and then us" & _
        "ed as the default start-up size and location.")
        Me.chkDefaultSizeLock.UseVisualStyleBackColor = False
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox12.Controls.Add(Me.TempoKeySel_4)
        Me.GroupBox12.Controls.Add(Me.TempoKeySel_3)
        Me.GroupBox12.Controls.Add(Me.TempoKeySel_2)
        Me.GroupBox12.Controls.Add(Me.TempoKeySel_1)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.White
        Me.GroupBox12.Location = New System.Drawing.Point(293, 266)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(276, 55)
        Me.GroupBox12.TabIndex = 11
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Tempo / Key Set up"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.chkHideCase)
        Me.GroupBox13.Controls.Add(Me.chkDisableWarning)
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.ForeColor = System.Drawing.Color.White
        Me.GroupBox13.Location = New System.Drawing.Point(491, 206)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(78, 55)
        Me.GroupBox13.TabIndex = 111
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Loading"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(12, 492)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 16)
        Me.Label7.TabIndex = 115
        Me.Label7.Text = "Player Progress Bar "
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(11, 327)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(208, 64)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Note:- Some specific output device (Example: The Maya EX7) will invert the Rear a" & _
    "nd Center speakers assignment."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 65)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 16)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Karaoke"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 16)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Sound Device"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Speaker Assignment"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 190)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 16)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Background Music"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 212)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 16)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Sound Device"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 262)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 16)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Speaker Assignment"
        '
        'gboxAudio
        '
        Me.gboxAudio.BackColor = System.Drawing.Color.Transparent
        Me.gboxAudio.Controls.Add(Me.Label19)
        Me.gboxAudio.Controls.Add(Me.Num_U_D_AudioBuffer)
        Me.gboxAudio.Controls.Add(Me.Label8)
        Me.gboxAudio.Controls.Add(Me.Label9)
        Me.gboxAudio.Controls.Add(Me.CmbSpeakerAssign_B)
        Me.gboxAudio.Controls.Add(Me.cmbDevice_B)
        Me.gboxAudio.Controls.Add(Me.Label16)
        Me.gboxAudio.Controls.Add(Me.Label11)
        Me.gboxAudio.Controls.Add(Me.Label12)
        Me.gboxAudio.Controls.Add(Me.CmbSpeakerAssign_A)
        Me.gboxAudio.Controls.Add(Me.cmbDevice_A)
        Me.gboxAudio.Controls.Add(Me.Label15)
        Me.gboxAudio.Controls.Add(Me.VU_Update)
        Me.gboxAudio.Controls.Add(Me.Label10)
        Me.gboxAudio.Controls.Add(Me.chkMono)
        Me.gboxAudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboxAudio.ForeColor = System.Drawing.Color.White
        Me.gboxAudio.Location = New System.Drawing.Point(15, 12)
        Me.gboxAudio.Name = "gboxAudio"
        Me.gboxAudio.Size = New System.Drawing.Size(263, 400)
        Me.gboxAudio.TabIndex = 118
        Me.gboxAudio.TabStop = False
        Me.gboxAudio.Text = "Audio "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(130, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 16)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Buffer"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(12, 523)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(147, 16)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "'Drunk Lock' Password "
        '
        'txt_DL_Pass
        '
        Me.txt_DL_Pass.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txt_DL_Pass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_DL_Pass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DL_Pass.ForeColor = System.Drawing.Color.White
        Me.txt_DL_Pass.Location = New System.Drawing.Point(171, 518)
        Me.txt_DL_Pass.Name = "txt_DL_Pass"
        Me.txt_DL_Pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_DL_Pass.Size = New System.Drawing.Size(107, 22)
        Me.txt_DL_Pass.TabIndex = 123
        Me.txt_DL_Pass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_DL_Pass.UseSystemPasswordChar = True
        Me.txt_DL_Pass.WordWrap = False
        '
        'Color8
        '
        Me.Color8.Appearance = System.Windows.Forms.Appearance.Button
        Me.Color8.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.Color8.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Color8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Color8.Location = New System.Drawing.Point(72, 12)
        Me.Color8.Name = "Color8"
        Me.Color8.Size = New System.Drawing.Size(12, 12)
        Me.Color8.TabIndex = 118
        Me.Color8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Color8, "Set Menu Color")
        Me.Color8.UseVisualStyleBackColor = False
        '
        'frmConfig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(585, 603)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkDefaultSizeLock)
        Me.Controls.Add(Me.cbxDoubleBufferListDrawing)
        Me.Controls.Add(Me.txt_DL_Pass)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbxSearchPriorty)
        Me.Controls.Add(Me.gboxAudio)
        Me.Controls.Add(Me.chkProgessMode)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.ChkHighPrioty)
        Me.Controls.Add(Me.chkToolTip)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.CmdConsole)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.Text = "Config"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.fadMaxVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.Num_U_D_AudioBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.gboxAudio.ResumeLayout(False)
        Me.gboxAudio.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chKTickerEnable As System.Windows.Forms.CheckBox

    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents BendFixed As System.Windows.Forms.RadioButton
    Friend WithEvents BendContinuous As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Public WithEvents chkAutoFade As System.Windows.Forms.CheckBox
    Friend WithEvents fadMaxVolume As Dotnetrix.Controls.TrackBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmdConsole As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDefault As System.Windows.Forms.Button
    Public WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdBackground As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents TempoKeySel_1 As System.Windows.Forms.RadioButton
    Friend WithEvents TempoKeySel_4 As System.Windows.Forms.RadioButton
    Friend WithEvents TempoKeySel_3 As System.Windows.Forms.RadioButton
    Friend WithEvents TempoKeySel_2 As System.Windows.Forms.RadioButton
    Public WithEvents chkToolTip As System.Windows.Forms.CheckBox
    Public WithEvents chkShowGraphicsWhenPaused As System.Windows.Forms.CheckBox
    Public WithEvents chkPauseOnLoad As System.Windows.Forms.CheckBox
    Public WithEvents ChkHighPrioty As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Color5 As System.Windows.Forms.RadioButton
    Friend WithEvents Color4 As System.Windows.Forms.RadioButton
    Friend WithEvents Colour3 As System.Windows.Forms.RadioButton
    Friend WithEvents Color0 As System.Windows.Forms.RadioButton
    Friend WithEvents Color7 As System.Windows.Forms.RadioButton
    Friend WithEvents Color6 As System.Windows.Forms.RadioButton
    Friend WithEvents color2 As System.Windows.Forms.RadioButton
    Friend WithEvents Color1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Public WithEvents chkDisableWarning As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents chkHideCase As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents chkProgessMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtBtmTicker As System.Windows.Forms.TextBox
    Friend WithEvents chkMono As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents VU_Update As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbDevice_A As System.Windows.Forms.ComboBox
    Friend WithEvents CmbSpeakerAssign_A As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbDevice_B As System.Windows.Forms.ComboBox
    Friend WithEvents CmbSpeakerAssign_B As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents gboxAudio As System.Windows.Forms.GroupBox
    Friend WithEvents Num_U_D_AudioBuffer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents cbxSearchPriorty As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_DL_Pass As System.Windows.Forms.TextBox
    Public WithEvents cbxDoubleBufferListDrawing As System.Windows.Forms.CheckBox
    Public WithEvents chkDefaultSizeLock As System.Windows.Forms.CheckBox
    Friend WithEvents Color8 As System.Windows.Forms.RadioButton

End Class
