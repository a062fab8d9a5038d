Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuPurchaseSong As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lblStatus4 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ScanCaseUsingNamingConventionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgwLoad_Select_A_Track As System.ComponentModel.BackgroundWorker
    Friend WithEvents MnuItmBGMPreFadeTime2000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuItmBGMPreFadeTime1750 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuItmBGMPreFadeTime1500 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuItmBGMPreFadeTime1250 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuItmBGMPreFadeTime1000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuItmBGMPreFadeTime0750 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuItmBGMPreFadeTime0500 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuItmBGMPreFadeTime0250 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuItmBGMPreFadeTimeOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilities As System.Windows.Forms.ToolStripMenuItem
End Class
