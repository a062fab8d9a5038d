' Keeps a singer rotation in one shared DataTable, in which each singer has one header row, marked
' by "Singer Name Tag" in the Song column, followed by that singer's track rows. Both kinds of row
' use the same twelve text columns, plus two integer sort columns. The _Rotation class loads the
' table from a tab-separated .rdb file through GetDb and OpenDb, and writes it back with SaveDb.
' Its setters find rows with a Singer filter and then match File, Song or the header tag. Queries
' such as GetSingers, GetNextTrack and GetAllTrack return tab-split string arrays in Dec_Index or
' Dec_Order order, and most errors are either swallowed per row or reported through SendError,
' which RaiseEventSafe delivers on each subscriber's thread.
Imports System.Text
Module Rotation
    ''' <summary>
    ''' Scratch instance used by UpdateRotation_db_MediaType in this module; each call replaces it
    ''' with a new one.
    ''' </summary>
    Private oRotation As _Rotation
    ''' <summary>
    ''' The one table every _Rotation instance reads and writes; GetDb replaces it with a new empty
    ''' table, so any reference taken to the old table no longer sees later changes.
    ''' </summary>
    Public Rotation_DT As DataTable
    ''' <summary>
    ''' Set to True by GetDb at the start of a load.
    ''' </summary>
    Public LoadingDatabaseInProgress As Boolean
    Public Singer As String
    Public Song As String
    Public Rotation_UpdateSinger As String = ""

    ''' <summary>
    ''' A fresh _Rotation is enough here because Update_db_MediaType works on the module-level
    ''' Rotation_DT rather than on anything held by the instance.
    ''' </summary>
    Public Sub UpdateRotation_db_MediaType(ByVal Track As String)
        oRotation = New _Rotation
        oRotation.Update_db_MediaType(Track)
    End Sub

    ''' <summary>
    ''' Column positions as read on a header row. They are the same fourteen columns the table
    ''' declares, with header values kept in the track columns: Venue lands in File, SingerPossition
    ''' in Key, TimesUp in Case, OnBreak in Media, FirstName in DiskID, LastName in Index, Phone in
    ''' Order, Email in UniqueID and Comment in LastSung.
    ''' </summary>
    Public Class SingerHeaderData
        Public Const Singer As Integer = 0
        Public Const HeaderTag As Integer = 1
        Public Const Venue As Integer = 2
        Public Const SingerPossition As Integer = 3
        Public Const TimesUp As Integer = 4
        Public Const OnBreak As Integer = 5
        Public Const FirstName As Integer = 6
        Public Const LastName As Integer = 7
        Public Const Phone As Integer = 8
        Public Const Email As Integer = 9
        Public Const Comment As Integer = 10
        Public Const InRotation As Integer = 11
        ''' <summary>
        ''' Position 12 is the integer Dec_Index column; header rows use it for the singer's
        ''' position and track rows for the track index, so one sort serves both.
        ''' </summary>
        Public Const Dec_SingerPossition As Integer = 12    'Used to sort in datatable
        Public Const Dec_Order As Integer = 13    'Used to sort in datatable
    End Class
    ''' <summary>
    ''' Column positions as read on a track row, in the order GetDb creates the columns; positions
    ''' 12 and 13 are the integer Dec_Index and Dec_Order columns.
    ''' </summary>
    Public Class DbSongData
        Public Const Singer As Integer = 0
        Public Const Song As Integer = 1
        Public Const File As Integer = 2
        Public Const Key As Integer = 3
        Public Const CaseName As Integer = 4
        Public Const Media As Integer = 5
        Public Const DiskID As Integer = 6
        Public Const IndexNo As Integer = 7
        Public Const Order As Integer = 8
        Public Const UniqueID As Integer = 9
        Public Const LastSung As Integer = 10
        Public Const InRotation As Integer = 11
        Public Const Dec_Index As Integer = 12    'Used to sort in datatable
        Public Const Dec_Order As Integer = 13    'Used to sort in datatable
    End Class
    Partial Public Class _Rotation
        ''' <summary>
        ''' The class keeps no rows of its own: every method works on the module-level Rotation_DT,
        ''' so several instances see and change the same data, and instance fields hold only save
        ''' settings and event subscribers.
        ''' </summary>
        Public Shared RefreshRotationList As Boolean
        Public Shared UpdateSinger As String = ""
        ''' <summary>
        ''' File name, without extension, that DoSaveDb passes to SaveDb; with the default folder it
        ''' becomes CaseName plus ".rdb".
        ''' </summary>
        Public CaseName As String = ""
        ''' <summary>
        ''' True while SaveDb is writing; SaveDb sets it back to False after both a finished write
        ''' and a caught write failure.
        ''' </summary>
        Public SavingSingerDataBase As Boolean = False
        ''' <summary>
        ''' Carries SaveDb's result: True once every row was written, False if writing threw.
        ''' </summary>
        Public Event SaveRorationDbDone(ByVal Complete As Boolean)
        Public Event SendError(ByVal Message As String)
        '--------------------------------------------------------------------
        '
        '   Saves the database
        '
        '--------------------------------------------------------------------
        Public Sub DoSaveDb()
            ' Any exception escaping SaveDb becomes a False completion event, so subscribers hear
            ' a result even when the save throws.
            Try
                ' An empty path makes SaveDb use its default folder.
                Dim Saved As Boolean = SaveDb(CaseName, "")
                ' SaveRorationDbDoneEvent is the delegate VB keeps behind the SaveRorationDbDone
                ' event; passing it lets RaiseEventSafe deliver the result on each handler's own
                ' thread.
                RaiseEventSafe(SaveRorationDbDoneEvent, New Object() {Saved})
            Catch
                RaiseEventSafe(SaveRorationDbDoneEvent, New Object() {False})
            End Try
        End Sub
        '--------------------------------------------------------------------
        '
        '   Gets the database into the datatable
        '
        '--------------------------------------------------------------------
        Public Function GetDb() As Boolean
            ' Set before the table is replaced and filled.
            LoadingDatabaseInProgress = True
            ' Replaces the whole table, discarding any rows held before. The twelve text columns
            ' default to String and only the last two are Integer, which the Dec_ sort expressions
            ' rely on for numeric rather than text ordering.
            Rotation_DT = New DataTable("MyTable")
            If VerboseLog Then
                FrmMain.LogConsole(">> Initilizing Rotation DataTable.")
                FrmMain.LogFile(">> Initilizing Rotation DataTable.")
            End If
            With Rotation_DT
                ' Columns are added by name in this exact order because SingerHeaderData and
                ' DbSongData address them by position; inserting a column earlier in the list
                ' would shift what every constant points at.
                .Columns.Add("Singer")
                .Columns.Add("Song")
                .Columns.Add("File")
                .Columns.Add("Key")
                .Columns.Add("Case")
                .Columns.Add("Media")
                .Columns.Add("DiskID")
                .Columns.Add("Index")
                .Columns.Add("Order")
                .Columns.Add("UniqueID")
                .Columns.Add("LastSung")
                .Columns.Add("InRotation")
                ' Integer type makes "Dec_Index ASC" put 9 before 10; the same sort on the text
                ' Index column would put "10" before "9".
                .Columns.Add("Dec_Index", GetType(Integer))
                .Columns.Add("Dec_Order", GetType(Integer))
                ' The saved rotation named "Rotation" is loaded only when LoadLastShow is True;
                ' otherwise the table starts empty. GetDb returns True either way, even when
                ' OpenDb finds no file.
                If FrmMain.LoadLastShow = True Then
                    OpenDb("Rotation", "")
                End If
            End With
            Return True
        End Function
        '--------------------------------------------------------------------
        '
        '   Adds a singer
        '
        '--------------------------------------------------------------------
        Public Sub AddSinger(ByVal R_Singer As String, _
                                ByVal R_Venue As String, _
                                ByVal R_Possition As String, _
                                ByVal R_TimesUp As String, _
                                ByVal R_OnBreak As String, _
                                ByVal R_FirstName As String, _
                                ByVal R_LastName As String, _
                                ByVal R_PhoneNumber As String, _
                                ByVal R_Email As String, _
                                ByVal R_Comment As String, _
                                ByVal R_InRotation As String)
            ' Builds a header row straight from the caller's values, with no duplicate check as
            ' NewSinger has. A non-numeric position becomes 0, and the Single is stored in the
            ' text Key column, so "3" is kept as "3".
            Dim New_Dec_SingerPossition As Single
            If IsNumeric(R_Possition) = True Then
                New_Dec_SingerPossition = Csingle(R_Possition)
            Else
                New_Dec_SingerPossition = 0.0F
            End If
            ' Dec_Index and Dec_Order are written as 0, so this header sorts at position 0 in
            ' Dec_Index queries such as GetSingers until SetSingerPossition writes the integer
            ' column, and it sorts ahead of the singer's tracks in Dec_Order.
            With Rotation_DT.Rows
                .Add(R_Singer, _
                    "Singer Name Tag", _
                    R_Venue, _
                    New_Dec_SingerPossition, _
                    R_TimesUp, _
                    R_OnBreak, _
                    R_FirstName, _
                    R_LastName, _
                    R_PhoneNumber, _
                    R_Email, _
                    R_Comment, _
                    R_InRotation, _
                    0, _
                    0)
            End With
        End Sub
        '--------------------------------------------------------------------
        '
        '   Adds a record
        '
        '--------------------------------------------------------------------
        Public Sub AddRecord(ByVal R_Singer As String, _
                                ByVal R_Song As String, _
                                ByVal R_File As String, _
                                ByVal R_Key As String, _
                                ByVal R_Case As String, _
                                ByVal R_Media As String, _
                                ByVal R_DiskID As String, _
                                ByVal R_Index As String, _
                                ByVal R_Order As String, _
                                ByVal R_UniqueID As String, _
                                ByVal R_LastSung As String, _
                                ByVal R_InRotation As String)
            ' A row already present for this singer and file (and song) is not duplicated: it is
            ' set back into rotation and given the passed key instead, so reading the same .rdb
            ' line twice leaves one row.
            If TrackExists(R_Singer, R_File, R_Song) = False Then
                Dim New_Index As Integer
                Dim New_Order As Integer
                Dim Temp As Integer
                ' An Index of "0" means not yet assigned. It becomes one more than the largest
                ' numeric Index in the table, for example 8 when the highest is 7, or 1 in an
                ' empty table.
                If R_Index = "0" Then
                    Temp = GetNextIndexNumber()
                    R_Index = Temp.ToString
                End If
                ' Likewise an Order of "0" becomes the singer's next order number, one past the
                ' highest order among the singer's track rows, for example 3 after tracks ordered
                ' 1 and 2.
                If R_Order = "0" Then
                    Temp = GetSingersNextOrderNumber(R_Singer)
                    R_Order = Temp.ToString
                End If
                ' Dec_Order takes the numeric Order; text that is not numeric sorts as 0, level
                ' with header rows made by NewSinger.
                If IsNumeric(R_Order) = True Then
                    New_Order = CInt(R_Order)
                Else
                    New_Order = 0
                End If
                If IsNumber(R_Index) = True Then
                    New_Index = CInt(R_Index)
                Else
                    New_Index = 0
                End If
                ' The integer Dec_Index differs by row kind: a header row takes its Key column,
                ' which holds the singer's position, and a track row takes its Index. So a header
                ' line with Key "4" sorts as 4 in GetSingers, while its text Index column keeps
                ' whatever the file held.
                If R_Song = "Singer Name Tag" Then
                    If IsNumber(R_Key) = True Then
                        New_Index = CInt(R_Key)
                    Else
                        New_Index = 0
                    End If
                Else
                    If IsNumber(R_Index) = True Then
                        New_Index = CInt(R_Index)
                    Else
                        New_Index = 0
                    End If
                End If
                ' The text columns keep the caller's strings, with Index and Order possibly
                ' replaced above; only the two integer columns receive the parsed values.
                With Rotation_DT.Rows
                    .Add(R_Singer, _
                        R_Song, _
                        R_File, _
                        R_Key, _
                        R_Case, _
                        R_Media, _
                        R_DiskID, _
                        R_Index, _
                        R_Order, _
                        R_UniqueID, _
                        R_LastSung, _
                        R_InRotation, _
                        New_Index, _
                        New_Order)
                End With
            Else
                ' Both updates search by singer and file only, so every row of that singer with a
                ' matching file is affected, regardless of song.
                SetSongInRotation(R_Singer, R_File, True, "")
                SetSongKey(R_Singer, R_File, R_Key)
            End If
        End Sub
        '--------------------------------------------------------------------
        '
        '   Saves database
        '
        '--------------------------------------------------------------------
        Public Function SaveDb(ByVal RotationName As String, Optional ByVal FilePath As String = "") As Boolean
            ' Marks a save in progress; it is cleared at the end whether or not the write
            ' succeeded.
            SavingSingerDataBase = True
            ' An empty path selects GetUserPath.UserPath plus ApplicationName, with a trailing
            ' backslash. A path supplied by the caller must end with its own separator, because
            ' the file name is appended directly to it.
            If FilePath = "" Then
                FilePath = GetUserPath.UserPath & "\" & ApplicationName & "\"
            End If
            Dim dv As DataView
            Dim Singer, Sung, File, [Key], Cas, Media, DiskID, Index, Order, UniqueID, LastSung As String
            Dim InRotation As String
            Dim S As Integer
            Dim mRow As DataRowView
            Try
                ' The Using block closes the file even when an exception leaves the loop;
                ' StreamWriter replaces an existing file of the same name from the start.
                Using Writer As New System.IO.StreamWriter(FilePath & RotationName & ".rdb")
                    With Writer

                        Singer = ""
                        Sung = ""
                        File = ""
                        [Key] = ""
                        Cas = ""
                        Media = ""
                        DiskID = ""
                        Index = "0"
                        Order = "0"
                        UniqueID = ""
                        LastSung = ""
                        InRotation = ""

                        ' dv and Rotation_DT.DefaultView are the same object, so setting Sort
                        ' reorders the shared default view itself; anything bound to that view
                        ' sees rows by Dec_Index after a save.
                        dv = Rotation_DT.DefaultView
                        Rotation_DT.DefaultView.Sort = "DEC_Index ASC"

                        ' Each row is written as its first twelve columns by position. The
                        ' SingerHeaderData names are only positions, so the same code serves
                        ' header and track rows, and the Dec_ columns are not written because
                        ' AddRecord rebuilds them on load.
                        For Each mRow In dv

                            ' Each field read has its own fallback, so one unreadable cell does
                            ' not stop the row: Key falls back to "0.00", Index and Order to "0",
                            ' InRotation to "True" and the rest to empty text.
                            Try
                                Singer = mRow.Item(SingerHeaderData.Singer).ToString
                            Catch
                                Singer = ""
                            End Try
                            Try
                                Sung = mRow.Item(SingerHeaderData.HeaderTag).ToString
                            Catch
                                Sung = ""
                            End Try
                            Try
                                File = mRow.Item(SingerHeaderData.Venue).ToString
                            Catch
                                File = ""
                            End Try
                            Try
                                ' Header rows hold the singer's position in this column and track
                                ' rows the key; the "0.00" fallback matches the key GetNextTrack
                                ' puts on its placeholder row.
                                [Key] = mRow.Item(SingerHeaderData.SingerPossition).ToString
                            Catch
                                [Key] = "0.00"
                            End Try
                            Try
                                Cas = mRow.Item(SingerHeaderData.TimesUp).ToString
                            Catch
                                Cas = ""
                            End Try
                            Try
                                Media = mRow.Item(SingerHeaderData.OnBreak).ToString
                            Catch
                                Media = ""
                            End Try
                            Try
                                DiskID = mRow.Item(SingerHeaderData.FirstName).ToString
                            Catch
                                DiskID = ""
                            End Try
                            ' In fixed rotation mode, track rows get their Index renumbered 1, 2,
                            ' 3 and onward in Dec_Index order as they are written. Tracks with
                            ' Dec_Index 5, 9 and 12 are saved as 1, 2 and 3. Header rows keep
                            ' column 7 unchanged and do not advance the counter, and the table
                            ' itself is not changed.
                            If Config.FixedRotationMode = True Then
                                If Sung <> "Singer Name Tag" Then
                                    Try
                                        S += 1
                                        Index = S.ToString
                                    Catch
                                        Index = "0"
                                    End Try
                                Else
                                    Try
                                        Index = mRow.Item(SingerHeaderData.LastName).ToString
                                    Catch
                                        Index = "0"
                                    End Try
                                End If
                            Else    'Not fixed rotation mode
                                Try
                                    Index = mRow.Item(SingerHeaderData.LastName).ToString
                                Catch
                                    Index = "0"
                                End Try
                            End If
                            Try
                                Order = mRow.Item(SingerHeaderData.Phone).ToString
                            Catch
                                Order = "0"
                            End Try
                            Try
                                UniqueID = mRow.Item(SingerHeaderData.Email).ToString
                            Catch
                                UniqueID = ""
                            End Try
                            Try
                                LastSung = mRow.Item(SingerHeaderData.Comment).ToString
                            Catch ex As Exception
                                LastSung = ""
                            End Try
                            Try
                                InRotation = mRow.Item(SingerHeaderData.InRotation).ToString
                            Catch ex As Exception
                                InRotation = "True"
                            End Try
                            ' Fields are joined with tabs and no quoting, so a value that itself
                            ' holds a tab produces a line that OpenDb skips, since it accepts
                            ' exactly twelve pieces.
                            .WriteLine(Singer & ControlChars.Tab & _
                                        Sung & ControlChars.Tab & _
                                        File & ControlChars.Tab & _
                                        [Key] & ControlChars.Tab & _
                                        Cas & ControlChars.Tab & _
                                        Media & ControlChars.Tab & _
                                        DiskID & ControlChars.Tab & _
                                        Index & ControlChars.Tab & _
                                        Order & ControlChars.Tab & _
                                        UniqueID & ControlChars.Tab & _
                                        LastSung & ControlChars.Tab & _
                                        InRotation)
                        Next
                    End With
                End Using
                ' The result is True only when every row was written; on a caught exception the
                ' function keeps its default of False.
                SaveDb = True
            Catch ex As Exception
                ' Write errors are logged here and reported to the caller as a False result.
                FrmMain.LogFile(ex.ToString)
                FrmMain.LogConsole(ex.ToString)
            End Try
            SavingSingerDataBase = False
        End Function

        '--------------------------------------------------------------------
        '
        '   Opens a database saved by SaveDb
        '
        '--------------------------------------------------------------------
        Public Function OpenDb(ByVal RotationName As String, Optional ByVal FilePath As String = "") As Boolean
            ' Uses the same default folder and file naming as SaveDb, so a rotation saved with a
            ' given name and path opens with the same pair.
            If FilePath = "" Then
                FilePath = GetUserPath.UserPath & "\" & ApplicationName & "\"
            End If
            Dim Fields() As String
            ' A missing file returns False before anything is read, and the table is left as it
            ' was.
            If Not File_Exists(FilePath & RotationName & ".rdb", False) Then Return False
            Try
                Using Reader As New System.IO.StreamReader(FilePath & RotationName & ".rdb")
                    ' Peek returns -1 at the end of the stream. Rows are appended to whatever
                    ' Rotation_DT already holds, so opening without clearing merges the file into
                    ' the table, with AddRecord updating matching rows instead of duplicating
                    ' them.
                    Do While Reader.Peek <> -1
                        ' Each line holds the twelve fields SaveDb writes, in column order. AddRecord
                        ' sorts header rows and tracks apart by the "Singer Name Tag" in Song.
                        Fields = Reader.ReadLine.Split(ControlChars.Tab)
                        ' Lines with any other field count are skipped without notice; a blank
                        ' line splits into one piece, so it is skipped too.
                        If Fields.Length = 12 Then
                            AddRecord(Fields(0), Fields(1), Fields(2), Fields(3), Fields(4), Fields(5), _
                                      Fields(6), Fields(7), Fields(8), Fields(9), Fields(10), Fields(11))
                        End If
                    Loop
                End Using
            Catch ex As Exception
                FrmMain.LogFile(ex.ToString)
                FrmMain.LogConsole(ex.ToString)
                ' A read error part way through leaves the rows added so far in place and reports
                ' False.
                Return False
            End Try
            Return True
        End Function

        '--------------------------------------------------------------------
        '
        '   Removes all data from the database
        '
        '--------------------------------------------------------------------
        Public Sub ClearList()
            Dim X As Integer
            Try
                With Rotation_DT
                    ' Walks from the last row down, so RemoveAt never shifts a row still to be
                    ' visited. DoEvents runs whenever X is a multiple of 100, including the last
                    ' removal at index 0.
                    For X = .Rows.Count - 1 To 0 Step -1
                        .Rows.RemoveAt(X)
                        If X Mod 100 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End With
            Catch ex As Exception
                ' Reports the full exception text, where most other methods in the class send only
                ' the message.
                RaiseEventSafe(SendErrorEvent, New Object() {ex.ToString})
            End Try
        End Sub

        '--------------------------------------------------------------------
        '
        '   Removes all data for a singer
        '
        '--------------------------------------------------------------------
        Public Sub RemoveAllSingerData(ByVal SingerToRemove As String, Optional ByVal RemoveHeaderTag As Boolean = False)
            Dim X As Integer
            Try

                With Rotation_DT
                    ' Backward loop for the same reason as ClearList: removing row X leaves rows 0
                    ' to X-1 at their indexes.
                    For X = .Rows.Count - 1 To 0 Step -1
                        ' With RemoveHeaderTag, the singer's header goes too and the name must
                        ' match exactly, case included. Without it, only track rows go, matched
                        ' ignoring case, so the singer stays listed with no songs.
                        If RemoveHeaderTag = True Then
                            If .Rows(X).Item("Singer").ToString = SingerToRemove Then
                                .Rows.RemoveAt(X)
                            End If
                        Else
                            ' Item(1) is the Song column; trimming means a header tag stored with
                            ' spaces around it is still kept.
                            If Trim(.Rows(X).Item(1).ToString) <> "Singer Name Tag" Then
                                If .Rows(X).Item("Singer").ToString.ToLower = SingerToRemove.ToLower Then
                                    .Rows.RemoveAt(X)
                                End If
                            End If
                        End If
                        If X Mod 100 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End With
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub

        '--------------------------------------------------------------------
        '
        '   Sets singer on break Boolean
        '
        '--------------------------------------------------------------------
        Public Sub SetSingerOnBreak(ByVal Singer As String, ByVal OnBreak As Boolean)
            ' Collapsing doubled quotes and then doubling every quote escapes the name for the
            ' Select filter just once, even if the caller already escaped it: "O'Brien" and
            ' "O''Brien" both become "O''Brien", giving Singer = 'O''Brien'. GetDb leaves the
            ' table's CaseSensitive at its default of False, so the filter ignores case.
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            ' Only the header row carries the on-break flag; the value is stored
                            ' as the text "True" or "False".
                            If Drow.Item(1).ToString = "Singer Name Tag" Then
                                Drow.Item(SingerHeaderData.OnBreak) = OnBreak.ToString
                            End If
                        Catch ex As Exception
                        End Try
                        ' DoEvents every tenth row lets queued interface messages, and any
                        ' handlers they trigger, run in the middle of the loop; Drows is a fixed
                        ' array, so rows added meanwhile are not visited.
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub
        '--------------------------------------------------------------------
        '
        '   Renames a singer
        '
        '--------------------------------------------------------------------
        Public Sub RenameSinger(ByVal Singer As String, ByVal NewName As String)
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            ' Every row with the old name, header and tracks alike, gets NewName
                            ' exactly as given. NewName is not checked against existing singers,
                            ' so renaming onto a name already in use leaves both headers under
                            ' that name.
                            Drow.Item(SingerHeaderData.Singer) = NewName
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub
        '--------------------------------------------------------------------
        '
        '   Gets singers on break Boolean
        '
        '--------------------------------------------------------------------
        Public Function GetSingerOnBreak(ByVal Singer As String) As Boolean
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            Dim sRt As Boolean
            xFilter = "Singer = '" & Singer & "'"
            sRt = False
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            If Drow.Item(1).ToString = "Singer Name Tag" Then
                                ' Blank, "0" and "False" (exact case, after trimming) read as not
                                ' on break, and any other text counts as on break, so "false" in
                                ' lower case counts as on break. A singer with no header row reads
                                ' False.
                                If Drow.Item(SingerHeaderData.OnBreak).ToString.Trim = "0" Or Drow.Item(SingerHeaderData.OnBreak).ToString.Trim = "False" Or Drow.Item(SingerHeaderData.OnBreak).ToString.Trim = "" Then
                                    sRt = False
                                Else
                                    sRt = True
                                End If
                                Exit For
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return sRt
        End Function

        '--------------------------------------------------------------------
        '
        '   Sets singer in rotation Boolean
        '
        '--------------------------------------------------------------------
        Public Sub SetSingerInRotation(ByVal Singer As String, ByVal InRotation As Boolean)
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            If Drow.Item(1).ToString = "Singer Name Tag" Then
                                ' This header flag is what GetSingersTrackCount checks first; a
                                ' singer set to False counts zero tracks whatever the track rows
                                ' say.
                                Drow.Item(SingerHeaderData.InRotation) = InRotation.ToString
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub

        '--------------------------------------------------------------------
        '
        '   Gets singer in rotation Boolean
        '
        '--------------------------------------------------------------------
        Public Function GetSingerInRotation(ByVal Singer As String) As Boolean
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim sRt As Boolean
            xFilter = "Singer = '" & Singer & "'"
            sRt = False
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            If Drow.Item(1).ToString = "Singer Name Tag" Then
                                ' Same reading as GetSingerOnBreak: blank, "0" or "False" mean out
                                ' of rotation and anything else means in. A singer with no header
                                ' means False.
                                If Drow.Item(SingerHeaderData.InRotation).ToString.Trim = "0" Or Drow.Item(SingerHeaderData.InRotation).ToString.Trim = "False" Or Drow.Item(SingerHeaderData.InRotation).ToString.Trim = "" Then
                                    sRt = False
                                Else
                                    sRt = True
                                End If
                                Exit For
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return sRt
        End Function

        '--------------------------------------------------------------------
        '
        '   Sets singers possition
        '
        '--------------------------------------------------------------------
        Public Sub SetSingerPossition(ByVal Singer As String, ByVal NewPossition As Integer)
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            If Drow.Item(1).ToString = "Singer Name Tag" Then
                                ' Both the text Key column and the integer Dec_Index column are
                                ' set, so Dec_Index-sorted lists such as GetSingers and SaveDb's
                                ' output follow the new position at once.
                                Drow.Item(SingerHeaderData.SingerPossition) = NewPossition.ToString
                                Drow.Item(SingerHeaderData.Dec_SingerPossition) = NewPossition
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub
        '--------------------------------------------------------------------
        '
        '   Gets singers possition
        '
        '--------------------------------------------------------------------
        Public Function GetSingerPossition(ByVal Singer As String) As String
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            Dim sRt As String
            xFilter = "Singer = '" & Singer & "'"
            sRt = "0"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            If Drow.Item(1).ToString = "Singer Name Tag" Then
                                ' Returns the integer Dec_Index as text, not the Key column. After
                                ' AddSinger, which leaves Dec_Index at 0, this reads "0" even when
                                ' Key holds a position; a singer with no header row also gives
                                ' "0".
                                sRt = Drow.Item(SingerHeaderData.Dec_SingerPossition).ToString
                                Exit For
                            End If
                        Catch ex As Exception
                            sRt = "0"
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return sRt
        End Function
        '--------------------------------------------------------------------
        '
        '   Sets singers time up
        '
        '--------------------------------------------------------------------
        Public Sub SetSingerTimesUp(ByVal Singer As String, ByVal TimesUp As String)
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            Try
                Singer = Singer.Replace("''", "'")
                Singer = Singer.Replace("'", "''")
                xFilter = "Singer = '" & Singer & "'"
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            If Drow.Item(1).ToString = "Singer Name Tag" Then
                                ' TimesUp lives in the header's Case column; the value is stored
                                ' as given, without checking that it is numeric.
                                Drow.Item(SingerHeaderData.TimesUp) = TimesUp
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub
        '--------------------------------------------------------------------
        '
        '   Sets Singers info
        '
        '--------------------------------------------------------------------
        Public Sub SetSingerInfo(ByVal Singer As String, ByVal FirstName As String, ByVal LastName As String, ByVal Phone As String, ByVal Venue As String, ByVal Comment As String, ByVal Email As String, ByVal TimesUp As String)
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            ' Writes all seven values into the header row's reused track columns;
                            ' the singer's track rows are left untouched.
                            If Drow.Item(1).ToString = "Singer Name Tag" Then
                                Drow.Item(SingerHeaderData.FirstName) = FirstName
                                Drow.Item(SingerHeaderData.LastName) = LastName
                                Drow.Item(SingerHeaderData.Phone) = Phone
                                Drow.Item(SingerHeaderData.Venue) = Venue
                                Drow.Item(SingerHeaderData.Comment) = Comment
                                Drow.Item(SingerHeaderData.Email) = Email
                                Drow.Item(SingerHeaderData.TimesUp) = TimesUp
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1

                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub
        '--------------------------------------------------------------------
        '
        '   Gets singers times up
        '
        '--------------------------------------------------------------------
        Public Function GetSingerTimesUp(ByVal Singer As String) As String
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            Dim sRT As String
            xFilter = "Singer = '" & Singer & "'"
            sRT = "0"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            If Drow.Item(1).ToString = "Singer Name Tag" Then
                                ' Returns the header's Case column as text, or "0" when there is
                                ' no header; the value is not checked to be numeric.
                                sRT = Drow.Item(SingerHeaderData.TimesUp).ToString
                                Exit For
                            End If
                        Catch ex As Exception
                            sRT = "0"
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return sRT
        End Function
        '--------------------------------------------------------------------
        '
        '   Increments singers times up
        '
        '--------------------------------------------------------------------
        Public Function IncrementSingerTimesUp(ByVal Singer As String) As String
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            Dim T As Integer
            xFilter = "Singer = '" & Singer & "'"
            T = 0
            Try
                Drows = Rotation_DT.Select(xFilter)
                Application.DoEvents()
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            If Drow.Item(1).ToString = "Singer Name Tag" Then
                                ' The current text is converted with CInt and one is added, so "2"
                                ' becomes "3". Text that CInt cannot convert, such as an empty
                                ' cell, throws: the cell is left unchanged, "0" is returned, and
                                ' the loop carries on to the remaining rows.
                                T = CInt(Drow.Item(SingerHeaderData.TimesUp).ToString) + 1
                                Drow.Item(SingerHeaderData.TimesUp) = T.ToString
                                Exit For
                            End If
                        Catch ex As Exception
                            T = 0
                        End Try
                        Y += 1
                        If Y Mod 100 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return T.ToString
        End Function
        '--------------------------------------------------------------------
        '
        '   Removes a track
        '
        '--------------------------------------------------------------------
        Public Sub RemoveTrack(ByVal Singer As String, ByVal FileName As String, Optional ByVal Track As String = "")
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            ' With no Track, the first row whose File matches ignoring case is
                            ' deleted; with a Track, Song must also match. Only one row goes,
                            ' because Exit Sub leaves at the first match, so duplicates need
                            ' repeated calls.
                            If Track = "" Then
                                If FileName.ToLower = Drow.Item(DbSongData.File).ToString.ToLower Then
                                    ' Delete removes a row still in the Added state outright; any
                                    ' other row stays marked Deleted. Select and DefaultView skip
                                    ' such rows, but a loop over Rotation_DT.Rows still meets
                                    ' them, and reading their fields throws, which the per-row
                                    ' Catch blocks absorb.
                                    Drow.Delete()
                                    Exit Sub    'Exit it, because were done
                                End If
                            Else
                                If FileName.ToLower = Drow.Item(DbSongData.File).ToString.ToLower And Track.ToLower = Drow.Item(DbSongData.Song).ToString.ToLower Then
                                    Drow.Delete()
                                    Exit Sub    'Exit it, because were done
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 100 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try

        End Sub
        '--------------------------------------------------------------------
        '
        '   Checks to see if a track exists 4feb2009
        '
        '--------------------------------------------------------------------
        Public Function TrackExists(ByVal Singer As String, ByVal FileName As String, Optional ByVal Track As String = "") As Boolean
            Dim Drows() As DataRow
            Dim Drow As DataRow
            Dim Y As Integer
            TrackExists = False

            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim xFilter As String = "Singer = '" & Singer & "'"

            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            ' Same matching rule as RemoveTrack: file compared ignoring case, song
                            ' compared only when a Track is passed. A row that fails to read is
                            ' skipped, and a failed Select raises SendError and returns False.
                            If Track = "" Then
                                If FileName.ToLower = Drow.Item(DbSongData.File).ToString.ToLower Then
                                    TrackExists = True
                                    Exit For
                                End If
                            Else
                                If FileName.ToLower = Drow.Item(DbSongData.File).ToString.ToLower And Track.ToLower = Drow.Item(DbSongData.Song).ToString.ToLower Then
                                    TrackExists = True
                                    Exit For
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 100 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return TrackExists
        End Function

        '--------------------------------------------------------------------
        '
        '   Checks to see if a singer exists (9feb2009)
        '
        '--------------------------------------------------------------------
        Public Function SingerExists(ByVal Singer As String) As Boolean
            Dim Y As Integer
            SingerExists = False
            ' Checks against GetSingers, which lists header rows only and ends with an empty
            ' element. So a singer with tracks but no header reads False, and an empty name reads
            ' True.
            Dim Singers() As String = GetSingers()
            Try
                Dim X As String
                For Each X In Singers
                    If X.ToLower = Singer.ToLower Then
                        Return True
                    End If
                    Y += 1
                    If Y Mod 10 = 0 Then
                        Application.DoEvents()
                    End If
                Next
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return SingerExists
        End Function

        '--------------------------------------------------------------------
        '
        '   Returns a singers incremental Order number
        '
        '--------------------------------------------------------------------
        Public Function GetSingersNextOrderNumber(ByVal Singer As String) As Integer
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            GetSingersNextOrderNumber = 0
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")

            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        ' Considers track rows only. A row replaces the running maximum when its
                        ' text Order, converted by CInt, is larger, and the value kept is its
                        ' integer Dec_Order; rows whose Order does not convert are skipped. Tracks
                        ' ordered 1 and 4 give 5, and a singer with no tracks gets 1.
                        If Trim(Drow.Item(SingerHeaderData.HeaderTag).ToString) <> "Singer Name Tag" Then
                            Try
                                If CInt(Drow.Item(DbSongData.Order).ToString) > GetSingersNextOrderNumber Then
                                    GetSingersNextOrderNumber = CInt(Drow.Item(SingerHeaderData.Dec_Order))
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try

            Return GetSingersNextOrderNumber + 1
        End Function
        '--------------------------------------------------------------------
        '
        '   Returns a singers track count
        '
        '--------------------------------------------------------------------
        Public Function GetSingersTrackCount(ByVal Singer As String) As Integer
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            GetSingersTrackCount = 0
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            xFilter = "Singer = '" & Singer & "'"
            Try
                ' The name is already escaped here, and GetSingerInRotation collapses and
                ' re-escapes it, so "O''Brien" stays "O''Brien" rather than growing to four
                ' quotes.
                If GetSingerInRotation(Singer) = True Then
                    Drows = Rotation_DT.Select(xFilter)
                    If Drows.Length > 0 Then
                        For Each Drow In Drows
                            If Trim(Drow.Item(SingerHeaderData.HeaderTag).ToString) <> "Singer Name Tag" Then
                                Try
                                    ' Only the exact text "True", as SetSongInRotation and
                                    ' Boolean.ToString write it, counts; "true" or "1" do not.
                                    If Drow.Item(SingerHeaderData.InRotation).ToString = "True" Then
                                        GetSingersTrackCount += 1
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                            Y += 1
                            If Y Mod 10 = 0 Then
                                Application.DoEvents()
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Function

        '--------------------------------------------------------------------
        '
        '   Returns total track count
        '
        '--------------------------------------------------------------------
        Public Function GetTotalTrackCount() As Integer
            Dim Singers() As String
            Dim Singer As String

            Singers = GetSingers()
            ' TotalCount is declared As Object, so the additions are late-bound and the sum is
            ' converted back to Integer on return. The trailing empty element from GetSingers
            ' matches no header and adds 0.
            Dim TotalCount As Object = 0
            Try
                For Each Singer In Singers
                    TotalCount += GetSingersTrackCount(Singer)
                Next
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return TotalCount

        End Function
        '--------------------------------------------------------------------
        '
        '   Returns next index number
        '
        '--------------------------------------------------------------------
        Public Function GetNextIndexNumber() As Integer
            Dim Y As Integer
            GetNextIndexNumber = 0
            Try
                ' Scans every row, headers included, for the largest numeric Index text and
                ' returns it plus one. Header rows hold LastName in this column and count only
                ' when that text is numeric. Index values 3, 7 and "x" give 8, and an empty table
                ' gives 1.
                If Rotation_DT.Rows.Count > 0 Then
                    For Each DataRow As DataRow In Rotation_DT.Rows
                        Try
                            ' IsNumeric accepts decimal text, which CInt then rounds, so an Index
                            ' of "7.6" counts as 8.
                            If IsNumeric(DataRow.Item("Index").ToString) Then
                                If CInt(DataRow.Item("Index").ToString) > GetNextIndexNumber Then
                                    GetNextIndexNumber = CInt(DataRow.Item("Index").ToString)
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return GetNextIndexNumber + 1
        End Function
        '--------------------------------------------------------------------
        '
        '   Sets a tracks index possition
        '
        '--------------------------------------------------------------------
        Public Sub SetIndexPossition(ByVal Singer As String, _
                                        ByVal FilePath As String, _
                                        ByVal NewIndex As Integer, _
                                        Optional ByVal Track As String = "")
            Dim Y As Integer
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            xFilter = "Singer = '" & Singer & "'"
            Try

                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            ' Only the text Index column changes, for every matching row.
                            ' Dec_Index keeps its old value, so Dec_Index sorts in this session do
                            ' not move the row; AddRecord rebuilds Dec_Index from the new text
                            ' when the table is next loaded from a saved file.
                            If Track = "" Then
                                If Drow.Item("File").ToString.ToLower = FilePath.ToLower Then
                                    Drow.Item("Index") = NewIndex.ToString
                                End If
                            Else
                                If Drow.Item("File").ToString.ToLower = FilePath.ToLower And Drow.Item("Song").ToString.ToLower = Track.ToLower Then
                                    Drow.Item("Index") = NewIndex.ToString
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1

                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub
        '--------------------------------------------------------------------
        '
        '   Sets a tracks key
        '
        '--------------------------------------------------------------------
        Public Sub SetSongKey(ByVal Singer As String, ByVal FilePath As String, ByVal Key As String)
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            ' Every row of the singer whose File matches ignoring case gets the
                            ' new key; the song is not consulted.
                            If Drow.Item("File").ToString.ToLower = FilePath.ToLower Then
                                Drow.Item("Key") = Key
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub
        '--------------------------------------------------------------------
        '
        '   Sets a tracks status
        '
        '--------------------------------------------------------------------
        Public Sub SetSongInRotation(ByVal Singer As String, ByVal FilePath As String, ByVal InRotation As Boolean, Optional ByVal Track As String = "")
            Dim Y As Integer
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            ' Writes "True" or "False". With no Track, every row sharing the file
                            ' is changed; with a Track, only rows whose song also matches.
                            If Track = "" Then
                                If Drow.Item("File").ToString.ToLower = FilePath.ToLower Then
                                    Drow.Item("InRotation") = InRotation.ToString
                                End If
                            Else
                                If Drow.Item("File").ToString.ToLower = FilePath.ToLower And Drow.Item("Song").ToString.ToLower = Track.ToLower Then
                                    Drow.Item("InRotation") = InRotation.ToString
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub

        '--------------------------------------------------------------------
        '
        '   Edits the displayed song in rotation 20sep2008
        '
        '--------------------------------------------------------------------
        Public Sub EditSongText(ByVal Singer As String, ByVal FilePath As String, ByVal SongText As String, Optional ByVal Track As String = "")
            Dim Y As Integer
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            ' Without a Track the file comparison is exact, case included, whereas
                            ' the Track branch and the other setters ignore case; a path that
                            ' differs only in letter case changes nothing here.
                            If Track = "" Then
                                If Drow.Item("File").ToString = FilePath Then
                                    Drow.Item("Song") = SongText
                                End If
                            Else
                                If Drow.Item("File").ToString.ToLower = FilePath.ToLower And Drow.Item("Song").ToString.ToLower = Track.ToLower Then
                                    Drow.Item("Song") = SongText
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub
        '--------------------------------------------------------------------
        '
        '   Updates the last played track
        '
        '--------------------------------------------------------------------
        Public Sub UpdateLastSungDate(ByVal Singer As String, ByVal FilePath As String)
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            Dim Y As Integer
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            If Drow.Item("File").ToString.ToLower = FilePath.ToLower Then
                                ' Stamps the current local date as an abbreviated month name, a
                                ' two-digit day and a four-digit year joined by hyphens, using the
                                ' current culture's month names; every row of the singer with that
                                ' file is stamped.
                                Drow.Item("LastSung") = Date.Now.ToString("MMM-dd-yyyy")
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        If Y Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub

        '--------------------------------------------------------------------
        '
        '   Sets a tracks order index possition
        '
        '--------------------------------------------------------------------
        Public Sub SetTrackOrderIndex(ByVal Singer As String, _
                                      ByVal FilePath As String, _
                                      ByVal NewIndex As Integer, _
                                      Optional ByVal Track As String = "")
            Dim Y As Integer
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Drows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow
            xFilter = "Singer = '" & Singer & "'"
            Try
                Drows = Rotation_DT.Select(xFilter)
                If Drows.Length > 0 Then
                    For Each Drow In Drows
                        Try
                            ' Sets the text Order and the integer Dec_Order together, so
                            ' Dec_Order-sorted reads such as GetNextTrack and GetAllTrack see the
                            ' new place at once.
                            If Track = "" Then
                                If Drow.Item(DbSongData.File).ToString.ToLower = FilePath.ToLower Then
                                    Drow.Item("Order") = NewIndex.ToString
                                    Drow.Item("Dec_Order") = NewIndex
                                End If
                            Else
                                If Drow.Item(DbSongData.File).ToString.ToLower = FilePath.ToLower And Drow.Item(DbSongData.Song).ToString.ToLower = Track.ToLower Then
                                    Drow.Item("Order") = NewIndex.ToString
                                    Drow.Item("Dec_Order") = NewIndex
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        Y += 1
                        ' Yields to the message loop every fifth row by resetting the counter
                        ' rather than testing with Mod.
                        If Y >= 5 Then
                            Application.DoEvents()
                            Y = 0
                        End If

                    Next
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub
        '--------------------------------------------------------------------
        '
        '   Adds a new singer
        '
        '--------------------------------------------------------------------
        Public Sub NewSinger(ByVal Singer As String, Optional ByVal Possition As Integer = 0, Optional ByVal InRotation As String = "True")
            Dim Song As String = "Singer Name Tag"
            Try
                ' Nothing is added when the name already appears among the headers listed by
                ' GetSingers, compared ignoring case, and the caller is not told.
                If SingerExists(Singer) = False Then
                    With Rotation_DT.Rows
                        ' The header stores the position both as Key text and as Dec_Index, with
                        ' TimesUp "0", OnBreak "False" and Dec_Order 0. Order 0 puts the header
                        ' ahead of tracks whose orders come from GetSingersNextOrderNumber, which
                        ' start at 1, and GetNextTrack reads row 1 as the first track on that
                        ' basis.
                        .Add(Singer, _
                             Song, _
                             "", _
                             Possition.ToString, _
                                 "0", _
                                "False", _
                                "", _
                                "", _
                                "", _
                                "", _
                                "", _
                                InRotation, _
                                Possition, _
                                0)
                    End With
                End If
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub

        '--------------------------------------------------------------------
        '
        '   Gets a list of singers
        '
        '--------------------------------------------------------------------
        Public Function GetSingers() As String()
            Dim DataRows() As DataRow
            Dim Y As Integer = 0
            Dim SingerList As New StringBuilder
            ' Filters on the Song column and sorts by the header's integer position, so names come
            ' back in rotation order.
            Dim Filter As String = "Song = 'Singer Name Tag'"
            Dim Sort As String = "Dec_Index Asc"
            Try
                DataRows = Rotation_DT.Select(Filter, Sort)
                For Each DataRow As DataRow In DataRows
                    Try
                        If Trim(DataRow.Item(SingerHeaderData.HeaderTag).ToString) = "Singer Name Tag" Then
                            ' Each name is trimmed and followed by a tab, so Split yields a
                            ' trailing empty element: headers for Bob at 2 and Ann at 1 give Ann,
                            ' Bob and an empty string. A name containing a tab would split into
                            ' two entries.
                            SingerList.Append(DataRow.Item(SingerHeaderData.Singer).ToString.Trim & ControlChars.Tab)
                        End If
                        Y += 1
                        If Y Mod 300 = 0 Then
                            Application.DoEvents()
                        End If
                    Catch
                        ' A row that fails is skipped, and the rest of the list is still returned.
                        Err.Clear()
                    End Try
                Next
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            ' When no header was found the builder is empty, and Split returns a one-element array
            ' holding an empty string.
            Return Split(SingerList.ToString, ControlChars.Tab)
        End Function
        '--------------------------------------------------------------------
        '
        '   Gets a singer count
        '
        '--------------------------------------------------------------------
        Public Function GetSingerCount() As String
            Dim DataRows() As DataRow
            Dim SingerCount As Integer = 0
            Dim Y As Integer = 0
            GetSingerCount = ""
            Dim Sort As String = "Dec_Index Asc"
            Dim Filter As String = "Song = 'Singer Name Tag'"
            Try
                ' Counts the same header rows GetSingers lists and returns the count as text;
                ' unlike the length of GetSingers' array, this has no extra empty entry.
                DataRows = Rotation_DT.Select(Filter, Sort)
                For Each DataRow As DataRow In DataRows
                    Try
                        If Trim(DataRow.Item(SingerHeaderData.HeaderTag).ToString) = "Singer Name Tag" Then
                            SingerCount += 1
                        End If
                        Y += 1
                        If Y Mod 300 = 0 Then
                            Application.DoEvents()
                        End If
                    Catch
                        Err.Clear()
                    End Try
                Next
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return SingerCount.ToString
        End Function
        '--------------------------------------------------------------------
        '
        '   Gets next avalible singer possition
        '
        '--------------------------------------------------------------------
        Public Function GetNextSingerPossition() As Integer
            Dim DataRows() As DataRow
            Dim Y As Integer = 0
            Dim TempData As Integer = 0
            Dim FoundPoss As Integer = 0
            Dim Sort As String = ""
            Dim Filter As String = "Song = 'Singer Name Tag'"
            ' Sorting by the text Key does not affect the result, because the maximum is taken
            ' over every header regardless of order.
            Sort = "Key Asc"
            Try
                DataRows = Rotation_DT.Select(Filter, Sort)
                For Each DataRow As DataRow In DataRows
                    Try
                        If Trim(DataRow.Item(SingerHeaderData.HeaderTag).ToString) = "Singer Name Tag" Then
                            ' Only headers whose Key text is numeric count, and CInt rounds halves
                            ' to even, so "2.5" counts as 2 and "3.5" as 4. Keys 2, 10 and "x"
                            ' give 11, and no headers give 1.
                            If IsNumeric(DataRow.Item(SingerHeaderData.SingerPossition).ToString) = True Then
                                FoundPoss = CInt(DataRow.Item(SingerHeaderData.SingerPossition).ToString)
                                If FoundPoss > TempData Then
                                    TempData = FoundPoss
                                End If
                            End If
                        End If
                        Y += 1
                        If Y Mod 300 = 0 Then
                            Application.DoEvents()
                        End If
                    Catch
                        Err.Clear()
                    End Try
                Next
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
            Return TempData + 1
        End Function

        '--------------------------------------------------------------------
        '
        '   Gets singers tracks 3jan2009
        '
        '--------------------------------------------------------------------
        Public Function GetAllTrack(Optional ByVal Singer As String = "") As String()
            Dim BubbleWidget As New StringBuilder
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Try
                Dim dv As DataView
                Dim mRow As DataRowView

                ' An empty name, which stays empty after escaping, means the whole table; any
                ' other name means only that singer's rows.
                If Singer = "" Then
                    ' Uses and re-sorts the shared DefaultView, as SaveDb does, so whatever is
                    ' bound to that view is reordered by Dec_Index.
                    dv = Rotation_DT.DefaultView
                    Rotation_DT.DefaultView.Sort = "DEC_Index ASC"

                    For Each mRow In dv
                        ' Rows whose Singer is exactly "Solo Artist" are left out of the full
                        ' listing only; they are still returned when asked for by name.
                        If mRow.Item(0).ToString = "Solo Artist" Then
                            'Skip this row
                        Else
                            BubbleWidget.Append(mRow.Item(DbSongData.Singer).ToString & ControlChars.Tab)
                            BubbleWidget.Append(mRow.Item(DbSongData.Song).ToString & ControlChars.Tab)
                            BubbleWidget.Append(mRow.Item(DbSongData.File).ToString & ControlChars.Tab)
                            BubbleWidget.Append(mRow.Item(DbSongData.Key).ToString & ControlChars.Tab)
                            BubbleWidget.Append(mRow.Item(DbSongData.CaseName).ToString & ControlChars.Tab)
                            BubbleWidget.Append(mRow.Item(DbSongData.Media).ToString & ControlChars.Tab)
                            BubbleWidget.Append(mRow.Item(DbSongData.DiskID).ToString & ControlChars.Tab)
                            BubbleWidget.Append(mRow.Item(DbSongData.IndexNo).ToString & ControlChars.Tab)
                            BubbleWidget.Append(mRow.Item(DbSongData.Order).ToString & ControlChars.Tab)
                            BubbleWidget.Append(mRow.Item(DbSongData.UniqueID).ToString & ControlChars.Tab)
                            BubbleWidget.Append(mRow.Item(DbSongData.LastSung).ToString & ControlChars.Tab)
                            ' Each row becomes twelve tab-separated fields ending in CrLf, so the
                            ' final Split on CrLf yields one string per row plus a trailing empty
                            ' string.
                            BubbleWidget.Append(mRow.Item(DbSongData.InRotation).ToString & ControlChars.CrLf)
                        End If
                        Application.DoEvents()
                    Next
                    ' Exit Try skips the per-singer code and goes straight to the Split.
                    Exit Try
                End If


                Dim xFilter As String
                Dim xSort As String
                Dim xDrows() As DataRow
                Dim X As Integer

                xFilter = "Singer = '" & Singer & "'"
                xSort = "Dec_Order Asc"

                xDrows = Rotation_DT.Select(xFilter, xSort)
                ' Rows come in Dec_Order order. A single row is a singer with no tracks, so that
                ' row is followed by a placeholder line whose Song is
                ' UI_Messages.SkipSingerMessage, with Key "0.00", Media "x", Index and Order "0"
                ' and InRotation "True".
                If xDrows.Length = 1 Then
                    BubbleWidget.Append(xDrows(0).Item(0).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(1).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(2).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(3).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(4).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(5).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(6).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(7).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(8).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(9).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(10).ToString & ControlChars.Tab)
                    BubbleWidget.Append(xDrows(0).Item(11).ToString & ControlChars.CrLf)

                    ' The placeholder carries the real singer name in its Singer field, so a
                    ' caller splitting on tabs keeps it with that singer.
                    BubbleWidget.Append(xDrows(0).Item(0).ToString & ControlChars.Tab)
                    BubbleWidget.Append(UI_Messages.SkipSingerMessage & ControlChars.Tab)
                    BubbleWidget.Append("" & ControlChars.Tab)
                    BubbleWidget.Append("0.00" & ControlChars.Tab)
                    BubbleWidget.Append("" & ControlChars.Tab)
                    BubbleWidget.Append("x" & ControlChars.Tab)
                    BubbleWidget.Append("" & ControlChars.Tab)
                    BubbleWidget.Append("0" & ControlChars.Tab)
                    BubbleWidget.Append("0" & ControlChars.Tab)
                    BubbleWidget.Append("" & ControlChars.Tab)
                    BubbleWidget.Append("" & ControlChars.Tab)
                    BubbleWidget.Append("True" & ControlChars.CrLf)
                ElseIf xDrows.Length > 1 Then
                    ' With several rows, every row is listed in Dec_Order order, the header first
                    ' when its order is lowest; an error part way through returns the lines built
                    ' so far.
                    Try
                        For X = 0 To xDrows.Length - 1
                            BubbleWidget.Append(xDrows(X).Item(0).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(1).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(2).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(3).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(4).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(5).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(6).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(7).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(8).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(9).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(10).ToString & ControlChars.Tab)
                            BubbleWidget.Append(xDrows(X).Item(11).ToString & ControlChars.CrLf)
                            Application.DoEvents()
                        Next
                    Catch ex As Exception
                    End Try
                End If


            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try

            ' A name with no rows leaves the builder empty, and Split returns a single empty
            ' string.
            Return Split(BubbleWidget.ToString, ControlChars.CrLf)
        End Function
        '--------------------------------------------------------------------
        '
        '   Gets next singers track
        '
        '--------------------------------------------------------------------
        Public Function GetNextTrack(ByVal Singer As String, ByVal GetInRotationOnly As Boolean) As String()
            Dim BubbleWidget As New StringBuilder
            Singer = Singer.Replace("''", "'")
            Singer = Singer.Replace("'", "''")
            Dim Singer_DRows() As DataRow
            Dim xFilter As String
            Dim Drow As DataRow

            ' The result is one row as a tab-split array; each field is followed by a tab, so the
            ' array holds twelve fields and then an empty string.
            xFilter = "Singer = '" & Singer & "'"
            Dim Singer_Sort As String = "DEC_Order Asc"

            Try
                Singer_DRows = Rotation_DT.Select(xFilter, Singer_Sort)
                Application.DoEvents()
                ' A singer with only a header row has nothing to sing, so the placeholder row with
                ' UI_Messages.SkipSingerMessage is returned under the singer's name.
                If Singer_DRows.Length = 1 Then
                    BubbleWidget.Append(Singer_DRows(0).Item(0).ToString & ControlChars.Tab)
                    BubbleWidget.Append(UI_Messages.SkipSingerMessage & ControlChars.Tab)
                    BubbleWidget.Append("" & ControlChars.Tab)
                    BubbleWidget.Append("0.00" & ControlChars.Tab)
                    BubbleWidget.Append("" & ControlChars.Tab)
                    BubbleWidget.Append("x" & ControlChars.Tab)
                    BubbleWidget.Append("" & ControlChars.Tab)
                    BubbleWidget.Append("0" & ControlChars.Tab)
                    BubbleWidget.Append("0" & ControlChars.Tab)
                    BubbleWidget.Append("" & ControlChars.Tab)
                    BubbleWidget.Append("" & ControlChars.Tab)
                    BubbleWidget.Append("True" & ControlChars.Tab)
                ElseIf Singer_DRows.Length > 1 Then
                    Try
                        ' Without the in-rotation filter, the second row in Dec_Order order is
                        ' taken as the next track; that is the first track when the header, at
                        ' Dec_Order 0, sorts first.
                        If GetInRotationOnly = False Then
                            BubbleWidget.Append(Singer_DRows(1).Item(0).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(1).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(2).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(3).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(4).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(5).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(6).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(7).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(8).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(9).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(10).ToString & ControlChars.Tab)
                            BubbleWidget.Append(Singer_DRows(1).Item(11).ToString & ControlChars.Tab)
                        Else
                            ' With the filter, rows are tried in order, and the first non-header
                            ' row whose InRotation reads true ignoring case wins. Each row that
                            ' does not match resets the buffer to the placeholder, so if none
                            ' match the placeholder is returned. With a header, track A out of
                            ' rotation and track B in rotation, the first two passes write the
                            ' placeholder and the third replaces it with B.
                            For Each Drow In Singer_DRows
                                If Drow.Item("InRotation").ToString.ToLower = "true" And Drow.Item("Song").ToString.ToLower <> "singer name tag" Then
                                    ' Setting Length to 0 empties the builder before a row is
                                    ' written, so only the last row written survives.
                                    BubbleWidget.Length = 0
                                    BubbleWidget.Capacity = 0
                                    BubbleWidget.Append(Drow.Item(0).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(1).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(2).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(3).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(4).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(5).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(6).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(7).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(8).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(9).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(10).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(Drow.Item(11).ToString & ControlChars.Tab)
                                    Exit For
                                Else
                                    BubbleWidget.Length = 0
                                    BubbleWidget.Capacity = 0
                                    ' The placeholder takes the singer name from the first row in
                                    ' Dec_Order order, which is the header when it sorts first.
                                    BubbleWidget.Append(Singer_DRows(0).Item(0).ToString & ControlChars.Tab)
                                    BubbleWidget.Append(UI_Messages.SkipSingerMessage & ControlChars.Tab)
                                    BubbleWidget.Append("" & ControlChars.Tab)
                                    BubbleWidget.Append("0.00" & ControlChars.Tab)
                                    BubbleWidget.Append("" & ControlChars.Tab)
                                    BubbleWidget.Append("x" & ControlChars.Tab)
                                    BubbleWidget.Append("" & ControlChars.Tab)
                                    BubbleWidget.Append("0" & ControlChars.Tab)
                                    BubbleWidget.Append("0" & ControlChars.Tab)
                                    BubbleWidget.Append("" & ControlChars.Tab)
                                    BubbleWidget.Append("" & ControlChars.Tab)
                                    BubbleWidget.Append("True" & ControlChars.Tab)
                                End If
                                Application.DoEvents()
                            Next
                        End If
                    Catch ex As Exception
                    End Try
                End If

            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try

            ' No rows for the name leave the builder empty and return a single empty string.
            Return Split(BubbleWidget.ToString, ControlChars.Tab)
        End Function

        '--------------------------------------------------------------------
        '
        '   Sets the media type of matching tracks to "K"
        '
        '--------------------------------------------------------------------
        Public Sub Update_db_MediaType(ByVal Track As String)
            Dim Y As Integer
            Dim xTrack As String
            Dim dr As DataRow
            Try
                ' The argument and each File cell are normalized the same way before comparing: ?,
                ' the double quote, / and \ are removed, and *, :, |, < and > become spaces, all
                ' lower-cased, so "C:\A|B" becomes "c a b". The File cell is trimmed but the
                ' argument is not, so spaces around the argument prevent a match.
                Track = Track.Replace("?", "").Replace("*", " ").Replace("""", "").Replace("/", "").Replace("\", "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ").ToLower
                For Each dr In Rotation_DT.Rows
                    ' Header rows are skipped because their File column holds the venue.
                    If Trim(dr.Item(1).ToString) = "Singer Name Tag" Then
                        'Skip this row
                    Else
                        xTrack = dr.Item(2).ToString.ToLower.Trim.Replace("?", "").Replace("*", " ").Replace("""", "").Replace("/", "").Replace("\", "").Replace(":", " ").Replace("|", " ").Replace("<", " ").Replace(">", " ")
                        If xTrack = Track Then
                            ' Column 5 is Media; every matching track row is set, for any singer,
                            ' not just the first one found.
                            dr.Item(5) = "K"
                        End If
                    End If
                    Y += 1
                    If Y Mod 100 = 0 Then
                        Application.DoEvents()
                    End If
                Next
            Catch ex As Exception
                RaiseEventSafe(SendErrorEvent, New Object() {ex.Message})
            End Try
        End Sub

        '--------------------------------------------------------------------
        '
        '   Raises an event on the handler's thread where needed
        '
        '--------------------------------------------------------------------
        Private Sub RaiseEventSafe(ByVal ev As System.Delegate, ByRef args() As Object)
            ' ev is the delegate VB keeps behind an Event; it is Nothing when no handler is
            ' attached, and then nothing happens.
            If ev IsNot Nothing Then
                Dim bFired As Boolean
                Dim SingleCast As System.Delegate
                Dim SyncInvoke As System.ComponentModel.ISynchronizeInvoke
                ' Each subscriber is handled on its own, so one that belongs to a form on another
                ' thread can be marshalled while the others are called directly.
                For Each SingleCast In ev.GetInvocationList()
                    bFired = False
                    Try
                        ' CType throws InvalidCastException when the handler's target does not
                        ' implement ISynchronizeInvoke. That happens before bFired is set, so the
                        ' Catch calls the handler directly. A shared handler has no target, casts
                        ' to Nothing and is also called directly.
                        SyncInvoke = CType(SingleCast.Target, System.ComponentModel.ISynchronizeInvoke)
                        If SyncInvoke IsNot Nothing AndAlso SyncInvoke.InvokeRequired Then
                            bFired = True
                            ' BeginInvoke queues the call on the target's thread and returns
                            ' without waiting, so the method raising the event carries on before
                            ' the handler has run.
                            SyncInvoke.BeginInvoke(SingleCast, args)
                        Else
                            bFired = True
                            SingleCast.DynamicInvoke(args)
                        End If
                    Catch ex As Exception
                        ' An exception thrown by a handler that was already called is swallowed,
                        ' so it never reaches the method that raised the event, and later
                        ' subscribers still run.
                        If Not bFired Then
                            SingleCast.DynamicInvoke(args)
                        End If
                    End Try
                Next
            End If
        End Sub

    End Class

End Module
