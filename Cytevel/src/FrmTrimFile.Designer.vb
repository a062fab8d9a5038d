<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTrimFile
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtArtist = New System.Windows.Forms.TextBox
        Me.TxtTitle = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmdGo = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtTrim = New System.Windows.Forms.TextBox
        Me.lblProcessing = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(366, 124)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(73, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.OK_Button.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.OK_Button.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.OK_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OK_Button.ForeColor = System.Drawing.Color.White
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Cancel"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(427, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Trim Tracks"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtArtist
        '
        Me.TxtArtist.AcceptsReturn = True
        Me.TxtArtist.BackColor = System.Drawing.SystemColors.Window
        Me.TxtArtist.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtArtist.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtArtist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtArtist.Location = New System.Drawing.Point(82, 29)
        Me.TxtArtist.MaxLength = 0
        Me.TxtArtist.Name = "TxtArtist"
        Me.TxtArtist.ReadOnly = True
        Me.TxtArtist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtArtist.Size = New System.Drawing.Size(327, 22)
        Me.TxtArtist.TabIndex = 11
        '
        'TxtTitle
        '
        Me.TxtTitle.AcceptsReturn = True
        Me.TxtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTitle.Location = New System.Drawing.Point(82, 61)
        Me.TxtTitle.MaxLength = 0
        Me.TxtTitle.Name = "TxtTitle"
        Me.TxtTitle.ReadOnly = True
        Me.TxtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTitle.Size = New System.Drawing.Size(327, 22)
        Me.TxtTitle.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(61, 21)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Artist"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 21)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Title"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmdGo
        '
        Me.CmdGo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CmdGo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmdGo.Enabled = False
        Me.CmdGo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CmdGo.FlatAppearance.BorderSize = 2
        Me.CmdGo.FlatAppearance.CheckedBackColor = System.Drawing.Color.Navy
        Me.CmdGo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.CmdGo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.CmdGo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGo.ForeColor = System.Drawing.Color.Red
        Me.CmdGo.Location = New System.Drawing.Point(296, 127)
        Me.CmdGo.Name = "CmdGo"
        Me.CmdGo.Size = New System.Drawing.Size(67, 23)
        Me.CmdGo.TabIndex = 20
        Me.CmdGo.Text = "Trim"
        Me.CmdGo.UseVisualStyleBackColor = False
        Me.CmdGo.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(12, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 35)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Text to Remove"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtTrim
        '
        Me.TxtTrim.AcceptsReturn = True
        Me.TxtTrim.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTrim.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTrim.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTrim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTrim.Location = New System.Drawing.Point(82, 93)
        Me.TxtTrim.MaxLength = 0
        Me.TxtTrim.Name = "TxtTrim"
        Me.TxtTrim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTrim.Size = New System.Drawing.Size(327, 22)
        Me.TxtTrim.TabIndex = 25
        '
        'lblProcessing
        '
        Me.lblProcessing.BackColor = System.Drawing.Color.Transparent
        Me.lblProcessing.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProcessing.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcessing.ForeColor = System.Drawing.Color.Silver
        Me.lblProcessing.Location = New System.Drawing.Point(12, 130)
        Me.lblProcessing.Name = "lblProcessing"
        Me.lblProcessing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProcessing.Size = New System.Drawing.Size(200, 23)
        Me.lblProcessing.TabIndex = 47
        Me.lblProcessing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmTrimFile
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(451, 165)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblProcessing)
        Me.Controls.Add(Me.TxtTrim)
        Me.Controls.Add(Me.CmdGo)
        Me.Controls.Add(Me.TxtArtist)
        Me.Controls.Add(Me.TxtTitle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTrimFile"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TxtArtist As System.Windows.Forms.TextBox
    Public WithEvents TxtTitle As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmdGo As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents TxtTrim As System.Windows.Forms.TextBox
    Public WithEvents lblProcessing As System.Windows.Forms.Label
End Class
