''' <summary>
''' Rewrites track catalogue files (.krc) in place. Each file is a run of records, each made of
''' eight BinaryReader length-prefixed strings. Every record's MediaType is recomputed from whether
''' its media file exists, the "Bad Tracks.txt" list, IsVideo, CheckIfCDG and name patterns, and the
''' file is then rebuilt from an in-memory DataTable. Callers set LoadFile or ScanPath before
''' calling ScanSingleCase or ScanAllCase. ScanningBusy reports a run in progress, ProgressChanged
''' gives each catalogue's name, and ScanDone gives the outcome, all raised through RaiseEventSafe.
''' Every ScanCase call shares the ScaningCase flag and the ScannerTrackStructure record.
''' </summary>
Module CaseScanner

    Public Class Scanner
        ''' <summary>
        ''' True when the run ended without an exception, False when any read or write threw.
        ''' </summary>
        Public Event ScanDone(ByVal Complete As Boolean)
        Public Event ProgressChanged(ByVal Change As String)
        Private ScanBusy As Boolean
        Public LoadFile As String
        Public ScanPath As String
        ''' <summary>
        ''' True while ScanCase is working. RecursiveDirectoryList1 waits for it to clear before
        ''' starting the next catalogue.
        ''' </summary>
        Private ScaningCase As Boolean
        ''' <summary>
        ''' A single record reused for every entry read and written. After a scan it holds the last
        ''' record written.
        ''' </summary>
        Private ScannerTrackStructure As New Record1

        Public ReadOnly Property ScanningBusy() As Boolean
            Get
                Return ScanBusy
            End Get
        End Property

        ''' <summary>
        ''' Scans only the catalogue named by LoadFile. ScanBusy is cleared before ScanDone is
        ''' raised, so handlers already see ScanningBusy as False.
        ''' </summary>
        Public Sub ScanSingleCase()
            Try
                ScanBusy = True
                ScanCase(LoadFile)
                ScanBusy = False
                ' ScanCase passes its read and write errors on, so ScanDone reports False for them.
                RaiseEventSafe(ScanDoneEvent, New Object() {True})
            Catch
                ScanBusy = False
                RaiseEventSafe(ScanDoneEvent, New Object() {False})
            End Try
        End Sub

        ''' <summary>
        ''' Walks ScanPath and every folder below it.
        ''' </summary>
        Public Sub ScanAllCase()
            Try
                ScanBusy = True
                ' A folder that cannot be listed, or a catalogue that cannot be read or rewritten,
                ' throws and ends the whole scan with False. Catalogues already rewritten stay
                ' rewritten.
                RecursiveDirectoryList1(ScanPath, True, 1)
                ScanBusy = False
                RaiseEventSafe(ScanDoneEvent, New Object() {True})
            Catch
                ScanBusy = False
                RaiseEventSafe(ScanDoneEvent, New Object() {False})
            End Try
        End Sub

        ''' <summary>
        ''' ev is the event's delegate field, such as ScanDoneEvent, and is Nothing when no handler
        ''' is attached. Each handler is called on its own. A handler whose target needs invoking is
        ''' queued with BeginInvoke, and the scanner does not wait for it. Any other handler runs
        ''' synchronously on the calling thread.
        ''' </summary>
        Private Sub RaiseEventSafe(ByVal ev As [Delegate], ByRef args() As Object)
            If Not ev Is Nothing Then
                For Each dlg As [Delegate] In ev.GetInvocationList()
                    Dim Done As Boolean = False
                    Try
                        Dim sync As ComponentModel.ISynchronizeInvoke
                        ' A target that does not implement ISynchronizeInvoke makes this cast
                        ' throw before Done is set. The Catch then calls that handler directly.
                        sync = CType(dlg.Target, ComponentModel.ISynchronizeInvoke)
                        If Not sync Is Nothing AndAlso sync.InvokeRequired Then
                            Done = True
                            sync.BeginInvoke(dlg, args)
                        Else
                            Done = True
                            dlg.DynamicInvoke(args)
                        End If
                    Catch ex As Exception
                        ' Done stops a handler from running twice. If the handler itself threw
                        ' after Done was set, the exception is swallowed instead of the handler
                        ' being called again.
                        If Not Done Then
                            dlg.DynamicInvoke(args)
                        End If
                    End Try
                Next
            End If
        End Sub

        Private Sub RecursiveDirectoryList1(ByVal sDirectory As String, ByVal bRecursive As Boolean, ByVal iLevel As Integer)
            Dim dir As New System.IO.DirectoryInfo(sDirectory)
            Dim fil As System.IO.FileInfo
            Dim SubDir As System.IO.DirectoryInfo

            ' Subfolders go first, depth first, so a folder's own catalogues are scanned after all
            ' of those beneath it.
            For Each SubDir In dir.GetDirectories
                If (bRecursive = True) Then
                    iLevel = iLevel + 1
                    RecursiveDirectoryList1(SubDir.FullName, bRecursive, iLevel)
                End If
            Next

            For Each fil In dir.GetFiles
                ' Only files whose extension is .krc are scanned.
                If String.Compare(fil.Extension, ".krc", True) = 0 Then
                    Do While ScaningCase
                        Threading.Thread.Sleep(10)
                    Loop
                    ScanCase(fil.FullName)
                End If
            Next
        End Sub

        Private Sub ScanCase(ByVal LoadFile As String)
            ScaningCase = True
            Dim TheFile As Single
            Dim LoadFileStream As IO.FileStream = Nothing
            Dim SileFileReader As IO.StreamReader
            Dim Reader As IO.BinaryReader
            Dim badtracky As String = ""
            ' The bad-tracks list is read as one block of text from the app's folder in the user's
            ' documents and is then searched for each media path. If the file is absent, the text
            ' stays empty and no path matches.
            Dim badrecordsfilepath As String = ModData.strMyDocuments & "\" & My.Application.Info.Title & "\Bad Tracks.txt"
            If File_Exists(badrecordsfilepath) = True Then
                SileFileReader = New IO.StreamReader((ModData.strMyDocuments & "\" & My.Application.Info.Title & "\Bad Tracks.txt"))
                badtracky = SileFileReader.ReadToEnd
                SileFileReader.Close()
            End If

            'Initializes the Karaoke Cloud Download Queue DataTable
            '------------------------------------------------------------------------------
            Dim dbTable As New DataTable("MyTable")
            With dbTable
                .Clear()
                If ModData.VerboseLog = True Then
                    My.Forms.FrmMain.LogConsole(">> Initilizing Karaoke Cloud Pro Download Queue DataTable.") : My.Forms.FrmMain.LogFile(">> Initilizing Karaoke Cloud Pro Download Queue DataTable.")
                End If
                ' The eight untyped columns hold strings, in the same order as the fields are read
                ' from and written to the file.
                .Columns.Add("Ind")
                .Columns.Add("Artist")
                .Columns.Add("Track")
                .Columns.Add("Genre")
                .Columns.Add("FileName")
                .Columns.Add("SaveTime")
                .Columns.Add("MediaType")
                .Columns.Add("DiscID")
            End With

            Try
                Dim EndOfFile As Long
                TheFile = FreeFile()
                'open the binary file for reading
                LoadFileStream = New IO.FileStream(LoadFile, IO.FileMode.Open, IO.FileAccess.Read)
                Reader = New IO.BinaryReader(LoadFileStream)

                Reader.BaseStream.Seek(0, IO.SeekOrigin.Begin)
                EndOfFile = LoadFileStream.Length

                RaiseEventSafe(ProgressChangedEvent, New Object() {LoadFileStream.Name})

                ' Reads records until the position reaches the length measured at open. A
                ' truncated last record makes ReadString throw, and the Catch closes the stream.
                ' The file is then left as it was, because it has not yet been rewritten.
                Do While LoadFileStream.Position < EndOfFile

                    'read values UP to and INCLUDING LENGTH
                    'OF FILE NAME
                    ScannerTrackStructure.Ind = Reader.ReadString
                    ScannerTrackStructure.Artist = Reader.ReadString
                    ScannerTrackStructure.Track = Reader.ReadString
                    ScannerTrackStructure.Genre = Reader.ReadString
                    ScannerTrackStructure.FileName = Reader.ReadString
                    ScannerTrackStructure.SaveTime = Reader.ReadString
                    ScannerTrackStructure.MediaType = Reader.ReadString
                    ScannerTrackStructure.DiscID = Reader.ReadString

                    If File_Exists(ScannerTrackStructure.FileName) = True Then
                        ' Order of precedence for an existing media file: first B, if the record
                        ' is already B or its full path appears in the bad-tracks text (the
                        ' comparison ignores case); then V, if IsVideo returns a non-empty result;
                        ' then A, for files that are not CDG and have no ".zip" or ".cbk" in the
                        ' name; otherwise K. For example, "song.mp3" gives A and "song.zip" gives
                        ' K.
                        If ScannerTrackStructure.MediaType = "B" Or InStr(badtracky.ToLower, System.IO.Path.GetFullPath(ScannerTrackStructure.FileName), CompareMethod.Text) Then
                            If ScannerTrackStructure.MediaType <> "B" Then
                                ScannerTrackStructure.MediaType = "B"
                            End If
                        ElseIf IsVideo(ScannerTrackStructure.FileName) <> "" Then
                            If ScannerTrackStructure.MediaType <> "V" Then ScannerTrackStructure.MediaType = "V"
                        ElseIf CheckIfCDG(ScannerTrackStructure.FileName) = False And InStr(ScannerTrackStructure.FileName.ToLower, ".zip", CompareMethod.Text) = 0 And InStr(ScannerTrackStructure.FileName.ToLower, ".cbk", CompareMethod.Text) = 0 Then
                            If ScannerTrackStructure.MediaType <> "A" Then ScannerTrackStructure.MediaType = "A"
                        Else
                            If ScannerTrackStructure.MediaType <> "K" Then ScannerTrackStructure.MediaType = "K"
                        End If
                    Else 'file doesn't exist
                        ' When the media file is missing, tests are made in this order: KC if the
                        ' catalogue path contains the store catalogue name in the literal, KCP for
                        ' a ".cbk" name, SAT for a catalogue path containing "select-a-track", and
                        ' X otherwise. A missing "x.cbk" therefore gives KC in the store catalogue
                        ' and KCP in any other catalogue.
                        If InStr(LoadFile.ToLower, "karaoke Cloud Store.krc", CompareMethod.Text) Then
                            If ScannerTrackStructure.MediaType <> "KC" Then
                                ScannerTrackStructure.MediaType = "KC"
                            End If
                        ElseIf InStr(ScannerTrackStructure.FileName.ToLower, ".cbk", CompareMethod.Text) Then
                            If ScannerTrackStructure.MediaType <> "KCP" Then
                                ScannerTrackStructure.MediaType = "KCP"
                            End If
                        ElseIf InStr(LoadFile.ToLower, "select-a-track", CompareMethod.Text) Then
                            If ScannerTrackStructure.MediaType <> "SAT" Then
                                ScannerTrackStructure.MediaType = "SAT"
                            End If
                        Else
                            If ScannerTrackStructure.MediaType <> "X" Then
                                ScannerTrackStructure.MediaType = "X"
                            End If
                        End If
                    End If

                    ' Every record read is kept, in its original order, so the rewrite changes
                    ' nothing but MediaType.
                    dbTable.Rows.Add(ScannerTrackStructure.Ind, ScannerTrackStructure.Artist, _
                                     ScannerTrackStructure.Track, ScannerTrackStructure.Genre, _
                                     ScannerTrackStructure.FileName, ScannerTrackStructure.SaveTime, _
                                     ScannerTrackStructure.MediaType, ScannerTrackStructure.DiscID)
                Loop
                Reader.Close()
                LoadFileStream.Close()
                LoadFileStream.Dispose()

                ' The catalogue is deleted and recreated. Until Writer.Close, the file on disk
                ' holds only the records written so far.
                If FindFiles.FileExists(LoadFile) = True Then Kill(LoadFile)
                LoadFileStream = New IO.FileStream(LoadFile, IO.FileMode.Create, IO.FileAccess.Write)
                Dim Writer As New IO.BinaryWriter(LoadFileStream)

                For Each row As System.Data.DataRow In dbTable.Rows
                    With ScannerTrackStructure
                        .Ind = row("Ind").ToString
                        .Artist = row("Artist").ToString
                        .Track = row("Track").ToString
                        .Genre = row("Genre").ToString
                        .FileName = row("FileName").ToString
                        .SaveTime = row("SaveTime").ToString
                        .MediaType = row("MediaType").ToString
                        .DiscID = row("DiscID").ToString
                    End With
                    ' The write order matches the read order above, so the next scan reads the
                    ' fields back in place.
                    Writer.Write(ScannerTrackStructure.Ind)
                    Writer.Write(ScannerTrackStructure.Artist)
                    Writer.Write(ScannerTrackStructure.Track)
                    Writer.Write(ScannerTrackStructure.Genre)
                    Writer.Write(ScannerTrackStructure.FileName)
                    Writer.Write(ScannerTrackStructure.SaveTime)
                    Writer.Write(ScannerTrackStructure.MediaType)
                    Writer.Write(ScannerTrackStructure.DiscID)
                Next

                Writer.Close()
                LoadFileStream.Close()
                LoadFileStream.Dispose()
                ScaningCase = False
            Catch ex As Exception
                ' The stream is closed to release the file, and the exception is rethrown so the
                ' caller raises ScanDone with False.
                If LoadFileStream IsNot Nothing Then LoadFileStream.Close()
                ScaningCase = False
                Throw
            End Try

            ' This flag is cleared on every path, the Catch included, so the wait loop in
            ' RecursiveDirectoryList1 can continue.
            ScaningCase = False
            ' Reached only after a successful rewrite, because the Catch rethrows. The table is
            ' local, so it is released here.
            With dbTable
                .Clear()
                .Dispose()
            End With
            dbTable.Dispose()
        End Sub

    End Class
End Module
