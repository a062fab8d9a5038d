Imports System.IO
Imports System.Threading

''' <summary>
''' The song library's jobs (scan a folder into a case, search, export, backup and restore) and the
''' rules under them, through the main window's default instance. The user data folder is a
''' temporary one: XDG_DATA_HOME is where the shfolder stand-in puts local app data.
''' </summary>
Public Class LibraryTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "CytevelLibrary_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Data As String = Path.Combine(Folder, "data")
    Private ReadOnly Tracks As String = Path.Combine(Folder, "tracks")
    Private ReadOnly Main As FrmMain = Global.Cytevel.My.MyProject.Forms.FrmMain

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Data, "Cytevel"))
        Directory.CreateDirectory(Tracks)
        ' Set for the whole process, so later tests in the same process see it as well.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Data)
        ' Both the user path and the documents folder point at Data, which is why the library,
        ' SearchOptions.xml and Columns.xml are looked for under Data\Cytevel in the tests.
        GetUserPath.UserPath = Data
        ModData.MyDocumentsAppFolder = Data
        ModData.Config.LibPath = ""
        ModData.Config.HideCaseWhenLoading = False
        ' With this context on the test thread, a BackgroundWorker started here raises its
        ' completion on this thread's message loop rather than on a pool thread.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        ' Reading Handle makes Windows Forms create the main window's handle, as it exists once
        ' the program has started.
        Dim Handle As IntPtr = Main.Handle
        Main.CaseList.Rows.Clear()
        Main.SearchList.Rows.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deleting while the search database is still writing under Data would fail.
        Pump(Function() Not Main.IsSearchBusy())
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
            ' A search-database thread started just before may not have marked itself busy yet.
            Pump(Function() Not Main.IsSearchBusy())
            Directory.Delete(Folder, True)
        End Try
    End Sub

    Private Function MakeTrack(ByVal Name As String) As String
        Dim FileName As String = Path.Combine(Tracks, Name)
        ' New Byte(127) makes 128 zero bytes; only the file's name and extension matter to the
        ' tests.
        File.WriteAllBytes(FileName, New Byte(127) {})
        Return FileName
    End Function

    Private Function CaseFiles() As List(Of String)
        Dim Files As New List(Of String)
        For Row As Integer = 0 To Main.CaseList.RowCount - 1
            Files.Add(CStr(Main.CaseList.Item(4, Row).Value))
        Next
        ' Sorted so the comparison does not depend on the order the scan added rows.
        Files.Sort()
        Return Files
    End Function

    ''' <summary>
    ''' Searches as the search box does and waits for the end of the search: the results are sorted
    ''' then, or (with none to sort) the search is no longer busy.
    ''' </summary>
    Private Function Search(ByVal Text As String) As List(Of String)
        Dim Done As Boolean = False
        Dim Sorted As EventHandler = Sub() Done = True
        AddHandler Main.SearchList.Sorted, Sorted
        Main.txtSearch.Text = Text
        Main.Search()
        Dim Started As Date = Now
        ' AndAlso binds tighter than OrElse, so this waits for Done, or for more than one second
        ' gone with the search idle: a search with results ends at Sorted, one with none ends when
        ' busy clears after the first second.
        Pump(Function() Done OrElse Now > Started.AddSeconds(1) AndAlso Not Main.IsSearchBusy())
        ' Removed so handlers do not pile up on the shared grid over many searches.
        RemoveHandler Main.SearchList.Sorted, Sorted
        Dim Titles As New List(Of String)
        For Row As Integer = 0 To Main.SearchList.RowCount - 1
            Titles.Add(CStr(Main.SearchList.Item(1, Row).Value))
        Next
        Return Titles
    End Function

    ''' <summary>
    ''' Two karaoke tracks, one with its CDG, and a text file that is no track.
    ''' </summary>
    Private Sub MakeTracks()
        ' Of these four files the tests expect two case rows: the .cdg makes no row of its own and
        ' the .txt is left out.
        MakeTrack("SF001 - ABBA - Waterloo.mp3")
        MakeTrack("SF001 - ABBA - Waterloo.cdg")
        MakeTrack("Queen - Bohemian Rhapsody.mp3")
        MakeTrack("notes.txt")
    End Sub

    <Fact>
    Public Sub ScanFolder_MakesACaseThatOpensAgain()
        MakeTracks()

        Main.ScanFolderIntoCase(Tracks)
        Main.SaveCase("Scanned")
        Main.CaseList.Rows.Clear()
        Main.LoadCase("Scanned")
        ' LoadCase fills the grid on bgwLoadCase, so the asserts wait for that worker to finish.
        Pump(Function() Not Main.bgwLoadCase.IsBusy)

        Assert.True(File.Exists(Path.Combine(Data, "Cytevel", "Library", "Scanned.krc")))
        Assert.Equal(2, Main.CaseList.RowCount)
        Assert.Equal({"Queen - Bohemian Rhapsody.mp3", "SF001 - ABBA - Waterloo.mp3"}, CaseFiles().ConvertAll(Function(F) Path.GetFileName(F)).ToArray)
        ' Column 6 of the Queen row holds the file name without its extension.
        Assert.Equal("Queen - Bohemian Rhapsody", CStr(Main.CaseList.Item(6, Main.CaseList.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells(4).Value).Contains("Queen")).Index).Value))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Search_FindsTracksByTheFieldsTheSearchOptionsTurnOn(ByVal Legacy As Boolean)
        ModData.Config.UseLegacySearch = Legacy
        ModData.Config.SearchAllWords = False
        ' The case name carries True or False, so the two theory runs use different cases in the
        ' search database.
        Dim CaseName As String = "Songs " & Legacy.ToString
        Main.CaseList.Rows.Add("", "ABBA", "Waterloo", "Pop", MakeTrack("SF001 - ABBA - Waterloo.mp3"), "", "", "A", "SF001", "New")
        Main.CaseList.Rows.Add("", "Queen", "Bohemian Rhapsody", "Rock", MakeTrack("Queen - Bohemian Rhapsody.mp3"), "", "", "", "", "New")
        Main.SaveCase(CaseName)
        ' Waits until the search database holds both rows of this case as active, or a search
        ' could miss them.
        Pump(Function() Not Main.IsSearchBusy() AndAlso _SearchDB.SearchTable.Select("Case = '" & CaseName & "' AND Media <> 'INACTIVE'").Length = 2)
        For Each Item As ToolStripMenuItem In {Main.mnuSearchArtist, Main.mnuSearchTitle, Main.mnuSearchGenre, Main.mnuSearchDiskID, Main.mnuSearchFilename}
            ' Only Artist and Title are on, e.g. "queen" is found through the Artist field and
            ' "waterloo" through Title.
            Item.Checked = Item Is Main.mnuSearchArtist Or Item Is Main.mnuSearchTitle
        Next
        SearchOptions.SaveSearchOptions()

        Assert.Equal({"Waterloo"}, Search("waterloo").ToArray)
        ' Disk ID and Media show under their headers, and Retrieve Track asks for the row's own file.
        Dim Cell As Func(Of String, Object) = Function(Header) Main.SearchList.Rows(0).Cells(Main.SearchList.Columns.Cast(Of DataGridViewColumn).First(Function(C) C.HeaderText = Header).Index).Value
        Assert.Equal({"SF001", "A"}, {Cell("Disk ID"), Cell("Media")})
        Main.SearchList.CurrentCell = Main.SearchList.Rows(0).Cells(0)
        ' Emptied first so the wait below sees only the message Retrieve Track writes.
        Main.LoadingBarText = ""
        Main.mnuRetrieveTrack.PerformClick()
        Pump(Function() Main.LoadingBarText <> "")
        Assert.Equal("Could not retrieve SF001 - ABBA - Waterloo", Main.LoadingBarText)
        Assert.Equal({"Bohemian Rhapsody"}, Search("queen").ToArray)
        ' Clicking turns Title off, so "waterloo" finds nothing while "abba" still matches the
        ' artist; the XML assert shows the click alone saved the options.
        Main.mnuSearchTitle.PerformClick()
        Assert.Empty(Search("waterloo"))
        Assert.Equal({"Waterloo"}, Search("abba").ToArray)
        Assert.Contains("<Title>False</Title>", File.ReadAllText(Path.Combine(Data, "Cytevel", "SearchOptions.xml")))
    End Sub

    <Fact>
    Public Sub ExportCaseAsTSV_WritesTheCaseWithTheSongbookColumns()
        MakeTracks()
        Main.ScanFolderIntoCase(Tracks)
        Main.SaveCase("Export")
        Dim Tsv As String = Path.Combine(Folder, "export.tsv")

        Main.ExportCaseAsTSV(Tsv)

        Dim Lines() As String = File.ReadAllLines(Tsv)
        Assert.Equal("Case" & vbTab & "Artist" & vbTab & "Title" & vbTab & "Genre" & vbTab & "DiscID" & vbTab & "FilePath" & vbTab & "MediaType", Lines(0))
        ' One header line and one line per track, 2 tracks in all, each starting with the case
        ' name and with the file path in column 5.
        Assert.Equal(3, Lines.Length)
        Assert.All(Lines.Skip(1), Sub(Line) Assert.Equal("Export", Line.Split(CChar(vbTab))(0)))
        Assert.Contains(Lines, Function(Line) Line.Split(CChar(vbTab))(5).EndsWith("Queen - Bohemian Rhapsody.mp3"))
    End Sub

    <Fact>
    Public Sub BackupThenRestore_PutsTheDataIntoAnEmptyFolder()
        Dim Library As String = Path.Combine(Data, "Cytevel", "Library")
        Directory.CreateDirectory(Library)
        File.WriteAllText(Path.Combine(Library, "Pop.krc"), "case")
        File.WriteAllText(Path.Combine(Data, "Cytevel", "Columns.xml"), "<ColumnData/>")
        Dim Backup As String = Path.Combine(Folder, "backup")

        Main.BackupData(Backup)
        Dim Fresh As String = Path.Combine(Folder, "fresh")
        ' Fresh does not exist yet; the files read back can only come from RestoreData, since Data
        ' keeps its own copies.
        GetUserPath.UserPath = Fresh
        Main.RestoreData(Backup)

        Assert.Equal("case", File.ReadAllText(Path.Combine(Fresh, "Cytevel", "Library", "Pop.krc")))
        Assert.Equal("<ColumnData/>", File.ReadAllText(Path.Combine(Fresh, "Cytevel", "Columns.xml")))
    End Sub

    <Fact>
    Public Sub MissingSongs_AreFoundAndRemovedAndTheRestStay()
        Dim There As String = MakeTrack("There.mp3")
        Dim Gone As String = Path.Combine(Tracks, "Gone.mp3")
        Main.CaseList.Rows.Add("0", "A", "There", "", There, "", "There", "A", "", "")
        Main.CaseList.Rows.Add("1", "B", "Gone", "", Gone, "", "Gone", "A", "", "")

        ' The count returned is 1 and only the missing row is left selected; removing then takes
        ' out just that row.
        Assert.Equal(1, Main.FindMissingSongs())
        Assert.False(Main.CaseList.Rows(0).Selected)
        Assert.True(Main.CaseList.Rows(1).Selected)
        Assert.Equal(1, Main.RemoveMissingSongs())
        Assert.Equal({There}, CaseFiles().ToArray)
    End Sub

    <Fact>
    Public Sub NamingConvention_SplitsDiscIdArtistAndTitle()
        ' Dash-separated parts split as disc ID, artist and title when there are three or more,
        ' with the rest joined back into the title, as in "Love Of My Life - Live"; two parts give
        ' artist and title, one gives only a title, and any extension is dropped.
        Assert.Equal({"SF001", "ABBA", "Waterloo"}, FrmMain.ParseNamingConvention("/k/SF001 - ABBA - Waterloo.mp3"))
        Assert.Equal({"", "Queen", "Bohemian Rhapsody"}, FrmMain.ParseNamingConvention("/k/Queen - Bohemian Rhapsody.zip"))
        Assert.Equal({"", "", "Just A Title"}, FrmMain.ParseNamingConvention("/k/Just A Title.mp3"))
        Assert.Equal({"SC1-01", "Queen", "Love Of My Life - Live"}, FrmMain.ParseNamingConvention("/k/SC1-01 - Queen - Love Of My Life - Live.cdg"))
    End Sub

    <Fact>
    Public Sub ScanCaseByNamingConvention_NamesOnlyNewTracksAndSetsMediaFromTheFiles()
        Dim Typed As String = Path.Combine(Folder, "Typed - Name.mp3")
        File.WriteAllBytes(Typed, New Byte(127) {})
        Main.CaseList.Rows.Add("0", "Kept Artist", "Kept Title", "", Typed, "", "", "", "", "")
        MakeTracks()
        Main.ScanFolderIntoCase(Tracks)
        Main.SaveCase("Named")
        ' Three active rows means the typed row and the two scanned tracks are all in the search
        ' database before the naming scan starts.
        Pump(Function() Not Main.IsSearchBusy() AndAlso _SearchDB.SearchTable.Select("Case = 'Named' AND Media <> 'INACTIVE'").Length = 3)

        Main.ScanCaseByNamingConvention(False)
        Pump(Function() Main.lblStatus.Text = "Named: 3 tracks")

        Dim Rows As New Dictionary(Of String, String)
        For Row As Integer = 0 To Main.CaseList.RowCount - 1
            Rows(Path.GetFileName(CStr(Main.CaseList.Item(4, Row).Value))) = String.Join("|", Main.CaseList.Item(8, Row).Value, Main.CaseList.Item(1, Row).Value, Main.CaseList.Item(2, Row).Value, Main.CaseList.Item(7, Row).Value)
        Next
        ' The typed row was not new, so it keeps its artist and title rather than "Typed" and
        ' "Name" from its file name, yet still gets media "A"; the ABBA track with its .cdg gets
        ' "K".
        Assert.Equal("|Kept Artist|Kept Title|A", Rows("Typed - Name.mp3"))
        Assert.Equal("SF001|ABBA|Waterloo|K", Rows("SF001 - ABBA - Waterloo.mp3"))
        Assert.Equal("|Queen|Bohemian Rhapsody|A", Rows("Queen - Bohemian Rhapsody.mp3"))

        ' A truncated catalogue stays as it is, and the scan reports that it failed.
        Dim Truncated As String = Path.Combine(Folder, "Truncated.krc")
        ' A three-byte file stands for a catalogue cut short; the scan reports False through
        ' ScanDone and the file keeps its 3 bytes.
        File.WriteAllBytes(Truncated, New Byte() {5, 65, 66})
        Dim Scanner As New CaseScanner.Scanner With {.LoadFile = Truncated}
        Dim Complete As Boolean = True
        AddHandler Scanner.ScanDone, Sub(Done) Complete = Done
        Scanner.ScanSingleCase()
        Assert.False(Complete)
        Assert.Equal(3L, New FileInfo(Truncated).Length)
    End Sub

    <Fact>
    Public Sub ColumnOrder_AFirstStartsOrderComesBackAfterTwoRestarts()
        Dim Lists() As DataGridView = {Main.CaseList, Main.SearchList, Main.SingerList, Main.BackgroundMusicList}
        ' A start shows the designer's order, then reads Columns.xml.
        Dim Start As Func(Of String) = Function()
                                           For Each List As DataGridView In Lists
                                               For Each Column As DataGridViewColumn In List.Columns
                                                   Column.DisplayIndex = Column.Index
                                               Next
                                           Next
                                           Columns.GetColumnData()
                                           Return String.Join("|", Lists.Select(Function(List) String.Join(",", List.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(Column) Column.DisplayIndex).Select(Function(Column) Column.Name))))
                                       End Function
        Dim First As String = Start()

        Columns.SaveColumnData()
        ' Saving and restarting twice in a row must give the first start's order back each time,
        ' not drift further.
        Assert.Equal(First, Start())
        Columns.SaveColumnData()
        Assert.Equal(First, Start())
    End Sub

End Class
