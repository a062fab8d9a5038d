Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents lblMask As System.Windows.Forms.Label
    Friend WithEvents mnuBGMAutoPause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBgmAutoPauseEnabled As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPauseAndLoadNextBGM_Track As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddSinger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditSongText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveToTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveUpOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveDownOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportCaseAsTSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveToBottom As System.Windows.Forms.ToolStripMenuItem

End Class
