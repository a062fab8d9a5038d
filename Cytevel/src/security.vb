''' <summary>
''' Keeps licence records on an FTP server and Config values in a local binary file.
''' GetLicenceFromFtp finds a remote file named after the encrypted, escaped licence code and
''' decrypts its comma-separated text into LicenceData, and UpdateLicenceOnFTP deletes that file and
''' rewrites it from the same array, so both rely on LicenceData(0) holding the code. Every FTP
''' helper builds its request from FTP_Path, FTP_User and FTP_Pass. WriteToSecurity and
''' GetFromSecurity save and restore Config fields in a file whose folder and name come from
''' GetCode("c"), so LoadRollbackPath must run before either of them.
''' </summary>
Module security
    ''' <summary>
    ''' Indexes into LicenceData. Slot 0 holds the licence code itself, and the other slots are
    ''' filled in order from the fields of the downloaded licence file.
    ''' </summary>
    Public Const Licence_Code = 0
    Public Const Licence_SerialNumber = 1
    Public Const Licence_FirstActivation = 2
    Public Const Licence_User = 3
    Public Const Licence_UserEmail = 4
    Public Const Licence_Seats = 5
    Public Const Licence_SeatBase = 6
    ''' <summary>
    ''' Upper bound 16 gives 17 slots, 0 to 16, and every loop over the array uses that range.
    ''' </summary>
    Public LicenceData(16) As String
    Dim RollBackFileName As String

    Public RollbackPath As String
    ''' <summary>
    ''' Doubles the folder value from LoadRollbackPath. If GetCode("c") returned 10, the file name
    ''' would be 10*32 = 320 = "140" in hex, while the folder would be 10*16 = 160 = "A0".
    ''' </summary>
    Private Function GetRollbackFileName() As String
        Dim code As Long
        code = GetCode("c")
        code = code * 32
        GetRollbackFileName = code.ToString("X")
    End Function
    ''' <summary>
    ''' Until this runs, RollbackPath is Nothing. VB concatenation treats it as an empty string, so
    ''' the rollback file would then sit directly under the user path.
    ''' </summary>
    Public Sub LoadRollbackPath()
        Dim code As Long
        code = GetCode("c")
        code = code * 16
        RollbackPath = "\" & code.ToString("X")
    End Sub
Dim FTP_Path As String = Encription.Decrypt("")
Dim FTP_User As String = Encription.Decrypt("")
Dim FTP_Pass As String = Encription.Decrypt("")
    ''' <summary>
    ''' Returns True only when the remote file exists and decrypts, splits and copies without an
    ''' exception. If the file is missing it returns False with no message, and on any exception it
    ''' shows the support message and returns False.
    ''' </summary>
    Public Function GetLicenceFromFtp(ByVal LicenceCode As String)
        Dim r As Boolean = False
        ' Clears every slot first, so fields from an earlier lookup never survive a failed or
        ' shorter one.
        For i As Integer = 0 To 16
            LicenceData(i) = ""
        Next
        ' The remote file name is the encrypted code with its reserved characters escaped.
        ' UpdateLicenceOnFTP builds the name the same way, so both refer to the same file.
        Dim FileName As String = EncodeReservedCharacters(Encription.Encrypt(LicenceCode))

        If FtpFileExists(FileName) = True Then
            Try
                Dim info As String = Encription.Decrypt(ReadFileFromFtp(FileName))
                Dim share() As String = info.Split(",")
                For i As Integer = 0 To (share.Length - 1)
                    ' Field i goes into slot i + 1 because slot 0 is kept for the code. A split
                    ' that gives more than 16 pieces overruns the array and is handled by the
                    ' Catch below.
                    LicenceData(i + 1) = share(i).ToString
                Next
                LicenceData(0) = LicenceCode
                Application.DoEvents()
                r = True
            Catch ex As Exception
                MsgBox("The licence data for the code entered failed security checks, Please contact 'www.altavo.com/index.php/contact-support' and fill out a support ticket; Include your Licence Code and Name.", MsgBoxStyle.Exclamation, "Error")
            End Try
        Else
            r = False
        End If
        Return r
    End Function

    ''' <summary>
    ''' Writes slots 1 to 15 back under the name derived from LicenceData(0). That slot must
    ''' therefore still hold the code that GetLicenceFromFtp loaded.
    ''' </summary>
    Public Function UpdateLicenceOnFTP()
        Dim r As Boolean = False
        Dim Code As String = LicenceData(Licence_Code)
        Dim strinb As New System.Text.StringBuilder
        Dim FileName As String = EncodeReservedCharacters(Encription.Encrypt(Code))
        If FtpFileExists(FileName) = True Then
            ' Removes the old file before the upload, so the new content fully replaces it.
            DeleteFileFromFtp(FileName)
            Application.DoEvents()
        End If
        ' Each field is followed by a comma, so the text keeps a trailing comma. Trim only strips
        ' whitespace, so 15 fields split back into 16 pieces, and the last, empty piece lands in
        ' slot 16 when the file is read again.
        For i As Integer = 1 To 15
            strinb.Append(LicenceData(i))
            strinb.Append(",")
        Next
        Dim info As String = strinb.ToString.Trim
        WriteFileToFTP(Encription.Encrypt(info), FileName)
        Return r
        End Function
    ''' <summary>
    ''' Returns True once the server's response has been read. Any exception during the request,
    ''' upload or response is swallowed and gives False.
    ''' </summary>
    Private Function WriteFileToFTP(ByVal TextString As String, ByVal DestFileName As String) As Boolean
        Dim b As Boolean = False
        Try

            ' Creates a FTP WebRequest For Upload
            Dim FTPLink As System.Net.FtpWebRequest = CType(System.Net.FtpWebRequest.Create(FTP_Path & DestFileName), System.Net.FtpWebRequest)

            ' Sets the Credential And Connection Type For the FtpWebRequest
            FTPLink.KeepAlive = False
            ' Active mode with no proxy, as in all the FTP helpers here.
            FTPLink.UsePassive = False ' Turns Off Passive Mode 
            FTPLink.Proxy = Nothing
            FTPLink.Credentials = New System.Net.NetworkCredential(FTP_User, FTP_Pass)

            ' We want To Upload a file, so we need To Do a UPLOAD method request
            FTPLink.Method = System.Net.WebRequestMethods.Ftp.UploadFile

            ' We convert The TextString Into a Byte() For Upload To the FTP FileSystem Object
            Dim data() As Byte = System.Text.Encoding.UTF8.GetBytes(TextString)

            ' Writes the file data From data() to the FtpWebRequest
            Dim stream As System.IO.Stream = FTPLink.GetRequestStream
            stream.Write(data, 0, data.Length)

            ' We close the stream - VERY important.
            stream.Close()
            stream.Dispose()

            Dim FTPresp As System.Net.FtpWebResponse = CType(FTPLink.GetResponse(), System.Net.FtpWebResponse)
            If InStr(FTPresp.StatusDescription.ToString, "Transfer complete.") = -1 Then
                MsgBox(FTPresp.StatusDescription)

            End If
            FTPresp.Close()
            FTPLink = Nothing
            b = True

        Catch ex As Exception
            ' Do nothing
        End Try
        Return b

    End Function
    ''' <summary>
    ''' Returns the whole remote file as text. On any failure it returns the empty string it was
    ''' initialised with.
    ''' </summary>
    Private Function ReadFileFromFtp(ByVal FileName As String) As String
        Dim returnstr As String = ""

        Try

            ' Creates a FtpWebrequest For reading from the server
            Dim ftpRequest As System.Net.FtpWebRequest = CType(System.Net.FtpWebRequest.Create(FTP_Path & FileName), System.Net.FtpWebRequest)
            ftpRequest.KeepAlive = False
            ftpRequest.UsePassive = False ' Turns Off Passive Mode 
            ftpRequest.Proxy = Nothing
            ftpRequest.Credentials = New System.Net.NetworkCredential(FTP_User, FTP_Pass)

            ' Use The RETR Command For downloads.
            ftpRequest.Method = System.Net.WebRequestMethods.Ftp.DownloadFile

            ' Creates a FtpWebrequestResponse For getting the file data.
            Dim ftpResponse As System.Net.FtpWebResponse = CType(ftpRequest.GetResponse, System.Net.FtpWebResponse)
            Dim ftpStream As System.IO.Stream = ftpResponse.GetResponseStream
            Dim ftpReader As New System.IO.StreamReader(ftpStream)

            ' Copies the data into the Ftpreader - Read data here
            returnstr = ftpReader.ReadToEnd()

            ' Closes the writer To free up resources
            ftpReader.Close()

            ' Closes The Response
            ftpResponse.Close()

            ' Closes the stream
            ftpStream.Close()

            ' Clears the ftpRequest Object
            ftpRequest = Nothing


        Catch ex As Exception
        End Try
        Return returnstr

    End Function
    ''' <summary>
    ''' Uses a SIZE request to test for the file. Only a WebException whose FTP status is
    ''' ActionNotTakenFileUnavailable gives False. A successful response gives True, and so does any
    ''' other status.
    ''' </summary>
    Private Function FtpFileExists(ByVal FileName As String) As Boolean
        Dim returnstr As String = ""
        ' Creates a FtpWebrequest For reading from the server
        Dim ftpRequest As System.Net.FtpWebRequest = CType(System.Net.FtpWebRequest.Create(FTP_Path & FileName), System.Net.FtpWebRequest)
        ftpRequest.KeepAlive = False
        ftpRequest.UsePassive = False ' Turns Off Passive Mode 
        ftpRequest.Proxy = Nothing
        ftpRequest.Credentials = New System.Net.NetworkCredential(FTP_User, FTP_Pass)
        ' Use The SIZE Command To check whether the file exists.
        ftpRequest.Method = System.Net.WebRequestMethods.Ftp.GetFileSize

        Try
            Dim ftpResponse As System.Net.FtpWebResponse = CType(ftpRequest.GetResponse(), System.Net.FtpWebResponse)
        Catch ex As System.Net.WebException
            Dim ftpResponse As System.Net.FtpWebResponse = CType(ex.Response, System.Net.FtpWebResponse)
            If ftpResponse.StatusCode = System.Net.FtpStatusCode.ActionNotTakenFileUnavailable Then
                Return False
            End If
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Returns True once the delete response has been read. Any exception is swallowed and gives
    ''' False.
    ''' </summary>
    Private Function DeleteFileFromFtp(ByVal FileName As String) As Boolean
        Dim b As Boolean = False
        Try

            ' Creates a FtpWebrequest For deleting from the server
            Dim ftpRequest As System.Net.FtpWebRequest = CType(System.Net.FtpWebRequest.Create(FTP_Path & FileName), System.Net.FtpWebRequest)
            ftpRequest.KeepAlive = False
            ftpRequest.UsePassive = False ' Turns Off Passive Mode 
            ftpRequest.Proxy = Nothing
            ftpRequest.Credentials = New System.Net.NetworkCredential(FTP_User, FTP_Pass)

            ' Tells the Ftp server we want To delete the file
            ftpRequest.Method = System.Net.WebRequestMethods.Ftp.DeleteFile

            Dim ftpResponse As System.Net.FtpWebResponse = CType(ftpRequest.GetResponse, System.Net.FtpWebResponse)

            ' Checks the status of our Ftp Delete request
            Dim szStatusDescription As String = ftpResponse.StatusDescription.ToString
            If InStr(szStatusDescription, "DELE command success") = -1 Then
                MsgBox(szStatusDescription)

            End If

            b = True

        Catch ex As Exception
            ' Do nothing
        End Try
        Return b

    End Function


    ''' <summary>
    ''' Writes five encrypted strings in a fixed order: counter, install date, anti-rollback value,
    ''' version and trial flag. FileMode.Create replaces any existing file. Any error, including a
    ''' missing folder, is swallowed, so nothing is written and nothing is reported.
    ''' </summary>
    Public Sub WriteToSecurity()
        Dim f As String = GetUserPath.UserPath & RollbackPath & "\" & GetRollbackFileName()
        Dim MyStream As System.IO.FileStream
        Dim b As System.IO.BinaryWriter = Nothing
        Try


            MyStream = New System.IO.FileStream(f, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            b = New System.IO.BinaryWriter(MyStream)
            ' BinaryWriter.Write(String) adds a length prefix before each string, and that prefix
            ' is what lets ReadString in GetFromSecurity read them back one at a time.
            b.Write(Encription.Encrypt(Config.Counter.ToString))
            b.Write(Encription.Encrypt(Config.Installed.ToString))
            b.Write(Encription.Encrypt(Config.AntiRollback.ToString))
            b.Write(Encription.Encrypt(Config.Version.ToString))
            b.Write(Encription.Encrypt(Config.KCP_Trial_Completed_Once.ToString))
            b.Close()
            MyStream.Close()
            MyStream.Dispose()
        Catch ex As Exception
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Reads the strings back in the order WriteToSecurity writes them. If the file is absent, or
    ''' any unguarded read or conversion throws, the Config fields that were not yet assigned keep
    ''' their current values.
    ''' </summary>
    Public Sub GetFromSecurity()
        Dim f As String = GetUserPath.UserPath & RollbackPath & "\" & GetRollbackFileName()
        Dim TempString As String
        If System.IO.File.Exists(f) = True Then
            Try
                Dim MyStream As System.IO.FileStream
                Dim Filelength As Long
                MyStream = New System.IO.FileStream(f, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim b As System.IO.BinaryReader = New System.IO.BinaryReader(MyStream)
                b.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
                Filelength = MyStream.Length
                ' The file length decides how many fields are read: under 60 bytes gives three,
                ' over 80 gives all five, and 60 to 80 gives four, without the trial flag.
                If Filelength < 60 Then
                    TempString = Encription.Decrypt(b.ReadString)
                    ' A non-numeric counter is skipped and Config.Counter keeps its value, but a
                    ' bad date on the next read throws and ends the whole load.
                    If IsNumeric(TempString) Then
                        Config.Counter = CShort(TempString)
                    End If
                    TempString = Encription.Decrypt(b.ReadString)
                    Config.Installed = CDate(TempString)

                    Try
                        Config.AntiRollback = CLong(Encription.Decrypt(b.ReadString))
                    Catch ex As Exception
                        Config.AntiRollback = 0
                    End Try

                ElseIf Filelength > 80 Then
                    TempString = Encription.Decrypt(b.ReadString)
                    If IsNumeric(TempString) Then
                        Config.Counter = CShort(TempString)
                    End If
                    TempString = Encription.Decrypt(b.ReadString)
                    Config.Installed = CDate(TempString)
                    Try
                        Config.AntiRollback = CLong(Encription.Decrypt(b.ReadString))
                    Catch ex As Exception
                        Config.AntiRollback = 0
                    End Try

                    Try
                        TempString = Encription.Decrypt(b.ReadString)
                        Config.Version = TempString
                    Catch ex As Exception
                        ' If the version cannot be read, the running application's version is
                        ' used.
                        Config.Version = Application.ProductVersion.ToString
                    End Try

                    Try
                        Config.KCP_Trial_Completed_Once = CBool(Encription.Decrypt(b.ReadString))
                    Catch ex As Exception
                        Config.KCP_Trial_Completed_Once = False
                    End Try
                Else
                    TempString = Encription.Decrypt(b.ReadString)
                    If IsNumeric(TempString) Then
                        Config.Counter = CShort(TempString)
                    End If
                    TempString = Encription.Decrypt(b.ReadString)
                    Config.Installed = CDate(TempString)
                    Try
                        Config.AntiRollback = CLong(Encription.Decrypt(b.ReadString))
                    Catch ex As Exception
                        Config.AntiRollback = 0
                    End Try
                    TempString = Encription.Decrypt(b.ReadString)
                    Config.Version = TempString
                End If
                b.Close()
                MyStream.Close()
                MyStream.Dispose()
            Catch ex As Exception
            Finally

            End Try
        End If

    End Sub
   
    ''' <summary>
    ''' Counts the day boundaries crossed between a fixed reference date and the current local time.
    ''' </summary>
    Public Function GetDays() As Long
        GetDays = DateDiff(DateInterval.Day, DateTime.Parse("Jan 1, 2000"), Now)
    End Function
End Module
