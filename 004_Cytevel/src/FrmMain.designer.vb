Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents AddTrackToRotationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CmdMax As System.Windows.Forms.Button
    Public WithEvents cmdConfig As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents _lblSinger_No_4 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_3 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_2 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_1 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_0 As System.Windows.Forms.Label
    Public WithEvents lblNextUp As System.Windows.Forms.Label
    Public WithEvents txtBtmTicker As System.Windows.Forms.Label
    Friend WithEvents FindMissingSongsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReScanCaseUsingNamingConventionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHideColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenreToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmdHistory As System.Windows.Forms.Button
    Friend WithEvents Key1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
