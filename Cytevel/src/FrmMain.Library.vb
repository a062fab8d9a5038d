Imports System.IO
Imports System.ComponentModel

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations (song library)"

    ''' <summary>
    ''' The kinds of track a folder scan adds to the case, as the add-track dialog offers them.
    ''' </summary>
    Private Shared ReadOnly TrackPatterns() As String = {"*.mp3", "*.zip", "*.cbk", "*.wav", "*.avi", "*.mpg", "*.mpeg", "*.wmv", "*.asx", "*.asf", "*.vob", "*.mp4"}

    ''' <summary>
    ''' Declared WithEvents, so assigning a new instance to this field moves the Process and Done
    ''' handlers below onto that instance; each click of the master TSV menu replaces it.
    ''' </summary>
    Private WithEvents oMakeMasterTSV As MasterSongbookTSV.MakeSongbookTSV

#End Region

#Region "Cases: folder, tree, load and save"

    ''' <summary>
    ''' The folder the .krc cases live in: Config.LibPath. An empty LibPath takes the Library
    ''' folder the search database reads, so every reader of LibPath sees the same folder.
    ''' </summary>
    Public Function LibraryFolder() As String
        ' An empty LibPath is filled in and written back to Config, so later callers and any saved
        ' settings see the default folder rather than an empty string.
        If Config.LibPath = "" Then Config.LibPath = GetUserPath.GetUserDataPath() & "\Cytevel\Library"
        Return Config.LibPath
    End Function

    Private Function CaseFile(ByVal Name As String) As String
        ' The case name passes through EncodeReservedCharacters before becoming a file name, and
        ' LoadCasesTree reverses this with DecodeReserveCharacters. A tree node's text is
        ' therefore the readable name, and CaseFile rebuilds the path from it. For the case Pop,
        ' the result is LibPath\Pop.krc.
        Return LibraryFolder() & "\" & EncodeReservedCharacters(Name) & ".krc"
    End Function

    ''' <summary>
    ''' Fills LibraryTreeView with one node per case in the library folder: the case name as text,
    ''' the file as the node's Name. The start-up calls it first, so the folder is made there.
    ''' </summary>
    Public Sub LoadCasesTree()
        ' BeginUpdate and EndUpdate bracket the rebuild so the tree repaints once, not once per
        ' node.
        LibraryTreeView.BeginUpdate()
        LibraryTreeView.Nodes.Clear()
        ' The folder is created before Directory.GetFiles runs, because GetFiles throws on a
        ' folder that does not exist.
        vbMakeFolder(LibraryFolder())
        For Each FileName As String In Directory.GetFiles(LibraryFolder(), "*.krc")
            ' Nodes.Add(key, text) stores the full .krc path as the node's Name and the decoded
            ' case name as its Text. MouseHover shows the Name; MouseDown passes the Text to
            ' LoadCase.
            LibraryTreeView.Nodes.Add(FileName, DecodeReserveCharacters(IO.Path.GetFileNameWithoutExtension(FileName)))
        Next
        LibraryTreeView.Sort()
        LibraryTreeView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Opens a case into CaseList. bgwLoadCase reads the file; a load already running is asked to
    ''' stop instead, and the case is opened by the next click.
    ''' </summary>
    Public Sub LoadCase(ByVal Name As String)
        ' With a load still running, this call only raises both cancel signals: the worker's own
        ' flag and CancelCaseLoad, which DoWork checks before every record. The requested case is
        ' not remembered.
        If bgwLoadCase.IsBusy Then
            CancelCaseLoad = True
            bgwLoadCase.CancelAsync()
            Exit Sub
        End If
        CaseName = Name
        LastCase = Name
        Config.LastCase = Name
        lblCasesTreePath.Text = Name
        ' The cancel flag is cleared before the new worker starts, otherwise a cancel left over
        ' from an earlier load would stop this one at its first record.
        CancelCaseLoad = False
        LoadingCase = True
        ' Rows are cleared here on the UI thread, so the batches from ProgressChanged append to an
        ' empty grid.
        CaseList.Rows.Clear()
        If Config.HideCaseWhenLoading Then CaseList.Visible = False
        ' Layout is suspended until RunWorkerCompleted calls ResumeLayout, and that handler also
        ' makes the list visible again, so a hidden list comes back even when the load fails or is
        ' cancelled.
        CaseList.SuspendLayout()
        bgwLoadCase.RunWorkerAsync(CaseFile(Name))
    End Sub

    ''' <summary>
    ''' Writes CaseList to the open case's .krc, eight strings a row in the order CaseScanner reads
    ''' them, under Name when one is given, else asking for a name when no case is open. With
    ''' UpdateSearch, edited rows are queued for the search database and the case is read into it
    ''' again, so added and removed tracks are found.
    ''' </summary>
    Public Sub SaveCase(Optional ByVal Name As String = "", Optional ByVal UpdateSearch As Boolean = True)
        ' A given name renames the open case, so Save As writes a new file and the old .krc stays
        ' on disk.
        If Name <> "" Then CaseName = Name
        ' Only reached with no case open; a cancelled or blank prompt leaves CaseName empty and
        ' the next line stops without writing anything.
        If CaseName = "" Then CaseName = Trim(InputBox("Name of the new case:", "Save Case"))
        If CaseName = "" Then Exit Sub
        bCaseSaveing = True
        vbMakeFolder(LibraryFolder())
        ' FileMode.Create truncates an existing file, so the case is always rewritten whole from
        ' the grid.
        Using Writer As New BinaryWriter(New FileStream(CaseFile(CaseName), FileMode.Create, FileAccess.Write))
            For Each Row As DataGridViewRow In CaseList.Rows
                ' Column 0 is renumbered to each row's current position before writing, so the
                ' stored index follows the grid order. Rows sorted or deleted in the grid get
                ' consecutive numbers from 0.
                Row.Cells(0).Value = Row.Index.ToString
                ' These are the eight columns that bgwLoadCase_DoWork reads back in the same
                ' order. Column 6 is left out because the loader derives it from the file path,
                ' and column 9 is left out because it holds edit marks that are never stored.
                For Each Col As Integer In New Integer() {0, 1, 2, 3, 4, 5, 7, 8}
                    ' Appending an empty string turns a Nothing cell into an empty string, because
                    ' BinaryWriter.Write(String) throws on a null string.
                    Writer.Write(CStr(Row.Cells(Col).Value & ""))
                Next
            Next
        End Using
        Dim DB As _SearchDB.SearchDB = SearchDatabase()
        For Each Row As DataGridViewRow In CaseList.Rows
            If UpdateSearch And CStr(Row.Cells(9).Value) = "Edited" Then
                ' Each queued entry is tab-separated in this order: case, artist, title, genre,
                ' disc ID, file path, media type, then the word Edited.
                DB.AddTrackToUpdate = CaseName & vbTab & Row.Cells(1).Value & vbTab & Row.Cells(2).Value & vbTab & Row.Cells(3).Value & vbTab & _
                                      Row.Cells(8).Value & vbTab & Row.Cells(4).Value & vbTab & Row.Cells(7).Value & vbTab & "Edited"
            End If
            ' The edit mark is cleared on every row, whether or not it was queued, so a save with
            ' UpdateSearch False also drops the marks.
            Row.Cells(9).Value = ""
        Next
        If UpdateSearch Then
            DB.CaseName = CaseName
            ' The case re-read for the search database runs on a background thread, so it neither
            ' blocks the form nor keeps the process alive when the form closes.
            Dim Worker As New Threading.Thread(AddressOf DB.Do_UpdateCase)
            Worker.IsBackground = True
            Worker.Start()
        End If
        LastCase = CaseName
        Config.LastCase = CaseName
        lblCasesTreePath.Text = CaseName
        bCaseSaveing = False
        ' The tree is rebuilt after every save so that a newly named case appears in it.
        LoadCasesTree()
    End Sub

    Private Sub SaveCaseAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveCaseAsToolStripMenuItem.Click
        ' The prompt starts with the current case name; confirming it unchanged simply saves again
        ' under that name.
        Dim Name As String = Trim(InputBox("Save the case as:", "Save Case As", CaseName))
        If Name <> "" Then SaveCase(Name)
    End Sub

    ''' <summary>
    ''' Empties the list and closes the case, so the next tracks added start a new case.
    ''' </summary>
    Private Sub ClearCaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearCaseToolStripMenuItem.Click
        ' Only the grid and the name are cleared; the case's .krc file on disk is left as it is.
        CaseList.Rows.Clear()
        CaseName = ""
        lblCasesTreePath.Text = "Cases"
    End Sub

    ''' <summary>
    ''' Reads the case file named in the argument, handing rows to ProgressChanged 250 at a time in
    ''' CaseList's column order.
    ''' </summary>
    Private Sub bgwLoadCase_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgwLoadCase.DoWork
        ' The worker never touches CaseList. Rows are built as plain arrays here and added to the
        ' grid only in ProgressChanged.
        Dim Worker As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim Rec As Record1
        Dim Rows As New List(Of Object())
        ' ModData.CaseLoading is true only while the file is being read; the Finally block resets
        ' it even when a read throws.
        ModData.CaseLoading = True
        Try
            Using Stream As New FileStream(CStr(e.Argument), FileMode.Open, FileAccess.Read), Reader As New BinaryReader(Stream)
                ' The end of the file is found by comparing the stream position with its length,
                ' because BinaryReader gives no record count. A file cut off mid-record makes
                ' ReadString throw, and that error reaches RunWorkerCompleted as e.Error.
                Do While Stream.Position < Stream.Length
                    ' Either signal stops the read between records. The rows read so far are still
                    ' delivered by the ReportProgress call after the loop.
                    If Worker.CancellationPending Or CancelCaseLoad Then
                        e.Cancel = True
                        Exit Do
                    End If
                    Rec.Ind = Reader.ReadString
                    Rec.Artist = Reader.ReadString
                    Rec.Track = Reader.ReadString
                    Rec.Genre = Reader.ReadString
                    Rec.FileName = Reader.ReadString
                    Rec.SaveTime = Reader.ReadString
                    Rec.MediaType = Reader.ReadString
                    Rec.DiscID = Reader.ReadString
                    ' Column 6 is derived from the stored path with GetFileName, and column 9
                    ' starts empty because edit marks are not stored in the file.
                    Rows.Add(New Object() {Rec.Ind, Rec.Artist, Rec.Track, Rec.Genre, Rec.FileName, Rec.SaveTime, GetFileName(Rec.FileName), Rec.MediaType, Rec.DiscID, ""})
                    ' Rows are handed over in batches of 250 to keep down the number of calls
                    ' across to the UI thread; a new list is started so the handler never sees a
                    ' list that is still being filled.
                    If Rows.Count = 250 Then
                        ' The percentage is worked out from the bytes read: at position 5,000 of
                        ' 20,000 bytes it is 5000*100/20000 = 25.
                        Worker.ReportProgress(CInt(Stream.Position * 100 / Stream.Length), Rows)
                        Rows = New List(Of Object())
                    End If
                Loop
                ' This sends the last partial batch, which may be empty, and sets the bar to 100.
                Worker.ReportProgress(100, Rows)
            End Using
        Finally
            ModData.CaseLoading = False
        End Try
    End Sub

    Private Sub bgwLoadCase_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgwLoadCase.ProgressChanged
        ' BackgroundWorker raises ProgressChanged on the thread that started it, so adding rows
        ' here is done on the UI thread.
        For Each Row As Object() In CType(e.UserState, List(Of Object()))
            CaseList.Rows.Add(Row)
        Next
        LoadingBarPercent = e.ProgressPercentage
        LoadingBarText = "Loading " & CaseName
        pbxLoadingBar.Invalidate()
    End Sub

    Private Sub bgwLoadCase_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgwLoadCase.RunWorkerCompleted
        CaseList.ResumeLayout()
        CaseList.Visible = True
        LoadingCase = False
        LoadingBarPercent = 0
        LoadingBarText = ""
        pbxLoadingBar.Invalidate()
        ' A cancelled load has no error, so it goes to the Else branch and reports the count of
        ' rows loaded so far.
        If e.Error IsNot Nothing Then
            lblStatus.Text = "Invalid or Missing library File, " & CaseName
            LogFile(">Error loading case " & CaseName & ": " & e.Error.Message)
        Else
            lblStatus.Text = CaseName & ": " & CaseList.RowCount & " tracks"
        End If
    End Sub

    Private Sub pbxLoadingBar_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pbxLoadingBar.Paint
        ' The filled width is proportional, and Math.Min caps it at the full bar: at 25 percent of
        ' a 200-pixel bar the rectangle is 200*25/100 = 50 pixels wide.
        If LoadingBarPercent > 0 Then e.Graphics.FillRectangle(Brushes.DarkOrange, 0, 0, CInt(pbxLoadingBar.Width * Math.Min(LoadingBarPercent, 100) / 100), pbxLoadingBar.Height)
        If LoadingBarText <> "" Then e.Graphics.DrawString(LoadingBarText, pbxLoadingBar.Font, Brushes.White, 2, 0)
    End Sub

#End Region

#Region "Library tree"

    ''' <summary>
    ''' A left click opens the case under the pointer; a right click selects it for the cases menu.
    ''' </summary>
    Private Sub LibraryTreeView_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LibraryTreeView.MouseDown
        Dim Node As TreeNode = LibraryTreeView.GetNodeAt(e.Location)
        If Node Is Nothing Then Exit Sub
        LibraryTreeView.SelectedNode = Node
        ' Text is the decoded case name; LoadCase turns it back into the file path through
        ' CaseFile.
        If e.Button = MouseButtons.Left Then LoadCase(Node.Text)
    End Sub

    Private Sub LibraryTreeView_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles LibraryTreeView.MouseEnter
        ' Pointing at the tree makes the cases list the active list and gives the tree focus, so
        ' keyboard input goes to it without a click.
        ActiveList = CasesList_Active
        LibraryTreeView.Focus()
    End Sub

    Private Sub LibraryTreeView_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles LibraryTreeView.MouseHover
        ' MouseHover carries no location, so the cursor's screen position is converted to tree
        ' coordinates to find the node.
        Dim Node As TreeNode = LibraryTreeView.GetNodeAt(LibraryTreeView.PointToClient(Cursor.Position))
        ' Name holds the full .krc path, as set in LoadCasesTree.
        If Node IsNot Nothing Then lblStatus.Text = Node.Name
    End Sub

    Private Sub LibraryTreeView_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles LibraryTreeView.MouseLeave
        lblStatus.Text = ""
    End Sub

#End Region

#Region "Adding tracks"

    Private Sub btnAddCase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddCase.Click
        ' The add menu opens just under the button, at its lower left corner.
        cmsAddTracks.Show(btnAddCase, 0, btnAddCase.Height)
    End Sub

    Private Sub btnAddCase_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnAddCase.MouseDown
        ' The button's image follows the mouse: red while pressed, blue on hover or release, gray
        ' once the pointer leaves.
        btnAddCase.BackgroundImage = ButtonImageListWide.Images(ButtonRed)
    End Sub

    Private Sub btnAddCase_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddCase.MouseHover, btnAddCase.MouseUp
        btnAddCase.BackgroundImage = ButtonImageListWide.Images(ButtonBlue)
    End Sub

    Private Sub btnAddCase_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddCase.MouseLeave
        btnAddCase.BackgroundImage = ButtonImageListWide.Images(ButtonGray)
    End Sub

    Private Sub ScanFolderMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ScanFolderMenuItem.Click
        If FolderBrowserDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ScanFolderIntoCase(FolderBrowserDialog1.SelectedPath)
        ' The case is saved after the scan so the added tracks reach the .krc file and the search
        ' database.
        SaveCase()
    End Sub

    ''' <summary>
    ''' Adds the tracks of a folder and its subfolders that the case does not hold yet, showing the
    ''' count in ScanMP3, whose Cancel stops the scan.
    ''' </summary>
    Public Sub ScanFolderIntoCase(ByVal Folder As String)
        ScanMP3.Show(Me)
        ' bAddNewOnly limits the scan to files the case does not already hold.
        FindFiles.bAddNewOnly = True
        ' Each pattern is a separate FilesSearch call over the same folder, and bExitSearch is
        ' checked between patterns so a Cancel skips the remaining ones.
        For Each Pattern As String In TrackPatterns
            If FindFiles.bExitSearch Then Exit For
            FindFiles.FilesSearch(Folder, Pattern)
        Next
        ScanMP3.Close()
    End Sub

    Private Sub ScanSingleTrackMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ScanSingleTrackMenuItem.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Supported Formats (*.mp3;*.Zip;*.Wav;*.avi;*.mpg;*.mpeg;*.wmv;*.asx;*.asf;*.vob;*.mp4)|*.mp3;*.Zip;*.Wav;*.avi;*.mpg;*.mpeg;*.wmv;*.asx;*.asf;*.vob;*.mp4|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        AddTagDataToCase(OpenFileDialog1.FileName)
        SaveCase()
    End Sub

    Private Sub ImportM3UMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportM3UMenuItem.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "M3U Playlist (*.m3u)|*.m3u|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ImportM3U(OpenFileDialog1.FileName)
        SaveCase()
    End Sub

    ''' <summary>
    ''' Adds each track an M3U list names (one path a line, "#" lines are comments, relative paths
    ''' are taken from the list's folder) that exists and is not in the case yet.
    ''' </summary>
    Public Sub ImportM3U(ByVal ListFile As String)
        ImportScanMP3.Show(Me)
        For Each Line As String In File.ReadAllLines(ListFile)
            Dim Track As String = Line.Trim
            If Track = "" Or Track.StartsWith("#") Then Continue For
            ' Relative entries are resolved against the list's own folder: the line Pop\a.mp3 in
            ' C:\Music\list.m3u becomes C:\Music\Pop\a.mp3.
            If Not IO.Path.IsPathRooted(Track) Then Track = IO.Path.Combine(IO.Path.GetDirectoryName(ListFile), Track)
            ' Tracks that are missing on disk or already in the case are skipped silently and not
            ' counted.
            If File_Exists(Track) And Not SongExistsInCase(Track) Then
                AddTagDataToCase(Track)
                ImportScanMP3.iSongCounter2 += 1
                ImportScanMP3.LblFound.Text = "Found " & ImportScanMP3.iSongCounter2 & " Files."
            End If
        Next
        ImportScanMP3.Close()
    End Sub

    Private Sub AddTrackManuallyMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddTrackManuallyMenuItem.Click
        ' The case is saved only when the dialog returns OK and background music is not checked.
        If FrmAddTyped.ShowDialog(Me) = DialogResult.OK And Not ChkBackgroundMusic.Checked Then SaveCase()
    End Sub

    ''' <summary>
    ''' Queues a song on the singer's own disc for the selected singer, as the singer database's
    ''' menu of the same name does.
    ''' </summary>
    Private Sub mnuAddUserCDG_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddUserCDG.Click
        If SingerList.CurrentRow Is Nothing Then Exit Sub
        ' The singer is taken from column 0 of the current row of the singer list.
        Dim Singer As String = CStr(SingerList.Item(0, SingerList.CurrentRow.Index).Value)
        OpenRotation()
        frmSingerEdit.Result = "Artist - Title"
        frmSingerEdit.Text = "Add Song"
        frmSingerEdit.Width = 380
        frmSingerEdit.TxtSinger.MaxLength = 125
        ' The next rotation index is fetched before the dialog opens and used only if a song is
        ' entered.
        Dim Index As String = oRotation.GetNextIndexNumber().ToString()
        ' Result starts out as the sample text Artist - Title and is read back after the dialog,
        ' so a cleared field adds nothing.
        If frmSingerEdit.ShowDialog(Me) = DialogResult.OK AndAlso frmSingerEdit.Result <> "" Then
            oRotation.AddRecord(Singer, frmSingerEdit.Result, "User's CDG", "0.00", "External CD+G", "Ext", "", Index, "0", "", "Never", "True")
            Rotation.Rotation_UpdateSinger = Singer
            DoUpdateRotationList = True
            DoUpdateSingers = True
        End If
    End Sub

#End Region

#Region "Case tools"

    ''' <summary>
    ''' Selects and reddens the rows whose file (column 4) is missing; returns how many.
    ''' </summary>
    Public Function FindMissingSongs() As Integer
        Dim Count As Integer = 0
        ' The earlier selection is cleared first, so afterwards only missing tracks are selected.
        CaseList.ClearSelection()
        For Each Row As DataGridViewRow In CaseList.Rows
            ' A row with no path has Nothing in column 4; CStr turns that into an empty string
            ' before the check.
            If Not File_Exists(CStr(Row.Cells(4).Value)) Then
                Row.DefaultCellStyle.ForeColor = Color.Red
                Row.Selected = True
                Count += 1
            End If
        Next
        ' bMissingFilesInCase follows the result of the last check: true if any file was missing.
        bMissingFilesInCase = Count > 0
        Return Count
    End Function

    ''' <summary>
    ''' Takes the rows whose file is missing out of the case; returns how many.
    ''' </summary>
    Public Function RemoveMissingSongs() As Integer
        Dim Count As Integer = 0
        ' The loop runs from the last row to the first, so removing a row does not shift the rows
        ' that have not been checked yet.
        For Index As Integer = CaseList.RowCount - 1 To 0 Step -1
            If Not File_Exists(CStr(CaseList.Item(4, Index).Value)) Then
                CaseList.Rows.RemoveAt(Index)
                Count += 1
            End If
        Next
        bMissingFilesInCase = False
        Return Count
    End Function

    Private Sub FindMissingSongsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindMissingSongsToolStripMenuItem.Click, mnuCheckNow.Click
        MsgBox(FindMissingSongs() & " missing songs found in " & CaseName, MsgBoxStyle.Information, "Find Missing Songs")
    End Sub

    Private Sub RemoveMissingSongsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveMissingSongsToolStripMenuItem.Click
        If MsgBox("Remove every song whose file is missing from " & CaseName & "?", MsgBoxStyle.YesNo, "Remove Missing Songs") <> MsgBoxResult.Yes Then Exit Sub
        ' The case is saved only when something was removed, so an unchanged case is not
        ' rewritten.
        If RemoveMissingSongs() > 0 Then SaveCase()
    End Sub

    ''' <summary>
    ''' Splits a track's file name by the karaoke naming convention: "DiscID - Artist - Title",
    ''' "Artist - Title" or just the title. Returns {DiscID, Artist, Title}.
    ''' </summary>
    Public Shared Function ParseNamingConvention(ByVal FileName As String) As String()
        ' The name GetFileName returns is split on " - " with spaces on both sides, so a hyphen
        ' inside a word does not split it.
        Dim Parts() As String = GetFileName(FileName).Split(New String() {" - "}, StringSplitOptions.None)
        Select Case Parts.Length
            Case 1
                ' A name with no separator becomes the title, with disc ID and artist empty.
                Return New String() {"", "", Parts(0).Trim}
            Case 2
                ' With one separator, the name Queen - Bohemian Rhapsody gives artist Queen and
                ' title Bohemian Rhapsody, with no disc ID.
                Return New String() {"", Parts(0).Trim, Parts(1).Trim}
            Case Else
                ' With three or more parts, everything after the second separator is joined back
                ' into the title: A - B - C - D gives disc ID A, artist B and title C - D.
                Return New String() {Parts(0).Trim, Parts(1).Trim, String.Join(" - ", Parts, 2, Parts.Length - 2).Trim}
        End Select
    End Function

    ''' <summary>
    ''' Fills DiscID, Artist and Title from the file names, of every row or only of rows with no
    ''' artist yet (tracks just scanned in), saves the case and lets CaseScanner set the media
    ''' types from the files; its ScanDone reloads the case and rebuilds the search database.
    ''' </summary>
    Public Sub ScanCaseByNamingConvention(ByVal AllRows As Boolean)
        For Each Row As DataGridViewRow In CaseList.Rows
            ' With AllRows False, only rows whose artist cell is empty are filled, so artists
            ' edited by hand are kept.
            If AllRows Or CStr(Row.Cells(1).Value) = "" Then
                Dim Parts() As String = ParseNamingConvention(CStr(Row.Cells(4).Value))
                Row.Cells(8).Value = Parts(0)
                Row.Cells(1).Value = Parts(1)
                Row.Cells(2).Value = Parts(2)
                ' MarkEdited leaves New rows as New and marks the others Edited. The save on the
                ' next line clears these marks without queueing them, and the search database is
                ' rebuilt after the scan.
                MarkEdited(Row)
            End If
        Next
        ' Saving without a search update writes the filled-in names to the .krc before CaseScanner
        ' reads that file.
        SaveCase(, False)
        ' An empty name here means the save prompt was cancelled, so there is no file for the
        ' scanner to read.
        If CaseName = "" Then Exit Sub
        If oCaseScanner Is Nothing Then oCaseScanner = New CaseScanner.Scanner
        ' A scan already running is left alone and no second scan starts; the names are saved
        ' either way.
        If oCaseScanner.ScanningBusy Then Exit Sub
        oCaseScanner.LoadFile = CaseFile(CaseName)
        Dim Worker As New Threading.Thread(AddressOf oCaseScanner.ScanSingleCase)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Private Sub ScanCaseUsingNamingConventionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ScanCaseUsingNamingConventionToolStripMenuItem.Click
        ScanCaseByNamingConvention(False)
    End Sub

    Private Sub ReScanCaseUsingNamingConventionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReScanCaseUsingNamingConventionToolStripMenuItem.Click
        ScanCaseByNamingConvention(True)
    End Sub

    Private Sub oCaseScanner_ProgressChanged(ByVal Change As String) Handles oCaseScanner.ProgressChanged
        lblStatus.Text = "Scanning " & Change
    End Sub

    Private Sub oCaseScanner_ScanDone(ByVal Complete As Boolean) Handles oCaseScanner.ScanDone
        If Not Complete Then
            lblStatus.Text = "Case scan failed"
            LogFile(">Case scan failed")
        Else
            lblStatus.Text = "Case scan done"
        End If
        ' The case is reloaded after the scan so the grid shows the media types the scanner wrote
        ' to the file.
        If CaseName <> "" Then LoadCase(CaseName)
        RebuildSearchDB()
    End Sub

    ''' <summary>
    ''' A changed row is marked Edited for the search database, unless it is still New.
    ''' </summary>
    Private Sub MarkEdited(ByVal Row As DataGridViewRow)
        ' A New row keeps that mark, so a later edit does not change how the row is reported.
        If CStr(Row.Cells(9).Value) <> "New" Then Row.Cells(9).Value = "Edited"
    End Sub

    Private Sub SwapColumns(ByVal ColumnA As Integer, ByVal ColumnB As Integer)
        ' Nothing is saved when no rows are selected.
        If CaseList.SelectedRows.Count = 0 Then Exit Sub
        ' Values are swapped only in the selected rows, then the case is saved once, with a search
        ' update for the Edited rows.
        For Each Row As DataGridViewRow In CaseList.SelectedRows
            Dim Value As Object = Row.Cells(ColumnA).Value
            Row.Cells(ColumnA).Value = Row.Cells(ColumnB).Value
            Row.Cells(ColumnB).Value = Value
            MarkEdited(Row)
        Next
        SaveCase()
    End Sub

    Private Sub mnuArtistTitleSwap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArtistTitleSwap.Click
        SwapColumns(1, 2)
    End Sub

    Private Sub mnuArtistDiskIdSwap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArtistDiskIdSwap.Click
        SwapColumns(1, 8)
    End Sub

    Private Sub mnuTitleDiskIDSwap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTitleDiskIDSwap.Click
        SwapColumns(2, 8)
    End Sub

    Private Sub TrimTrackToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TrimTrackToolStripMenuItem.Click
        If CaseList.RowCount = 0 Then Exit Sub
        ' The case is saved only when the trim dialog returns OK.
        If FrmTrimFile.ShowDialog(Me) = DialogResult.OK Then SaveCase()
    End Sub

    ''' <summary>
    ''' Lists the selected track in Bad Tracks.txt, which the search and CaseScanner read, and marks
    ''' it B in the case.
    ''' </summary>
    Private Sub mnuMarkTrackAsBad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMarkTrackAsBad.Click
        If CaseList.CurrentRow Is Nothing Then Exit Sub
        Dim Row As DataGridViewRow = CaseList.CurrentRow
        ' GetFullPath stores an absolute path even when the cell holds a relative one. Each click
        ' appends a line, so marking the same track twice lists it twice.
        File.AppendAllText(MyDocumentsAppFolder & "\Bad Tracks.txt", IO.Path.GetFullPath(CStr(Row.Cells(4).Value)) & vbCrLf)
        ' B is written into the media type column (7), which is stored in the .krc and exported as
        ' MediaType.
        Row.Cells(7).Value = "B"
        MarkEdited(Row)
        SaveCase()
    End Sub

    Private Sub mnuExportCaseAsTSV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExportCaseAsTSV.Click
        SaveFileDialog1.Filter = "Tab Separated (*.tsv)|*.tsv"
        SaveFileDialog1.FileName = CaseName & ".tsv"
        If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then ExportCaseAsTSV(SaveFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Writes the open case tab-separated, with the master songbook's columns.
    ''' </summary>
    Public Sub ExportCaseAsTSV(ByVal FileName As String)
        ' StreamWriter(path) replaces an existing file of the same name.
        Using Writer As New StreamWriter(FileName)
            Writer.WriteLine("Case" & vbTab & "Artist" & vbTab & "Title" & vbTab & "Genre" & vbTab & "DiscID" & vbTab & "FilePath" & vbTab & "MediaType")
            For Each Row As DataGridViewRow In CaseList.Rows
                ' Every line starts with the open case's name, followed by the grid's artist,
                ' title, genre, disc ID, path and media type.
                Writer.WriteLine(CaseName & vbTab & Row.Cells(1).Value & vbTab & Row.Cells(2).Value & vbTab & Row.Cells(3).Value & vbTab & _
                                 Row.Cells(8).Value & vbTab & Row.Cells(4).Value & vbTab & Row.Cells(7).Value)
            Next
        End Using
    End Sub

    Private Sub mnuMakeMasterTSV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMakeMasterTSV.Click
        ' A new builder is made on each click; because the field is WithEvents, the Process and
        ' Done handlers move to it.
        oMakeMasterTSV = New MasterSongbookTSV.MakeSongbookTSV
        ' The master TSV is built on a background thread. Progress and completion come back only
        ' through the Process and Done events.
        Dim Worker As New Threading.Thread(AddressOf oMakeMasterTSV.Go)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Private Sub oMakeMasterTSV_Process(ByVal Precent As Integer) Handles oMakeMasterTSV.Process
        ' The master TSV build shares the loading bar with case loading and search, so whichever
        ' reports last sets what it shows.
        LoadingBarPercent = Precent
        LoadingBarText = "Making Master TSV"
        pbxLoadingBar.Invalidate()
    End Sub

    Private Sub oMakeMasterTSV_Done(ByVal Complete As Boolean, ByVal FilePath As String) Handles oMakeMasterTSV.Done
        LoadingBarPercent = 0
        LoadingBarText = ""
        pbxLoadingBar.Invalidate()
        If Complete Then
            lblStatus.Text = "Master TSV Saved: " & FilePath
        Else
            lblStatus.Text = "Master TSV Failed"
        End If
    End Sub

#End Region

#Region "Backup and restore"

    ''' <summary>
    ''' The program's data: the user folder the cases, search database and settings are kept in.
    ''' </summary>
    Private Function DataFolder() As String
        ' The data folder is the user path plus the application's title, taken from the assembly
        ' information.
        Return GetUserPath.UserPath & "\" & My.Application.Info.Title
    End Function

    Public Sub BackupData(ByVal ToFolder As String)
        ' A backup copies the whole data folder to the chosen folder, and a restore copies the
        ' other way, both with the same two flags.
        RecursiveDirectoryCopy(DataFolder(), ToFolder, True, True)
    End Sub

    Public Sub RestoreData(ByVal FromFolder As String)
        RecursiveDirectoryCopy(FromFolder, DataFolder(), True, True)
    End Sub

    Private Sub mnuBackupData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBackupData.Click
        FolderBrowserDialog1.Description = "Back up the data to:"
        If FolderBrowserDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        BackupData(FolderBrowserDialog1.SelectedPath)
        lblStatus.Text = "Data backed up to " & FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub mnuRestoreData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRestoreData.Click
        FolderBrowserDialog1.Description = "Restore the data from:"
        If FolderBrowserDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        If MsgBox("Replace the current data with the backup in " & FolderBrowserDialog1.SelectedPath & "?", MsgBoxStyle.YesNo, "Restore Data") <> MsgBoxResult.Yes Then Exit Sub
        RestoreData(FolderBrowserDialog1.SelectedPath)
        ' After a restore the tree is rebuilt and the search database is rebuilt, so both reflect
        ' the restored files rather than the ones loaded earlier.
        LoadCasesTree()
        RebuildSearchDB()
        lblStatus.Text = "Data restored from " & FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Utilities > File Manager: the library folder in the system's file manager.
    ''' </summary>
    Private Sub MnuFileManagerApp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuFileManagerApp.Click
        Try
            ' Starting a folder path hands it to the shell, which opens it in the default file
            ' manager; any failure shows the message below.
            Process.Start(LibraryFolder())
        Catch
            MsgBox("Cytevel is unable to find a file manager so Cytevel cannot open the library folder!!", MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

#End Region

#Region "Preview"

    Private Sub mnuPreviewTrack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPreviewTrack.Click
        ' Column 8 of the case grid holds the disc ID; the search grid keeps it in column 7.
        If CaseList.CurrentRow IsNot Nothing Then PreviewTrack(CStr(CaseList.Item(8, CaseList.CurrentRow.Index).Value))
    End Sub

    Private Sub mnuPreviewTrack2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPreviewTrack2.Click
        If SearchList.CurrentRow IsNot Nothing Then PreviewTrack(CStr(SearchList.Item(7, SearchList.CurrentRow.Index).Value))
    End Sub

    ''' <summary>
    ''' Starts PreviewPlayer.exe on the track's preview, PreviewURL &amp; disc ID &amp; ".swf", the
    ''' form of address PreviewPlayer is made for.
    ''' </summary>
    Public Sub PreviewTrack(ByVal DiscID As String)
        Dim Player As String = PreviewPlayerPath()
        ' Preview stops with a message when the track has no disc ID or no player can be found.
        If DiscID = "" Or Player = "" Then
            MsgBox("Sorry, Preview not available")
            Exit Sub
        End If
        ' The address is wrapped in quotes so that it reaches the player as one argument even if
        ' it contains spaces.
        Process.Start(Player, """" & My.Settings.PreviewURL & DiscID & ".swf""")
    End Sub

    ''' <summary>
    ''' PreviewPlayer.exe in the program's folder, or in PreviewPlayer's build output beside
    ''' this program's (same configuration and framework); "" when neither is there.
    ''' </summary>
    Private Function PreviewPlayerPath() As String
        Dim Folder As New DirectoryInfo(Application.StartupPath)
        Dim Player As String = IO.Path.Combine(Folder.FullName, "PreviewPlayer.exe")
        If File.Exists(Player) Then Return Player
        ' Five levels above the program's folder is taken as the shared root: from
        ' C:\R\Cytevel\src\bin\Debug\net48 this is C:\R.
        Dim Root As String = IO.Path.GetFullPath(IO.Path.Combine(Folder.FullName, "..", "..", "..", "..", ".."))
        ' The player is looked for under the same configuration and framework folder names:
        ' C:\R\PreviewPlayer\src\bin\Debug\net48\PreviewPlayer.exe in that example.
        Player = IO.Path.Combine(Root, "PreviewPlayer", "src", "bin", Folder.Parent.Name, Folder.Name, "PreviewPlayer.exe")
        If File.Exists(Player) Then Return Player
        Return ""
    End Function

#End Region

#Region "Columns and search options"

    ''' <summary>
    ''' Shows or hides a column as its menu item's new check mark says, and saves the layout.
    ''' </summary>
    Private Sub ToggleColumn(ByVal Item As ToolStripMenuItem, ByVal Column As DataGridViewColumn)
        ' The check mark is flipped here, and the column's visibility is then set from the new
        ' state, so the mark and the column always agree.
        If Item.CheckState = CheckState.Checked Then
            Item.CheckState = CheckState.Unchecked
        Else
            Item.CheckState = CheckState.Checked
        End If
        Column.Visible = Item.CheckState = CheckState.Checked
        Columns.SaveColumnData()
    End Sub

    Private Sub GenreToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GenreToolStripMenuItem.Click
        ToggleColumn(GenreToolStripMenuItem, CaseList.Columns(3))
    End Sub

    Private Sub ShowFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowFileToolStripMenuItem.Click
        ToggleColumn(ShowFileToolStripMenuItem, CaseList.Columns(4))
    End Sub

    Private Sub MnuShowFileName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuShowFileName.Click
        ToggleColumn(MnuShowFileName, CaseList.Columns(6))
    End Sub

    Private Sub DiskIDToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DiskIDToolStripMenuItem.Click
        ToggleColumn(DiskIDToolStripMenuItem, CaseList.Columns(8))
    End Sub

    Private Sub GenreToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GenreToolStripMenuItem1.Click
        ToggleColumn(GenreToolStripMenuItem1, SearchList.Columns(2))
    End Sub

    Private Sub InCaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InCaseToolStripMenuItem.Click
        ToggleColumn(InCaseToolStripMenuItem, SearchList.Columns(4))
    End Sub

    Private Sub mnuSearch_File_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSearch_File.Click
        ' SaveColumnData writes this one from ListColumns, not from its menu.
        ModData.ListColumns.SearchListFileShow = mnuSearch_File.CheckState <> CheckState.Checked
        ToggleColumn(mnuSearch_File, SearchList.Columns(5))
    End Sub

    Private Sub mnuDiskID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDiskID.Click
        ToggleColumn(mnuDiskID, SearchList.Columns(7))
    End Sub

    Private Sub mnuSearchArtist_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSearchArtist.Click, mnuSearchTitle.Click, mnuSearchGenre.Click, mnuSearchDiskID.Click, mnuSearchFilename.Click
        ' One handler serves all five search-field items; sender identifies which item to flip
        ' before the options are saved.
        Dim Item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Item.Checked = Not Item.Checked
        SearchOptions.SaveSearchOptions()
    End Sub

    Private Sub mnuSearchOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSearchOptions.Click
        frmSearchOptions.ShowDialog(Me)
        SearchOptions.SaveSearchOptions()
    End Sub

    Private Sub MnuDisableAutomaticFileChecking_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuDisableAutomaticFileChecking.Click
        MnuDisableAutomaticFileChecking.Checked = Not MnuDisableAutomaticFileChecking.Checked
        ' The setting follows the check mark right away and is stored in Config.
        Config.DisableAutomaticFileChecking = MnuDisableAutomaticFileChecking.Checked
    End Sub

#End Region

#Region "Search"

    ''' <summary>
    ''' The legacy search: runs the search engine on the worker and reports each hit in the row
    ''' form bgwSearch_ProgressChanged reads, stopping with a 100 at 750 hits.
    ''' Argument = {text, background music, KCP logged in, subscription OK}.
    ''' </summary>
    Private Sub bgwSearch_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgwSearch.DoWork
        Dim Worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Args(0) is the search text, and Args(2) and Args(3) are the two KCP flags.
        Dim Args As Object() = CType(e.Argument, Object())
        Dim Found As Integer = 0
        SearchDatabase()
        ' Each search gets its own SearchDB, so the worker does not share search state with
        ' oSearchDB.
        Dim Searcher As New _SearchDB.SearchDB
        Searcher.Search_String = CStr(Args(0))
        Searcher.KCP_LoggedIn = CBool(Args(2))
        Searcher.KCP_SubscriptionOK = CBool(Args(3))
        ' The lambda runs for each hit and reports it as an eight-value row, with the file path
        ' repeated in slots 3 and 5. Found is captured by the lambda, so the count carries over
        ' between hits.
        AddHandler Searcher.DoSearch_FoundItem, Sub(Artist As String, Title As String, Genre As String, FilePath As String, R_Case As String, Media As String, DiskID As String)
                                                    Worker.ReportProgress(0, New Object() {Artist, Title, Genre, FilePath, R_Case, FilePath, Media, DiskID})
                                                    Found += 1
                                                    ' At the 750th hit, a progress report of 100 with no
                                                    ' row is sent, and the search is then told to stop.
                                                    If Found = 750 Then Worker.ReportProgress(100)
                                                    ' A cancel requested through the worker is only
                                                    ' noticed here, when the next hit arrives.
                                                    If Found = 750 Or Worker.CancellationPending Then Searcher.CancelSearch = True
                                                End Sub
        Searcher.Do_Search_Go()
    End Sub

    Private Sub lblSearching_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSearching.Click
        ' Both search paths are stopped: oSearchDB's own search and the BackgroundWorker search,
        ' if one is running.
        If oSearchDB IsNot Nothing Then oSearchDB.CancelSearch = True
        If bgwSearch.IsBusy AndAlso bgwSearch.WorkerSupportsCancellation Then bgwSearch.CancelAsync()
    End Sub

    Private Sub oSearchDB_DoSearch_FoundItem(ByVal Artist As String, ByVal Title As String, ByVal Genre As String, ByVal FilePath As String, ByVal R_Case As String, ByVal Media As String, ByVal DiskID As String) Handles oSearchDB.DoSearch_FoundItem
        ' Hits from oSearchDB are passed to the worker's ProgressChanged handler, so both search
        ' paths fill SearchList through the same code.
        bgwSearch_ProgressChanged(oSearchDB, New ProgressChangedEventArgs(0, New Object() {Artist, Title, Genre, FilePath, R_Case, FilePath, Media, DiskID}))
    End Sub

    Private Sub oSearchDB_DoSearch_Done(ByVal Complete As Boolean) Handles oSearchDB.DoSearch_Done
        ' Completion of oSearchDB's search is sent to the worker's completion handler with Nothing
        ' for the event arguments.
        bgwSearch_RunWorkerCompleted(oSearchDB, Nothing)
    End Sub

    Private Sub oSearchDB_DoSearch_MaximumExceded(ByVal MaxCount As Integer) Handles oSearchDB.DoSearch_MaximumExceded
        MsgBox("Search returned over " & MaxCount & " results, Please refine your search", 0, "Warning:- Too many results")
    End Sub

    ''' <summary>
    ''' Search progress and search database building both drive the loading bar, but only its
    ''' percentage; the bar's text is left as it was.
    ''' </summary>
    Private Sub oSearchDB_DoSearch_Process(ByVal Precent As Integer) Handles oSearchDB.DoSearch_Process, oSearchDB.MakeSearchDB_Process
        LoadingBarPercent = Precent
        pbxLoadingBar.Invalidate()
    End Sub

    Private Sub oSearchDB_MakeSearchDB_Done(ByVal Complete As Boolean, ByVal FilePath As String) Handles oSearchDB.MakeSearchDB_Done
        LoadingBarPercent = 0
        pbxLoadingBar.Invalidate()
        If Complete Then
            LogFile(">Search Database built: " & FilePath)
        Else
            LogFile(">Error building the Search Database")
        End If
    End Sub

    Private Sub oSearchDB_DoUpdateSearchDB_Done(ByVal Complete As Boolean, ByVal Message As String) Handles oSearchDB.DoUpdateSearchDB_Done
        If Not Complete Then LogFile(">Error updating the Search Database: " & Message)
    End Sub

    ' SearchDB declares these three but raises none of them.
    Private Sub oSearchDB_DoLoad_CaseItem(ByVal Index As Integer, ByVal Artist As String, ByVal Title As String, ByVal Genre As String, ByVal FilePath As String, ByVal FileName As String, ByVal Media As String, ByVal DiskID As String) Handles oSearchDB.DoLoad_CaseItem
        ' The row is built in the grid's ten-column order, with save time and edit mark left
        ' empty.
        CaseList.Rows.Add(Index.ToString, Artist, Title, Genre, FilePath, "", FileName, Media, DiskID, "")
    End Sub

    Private Sub oSearchDB_DoLoad_Case_Process(ByVal Precent As Integer, ByVal Processed As Integer) Handles oSearchDB.DoLoad_Case_Process
        LoadingBarPercent = Precent
        pbxLoadingBar.Invalidate()
    End Sub

    Private Sub oSearchDB_DoLoad_Case_Done(ByVal Complete As Boolean, ByVal Message As String) Handles oSearchDB.DoLoad_Case_Done
        LoadingBarPercent = 0
        pbxLoadingBar.Invalidate()
        ' A failed load puts SearchDB's message in the status bar.
        If Not Complete Then lblStatus.Text = Message
    End Sub

#End Region

End Class
