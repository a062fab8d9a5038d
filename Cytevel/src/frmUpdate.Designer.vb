<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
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
        Me.btnFull = New System.Windows.Forms.Button
        Me.btnBetaBugFix = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        Me.lblFullVersion = New System.Windows.Forms.Label
        Me.lblBetaBugFixVersion = New System.Windows.Forms.Label
        Me.lblFullReleasePath = New System.Windows.Forms.Label
        Me.lblBetaBugFixPath = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCurrentBuild = New System.Windows.Forms.Label
        Me.bgwDownloadUpdate = New System.ComponentModel.BackgroundWorker
        Me.SuspendLayout()
        '
        'btnFull
        '
        Me.btnFull.Enabled = False
        Me.btnFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFull.Location = New System.Drawing.Point(13, 79)
        Me.btnFull.Name = "btnFull"
        Me.btnFull.Size = New System.Drawing.Size(143, 32)
        Me.btnFull.TabIndex = 0
        Me.btnFull.Text = "Full Release"
        Me.btnFull.UseVisualStyleBackColor = True
        '
        'btnBetaBugFix
        '
        Me.btnBetaBugFix.Enabled = False
        Me.btnBetaBugFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBetaBugFix.Location = New System.Drawing.Point(13, 117)
        Me.btnBetaBugFix.Name = "btnBetaBugFix"
        Me.btnBetaBugFix.Size = New System.Drawing.Size(143, 32)
        Me.btnBetaBugFix.TabIndex = 1
        Me.btnBetaBugFix.Text = "Beta "
        Me.btnBetaBugFix.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOK.Location = New System.Drawing.Point(450, 161)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(119, 32)
        Me.BtnOK.TabIndex = 3
        Me.BtnOK.Text = "Ok"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'lblFullVersion
        '
        Me.lblFullVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFullVersion.Location = New System.Drawing.Point(162, 83)
        Me.lblFullVersion.Name = "lblFullVersion"
        Me.lblFullVersion.Size = New System.Drawing.Size(414, 25)
        Me.lblFullVersion.TabIndex = 4
        Me.lblFullVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBetaBugFixVersion
        '
        Me.lblBetaBugFixVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBetaBugFixVersion.Location = New System.Drawing.Point(162, 121)
        Me.lblBetaBugFixVersion.Name = "lblBetaBugFixVersion"
        Me.lblBetaBugFixVersion.Size = New System.Drawing.Size(419, 25)
        Me.lblBetaBugFixVersion.TabIndex = 5
        Me.lblBetaBugFixVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFullReleasePath
        '
        Me.lblFullReleasePath.Location = New System.Drawing.Point(243, 170)
        Me.lblFullReleasePath.Name = "lblFullReleasePath"
        Me.lblFullReleasePath.Size = New System.Drawing.Size(122, 25)
        Me.lblFullReleasePath.TabIndex = 7
        Me.lblFullReleasePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFullReleasePath.Visible = False
        '
        'lblBetaBugFixPath
        '
        Me.lblBetaBugFixPath.Location = New System.Drawing.Point(140, 165)
        Me.lblBetaBugFixPath.Name = "lblBetaBugFixPath"
        Me.lblBetaBugFixPath.Size = New System.Drawing.Size(122, 25)
        Me.lblBetaBugFixPath.TabIndex = 8
        Me.lblBetaBugFixPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBetaBugFixPath.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, -1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(547, 77)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Below are shown the available updates, Click on the button for any updates you wi" & _
            "sh to download onto your desktop for installation. Cytevel must be closed before " & _
            "running the downloaded installer."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCurrentBuild
        '
        Me.lblCurrentBuild.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentBuild.Location = New System.Drawing.Point(12, 165)
        Me.lblCurrentBuild.Name = "lblCurrentBuild"
        Me.lblCurrentBuild.Size = New System.Drawing.Size(414, 25)
        Me.lblCurrentBuild.TabIndex = 11
        Me.lblCurrentBuild.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bgwDownloadUpdate
        '
        Me.bgwDownloadUpdate.WorkerSupportsCancellation = True
        '
        'frmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 200)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblCurrentBuild)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblBetaBugFixPath)
        Me.Controls.Add(Me.lblFullReleasePath)
        Me.Controls.Add(Me.lblBetaBugFixVersion)
        Me.Controls.Add(Me.lblFullVersion)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.btnBetaBugFix)
        Me.Controls.Add(Me.btnFull)
        Me.Name = "frmUpdate"
        Me.Text = "Available Updates"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFull As System.Windows.Forms.Button
    Friend WithEvents btnBetaBugFix As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents lblFullVersion As System.Windows.Forms.Label
    Friend WithEvents lblBetaBugFixVersion As System.Windows.Forms.Label
    Friend WithEvents lblFullReleasePath As System.Windows.Forms.Label
    Friend WithEvents lblBetaBugFixPath As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentBuild As System.Windows.Forms.Label
    Friend WithEvents bgwDownloadUpdate As System.ComponentModel.BackgroundWorker
End Class
