Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents chkAutoPlay As System.Windows.Forms.CheckBox
    Public WithEvents CmdLoadNextSinger As System.Windows.Forms.Button
    Public WithEvents ChkScreen2 As System.Windows.Forms.CheckBox
    Public WithEvents lblGraphics As System.Windows.Forms.Label
    Public WithEvents LoadSound1 As System.Windows.Forms.Button
    Public WithEvents ChkTempoLock1 As System.Windows.Forms.CheckBox
    Public WithEvents BendUP1 As System.Windows.Forms.Button
End Class
