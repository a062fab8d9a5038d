<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRemoveSinger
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
        'frmRemoveSinger
        '
        Me.ClientSize = New System.Drawing.Size(250, 102)
        Me.Name = "frmRemoveSinger"
        Me.Text = "Remove Singer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
