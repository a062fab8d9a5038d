''' <summary>
''' Finds folders and names the running Windows version for the rest of the program. It returns the
''' application's base directory, the current user's local application data folder (through the
''' shell's SHGetFolderPath call), and a short Windows name built from the platform and version
''' numbers. The three functions keep no shared state. Failures come back as an empty string, and
''' the folder lookup also shows a message box for two known result codes.
''' </summary>
Module GetUserPath
    'Much used for getting user AppData folder
    Public UserPath As String

    ''' <summary>
    ''' ANSI entry point. The String passed ByVal goes as a writable character buffer that the call
    ''' fills with a null-terminated path, so the caller must size it first.
    ''' </summary>
    Private Declare Function SHGetFolderPath Lib "shfolder" Alias "SHGetFolderPathA" (ByVal hwndOwner As Integer, ByVal nFolder As Integer, ByVal hToken As Integer, ByVal dwFlags As Integer, ByVal pszPath As String) As Integer
    Private Const S_OK As Integer = 0 ' Success
    Private Const S_FALSE As Integer = 1 ' Folder doesn't exists
    Private Const E_INVALIDARG As Integer = -2147024809 ' Invalid ID
    Private Const CSIDL_LOCAL_APPDATA As Integer = &H1C
    Private Const CSIDL_FLAG_CREATE As Integer = &H8000
    Private Const SHGFP_TYPE_CURRENT As Short = 0
    Private Const SHGFP_TYPE_DEFAULT As Short = 1
    Private Const MAX_PATH As Short = 260

    Function Get_App_Path() As String
        Return AppDomain.CurrentDomain.BaseDirectory()
    End Function

    ' Returns the current user local 
    '   Application Data folder
    Function GetUserDataPath() As String
        Dim rc As Integer
        ' Filled with 260 null characters so the call has room for a full path and everything
        ' after the path stays null.
        Dim userDataPath As New String(ControlChars.NullChar, MAX_PATH)
        ' The create flag asks the shell to make the folder if it is missing. Owner window and
        ' token 0 mean no window and the current user.
        rc = SHGetFolderPath(0, CSIDL_LOCAL_APPDATA Or CSIDL_FLAG_CREATE, 0, 0, userDataPath)
        Select Case rc
            Case S_OK
                ' Keeps only the text before the first null; a 20-character path keeps its first
                ' 20 characters.
                userDataPath = Left$(userDataPath, InStr(1, userDataPath, ControlChars.NullChar) - 1)
                Return userDataPath
            Case S_FALSE
                MsgBox("The folder does not exist")
                Return ""
            Case E_INVALIDARG
                MsgBox("An invalid folder ID was specified")
                Return ""
            ' Any other result code gives an empty string with no message.
            Case Else
                Return ""
        End Select
    End Function

    Public Function GetOSVersion() As String
        Dim OSName As String = ""

        ' Unmatched cases end with either an empty string or "Unknown". NT version 6.3 matches no
        ' Minor case under 6 and returns the initial empty string, while major version 10 returns
        ' "Unknown".
        Select Case System.Environment.OSVersion.Platform
            Case PlatformID.Win32S
                OSName = "Win 3.1"
            Case PlatformID.Win32Windows
                Select Case System.Environment.OSVersion.Version.Minor
                    Case 0
                        OSName = "Win95"
                    Case 10
                        OSName = "Win98"
                    Case 90
                        OSName = "WinME"
                    Case Else
                        OSName = "Unknown"
                End Select
            Case PlatformID.Win32NT
                Select Case System.Environment.OSVersion.Version.Major
                    Case 3
                        OSName = "NT 3.51"
                    Case 4
                        OSName = "NT 4.0"
                    Case 5
                        Select Case System.Environment.OSVersion.Version.Minor
                            Case 0
                                OSName = "Win2000"
                            Case 1
                                OSName = "WinXP"
                            Case 2
                                OSName = "Win2003"
                        End Select
                    Case 6
                        Select Case System.Environment.OSVersion.Version.Minor
                            Case 0
                                OSName = "Vista/Win2008Server"
                            Case 1
                                OSName = "Win7"
                            Case 2
                                OSName = "Win8?"
                        End Select
                    Case Else
                        OSName = "Unknown"
                End Select
            Case PlatformID.WinCE
                OSName = "Win CE"
            Case Else
                OSName = ""
        End Select

        Return OSName
    End Function
End Module
