Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents Key1ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditSingerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ChkBackgroundMusic As System.Windows.Forms.CheckBox
    Friend WithEvents cmsBackgroundMusic As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsBackgroundMusicAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBackgroundMusicScan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBackgroundMusicImportM3u As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBackgroundMusicScanSingle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBackgroundMusicAddManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBackgroundMusicEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBackgroundMusicEditTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBackgroundMusicDeleteTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBackgroundMusicShowHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBackgroundMusicShowGenre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBackgroundMusicShowFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearBackgroundMusicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnShuffle As System.Windows.Forms.Button
    Public WithEvents btnAutoBGM_Play As System.Windows.Forms.Button
    Public WithEvents btnAutoBGM_Stop As System.Windows.Forms.Button
    Public WithEvents btnAutoBGM_Next As System.Windows.Forms.Button
End Class
