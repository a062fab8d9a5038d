' Shared helper routines: a Win32 window-ordering import, a pause that keeps the message loop
' running, shift and signed-byte arithmetic, lenient text-to-number and text-to-date conversions
' that return defaults instead of throwing, file and path helpers, open-form lookups, a two-stage
' internet check, and reads of the machine-wide Uninstall registry key. Most routines stand alone.
' PauseSeconds polls GetSeconds, IsConnectionAvailable uses StripTags and falls back to
' IsConnectionAvailableV2, and IsAppInstalled filters the list built by GetInstalledApps. Option
' Strict Off lets the late-bound calls and implicit narrowing conversions used below compile.
Option Strict Off
Option Explicit On
Module Basicfunctions
    ''' <summary>
    ''' Win32 SetWindowPos. SetTopMostWindow calls it with zero position and size plus FLAGS, so
    ''' only the window's Z-order changes.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As IntPtr, ByVal _
        hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, _
        ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    ' Constants used with SetWindowPos.
    Public Const SWP_NOMOVE As Integer = 2
    Public Const SWP_NOSIZE As Integer = 1
    ''' <summary>
    ''' With both flags set, SetWindowPos ignores x, y, cx and cy, and only the insert-after handle
    ''' takes effect.
    ''' </summary>
    Public Const FLAGS As Integer = SWP_NOMOVE Or SWP_NOSIZE

    ''' <summary>
    ''' Special insert-after handles: -1 raises the window into the topmost band, and -2 returns it
    ''' to the band behind topmost windows.
    ''' </summary>
    Public Const HWND_TOPMOST As Integer = -1
    Public Const HWND_NOTOPMOST As Integer = -2

    ''' <summary>
    ''' Busy-waits until GetSeconds has advanced by PauseTime, calling DoEvents on each pass so the
    ''' UI keeps handling messages. Other event handlers can therefore run during the pause. A zero
    ''' or negative PauseTime returns at once. With a start of 1000.250 and PauseTime 0.5, the loop
    ''' runs until a reading of 1000.750 or later.
    ''' </summary>
    Public Sub PauseSeconds(ByRef PauseTime As Single)
        'pauses for specified time(seconds)
        Dim Current As Double
        Dim Start_Renamed As Double
        Start_Renamed = GetSeconds()
        Current = Start_Renamed
        Do While Current < Start_Renamed + PauseTime
            Current = GetSeconds()
            Application.DoEvents()
        Loop
    End Sub


    ''' <summary>
    ''' Multiplies by 2 raised to ShiftPlaces, which gives a Double that is converted back to
    ''' Integer. For example, 5 shifted 3 places gives 5 * 8 = 40.
    ''' </summary>
    Public Function ShiftLeft(ByRef InNum As Integer, ByRef ShiftPlaces As Short) As Integer
        'Shifts the input number ByReffThe specified number of places
        'to the left and returns the result
        ShiftLeft = InNum * (2 ^ ShiftPlaces)
    End Function

    ''' <summary>
    ''' Divides by 2 raised to ShiftPlaces, and Fix truncates toward zero. 5 shifted 1 place gives
    ''' 2, and -5 gives -2.5, which truncates to -2.
    ''' </summary>
    Public Function ShiftRight(ByRef InNum As Integer, ByRef ShiftPlaces As Short) As Integer
        'Shifts the input number ByReffThe specified number of places
        'to the right and returns the result
        ShiftRight = Fix(InNum / (2 ^ ShiftPlaces))
    End Function

    ''' <summary>
    ''' Keeps only the low 8 bits, which are the two's-complement pattern for values from -128 to
    ''' 127. For example, -1 (&amp;HFFFF) becomes 255 and 100 stays 100. Outside that range higher
    ''' bits are lost, so 300 becomes 44.
    ''' </summary>
    Public Function Int_To_SignedByte(ByRef INTInput As Short) As Byte
        'Converts a short(Int16, VB6 Integer . . . not to be confused with VB6 Long) into
        'an 8 bit signed byte so it can be saved ByRefn a smaller amount of space.
        'Returns the signed byte
        Int_To_SignedByte = CByte(INTInput And &HFFS)
    End Function

    Public Function SignedByte_To_Int(ByRef ByteInput As Byte) As Short
        'Converts a signed byte ByReftoesigned Short (Int16) variable
        '(not to be confused with the VB6 Integer which is still 32 bits
        '. . . equalivalent of VB6 long)
        If (ByteInput And &H80) Then
            SignedByte_To_Int = -((ByteInput Xor &HFFS) + 1S)
        Else
            SignedByte_To_Int = ByteInput
        End If
    End Function

    ''' <summary>
    ''' Checks every open form with no early exit and returns True if any form's Name equals FRM.
    ''' The loop index is an Object used to index OpenForms.
    ''' </summary>
    Public Function EnumForm(ByRef FRM As String) As Boolean
        Dim Found As Boolean
        Dim x As Object
        Found = False
        For x = 0 To My.Application.OpenForms.Count - 1
            If My.Application.OpenForms.Item(x).Name = FRM Then Found = True
        Next
        EnumForm = Found
    End Function

    ''' <summary>
    ''' FileInfo.Exists is False for a folder path, so folders report False. A path that the
    ''' FileInfo constructor rejects is caught and also gives False.
    ''' </summary>
    Function File_Exists(ByVal PathName As String, Optional ByRef Directory As Boolean = False) As Boolean
        Try
            If PathName <> "" Then
                Dim fi As New IO.FileInfo(PathName)
                File_Exists = fi.Exists
            Else
                'EMPTY STRING PASSED
                File_Exists = False
            End If
        Catch
            File_Exists = False
        End Try

    End Function

    Public Sub vbMakeFolder(ByVal FolderPath As String)
        ' Missing parent folders are made too; a folder that already exists is left as it is.
        IO.Directory.CreateDirectory(FolderPath)
    End Sub

    ''' <summary>
    ''' Returns the name without folder or last extension, with spaces trimmed, so "C:\Music\Song
    ''' .mp3" gives "Song". If the Path call throws, the literal "Error" is returned.
    ''' </summary>
    Public Function GetFileName(ByVal FileName As String) As String
        Try
            If FileName <> "" Then
                GetFileName = Trim(IO.Path.GetFileNameWithoutExtension(FileName))
            Else
                GetFileName = ""
            End If

        Catch ex As Exception
            GetFileName = "Error"
        End Try
    End Function

    ''' <summary>
    ''' Returns False at once, without trying the fallback, when no network interface is up.
    ''' Otherwise it fetches PingURL with a 500 ms timeout and accepts only a body of "Pong". Any
    ''' exception is swallowed, and every failure goes on to IsConnectionAvailableV2.
    ''' </summary>
    Public Function IsConnectionAvailable() As Boolean
        Dim response As Object = False
        If My.Computer.Network.IsAvailable <> True Then Return response
        Try
            Dim WebRequest As System.Net.WebRequest
            Dim WebResponse As System.Net.HttpWebResponse
            Dim ReceiveStream As System.IO.Stream
            Dim Reader As System.IO.StreamReader
            Dim html As String = ""
            WebRequest = System.Net.WebRequest.Create(My.Settings.PingURL)
            WebRequest.Credentials = System.Net.CredentialCache.DefaultCredentials
            WebRequest.Timeout = 500
            WebResponse = WebRequest.GetResponse
            ReceiveStream = WebResponse.GetResponseStream
            Reader = New System.IO.StreamReader(ReceiveStream)
            html = Reader.ReadToEnd
            Reader.Close()
            ReceiveStream.Close()
            WebResponse.Close()
            ' After StripTags removes the wrapper tags and trims the text, the body must equal
            ' "Pong" exactly. "<html><body>Pong</body></html>" passes, but "pong" does not.
            If StripTags(html) = "Pong" Then response = True
        Catch Exception As System.Net.WebException
            If Exception.Message = "The operation has timed out" Then response = False
        Catch ex As Exception
        End Try
        ' Timeouts, other errors and a wrong body all reach this point with False. True therefore
        ' means that one of the two URLs answered.
        If response = False Then response = IsConnectionAvailableV2()
        Return response
    End Function

    ''' <summary>
    ''' Removes only these exact lowercase tags and turns each &lt;br&gt; into CRLF. Any other
    ''' markup stays, including a tag with attributes such as &lt;body class=x&gt;.
    ''' </summary>
    Public Function StripTags(ByVal html As String) As String
        html = html.Replace("<!DOCTYPE html>", "").Replace("<html>", "").Replace("<body>", "").Replace("</html>", "").Replace("</body>", "").Replace("<br>", vbCrLf)
        Return html.Trim
    End Function

    ''' <summary>
    ''' Returns True only when PingFallbackURL answers with status 200 within 500 ms. An error
    ''' status makes GetResponse throw WebException, which gives False.
    ''' </summary>
    Public Function IsConnectionAvailableV2() As Boolean
        Dim Result As Boolean = False
        Try
            Dim Request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(My.Settings.PingFallbackURL)
            Request.Timeout = 500
            Request.ReadWriteTimeout = 500
            Dim Response As System.Net.HttpWebResponse = Request.GetResponse
            Request.Abort()
            If Response.StatusCode = Net.HttpStatusCode.OK Then Result = True
        Catch ExceptionObj As System.Net.WebException
            Result = False
        Catch Ex As Exception
            Result = False
        End Try
        Return Result
    End Function


    ''' <summary>
    ''' Parses with the current culture's number format. Nothing, empty or unparseable text gives 0,
    ''' so a failed parse and a real zero return the same value. Under a culture with "." as the
    ''' decimal mark, "3.5" gives 3.5 and "abc" gives 0. CDouble and CLong below follow the same
    ''' pattern.
    ''' </summary>
    Public Function Csingle(ByVal InputStr As String) As Single
        Dim success As Boolean
        Dim outsingle As Single
        Try
            success = Single.TryParse(InputStr, outsingle)
            If Not success Then
                outsingle = 0.0
            End If
            Return outsingle
        Catch
            Return 0.0
        End Try
    End Function

    Public Function CDouble(ByVal InputStr As String) As Double
        Dim success As Boolean
        Dim outsingle As Double
        Try
            success = Double.TryParse(InputStr, outsingle)
            If Not success Then
                outsingle = 0.0
            End If
            Return outsingle
        Catch
            Return 0.0
        End Try
    End Function

    ''' <summary>
    ''' Long.TryParse accepts only whole numbers, so "12.5" gives 0 rather than a rounded value.
    ''' </summary>
    Public Function CLong(ByVal InputStr As String) As Long
        Dim success As Boolean
        Dim outsingle As Long
        Try
            success = Long.TryParse(InputStr, outsingle)
            If Not success Then
                outsingle = 0
            End If
            Return outsingle
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Text that cannot be parsed falls back to the fixed date in the literal. That literal is
    ''' itself parsed with the current culture, so its day and month order follows the regional
    ''' settings.
    ''' </summary>
    Public Function CDate1(ByVal InputStr As String) As Date
        Dim success As Boolean
        Dim OutDate As Date
        Try
            success = Date.TryParse(InputStr, OutDate)
            If Not success Then
                OutDate = Date.Parse("01-01-1980")
            End If
            Return OutDate
        Catch
            Return Date.Parse("01-01-1980")
        End Try
    End Function


    ''' <summary>
    ''' Returns True when the current culture cannot parse "0.00" as a Single. In that case Csingle
    ''' would also turn ordinary decimal text such as "0.00" into 0.
    ''' </summary>
    Public Function CheckForReg_sPositiveSign_Error() As Boolean
        Dim success As Boolean
        Dim outsingle As Single
        success = Single.TryParse("0.00", outsingle)
        Return Not success
    End Function

    ''' <summary>
    ''' True only for whole numbers within Long range. "-42" passes, while "1.5", "" and a 20-digit
    ''' number fail.
    ''' </summary>
    Public Function IsNumber(ByVal sText As String) As Boolean
        'checks if a string has numeric values
        Dim Value As String
        Dim Ret As Boolean
        Dim Intvalue As Long
        Value = sText
        Ret = Long.TryParse(Value, Intvalue)
        If Ret Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsHex(ByVal Num As String) As Boolean
        'Checks if a hex string has Hex values)If it is then it will return true else false
        If Not Num Like "*[!0-9A-Fa-f]*" Then
            IsHex = True
        End If
    End Function

    ''' <summary>
    ''' Divides the local clock's 100 ns ticks by 10,000 and truncates the result to whole
    ''' milliseconds. The value jumps if the system clock is changed.
    ''' </summary>
    Public Function GetMilliseconds() As Double
        'Return current system date/time in number of Milliseconds
        GetMilliseconds = Math.Truncate(Date.Now.Ticks / TimeSpan.TicksPerMillisecond)
    End Function

    ''' <summary>
    ''' Uses the same truncated millisecond count divided by 1000, so values carry three decimals:
    ''' 1234567 ms gives 1234.567 s.
    ''' </summary>
    Public Function GetSeconds() As Double
        'Return current system date/time in number of seconds
        GetSeconds = Math.Truncate(Date.Now.Ticks / TimeSpan.TicksPerMillisecond) / 1000
    End Function

    ''' <summary>
    ''' Unlike Left, Substring throws ArgumentOutOfRangeException when Length is negative or longer
    ''' than the text.
    ''' </summary>
    Public Function LeftString(ByVal InputStr As String, ByVal Length As Integer)
        Dim x As String
        x = InputStr.Substring(0, Length)
        Return x
    End Function
    ''' <summary>
    ''' Takes the last Lenght characters, so "hello" with 3 starts at index 2 and gives "llo". It
    ''' throws when Lenght exceeds the text length.
    ''' </summary>
    Public Function RightString(ByVal InputStr As String, ByVal Lenght As Integer)
        Dim x As String
        x = InputStr.Substring(InputStr.Length - Lenght, Lenght)
        Return x
    End Function

    ''' <summary>
    ''' Counts open forms whose Name matches frmName, ignoring case. Several open instances of one
    ''' form class share a Name, so each instance is counted.
    ''' </summary>
    Public Function FormCount(ByVal frmName As String) As Integer
        Dim frmIndex As Integer
        For Each frm As System.Windows.Forms.Form In My.Application.OpenForms
            If StrComp(frm.Name, frmName, vbTextCompare) = 0 Then
                frmIndex = frmIndex + 1
            End If
        Next frm
        FormCount = frmIndex
    End Function

    ''' <summary>
    ''' When Config.AutoCapitalizeSinger is set, StrConv with 3 (proper case) turns "mY song" into
    ''' "My Song". Otherwise the text is returned unchanged.
    ''' </summary>
    Public Function AutoCapitalize(ByVal InText As String) As String
        If Config.AutoCapitalizeSinger = True Then
            AutoCapitalize = StrConv(InText, 3)
        Else
            AutoCapitalize = InText
        End If
    End Function

    ''' <summary>
    ''' Matches local processes by name without the ".exe" extension. Any count of one or more gives
    ''' True.
    ''' </summary>
    Public Function ApplicationRunning(ByVal ApplicationName As String) As Boolean
        Dim ApplicationRunningFlag As Boolean = False
        Dim LocalByName() As System.Diagnostics.Process

        LocalByName = System.Diagnostics.Process.GetProcessesByName(ApplicationName)
        If LocalByName.Length > 0 Then
            ApplicationRunningFlag = True
        End If
        Return ApplicationRunningFlag
    End Function

    ''' <summary>
    ''' Holds one Uninstall entry's display name, install folder and uninstall command. Each value
    ''' is Nothing when the entry lacks it.
    ''' </summary>
    Structure AppInfo  '@ app info structure
        Dim Name As String
        Dim Path As String
        Dim UnInstallPath As String
        Dim SilentUnInstallPath As String
    End Structure

    Public Function GetInstalledApps() As List(Of AppInfo)
        '@ Function returns a list of AppInfo structures containing info about
        '@ each installed app in the Windows Registry

        Dim Key As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\"
        Dim ListOfInstalledApps As New List(Of Basicfunctions.AppInfo)

        ' Only the machine-wide Uninstall key is read, in the registry view of this process, so
        ' per-user installs are not listed. Missing values come back as Nothing. A registry without the
        ' key (Mono's) lists none.
        For Each Skey As String In If(Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Key)?.GetSubKeyNames, New String() {})
            ' Each subkey is reopened for every value it supplies. Entries without a DisplayName
            ' are still added, with Name set to Nothing.
            ListOfInstalledApps.Add(New Basicfunctions.AppInfo With {.Name = CType(Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Key & Skey & "\").GetValue("DisplayName"), String), _
                                                      .UnInstallPath = CType(Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Key & Skey & "\").GetValue("UninstallString"), String), _
                                                      .Path = CType(Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Key & Skey & "\").GetValue("InstallLocation"), String)})
        Next

        Return ListOfInstalledApps
    End Function

    ''' <summary>
    ''' Returns an array, not a single string. It keeps only entries that have an UninstallString
    ''' and whose DisplayName equals App exactly. Each result is guessed as
    ''' InstallLocation\DisplayName.exe, with a doubled backslash collapsed. Because every result is
    ''' followed by a tab, Split leaves a trailing empty element: one match gives {"C:\App\App.exe",
    ''' ""} and no match gives {""}.
    ''' </summary>
    Public Function IsAppInstalled(ByVal App As String) As String()
        '@ Function checks to see if App is installed. 
        '@ Returns string value representing exe path if found. If not, returns empty string

        Dim SearchResults As String
        Dim Builder As New System.Text.StringBuilder
        Dim TheInstalledApp As Basicfunctions.AppInfo
        For Each TheInstalledApp In GetInstalledApps()
            If TheInstalledApp.UnInstallPath IsNot Nothing Then
                If TheInstalledApp.Name = App Then
                    SearchResults = TheInstalledApp.Path & "\" & TheInstalledApp.Name & ".exe"
                    Builder.Append(SearchResults.Replace("\\", "\") & vbTab)
                End If
            End If
        Next
        Return Split(Builder.ToString, vbTab)
    End Function

    ''' <summary>
    ''' The Long handle is converted implicitly for SetWindowPos. Setting topmost returns that
    ''' call's result, which is nonzero when the call succeeds.
    ''' </summary>
    Function SetTopMostWindow(ByVal hwnd As Long, ByVal Topmost As Boolean) As Long
        If Topmost = True Then
            SetTopMostWindow = SetWindowPos(hwnd, Basicfunctions.HWND_TOPMOST, 0, 0, 0, 0, Basicfunctions.FLAGS)
        Else
            SetTopMostWindow = SetWindowPos(hwnd, Basicfunctions.HWND_NOTOPMOST, 0, 0, 0, 0, Basicfunctions.FLAGS)
            SetTopMostWindow = 0
        End If
    End Function

    ''' <summary>
    ''' GetHicon makes a separate icon handle from the bitmap's pixels, so the returned Icon stays
    ''' usable after the Using block disposes the bitmap.
    ''' </summary>
    Public Function GetIconFromBitmap(ByVal FileName As String) As Icon
        Using b As New Bitmap(FileName)
            Return Icon.FromHandle(b.GetHicon)
        End Using
    End Function


End Module
