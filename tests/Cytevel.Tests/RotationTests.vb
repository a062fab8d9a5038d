Imports System.IO

''' <summary>
''' SaveDb and OpenDb round-trip the shared Rotation.Rotation_DT through a file, each test in its
''' own folder.
''' </summary>
Public Class RotationTests
    Implements IDisposable

    ''' <summary>
    ''' Ends with the directory separator, the form in which the folder is passed to SaveDb and
    ''' OpenDb.
    ''' </summary>
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "Rotation." & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar

    Public Sub New()
        Directory.CreateDirectory(Work)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>
    ''' The empty rotation table GetDb makes before it opens the last show.
    ''' </summary>
    Private Shared Sub NewRotationTable()
        ' The table is shared, so it is replaced rather than cleared: twelve text columns and two
        ' integer ones.
        Rotation.Rotation_DT = New DataTable("MyTable")
        For Each Col As String In {"Singer", "Song", "File", "Key", "Case", "Media", "DiskID", "Index", "Order", "UniqueID", "LastSung", "InRotation"}
            Rotation.Rotation_DT.Columns.Add(Col)
        Next
        Rotation.Rotation_DT.Columns.Add("Dec_Index", GetType(Integer))
        Rotation.Rotation_DT.Columns.Add("Dec_Order", GetType(Integer))
    End Sub

    Private Shared Function Rows() As String()
        ' Each row becomes its values joined with "|", sorted so the comparison ignores row order.
        Return Rotation.Rotation_DT.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).OrderBy(Function(s) s).ToArray
    End Function

    <Fact>
    Public Sub OpenDbLoadsTheShowSaveDbWrote()
        Dim Show As New Rotation._Rotation
        NewRotationTable()
        ' Rows of two kinds: "Singer Name Tag" rows carrying the singer's details, and song rows
        ' with file, key, case and media.
        Show.AddRecord("Ann", "Singer Name Tag", "Rose Inn", "2", "3", "False", "Ann", "Lee", "", "ann@example.com", "", "True")
        Show.AddRecord("Bob", "Singer Name Tag", "Rose Inn", "1", "0", "True", "Bob", "Ray", "", "", "", "True")
        Show.AddRecord("Ann", "Abba - Waterloo", "Waterloo.cdg", "1.50", "Pop", "K", "SF001", "0", "0", "U7", "Never", "True")
        Show.AddRecord("Bob", "Queen - Bohemian Rhapsody", "Rhapsody.cdg", "0.00", "Rock", "K", "SF002", "0", "0", "U8", "12/01/2024", "False")
        ' Taken before saving, so the assert compares against exactly what was written.
        Dim Saved() As String = Rows()
        Show.SaveDb("Show", Work)

        ' Emptied before opening, so a pass proves OpenDb loaded the rows from the file.
        NewRotationTable()
        Assert.True(Show.OpenDb("Show", Work))

        Assert.Equal(Saved, Rows())
    End Sub

End Class

''' <summary>
''' The rotation jobs of the main window, through FrmMain's default instance, the singer database
''' and the history as the program joins them.
''' </summary>
Public Class RotationJobTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "RotationJobs." & Guid.NewGuid.ToString("N"))
    Private ReadOnly Main As FrmMain = Global.Cytevel.My.MyProject.Forms.FrmMain
    ''' <summary>
    ''' One _Rotation per test, used to set up and inspect the singer database behind the grid.
    ''' </summary>
    Private ReadOnly Db As New Rotation._Rotation

    Public Sub New()
        GetUserPath.UserPath = Folder
        ' The Singers and History folders exist up front because the tests save a singer and write
        ' Default.hst into them.
        Directory.CreateDirectory(Path.Combine(Folder, ModData.ApplicationName, "Singers"))
        Directory.CreateDirectory(Path.Combine(Folder, ModData.ApplicationName, "History"))
        ModData.Init_UI_Message()
        ModData.Config.FixedRotationMode = False
        ModData.Config.AutoCapitalizeSinger = False
        ModData.Config.PerformerMode = False
        ' Every setting that changes how names and rows are taken in is fixed here, so the tests
        ' do not depend on earlier tests or saved settings.
        ModData.Config.AddSingerOptions = ModData.Conf.SingerDefOptions.SetAllInNoChange
        ModData.Config.FontSize = 9
        ModData.FontCorrection = 1
        Db.GetDb()
        ' The window's handle exists in the program, so rows typed in are taken in after the add.
        Assert.NotEqual(IntPtr.Zero, Main.Handle)
        Main.SingerList.Rows.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' A row as "Add To Rotation" puts it in the singer list.
    ''' </summary>
    Private Sub AddRow(ByVal Singer As String, ByVal Song As String)
        Main.SingerList.Rows.Add(Singer, Song, Path.Combine(Folder, Song & ".mp3"), "0.00", "Pop", "K", "", "")
        ' DoEvents runs the queued handling of the new row before the next one is added, so each
        ' singer is in the database as the test goes on.
        Application.DoEvents()
    End Sub

    Private Function Singers() As String
        Dim Names As New List(Of String)
        For Row As Integer = 0 To Main.SingerList.RowCount - 1
            Names.Add(CStr(Main.SingerList.Item(0, Row).Value))
        Next
        Return String.Join(",", Names)
    End Function

    <Fact>
    Public Sub SingersAddedToTheListJoinTheRotationAndMoveToTheTop()
        AddRow("Ann", "Abba - Waterloo")
        AddRow("Bob", "Queen - Bohemian Rhapsody")
        AddRow("Cat", "Blondie - Call Me")
        ' GetSingers ends with an empty entry after the names.
        Assert.Equal({"Ann", "Bob", "Cat", ""}, Db.GetSingers())

        Main.SingerList.CurrentCell = Main.SingerList(0, 2)
        Main.mnuMoveToTop.PerformClick()

        Assert.Equal("Cat,Ann,Bob", Singers())
        Main.LoadSingersIntoRotation()
        ' The order survives reloading from the database, so moving to top changed the stored
        ' order and not only the grid.
        Assert.Equal("Cat,Ann,Bob", Singers())
    End Sub

    <Fact>
    Public Sub RemoveSingerFromRotationKeepsTheirDataInTheShow()
        AddRow("Ann", "Abba - Waterloo")
        AddRow("Bob", "Queen - Bohemian Rhapsody")
        AddRow("Cat", "Blondie - Call Me")
        Main.LoadSingersIntoRotation()

        Main.SingerList.CurrentCell = Main.SingerList(0, 1)
        Main.mnuRemoveSingerFromRotation.PerformClick()

        Assert.Equal("Ann,Cat", Singers())
        Assert.True(Db.SingerExists("Bob"))
        ' Bob leaves the grid but stays in the database, marked out of the rotation.
        Assert.False(Db.GetSingerInRotation("Bob"))
    End Sub

    <Fact>
    Public Sub ASavedShowLoadsBackIntoANewShow()
        AddRow("Ann", "Abba - Waterloo")
        AddRow("Bob", "Queen - Bohemian Rhapsody")
        AddRow("Cat", "Blondie - Call Me")
        Main.SingerList.CurrentCell = Main.SingerList(0, 2)
        Main.mnuMoveToTop.PerformClick()
        Dim Show As String = Path.Combine(Folder, "Friday.rdb")
        Main.SaveShow(Show)

        ' Cleared so a pass proves LoadShow rebuilt both the grid and the table from the file.
        Main.ClearRotation()
        Assert.Equal(0, Main.SingerList.RowCount)
        Assert.Equal(0, Rotation.Rotation_DT.Rows.Count)

        Assert.True(Main.LoadShow(Show))
        Assert.Equal("Cat,Ann,Bob", Singers())
        Assert.Equal("Blondie - Call Me", CStr(Main.SingerList.Item(1, 0).Value))
    End Sub

    <Fact>
    Public Sub ASavedSingerIsImportedWithTheirSongsAndDetails()
        Db.NewSinger("Fay", 1)
        Db.AddRecord("Fay", "Abba - Waterloo", Path.Combine(Folder, "Waterloo.mp3"), "1.50", "Pop", "K", "SF001", "0", "0", "", "Never", "True")
        ' The last argument, "2", is what GetSingerTimesUp returns after the import.
        Db.SetSingerInfo("Fay", "Fay", "Lee", "555 0100", "", "Regular", "fay@example.com", "2")
        XML_Singers.SaveXML_Singer("Fay")
        ' Clearing means Fay can only come back through the import from her saved XML.
        Main.ClearRotation()

        Dim UserDB As FrmUserDB = Global.Cytevel.My.MyProject.Forms.FrmUserDB
        UserDB.Show()
        UserDB.Load_Singer("Fay")
        UserDB.Close()

        Assert.Equal("Fay", Singers())
        Assert.Equal("Abba - Waterloo", CStr(Main.SingerList.Item(1, 0).Value))
        Assert.Equal("1.50", CStr(Main.SingerList.Item(3, 0).Value))
        Assert.Equal("2", Db.GetSingerTimesUp("Fay"))
    End Sub

    <Fact>
    Public Sub TheSingerDatabaseOpensAtAUsableSizeTheFirstTime()
        ' A new F_Cords holds no saved size, as on a first start; DoEvents lets the window lay
        ' itself out first.
        ModData.Cords = New ModData.F_Cords
        Dim UserDB As FrmUserDB = Global.Cytevel.My.MyProject.Forms.FrmUserDB
        UserDB.Show()
        Application.DoEvents()

        Assert.True(UserDB.Width >= 858 And UserDB.Height >= 467, UserDB.Size.ToString)
        Assert.True(UserDB.SingerLst.Height > 100, UserDB.SingerLst.Height.ToString)
        UserDB.Close()
    End Sub

    <Fact>
    Public Sub AHistoryEntryIsQueuedAgainForItsSinger()
        ' A Default.hst as FrmHistoryDB.SaveHistory writes it: SH2 records, then the version.
        Dim Entry As New FrmHistoryDB.SH2
        Entry.Singer = "Eve"
        Entry.Song = "Abba - Waterloo"
        Entry.FileName = Path.Combine(Folder, "Waterloo.mp3")
        Entry.Key = "1.00"
        Entry.Time = "20:15"
        Entry.SungDate = "01/01/2024"
        Entry._Case = "Pop"
        ' FreeFile gives an unused file number; the record is written in binary, followed by the
        ' version.
        Dim FNum As Integer = FreeFile()
        FileOpen(FNum, Path.Combine(Folder, ModData.ApplicationName, "History", "Default.hst"), OpenMode.Binary)
        FilePut(FNum, Entry)
        FilePut(FNum, ModData.HISTORY_FILE_VERSION)
        FileClose(FNum)

        Dim History As FrmHistoryDB = Global.Cytevel.My.MyProject.Forms.FrmHistoryDB
        History.Show()
        History.SingerList.CurrentCell = History.SingerList(0, 0)
        ' Enabled by hand before the click, since PerformClick does nothing on a disabled button.
        History.cmdRotation.Enabled = True
        History.cmdRotation.PerformClick()
        History.Close()
        Application.DoEvents()

        ' What the screen timer does with DoLoadSingersIntoRotation.
        Main.LoadSingersIntoRotation()
        Assert.Equal("Eve", Singers())
        Assert.Equal("Abba - Waterloo", CStr(Main.SingerList.Item(1, 0).Value))
        Assert.Equal("1.00", CStr(Main.SingerList.Item(3, 0).Value))
        Assert.Equal("Pop", CStr(Main.SingerList.Item(4, 0).Value))
    End Sub

    <Fact>
    Public Sub ASecondTrackQueuesBehindTheFirstAndATrackQueuedTwiceOnce()
        AddRow("Ann", "Abba - Waterloo")
        AddRow("Ann", "Queen - Bohemian Rhapsody")
        AddRow("ann", "Abba - Waterloo")

        Main.LoadSingersIntoRotation()

        ' "ann" matches Ann ignoring case, and the second Waterloo is not counted: one singer,
        ' first song Waterloo, column 6 "2".
        Assert.Equal("Ann", Singers())
        Assert.Equal("Abba - Waterloo", CStr(Main.SingerList.Item(1, 0).Value))
        Assert.Equal("2", CStr(Main.SingerList.Item(6, 0).Value))
    End Sub

    <Fact>
    Public Sub ASingerNameAlreadyInTheShowIsRefused()
        Db.NewSinger("Ann", 1)
        ' "ANN" is refused as Ann's name in other letters, leaving one name plus the trailing
        ' empty entry.
        Db.NewSinger("ANN", 2)

        Assert.Equal({"Ann", ""}, Db.GetSingers())
    End Sub

    <Fact>
    Public Sub AnEmptySingerNameIsRefused()
        Db.NewSinger("", 1)

        ' The count comes back as the string "0".
        Assert.Equal("0", Db.GetSingerCount())
    End Sub

End Class
