Imports System.IO

''' <summary>
''' Holds one MP3 file's ID3v1.1 tag as a 128-byte buffer plus parsed fields. Call blnRead first;
''' the setters edit the buffer, and blnWrite puts it back at the end of the file.
''' </summary>
Public Class id3v1
    'Private variable Names
    Private m_strLastError As String
    'Full path and filename to mp3 file
    Private m_strFullFileName As String
    'Name of File Excluding extention
    Private m_strFileNamePartOnly As String
    'Full Path[no filename and extention]
    Private m_strFilePathOnly As String
    'File extention ONLY
    Private m_strFileExtensionOnly As String
    'id3v1.1 tag in 128 bytes
    Private m_id3v11() As Byte
    'Ready only copy of genres
    Private m_arrGenre(126) As String
    'Is the file a valid MP3 file.
    Private m_blnIsValidMP3 As Boolean
    'Is the File Writable.
    Private m_blnIsMP3Writable As Boolean
    'ID3v1 Tag Title
    Private m_strTag1Title As String
    'ID3v1 Tag Artist
    Private m_strTag1Artist As String
    'ID3v1 tag Album
    Private m_strTag1Album As String
    'ID3v1 tag Year
    Private m_intTag1Year As Integer
    'ID3v1 Tag1 Comment
    Private m_strTag1Comment As String
    'ID3v1.1 track [0=Not Used]
    Private m_intTag1Track As Integer
    'ID3v1 tag Genre Array Elemnt Number
    Private m_intTag1Genre As Integer
    'ID3v1 tag Genre as string Value
    Private m_strTag1Genre As String
    'Is a ID3V1 tag present.
    Private m_blnTag1Present As Boolean

    'Ried Only Copy of the file name excluding extention
    Public ReadOnly Property strFileNamePartOnly() As String
        Get
            strFileNamePartOnly = m_strFileNamePartOnly
        End Get
    End Property
    'Read Only Copy of the File Path
    Public ReadOnly Property strFilePathOnly() As String
        Get
            strFilePathOnly = m_strFilePathOnly
        End Get
    End Property
    'Read Only Copy of the file extention
    Public ReadOnly Property strFileExtensionOnly() As String
        Get
            strFileExtensionOnly = m_strFileExtensionOnly
        End Get
    End Property
    'Read and write copy of Last Error String
    Public Property strLastError() As String
        Get
            strLastError = m_strLastError
        End Get
        Set(ByVal Value As String)
            m_strLastError = Value
        End Set
    End Property
    'Read only copy of the file name
    Public ReadOnly Property strFullFileName() As String
        Get
            strFullFileName = m_strFullFileName
        End Get
    End Property
    'Read only copy of the file validity
    Public ReadOnly Property blnIsValidMP3() As Boolean
        Get
            blnIsValidMP3 = m_blnIsValidMP3
        End Get
    End Property
    'Read only copy of the file writablity
    Public ReadOnly Property blnIsMP3Writable() As Boolean
        Get
            blnIsMP3Writable = m_blnIsMP3Writable
        End Get
    End Property


    Private Function blnDoesFileExist(ByVal strFileName As String) As Boolean
        'Does the file exist.
        blnDoesFileExist = False
        ' strFileName must not be Nothing; only the File.Exists call is inside the Try.
        If strFileName.Length > 0 Then
            Try
                If File.Exists(strFileName) Then
                    blnDoesFileExist = True
                Else
                    blnDoesFileExist = False
                End If
            Catch ex As Exception
                'Error occured most probably trying to open/lock already opened(by another app) file.
                m_strLastError = "blnDoesFileExist: " & ex.Message
                blnDoesFileExist = False
            End Try
        Else
            blnDoesFileExist = False

        End If
    End Function
    Private Function blnIsFileReadable(ByVal strFileName As String) As Boolean
        'Is the File readable. (read locked for writing by this app only)
        blnIsFileReadable = False
        Try
            ' Opening and closing at once only probes access; FileShare.Read makes this fail while
            ' another handle has the file open for writing.
            Dim fsTagStream As New FileStream(strFileName, FileMode.Open, FileAccess.Read, FileShare.Read)
            fsTagStream.Close()
            fsTagStream = Nothing
            blnIsFileReadable = True
        Catch ex As Exception
            'Error occured most probably trying to open/lock already opened(read/write by another app) file.
            m_strLastError = "blnIsFileReadable: " & ex.Message
            blnIsFileReadable = False
        End Try
    End Function
    'Is the File Writable.(write lock by this app only)
    Private Function blnIsFileWritable(ByVal strFileName As String) As Boolean
        blnIsFileWritable = False
        Try
            ' This also fails while another handle has the file open for reading, because
            ' FileShare.Write does not allow shared reading.
            Dim fsTagStream As New FileStream(strFileName, FileMode.Open, FileAccess.Write, FileShare.Write)

            fsTagStream.Close()
            fsTagStream = Nothing
            blnIsFileWritable = True
        Catch ex As Exception
            'Error occured most probably trying to open/lock already opened(by another app) file.
            m_strLastError = "blnIsFileWritable: " & ex.Message
            blnIsFileWritable = False
        End Try
    End Function
    ''' <summary>
    ''' Writes strAdd into the tag buffer at intStart. Nothing is written unless intStart is 0 to
    ''' 127 and intCount is 1 to 30.
    ''' </summary>
    Private Function blnAddToByteArray(ByVal intStart As Integer, ByVal intCount As Integer, ByVal strAdd As String) As Boolean
        'This function adds a string variable to the byte array at a specified start and length in id3v11
        'Check parms.
        blnAddToByteArray = False
        'Can we do what is asked of us?
        If intStart >= 0 And intStart <= 127 Then
            If intCount > 0 And intCount <= 30 Then
                Try
                    Dim ascii As New System.Text.ASCIIEncoding()
                    ' GetBytes copies strAdd.Length bytes, not intCount, so callers must pass a
                    ' string already cut or padded to the field width. ASCIIEncoding stores
                    ' characters outside ASCII as "?", while blnParsev11Tag decodes with the
                    ' system ANSI code page.
                    ascii.GetBytes(strAdd, 0, strAdd.Length, m_id3v11, intStart)
                Catch ex As Exception
                    'Error looks like we cant add the value to the string.. eeks
                    m_strLastError = "blnAddToByteArray: " & ex.Message
                    blnAddToByteArray = False
                End Try
            Else
                'Trys to add more than 30 characters.
                blnAddToByteArray = False
            End If
        Else
            'Bad Start Position
            blnAddToByteArray = False
        End If
    End Function
    'Title property
    Public Property strTag1Title() As String
        Get
            'A copy of the string variable
            strTag1Title = m_strTag1Title

        End Get
        Set(ByVal Value As String)

            If Value.Length > 30 Then
                m_strTag1Title = Value.Remove(30, (Value.Length - 30))
            Else
                ' Padding with Chr(0) makes the write cover all 30 bytes, so a short title clears
                ' what a longer earlier title left in the field. The getter then returns the
                ' padded string, nulls included.
                m_strTag1Title = Value.PadRight(30, CChar(Chr(0)))
            End If
            'Add the property value to the byte array in id3v11
            '+3 start, length 30
            blnAddToByteArray(3, 30, m_strTag1Title)
        End Set
    End Property

    'Artist property
    Public Property strTag1Artist() As String
        Get
            'A copy of the string variable
            strTag1Artist = m_strTag1Artist
        End Get
        Set(ByVal Value As String)

            If Value.Length > 30 Then
                m_strTag1Artist = Value.Remove(30, (Value.Length - 30))
            Else
                m_strTag1Artist = Value.PadRight(30, CChar(Chr(0)))
            End If

            'Add the property value to the byte array in id3v11
            '+33 start, length 30
            blnAddToByteArray(33, 30, m_strTag1Artist)
        End Set
    End Property
    'Album property
    Public Property strTag1Album() As String
        Get
            'A copy of the string variable
            strTag1Album = m_strTag1Album

        End Get
        Set(ByVal Value As String)

            If Value.Length > 30 Then
                m_strTag1Album = Value.Remove(30, (Value.Length - 30))
            Else
                m_strTag1Album = Value.PadRight(30, CChar(Chr(0)))
            End If
            'Add the property value to the byte array in id3v11
            '+63 start, length 30
            blnAddToByteArray(63, 30, m_strTag1Album)
        End Set
    End Property
    'Year property
    Public Property intTag1Year() As Integer
        Get
            'A copy of the Integer variable
            intTag1Year = m_intTag1Year

        End Get
        Set(ByVal Value As Integer)
            ' Zero, negative or five-digit years become the current year. Str puts a leading space
            ' before positive numbers, e.g. Str(2003) is " 2003", so Trim is needed to fit the
            ' 4-byte field. A year below 1000 is padded with leading zeros so all 4 bytes are
            ' written.
            If Value > 9999 Or Value < 0 Or Value = 0 Then
                m_intTag1Year = Year(Now)
            Else
                m_intTag1Year = Value
            End If
            'Send the value to the string set property
            'Add the property value to the byte array in id3v11
            '+93 start, length 4
            blnAddToByteArray(93, 4, Trim(Str(m_intTag1Year)).PadLeft(4, "0"c))
        End Set
    End Property
    'Comment property
    Public Property strTag1Comment() As String
        Get
            'A copy of the string variable
            strTag1Comment = m_strTag1Comment
        End Get
        Set(ByVal Value As String)

            ' The comment is cut to 28 bytes, 97 to 124. Byte 125 is written by no setter, so in
            ' the default buffer it stays zero, which the v1.1 layout needs in front of the track
            ' byte at 126.
            If Value.Length > 28 Then
                m_strTag1Comment = Value.Remove(28, (Value.Length - 28))
            Else
                m_strTag1Comment = Value.PadRight(28, CChar(Chr(0)))
            End If

            'Add the property value to the byte array in id3v11
            '+97 start, length 28
            blnAddToByteArray(97, 28, m_strTag1Comment)
        End Set
    End Property
    'Track property
    Public Property intTag1Track() As Integer
        Get
            'A copy of the Integer variable
            intTag1Track = m_intTag1Track
        End Get
        Set(ByVal Value As Integer)
            'Send the value to the Integer set property
            If Value > 255 Or Value < 0 Then
                ' Out-of-range track numbers become 0, meaning no track.
                m_intTag1Track = 0
            Else
                m_intTag1Track = Value
            End If
            'Add the property value to the byte array in id3v11
            '+126, single byte store
            m_id3v11(126) = CByte(m_intTag1Track)
        End Set
    End Property
    'Genre property
    Public Property intTag1Genre() As Integer
        Get
            'A copy of the Integer variable
            intTag1Genre = m_intTag1Genre
        End Get
        Set(ByVal Value As Integer)
            'Send the value to the Integer set property
            If Value < 0 Or Value > 127 Then
                ' Out-of-range values fall back to genre 0. strTag1Genre is not refreshed by this
                ' setter; it changes only when a tag is parsed.
                m_intTag1Genre = 0
            Else
                m_intTag1Genre = Value
            End If
            'Add the property value to the byte array in id3v11
            '+127, single byte store
            m_id3v11(127) = CByte(m_intTag1Genre)
        End Set
    End Property
    'Genre read only string property
    Public ReadOnly Property strTag1Genre() As String
        Get
            'A copy of the string variable
            strTag1Genre = m_strTag1Genre
        End Get
    End Property
    'Is ID3v1.1 tag present
    Public ReadOnly Property blnTag1Present() As Boolean
        Get
            'A copy of the Boolean value
            blnTag1Present = m_blnTag1Present
        End Get
    End Property

    ''' <summary>
    ''' Adds the 127 genre names in index order, so a list position equals the genre byte. Always
    ''' returns 0.
    ''' </summary>
    Public Function intLoadGenreArray(ByVal ilList As System.Collections.IList) As Integer

        For i As Integer = 0 To 126
            ilList.Add(CStr(m_arrGenre(i)))
        Next i

        intLoadGenreArray = Nothing
    End Function
    ''' <summary>
    ''' Overwrites the last 128 bytes with zeros, then cuts them off the file. The stream is opened
    ''' outside the Try, so a failure to open reaches the caller instead of strLastError.
    ''' </summary>
    Private Function blnZeroTag11() As Boolean
        Dim bytArray(128) As Byte
        Dim fsTagStream As New FileStream(m_strFullFileName, FileMode.Open, FileAccess.ReadWrite)
        Dim intloop As Integer
        blnZeroTag11 = False
        'Fill array with 0
        For intloop = 0 To 127
            bytArray(intloop) = CByte(0)
        Next intloop
        Try
            'try to set the stream pointer to 128 bytes from end of file.
            fsTagStream.Seek(-128, SeekOrigin.End)
            fsTagStream.Write(bytArray, 0, 128)
            fsTagStream.SetLength(fsTagStream.Length - 128)
            blnZeroTag11 = True
        Catch ex As Exception
            'Error occured most probably trying to open/lock already opened(by another app) file.
            m_strLastError = "blnZeroTag11: " & ex.Message
            blnZeroTag11 = False
        Finally
            'close stream
            fsTagStream.Close()
            fsTagStream = Nothing
        End Try
    End Function
    Public Function blnRemoveTag() As Boolean
        'remove any id3v1.1 tags
        'if not a valid mp3 file then no work to do. Default is not valid mp3 file
        If m_blnIsValidMP3 = False Then
            Exit Function
        End If
        ' The last 128 bytes are only cut off when a tag was found there.
        If m_blnTag1Present = True Then
            blnRemoveTag = blnZeroTag11()
        End If
        ' This also clears the file name and the validity flags, so blnWrite fails until blnRead
        ' is called again.
        SetDefaultProperties()
    End Function

    ''' <summary>
    ''' Decodes each fixed-width field of the tag buffer; any exception makes it return False with
    ''' strLastError set.
    ''' </summary>
    Private Function blnParsev11Tag() As Boolean
        Dim trimchar(2) As Char

        ' The header check accepts any letter case, so the first three bytes are forced back to
        ' upper-case TAG before a later write.
        m_id3v11(0) = Asc("T")
        m_id3v11(1) = Asc("A")
        m_id3v11(2) = Asc("G")
        trimchar(0) = Chr(0)
        trimchar(0) = " "c
        Try
            'Parse out tag1 Title
            m_strTag1Title = System.Text.Encoding.Default.GetString(m_id3v11, 3, 30)
            ' Unassigned slots of trimchar hold Chr(0), so this strips both null padding and space
            ' padding from the field.
            m_strTag1Title = m_strTag1Title.Trim(trimchar)
            'Parse out tag1 Artist
            m_strTag1Artist = System.Text.Encoding.Default.GetString(m_id3v11, 33, 30)
            m_strTag1Artist = m_strTag1Artist.Trim(trimchar)
            'Parse out tag1 Album
            m_strTag1Album = System.Text.Encoding.Default.GetString(m_id3v11, 63, 30)
            m_strTag1Album = m_strTag1Album.Trim(trimchar)
            'Parse out tag1 Year
            Dim tempyear As String = System.Text.Encoding.Default.GetString(m_id3v11, 93, 4)
            ' A year that Val reads as zero or less falls back to the current year; digits
            ' followed by other characters make CInt throw, which the Catch turns into a False
            ' return.
            If tempyear.Length > 0 And Val(tempyear) > 0 Then
                m_intTag1Year = CInt(tempyear)
            Else
                m_intTag1Year = Year(Now)
            End If
            'Parse out tag1 Comment
            m_strTag1Comment = System.Text.Encoding.Default.GetString(m_id3v11, 97, 28)
            m_strTag1Comment = m_strTag1Comment.Trim(trimchar)
            'Parse out tag1 Track
            If Val(m_id3v11(126)) < 0 Or Val(m_id3v11(126)) > 255 Then
                m_intTag1Track = 0
            Else
                m_intTag1Track = m_id3v11(126)
            End If
            'Parse out tag1 Genre
            If Val(m_id3v11(127)) < 0 Or Val(m_id3v11(127)) > 126 Then
                ' Genre bytes above 126 map to genre 0.
                m_intTag1Genre = 0
            Else
                m_intTag1Genre = m_id3v11(127)
            End If
            'Parse out tag1 Genre
            m_strTag1Genre = m_arrGenre(m_intTag1Genre)
            blnParsev11Tag = True
        Catch ex As Exception
            'Oops error occured
            m_strLastError = "blnParsev11Tag: " & ex.Message
            blnParsev11Tag = False
        End Try
    End Function
    Private Function blnReadv11tag() As Boolean
        Dim tagStream As Byte()
        Dim retVal As Boolean = False
        Dim blnRead As Boolean = False
        Dim v11head As String = ""
        'read end of file,128 bytes of bytarray
        ReDim tagStream(128)
        Dim fsTagStream As FileStream = Nothing
        Try
            fsTagStream = New FileStream(m_strFullFileName, FileMode.Open, FileAccess.Read)
            ' A file shorter than 128 bytes makes Seek throw, which ends as no tag present.
            fsTagStream.Lock(0, fsTagStream.Length)
            'Try to set stream pointer
            fsTagStream.Seek(-128, SeekOrigin.End)
            'Read tag1 from stream
            fsTagStream.Read(tagStream, 0, 128)
            'UnLock Stream
            fsTagStream.Unlock(0, fsTagStream.Length)
            'Close stream
            fsTagStream.Close()
            fsTagStream = Nothing
            blnRead = True
        Catch ex As Exception
            m_strLastError = "blnReadv11Tag: " + ex.Message
            blnRead = False
        Finally
            If fsTagStream IsNot Nothing Then
                fsTagStream.Close()
            End If
        End Try

        If blnRead = True Then
            v11head = System.Text.Encoding.Default.GetString(tagStream, 0, 3)
            If v11head.ToUpper() = "TAG" Then
                ' From here on the setters write into the array just read from the file, so any
                ' field that is not set again keeps the bytes found in the file.
                m_id3v11 = tagStream
                ' The tag counts as present even if a field fails to parse.
                blnParsev11Tag()
                retVal = True
            Else
                ' Without a TAG header the default buffer stays in place, so a later write appends
                ' a new tag.
                retVal = False
            End If
        End If
        blnReadv11tag = retVal
    End Function
    ''' <summary>
    ''' Overwrites the last 128 bytes when a tag is present, otherwise appends, which grows the file
    ''' by 128 bytes.
    ''' </summary>
    Private Function blnWritev11tag() As Boolean
        Dim retVal As Boolean = False
        Dim fsTagStream As FileStream = Nothing
        Try
            'Open File 
            fsTagStream = New FileStream(m_strFullFileName, FileMode.Open, FileAccess.ReadWrite)
            'Deturmine where to write the tag1 data
            If m_blnTag1Present = True Then
                'Over Write tag 1
                fsTagStream.Seek(-128, SeekOrigin.End)
            Else
                'No tag 1 present write to end of file
                fsTagStream.Seek(0, SeekOrigin.End)
            End If
            ' Write data.
            fsTagStream.Write(m_id3v11, 0, 128)
            fsTagStream.Close()
            fsTagStream = Nothing
            retVal = True
            ' Once the first write has made a tag, the next write overwrites the last 128 bytes
            ' instead of appending a second tag.
            m_blnTag1Present = True
        Catch ex As Exception
            m_strLastError = "blnWritev11Tag: " + ex.Message
            retVal = False
        Finally
            If fsTagStream IsNot Nothing Then
                fsTagStream.Close()
            End If
        End Try
        blnWritev11tag = retVal

    End Function
    Private Function strAddSlash(ByVal strPath As String) As String
        ' DirectoryName ends with a backslash only for a drive root such as "C:\", so the slash is
        ' added for every other folder. An empty path makes Substring throw.
        If strPath.Substring((strPath.Length - 1), 1) = "\" Then
            'it's there
            strAddSlash = strPath
            Exit Function
        Else
            'no add it
            strAddSlash = strPath & "\"
        End If
    End Function
    Private Sub ParseFileParts(ByVal strFileName As String)
        Dim parsinginfo As New System.IO.FileInfo(strFileName)

        'Full Path[no filename and extention]
        m_strFilePathOnly = strAddSlash(parsinginfo.DirectoryName)
        'File extention ONLY
        m_strFileExtensionOnly = parsinginfo.Extension
        'Name of File Excluding extention
        m_strFileNamePartOnly = parsinginfo.FullName.Substring(0, parsinginfo.FullName.Length - m_strFileExtensionOnly.Length)
        ' Example: "C:\Music\song.mp3" gives path "C:\Music\", extension ".mp3" and name "song".
        m_strFileNamePartOnly = m_strFileNamePartOnly.Substring(m_strFilePathOnly.Length)
    End Sub
    Private Function blnCheckFileValidity(ByVal strFileName As String) As Boolean
        Dim blnFileValid As Boolean = False
        Dim blnExtensionValid As Boolean = False

        'Check for a filename
        If strFileName.Length < 1 Then
            blnFileValid = False
            m_strLastError = "No File Name Set or Passed."

        End If
        'make sure we don't have whitespace
        strFileName = strFileName.Trim()
        'Does it exist?
        If blnDoesFileExist(strFileName) = False Then
            blnFileValid = False
            m_strLastError = "Invalid File Name Set or Passed. File does not exist."

        End If
        ' The readability probe alone decides blnFileValid, replacing the outcome of the two
        ' checks above; those only set strLastError.
        blnFileValid = blnIsFileReadable(strFileName)
        If blnFileValid = True Then
            m_blnIsMP3Writable = blnIsFileWritable(strFileName)
        Else
            m_blnIsMP3Writable = False
        End If
        ' The file name must be at least three characters long, or Substring throws. Only the last
        ' three characters are checked, in any letter case.
        Dim tempextension As String = strFileName.Substring(strFileName.Length - 3, 3)
        'does it have an mp3 extention? This is a bit cludgy
        If tempextension.ToUpper = "MP3" Then
            blnExtensionValid = True
            ' m_blnIsValidMP3 follows the extension alone, even when the file cannot be read.
            m_blnIsValidMP3 = True

        Else
            blnExtensionValid = False
            m_strLastError = "Not valid MP3 file, no mp3 extension."
        End If

        If blnExtensionValid = True And blnFileValid = True Then
            blnCheckFileValidity = True
        Else
            blnCheckFileValidity = False
        End If
    End Function
    Public Function blnRead(ByVal strFileName As String) As Boolean
        ' Resetting first means a failed read keeps no values from the previous file.
        Dim blnfileOK As Boolean = False
        'assume default properties
        SetDefaultProperties()
        'Check the File name is correct
        If blnCheckFileValidity(strFileName) = False Then
            blnfileOK = False
        Else
            'it's passed all the checks, so set to true
            blnfileOK = True
            ' The file name is stored only after all checks pass; on failure it stays empty.
            m_strFullFileName = strFileName.Trim()
            'Parse out the File Parts
            ParseFileParts(m_strFullFileName)
        End If

        If blnfileOK = True Then
            'is file an MP3 file? ... i.e. does it have id3v1.1 tag From ASCU to Space in byte array
            Try
                'Attempt to read the tag V1.1 from file.
                m_blnTag1Present = blnReadv11tag()
                ' A readable file with an MP3 extension returns True even when no tag was found;
                ' blnTag1Present tells the two cases apart.
                blnfileOK = m_blnIsValidMP3
            Catch ex As Exception
                ' error
                m_strLastError = "blnRead: " + ex.Message
                blnfileOK = False
            End Try
        End If
        blnRead = blnfileOK
    End Function
    'Clean Up tag1 if present. Write tag1 to file.
    Public Function blnWrite() As Boolean
        'Write out v11
        If m_blnIsValidMP3 = True Then
            ' Write permission comes from the probe made during blnRead.
            If m_blnIsMP3Writable = True Then
                Return blnWritev11tag()
            Else
                m_strLastError = m_strFullFileName & "::" & "File is not writable"
                Return False
            End If
        End If
        m_strLastError = m_strFullFileName & "::" & "File is not a valid mp3 file"
        Return False
    End Function

    Private Sub SetDefaultProperties()
        'default genre's
        m_arrGenre(0) = "Blues"
        m_arrGenre(1) = "Classic Rock"
        m_arrGenre(2) = "Country"
        m_arrGenre(3) = "Dance"
        m_arrGenre(4) = "Disco"
        m_arrGenre(5) = "Funk"
        m_arrGenre(6) = "Grunge"
        m_arrGenre(7) = "Hip-Hop"
        m_arrGenre(8) = "Jazz"
        m_arrGenre(9) = "Metal"
        m_arrGenre(10) = "New Age"
        m_arrGenre(11) = "Oldies"
        m_arrGenre(12) = "Other"
        m_arrGenre(13) = "Pop"
        m_arrGenre(14) = "R&B"
        m_arrGenre(15) = "Rap"
        m_arrGenre(16) = "Reggae"
        m_arrGenre(17) = "Rock"
        m_arrGenre(18) = "Techno"
        m_arrGenre(19) = "Industrial"
        m_arrGenre(20) = "Alternative"
        m_arrGenre(21) = "Ska"
        m_arrGenre(22) = "Death Metal"
        m_arrGenre(23) = "Pranks"
        m_arrGenre(24) = "Soundtrack"
        m_arrGenre(25) = "Euro-Techno"
        m_arrGenre(26) = "Ambient"
        m_arrGenre(27) = "Trip-Hop"
        m_arrGenre(28) = "Vocal"
        m_arrGenre(29) = "Jazz+Funk"
        m_arrGenre(30) = "Fusion"
        m_arrGenre(31) = "Trance"
        m_arrGenre(32) = "Classical"
        m_arrGenre(33) = "Instrumental"
        m_arrGenre(34) = "Acid"
        m_arrGenre(35) = "House"
        m_arrGenre(36) = "Game"
        m_arrGenre(37) = "Sound Clip"
        m_arrGenre(38) = "Gospel"
        m_arrGenre(39) = "Noise"
        m_arrGenre(40) = "AlternRock"
        m_arrGenre(41) = "Bass"
        m_arrGenre(42) = "Soul"
        m_arrGenre(43) = "Punk"
        m_arrGenre(44) = "Space"
        m_arrGenre(45) = "Meditative"
        m_arrGenre(46) = "Instrumental Pop"
        m_arrGenre(47) = "Instrumental Rock"
        m_arrGenre(48) = "Ethnic"
        m_arrGenre(49) = "Gothic"
        m_arrGenre(50) = "Darkwave"
        m_arrGenre(51) = "Techno-Industrial"
        m_arrGenre(52) = "Electronic"
        m_arrGenre(53) = "Pop-Folk"
        m_arrGenre(54) = "Eurodance"
        m_arrGenre(55) = "Dream"
        m_arrGenre(56) = "Southern Rock"
        m_arrGenre(57) = "Comedy"
        m_arrGenre(58) = "Cult"
        m_arrGenre(59) = "Gangsta"
        m_arrGenre(60) = "Top 40"
        m_arrGenre(61) = "Christian Rap"
        m_arrGenre(62) = "Pop/Funk"
        m_arrGenre(63) = "Jungle"
        m_arrGenre(64) = "Native American"
        m_arrGenre(65) = "Cabaret"
        m_arrGenre(66) = "New Wave"
        m_arrGenre(67) = "Psychadelic"
        m_arrGenre(68) = "Rave"
        m_arrGenre(69) = "Showtunes"
        m_arrGenre(70) = "Trailer"
        m_arrGenre(71) = "Lo-Fi"
        m_arrGenre(72) = "Tribal"
        m_arrGenre(73) = "Acid Punk"
        m_arrGenre(74) = "Acid Jazz"
        m_arrGenre(75) = "Polka"
        m_arrGenre(76) = "Retro"
        m_arrGenre(77) = "Musical"
        m_arrGenre(78) = "Rock & Roll"
        m_arrGenre(79) = "Hard Rock"
        ' Following genres are Winamp extentions
        m_arrGenre(80) = "Folk"
        m_arrGenre(81) = "Folk-Rock"
        m_arrGenre(82) = "National Folk"
        m_arrGenre(83) = "Swing"
        m_arrGenre(84) = "Fast Fusion"
        m_arrGenre(85) = "Bebob"
        m_arrGenre(86) = "Latin"
        m_arrGenre(87) = "Revival"
        m_arrGenre(88) = "Celtic"
        m_arrGenre(89) = "Bluegrass"
        m_arrGenre(90) = "Avantgarde"
        m_arrGenre(91) = "Gothic Rock"
        m_arrGenre(92) = "Progressive Rock"
        m_arrGenre(93) = "Psychedelic Rock"
        m_arrGenre(94) = "Symphonic Rock"
        m_arrGenre(95) = "Slow Rock"
        m_arrGenre(96) = "Big Band"
        m_arrGenre(97) = "Chorus"
        m_arrGenre(98) = "Easy Listening"
        m_arrGenre(99) = "Acoustic"
        m_arrGenre(100) = "Humour"
        m_arrGenre(101) = "Speech"
        m_arrGenre(102) = "Chanson"
        m_arrGenre(103) = "Opera"
        m_arrGenre(104) = "Chamber Music"
        m_arrGenre(105) = "Sonata"
        m_arrGenre(106) = "Symphony"
        m_arrGenre(107) = "Booty Bass"
        m_arrGenre(108) = "Primus"
        m_arrGenre(109) = "Porn Groove"
        m_arrGenre(110) = "Satire"
        m_arrGenre(111) = "Slow Jam"
        m_arrGenre(112) = "Club"
        m_arrGenre(113) = "Tango"
        m_arrGenre(114) = "Samba"
        m_arrGenre(115) = "Folklore"
        m_arrGenre(116) = "Ballad"
        m_arrGenre(117) = "Power Ballad"
        m_arrGenre(118) = "Rhythmic Soul"
        m_arrGenre(119) = "Freestyle"
        m_arrGenre(120) = "Duet"
        m_arrGenre(121) = "Punk Rock"
        m_arrGenre(122) = "Drum Solo"
        m_arrGenre(123) = "A capella"
        m_arrGenre(124) = "Euro-House"
        m_arrGenre(125) = "Dance Hall"
        m_arrGenre(126) = "Christmas"

        'define default values
        m_strFullFileName = ""
        m_strFileNamePartOnly = ""
        m_strFilePathOnly = ""
        m_strFileExtensionOnly = ""
        m_strTag1Title = ""
        m_strTag1Artist = ""
        m_strTag1Album = ""
        ' The year defaults to the current year, but its bytes in the buffer stay zero until
        ' intTag1Year is set.
        m_intTag1Year = Year(Now)
        m_strTag1Comment = ""
        m_intTag1Track = 0
        m_intTag1Genre = 0
        m_strLastError = "NO ERROR"
        m_blnTag1Present = False
        m_blnIsValidMP3 = False
        m_blnIsMP3Writable = False
        ' Build the initial ID3v1.1 string
        '---------------------------------
        Dim Buffer As String
        Dim ascii As System.Text.ASCIIEncoding
        Dim startv11tag As String

        startv11tag = "TAG"
        ' The buffer is "TAG" followed by 125 null characters, so every field starts zeroed.
        Buffer = startv11tag.PadRight(128, CChar(Chr(0)))

        ascii = New System.Text.ASCIIEncoding()

        ' Store the v11 to a byte array using the ASCII encoding.
        ascii.GetBytes(Buffer, 0, Buffer.Length, m_id3v11, 0)
    End Sub
    Public Sub New()
        ' ReDim with upper bound 128 gives 129 bytes, but only bytes 0 to 127 are ever read from
        ' or written to the file.
        ReDim m_id3v11(128)

        SetDefaultProperties()
    End Sub
End Class
