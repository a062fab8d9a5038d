<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportOrAddSinger
    Inherits frmSingerEdit

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'TxtSinger
        '
        Me.TxtSinger.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TxtSinger.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TxtSinger.MaxLength = 0
        '
        'frmImportOrAddSinger
        '
        Me.ClientSize = New System.Drawing.Size(250, 102)
        Me.Name = "frmImportOrAddSinger"
        Me.Text = "Import Or Add Singer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
