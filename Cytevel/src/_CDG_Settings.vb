''' <summary>
''' The CD+G display options that frmCDG_Options edits in FrmMain.CDG_Settings. TransparencyBackgrounds
''' lists the images for transparency mode, one row per file: Enabled, then BMP_File (the path).
''' </summary>
Public Class _CDG_Settings
    Public DisplayBorder As Boolean
    Public BorderWidth As String = "2"      '<--- "2" to "5" percent
    Public JitterReduction As Boolean
    Public Anti_Aliasing As Boolean
    Public TransparencyModeEnable As Boolean
    Public TransparencyScollEnable As Boolean
    Public TransparencyBorderEnable As Boolean
    Public TransparencyLowerUpdatesEnable As Boolean
    Public RandomBackgroundEnable As Boolean
    Public TransparencyLoadBackground As String = ""    '<--- empty when no background is chosen
    Public TransparencyBackgrounds As New DataTable("TransparencyBackgrounds")

    Public Sub New()
        TransparencyBackgrounds.Columns.Add("Enabled", GetType(Boolean))
        TransparencyBackgrounds.Columns.Add("BMP_File", GetType(String))
    End Sub
End Class
