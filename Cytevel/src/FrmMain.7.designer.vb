Partial Class FrmMain
	Inherits System.Windows.Forms.Form

    Public WithEvents BendDn1 As System.Windows.Forms.Button
    Public WithEvents Stop1 As System.Windows.Forms.Button
    Public WithEvents Cue1 As System.Windows.Forms.Button
    Public WithEvents Play1 As System.Windows.Forms.Button
    Public WithEvents Forward1 As System.Windows.Forms.Button
    Public WithEvents Rewind1 As System.Windows.Forms.Button
    Public WithEvents LblTempo1 As System.Windows.Forms.Button
    Public WithEvents TempoRange1 As System.Windows.Forms.Button
    Public WithEvents lblMedia As System.Windows.Forms.Label
    Public WithEvents LabelBPM1 As System.Windows.Forms.Label
    Public WithEvents lblRemaining As System.Windows.Forms.Label
    Public WithEvents LabelDurationEff1 As System.Windows.Forms.Label
    Public WithEvents Performed1 As System.Windows.Forms.Label
    Friend WithEvents mnuInvertMPXChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearRotation As System.Windows.Forms.ToolStripMenuItem
End Class
