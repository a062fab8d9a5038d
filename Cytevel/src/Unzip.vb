Imports Ionic.Zip

''' <summary>
''' Zip work: packing a downloaded track folder into a passworded .cbk, unpacking the catalogue,
''' and unpacking a zipped karaoke track for its tag.
''' </summary>
Module Unzip

    ''' <summary>
    ''' Name of the mp3 inside the zip vbExtractZIP unpacked last, relative to the folder it was
    ''' unpacked to, or "****ZIP ERROR****" when that zip could not be read or held no mp3.
    ''' </summary>
    Public Unzipped_MP3 As String = ""

    ''' <summary>
    ''' Packs every file under FolderPath into ZipFileName, encrypted with Password, replacing any
    ''' earlier file of that name. Entry names are relative to FolderPath.
    ''' </summary>
    Public Sub ZipFolder2(ByVal ZipFileName As String, ByVal FolderPath As String, ByVal Password As String)
        Using Zip As New ZipFile
            If Password <> "" Then Zip.Password = Password
            Zip.AddDirectory(FolderPath)
            Zip.Save(ZipFileName)
        End Using
    End Sub

    ''' <summary>
    ''' Unpacks the whole zip into ExtractTo, overwriting files already there. An empty Password is
    ''' for zips that have none. Returns False when the zip is unreadable or the password is wrong.
    ''' </summary>
    Public Function ExtractZIP_Passworded(ByVal ZipFileName As String, ByVal ExtractTo As String, ByVal Password As String) As Boolean
        Try
            Using Zip As ZipFile = ZipFile.Read(ZipFileName)
                If Password <> "" Then Zip.Password = Password
                Zip.ExtractAll(ExtractTo, ExtractExistingFileAction.OverwriteSilently)
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unpacks a zipped karaoke track into ExtractTo and sets Unzipped_MP3 to its mp3.
    ''' </summary>
    Public Sub vbExtractZIP(ByVal ZipFileName As String, ByVal ExtractTo As String)
        Dim Mp3 As String = "****ZIP ERROR****"
        Try
            Using Zip As ZipFile = ZipFile.Read(ZipFileName)
                For Each Entry As ZipEntry In Zip
                    Entry.Extract(ExtractTo, ExtractExistingFileAction.OverwriteSilently)
                    If Entry.FileName.ToLower.EndsWith(".mp3") Then Mp3 = Entry.FileName
                Next
            End Using
        Catch
            Mp3 = "****ZIP ERROR****"
        End Try
        Unzipped_MP3 = Mp3
    End Sub

End Module
