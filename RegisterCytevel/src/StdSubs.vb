''' <summary>
''' Shared helpers: an internet check, a hex-digit test, and a pair of functions that turn text into
''' hex with a rolling XOR key and back again. The internet check first asks a fixed ping page for
''' the reply "Pong" and falls back to a plain request to Google's home page. The encode and decode
''' functions share one format: two hex digits for the starting key, then two per character, with
''' the key rising by one per character and wrapping to 0 after 255. Network errors are caught and
''' simply yield False.
''' </summary>
Module StdSubs
    Function IsConnectionAvailable() As Boolean
        IsConnectionAvailable = False
        If My.Computer.Network.IsAvailable = True Then
            Try
                Dim strTemp As String = ""
                Dim strhttp As String
                strhttp = "http://www.vendor-site.example/ping/Ping.php"
                Dim objRequest As System.Net.WebRequest
                objRequest = System.Net.WebRequest.Create(strhttp)
                objRequest.Credentials = System.Net.CredentialCache.DefaultCredentials
                objRequest.Timeout = 2000
                Dim objResponse As System.Net.HttpWebResponse
                objResponse = CType(objRequest.GetResponse(), System.Net.HttpWebResponse)
                Dim myStream As IO.Stream = objResponse.GetResponseStream()
                Dim myReader As New IO.StreamReader(myStream)
                strTemp = myReader.ReadToEnd()
                myReader.Close()
                myStream.Close()
                objResponse.Close()

                ' The reply body goes through Licenceing.StripTags first, so markup around the
                ' word does not stop the match.
                If Licenceing.StripTags(strTemp) = "Pong" Then IsConnectionAvailable = True

            Catch e As System.Net.WebException
                If e.Message = "The operation has timed out" Then
                End If
            Catch ex As Exception
            End Try
            ' Also reached after a caught exception, so a timeout on the ping page still runs the
            ' second check.
            If IsConnectionAvailable = False Then
                IsConnectionAvailable = IsConnectionAvailableV2()
            End If
        End If
    End Function
    Function IsConnectionAvailableV2() As Boolean
        Dim ReturnVar As Boolean = False
        Try
            Dim webRequest As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create("http://www.google.com"), System.Net.HttpWebRequest)
            webRequest.Timeout = 1000
            webRequest.ReadWriteTimeout = 1000
            Dim resp As System.Net.HttpWebResponse = DirectCast(webRequest.GetResponse(), System.Net.HttpWebResponse)
            webRequest.Abort()
            ' Only status 200 counts as connected.
            If resp.StatusCode = System.Net.HttpStatusCode.OK Then
                ReturnVar = True
            End If
        Catch e As System.Net.WebException
            If e.Message = "The operation has timed out" Then
            End If

            ReturnVar = False
        Catch ex As Exception
            ReturnVar = False
        End Try
        Return ReturnVar
    End Function

    'Check string contains only hex letters 
    Function IsHex(ByVal Num As String) As Boolean
        ' True when no character outside 0-9, A-F and a-f appears, so an empty string also passes.
        ' Otherwise the function falls through and returns False.
        If Not Num Like "*[!0-9A-Fa-f]*" Then
            Return True
        End If
    End Function

    'Encrypt String
    Function StrToHexEncrypt(ByVal TextString As String) As String
        Dim TempString As String = TextString
        Dim Key As Integer = 27
        ' Output starts with the starting key in hex. For example, "A" (65) Xor 27 = 90, so "A"
        ' encodes to "1B5A", and the next character uses key 28.
        Dim EncryptedString As String = Key.ToString("X2")
        While TempString.Length > 0
            Dim Asci As Integer = Asc(TempString.Substring(0, 1))
            Asci = Asci Xor Key
            Dim NewChar As String = Asci.ToString("X2")
            TempString = TempString.Substring(1, TempString.Length - 1)
            EncryptedString = EncryptedString & NewChar
            Key += 1
            If Key > 255 Then
                Key = 0
            End If
        End While
        Return EncryptedString.Trim
    End Function

    'Decrypt String
    Function StrToHexDecrypt(ByVal TextString As String) As String
        Dim DecryptedString As String = ""
        Try
            Dim TempString As String = TextString
            ' The first two hex digits give the starting key. Bad hex or an odd length throws, and
            ' the exception is caught, so the function returns whatever was decoded up to that
            ' point.
            Dim Key As Integer = Convert.ToInt32(TempString.Substring(0, 2), 16)
            TempString = TempString.Substring(2, TempString.Length - 2)
            While TempString.Length > 0
                Dim Asci As Integer = Convert.ToInt32(TempString.Substring(0, 2), 16)
                Asci = Asci Xor Key
                Dim NewChar As String = Convert.ToChar(Asci)
                TempString = TempString.Substring(2, TempString.Length - 2)
                DecryptedString = DecryptedString & NewChar
                Key += 1
                If Key > 255 Then
                    Key = 0
                End If
            End While
        Catch ex As Exception
        End Try
        ' Trim also removes leading or trailing spaces from the decoded text.
        Return DecryptedString.Trim
    End Function

End Module
