<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDuplicates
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDuplicates))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim cBlendItems1 As ProgBar.cBlendItems = New ProgBar.cBlendItems
        Dim CFocalPoints2 As ProgBar.cFocalPoints = New ProgBar.cFocalPoints
        Panel1 = New System.Windows.Forms.Panel
        Me.cmdDeDupe = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        CmdOK = New System.Windows.Forms.Button
        CaseList = New System.Windows.Forms.DataGridView
        Me.IndexCol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ArtistCol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TitleCol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GenreCol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FileCol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DateCol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FilePath = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MediaType = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DiskID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chkDupeSongs = New System.Windows.Forms.CheckBox
        Me.chkDupFiles = New System.Windows.Forms.CheckBox
        Me.ProgressBar1 = New ProgBar.ProgBarPlus
        Panel1.SuspendLayout()
        CType(CaseList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Panel1.BackColor = System.Drawing.Color.Transparent
        Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel1.Controls.Add(Me.cmdDeDupe)
        Panel1.Controls.Add(Me.Button1)
        Panel1.Controls.Add(CmdOK)
        Panel1.Controls.Add(CaseList)
        Panel1.Controls.Add(Me.chkDupeSongs)
        Panel1.Controls.Add(Me.chkDupFiles)
        Panel1.Controls.Add(Me.ProgressBar1)
        Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Panel1.Location = New System.Drawing.Point(0, 0)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(874, 359)
        Panel1.TabIndex = 145
        '
        'cmdDeDupe
        '
        Me.cmdDeDupe.AutoEllipsis = True
        Me.cmdDeDupe.BackColor = System.Drawing.Color.Transparent
        Me.cmdDeDupe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDeDupe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeDupe.Enabled = False
        Me.cmdDeDupe.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdDeDupe.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.cmdDeDupe.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdDeDupe.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdDeDupe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDeDupe.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeDupe.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmdDeDupe.Location = New System.Drawing.Point(662, 321)
        Me.cmdDeDupe.Name = "cmdDeDupe"
        Me.cmdDeDupe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeDupe.Size = New System.Drawing.Size(96, 25)
        Me.cmdDeDupe.TabIndex = 150
        Me.cmdDeDupe.Text = "Dedup"
        Me.cmdDeDupe.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.AutoEllipsis = True
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Button1.Location = New System.Drawing.Point(560, 321)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(96, 25)
        Me.Button1.TabIndex = 149
        Me.Button1.Text = "Scan"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CmdOK
        '
        CmdOK.AutoEllipsis = True
        CmdOK.BackColor = System.Drawing.Color.Transparent
        CmdOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        CmdOK.FlatAppearance.BorderColor = System.Drawing.Color.Black
        CmdOK.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        CmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        CmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        CmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CmdOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CmdOK.ForeColor = System.Drawing.Color.DarkOrange
        CmdOK.Location = New System.Drawing.Point(802, 321)
        CmdOK.Name = "CmdOK"
        CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        CmdOK.Size = New System.Drawing.Size(60, 25)
        CmdOK.TabIndex = 148
        CmdOK.Text = "Ok"
        CmdOK.UseVisualStyleBackColor = False
        '
        'CaseList
        '
        CaseList.AllowDrop = True
        CaseList.AllowUserToAddRows = False
        CaseList.AllowUserToDeleteRows = False
        CaseList.AllowUserToOrderColumns = True
        CaseList.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        CaseList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        CaseList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        CaseList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        CaseList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        CaseList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        CaseList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        CaseList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IndexCol, Me.ArtistCol, Me.TitleCol, Me.GenreCol, Me.FileCol, Me.DateCol, Me.FilePath, Me.MediaType, Me.DiskID})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        CaseList.DefaultCellStyle = DataGridViewCellStyle6
        CaseList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        CaseList.EnableHeadersVisualStyles = False
        CaseList.GridColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        CaseList.Location = New System.Drawing.Point(8, 9)
        CaseList.Name = "CaseList"
        CaseList.ReadOnly = True
        CaseList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        CaseList.RowHeadersVisible = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        CaseList.RowsDefaultCellStyle = DataGridViewCellStyle7
        CaseList.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Black
        CaseList.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(254, Byte), Integer))
        CaseList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        CaseList.Size = New System.Drawing.Size(854, 285)
        CaseList.TabIndex = 147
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
        Me.IndexCol.Width = 45
        '
        'ArtistCol
        '
        Me.ArtistCol.HeaderText = "Artist"
        Me.ArtistCol.MinimumWidth = 100
        Me.ArtistCol.Name = "ArtistCol"
        Me.ArtistCol.ReadOnly = True
        Me.ArtistCol.Width = 155
        '
        'TitleCol
        '
        Me.TitleCol.HeaderText = "Title"
        Me.TitleCol.MinimumWidth = 100
        Me.TitleCol.Name = "TitleCol"
        Me.TitleCol.ReadOnly = True
        Me.TitleCol.Width = 228
        '
        'GenreCol
        '
        Me.GenreCol.HeaderText = "Genre"
        Me.GenreCol.MinimumWidth = 60
        Me.GenreCol.Name = "GenreCol"
        Me.GenreCol.ReadOnly = True
        Me.GenreCol.Width = 98
        '
        'FileCol
        '
        Me.FileCol.HeaderText = "Path"
        Me.FileCol.MinimumWidth = 100
        Me.FileCol.Name = "FileCol"
        Me.FileCol.ReadOnly = True
        Me.FileCol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DateCol
        '
        Me.DateCol.HeaderText = "Save Date"
        Me.DateCol.MinimumWidth = 100
        Me.DateCol.Name = "DateCol"
        Me.DateCol.ReadOnly = True
        Me.DateCol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DateCol.Visible = False
        '
        'FilePath
        '
        Me.FilePath.HeaderText = "File"
        Me.FilePath.MinimumWidth = 100
        Me.FilePath.Name = "FilePath"
        Me.FilePath.ReadOnly = True
        '
        'MediaType
        '
        Me.MediaType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MediaType.HeaderText = "Remove"
        Me.MediaType.MinimumWidth = 50
        Me.MediaType.Name = "MediaType"
        Me.MediaType.ReadOnly = True
        Me.MediaType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MediaType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.MediaType.Width = 50
        '
        'DiskID
        '
        Me.DiskID.HeaderText = "DiskID"
        Me.DiskID.MinimumWidth = 60
        Me.DiskID.Name = "DiskID"
        Me.DiskID.ReadOnly = True
        '
        'chkDupeSongs
        '
        Me.chkDupeSongs.AutoSize = True
        Me.chkDupeSongs.BackColor = System.Drawing.Color.Transparent
        Me.chkDupeSongs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDupeSongs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDupeSongs.Location = New System.Drawing.Point(8, 326)
        Me.chkDupeSongs.Name = "chkDupeSongs"
        Me.chkDupeSongs.Size = New System.Drawing.Size(203, 20)
        Me.chkDupeSongs.TabIndex = 146
        Me.chkDupeSongs.Text = "Check for duplicate songs"
        Me.chkDupeSongs.UseVisualStyleBackColor = False
        '
        'chkDupFiles
        '
        Me.chkDupFiles.AutoSize = True
        Me.chkDupFiles.BackColor = System.Drawing.Color.Transparent
        Me.chkDupFiles.Checked = True
        Me.chkDupFiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDupFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDupFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDupFiles.Location = New System.Drawing.Point(8, 300)
        Me.chkDupFiles.Name = "chkDupFiles"
        Me.chkDupFiles.Size = New System.Drawing.Size(194, 20)
        Me.chkDupFiles.TabIndex = 145
        Me.chkDupFiles.Text = "Check for duplicate files "
        Me.chkDupFiles.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BarBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        cBlendItems1.iColor = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.White}
        cBlendItems1.iPoint = New Single() {0.0!, 0.2344322!, 0.8058608!, 1.0!}
        Me.ProgressBar1.BarColorBlend = cBlendItems1
        Me.ProgressBar1.BarColorSolid = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ProgressBar1.BarColorSolidB = System.Drawing.Color.Blue
        Me.ProgressBar1.BarLength = ProgBar.ProgBarPlus.eBarLength.Value
        Me.ProgressBar1.BarLengthValue = CType(100, Short)
        Me.ProgressBar1.BarPadding = New System.Windows.Forms.Padding(0)
        Me.ProgressBar1.BarStyleFill = ProgBar.ProgBarPlus.eBarStyle.BlendItems
        Me.ProgressBar1.BarStyleHatch = System.Drawing.Drawing2D.HatchStyle.SmallCheckerBoard
        Me.ProgressBar1.BarStyleLinear = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ProgressBar1.BarStyleTexture = Nothing
        Me.ProgressBar1.BarStyleWrapMode = System.Drawing.Drawing2D.WrapMode.Clamp
        Me.ProgressBar1.BarType = ProgBar.ProgBarPlus.eBarType.Linear
        Me.ProgressBar1.Border = True
        Me.ProgressBar1.BorderWidth = CType(1, Short)
        Me.ProgressBar1.Corners.All = CType(0, Short)
        Me.ProgressBar1.Corners.LowerLeft = CType(0, Short)
        Me.ProgressBar1.Corners.LowerRight = CType(0, Short)
        Me.ProgressBar1.Corners.UpperLeft = CType(0, Short)
        Me.ProgressBar1.Corners.UpperRight = CType(0, Short)
        Me.ProgressBar1.CornersApply = ProgBar.ProgBarPlus.eCornersApply.All
        Me.ProgressBar1.CylonInterval = CType(1, Short)
        Me.ProgressBar1.CylonMove = 5.0!
        Me.ProgressBar1.FillDirection = ProgBar.ProgBarPlus.eFillDirection.LeftToRight
        CFocalPoints2.CenterPoint = CType(resources.GetObject("CFocalPoints2.CenterPoint"), System.Drawing.PointF)
        CFocalPoints2.FocusScales = CType(resources.GetObject("CFocalPoints2.FocusScales"), System.Drawing.PointF)
        Me.ProgressBar1.FocalPoints = CFocalPoints2
        Me.ProgressBar1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressBar1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 275)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Orientation = ProgBar.ProgBarPlus.eOrientation.Horizontal
        Me.ProgressBar1.Shape = ProgBar.ProgBarPlus.eShape.Custom
        Me.ProgressBar1.ShapeTextFont = New System.Drawing.Font("Arial Black", 30.0!)
        Me.ProgressBar1.ShapeTextRotate = ProgBar.ProgBarPlus.eRotateText.Normal
        Me.ProgressBar1.ShowDesignBorder = False
        Me.ProgressBar1.Size = New System.Drawing.Size(854, 20)
        Me.ProgressBar1.TabIndex = 158
        Me.ProgressBar1.TextAlignment = System.Drawing.StringAlignment.Center
        Me.ProgressBar1.TextAlignmentVert = System.Drawing.StringAlignment.Center
        Me.ProgressBar1.TextFormat = ""
        Me.ProgressBar1.TextPlacement = ProgBar.ProgBarPlus.eTextPlacement.InsideCentre
        Me.ProgressBar1.TextRotate = ProgBar.ProgBarPlus.eRotateText.Normal
        Me.ProgressBar1.TextShadow = True
        Me.ProgressBar1.TextShadowColor = System.Drawing.Color.Black
        Me.ProgressBar1.TextShow = ProgBar.ProgBarPlus.eTextShow.PercentDone
        Me.ProgressBar1.TextValue = "Loading Case"
        Me.ProgressBar1.Value = 100
        Me.ProgressBar1.Visible = False
        '
        'frmDuplicates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(877, 359)
        Me.ControlBox = False
        Me.Controls.Add(Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDuplicates"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDuplicates"
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        CType(CaseList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents CaseList As System.Windows.Forms.DataGridView
    Friend WithEvents chkDupeSongs As System.Windows.Forms.CheckBox
    Friend WithEvents chkDupFiles As System.Windows.Forms.CheckBox
    Public WithEvents cmdDeDupe As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As ProgBar.ProgBarPlus
    Friend WithEvents IndexCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ArtistCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TitleCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GenreCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FileCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FilePath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MediaType As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DiskID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
