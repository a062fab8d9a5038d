<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHistoryDB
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHistoryDB))
        Me.SingerList = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Key = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SungTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Sung_Date = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me._Case1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CmdOK = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdKeyUp = New System.Windows.Forms.Button
        Me.cmdKeyDn = New System.Windows.Forms.Button
        Me.cmdLoad = New System.Windows.Forms.Button
        Me.cmdDel = New System.Windows.Forms.Button
        Me.cmdRotation = New System.Windows.Forms.Button
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.SingerList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SingerList
        '
        Me.SingerList.AllowDrop = True
        Me.SingerList.AllowUserToAddRows = False
        Me.SingerList.AllowUserToDeleteRows = False
        Me.SingerList.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.SingerList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.SingerList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.SingerList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.SingerList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SingerList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.SingerList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SingerList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4, Me.Key, Me.SungTime, Me.Sung_Date, Me._Case1})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SingerList.DefaultCellStyle = DataGridViewCellStyle2
        Me.SingerList.EnableHeadersVisualStyles = False
        Me.SingerList.GridColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.SingerList.Location = New System.Drawing.Point(12, 12)
        Me.SingerList.MultiSelect = False
        Me.SingerList.Name = "SingerList"
        Me.SingerList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.SingerList.RowHeadersVisible = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.SingerList.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.SingerList.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Black
        Me.SingerList.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SingerList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SingerList.Size = New System.Drawing.Size(754, 374)
        Me.SingerList.TabIndex = 106
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Singer"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 148
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Song"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 257
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "File"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'Key
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Key.DefaultCellStyle = DataGridViewCellStyle4
        Me.Key.HeaderText = "Key"
        Me.Key.Name = "Key"
        Me.Key.ReadOnly = True
        Me.Key.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Key.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Key.Width = 60
        '
        'SungTime
        '
        Me.SungTime.HeaderText = "Time"
        Me.SungTime.Name = "SungTime"
        Me.SungTime.Width = 85
        '
        'Sung_Date
        '
        Me.Sung_Date.HeaderText = "Date"
        Me.Sung_Date.Name = "Sung_Date"
        Me.Sung_Date.Width = 95
        '
        '_Case1
        '
        Me._Case1.HeaderText = "In Case"
        Me._Case1.Name = "_Case1"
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
        Me.CmdOK.Location = New System.Drawing.Point(706, 392)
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
        Me.cmdClear.Location = New System.Drawing.Point(144, 396)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(60, 25)
        Me.cmdClear.TabIndex = 142
        Me.cmdClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Clear History")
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
        Me.cmdKeyUp.Location = New System.Drawing.Point(460, 396)
        Me.cmdKeyUp.Name = "cmdKeyUp"
        Me.cmdKeyUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKeyUp.Size = New System.Drawing.Size(50, 25)
        Me.cmdKeyUp.TabIndex = 143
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
        Me.cmdKeyDn.Location = New System.Drawing.Point(405, 396)
        Me.cmdKeyDn.Name = "cmdKeyDn"
        Me.cmdKeyDn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKeyDn.Size = New System.Drawing.Size(50, 25)
        Me.cmdKeyDn.TabIndex = 144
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
        Me.cmdLoad.Location = New System.Drawing.Point(353, 396)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoad.Size = New System.Drawing.Size(47, 25)
        Me.cmdLoad.TabIndex = 145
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
        Me.cmdDel.FlatAppearance.CheckedBackColor = System.Drawing.Color.Blue
        Me.cmdDel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdDel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDel.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdDel.Location = New System.Drawing.Point(211, 396)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDel.Size = New System.Drawing.Size(47, 25)
        Me.cmdDel.TabIndex = 146
        Me.cmdDel.Text = "Del"
        Me.ToolTip1.SetToolTip(Me.cmdDel, "Delete Song From History")
        Me.cmdDel.UseVisualStyleBackColor = False
        '
        'cmdRotation
        '
        Me.cmdRotation.AutoEllipsis = True
        Me.cmdRotation.BackColor = System.Drawing.Color.Transparent
        Me.cmdRotation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRotation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRotation.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdRotation.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdRotation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdRotation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdRotation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRotation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRotation.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdRotation.Location = New System.Drawing.Point(264, 396)
        Me.cmdRotation.Name = "cmdRotation"
        Me.cmdRotation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRotation.Size = New System.Drawing.Size(84, 25)
        Me.cmdRotation.TabIndex = 147
        Me.cmdRotation.Text = "To Rotation"
        Me.ToolTip1.SetToolTip(Me.cmdRotation, "Add Song To Rotation")
        Me.cmdRotation.UseVisualStyleBackColor = False
        '
        'CommonDialog1Open
        '
        Me.CommonDialog1Open.Title = "Open History"
        '
        'FrmHistoryDB
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(778, 433)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdRotation)
        Me.Controls.Add(Me.cmdDel)
        Me.Controls.Add(Me.cmdLoad)
        Me.Controls.Add(Me.cmdKeyDn)
        Me.Controls.Add(Me.cmdKeyUp)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.SingerList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmHistoryDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Singer/Song History"
        CType(Me.SingerList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SingerList As System.Windows.Forms.DataGridView
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdKeyUp As System.Windows.Forms.Button
    Public WithEvents cmdKeyDn As System.Windows.Forms.Button
    Public WithEvents cmdLoad As System.Windows.Forms.Button
    Public WithEvents cmdDel As System.Windows.Forms.Button
    Public WithEvents cmdRotation As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SungTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sung_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _Case1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
