<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddTyped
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.lstGenre = New System.Windows.Forms.ComboBox
        Me.TxtArtist = New System.Windows.Forms.TextBox
        Me.TxtTitle = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmdAddFile = New System.Windows.Forms.Button
        Me.txtParser = New System.Windows.Forms.TextBox
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 168)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OK_Button.ForeColor = System.Drawing.Color.White
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(24, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(385, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Add Track"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtFile
        '
        Me.txtFile.AcceptsReturn = True
        Me.txtFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFile.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFile.ForeColor = System.Drawing.Color.White
        Me.txtFile.Location = New System.Drawing.Point(80, 130)
        Me.txtFile.MaxLength = 0
        Me.txtFile.Multiline = True
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFile.Size = New System.Drawing.Size(329, 32)
        Me.txtFile.TabIndex = 5
        '
        'lstGenre
        '
        Me.lstGenre.BackColor = System.Drawing.SystemColors.Window
        Me.lstGenre.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstGenre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstGenre.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGenre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstGenre.Location = New System.Drawing.Point(82, 97)
        Me.lstGenre.Name = "lstGenre"
        Me.lstGenre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstGenre.Size = New System.Drawing.Size(327, 24)
        Me.lstGenre.TabIndex = 3
        '
        'TxtArtist
        '
        Me.TxtArtist.AcceptsReturn = True
        Me.TxtArtist.BackColor = System.Drawing.SystemColors.Window
        Me.TxtArtist.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtArtist.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtArtist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtArtist.Location = New System.Drawing.Point(82, 29)
        Me.TxtArtist.MaxLength = 0
        Me.TxtArtist.Name = "TxtArtist"
        Me.TxtArtist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtArtist.Size = New System.Drawing.Size(327, 22)
        Me.TxtArtist.TabIndex = 1
        '
        'TxtTitle
        '
        Me.TxtTitle.AcceptsReturn = True
        Me.TxtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTitle.Location = New System.Drawing.Point(82, 63)
        Me.TxtTitle.MaxLength = 0
        Me.TxtTitle.Name = "TxtTitle"
        Me.TxtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTitle.Size = New System.Drawing.Size(327, 22)
        Me.TxtTitle.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(34, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(49, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Genre"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(36, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(61, 21)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Artist"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(36, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 21)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Title"
        '
        'CmdAddFile
        '
        Me.CmdAddFile.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CmdAddFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdAddFile.ForeColor = System.Drawing.Color.White
        Me.CmdAddFile.Location = New System.Drawing.Point(12, 130)
        Me.CmdAddFile.Name = "CmdAddFile"
        Me.CmdAddFile.Size = New System.Drawing.Size(67, 34)
        Me.CmdAddFile.TabIndex = 4
        Me.CmdAddFile.Text = "Show in Explorer"
        '
        'txtParser
        '
        Me.txtParser.AcceptsReturn = True
        Me.txtParser.BackColor = System.Drawing.SystemColors.Window
        Me.txtParser.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParser.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParser.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParser.Location = New System.Drawing.Point(27, 176)
        Me.txtParser.MaxLength = 0
        Me.txtParser.Multiline = True
        Me.txtParser.Name = "txtParser"
        Me.txtParser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParser.Size = New System.Drawing.Size(33, 21)
        Me.txtParser.TabIndex = 18
        Me.txtParser.Visible = False
        '
        'FrmAddTyped
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 209)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtParser)
        Me.Controls.Add(Me.CmdAddFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.lstGenre)
        Me.Controls.Add(Me.TxtArtist)
        Me.Controls.Add(Me.TxtTitle)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAddTyped"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Public WithEvents lstGenre As System.Windows.Forms.ComboBox
    Public WithEvents TxtArtist As System.Windows.Forms.TextBox
    Public WithEvents TxtTitle As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmdAddFile As System.Windows.Forms.Button
    Public WithEvents txtParser As System.Windows.Forms.TextBox
    Friend WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog

End Class
