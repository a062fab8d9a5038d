Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents imgMin_Max_Exit_Menu As System.Windows.Forms.ImageList
    Public WithEvents lblDebugInfo As System.Windows.Forms.Label
    Public WithEvents lblDebugInfo2 As System.Windows.Forms.Label
End Class
