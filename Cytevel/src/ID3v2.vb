Namespace ID3v2

    ''' <summary>
    ''' The ID3v2 tag of an mp3, read by TagLib#. Track is the song title and CDTrack the track
    ''' number. Fields stay empty when the file has no ID3v2 tag or the tag lacks them.
    ''' </summary>
    Public Class mfcReadID3v2Tag
        Public Artist As String = ""
        Public Track As String = ""
        Public Genre As String = ""
        Public Album As String = ""
        Public CDTrack As String = ""

        ''' <summary>
        ''' Throws when the file cannot be opened or is not a format TagLib# reads.
        ''' </summary>
        Public Shared Function ReadID3v2Tag(ByVal FileName As String) As mfcReadID3v2Tag
            Dim Result As New mfcReadID3v2Tag
            Using TagFile As TagLib.File = TagLib.File.Create(FileName, TagLib.ReadStyle.None)
                Dim Tag As TagLib.Tag = TagFile.GetTag(TagLib.TagTypes.Id3v2, False)
                If Tag IsNot Nothing Then
                    Result.Artist = If(Tag.JoinedPerformers, "")
                    Result.Track = If(Tag.Title, "")
                    Result.Genre = If(Tag.JoinedGenres, "")
                    Result.Album = If(Tag.Album, "")
                    If Tag.Track > 0 Then Result.CDTrack = Tag.Track.ToString
                End If
            End Using
            Return Result
        End Function
    End Class

End Namespace
