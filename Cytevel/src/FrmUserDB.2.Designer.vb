Partial Class FrmUserDB
    Inherits System.Windows.Forms.Form

    Friend WithEvents SongList As System.Windows.Forms.DataGridView
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdKeyUp As System.Windows.Forms.Button
    Public WithEvents cmdKeyDn As System.Windows.Forms.Button
    Public WithEvents cmdLoad As System.Windows.Forms.Button
    Public WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Public WithEvents cmdNew As System.Windows.Forms.Button
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblTimesUp As System.Windows.Forms.Label
    Friend WithEvents SingerLst As System.Windows.Forms.ListBox
    Friend WithEvents chkBreak As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbxInRotation As System.Windows.Forms.CheckBox
    Friend WithEvents txtVenue As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents CmdEdit As System.Windows.Forms.Button
    Public WithEvents cmdEditSong As System.Windows.Forms.Button
    Friend WithEvents lblSingerTracks As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmsSingerMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPrintSingerData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveSingerDataAsTextFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents cmsInRotation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUncheckAll As System.Windows.Forms.ToolStripMenuItem

End Class
