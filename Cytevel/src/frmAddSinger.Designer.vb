<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddSinger
    Inherits frmSingerEdit

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmAddSinger
        '
        Me.ClientSize = New System.Drawing.Size(174, 102)
        Me.Name = "frmAddSinger"
        Me.Text = "Add Singer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
