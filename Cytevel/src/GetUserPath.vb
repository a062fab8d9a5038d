' Reports where the program and its per-user data live and which Windows version it runs on. The
' local application data folder comes from the shell's SHGetFolderPath API, called with the create
' flag so the folder is made if absent. The program folder and the OS name come from the .NET
' runtime.
Option Strict On
Option Explicit On
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports System.Environment
Imports System

Module GetUserPath
	'This code declared in CALSAVO-SubRoutines.Path.GetUserPath.vb

	Private Declare Function SHGetFolderPath _
	Lib "shfolder" _
	Alias "SHGetFolderPathA" (ByVal hwndOwner As Integer, _
	   ByVal nFolder As Integer, _
	   ByVal hToken As Integer, _
	   ByVal dwFlags As Integer, _
	   ByVal pszPath As String) As Integer

	Private Const S_OK As Integer = 0
	Private Const S_FALSE As Integer = 1
	Private Const E_INVALIDARG As Integer = -2147024809

	''' <summary>
	''' Local (non-roaming) application data folder ID, OR-ed with CSIDL_FLAG_CREATE in the call
	''' below.
	''' </summary>
	Private Const CSIDL_LOCAL_APPDATA As Integer = &H1C
	Private Const CSIDL_FLAG_CREATE As Integer = &H8000

	Private Const SHGFP_TYPE_CURRENT As Short = 0
	Private Const SHGFP_TYPE_DEFAULT As Short = 1

	Private Const MAX_PATH As Short = 260

	Public UserPath As String

	''' <summary>
	''' Returns the folder the current application domain was loaded from.
	''' </summary>
	Public Function Get_App_Path() As String
		'2010-12-21 Added
		Get_App_Path = System.AppDomain.CurrentDomain.BaseDirectory
	End Function

	''' <summary>
	''' The API writes a null-terminated path into a MAX_PATH buffer of null characters. On S_OK the
	''' text before the first null is returned; otherwise the result is an empty string, with a
	''' message box for S_FALSE and E_INVALIDARG.
	''' </summary>
	Public Function GetUserDataPath() As String
		Dim lpszPath As String
		Dim iReturn As Integer
		lpszPath = StrDup(MAX_PATH, Chr(0))

		iReturn = SHGetFolderPath(0, CSIDL_LOCAL_APPDATA Or CSIDL_FLAG_CREATE, _
		0, SHGFP_TYPE_CURRENT, lpszPath)

		Select Case iReturn
			Case S_OK
				' Trim the string.
				lpszPath = VB.Left(lpszPath, InStr(1, lpszPath, vbNullChar) - 1)
				GetUserDataPath = lpszPath
			Case S_FALSE
				MsgBox("The folder does not exist")
				GetUserDataPath = ""
			Case E_INVALIDARG
				MsgBox("An invalid folder ID was specified")
				GetUserDataPath = ""
			Case Else
				GetUserDataPath = ""
		End Select
	End Function

	''' <summary>
	''' Maps the platform and version numbers to a short label; for example, Win32NT with Major 6
	''' and Minor 1 gives "Win7". Unlisted version numbers get an "Unknown" label, and an unlisted
	''' platform gives an empty string.
	''' </summary>
	Function GetOSVersion() As String
		'	PlatformID
		'		Win32S  Win32 running on Windows 3.1
		'		Win32Windows  Win32 running on Win16
		'		Win32NT  A 32-bit Windows system
		'Version
		'		Win95 
		'		Win98
		'		WinME
		'		Win NT 3.51
		'		Win NT 4.0
		'		Win 2000
		'		Win XP
		'		Win Server 2003 System
		'		Vista

		Select Case (System.Environment.OSVersion.Platform)
			Case PlatformID.Win32S
				Return "Win 3.1"
			Case PlatformID.Win32NT
				Select Case (System.Environment.OSVersion.Version.Major)
					Case 3
						Return "NT 3.51"
					Case 4
						Return "NT 4.0"
					Case 5
						Select Case (System.Environment.OSVersion.Version.Minor)
							Case 0
								Return "Win2000"
							Case 1
								Return "WinXP"
							Case 2
								' Can't differentiate between Win2003 and Win2003 R2 this way 
								Return "WinXP(64-Bit)/Win2003Server"
							Case Else
								Return "Unknown Win2000/WinXP"
						End Select
					Case 6
						Select Case (System.Environment.OSVersion.Version.Minor)
							Case 0
								Return "Vista/Win2008Server"
							Case 1
								Return "Win7"
							Case 2
								Return "Win8"
							Case 3
								Return "Win8.1"
							Case Else
								Return "Unknown Vista/Win7/Win8"
						End Select
					Case 10
						Select Case (System.Environment.OSVersion.Version.Minor)
							Case 0
								Return "Win10"
							Case Else
								Return "Unknown Win 10"
						End Select
					Case Else
						Return "Unknown NT"
				End Select

			' This branch looks only at the minor version: 0, 10 and 90 give Win95, Win98 and
			' WinME.
			Case PlatformID.Win32Windows
				Select Case System.Environment.OSVersion.Version.Minor
					Case 0
						Return "Win95"
					Case 10
						Return "Win98"
					Case 90
						Return "WinME"
					Case Else
						Return "Unknown Win32Windows"
				End Select
			Case PlatformID.WinCE
				Return "Win CE"
			Case Else
				Return ""
		End Select
	End Function
End Module
