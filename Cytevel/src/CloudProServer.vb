Imports System.Net

''' <summary>
''' Client of the cloud play-count service that Cloud_Log.UpdateServer reports plays to. Each call
''' is one HTTP GET below My.Settings.CloudProServerURL, answered with plain text. A failed call
''' throws, so UpdateServer stops and the rows keep their counts for the next upload.
''' </summary>
Module CloudProServer

    ''' <summary>
    ''' The service answers 1 when it already holds the track, 0 when not.
    ''' </summary>
    Public Function TrackExistsOnServer(ByVal InternalID As String, ByVal CloudKey As String) As Boolean
        Return ServerGet("track_exists.php?internalid=" & Uri.EscapeDataString(InternalID) & "&key=" & Uri.EscapeDataString(CloudKey)).Trim = "1"
    End Function

    ''' <summary>
    ''' Registers a track the service does not hold yet, starting its count at PlayCount.
    ''' </summary>
    Public Sub AddTrackToServer(ByVal InternalID As String, ByVal TrackID As String, ByVal Title As String, ByVal ArtistName As String, ByVal PlayCount As String, ByVal CloudKey As String)
        ServerGet("add_track.php?internalid=" & Uri.EscapeDataString(InternalID) & _
                  "&id=" & Uri.EscapeDataString(TrackID) & _
                  "&title=" & Uri.EscapeDataString(Title) & _
                  "&artist=" & Uri.EscapeDataString(ArtistName) & _
                  "&playcount=" & Uri.EscapeDataString(PlayCount) & _
                  "&key=" & Uri.EscapeDataString(CloudKey))
    End Sub

    ''' <summary>
    ''' Adds PlayCount, the plays since the last upload, to the count the service holds.
    ''' </summary>
    Public Sub Increment_PlayCounterOnServer(ByVal InternalID As String, ByVal PlayCount As String, ByVal CloudKey As String)
        ServerGet("increment_playcount.php?internalid=" & Uri.EscapeDataString(InternalID) & _
                  "&playcount=" & Uri.EscapeDataString(PlayCount) & _
                  "&key=" & Uri.EscapeDataString(CloudKey))
    End Sub

    Private Function ServerGet(ByVal Query As String) As String
        Using Client As New WebClient
            Return Client.DownloadString(My.Settings.CloudProServerURL & Query)
        End Using
    End Function

End Module
