' Declares the server form's designer controls alongside the state that the form's other code
' shares: server and client sockets, a receive buffer, alert and track-request values, and several
' lists and a table. The constructor builds the controls, and Dispose releases the designer's
' component container before disposing the base form.
Imports System.Net.Sockets
Imports ChkComms
Imports CommonCode
Imports System.ComponentModel
Imports System.Threading
Imports ScanFTP

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmServer
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-clause
    ''' event handlers over to the new instance.
    ''' </summary>
    Friend WithEvents bgwSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents btnSongbookSignup As System.Windows.Forms.Button
    Friend WithEvents cmsPlugins As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsCopyClear As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSongBookDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSignUpForSongbookDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStartSongbookPlugin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutostartSongbookDBPlugin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowSongbookDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrTX As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuShutdownClientApplications As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisableRequestAlerts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisplayIncommingComms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetSingerInRotation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnTrack_ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnInCase As System.Windows.Forms.ColumnHeader

    Private iCommsTimer As Integer
    Private serverSocket As Socket
    Private clientSocket As Socket
    ''' <summary>
    ''' New Byte(1023) sets an upper bound of 1023, so the buffer holds 1024 bytes, indices 0 to
    ''' 1023.
    ''' </summary>
    Private byteData As Byte() = New Byte(1023) {}
    Private LastClientReceived As Socket
    Private LastClientSelected As Socket
    Private NewConnection As Boolean
    Private CheckConnectionClosed As Boolean
    Public Records As Integer
    Public Ident As String
    ''' <summary>
    ''' Field initializers run when the form is constructed, so CasePath and LoadedCase keep the
    ''' ModData.Config values read at that moment and do not pick up later configuration changes.
    ''' </summary>
    Private CasePath As String = ModData.Config.LibPath
    Private LoadedCase As String = ModData.Config.RemoteCase
    Private ClientsUpdateColumn As Boolean
    Public Alert As String = ""
    Public AlertScocket As Socket
    Private SongBookPluginPath As String = ""
    Private SynqPluginPath As String = ""
    Private WaitToSendNextListItem As Boolean = False
    Private DoListSend As Boolean
    ''' <summary>
    ''' Creating these collections at declaration means they are never Nothing once the form exists.
    ''' </summary>
    Private lstKaraoQ_Added As List(Of String) = New List(Of String)()
    Public KaraoQ_User As String
    Public TrackRequest As RequestData = Nothing
    Private MessageTable As DataTable = New DataTable()
    Private Cases_List As ArrayList = New ArrayList()
    Private Found_List As ArrayList = New ArrayList()

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if disposing the
        ' component container throws.
        Try
            ' components is disposed only on an explicit Dispose call, and it can be Nothing when
            ' no designer component needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
