Imports System.IO
Imports System.Text

Public Class TagTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder under the temp path, named with a fresh GUID. xUnit builds a
    ''' new instance for every Fact, so tests never share files. Dispose removes the folder with
    ''' everything in it.
    ''' </summary>
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "Tags." & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Work)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>
    ''' Pads the text with NUL characters up to Size, then ASCII-encodes it. Longer text is not cut,
    ''' so the text must fit or later fields shift. For example, "Abba" at size 30 gives 4 letters
    ''' followed by 26 zero bytes.
    ''' </summary>
    Private Shared Function Fixed(ByVal Text As String, ByVal Size As Integer) As Byte()
        Return Encoding.ASCII.GetBytes(Text.PadRight(Size, Chr(0)))
    End Function

    ''' <summary>
    ''' The 128-byte ID3v1.1 tag at the end of an mp3.
    ''' </summary>
    Private Shared Function V1Tag(ByVal Title As String, ByVal Artist As String, ByVal Album As String, ByVal Year As String, ByVal Track As Byte, ByVal Genre As Byte) As Byte()
        ' Layout is "TAG" (3), title (30), artist (30), album (30), year (4), comment (28), then a
        ' zero byte, the track and the genre. That is 3 + 90 + 4 + 28 + 3 = 128 bytes. The zero
        ' byte before the track is what marks the v1.1 form.
        Return Encoding.ASCII.GetBytes("TAG").Concat(Fixed(Title, 30)).Concat(Fixed(Artist, 30)).Concat(Fixed(Album, 30)) _
            .Concat(Fixed(Year, 4)).Concat(Fixed("", 28)).Concat({CByte(0), Track, Genre}).ToArray
    End Function

    ''' <summary>
    ''' An ID3v2.3 tag holding the given text frames, e.g. {"TIT2", "Waterloo"}.
    ''' </summary>
    Private Shared Function V2Tag(ParamArray Frames()() As String) As Byte()
        Dim Body As New List(Of Byte)
        For Each Frame In Frames
            ' The leading 0 is the ID3v2 text-encoding byte (ISO-8859-1), and it counts in the
            ' frame size. "Queen" therefore gives a 6-byte frame body.
            Dim Text() As Byte = {CByte(0)}.Concat(Encoding.ASCII.GetBytes(Frame(1))).ToArray
            Body.AddRange(Encoding.ASCII.GetBytes(Frame(0)))
            ' On a little-endian machine BitConverter yields the low byte first. Reversing it
            ' gives the 4-byte big-endian frame size that ID3v2.3 uses.
            Body.AddRange(BitConverter.GetBytes(Text.Length).Reverse)
            ' Two zero frame-flag bytes.
            Body.AddRange({CByte(0), CByte(0)})
            Body.AddRange(Text)
        Next
        Dim Size As Integer = Body.Count
        ' The header is "ID3", version 3.0, flags 0, then the body size as four 7-bit "syncsafe"
        ' bytes. The size does not include the 10-byte header. For example, a size of 200 becomes
        ' 0, 0, 1, 72.
        Return Encoding.ASCII.GetBytes("ID3").Concat({CByte(3), CByte(0), CByte(0),
            CByte((Size >> 21) And &H7F), CByte((Size >> 14) And &H7F), CByte((Size >> 7) And &H7F), CByte(Size And &H7F)}).Concat(Body).ToArray
    End Function

    <Fact>
    Public Sub GetTagReadsTheMp3InsideAZippedTrack()
        ' The shared user path is pointed at the temp folder before GetTag runs on the zip. It is
        ' global state and stays set for later tests.
        GetUserPath.UserPath = Work
        Dim Mp3 As String = Path.Combine(Work, "Waterloo.mp3")
        ' The mp3 holds only a v1 tag and no audio. Genre byte 13 is "Pop" in the standard ID3v1
        ' genre list, which the last assertion checks.
        File.WriteAllBytes(Mp3, V1Tag("Waterloo", "Abba", "Waterloo (1974)", "1974", 1, 13))
        File.WriteAllBytes(Path.Combine(Work, "Waterloo.cdg"), New Byte(95) {})
        Dim Zip As String = Path.Combine(Work, "SF001 - Abba - Waterloo.zip")
        Using Packed As New Ionic.Zip.ZipFile
            ' An empty directory name stores the entry at the zip's root. That is why Unzipped_MP3
            ' is the bare file name.
            Packed.AddFile(Mp3, "")
            Packed.AddFile(Path.Combine(Work, "Waterloo.cdg"), "")
            Packed.Save(Zip)
        End Using

        ExtractTag.GetTag(Zip, False)

        Assert.Equal("Waterloo.mp3", Unzip.Unzipped_MP3)
        Assert.Equal("Abba", ExtractTag.ID3Tag.Artist)
        Assert.Equal("Waterloo", ExtractTag.ID3Tag.Title)
        Assert.Equal("Waterloo (1974)", ExtractTag.ID3Tag.Album)
        Assert.Equal("Pop", ExtractTag.ID3Tag.Genre)
    End Sub

    <Fact>
    Public Sub ReadID3v2TagReadsTheV2Frames()
        Dim Mp3 As String = Path.Combine(Work, "Rhapsody.mp3")
        File.WriteAllBytes(Mp3, V2Tag({"TIT2", "Bohemian Rhapsody"}, {"TPE1", "Queen"}, {"TALB", "A Night at the Opera"}, {"TCON", "Rock"}, {"TRCK", "11"}))

        ' As the assertions show, the reader exposes TIT2 as Track and TRCK as CDTrack.
        Dim Tag As ID3v2.mfcReadID3v2Tag = ID3v2.mfcReadID3v2Tag.ReadID3v2Tag(Mp3)

        Assert.Equal("Queen", Tag.Artist)
        Assert.Equal("Bohemian Rhapsody", Tag.Track)
        Assert.Equal("A Night at the Opera", Tag.Album)
        Assert.Equal("Rock", Tag.Genre)
        Assert.Equal("11", Tag.CDTrack)
    End Sub

    <Fact>
    Public Sub GetTagReadsAWmaContentDescription()
        Dim Strings As Byte()() = {"Fernando", "Abba", "", "Live take", ""}.Select(Function(s) Encoding.Unicode.GetBytes(s & Chr(0))).ToArray
        Dim Description As New List(Of Byte)
        ' Guid.ToByteArray writes the first three GUID fields little-endian, which matches how ASF
        ' stores GUIDs.
        Description.AddRange(New Guid("75B22633-668E-11CF-A6D9-00AA0062CE6C").ToByteArray)
        ' The object size is 16 (GUID) + 8 (size) + 5 × 2 (lengths) = 34, plus the string bytes.
        ' For example, "Abba" with its NUL adds 10.
        Description.AddRange(BitConverter.GetBytes(CLng(34 + Strings.Sum(Function(s) s.Length))))
        For Each s In Strings
            Description.AddRange(BitConverter.GetBytes(CShort(s.Length)))
        Next
        For Each s In Strings
            Description.AddRange(s)
        Next
        ' An empty header extension object, which every ASF header carries.
        Dim Extension As New List(Of Byte)
        Extension.AddRange(New Guid("5FBF03B5-A92E-11CF-8EE3-00C00C205365").ToByteArray)
        ' 46 = 16 (GUID) + 8 (size) + 16 (reserved GUID) + 2 (reserved value 6) + 4 (extension
        ' data size 0).
        Extension.AddRange(BitConverter.GetBytes(46L))
        Extension.AddRange(New Guid("ABD3D211-A9BA-11CF-8EE6-00C00C205365").ToByteArray)
        Extension.AddRange(BitConverter.GetBytes(6S))
        Extension.AddRange(BitConverter.GetBytes(0))
        Dim Wma As New List(Of Byte)
        Wma.AddRange(New Guid("75B22630-668E-11CF-A6D9-00AA0062CE6C").ToByteArray)
        ' 30 = 16 (GUID) + 8 (size) + 4 (object count) + 2 reserved bytes, plus the two child
        ' objects. The count of 2 matches the two objects added below.
        Wma.AddRange(BitConverter.GetBytes(CLng(30 + Description.Count + Extension.Count)))
        Wma.AddRange(BitConverter.GetBytes(2))
        Wma.AddRange({CByte(1), CByte(2)})
        Wma.AddRange(Description)
        Wma.AddRange(Extension)
        Dim WmaFile As String = Path.Combine(Work, "Fernando.wma")
        File.WriteAllBytes(WmaFile, Wma.ToArray)

        ExtractTag.GetTag(WmaFile, False)

        Assert.Equal("Fernando", ExtractTag.ID3Tag.Title)
        Assert.Equal("Abba", ExtractTag.ID3Tag.Artist)
        Assert.Equal("Live take", ExtractTag.ID3Tag.Description)
    End Sub

End Class
