' Walks a folder tree for files matching a wildcard pattern and turns each match into a new row of
' a FrmMain grid, either the case list or the background music list. For WMA and MP3 files it
' fills in artist, title and genre from their tags where it can. The search methods collect
' subfolders, then handle this folder's matching files, then recurse. Between steps they check the
' public bExitSearch flag, so a handler that runs during Application.DoEvents can stop the walk.
' The row-filling methods write into the grid's last row, so each must run right after its row is
' added.
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.IO

Module FindFiles
	'This code declared in CALSAVO-SubRoutine.Path.FindFiles.vb 
	Private objMP3 As New id3v1

	''' <summary>
	''' Set True from outside to end a running search: every loop and recursion step checks it and
	''' returns at once. Nothing in this module resets it, so it has to be cleared before a new
	''' search.
	''' </summary>
	Public bExitSearch As Boolean
	''' <summary>
	''' When True, the search skips any file for which FrmMain.SongExistsInCase returns True.
	''' </summary>
	Public bAddNewOnly As Boolean
	Public bAddCases As Boolean
	Public bUseFilenameOnly As Boolean
	Public bNoCasesFound As Boolean

	'1-19-07
	Public Sub FilesSearch2(ByRef DrivePath As String, ByRef Ext As String)
		' Same walk as FilesSearch, but every match goes to the case list and is counted on
		' ImportScanMP3. Because DrivePath is ByRef, a missing trailing backslash is appended to
		' the caller's own variable.
		Dim File As String, Dir As String, LoopCounter As Integer, Folders() As String

		Dim i As Integer = 0
		' Folders always keeps one empty slot past the last folder found: with two subfolders it
		' ends as three entries, indices 0 and 1 filled and UBound 2.
		ReDim Folders(0)
		Folders(0) = ""

		If VB.Right(DrivePath, 1) <> "\" Then DrivePath = DrivePath & "\"


		' VB.Dir keeps a single enumeration that any new call with a path restarts. Subfolders are
		' therefore collected first and searched only after this folder's file loop has finished.
		Dir = VB.Dir(DrivePath, FileAttribute.Directory)

		Do Until Dir = ""
			If bExitSearch Then Return

			If Dir <> "." And Dir <> ".." Then

				' Dir with the Directory attribute also returns plain files, so GetAttr is checked
				' to keep only folders.
				If (GetAttr(DrivePath & Dir) And FileAttribute.Directory) = FileAttribute.Directory Then
					Folders(i) = DrivePath & Dir & "\"

					i = i + 1
					ReDim Preserve Folders(i)

					If bExitSearch Then Return
				End If
			End If

			Dir = VB.Dir()   'get next subdirectory 
		Loop


		'Search for files in this drivepath folder
		File = VB.Dir(DrivePath & Ext, FileAttribute.Normal)

		Do Until File = ""                                  'for each file found
			If bExitSearch Then Return

			'1-19-07
			If Not bAddNewOnly Then
				AddTagDataToCase(DrivePath & File)
				ImportScanMP3.iSongCounter2 += 1
				ImportScanMP3.LblFound.Text = "Found " & ImportScanMP3.iSongCounter2 & " Files."
			Else
				If Not FrmMain.SongExistsInCase(DrivePath & File) Then
					AddTagDataToCase(DrivePath & File)

					ImportScanMP3.iSongCounter2 += 1
					ImportScanMP3.LblFound.Text = "Found " & ImportScanMP3.iSongCounter2 & " Files."
				End If
			End If

			File = VB.Dir()
			' Lets the form repaint the count and process a stop request while the search runs.
			Application.DoEvents()
		Loop


		' Stops one short of UBound to skip the empty spare slot; with no subfolders UBound is 0
		' and the loop does not run.
		For LoopCounter = 0 To UBound(Folders) - 1
			If bExitSearch Then Return
			FilesSearch2(Folders(LoopCounter), Ext)
		Next

	End Sub

	'1-19-07
	Public Sub FilesSearch(ByRef DrivePath As String, ByRef Ext As String)
		' Walks DrivePath and its subfolders for names matching Ext and counts each file on
		' ScanMP3. A file goes to the background music list when FrmMain.ChkBackgroundMusic is
		' checked and to the case list otherwise.
		Dim File As String, Dir As String, LoopCounter As Integer, Folders() As String

		Dim i As Integer = 0
		ReDim Folders(0)
		Folders(0) = ""

		If VB.Right(DrivePath, 1) <> "\" Then DrivePath = DrivePath & "\"


		Dir = VB.Dir(DrivePath, FileAttribute.Directory)

		Do Until Dir = ""
			If bExitSearch Then Return

			If Dir <> "." And Dir <> ".." Then

				If (GetAttr(DrivePath & Dir) And FileAttribute.Directory) = FileAttribute.Directory Then
					Folders(i) = DrivePath & Dir & "\"

					i = i + 1
					ReDim Preserve Folders(i)

					If bExitSearch Then Return
				End If
			End If

			Dir = VB.Dir()   'get next subdirectory 
		Loop


		'Search for files in this drivepath folder
		File = VB.Dir(DrivePath & Ext, FileAttribute.Normal)

		Do Until File = ""                                  'for each file found
			If bExitSearch Then Return

			'1-19-07
			If Not bAddNewOnly Then
				If FrmMain.ChkBackgroundMusic.Checked = False Then
					AddTagDataToCase(DrivePath & File)
				Else
					AddTagDataToBackgroundMusic(DrivePath & File)
				End If
				ScanMP3.iSongCounter += 1
				ScanMP3.LblFound.Text = "Found " & ScanMP3.iSongCounter & " Files."
			Else
				' The duplicate check is made against the case list even when the file is headed
				' for the background music list.
				If Not FrmMain.SongExistsInCase(DrivePath & File) Then
					If Not FrmMain.ChkBackgroundMusic.Checked Then
						AddTagDataToCase(DrivePath & File)
					Else
						AddTagDataToBackgroundMusic(DrivePath & File)
					End If

					ScanMP3.iSongCounter += 1
					ScanMP3.LblFound.Text = "Found " & ScanMP3.iSongCounter & " Files."
				End If
			End If

			File = VB.Dir()
			Application.DoEvents()
		Loop


		For LoopCounter = 0 To UBound(Folders) - 1
			If bExitSearch Then Return
			FilesSearch(Folders(LoopCounter), Ext)
		Next

	End Sub

	''' <summary>
	''' Adds one case-list row with the full path in column 4, GetFileName of it in column 6 and
	''' status New. It then sets column 2 to GetFileName of the path as well; an empty path adds
	''' nothing.
	''' </summary>
	Public Sub AddTagDataToCase(ByRef TrackName As String)
		Dim strArtist As String
		Dim strSongTitle As String
		Dim strTag10 As String

		strSongTitle = TrackName
		If TrackName = "" Then Exit Sub
		strSongTitle = TrackName

		strArtist = ""
		strTag10 = ""
		FrmMain.CaseList.Rows.Add(Trim(""), Strip(strArtist), Strip(strTag10), Trim(""), Trim(strSongTitle), "", GetFileName(strSongTitle), "", "", "New")

		strSongTitle = Mid(TrackName, 1, Len(TrackName) - 4)
		strArtist = GetFileName(TrackName)

		' Writes into the last row, which must be the one added above.
		FrmMain.CaseList(2, FrmMain.CaseList.RowCount - 1).Value = strArtist
	End Sub

	''' <summary>
	''' Adds a background-music row with empty artist and title, then fills artist, title and genre
	''' from the tag for .wma or .mp3 files. Files with other extensions get the initial strGenre
	''' value in the genre column.
	''' </summary>
	Public Sub AddTagDataToBackgroundMusic(ByRef TrackName As String)
		Dim strArtist As String
		Dim strSongTitle As String
		Dim strTrackName As String = TrackName, strGenre As String = CStr(22)

		strSongTitle = ""

		If TrackName = "" Then Exit Sub

		strArtist = ""

		Dim strExt As String

		FrmMain.BackgroundMusicList.Rows.Add(FrmMain.imgCheck.Images(2), Strip(strArtist), Strip(strSongTitle), Trim(""), Trim(strTrackName), "0")

		strExt = TrackName.ToLower()
		' Takes the text after the last dot, so "C:\Music\Song.MP3" gives "mp3". A name with no
		' dot gives index -1 + 1 = 0, the whole path, which matches neither branch.
		strExt = strExt.Substring(strExt.LastIndexOf("."c) + 1)
		If strExt = "wma" Then
			Dim wmaID3 As WMAID3Tag = Nothing

			Try
				wmaID3 = New WMAID3Tag(TrackName)
			Catch e As Exception
				' A WMA file whose tag cannot be read leaves the row exactly as first added.
				Return
			End Try

			strArtist = wmaID3.artist
			strSongTitle = wmaID3.title
			strGenre = wmaID3.genre
		ElseIf strExt = "mp3" Then
			ExtractTag.GetTag(TrackName, True)
			strArtist = ExtractTag.ID3Tag.Artist
			strArtist = strArtist.Replace("??", "")
			strSongTitle = ExtractTag.ID3Tag.Title
			strSongTitle = strSongTitle.Replace("??", "")
			strGenre = ExtractTag.ID3Tag.Genre
			strGenre = strGenre.Replace("??", "")
			' A genre of "255" is shown as empty.
			If strGenre = "255" Then strGenre = ""
		End If

		' These writes target the last row, which is the one this method added above.
		FrmMain.BackgroundMusicList(1, FrmMain.BackgroundMusicList.RowCount - 1).Value = Strip(RemoveJunk(strArtist))
		FrmMain.BackgroundMusicList(2, FrmMain.BackgroundMusicList.RowCount - 1).Value = Strip(RemoveJunk(strSongTitle))
		'2013-10-17 Edit Background Genre
		FrmMain.BackgroundMusicList(3, FrmMain.BackgroundMusicList.RowCount - 1).Value = strGenre
	End Sub

	''' <summary>
	''' Fills artist, title and genre in the background list's last row from the file's ID3v2 tag,
	''' falling back to ID3v1 when both artist and title come back empty. It adds no row itself, so
	''' the caller must add one first. Any exception is ignored, keeping whatever was already
	''' written.
	''' </summary>
	Public Sub AddTagDataToBackgroundMusicV2(ByRef TrackName As String)
		Dim strArtist As String = ""
		Dim strSongTitle As String = ""
		Dim strGenre As String = ""

		strArtist = ""

		Try
			' The tag is read three times, once for each field.
			strArtist = ID3v2.mfcReadID3v2Tag.ReadID3v2Tag(TrackName).Artist
			strSongTitle = ID3v2.mfcReadID3v2Tag.ReadID3v2Tag(TrackName).Track
			strGenre = ID3v2.mfcReadID3v2Tag.ReadID3v2Tag(TrackName).Genre
			If strArtist = "" And strSongTitle = "" Then
				'If ID3 v2 is not found, give ID3 v1 a try before giving up
				If objMP3.blnRead(TrackName) = True Then
					strArtist = objMP3.strTag1Artist
					strSongTitle = objMP3.strTag1Title
					strGenre = objMP3.strTag1Genre
				End If
			End If
			FrmMain.BackgroundMusicList(1, FrmMain.BackgroundMusicList.RowCount - 1).Value = RemoveJunk(strArtist)
			FrmMain.BackgroundMusicList(2, FrmMain.BackgroundMusicList.RowCount - 1).Value = RemoveJunk(strSongTitle)
			'2013-10-17 Edit Background Genre
			FrmMain.BackgroundMusicList(3, FrmMain.BackgroundMusicList.RowCount - 1).Value = strGenre
		Catch ex As Exception
		End Try

		' If artist and title are still both empty, the title column gets GetFileName of the path
		' with its last four characters cut. For example, "C:\a\song.mp3" becomes
		' GetFileName("C:\a\song").
		If strArtist = "" And strSongTitle = "" Then
			FrmMain.BackgroundMusicList(2, FrmMain.BackgroundMusicList.RowCount - 1).Value = GetFileName(Mid(TrackName, 1, Len(TrackName) - 4))
		End If
	End Sub

	''' <summary>
	''' Drops two characters only when "??" starts the text: "??Abba" gives "Abba", while "Ab??ba"
	''' comes back unchanged.
	''' </summary>
	Function RemoveJunk(ByRef TxtString As String) As String
		If InStr(TxtString, "??", CompareMethod.Text) = 1 Then
			'Remove ??? from artist name (if any)
			RemoveJunk = VB.Right(TxtString, Len(TxtString) - 2)
		Else
			'Artist name has no invalid character
			RemoveJunk = TxtString
		End If
	End Function

	''' <summary>
	''' Returns File.Exists for the name; the handler below turns trappable errors into message
	''' boxes.
	''' </summary>
	Public Function FileExists(ByRef FileName As Object) As Boolean
		On Error GoTo ErrorHandler
		'First see if it exists at all
		FileExists = System.IO.File.Exists(FileName)

		'Does not handle wildcard filenames  ("lamp.*")

ExitPoint:
		Exit Function

ErrorHandler:
		' Create friendly error messages for trappable errors.
		Dim sMessage As String
		' Resume retries the failing statement. Resume Next continues after it, reaching Exit
		' Function with the result left False.
		Select Case Err.Number
			Case 71 : ' Disk not ready error.
				sMessage = "Put a floppy disk in the drive "
				sMessage &= "and close the door."
				If MsgBox(sMessage, Basicfunctions.CDouble(vbExclamation & vbOKCancel), vbNullString) = vbOK Then
					Resume  ' Tries to open file on floppy again.
				Else
					Resume Next ' Cancel button returns program control.
				End If
			Case 68 : ' Device unavailable.
				sMessage = "This drive or path does not exist: "
				sMessage = sMessage & FileName
				MsgBox(sMessage, vbExclamation, vbNullString)
				Resume Next
			Case Else : ' Unexpected error.
				sMessage = "Unexpected error #" & Str(Err.Number)
				sMessage = sMessage & " occurred: " & Err.Description
				MsgBox(sMessage, vbCritical, vbNullString)
				Stop    'pause the code
				Resume

		End Select
	End Function

	''' <summary>
	''' Keeps everything up to and including the last backslash, so "C:\a\b.mp3" gives "C:\a\". A
	''' path without a backslash yields "" because the index becomes 0, and a Nothing path is caught
	''' and also yields "".
	''' </summary>
	Function GetDirFromPath(ByVal path As String) As String
		Try
			GetDirFromPath = path.Substring(0, path.LastIndexOf("\") + 1)
		Catch ex As Exception
			GetDirFromPath = ""
		End Try
	End Function

	''' <summary>
	''' Copies sourceDir's files into destDir, creating folders as needed. With fRecursive it first
	''' copies each subfolder the same way.
	''' </summary>
	Public Sub RecursiveDirectoryCopy(ByVal sourceDir As String, ByVal destDir As String, _
		ByVal fRecursive As Boolean, ByVal overWrite As Boolean)
		'Example
		'RecursiveDirectoryCopy("c:\temp\", "c:\windows\", True, True)
		Dim dirInfoDest As DirectoryInfo
		Dim dirInfoSource As DirectoryInfo
		Dim directories() As String
		Dim files() As String
		Dim fileInfoDest As FileInfo
		Dim dir As String
		Dim fileInfoSource As FileInfo
		Dim file As String

		'Add trailing separators to the supplied paths if they don't exist.
		If Not sourceDir.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
			sourceDir = sourceDir & System.IO.Path.DirectorySeparatorChar
		End If

		' The trailing separators matter below: destDir & Name builds child paths, and Replace
		' maps a source file path onto the destination.
		If Not destDir.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
			destDir = destDir & System.IO.Path.DirectorySeparatorChar
		End If

		'Recursively copy the directories.
		dirInfoDest = New DirectoryInfo(destDir)

		'Check that the destination directory exists.
		If Not dirInfoDest.Exists Then
			dirInfoDest.Create()
		End If
		dirInfoDest = Nothing

		If fRecursive = True Then
			directories = Directory.GetDirectories(sourceDir)

			For Each dir In directories
				dirInfoSource = New DirectoryInfo(dir)
				dirInfoDest = New DirectoryInfo(destDir & dirInfoSource.Name)

				If Not dirInfoDest.Exists Then
					dirInfoDest.Create()
				End If

				'Recurse into each directory.
				RecursiveDirectoryCopy(dirInfoSource.FullName, dirInfoDest.FullName, fRecursive, overWrite)

				dirInfoSource = Nothing
				dirInfoDest = Nothing
			Next
		End If

		'Copy the files in the folder.
		files = Directory.GetFiles(sourceDir)

		For Each file In files
			fileInfoSource = New FileInfo(file)
			' Replace swaps the source folder prefix for the destination one. With the example
			' above, "c:\temp\a.txt" maps to "c:\windows\a.txt".
			fileInfoDest = New FileInfo(Replace(file, sourceDir, destDir))

			' An existing destination file is replaced only when its length differs and overWrite
			' is True; equal-length files are left alone.
			If Not fileInfoDest.Exists Then
				'File doesn't exist - copy it.
				fileInfoSource.CopyTo(fileInfoDest.FullName, overWrite)
			ElseIf fileInfoSource.Length <> fileInfoDest.Length Then
				If overWrite <> False Then
					'File exists, but overwrite is set.
					fileInfoSource.CopyTo(fileInfoDest.FullName, overWrite)
				End If
			End If
			fileInfoSource = Nothing
			fileInfoDest = Nothing
		Next
	End Sub

	''' <summary>
	''' Deletes the folder and everything in it, returning False instead of raising on any failure,
	''' including a missing folder.
	''' </summary>
	Function DeleteDirectory(ByVal FullPath As String) As Boolean
		'param FullPath:  Example:  "C:\temp\123"
		Dim DI As DirectoryInfo

		DI = New DirectoryInfo(FullPath)
		Try
			DI.Delete(True)
			Return True
		Catch ex As Exception
			Return False
		End Try
	End Function
End Module
