''' <summary>
''' Fills the shared ID3Tag with the title, artist, album, genre, year, track and description of an
''' mp3 or wma file, extracting a zip first and tagging the file found inside. GetTag resets every
''' field, picks a reader from the extension and, for mp3, falls back from the tag library to an
''' ID3v1 read and then to TagV2. TagV2 tries an ID3v2 read and then ID3v1 again. Callers read the
''' result from ID3Tag after the call, so values from an earlier file never carry over.
''' </summary>
Module ExtractTag
    Public ID3Tag As New ExtractTag.Tag
    Public Sub GetTag(ByVal strFilename As String, ByVal ShowErrors As Boolean)
        ID3Tag.Title = ""
        ID3Tag.Artist = ""
        ID3Tag.Album = ""
        ID3Tag.Genre = ""
        ID3Tag.Year = ""
        ID3Tag.Track = ""
        ID3Tag.Description = ""
        Dim extension As String = strFilename.ToLower()
        ' The extension is the text after the last dot, lowercased, so "C:\Songs\Track.MP3" gives
        ' "mp3". A name with no dot gives the whole lowercased path, which matches no branch.
        extension = extension.Substring(extension.LastIndexOf("."c) + 1)
        If extension = "zip" Then
            vbExtractZIP(strFilename, GetUserPath.UserPath & "\" & My.Application.Info.Title & "\UnZip")
            Application.DoEvents()
            strFilename = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\UnZip\" & Unzipped_MP3
            If Unzipped_MP3 = "****ZIP ERROR****" And ShowErrors = True Then
                MsgBox("This file is either not supported or damaged.", , "Zip Error")
                Exit Sub
            End If
            ' The extension is taken again from the extracted file, so the archive's contents
            ' decide between the wma and mp3 branches.
            extension = strFilename.ToLower()
            extension = extension.Substring(extension.LastIndexOf("."c) + 1)
        End If
        If extension = "wma" Then
            Dim TagWMA As WMAID3Tag
            Try
                ' If the tag cannot be opened, the method returns with every field still empty.
                TagWMA = New WMAID3Tag(strFilename)
            Catch ex As Exception
                'Error Tag missing or invalid
                If ShowErrors = True Then
                    MsgBox(strFilename & " is not a valid wma file or has invalid tag information")
                End If
                Exit Sub
            End Try
            ID3Tag.Title = Strip(TagWMA.title.ToString())
            ID3Tag.Artist = Strip(TagWMA.artist.ToString())
            ID3Tag.Album = Strip(TagWMA.album.ToString())
            ID3Tag.Genre = Strip(TagWMA.genre.ToString())
            ID3Tag.Year = Strip(TagWMA.year.ToString())
            ID3Tag.Track = Strip(TagWMA.track.ToString())
            ID3Tag.Description = Strip(TagWMA.description.ToString())
        ElseIf extension = "mp3" Then
            ' Any exception from the library is swallowed, keeping whatever fields were set before
            ' it. These values are not passed through Strip, unlike the other branches.
            Try
                Dim UsiD3 As ID3TagLibrary.MP3File
                UsiD3 = New ID3TagLibrary.MP3File(strFilename)
                ID3Tag.Artist = UsiD3.Artist.ToString()
                ID3Tag.Title = UsiD3.Title.ToString()
                ID3Tag.Genre = UsiD3.Genre.ToString()
                ID3Tag.Album = UsiD3.Album.ToString()
                ID3Tag.Year = UsiD3.Year.ToString()
                ID3Tag.Track = UsiD3.Tag2.TrackNumber.ToString()
                ID3Tag.Description = UsiD3.Comment.ToString()
            Catch
            End Try
            ' The fallback depends on Artist and Track, not Title. A file with only a title still
            ' goes on to the ID3v1 read.
            If ID3Tag.Artist = "" And ID3Tag.Track = "" Then
                Dim Tag As New id3v1
                ' And evaluates both sides in order, so blnRead runs before blnTag1Present is
                ' checked. Either being False hands off to TagV2.
                If Not (Tag.blnRead(strFilename) And Tag.blnTag1Present) Then
                    'Error Tag missing or invalid
                    TagV2(strFilename, ShowErrors)
                    Exit Sub
                End If
                ID3Tag.Title = Strip(Tag.strTag1Title.ToString())
                ID3Tag.Artist = Strip(Tag.strTag1Artist.ToString())
                ID3Tag.Album = Strip(Tag.strTag1Album.ToString())
                ID3Tag.Genre = Strip(Tag.strTag1Genre.ToString())
                ID3Tag.Year = Strip(Tag.intTag1Year.ToString())
                ID3Tag.Track = Strip(Tag.intTag1Track.ToString())
                ID3Tag.Description = Strip(Tag.strTag1Comment.ToString())
            End If
        Else
            If ShowErrors = True Then
                MsgBox(strFilename & " is not an mp3 or wma file.")
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless Artist and Title are both empty. It swallows every exception, so a
    ''' failed read leaves the fields as they are.
    ''' </summary>
    Private Sub TagV2(ByVal strFilename As String, ByVal ShowErrors As Boolean)
        Try
            If ID3Tag.Artist = "" And ID3Tag.Title = "" Then
                ' ReadID3v2Tag is called again for each field. Year and Description are cleared
                ' because this read does not fill them.
                ID3Tag.Artist = Strip(ID3v2.mfcReadID3v2Tag.ReadID3v2Tag(strFilename).Artist.ToString)
                ID3Tag.Title = Strip(ID3v2.mfcReadID3v2Tag.ReadID3v2Tag(strFilename).Track.ToString)
                ID3Tag.Genre = Strip(ID3v2.mfcReadID3v2Tag.ReadID3v2Tag(strFilename).Genre.ToString)
                ID3Tag.Album = Strip(ID3v2.mfcReadID3v2Tag.ReadID3v2Tag(strFilename).Album.ToString)
                ID3Tag.Year = ""
                ID3Tag.Track = Strip(ID3v2.mfcReadID3v2Tag.ReadID3v2Tag(strFilename).CDTrack.ToString)
                ID3Tag.Description = ""
                If ID3Tag.Artist = "" And ID3Tag.Title = "" Then
                    Dim TagV1 As New id3v1
                    ' Unlike GetTag, this fallback only checks that blnRead succeeded, not
                    ' blnTag1Present.
                    If TagV1.blnRead(strFilename) Then
                        ID3Tag.Artist = Strip(TagV1.strTag1Artist.ToString)
                        ID3Tag.Title = Strip(TagV1.strTag1Title.ToString)
                        ID3Tag.Genre = Strip(TagV1.strTag1Genre.ToString)
                        ID3Tag.Album = Strip(TagV1.strTag1Album.ToString)
                        ID3Tag.Year = Strip(TagV1.intTag1Year.ToString)
                        ID3Tag.Track = Strip(TagV1.intTag1Track.ToString)
                        ID3Tag.Description = Strip(TagV1.strTag1Comment.ToString)
                    End If
                End If
            End If
            ' The message appears only when both Artist and Title are still empty after every
            ' attempt.
            If ID3Tag.Artist = "" And ID3Tag.Title = "" And ShowErrors = True Then MsgBox(strFilename & " has No or invalid tag information")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' All seven fields are strings, numeric year and track included. GetTag sets each to "" before
    ''' reading.
    ''' </summary>
    Public Structure Tag
        Dim Artist As String
        Dim Title As String
        Dim Album As String
        Dim Genre As String
        Dim Year As String
        Dim Track As String
        Dim Description As String
    End Structure
End Module
