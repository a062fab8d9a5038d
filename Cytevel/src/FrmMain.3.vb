' Partial FrmMain code that shows or hides the window's title bar by editing its Win32 style bits,
' stops background work and saves state when the form closes, loads a skin-dependent knob image
' strip, and turns double buffering on or off for three grids. Closing runs in a fixed order:
' shutdown signals first, then the timer and audio player, then saving.
Imports System.Data.SqlClient
Imports AudioDJStudio
Imports CloudPro
Imports CaseScanner
Imports Ionic.Utils.Zip


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Declaration"

    Friend Shared Window_Main As Short = 0
    Friend Shared Window_Secondary As Short = 1
#End Region

#Region "CaseScanner on Form Waiting For Done Event"

#Region "Case Scanner Declaration"

#End Region

#End Region

#Region "oRotation"

#Region "Rotation Declaration"

#End Region

#End Region

#Region "Cloud_Log"

#End Region

#Region "oSearchDB"

#End Region

#Region "Show Caption Property"

    Public Property ShowCaption() As Boolean
        Get
            ' True only when every bit in WS_CAPTION is set, not when just some of them are.
            Return (GetWindowLong(Me.Handle, GWL_STYLE) And WS_CAPTION) = WS_CAPTION
        End Get
        Set(ByVal value As Boolean)
            Dim Style As Integer = GetWindowLong(Me.Handle, GWL_STYLE)
            If value Then
                Style = Style Or WS_CAPTION
            Else
                Style = Style And Not WS_CAPTION
            End If

            SetWindowLong(Me.Handle, GWL_STYLE, Style)
            ' A changed frame style takes effect only once SetWindowPos runs; the zero position
            ' and size are passed alongside the SWP_REFRESH flags.
            SetWindowPos(Me.Handle, New IntPtr(0), 0, 0, 0, 0, SWP_REFRESH)
        End Set
    End Property

#End Region

#Region "On Form Close"

    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        oSearchDB.ShutDown = True
        frmServer.ShutdownClients()
        Dim x = 1.0!
        PauseSeconds(x)
        TimerPosition.Enabled = False

        Try
            ' A failure here is logged and swallowed, so the search history and configuration are
            ' still saved.
            AudioDjStudio1.Dispose()
        Catch ex As Exception
            Call LogFile("Error Disposing of AV Player")
        End Try

        FrmLargeSearch.SaveSearchHistory()
        SaveConfigXMLData()
    End Sub

#End Region

#Region "Add Strip"

    Private Sub AddStripToCollection()

        Dim image As System.Drawing.Bitmap
        Dim vcstring As String
        Dim strApplicationPath As String

        If ModData.Skin = 1 Then
            vcstring = "/Grafix/skin 2/M_plx_VC.png"
        Else
            vcstring = "/Grafix/M_plx_VC.png"
        End If
        strApplicationPath = System.Windows.Forms.Application.StartupPath.ToString()
        ' vcstring starts with a slash, so plain concatenation forms the path. A missing file
        ' throws here.
        Using srcImage As System.Drawing.Image = System.Drawing.Image.FromFile(strApplicationPath + vcstring)
            ' Copying into a new Bitmap lets the Using block dispose the file-backed source and
            ' release the file, while the copy stays usable.
            image = New System.Drawing.Bitmap(srcImage)
        End Using
        ' Clearing first means Images(0) is always the first frame of this strip, even when the
        ' method runs more than once.
        Me.iltKnob.Images.Clear()
        Me.iltKnob.Images.AddStrip(image)
        pbK_plxCoach.Image = Me.iltKnob.Images(0)

    End Sub

#End Region

#Region "DoubleBuffering"

    Sub setListDrawDoubleBuffering(ByVal DoubleBuffer As Boolean)
        DGV_DoubleBuffer.DoubleBuffered(Me.SingerList, DoubleBuffer)
        DGV_DoubleBuffer.DoubleBuffered(Me.SearchList, DoubleBuffer)
        DGV_DoubleBuffer.DoubleBuffered(Me.BackgroundMusicList, DoubleBuffer)
    End Sub

#End Region
End Class
