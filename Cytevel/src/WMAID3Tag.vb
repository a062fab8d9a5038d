''' <summary>
''' The tag of a wma file, read by TagLib# when it is made. The constructor throws when the file
''' is not a readable wma. Year and track stay empty when the tag has none.
''' </summary>
Public Class WMAID3Tag
    Public title As String = ""
    Public artist As String = ""
    Public album As String = ""
    Public genre As String = ""
    Public year As String = ""
    Public track As String = ""
    Public description As String = ""

    Public Sub New(ByVal FileName As String)
        Using TagFile As TagLib.File = TagLib.File.Create(FileName, "audio/x-ms-wma", TagLib.ReadStyle.None)
            With TagFile.Tag
                title = If(.Title, "")
                artist = If(.JoinedPerformers, "")
                album = If(.Album, "")
                genre = If(.JoinedGenres, "")
                If .Year > 0 Then year = .Year.ToString
                If .Track > 0 Then track = .Track.ToString
                description = If(.Description, "")
            End With
        End Using
    End Sub
End Class
