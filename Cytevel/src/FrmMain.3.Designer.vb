Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents bgwLoadCase As System.ComponentModel.BackgroundWorker
    Public WithEvents lblStatus2 As System.Windows.Forms.Label
    Friend WithEvents mnuViewID3Tag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewID3Tag2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewID3Tag3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewID3Tag4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents picbxVideo As System.Windows.Forms.PictureBox
    Public WithEvents lblStatus3 As System.Windows.Forms.Label
    Friend WithEvents DiskIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchDiskID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDiskID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoKaraokeRun As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnAddCase As System.Windows.Forms.Button
    Public WithEvents btnAddMusic As System.Windows.Forms.Button
    Friend WithEvents mnuSearchArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchTitle As System.Windows.Forms.ToolStripMenuItem
End Class
