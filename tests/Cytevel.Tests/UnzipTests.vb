Imports System.IO

Public Class UnzipTests
    Implements IDisposable

    ''' <summary>
    ''' The folder is not made here; creating Track below also creates it. Dispose deletes it
    ''' recursively.
    ''' </summary>
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "Unzip." & Guid.NewGuid.ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Work, True)
    End Sub

    <Fact>
    Public Sub PackedTrackFolderOpensOnlyWithItsPassword()
        Dim Track As String = Path.Combine(Work, "Track")
        Directory.CreateDirectory(Track)
        File.WriteAllBytes(Path.Combine(Track, "Song.mp3"), New Byte() {1, 2, 3, 4, 5})
        File.WriteAllBytes(Path.Combine(Track, "Song.cdg"), New Byte() {9, 8, 7})
        Dim Cbk As String = Path.Combine(Work, "Song.CBK")

        ' Packs the Track folder's files into the CBK archive, locked with the given password.
        Unzip.ZipFolder2(Cbk, Track, "pc-code")

        ' A wrong password makes the call return False instead of throwing.
        Assert.False(Unzip.ExtractZIP_Passworded(Cbk, Path.Combine(Work, "Wrong"), "other-pc"))
        Assert.True(Unzip.ExtractZIP_Passworded(Cbk, Path.Combine(Work, "Out"), "pc-code"))
        ' The entries land directly in the target folder, without the Track folder name.
        Assert.Equal(New Byte() {1, 2, 3, 4, 5}, File.ReadAllBytes(Path.Combine(Work, "Out", "Song.mp3")))
        Assert.Equal(New Byte() {9, 8, 7}, File.ReadAllBytes(Path.Combine(Work, "Out", "Song.cdg")))
    End Sub

End Class
