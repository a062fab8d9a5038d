Imports System.IO

Public Class SearchDBTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary tab-separated file, so parallel runs never share a
    ''' database; Dispose deletes it afterwards.
    ''' </summary>
    Private ReadOnly Db As String = Path.Combine(Path.GetTempPath(), "Search_db." & Guid.NewGuid.ToString("N") & ".tsv")

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Db)
    End Sub

    <Fact>
    Public Sub TrackIdFindsTheTrackInTheSearchDatabase()
        ' The header row comes first, and the Mamma Mia row has only three fields, so loading has
        ' to cope with a line cut short.
        File.WriteAllLines(Db, {
            String.Join(vbTab, "Case", "Artist", "Title", "Genre", "DiscID", "FilePath", "MediaType", "Track_ID", "DB_ID=5"),
            String.Join(vbTab, "Pop Hits", "Abba", "Waterloo", "Pop", "SF001", "C:\Songs\Waterloo.cdg", "K", "11"),
            String.Join(vbTab, "Pop Hits", "Abba", "Mamma Mia"),
            String.Join(vbTab, "Rock", "Queen", "Bohemian Rhapsody", "Rock", "SF002", "C:\Songs\Rhapsody.cdg", "K", "12")})
        Dim Search As New _SearchDB.SearchDB
        ' The file name has to be set before Load_SearchDatatable, which reads the file at that
        ' path.
        Search.dbFileName = Db
        Search.Load_SearchDatatable()

        ' The line cut short is skipped, and the track after it still loads.
        Dim Found As _SearchDB.SearchRecord = _SearchDB.Get_TrackData_From_Track_ID("12")

        ' The Title column comes back as Track and the first (Case) column as InCase.
        Assert.Equal("Queen", Found.Artist)
        Assert.Equal("Bohemian Rhapsody", Found.Track)
        Assert.Equal("Rock", Found.InCase)
        Assert.Equal("C:\Songs\Rhapsody.cdg", Found.FilePath)
        Assert.Equal("SF002", Found.DiscID)
        Assert.Equal("12", Found.Track_ID)
        ' An unknown Track_ID still yields a record whose Artist is empty, so reading its fields
        ' does not throw.
        Assert.Equal("", _SearchDB.Get_TrackData_From_Track_ID("99").Artist)
    End Sub

End Class
