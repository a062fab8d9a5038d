<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSingerImportOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSingerImportOptions))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnAllSongs = New System.Windows.Forms.Button
        Me.btnNoSongs = New System.Windows.Forms.Button
        Me.btnAsIs = New System.Windows.Forms.Button
        Me.lblSingerTitle = New System.Windows.Forms.Label
        Me.chkRemember = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnAllSongs)
        Me.Panel1.Controls.Add(Me.btnNoSongs)
        Me.Panel1.Controls.Add(Me.btnAsIs)
        Me.Panel1.Location = New System.Drawing.Point(14, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(428, 138)
        Me.Panel1.TabIndex = 0
        '
        'btnAllSongs
        '
        Me.btnAllSongs.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnAllSongs.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnAllSongs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnAllSongs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnAllSongs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllSongs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAllSongs.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnAllSongs.Location = New System.Drawing.Point(5, 90)
        Me.btnAllSongs.Name = "btnAllSongs"
        Me.btnAllSongs.Size = New System.Drawing.Size(417, 32)
        Me.btnAllSongs.TabIndex = 2
        Me.btnAllSongs.Text = "Import singers song data with ‘All Songs’ set in rotation"
        Me.btnAllSongs.UseVisualStyleBackColor = False
        '
        'btnNoSongs
        '
        Me.btnNoSongs.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnNoSongs.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnNoSongs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnNoSongs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnNoSongs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNoSongs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoSongs.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnNoSongs.Location = New System.Drawing.Point(5, 52)
        Me.btnNoSongs.Name = "btnNoSongs"
        Me.btnNoSongs.Size = New System.Drawing.Size(417, 32)
        Me.btnNoSongs.TabIndex = 1
        Me.btnNoSongs.Text = "Import singers song data with ‘No Songs’ set in rotation"
        Me.btnNoSongs.UseVisualStyleBackColor = False
        '
        'btnAsIs
        '
        Me.btnAsIs.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnAsIs.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnAsIs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnAsIs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnAsIs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAsIs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAsIs.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnAsIs.Location = New System.Drawing.Point(5, 12)
        Me.btnAsIs.Name = "btnAsIs"
        Me.btnAsIs.Size = New System.Drawing.Size(417, 32)
        Me.btnAsIs.TabIndex = 0
        Me.btnAsIs.Text = "Import singers song data ‘As Saved’"
        Me.btnAsIs.UseVisualStyleBackColor = False
        '
        'lblSingerTitle
        '
        Me.lblSingerTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblSingerTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSingerTitle.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblSingerTitle.Location = New System.Drawing.Point(17, 9)
        Me.lblSingerTitle.Name = "lblSingerTitle"
        Me.lblSingerTitle.Size = New System.Drawing.Size(420, 47)
        Me.lblSingerTitle.TabIndex = 1
        Me.lblSingerTitle.Text = "Import Robins Song Data"
        Me.lblSingerTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkRemember
        '
        Me.chkRemember.AutoSize = True
        Me.chkRemember.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemember.ForeColor = System.Drawing.Color.DarkOrange
        Me.chkRemember.Location = New System.Drawing.Point(20, 203)
        Me.chkRemember.Name = "chkRemember"
        Me.chkRemember.Size = New System.Drawing.Size(312, 17)
        Me.chkRemember.TabIndex = 2
        Me.chkRemember.Text = "Remember selected option for all imported singers."
        Me.chkRemember.UseVisualStyleBackColor = True
        '
        'frmSingerImportOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(457, 230)
        Me.Controls.Add(Me.chkRemember)
        Me.Controls.Add(Me.lblSingerTitle)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSingerImportOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmSingerImportOptions"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAsIs As System.Windows.Forms.Button
    Friend WithEvents btnAllSongs As System.Windows.Forms.Button
    Friend WithEvents btnNoSongs As System.Windows.Forms.Button
    Friend WithEvents lblSingerTitle As System.Windows.Forms.Label
    Friend WithEvents chkRemember As System.Windows.Forms.CheckBox
End Class
