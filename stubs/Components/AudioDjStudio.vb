' Stand-in for the AudioDjStudio audio/video engine control that Cytevel hosts as FrmMain.AudioDjStudio1.
' Player 0 is the karaoke deck, player 1 the background music. It makes no sound and shows no
' video: it keeps each player's state, takes a sound's length from the file itself (TagLibSharp),
' moves the position on in real time while playing (scaled by the tempo) and stops the sound at
' its length. Written from Cytevel's calls.
Namespace AudioDjStudio

    ' Status as Cytevel compares it: 0 nothing loaded, 1 playing, 2 paused, 3 stopped.
    Public Enum enumPlayerStatus
        None = 0
        Playing = 1
        Paused = 2
        Stopped = 3
    End Enum

    Public Enum enumErrorCodes
        NoError = 0
        InvalidPlayer = -1
        FileNotFound = -2
        UnreadableFile = -3
        NothingLoaded = -4
        InvalidDevice = -5
        InvalidWindow = -6
    End Enum

    Public Enum enumVolumeScales
        Linear = 0
    End Enum

    Public Enum enumSpeakersConfig
        e4Speakers = 4
    End Enum

    Public Enum enumSpeakers
        eTwoSpeakersFrontLeftFrontRight = 0
        eTwoSpeakersRearLeftRearRight
        eTwoSpeakersCenterLeftCenterRight
        eTwoSpeakersRearCenterLeftRearCenterRight
        eFrontLeft
        eFrontRight
        eRearLeft
        eRearRight
        eCenter
        eSubwoofer
        eRearCenterLeft
        eRearCenterRight
    End Enum

    Public Class AudioDjStudio
        Inherits System.Windows.Forms.UserControl

        Private Const PlayerCount As Integer = 2
        Private Const DefaultDevice As String = "Default output"

        Private Class Player
            Public FileName As String = ""
            Public Status As enumPlayerStatus = enumPlayerStatus.None
            Public DurationMs As Integer
            Public PositionMs As Double                 ' position when Clock was last started or stopped
            Public Clock As New Stopwatch
            Public Volume As Short = 100
            Public VolumeScale As enumVolumeScales
            Public Speaker As enumSpeakers
            Public Device As Integer
            Public Mono As Boolean
            Public Pitch As Single                      ' semitones
            Public Tempo As Single                      ' percent change, 0 = normal speed
        End Class

        Private ReadOnly _players(PlayerCount - 1) As Player
        Private ReadOnly _speakersConfig As New Dictionary(Of Integer, enumSpeakersConfig)
        Private ReadOnly _video As New VideoPlayer

        Public Property BufferLength As Short = 500

        Public Sub New()
            For i As Integer = 0 To PlayerCount - 1
                _players(i) = New Player
            Next
        End Sub

        Public ReadOnly Property DisplayVideoPlayer As VideoPlayer
            Get
                Return _video
            End Get
        End Property

        Private Function GetPlayer(ByVal nPlayer As Short) As Player
            If nPlayer < 0 OrElse nPlayer >= PlayerCount Then Return Nothing
            Dim p As Player = _players(nPlayer)
            ' A playing sound ends at its length.
            If p.Status = enumPlayerStatus.Playing AndAlso CurrentPosition(p) >= p.DurationMs Then
                p.Clock.Reset()
                p.PositionMs = 0
                p.Status = enumPlayerStatus.Stopped
            End If
            Return p
        End Function

        Private Shared Function CurrentPosition(ByVal p As Player) As Double
            Return p.PositionMs + p.Clock.Elapsed.TotalMilliseconds * (1 + p.Tempo / 100)
        End Function

        ' Folds the running time into PositionMs and restarts the clock, so the tempo can change.
        Private Shared Sub Rebase(ByVal p As Player)
            p.PositionMs = Math.Min(CurrentPosition(p), p.DurationMs)
            If p.Clock.IsRunning Then p.Clock.Restart() Else p.Clock.Reset()
        End Sub

        Public Function LoadSound(ByVal nPlayer As Short, ByVal strFileName As String, ByVal bOption As Boolean, ByVal bMono As Boolean) As enumErrorCodes
            ' bOption: Cytevel passes False; the stand-in has no use for it.
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumErrorCodes.InvalidPlayer
            CloseSound(nPlayer)
            If String.IsNullOrEmpty(strFileName) OrElse Not IO.File.Exists(strFileName) Then Return enumErrorCodes.FileNotFound
            Dim duration As TimeSpan
            Try
                Using f As TagLib.File = TagLib.File.Create(strFileName)
                    If f.Properties Is Nothing Then Return enumErrorCodes.UnreadableFile
                    duration = f.Properties.Duration
                End Using
            Catch ex As Exception
                Return enumErrorCodes.UnreadableFile
            End Try
            If duration <= TimeSpan.Zero Then Return enumErrorCodes.UnreadableFile
            p.FileName = strFileName
            p.DurationMs = CInt(duration.TotalMilliseconds)
            p.Mono = bMono
            p.PositionMs = 0
            p.Clock.Reset()
            p.Status = enumPlayerStatus.Stopped
            Return enumErrorCodes.NoError
        End Function

        Public Function PlaySound(ByVal nPlayer As Short) As enumErrorCodes
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumErrorCodes.InvalidPlayer
            If p.Status = enumPlayerStatus.None Then Return enumErrorCodes.NothingLoaded
            p.Clock.Start()
            p.Status = enumPlayerStatus.Playing
            Return enumErrorCodes.NoError
        End Function

        Public Function PauseSound(ByVal nPlayer As Short) As enumErrorCodes
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumErrorCodes.InvalidPlayer
            If p.Status = enumPlayerStatus.None Then Return enumErrorCodes.NothingLoaded
            If p.Status = enumPlayerStatus.Playing Then
                p.Clock.Stop()
                Rebase(p)
                p.Status = enumPlayerStatus.Paused
            End If
            Return enumErrorCodes.NoError
        End Function

        Public Function ResumeSound(ByVal nPlayer As Short) As enumErrorCodes
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumErrorCodes.InvalidPlayer
            If p.Status = enumPlayerStatus.None Then Return enumErrorCodes.NothingLoaded
            If p.Status = enumPlayerStatus.Paused Then
                p.Clock.Start()
                p.Status = enumPlayerStatus.Playing
            End If
            Return enumErrorCodes.NoError
        End Function

        Public Function StopSound(ByVal nPlayer As Short) As enumErrorCodes
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumErrorCodes.InvalidPlayer
            If p.Status = enumPlayerStatus.None Then Return enumErrorCodes.NothingLoaded
            p.Clock.Reset()
            p.PositionMs = 0
            p.Status = enumPlayerStatus.Stopped
            Return enumErrorCodes.NoError
        End Function

        Public Function CloseSound(ByVal nPlayer As Short) As enumErrorCodes
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumErrorCodes.InvalidPlayer
            p.Clock.Reset()
            p.PositionMs = 0
            p.DurationMs = 0
            p.FileName = ""
            p.Status = enumPlayerStatus.None
            Return enumErrorCodes.NoError
        End Function

        Public Function SeekSound(ByVal nPlayer As Short, ByVal nPositionMs As Integer) As enumErrorCodes
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumErrorCodes.InvalidPlayer
            If p.Status = enumPlayerStatus.None Then Return enumErrorCodes.NothingLoaded
            p.PositionMs = Math.Max(0, Math.Min(nPositionMs, p.DurationMs))
            If p.Clock.IsRunning Then p.Clock.Restart() Else p.Clock.Reset()
            Return enumErrorCodes.NoError
        End Function

        Public Function GetPlayerStatus(ByVal nPlayer As Short) As enumPlayerStatus
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumPlayerStatus.None
            Return p.Status
        End Function

        Public Function GetSoundDuration(ByVal nPlayer As Short) As Integer
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return 0
            Return p.DurationMs
        End Function

        Public Function GetPlaybackPosition(ByVal nPlayer As Short) As Integer
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return 0
            Return CInt(Math.Min(CurrentPosition(p), p.DurationMs))
        End Function

        Public Sub SetPitch(ByVal nPlayer As Short, ByVal fSemitones As Single)
            Dim p As Player = GetPlayer(nPlayer)
            ' The pitch is only stored and changes nothing, not even the reported position, unlike
            ' the real engine, which shifts the pitch of the playing sound.
            If p IsNot Nothing Then p.Pitch = fSemitones
        End Sub

        Public Function GetPitch(ByVal nPlayer As Short) As Single
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return 0
            Return p.Pitch
        End Function

        Public Sub SetTempo(ByVal nPlayer As Short, ByVal fPercent As Single)
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Exit Sub
            Rebase(p)
            p.Tempo = fPercent
        End Sub

        Public Function GetTempo(ByVal nPlayer As Short) As Single
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return 0
            Return p.Tempo
        End Function

        Public Function StreamVolumeLevelSet(ByVal nPlayer As Short, ByVal nVolume As Short, ByVal nScale As enumVolumeScales) As enumErrorCodes
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumErrorCodes.InvalidPlayer
            p.Volume = nVolume
            p.VolumeScale = nScale
            Return enumErrorCodes.NoError
        End Function

        Public Function StreamVolumeLevelGet(ByVal nPlayer As Short) As Short
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return 0
            Return p.Volume
        End Function

        Public Function GetOutputDevicesCount() As Integer
            ' The device count is fixed at 1, with the name "Default output" for index 0, unlike
            ' the real engine, which enumerates the system's actual output devices, so any device
            ' index above 0 gives InvalidDevice here.
            Return 1
        End Function

        Public Function GetOutputDeviceDesc(ByVal nIndex As Integer) As String
            If nIndex = 0 Then Return DefaultDevice
            Return ""
        End Function

        Public Function SetPlayerOutputDevice(ByVal nPlayer As Short, ByVal nDevice As Integer) As enumErrorCodes
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumErrorCodes.InvalidPlayer
            If nDevice < 0 OrElse nDevice >= GetOutputDevicesCount() Then Return enumErrorCodes.InvalidDevice
            p.Device = nDevice
            Return enumErrorCodes.NoError
        End Function

        Public Function StreamOutputDeviceSet(ByVal nPlayer As Short, ByVal nDevice As Integer) As enumErrorCodes
            Return SetPlayerOutputDevice(nPlayer, nDevice)
        End Function

        Public Function SetPlayerSpeaker(ByVal nPlayer As Short, ByVal nSpeaker As enumSpeakers) As enumErrorCodes
            Dim p As Player = GetPlayer(nPlayer)
            If p Is Nothing Then Return enumErrorCodes.InvalidPlayer
            p.Speaker = nSpeaker
            Return enumErrorCodes.NoError
        End Function

        Public Function SetOutputSpeakersConfig(ByVal nDevice As Integer, ByVal nConfig As enumSpeakersConfig) As enumErrorCodes
            If nDevice < 0 OrElse nDevice >= GetOutputDevicesCount() Then Return enumErrorCodes.InvalidDevice
            _speakersConfig(nDevice) = nConfig
            Return enumErrorCodes.NoError
        End Function

    End Class

    ' The engine's video output: windows that show a player's video, their place and the audio delay.
    Public Class VideoPlayer

        Private Class VideoWindow
            Public Handle As IntPtr
            Public Bounds As Rectangle
            Public Visible As Boolean
        End Class

        Private ReadOnly _windows As New Dictionary(Of Short, List(Of VideoWindow))
        Private ReadOnly _delay As New Dictionary(Of Short, Integer)
        Private ReadOnly _keepAspect As New Dictionary(Of Short, Boolean)

        Private Function Windows(ByVal nPlayer As Short) As List(Of VideoWindow)
            If Not _windows.ContainsKey(nPlayer) Then _windows(nPlayer) = New List(Of VideoWindow)
            Return _windows(nPlayer)
        End Function

        Public Function VideoWindowAdd(ByVal nPlayer As Short, ByVal hWnd As IntPtr) As Short
            Dim list As List(Of VideoWindow) = Windows(nPlayer)
            list.Add(New VideoWindow With {.Handle = hWnd})
            Return CShort(list.Count - 1)
        End Function

        Public Function VideoWindowShow(ByVal nPlayer As Short, ByVal nWindowIdx As Short, ByVal bShow As Boolean) As enumErrorCodes
            Dim list As List(Of VideoWindow) = Windows(nPlayer)
            If nWindowIdx < 0 OrElse nWindowIdx >= list.Count Then Return enumErrorCodes.InvalidWindow
            list(nWindowIdx).Visible = bShow
            Return enumErrorCodes.NoError
        End Function

        Public Function VideoWindowMove(ByVal nPlayer As Short, ByVal nWindowIdx As Integer, ByVal nLeft As Integer, ByVal nTop As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As enumErrorCodes
            Dim list As List(Of VideoWindow) = Windows(nPlayer)
            If nWindowIdx < 0 OrElse nWindowIdx >= list.Count Then Return enumErrorCodes.InvalidWindow
            list(nWindowIdx).Bounds = New Rectangle(nLeft, nTop, nWidth, nHeight)
            Return enumErrorCodes.NoError
        End Function

        Public Function VideoStreamKeepAspectRatio(ByVal nPlayer As Short, ByVal bKeep As Boolean) As enumErrorCodes
            _keepAspect(nPlayer) = bKeep
            Return enumErrorCodes.NoError
        End Function

        Public Function AudioRendererDelaySet(ByVal nPlayer As Short, ByVal nDelayMs As Integer) As enumErrorCodes
            ' The delay is only stored: it never shifts GetPlaybackPosition or anything else here,
            ' unlike the real engine, which delays the audio output.
            _delay(nPlayer) = nDelayMs
            Return enumErrorCodes.NoError
        End Function

        Public Function AudioRendererDelayGet(ByVal nPlayer As Short, ByRef nDelayMs As Integer) As enumErrorCodes
            nDelayMs = 0
            _delay.TryGetValue(nPlayer, nDelayMs)
            Return enumErrorCodes.NoError
        End Function

    End Class

End Namespace
