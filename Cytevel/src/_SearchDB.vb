' Keeps one in-memory track table in the module and lets every SearchDB instance work on it. The
' table is built from per-case binary .krc files, saved to and reloaded from a tab-separated file,
' and searched row by row, with each result sent out as an event. SearchDB holds the job methods:
' a full rebuild, refreshes for one case or for the store folder, removals (most of which set
' Media to "INACTIVE" and keep the row), searches and ID lookups. All events go through
' RaiseEventSafe, so a handler on a UI object runs on that object's thread. Saving is deferred:
' jobs set SaveCountdown, and a one-second timer saves the table when the count reaches zero. The
' same timer applies edit lines queued by AddTrackToUpdate and, once after each load, edit lines
' saved in CaseUpdates.tsv.
Imports System.IO
Imports System.ComponentModel
Imports System.Timers
Imports KaraokeCloudProAPI


Module _SearchDB

    ''' <summary>
    ''' One table shared by every SearchDB instance. Each job (from IsBusy = True to IsBusy =
    ''' False) and each timer tick hold its lock, so only one of them reads or changes it at a
    ''' time; searches also wait on ModData.CaseLoading.
    ''' </summary>
    Public SearchTable As New DataTable

    ''' <summary>
    ''' One track of SearchTable as Get_TrackDataFromID returns it. InCase is the Case column, the
    ''' songbook the track is listed in.
    ''' </summary>
    Public Structure SearchRecord
        Dim Artist As String
        Dim Track As String
        Dim Genre As String
        Dim FilePath As String
        Dim InCase As String
        Dim FileName As String
        Dim MediaType As String
        Dim DiscID As String
        Dim Track_ID As String
    End Structure

    ''' <summary>
    ''' Looks Track_ID up in SearchTable. An unknown ID gives a record with every field blank.
    ''' </summary>
    Public Function Get_TrackData_From_Track_ID(ByVal Track_ID As String) As SearchRecord
        ' A new instance is enough because the table is module-level. The lookup waits for the
        ' table's lock, so it blocks while any job or timer tick holds it.
        Dim TrackSearch As New SearchDB
        TrackSearch.Track_ID = Track_ID
        TrackSearch.Get_TrackDataFromID()
        Return TrackSearch.Track_ID_Search_Result
    End Function

    ''' <summary>
    ''' Each job method runs synchronously on the thread that calls it, and most of them report
    ''' through events. The two lookups leave their answer in Track_ID or Track_ID_Search_Result.
    ''' Inputs are passed by setting the write-only properties and TrackData before calling the job.
    ''' </summary>
    Public Class SearchDB

        ''' <summary>
        ''' Holds the edit for one track. UpdateDatabase fills it from each queued line, and
        ''' Do_UpdateTrack and Do_RemoveTrack read it. The EditStatus values that the code acts on
        ''' are "Edited", "New" and "Remove".
        ''' </summary>
        Public Structure TrackData1
            Dim Ind As String
            Dim Artist As String
            Dim Track As String
            Dim Genre As String
            Dim FilePath As String
            Dim FileName As String
            Dim MediaType As String
            Dim DiscID As String
            Dim EditStatus As String
        End Structure

        ''' <summary>
        ''' The progress events carry a whole percent from 0 to 100. When a job fails, its Done
        ''' event carries False, together with either an empty path or the exception message.
        ''' </summary>
        Public Event MakeSearchDB_Done(ByVal Complete As Boolean, ByVal FilePath As String)
        Public Event MakeSearchDB_Process(ByVal Precent As Integer)
        Public Event DoUpdateSearchDB_Done(ByVal Complete As Boolean, ByVal Message As String)
        Public Event DoSearch_Done(ByVal Complete As Boolean)
        Public Event DoSearch_Process(ByVal Precent As Integer)
        ''' <summary>
        ''' Every value except Media and DiskID arrives trimmed. In the all-words search, Media can
        ''' come back as "X" when the entry's file does not exist.
        ''' </summary>
        Public Event DoSearch_FoundItem(ByVal Artist As String, ByVal Title As String, ByVal Genre As String, ByVal FilePath As String, ByVal R_Case As String, ByVal Media As String, ByVal DiskID As String)
        ''' <summary>
        ''' Raised with the value 1500 when a search stops after that many reports.
        ''' </summary>
        Public Event DoSearch_MaximumExceded(ByVal MaxCount As Integer)
        Public Event DoLoad_CaseItem(ByVal Index As Integer, ByVal Artist As String, ByVal Title As String, ByVal Genre As String, ByVal FilePath As String, ByVal FileName As String, ByVal Media As String, ByVal DiskID As String)
        Public Event DoLoad_Case_Process(ByVal Precent As Integer, ByVal Processed As Integer)
        Public Event DoLoad_Case_Done(ByVal Complete As Boolean, ByVal Message As String)


        ''' <summary>
        ''' Public so that a caller can fill it before calling Do_UpdateTrack or Do_RemoveTrack.
        ''' UpdateDatabase also overwrites it with each queued line it applies.
        ''' </summary>
        Public TrackData As TrackData1
        ''' <summary>
        ''' Holds the answer of Get_TrackDataFromID. It is blanked at the start of every lookup and
        ''' is exposed as Track_ID_Search_Result.
        ''' </summary>
        Dim MyTrackRecord As SearchRecord = Nothing

        Dim IsBusy As Boolean
        ''' <summary>
        ''' Read from the DB_ID= field of the file header on load and written back by Save_Database.
        ''' MakeSearchDB_Go blanks it, so the next save creates a new ID.
        ''' </summary>
        Dim DatabaseID As String
        Dim _Track_ID As String
        Dim _CaseName As String
        ''' <summary>
        ''' Default location of the saved table, under the user path and the application title.
        ''' After each save the file is also copied to the documents folder.
        ''' </summary>
        Dim _dbFileName As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\" & "Search_db.tsv"
        Dim _CancelSearch As Boolean
        Dim _Search_String As String
        Dim _KCP_LoggedIn As Boolean
        Dim _KCP_SubscriptionOK As Boolean
        ''' <summary>
        ''' Number of timer ticks left before the next save. Jobs set it to 10 and queued edits set
        ''' it to 20; a value of 0 means no save is pending.
        ''' </summary>
        Dim SaveCountdown As Integer
        ''' <summary>
        ''' True while UpdateDatabase runs. While it is set, tick neither counts down nor starts
        ''' another update.
        ''' </summary>
        Dim TrackUpdateBusy As Boolean
        Private _Exit As Boolean = False
        ''' <summary>
        ''' Set by Load_SearchDatatable so that the next tick reads CaseUpdates.tsv once.
        ''' </summary>
        Dim Do_LoadUpdateList As Boolean

        ''' <summary>
        ''' Queue of tab-separated edit lines. Additions and removals lock the list itself, which is
        ''' a separate lock from the table's.
        ''' </summary>
        Dim TrackUpdateData As New List(Of String)


        Private _timer As New System.Timers.Timer
        ''' <summary>
        ''' Guards Start_Timer so that the Elapsed handler is attached only once. Every caller
        ''' checks it before starting the timer.
        ''' </summary>
        Private Timmer_Running As Boolean

        Public ReadOnly Property Busy() As Boolean
            Get
                Busy = IsBusy
            End Get
        End Property

        Public ReadOnly Property Track_ID_Search_Result() As SearchRecord
            Get
                Track_ID_Search_Result = MyTrackRecord
            End Get
        End Property

        Public Property Track_ID() As String
            Get
                Track_ID = _Track_ID
            End Get
            Set(ByVal value As String)
                _Track_ID = value
            End Set
        End Property


        Public WriteOnly Property CaseName() As String
            Set(ByVal value As String)
                _CaseName = value
            End Set
        End Property

        ''' <summary>
        ''' Queues one edit line and makes sure the timer is running. The line is applied on a later
        ''' tick, once any job holding the table has finished.
        ''' </summary>
        Public WriteOnly Property AddTrackToUpdate() As String
            Set(ByVal value As String)
                SyncLock TrackUpdateData
                    TrackUpdateData.Add(value)
                End SyncLock
                If Timmer_Running = False Then Start_Timer()
            End Set
        End Property

        ''' <summary>
        ''' Changing it changes both the file Load_SearchDatatable reads and the file Save_Database
        ''' writes.
        ''' </summary>
        Public Property dbFileName() As String

            Get
                dbFileName = _dbFileName
            End Get
            Set(ByVal value As String)
                _dbFileName = value
            End Set
        End Property


        ''' <summary>
        ''' Do_Search_Go reads it as the search text; Do_GetID_Go reads it as an exact file path.
        ''' </summary>
        Public WriteOnly Property Search_String() As String
            Set(ByVal Value As String)
                _Search_String = Value
            End Set
        End Property

        ''' <summary>
        ''' The search checks this flag after every row. When it is set, the search clears it,
        ''' releases the table and raises DoSearch_Done(True), exactly as at a normal end.
        ''' </summary>
        Public WriteOnly Property CancelSearch() As Boolean
            Set(ByVal Value As Boolean)
                _CancelSearch = Value
            End Set
        End Property

        ''' <summary>
        ''' Loops test the flag after each row or record and return at once. In UpdateDatabase it
        ''' also makes the method save the pending queue and the table first.
        ''' </summary>
        Public WriteOnly Property ShutDown() As Boolean
            Set(ByVal Value As Boolean)
                _Exit = Value
            End Set
        End Property


        ''' <summary>
        ''' Do_Search_Go copies this and KCP_SubscriptionOK once at its start, so changing either
        ''' during a search only affects the next search.
        ''' </summary>
        Public WriteOnly Property KCP_LoggedIn() As Boolean
            Set(ByVal Value As Boolean)
                _KCP_LoggedIn = Value
            End Set
        End Property


        Public WriteOnly Property KCP_SubscriptionOK() As Boolean
            Set(ByVal Value As Boolean)
                _KCP_SubscriptionOK = Value
            End Set
        End Property


        ''' <summary>
        ''' Every Rows.Add in the class passes nine values by position in this column order, so the
        ''' order must not change. The count check stops a second call from adding the columns again
        ''' once they exist.
        ''' </summary>
        Private Sub Init_SearchTable()
            If SearchTable.Columns.Count < 7 Then
                SearchTable.Columns.Add("Artist", Type.GetType("System.String"))
                SearchTable.Columns.Add("Title", Type.GetType("System.String"))
                SearchTable.Columns.Add("Genre", Type.GetType("System.String"))
                SearchTable.Columns.Add("FilePath", Type.GetType("System.String"))
                SearchTable.Columns.Add("Case", Type.GetType("System.String"))
                SearchTable.Columns.Add("FileName", Type.GetType("System.String"))
                SearchTable.Columns.Add("Media", Type.GetType("System.String"))
                SearchTable.Columns.Add("DiskID", Type.GetType("System.String"))
                SearchTable.Columns.Add("Track_ID", Type.GetType("System.String"))
            End If
        End Sub

        ''' <summary>
        ''' Reloads the table from the tab-separated file written by Save_Database. The file order
        ''' is Case, Artist, Title, Genre, DiscID, FilePath, MediaType, Track_ID. The table order is
        ''' Artist, Title, Genre, FilePath, Case, FileName, Media, DiskID, Track_ID, which is why
        ''' the indexes are shuffled in Rows.Add. FileName is not stored in the file and is rebuilt
        ''' with GetFileName.
        ''' </summary>
        Sub Load_SearchDatatable()

            Dim LastLine As String
            Dim TrackIndex As Integer
            Dim Do_MakeTrack_ID As Boolean
            Dim LastTrack_ID As String
            Dim ReplaceEmptyTrack_ID As Integer
            Dim TB As Integer


            Init_SearchTable()

            LastLine = ""
            TrackIndex = 0

            ' Read before Rows.Clear, so rows saved with a blank Track_ID are numbered after the
            ' highest ID the table held before this load. On a first load the numbering starts at
            ' 1.
            LastTrack_ID = GetMax_Track_ID()

            ' Any other failure, such as a missing file, stops the load quietly and keeps the rows
            ' read so far. A line with too few fields is skipped.
            Try
                SearchTable.Rows.Clear()
                Using fs As New StreamReader(_dbFileName)
                    Dim Str As String = fs.ReadLine
                    Do While Str IsNot Nothing
                        Dim Data As String() = Str.Split(CChar(vbTab))
                        ' A header is recognised when its first seven column names appear anywhere
                        ' in the line, ignoring case. Save_Database writes nine header fields, the
                        ' last being DB_ID=, so a nine-field header means the stored IDs are kept.
                        ' A shorter header makes every following row get a new number: 1, 2, 3 in
                        ' file order.
                        If InStr(Str, "Case" & vbTab & "Artist" & vbTab & "Title" & vbTab & "Genre" & vbTab _
                                  & "DiscID" & vbTab & "FilePath" & vbTab & "MediaType", vbTextCompare) Then
                            If Data.Length = 9 Then
                                DatabaseID = Data(8).Replace("DB_ID=", "")
                                Do_MakeTrack_ID = False
                            Else
                                Do_MakeTrack_ID = True
                                'Need to add Track_ID to database
                            End If
                        Else
                            Try
                                ' Lines that come before any header use the stored-ID branch,
                                ' because the flag starts as False.
                                If Do_MakeTrack_ID = True Then
                                    TrackIndex += 1
                                    SearchTable.Rows.Add(Data(1), Data(2), Data(3), Data(5), Data(0), GetFileName(Data(5)), Data(6), Data(4), TrackIndex.ToString)
                                Else
                                    ' A saved row with a blank ID gets the next number. For
                                    ' example, with a previous maximum of 500, the first two blank
                                    ' IDs become 501 and 502.
                                    If Data(7) = "" Then
                                        LastTrack_ID += 1
                                        Data(7) = LastTrack_ID
                                    End If
                                    SearchTable.Rows.Add(Data(1), Data(2), Data(3), Data(5), Data(0), GetFileName(Data(5)), Data(6), Data(4), Data(7))
                                End If
                            Catch

                            End Try
                        End If
                        LastLine = Str
                        Str = fs.ReadLine
                    Loop
                End Using
            Catch

            End Try

            ' The next tick picks up edits that were saved in CaseUpdates.tsv at the last
            ' shutdown.
            If Timmer_Running = False Then Start_Timer()

            Do_LoadUpdateList = True

        End Sub


        ''' <summary>
        ''' Rebuilds the whole table from every .krc file in the library folder and its subfolders.
        ''' Each file is one case, named after the file. Each record in a file is eight
        ''' length-prefixed strings read with BinaryReader.ReadString; Ind and SaveTime are read but
        ''' not kept. Track_IDs restart from 1 in scan order. The table is not written here:
        ''' SaveCountdown = 10 makes the timer save it about ten seconds later.
        ''' </summary>
        Sub MakeSearchDB_Go()

            Dim con As SqlClient.SqlConnection
            Dim SortString As String
            Dim TotalTracks As Integer
            Dim ProcessedTracks As Integer
            Dim TotalEntrys As Integer
            Dim CaseName As String
            Dim BadFileName As Boolean
            Dim Record As Record1
            Dim FileExt As String
            Dim FileName As String
            Dim DirName As String
            Dim FilePath As String
            Dim FileToOpen As String
            Dim V1 As Single
            Dim f As FileStream
            Dim r As BinaryReader
            Dim SS As Long

            Dim RecrodCount As Integer = 0
            Dim cmd As SqlClient.SqlCommand

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)

            Init_SearchTable()

            ' A blank ID makes the next save create a new DB_ID for the rebuilt table.
            DatabaseID = ""

            Try

                SortString = GetUserPath.GetUserDataPath() & "\Cytevel\Library\"
                ProcessedTracks = 0
                TotalEntrys = 0
                TotalTracks = 0

                ' The folder is listed twice: once for the total used in the progress percent, and
                ' once for the loop.
                TotalTracks = IO.Directory.GetFiles(SortString, "*.krc", IO.SearchOption.AllDirectories).Count

                Record = Nothing

                SearchTable.Rows.Clear()

                For Each FilePath In IO.Directory.GetFiles(SortString, "*.krc", IO.SearchOption.AllDirectories)

                    ProcessedTracks += 1
                    FileExt = Path.GetExtension(FilePath)
                    DirName = Path.GetDirectoryName(FilePath)

                    CaseName = ""

                    ' Cases from the store subfolder get a Chr(187) plus space prefix. The store
                    ' refresh and removal jobs select rows by this prefix, and the search options
                    ' hide or include rows by it.
                    If InStr(DirName, "Select-A-Track", CompareMethod.Text) Then
                        CaseName = Chr(187) & " " & DecodeReserveCharacters(Path.GetFileNameWithoutExtension(FilePath))
                    Else
                        CaseName = DecodeReserveCharacters(Path.GetFileNameWithoutExtension(FilePath))
                    End If

                    FileName = FilePath
                    FileToOpen = FilePath

                    ' GetFiles with a three-letter extension pattern also matches longer
                    ' extensions that start with those letters. This test keeps only files whose
                    ' extension is exactly .krc.
                    If FileExt.ToLower = ".krc" Then

                        Try

                            V1 = FreeFile()
                            f = New FileStream(FileToOpen, FileMode.Open, FileAccess.Read)
                            r = New BinaryReader(f)
                            r.BaseStream.Seek(0, SeekOrigin.Begin)
                            SS = f.Length

                            Dim Count As Integer = 0
                            ' Reads records until the position reaches the stream length. A record
                            ' that fails to read is skipped by the inner Catch, and the loop goes
                            ' on.
                            While f.Position < SS
                                Try
                                    Record.Ind = r.ReadString
                                    Record.Artist = r.ReadString
                                    Record.Track = r.ReadString
                                    Record.Genre = r.ReadString
                                    Record.FileName = r.ReadString
                                    Record.SaveTime = r.ReadString
                                    Record.MediaType = r.ReadString
                                    Record.DiscID = r.ReadString

                                    ' TotalEntrys counts every record read, including the
                                    ' cloud-case records left out below. The IDs can therefore
                                    ' have gaps; for example, 40 dropped records leave 40 unused
                                    ' numbers.
                                    TotalEntrys += 1
                                    Count += 1

                                    ' Records of the cloud case are added only while
                                    ' Subscription.Enabled is set. Records of every other case are
                                    ' always added.
                                    If CaseName.ToLower = "karaoke cloud pro" Then
                                        If Subscription.Enabled Then
                                            SearchTable.Rows.Add(Record.Artist, Record.Track, Record.Genre, Record.FileName, CaseName, GetFileName(Record.FileName), Record.MediaType, Record.DiscID, TotalEntrys.ToString)
                                        End If
                                    Else
                                        SearchTable.Rows.Add(Record.Artist, Record.Track, Record.Genre, Record.FileName, CaseName, GetFileName(Record.FileName), Record.MediaType, Record.DiscID, TotalEntrys.ToString)
                                    End If

                                    If (Count Mod 100) = 0 Then System.Threading.Thread.Sleep(3)

                                Catch ex As Exception

                                End Try

                            End While

                            r.Close()
                            f.Close()
                            f.Dispose()

                        Catch ex As Exception

                        End Try

                    End If

                    ' Percent of files done. For example, 3 of 12 files gives CInt(0.25 * 100) =
                    ' 25. TotalTracks cannot be zero here, because the loop only runs when at
                    ' least one file was found.
                    RaiseEventSafe(MakeSearchDB_ProcessEvent, New Object() {CInt((ProcessedTracks / TotalTracks) * 100)})

                Next


                RaiseEventSafe(MakeSearchDB_ProcessEvent, New Object() {100})

                If Timmer_Running = False Then Start_Timer()

                SaveCountdown = 10

                ' The path is reported before the file is written; the save happens on a later
                ' tick.
                RaiseEventSafe(MakeSearchDB_DoneEvent, New Object() {True, _dbFileName})

            Catch ex As Exception
                ' A failure, such as a missing library folder, ends the rebuild with False. Rows
                ' added before the failure stay in the table.
                RaiseEventSafe(MakeSearchDB_DoneEvent, New Object() {False, ""})
            End Try

            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub


        ''' <summary>
        ''' Writes every row, INACTIVE ones included, so a removal survives a reload as a Media
        ''' value rather than as a missing row. The header ends with Track_ID and DB_ID= fields, so
        ''' Load_SearchDatatable keeps the stored IDs. Called from tick when SaveCountdown reaches
        ''' zero, and from UpdateDatabase on shutdown.
        ''' </summary>
        Public Sub Save_Database()

            Dim i As Integer
            Dim offset As TimeSpan
            Dim current_time As DateTime

            ' A missing ID is made from whole seconds since a fixed reference moment, taken modulo
            ' 10,000,000, so it has at most seven digits. For example, 790,000,123 seconds gives
            ' "123".
            If DatabaseID = "" Then
                current_time = New DateTime(2000, 1, 1, 0, 0, 0)
                offset = Now.Subtract(current_time)
                DatabaseID = (Convert.ToInt64(offset.TotalSeconds) Mod 10000000).ToString()
            End If

            i = 0

            Using fs As New StreamWriter(_dbFileName)

                fs.WriteLine("Case" & vbTab & "Artist" & vbTab & "Title" & vbTab & "Genre" & vbTab & "DiscID" _
                             & vbTab & "FilePath" & vbTab & "MediaType" & vbTab & "Track_ID" & vbTab & "DB_ID=" & DatabaseID)

                For Each Row As DataRow In SearchTable.Rows

                    ' Fields are written in the same order as the header and the indexes
                    ' Load_SearchDatatable reads. The FileName column is left out and rebuilt on
                    ' load.
                    fs.WriteLine(Row("Case") & vbTab & Row("Artist") & vbTab & Row("Title") & vbTab & Row("Genre") _
                                 & vbTab & Row("DiskID") & vbTab & Row("FilePath") & vbTab & Row("Media") & vbTab & Row("Track_ID"))

                    i += 1

                    If (i Mod 1000) = 0 Then System.Threading.Thread.Sleep(3)

                Next

            End Using

            CopySearch_db(_dbFileName)

        End Sub

        ''' <summary>
        ''' Deletes any earlier copy in the documents folder, then copies the file. FileCopy throws
        ''' if the source does not exist.
        ''' </summary>
        Public Sub CopySearch_db(ByVal CopyFileFrom As String)

            Dim DocumentFilePath As String
            DocumentFilePath = MyDocumentsAppFolder & "\Search_db.tsv"

            If Basicfunctions.File_Exists(DocumentFilePath, False) Then Kill(DocumentFilePath)
            FileCopy(CopyFileFrom, DocumentFilePath)

        End Sub


        ''' <summary>
        ''' Runs one search over the whole table and raises DoSearch_FoundItem for each hit and
        ''' DoSearch_Done at the end. The all-words mode also raises DoSearch_Process every 4000
        ''' rows. All-words mode keeps a row only if every word appears in at least one field whose
        ''' option is "True"; the other mode needs the whole text in one such field. Rows with Media
        ''' "INACTIVE" are skipped in both modes.
        ''' </summary>
        Public Sub Do_Search_Go()

            Dim i As Integer
            Dim Row As DataRow

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)
            ' Setting the property clears any cancel request left over from before this search
            ' started.
            CancelSearch = False

            Dim Count As Integer = 0

            Dim RowCount As Integer = SearchTable.Rows.Count
            Dim TrimmedSearchString As String = ""

            Dim Record As Record1

            Dim CaseName As String

            ' With the enhanced filter, the text is reduced the same way as the fields: lower
            ' case, with punctuation and filler words removed. Otherwise only apostrophes are
            ' dropped, to match the apostrophe stripping applied to the fields.
            If SearchOptions.Search_Options.EnhancedFilter Then
                TrimmedSearchString = GetAlphanumerics(_Search_String)
            Else
                TrimmedSearchString = _Search_String.Replace("'", "")
            End If

            Dim LoggedIn As Boolean = _KCP_LoggedIn
            Dim SubscriptionOK As Boolean = _KCP_SubscriptionOK

            Record = Nothing

            If ModData.Config.SearchAllWords Then

                ' Split returns a new array sized to the word count, so the declared size does not
                ' limit the words. Two spaces in a row produce an empty word, and InStr reports an
                ' empty word as found in any non-empty field.
                Dim StringArray(10) As String

                ' The search uses small search words to find track like track containing "And" in 
                ' the search results. Owing to slow searches built in to the function.
                StringArray = Split(LCase(TrimmedSearchString), " ", -1, CompareMethod.Text)

                ' Waits while ModData.CaseLoading is set, both before the scan and before each
                ' row, pausing the search for as long as the flag stays set.
                While ModData.CaseLoading
                    System.Threading.Thread.Sleep(20)
                End While

                i = 0

                Try

                    For Each Row In SearchTable.Rows

                        While ModData.CaseLoading
                            System.Threading.Thread.Sleep(20)
                        End While

                        Dim Do_filter As Boolean = True

                        Record.Ind = ""
                        Record.Artist = Row("Artist")
                        Record.Track = Row("Title")
                        Record.Genre = Row("Genre")
                        Record.FileName = Row("FilePath")
                        Record.SaveTime = ""
                        Record.MediaType = Row("Media")

                        CaseName = Row("Case")
                        Record.DiscID = Row("DiskID")
                        i += 1

                        ' Store-marked rows are dropped when the hide option is on. In this mode
                        ' they are also dropped when store search is off.
                        If Record.MediaType <> "INACTIVE" And Not (ModData.Config.Select_A_TrackHideCase And InStr(CaseName, Chr(187), CompareMethod.Text) > 0) Then

                            If InStr(CaseName, Chr(187), CompareMethod.Text) > 0 And ModData.Config.Select_A_TrackSearchStore = False Then

                            Else
                                For Each SearchWord As String In StringArray
                                    If SearchOptions.Search_Options.EnhancedFilter Then
                                        ' In VB, And binds tighter than Or, so each line pairs one
                                        ' field with its option. InStr returns an Integer
                                        ' position: And with True (-1) keeps it non-zero when the
                                        ' word is found, and And with False gives 0. A field
                                        ' therefore only counts when its option is "True".
                                        ' Do_filter starts as True, and any word that matches no
                                        ' enabled field turns it off.
                                        If InStr(Trim(GetAlphanumerics(Record.Artist)), SearchWord, CompareMethod.Text) And (SearchOptions.Search_Options.Artist = "True") _
                                           Or InStr(Trim(GetAlphanumerics(Record.Track)), SearchWord, CompareMethod.Text) And (SearchOptions.Search_Options.Title = "True") _
                                           Or InStr(Trim(GetAlphanumerics(Record.Genre)), SearchWord, CompareMethod.Text) And (SearchOptions.Search_Options.Genre = "True") _
                                           Or InStr(Trim(GetAlphanumerics(Record.FileName)), SearchWord, CompareMethod.Text) And (SearchOptions.Search_Options.File_Name = "True") _
                                           Or InStr(Trim(GetAlphanumerics(Record.DiscID)), SearchWord, CompareMethod.Text) And (SearchOptions.Search_Options.DiskID = "True") Then

                                        Else
                                            Do_filter = False
                                        End If
                                    Else
                                        If InStr(Trim(LCase(Record.Artist.Replace("'", ""))), SearchWord, CompareMethod.Text) And (SearchOptions.Search_Options.Artist = "True") _
                                           Or InStr(Trim(LCase(Record.Track.Replace("'", ""))), SearchWord, CompareMethod.Text) And (SearchOptions.Search_Options.Title = "True") _
                                           Or InStr(Trim(LCase(Record.Genre.Replace("'", ""))), SearchWord, CompareMethod.Text) And (SearchOptions.Search_Options.Genre = "True") _
                                           Or InStr(Trim(LCase(Record.FileName.Replace("'", ""))), SearchWord, CompareMethod.Text) And (SearchOptions.Search_Options.File_Name = "True") _
                                           Or InStr(Trim(LCase(Record.DiscID.Replace("'", ""))), SearchWord, CompareMethod.Text) And (SearchOptions.Search_Options.DiskID = "True") Then

                                        Else
                                            Do_filter = False
                                        End If
                                    End If
                                Next

                                If Do_filter Then

                                    ' Each of the three checks below raises its own report. A row
                                    ' that meets more than one of them is reported, and counted,
                                    ' once per check it meets.
                                    If (ModData.Config.Select_A_TrackSearchStore = True And ModData.Options.Select_A_Track = True) Or (LoggedIn = True And SubscriptionOK = True) Then

                                        ' Entries with Media "B", or listed in the bad-tracks log,
                                        ' are left out. Rows of the cloud store case pass
                                        ' regardless.
                                        If Not Record.MediaType = "B" And Not CheckForBadFileEntryInLog(Record.FileName) Or (Trim(CaseName) = "Karaoke Cloud Store") Then
                                            ' A K or V entry whose file is missing is still
                                            ' reported, with Media set to "X".
                                            If File_Exists(Record.FileName, False) = False And (Record.MediaType.ToLower = "k" Or Record.MediaType.ToLower = "v") Then
                                                Record.MediaType = "X"
                                            End If
                                            RaiseEventSafe(DoSearch_FoundItemEvent, New Object() {Trim(Record.Artist), Trim(Record.Track), Trim(Record.Genre), Trim(Record.FileName), Trim(CaseName), Record.MediaType, Record.DiscID})
                                            Count += 1
                                        End If

                                        If ModData.Config.Select_A_TrackSearchStore = True Then
                                            ' Store rows (Chr(187) in the case name) pass without
                                            ' a file check. Other rows need an existing file that
                                            ' is not "B" and is not in the bad-tracks log.
                                            If File_Exists(Record.FileName, False) = True And Not Record.MediaType = "B" And CheckForBadFileEntryInLog(Record.FileName) = False Or InStr(CaseName, Chr(187), CompareMethod.Binary) > 0 Then
                                                RaiseEventSafe(DoSearch_FoundItemEvent, New Object() {Trim(Record.Artist), Trim(Record.Track), Trim(Record.Genre), Trim(Record.FileName), Trim(CaseName), Record.MediaType, Record.DiscID})
                                                Count += 1
                                            End If
                                        End If

                                        If LoggedIn = True And SubscriptionOK = True Then
                                            ' With login and subscription both valid, cloud-case
                                            ' rows pass without a file check.
                                            If (File_Exists(Record.FileName, False) = True And Not Record.MediaType = "B" And CheckForBadFileEntryInLog(Record.FileName) = False) Or Trim(CaseName) = "Karaoke Cloud Pro" Then
                                                RaiseEventSafe(DoSearch_FoundItemEvent, New Object() {Trim(Record.Artist), Trim(Record.Track), Trim(Record.Genre), Trim(Record.FileName), Trim(CaseName), Record.MediaType, Record.DiscID})
                                                Count += 1
                                            End If
                                        End If

                                    Else

                                        ' With neither store search nor a subscription, any entry
                                        ' that is not "B" and not in the log is reported. Its
                                        ' Media becomes "X" when the file is missing.
                                        If Not Record.MediaType = "B" And CheckForBadFileEntryInLog(Record.FileName) = False Then

                                            If File_Exists(Record.FileName, False) = False Then
                                                Record.MediaType = "X"
                                            End If
                                            RaiseEventSafe(DoSearch_FoundItemEvent, New Object() {Trim(Record.Artist), Trim(Record.Track), Trim(Record.Genre), Trim(Record.FileName), Trim(CaseName), Record.MediaType, Record.DiscID})

                                            Count += 1
                                        End If
                                    End If

                                End If
                            End If

                        End If

                        If _CancelSearch = True Then

                            _CancelSearch = False
                            Threading.Monitor.Exit(SearchTable)
                            IsBusy = False
                            RaiseEventSafe(DoSearch_DoneEvent, New Object() {True})

                            Exit Sub
                        End If

                        If _Exit Then Exit Sub

                        ' Every 2000 rows the search sleeps for 10 ms in low-priority mode, or 3
                        ' ms otherwise. On 100,000 rows that is 50 pauses: 500 ms in total against
                        ' 150 ms.
                        If ModData.Config.LowSearchPriority Then
                            If (i Mod 2000) = 0 Then System.Threading.Thread.Sleep(10)
                        Else
                            If (i Mod 2000) = 0 Then System.Threading.Thread.Sleep(3)
                        End If

                        ' For example, 8000 of 20,000 rows gives 40.
                        If (i Mod 4000) = 0 Then RaiseEventSafe(DoSearch_ProcessEvent, New Object() {CInt((i / RowCount) * 100)})

                        ' The limit is checked once per row, after all of that row's reports. A
                        ' row counted three times that arrives at 1499 ends the search at 1502.
                        If Count >= 1500 Then

                            RaiseEventSafe(DoSearch_MaximumExcededEvent, New Object() {1500})
                            Exit For

                        End If

                    Next

                Catch

                End Try

            Else

                ' This mode compares the whole prepared text, and the fields always go through
                ' GetAlphanumerics here, even with the enhanced filter off. It never marks missing
                ' files with "X". The 1500 limit is only checked for rows that pass the INACTIVE
                ' and hide tests.
                i = 0

                While ModData.CaseLoading
                    System.Threading.Thread.Sleep(20)
                End While

                Try

                    For Each Row In SearchTable.Rows

                        While ModData.CaseLoading
                            System.Threading.Thread.Sleep(20)
                        End While

                        i += 1

                        Record.Ind = ""
                        Record.Artist = Row("Artist")
                        Record.Track = Row("Title")
                        Record.Genre = Row("Genre")
                        Record.FileName = Row("FilePath")
                        Record.SaveTime = ""
                        Record.MediaType = Row("Media")
                        Record.DiscID = Row("DiskID")

                        CaseName = Row("Case")

                        If Record.MediaType <> "INACTIVE" And Not (ModData.Config.Select_A_TrackHideCase And InStr(CaseName, Chr(187), CompareMethod.Text) > 0) Then

                            If (InStr(Trim(GetAlphanumerics(Record.Artist)), LCase(TrimmedSearchString), CompareMethod.Text) And (SearchOptions.Search_Options.Artist = "True") _
                                Or InStr(Trim(GetAlphanumerics(Record.Track)), LCase(TrimmedSearchString), CompareMethod.Text) And (SearchOptions.Search_Options.Title = "True") _
                                Or InStr(Trim(GetAlphanumerics(Record.Genre)), LCase(TrimmedSearchString), CompareMethod.Text) And (SearchOptions.Search_Options.Genre = "True") _
                                Or InStr(Trim(GetAlphanumerics(Record.FileName)), LCase(TrimmedSearchString), CompareMethod.Text) And (SearchOptions.Search_Options.File_Name = "True") _
                                Or InStr(Trim(GetAlphanumerics(Record.DiscID)), LCase(TrimmedSearchString), CompareMethod.Text) And (SearchOptions.Search_Options.DiskID = "True")) Then

                                If ModData.Config.Select_A_TrackSearchStore = True Or (LoggedIn = True And SubscriptionOK = True) Then

                                    If ModData.Config.Select_A_TrackSearchStore = True Then
                                        If File_Exists(Record.FileName, False) = True And Not Record.MediaType = "B" And CheckForBadFileEntryInLog(Record.FileName) = False Or InStr(CaseName, Chr(187), CompareMethod.Binary) > 0 Then
                                            RaiseEventSafe(DoSearch_FoundItemEvent, New Object() {Trim(Record.Artist), Trim(Record.Track), Trim(Record.Genre), Trim(Record.FileName), Trim(CaseName), Record.MediaType, Record.DiscID})
                                            Count += 1
                                        End If
                                    End If

                                    If LoggedIn = True And SubscriptionOK = True Then
                                        If (File_Exists(Record.FileName, False) = True And Not Record.MediaType = "B" And CheckForBadFileEntryInLog(Record.FileName) = False) Or Trim(CaseName) = "Karaoke Cloud Pro" Then
                                            RaiseEventSafe(DoSearch_FoundItemEvent, New Object() {Trim(Record.Artist), Trim(Record.Track), Trim(Record.Genre), Trim(Record.FileName), Trim(CaseName), Record.MediaType, Record.DiscID})
                                            Count += 1
                                        End If
                                    End If

                                Else

                                    ' Here a row is reported only if its file exists, its Media is
                                    ' not "B", and it is not in the bad-tracks log.
                                    If File_Exists(Record.FileName, False) = True And Not Record.MediaType = "B" And CheckForBadFileEntryInLog(Record.FileName) = False Then
                                        RaiseEventSafe(DoSearch_FoundItemEvent, New Object() {Trim(Record.Artist), Trim(Record.Track), Trim(Record.Genre), Trim(Record.FileName), Trim(CaseName), Record.MediaType, Record.DiscID})
                                        Count += 1
                                    End If

                                End If

                            End If

                            If Count >= 1500 Then

                                RaiseEventSafe(DoSearch_MaximumExcededEvent, New Object() {1500})
                                Exit For

                            End If

                        End If

                        If _CancelSearch = True Then

                            _CancelSearch = False
                            Threading.Monitor.Exit(SearchTable)
                            IsBusy = False
                            RaiseEventSafe(DoSearch_DoneEvent, New Object() {True})

                            Exit Sub
                        End If

                        If _Exit Then Exit Sub

                        If ModData.Config.LowSearchPriority Then
                            If (i Mod 2000) = 0 Then System.Threading.Thread.Sleep(10)
                        Else
                            If (i Mod 2000) = 0 Then System.Threading.Thread.Sleep(3)
                        End If

                    Next

                Catch

                End Try

            End If


            ' Reached after the last row, after the 1500 limit, or after an exception in the scan.
            ' The empty Catch swallows the exception, so the search still ends normally.
            RaiseEventSafe(DoSearch_DoneEvent, New Object() {True})
            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub

        ''' <summary>
        ''' Refreshes the one case named by CaseName from its .krc file. First, all of the case's
        ''' rows are set to INACTIVE. Then each record in the file reactivates the first row of that
        ''' case with the same FilePath, setting Media from the file's type. Records with no
        ''' matching row are appended with the next Track_ID and an empty FileName. Rows whose
        ''' records are no longer in the file stay INACTIVE.
        ''' </summary>
        Public Sub Do_UpdateCase()

            Dim SortString As String
            Dim TotalTracks As Integer
            Dim ProcessedTracks As Integer
            Dim TotalEntrys As Integer
            Dim CaseName As String
            Dim BadFileName As Boolean
            Dim Record As Record1
            Dim FileExt As String
            Dim FileName As String
            Dim DirName As String
            Dim FilePath As String
            Dim FileToOpen As String

            Dim V1 As Single
            Dim f As FileStream = Nothing
            Dim r As BinaryReader = Nothing
            Dim SS As Long

            Dim RecrodCount As Integer = 0
            Dim cmd As SqlClient.SqlCommand
            Dim con As SqlClient.SqlConnection

            Dim LastTrack_ID As String

            Dim TDSD As DataRow()
            Dim rows As DataRow()

            Dim SqlString As String
            Dim T_ID = 0
            Dim Tles_Table As DataTable
            Dim TestCommon As String

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)

            TestCommon = _CaseName

            SortString = GetUserPath.GetUserDataPath() & "\Cytevel\Library\"
            ProcessedTracks = 0
            TotalEntrys = 0
            TotalTracks = 0

            Record = Nothing

            ' Normalises quote escaping for the Select filter by undoing an already doubled quote
            ' first. For example, both "Rock 'n' Roll" and "Rock ''n'' Roll" end up as Rock ''n''
            ' Roll.
            TestCommon = TestCommon.Replace("''", "'")
            TestCommon = TestCommon.Replace("'", "''")

            SqlString = "Case = '" & TestCommon & "'"
            LastTrack_ID = GetMax_Track_ID()

            Try

                TDSD = SearchTable.Select(SqlString)

                If TDSD.Length > 0 Then

                    For Each row In TDSD
                        ProcessedTracks += 1
                        row("Media") = "INACTIVE"
                        If (ProcessedTracks Mod 2000) = 0 Then System.Threading.Thread.Sleep(3)
                    Next

                    If _Exit Then Exit Sub

                End If

                ' Turns the escaped name back into the real case name, which is used for the file
                ' path and for appended rows.
                CaseName = TestCommon.Replace("''", "'")
                FileName = CaseName

                ' A name with the Chr(187) prefix, such as Chr(187) & " Pop", maps to Pop.krc in
                ' the store subfolder under Library. Any other name maps to Name.krc directly
                ' under Library.
                If InStr(CaseName, Chr(187), CompareMethod.Text) Then
                    FileName = CaseName.Replace(Chr(187) & " ", "Select-A-Track\")
                End If


                FileName = FileName & ".krc"
                FileName = SortString & FileName
                FileToOpen = FileName

                ProcessedTracks = 0

                V1 = FreeFile()
                f = New FileStream(FileToOpen, FileMode.Open, FileAccess.Read)
                r = New BinaryReader(f)
                ' go to beginning of file
                r.BaseStream.Seek(0, SeekOrigin.Begin)
                SS = f.Length

                ProcessedTracks = 0

                While f.Position < SS

                    Record.Ind = r.ReadString
                    Record.Artist = r.ReadString
                    Record.Track = r.ReadString
                    Record.Genre = r.ReadString
                    Record.FileName = r.ReadString
                    Record.SaveTime = r.ReadString
                    Record.MediaType = r.ReadString
                    Record.DiscID = r.ReadString

                    ProcessedTracks += 1

                    Dim Do_findCase As Boolean = False

                    ' Matches by FilePath within the case rows selected earlier. With n rows and m
                    ' records, this costs up to n×m comparisons.
                    For Each Drow As DataRow In TDSD

                        If Drow("FilePath") = Record.FileName Then

                            ' If the file exists, Media becomes V for video, K for CDG, .zip or
                            ' .cbk files, and A otherwise. If the file is missing, the row stays
                            ' INACTIVE unless the case is one of the two cloud cases, which get
                            ' KCP or KC.
                            If File.Exists(Record.FileName) Then
                                If Not MiscSubs.IsVideo(Record.FileName) = "" Then
                                    Drow("Media") = "V"
                                Else
                                    If MiscSubs.CheckIfCDG(Record.FileName) Or Path.GetExtension(Record.FileName).ToLower = ".zip" Or Path.GetExtension(Record.FileName).ToLower = ".cbk" Then
                                        Drow("Media") = "K"
                                    Else
                                        Drow("Media") = "A"
                                    End If
                                End If
                            Else
                                If CaseName.ToLower = "karaoke cloud pro" Then
                                    Drow("Media") = "KCP"
                                ElseIf CaseName.ToLower = "karaoke cloud store" Then
                                    Drow("Media") = "KC"
                                End If
                            End If

                            If (ProcessedTracks Mod 2000) = 0 Then System.Threading.Thread.Sleep(3)

                            Do_findCase = True

                            Exit For

                        End If

                    Next


                    ' Appended rows keep the Media stored in the file, not the type test above.
                    ' Each append adds one to LastTrack_ID; for example, a maximum of 900 and
                    ' three new records give 901, 902 and 903.
                    If Do_findCase = False Then
                        LastTrack_ID += 1
                        SearchTable.Rows.Add(Record.Artist, Record.Track, Record.Genre, Record.FileName, CaseName, "", Record.MediaType, Record.DiscID, LastTrack_ID)
                    End If

                    If (ProcessedTracks Mod 1000) = 0 Then
                        System.Threading.Thread.Sleep(3)
                    End If

                End While

                r.Close()
                f.Close()
                f.Dispose()

                If Timmer_Running = False Then Start_Timer()

                SaveCountdown = 10

                RaiseEventSafe(DoUpdateSearchDB_DoneEvent, New Object() {True, ""})

            Catch ex As Exception

                ' A missing case file ends up here after the rows have already been marked, so the
                ' case stays INACTIVE until a later refresh succeeds.
                RaiseEventSafe(DoUpdateSearchDB_DoneEvent, New Object() {False, ex.Message})

            Finally
                If r IsNot Nothing Then r.Close()
                If f IsNot Nothing Then f.Close()
            End Try

            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub

        ''' <summary>
        ''' Returns the highest numeric Track_ID in the table, or 0 when there is none; blank and
        ''' non-numeric IDs are skipped. Every append path adds one to this value, so the IDs a job
        ''' adds stay above all existing numeric ones. On shutdown it returns early with 0.
        ''' </summary>
        Public Function GetMax_Track_ID() As Integer

            Dim y As Integer
            Dim T_ID As Integer

            y = My.Computer.Clock.TickCount

            Dim Row_count As Integer = 0
            Dim Lngth As Integer = 0

            T_ID = 0

            For Each Row As DataRow In SearchTable.Rows

                If Not Row("Track_ID") Is Nothing Then

                    Dim Data As String

                    Data = Row("Track_ID")

                    If Not Data = "" Then
                        If IsNumeric(Data) Then
                            If CInt(Data) > T_ID Then
                                T_ID = CInt(Data)
                            End If
                        End If
                    End If

                End If

                Row_count += 1

                If (Row_count Mod 2000) = 0 Then System.Threading.Thread.Sleep(3)

                If _Exit Then Exit Function

            Next

            Lngth = My.Computer.Clock.TickCount - y

            GetMax_Track_ID = T_ID

        End Function

        ''' <summary>
        ''' Refreshes every store case from the .krc files directly inside the store subfolder.
        ''' First, all rows whose case name contains the Chr(187) prefix are set to INACTIVE. Each
        ''' record then reactivates, with Media "SAT", the first row of its case that has the same
        ''' DiscID. Unmatched records are appended with the next ID. Store cases whose file is gone
        ''' stay INACTIVE.
        ''' </summary>
        Public Sub Do_UpdateS_A_T()

            Dim CountFiles As Integer
            Dim TDSD As DataRow()
            Dim rows As DataRow()

            Dim SqlString As String
            Dim T_ID As String
            Dim Tles_Table As DataTable
            Dim Row As DataRow

            Dim SortString As String
            Dim TotalTracks As Integer
            Dim ProcessedTracks As Integer
            Dim TotalEntrys As Integer
            Dim CaseName As String
            Dim BadFileName As Boolean
            Dim Record As Record1
            Dim FileExt As String
            Dim FileName As String
            Dim DirName As String
            Dim FilePath As String
            Dim FileToOpen As String
            Dim SqlSrringCaseName As String
            Dim V1 As Single
            Dim f As FileStream = Nothing
            Dim r As BinaryReader = Nothing
            Dim SS As Long

            Dim RecrodCount As Integer = 0
            Dim cmd As SqlClient.SqlCommand
            Dim con As SqlClient.SqlConnection
            Dim LastTrack_ID As String

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)

            SortString = GetUserPath.GetUserDataPath() & "\Cytevel\Library\Select-A-Track\"
            TotalTracks = 0

            ProcessedTracks = 0
            TotalEntrys = 0

            Record = Nothing

            ' LIKE with % on both sides finds the prefix plus a space anywhere in the case name.
            SqlString = "Case LIKE '%" & Chr(187) & " %'"

            LastTrack_ID = GetMax_Track_ID()

            Try

                ' Without the folder this ends in the Catch below, which reports it and clears IsBusy.
                TotalTracks = IO.Directory.GetFiles(SortString, "*.krc", IO.SearchOption.TopDirectoryOnly).Count

                TDSD = SearchTable.Select(SqlString)

                If TDSD.Length > 0 Then

                    For Each Row In TDSD

                        ProcessedTracks += 1
                        Row("Media") = "INACTIVE"

                        If (ProcessedTracks Mod 2000) = 0 Then System.Threading.Thread.Sleep(3)

                        If _Exit Then Exit Sub

                    Next

                End If

                For Each FilePath In IO.Directory.GetFiles(SortString, "*.krc", IO.SearchOption.TopDirectoryOnly)

                    FileExt = Path.GetExtension(FilePath)
                    DirName = Path.GetDirectoryName(FilePath)
                    CaseName = ""
                    CaseName = Chr(187) & " " & DecodeReserveCharacters(Path.GetFileNameWithoutExtension(FilePath))

                    FileName = FilePath
                    FileToOpen = FilePath

                    If FileExt.ToLower = ".krc" Then

                        ' Single quotes are doubled so that a name such as "Rock 'n' Roll" stays a
                        ' valid filter literal.
                        SqlSrringCaseName = "Case = '" & CaseName.Replace("'", "''") & "'"
                        TDSD = SearchTable.Select(SqlSrringCaseName)

                        ' A read failure ends only this file. The rest of the folder is still
                        ' processed, and this case's rows that were not reached stay INACTIVE.
                        Try

                            V1 = FreeFile()

                            f = New FileStream(FileToOpen, FileMode.Open, FileAccess.Read)
                            r = New BinaryReader(f)
                            ' go to beginning of file
                            r.BaseStream.Seek(0, SeekOrigin.Begin)
                            SS = f.Length

                            ProcessedTracks = 0

                            While f.Position < SS

                                Record.Ind = r.ReadString
                                Record.Artist = r.ReadString
                                Record.Track = r.ReadString
                                Record.Genre = r.ReadString
                                Record.FileName = r.ReadString
                                Record.SaveTime = r.ReadString
                                Record.MediaType = r.ReadString
                                Record.DiscID = r.ReadString

                                ProcessedTracks += 1

                                Dim Do_findCase As Boolean = False

                                For Each Drow As DataRow In TDSD

                                    ' Store rows are matched by DiscID, not by FilePath as in
                                    ' Do_UpdateCase.
                                    If Drow("DiskID") = Record.DiscID Then

                                        Drow("Media") = "SAT"

                                        If (ProcessedTracks Mod 2000) = 0 Then System.Threading.Thread.Sleep(3)

                                        Do_findCase = True

                                        Exit For

                                    End If

                                Next


                                If Do_findCase = False Then
                                    LastTrack_ID += 1
                                    SearchTable.Rows.Add(Record.Artist, Record.Track, Record.Genre, Record.FileName, CaseName, "", Record.MediaType, Record.DiscID, LastTrack_ID)
                                End If

                                ' Sleeps every 100 records here, ten times as often as
                                ' Do_UpdateCase does.
                                If (ProcessedTracks Mod 100) = 0 Then
                                    System.Threading.Thread.Sleep(3)
                                End If

                                If _Exit Then Exit Sub

                            End While

                            r.Close()
                            f.Close()
                            f.Dispose()

                        Catch ex As Exception

                        Finally
                            If r IsNot Nothing Then r.Close()
                            If f IsNot Nothing Then f.Close()
                        End Try

                    End If

                    If _Exit Then Exit Sub

                Next

                If Timmer_Running = False Then Start_Timer()

                SaveCountdown = 10

                RaiseEventSafe(DoUpdateSearchDB_DoneEvent, New Object() {True, ""})

            Catch ex As Exception

                RaiseEventSafe(DoUpdateSearchDB_DoneEvent, New Object() {False, ex.Message})

            End Try

            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub

        ''' <summary>
        ''' Takes the store-marked rows out of the table, selecting them with the same LIKE filter
        ''' as Do_UpdateS_A_T, then schedules a save.
        ''' </summary>
        Public Sub Do_RemoveS_A_T()

            Dim TDSD As DataRow()
            Dim rows As DataRow()
            Dim ProcessedTracks As Integer
            Dim SqlString As String
            Dim Row As DataRow

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)

            ProcessedTracks = 0
            SqlString = "Case LIKE '%" & Chr(187) & " %'"

            Try
                TDSD = SearchTable.Select(SqlString)

                If TDSD.Length > 0 Then

                    For Each Row In TDSD
                        ProcessedTracks += 1
                        Row.Delete()
                        Row("Media") = "INACTIVE"
                        If (ProcessedTracks Mod 2000) = 0 Then System.Threading.Thread.Sleep(3)
                        If _Exit Then Exit Sub
                    Next

                End If

                If Timmer_Running = False Then Start_Timer()

                SaveCountdown = 10
                RaiseEventSafe(DoUpdateSearchDB_DoneEvent, New Object() {True, ""})

            Catch ex As Exception
                RaiseEventSafe(DoUpdateSearchDB_DoneEvent, New Object() {False, ex.Message})
            End Try

            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub

        ''' <summary>
        ''' Sets every row of the cloud case to INACTIVE. The rows stay in the table and in the
        ''' saved file, and Do_UpdateCase on that case can reactivate them.
        ''' </summary>
        Sub Do_RemoveCloud()

            Dim TDSD As DataRow()
            Dim rows As DataRow()

            Dim SqlString As String
            Dim T_ID As String
            Dim Tles_Table As DataTable
            Dim Row As DataRow
            Dim con As SqlClient.SqlConnection
            Dim CaseKarakiCloud As String
            Dim ProcessedTracks As Integer

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)

            CaseKarakiCloud = "Karaoke Cloud Pro"

            ProcessedTracks = 0
            ' The case name is a fixed literal with no quotes, so it needs no escaping.
            SqlString = "Case = '" & CaseKarakiCloud & "'"

            Try

                TDSD = SearchTable.Select(SqlString)

                If TDSD.Length > 0 Then

                    For Each Row In TDSD
                        ProcessedTracks += 1
                        Row("Media") = "INACTIVE"
                        If (ProcessedTracks Mod 2000) = 0 Then System.Threading.Thread.Sleep(3)
                        If _Exit Then Exit Sub
                    Next

                End If

                If Timmer_Running = False Then Start_Timer()

                SaveCountdown = 10
                RaiseEventSafe(DoUpdateSearchDB_DoneEvent, New Object() {True, ""})

            Catch ex As Exception
                RaiseEventSafe(DoUpdateSearchDB_DoneEvent, New Object() {False, ex.Message})
            End Try

            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub

        ''' <summary>
        ''' Sets every row of the case named by CaseName to INACTIVE. The case comes back through
        ''' Do_UpdateCase.
        ''' </summary>
        Sub Do_RemoveCase()

            Dim TDSD As DataRow()
            Dim rows As DataRow()

            Dim SqlString As String
            Dim ProcessedTracks As Integer
            Dim Row As DataRow
            Dim CaseName As String

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)

            CaseName = _CaseName
            ProcessedTracks = 0

            SqlString = "Case = '" & CaseName.Replace("''", "'").Replace("'", "''") & "'"

            Try

                TDSD = SearchTable.Select(SqlString)

                If TDSD.Length > 0 Then

                    For Each Row In TDSD
                        ProcessedTracks += 1
                        Row("Media") = "INACTIVE"
                        If (ProcessedTracks Mod 2000) = 0 Then System.Threading.Thread.Sleep(3)
                        If _Exit Then Exit Sub
                    Next

                End If

                If Timmer_Running = False Then Start_Timer()

                SaveCountdown = 10
                RaiseEventSafe(DoUpdateSearchDB_DoneEvent, New Object() {True, ""})

            Catch ex As Exception
                RaiseEventSafe(DoUpdateSearchDB_DoneEvent, New Object() {False, ex.Message})
            End Try

            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub

        ''' <summary>
        ''' When EditStatus is "Edited", overwrites every row that matches TrackData.FilePath in the
        ''' case named by CaseName. "New" and any other value change nothing here. Failures are
        ''' swallowed, and this job raises no event.
        ''' </summary>
        Sub Do_UpdateTrack()

            Dim TDSD As DataRow()
            Dim rows As DataRow()
            Dim con As SqlClient.SqlConnection
            Dim ProcessedTracks As Integer
            Dim SqlString As String
            Dim Row As DataRow
            Dim CaseName As String

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)

            CaseName = _CaseName
            ProcessedTracks = 0

            SqlString = "FilePath = '" & TrackData.FilePath.Replace("''", "'").Replace("'", "''") & "' AND Case = '" & CaseName.Replace("''", "'").Replace("'", "''") & "'"

            Try

                TDSD = SearchTable.Select(SqlString)

                If TDSD.Length > 0 Then

                    For Each Row In TDSD

                        ' UpdateTrackCount is a field, so the count carries across calls; the 3 ms
                        ' pause comes once per 2000 updated rows in total.
                        UpdateTrackCount += 1

                        If TrackData.EditStatus = "Edited" Then
                            Row("Artist") = TrackData.Artist
                            Row("Title") = TrackData.Track
                            Row("Genre") = TrackData.Genre
                            Row("FilePath") = TrackData.FilePath
                            Row("FileName") = TrackData.FileName
                            Row("Media") = TrackData.MediaType
                            Row("DiskID") = TrackData.DiscID
                        ElseIf TrackData.EditStatus = "New" Then

                        End If

                        If UpdateTrackCount > 2000 Then
                            System.Threading.Thread.Sleep(3)
                            UpdateTrackCount = 0
                        End If

                        If _Exit Then Exit Sub

                    Next

                End If


                If Timmer_Running = False Then Start_Timer()

                SaveCountdown = 10

            Catch ex As Exception
            End Try

            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub

        Dim UpdateTrackCount As Integer
        Dim RemoveTrackCount As Integer
        Dim LastUpdateIndex As Integer


        ''' <summary>
        ''' Of the rows matching TrackData.FilePath, only those in the case named by CaseName are
        ''' set to INACTIVE, and only when EditStatus is "Remove". It sets no SaveCountdown, so the
        ''' change reaches the file with the next save scheduled by another job or edit.
        ''' </summary>
        Sub Do_RemoveTrack()

            Dim TDSD As DataRow()
            Dim rows As DataRow()
            Dim con As SqlClient.SqlConnection
            Dim ProcessedTracks As Integer
            Dim SqlString As String
            Dim Row As DataRow
            Dim CaseName As String

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)

            CaseName = _CaseName


            SqlString = "FilePath = '" & TrackData.FilePath.Replace("''", "'").Replace("'", "''") & "'"

            Try

                TDSD = SearchTable.Select(SqlString)

                If TDSD.Length > 0 Then

                    For Each Row In TDSD

                        RemoveTrackCount += 1

                        ' This case test is an exact comparison, unlike the normalised filter
                        ' strings used elsewhere, so CaseName must be the plain case name.
                        If Row("Case") = CaseName Then
                            If TrackData.EditStatus = "Remove" Then
                                Row("Media") = "INACTIVE"
                            End If
                        End If

                        If RemoveTrackCount > 200 Then
                            System.Threading.Thread.Sleep(3)
                            RemoveTrackCount = 0
                        End If

                        If _Exit Then Exit Sub

                    Next

                End If

            Catch ex As Exception

            End Try

            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub

        ''' <summary>
        ''' Finds the Track_ID for the file path in Search_String. With CaseName set, the result is
        ''' the ID of the last matching row in that case. With CaseName blank, all matching IDs are
        ''' joined; for example "12, 40" when the path is in two cases. An empty path or no match
        ''' leaves Track_ID blank.
        ''' </summary>
        Sub Do_GetID_Go()

            Dim TDSD As DataRow()
            Dim rows As DataRow()
            Dim con As SqlClient.SqlConnection
            Dim ProcessedTracks As Integer
            Dim SqlString As String
            Dim Row As DataRow
            Dim CaseName As String

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)

            CaseName = _CaseName
            ' Only quotes are escaped here, without the un-doubling step used elsewhere, so the
            ' path must be passed unescaped.
            SqlString = "FilePath = '" & _Search_String.Replace("'", "''") & "'"

            _Track_ID = ""

            If Not _Search_String = "" Then
                Try

                    TDSD = SearchTable.Select(SqlString)

                    If TDSD.Length > 0 Then

                        For Each Row In TDSD

                            ProcessedTracks += 1

                            If Not CaseName = "" Then
                                If Row("Case") = CaseName Then
                                    _Track_ID = Row("Track_ID")
                                End If
                            Else
                                If _Track_ID = "" Then
                                    _Track_ID = Row("Track_ID")
                                Else
                                    _Track_ID = _Track_ID & ", " & Row("Track_ID")
                                End If
                            End If

                            If ProcessedTracks > 200 Then
                                System.Threading.Thread.Sleep(3)
                                ProcessedTracks = 0
                            End If

                            If _Exit Then Exit Sub

                        Next

                    End If

                Catch ex As Exception

                End Try

            End If

            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub

        ''' <summary>
        ''' Fills Track_ID_Search_Result from the row whose Track_ID equals the Track_ID property as
        ''' text, so "007" does not find "7". If several rows share the ID, the last one wins.
        ''' Track_ID is cleared afterwards, so the property reads blank once the lookup ends.
        ''' </summary>
        Public Sub Get_TrackDataFromID()

            Dim TDSD As DataRow()
            Dim rows As DataRow()
            Dim con As SqlClient.SqlConnection
            Dim ProcessedTracks As Integer
            Dim SqlString As String
            Dim Row As DataRow

            IsBusy = True
            Threading.Monitor.Enter(SearchTable)

            MyTrackRecord.Artist = ""
            MyTrackRecord.Track = ""
            MyTrackRecord.Genre = ""
            MyTrackRecord.FilePath = ""
            MyTrackRecord.InCase = ""
            MyTrackRecord.FileName = ""
            MyTrackRecord.MediaType = ""
            MyTrackRecord.DiscID = ""
            MyTrackRecord.Track_ID = ""

            SqlString = "Track_ID = '" & _Track_ID.Replace("'", "''") & "'"

            If Not _Track_ID = "" Then
                Try

                    TDSD = SearchTable.Select(SqlString)

                    If TDSD.Length > 0 Then

                        For Each Row In TDSD

                            MyTrackRecord.Artist = Row("Artist")
                            MyTrackRecord.Track = Row("Title")
                            MyTrackRecord.Genre = Row("Genre")
                            MyTrackRecord.FilePath = Row("FilePath")
                            MyTrackRecord.InCase = Row("Case")
                            MyTrackRecord.FileName = Row("FileName")
                            MyTrackRecord.MediaType = Row("Media")
                            MyTrackRecord.DiscID = Row("DiskID")
                            MyTrackRecord.Track_ID = Row("Track_ID")

                            ProcessedTracks += 1

                            If ProcessedTracks > 200 Then
                                System.Threading.Thread.Sleep(3)
                                ProcessedTracks = 0
                            End If

                            If _Exit Then Exit Sub

                        Next

                    End If

                    _Track_ID = ""

                Catch ex As Exception
                    _Track_ID = ""
                End Try

            End If

            Threading.Monitor.Exit(SearchTable)
            IsBusy = False

        End Sub

        ''' <summary>
        ''' Calls each handler of the event separately; VB's hidden backing field, named after the
        ''' event plus "Event", is Nothing when no handler is attached. A handler whose target
        ''' implements ISynchronizeInvoke and needs an invoke is queued with BeginInvoke and not
        ''' awaited; others run here, on the job's thread. Under late binding, assigning a target
        ''' that does not implement ISynchronizeInvoke throws before handled is set, and the Catch
        ''' then calls the handler directly. Once handled is set, an exception thrown by the handler
        ''' is swallowed.
        ''' </summary>
        Private Sub RaiseEventSafe(ByVal ev As [Delegate], ByRef args() As Object)
            If Not ev Is Nothing Then
                For Each d In ev.GetInvocationList
                    Dim handled As Boolean = False
                    Try
                        Dim isi As ComponentModel.ISynchronizeInvoke = d.Target
                        If (isi IsNot Nothing AndAlso isi.InvokeRequired) Then
                            handled = True
                            isi.BeginInvoke(d, args)
                        Else
                            handled = True
                            d.DynamicInvoke(args)
                        End If
                    Catch ex As Exception
                        If Not handled Then
                            d.DynamicInvoke(args)
                        End If
                    End Try
                Next
            End If
        End Sub

        ''' <summary>
        ''' Prepares text for matching. It always lower-cases the text and removes apostrophes. With
        ''' the enhanced filter it also removes - _ , ( ) [ ] &amp; and dots, and the strings " and
        ''' ", " the ", "feat." and "ftg.". For example, "Rock &amp; Roll (Live) - The End" becomes
        ''' "rock  roll live end". A leading "the" has no space before it, so it stays.
        ''' </summary>
        Private Function GetAlphanumerics(ByVal InputText) As String
            InputText = InputText.tolower.Replace("'", "")
            If SearchOptions.Search_Options.EnhancedFilter Then
                InputText = InputText.Replace("-", "").Replace("_", "").Replace(",", "").Replace("(", "").Replace(")", "").Replace("[", "").Replace("]", "")
                InputText = InputText.Replace("&", "").Replace(" and ", "").Replace(" the ", "").Replace("feat.", "").Replace("ftg.", "").Replace(".", "")
            End If
            GetAlphanumerics = InputText
        End Function

        ''' <summary>
        ''' Returns True when the bad-tracks log exists and contains the full path, lower-cased,
        ''' anywhere in its text. The whole log is read again on every call, and the search calls it
        ''' for each candidate row. When the log exists, an empty path counts as bad. With no log
        ''' the answer is False, and a path that GetFullPath rejects counts as not bad.
        ''' </summary>
        Private Function CheckForBadFileEntryInLog(ByVal str As String) As Boolean

            Dim i As Integer
            Dim RetStr As String
            Dim sr As StreamReader
            Dim DejaList As Boolean

            If File_Exists(MyDocumentsAppFolder & "\Bad Tracks.txt", False) Then

                If Not str = "" Then
                    sr = New StreamReader(MyDocumentsAppFolder & "\Bad Tracks.txt")
                    RetStr = sr.ReadToEnd
                    sr.Close()

                    Try
                        If InStr(RetStr.ToLower, Path.GetFullPath(str.ToLower), CompareMethod.Text) Then
                            CheckForBadFileEntryInLog = True
                        Else
                            CheckForBadFileEntryInLog = False
                        End If
                    Catch ex As Exception
                        CheckForBadFileEntryInLog = False
                    End Try
                Else
                    CheckForBadFileEntryInLog = True
                End If

            Else
                CheckForBadFileEntryInLog = False
            End If

        End Function

        ''' <summary>
        ''' Fires tick every 1000 ms on a thread-pool thread. Each call attaches another Elapsed
        ''' handler, which is why every caller checks Timmer_Running first.
        ''' </summary>
        Private Sub Start_Timer()
            _timer.AutoReset = True
            _timer.Interval = 1000
            AddHandler _timer.Elapsed, New ElapsedEventHandler(AddressOf tick)
            _timer.Start()
            Timmer_Running = True
        End Sub

        ''' <summary>
        ''' Runs once a second while holding the table's lock, so it waits for any running job. The
        ''' countdown only moves while no update is running. For example, after a job sets 10, the
        ''' save happens on the tenth tick, and an edit that sets 20 pushes it back again. Queued
        ''' edits are applied next, and the saved edit file is read once after each load.
        ''' </summary>
        Private Sub tick(ByVal sender As Object, _
            ByVal e As ElapsedEventArgs)

            SyncLock SearchTable
                If SaveCountdown > 0 And TrackUpdateBusy = False Then
                    SaveCountdown -= 1
                    If SaveCountdown <= 0 Then Save_Database()
                End If

                If TrackUpdateData.Count > 0 Then
                    If TrackUpdateBusy = False Then
                        UpdateDatabase()
                    End If
                End If

                If Do_LoadUpdateList = True Then
                    Do_LoadUpdateList = False
                    LoadUpdateList()
                End If
            End SyncLock
        End Sub

        ''' <summary>
        ''' Applies queued edits oldest first. Each handled entry is taken from the front of the
        ''' queue and removed, so the ones still to come move up. Lines added while this runs land
        ''' past LastUpdateIndex and wait for the next tick.
        ''' </summary>
        Public Sub UpdateDatabase()

            Dim UpdateCount As Integer
            Dim zFilePath As String = ""
            Dim MaxTrack_ID As String

            ' Read once per run, and each added row adds one. For example, a maximum of 300 gives
            ' 301 and 302 to the next two added rows.
            MaxTrack_ID = GetMax_Track_ID()
            Dim Do_findCase As Boolean = False

            LastUpdateIndex = TrackUpdateData.Count - 1

            TrackUpdateBusy = True

            For Index As Integer = 0 To LastUpdateIndex

                Dim Data() As String = New String() {}
                Dim CaseName As String

                ' Each line needs eight tab-separated fields, in the order Case, Artist, Title,
                ' Genre, DiscID, FilePath, MediaType, EditStatus.
                Data = TrackUpdateData(0).Split(CChar(vbTab))

                CaseName = Data(0)
                TrackData.Artist = Data(1)
                TrackData.Track = Data(2)
                TrackData.Genre = Data(3)
                TrackData.DiscID = Data(4)
                TrackData.FilePath = Data(5)
                TrackData.MediaType = Data(6)
                TrackData.EditStatus = Data(7)

                ' On shutdown the current line is still in the queue, so SaveUpdateList writes it
                ' out with the rest, and it is applied again after the next load.
                If _Exit = True Then
                    SaveUpdateList()
                    Save_Database()
                    Exit Sub
                End If

                Try

                    Do_findCase = False

                    ' The path is compared against every row of every case, INACTIVE rows
                    ' included.
                    For Each Drow As DataRow In SearchTable.Select()

                        If Drow("FilePath") = TrackData.FilePath Then

                            UpdateCount += 1
                            Do_findCase = True


                            ' "Edited" rewrites every row that has this path, in every case, one
                            ' field at a time.
                            If TrackData.EditStatus = "Edited" Then

                                If Not Drow("Artist") = TrackData.Artist Then
                                    Drow("Artist") = TrackData.Artist
                                End If
                                If Not Drow("Title") = TrackData.Track Then
                                    Drow("Title") = TrackData.Track
                                End If
                                If Not Drow("Genre") = TrackData.Genre Then
                                    Drow("Genre") = TrackData.Genre
                                End If
                                If Not Drow("FilePath") = TrackData.FilePath Then
                                    Drow("FilePath") = TrackData.FilePath
                                    Drow("FileName") = GetFileName(TrackData.FilePath)
                                End If
                                If Not Drow("Media") = TrackData.MediaType Then
                                    Drow("Media") = TrackData.MediaType
                                End If
                                If Not Drow("DiskID") = TrackData.DiscID Then
                                    Drow("DiskID") = TrackData.DiscID
                                End If

                                SaveCountdown = 20

                            ElseIf TrackData.EditStatus = "New" Then

                                If Drow("Case") = CaseName Then

                                    Drow("Artist") = TrackData.Artist
                                    Drow("Title") = TrackData.Track
                                    Drow("Genre") = TrackData.Genre
                                    Drow("FilePath") = TrackData.FilePath
                                    Drow("FileName") = GetFileName(TrackData.FilePath)
                                    Drow("Media") = TrackData.MediaType
                                    Drow("DiskID") = TrackData.DiscID

                                    SaveCountdown = 20

                                Else
                                    MaxTrack_ID += 1
                                    SearchTable.Rows.Add(TrackData.Artist, TrackData.Track, TrackData.Genre, TrackData.FilePath, CaseName, GetFileName(TrackData.FilePath), TrackData.MediaType, TrackData.DiscID, MaxTrack_ID.ToString)
                                    SaveCountdown = 20
                                End If

                            End If

                            If UpdateCount > 2000 Then

                                System.Threading.Thread.Sleep(3)
                                UpdateCount = 0

                            End If

                            If _Exit = True Then
                                SaveUpdateList()
                                Save_Database()
                                Exit Sub
                            End If

                        End If

                    Next

                    ' A path that matches no row becomes a new row with the next ID.
                    If Do_findCase = False Then
                        MaxTrack_ID += 1
                        SearchTable.Rows.Add(TrackData.Artist, TrackData.Track, TrackData.Genre, TrackData.FilePath, CaseName, GetFileName(TrackData.FilePath), TrackData.MediaType, TrackData.DiscID, MaxTrack_ID.ToString)
                        SaveCountdown = 20

                    End If


                Catch ex As Exception

                End Try

                ' The line is removed even if applying it failed, so a bad line is dropped, not
                ' retried.
                Try

                    SyncLock TrackUpdateData
                        TrackUpdateData.RemoveAt(0)
                    End SyncLock

                Catch ex As Exception

                End Try

                ' Index 0 also passes this test, so DoEvents runs on the first line and on every
                ' 500th line after it.
                If (Index Mod 500) = 0 Then
                    Application.DoEvents()
                End If

            Next

            TrackUpdateBusy = False

        End Sub

        ''' <summary>
        ''' Writes the queue to CaseUpdates.tsv, one line per entry, replacing any existing file. An
        ''' empty queue writes nothing. LoadUpdateList reads the file back after the next load.
        ''' </summary>
        Private Sub SaveUpdateList()

            Dim i As Integer
            Dim FileName As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\" & "CaseUpdates.tsv"

            i = TrackUpdateData.Count - 1

            If i >= 0 Then
                Using fs As New StreamWriter(FileName)
                    For x As Integer = 0 To i
                        fs.WriteLine(TrackUpdateData.Item(x))
                    Next
                End Using
            End If

        End Sub

        ''' <summary>
        ''' Appends the saved lines to the queue, then deletes the file so the same edits are not
        ''' queued twice. The next tick applies them.
        ''' </summary>
        Private Sub LoadUpdateList()

            Dim Fname As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\" & "CaseUpdates.tsv"

            If File_Exists(Fname, False) Then
                Using fs As New StreamReader(Fname)
                    Dim strng As String = fs.ReadLine
                    Do While strng IsNot Nothing
                        SyncLock TrackUpdateData
                            TrackUpdateData.Add(strng)
                        End SyncLock
                        strng = fs.ReadLine
                    Loop
                End Using
                Kill(Fname)
            End If

        End Sub


    End Class

End Module
