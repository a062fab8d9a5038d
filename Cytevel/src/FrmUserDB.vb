' A Windows Forms window class split across partial files, whose constructor builds its controls
' and whose Dispose releases them. Its fields hold the context menu items, a sort checkbox and the
' grid columns as event-bound controls, plus flags and strings the form's handlers share as state.
' Dispose frees the designer's component container before handing off to the base Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmUserDB
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, any Handles clause naming them stays bound to whichever
    ''' control instance the field currently holds.
    ''' </summary>
    Friend WithEvents mnuSetTrackOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddUserCDG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsListMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeleteFromShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteFromComputer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveSinger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbxSort As System.Windows.Forms.CheckBox
    Friend WithEvents mnuMoveToTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveToBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveUpOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveDownOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBanSinger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnbanSinger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteSingerFromShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisplayInRotationTracksOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SongInRotation As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Media As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Index As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiskID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sung_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Starts as Nothing; code reading it must run only after it has been assigned.
    ''' </summary>
    Private oRotation As Rotation._Rotation
    Private AppName As String

    Private bUpdateSinger As Boolean
    Private SingerLstMouseIsDown As Boolean
    Private SingerLstDrop As Boolean
    Private EditSinger As Boolean
    Private LastSinger As String = ""

    ''' <summary>
    ''' Public fields, so other forms can set or read them directly without properties.
    ''' </summary>
    Public UpdateSingers As Boolean
    Public SelectSinger As String

    Private LoadingSingerData As Boolean = False
    Private R_Click_SelectedSinger As String = ""
    Private SetTrackOrder As Boolean = False
    Private SetTrackOrderTimeout As Integer

    ''' <summary>
    ''' Dim at class level makes this field Private, and it stays Nothing until assigned.
    ''' </summary>
    Dim Song_Data As Global.Cytevel.SongData = Nothing

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the controls and fills the WithEvents
    ''' fields that the handlers rely on.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Form dispose even if disposing the container throws.
        Try
            ' When disposing is False (the finalizer path), managed objects are left alone. The
            ' container may also be Nothing if no designer component needed it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
