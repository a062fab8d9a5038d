' Stand-in for the ID3TagLibrary.MP3File tag reader that ExtractTag uses for MP3 files. TagLibSharp
' reads the file's real tags. Written from Cytevel's calls.
Namespace ID3TagLibrary

    Public Class MP3File

        Public ReadOnly Property Artist As String
        Public ReadOnly Property Title As String
        Public ReadOnly Property Genre As String
        Public ReadOnly Property Album As String
        Public ReadOnly Property Year As String
        Public ReadOnly Property Comment As String
        Public ReadOnly Property Tag2 As ID3v2Tag

        Public Sub New(ByVal FileName As String)
            Using f As TagLib.File = TagLib.File.Create(FileName)
                Dim t As TagLib.Tag = f.Tag
                Artist = If(t.FirstPerformer, "")
                Title = If(t.Title, "")
                Genre = If(t.FirstGenre, "")
                Album = If(t.Album, "")
                Year = If(t.Year = 0, "", t.Year.ToString)
                Comment = If(t.Comment, "")
                Tag2 = New ID3v2Tag(If(t.Track = 0, "", t.Track.ToString))
            End Using
        End Sub

    End Class

    Public Class ID3v2Tag

        Public ReadOnly Property TrackNumber As String

        Public Sub New(ByVal TrackNumber As String)
            Me.TrackNumber = TrackNumber
        End Sub

    End Class

End Namespace
