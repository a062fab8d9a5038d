Imports System
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO.MemoryStream
Imports Microsoft.VisualBasic

''' <summary>
''' Provides reversible DES string encryption with a fixed key and IV, returned as Base64, along
''' with a lowercase MD5 hex digest and a simple XOR-to-hex scheme that stores its starting key in
''' the output. Encrypt and Decrypt share the module-level key array and rebuild it on every call,
''' so they work only as a pair. StrToHexEncrypt and StrToHexDecrypt likewise form their own pair.
''' </summary>
Module Encription

    Private key() As Byte = {}
    Private IV() As Byte = {18, 52, 86, 120, 144, 171, 205, 239}
    Private Const EncryptionKey As String = "abcdefgh"
    Private lbtVector() As Byte = New Byte() {&HF0, 3, 45, &H1D, 0, &H4C, &HAD, &H3B}
    Private lscryptoKey As String = "ChangeThis!"

    Public Function Decrypt(ByVal stringToDecrypt As String) As String

        Try
            Dim inputByteArray(stringToDecrypt.Length) As Byte
            ' The first eight characters become the 8-byte key that DES requires, since each ASCII
            ' character takes one byte in UTF-8.
            key = System.Text.Encoding.UTF8.GetBytes(Left(EncryptionKey, 8))
            Dim des As New DESCryptoServiceProvider()
            inputByteArray = Convert.FromBase64String(stringToDecrypt)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(key, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock processes the last block and removes its padding, so input that is
            ' not valid Base64 or has bad padding ends up in the Catch.
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Return encoding.GetString(ms.ToArray)
        Catch e As Exception
            ' A failure returns this text instead of throwing, so callers receive it as if it were
            ' the plaintext.
            Return "Decryption error"
        End Try

    End Function

    Public Function Encrypt(ByVal stringToEncrypt As String) As String
        Try
            key = System.Text.Encoding.UTF8.GetBytes(Left(EncryptionKey, 8))
            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray() As Byte
            inputByteArray = Encoding.UTF8.GetBytes(stringToEncrypt)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(key, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            ' Any exception here returns the marker text instead of Base64.
            Return Convert.ToBase64String(ms.ToArray())
        Catch e As Exception
            Return "Encryption error"
        End Try
    End Function

    Function MD5(ByVal number As String) As String
        Dim encoder As New System.Text.ASCIIEncoding
        Dim passbytes() As Byte                             'This is what we will make
        Dim bytearray() As Byte

        Dim result = ""

        ' ASCII encoding turns every non-ASCII character into a question mark before hashing.
        bytearray = encoder.GetBytes(number)                'Now we have the array

        Dim md5obj As New System.Security.Cryptography.MD5CryptoServiceProvider
        passbytes = md5obj.ComputeHash(bytearray)

        ' Each of the 16 hash bytes becomes two lowercase hex digits, which gives 32 characters.
        For Each b As Byte In passbytes
            result &= b.ToString("x2")
        Next

        'Return the result '
        Return result
    End Function
    Public Function StrToHexEncrypt(ByVal TextString As String, Optional ByVal Key As Integer = &H1B) As String
        Dim intChar As Integer
        Dim strHexString As String
        Dim TString As String
        TString = TextString
        ' The output starts with the key as two hex digits so decryption can recover it; for
        ' example "AB" with key 27 gives "1B", then 65 Xor 27 = "5A", then 66 Xor 28 = "5E", so
        ' the result is "1B5A5E".
        StrToHexEncrypt = Key.ToString("X2")

        While TString.Length > 0
            intChar = Asc(TString.Substring(0, 1))
            intChar = intChar Xor Key
            strHexString = intChar.ToString("X2")
            TString = TString.Substring(1, TString.Length - 1)
            StrToHexEncrypt = StrToHexEncrypt & strHexString
            ' The key rises by one for each character and wraps from 255 to 0, and StrToHexDecrypt
            ' must follow the same sequence.
            Key = Key + 1
            If Key > 255 Then
                Key = 0
            End If
        End While

        StrToHexEncrypt = StrToHexEncrypt.Trim
    End Function

    Public Function StrToHexDecrypt(ByVal TextString As String) As String
        Dim intChar As Integer
        Dim intKey As Integer
        Dim strChar As String
        Dim TString As String
        StrToHexDecrypt = ""
        Try
            TString = TextString

            ' The first hex pair is the starting key written by StrToHexEncrypt.
            intKey = Convert.ToInt32(TString.Substring(0, 2), 16)

            TString = TString.Substring(2, TString.Length - 2)
            ' A malformed or odd-length hex string throws into the empty Catch, so the characters
            ' decoded up to that point are returned.
            While TString.Length > 0
                intChar = Convert.ToInt32(TString.Substring(0, 2), 16)
                intChar = intChar Xor intKey
                strChar = Convert.ToChar(intChar)
                TString = TString.Substring(2, TString.Length - 2)

                StrToHexDecrypt = StrToHexDecrypt & strChar
                intKey = intKey + 1
                If intKey > 255 Then
                    intKey = 0
                End If
            End While
        Catch
        End Try
        ' Trim also removes leading and trailing spaces that belonged to the original text.
        StrToHexDecrypt = StrToHexDecrypt.Trim
    End Function

End Module
