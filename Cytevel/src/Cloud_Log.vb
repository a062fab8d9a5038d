' Keeps a log of cloud karaoke track plays in an in-memory DataTable, saves it as a tab-separated
' file, and pushes the collected play counts to a server. InitCloudLog builds the seven columns
' that every Rows.Add below depends on. UpdateCloudLogDb calls GetCloudLogDb instead when
' CloudTableExists is still False. UpdateCloudLogDb parses the current KCP_FileName into ID,
' artist and title, then either bumps the matching row through TrackExists and
' IncrementingPlayCounter or adds a row with count 1, and marks the table dirty for
' SaveCloudLogDb. UpdateServer sends each nonzero count and resets it to 0, so the next push
' carries only new plays.
Partial Class Cloud_Log

    ''' <summary>
    ''' These indexes must match the order in which InitCloudLog adds the columns, because
    ''' GetVendor, SetVendor and IncrementingPlayCounter read cells by position.
    ''' </summary>
    Private Const Col_ID As Integer = 0
    Private Const Col_InternalId As Integer = 1
    Private Const Col_Title As Integer = 2
    Private Const Col_ArtistName As Integer = 3
    Private Const Col_PlayCount As Integer = 4
    Private Const Col_Vendor As Integer = 5
    Private Const Col_Other As Integer = 6

    Private DT_Cloud_Log As New Data.DataTable("LogTable")

    ''' <summary>
    ''' DataToSave is set by UpdateCloudLogDb and cleared only by a successful SaveCloudLogDb.
    ''' CloudTableExists becomes True once InitCloudLog has built the columns.
    ''' </summary>
    Private DataToSave As Boolean
    Private CloudTableExists As Boolean

    ''' <summary>
    ''' This is the path of the track being logged. UpdateCloudLogDb does nothing while it is
    ''' Nothing or empty, since VB treats an empty string as equal to Nothing.
    ''' </summary>
    Public KCP_FileName As String

    Public Sub InitCloudLog()
        ' Clearing the columns first lets InitCloudLog run again without Columns.Add throwing for
        ' a duplicate column name.
        DT_Cloud_Log.Columns.Clear()
        DT_Cloud_Log.Columns.Add("ID", GetType(String))
        DT_Cloud_Log.Columns.Add("InternalID", GetType(String))

        DT_Cloud_Log.Columns.Add("Title", GetType(String))
        DT_Cloud_Log.Columns.Add("ArtistName", GetType(String))
        ' PlayCount is typed Integer so IncrementingPlayCounter can add to it. UpdateServer
        ' compares its text with "0".
        DT_Cloud_Log.Columns.Add("PlayCount", GetType(Integer))
        DT_Cloud_Log.Columns.Add("Vendor", GetType(String))
        DT_Cloud_Log.Columns.Add("Other", GetType(String))
        CloudTableExists = True
    End Sub

    Public Function SaveCloudLogDb() As Boolean

        If DataToSave Then
            Try
                ' The whole table is rewritten on each save, because the StreamWriter replaces any
                ' existing file at this path.
                Using sw As IO.StreamWriter = New IO.StreamWriter(GetUserPath.UserPath & "\" & My.Application.Info.Title & "\Cloud_Log.db")
                    sw.WriteLine("ID" & vbTab & "InternalID" & vbTab & "Title" & vbTab & "ArtistName" & vbTab & "PlayCount" & vbTab & "Vendor" & vbTab & "Other")

                    For i As Integer = 0 To DT_Cloud_Log.Rows.Count - 1
                        sw.WriteLine(DT_Cloud_Log.Rows(i)(0).ToString & vbTab & _
                                     DT_Cloud_Log.Rows(i)(1).ToString & vbTab & _
                                     DT_Cloud_Log.Rows(i)(2).ToString & vbTab & _
                                     DT_Cloud_Log.Rows(i)(3).ToString & vbTab & _
                                     DT_Cloud_Log.Rows(i)(4).ToString & vbTab & _
                                     DT_Cloud_Log.Rows(i)(5).ToString & vbTab & _
                                     DT_Cloud_Log.Rows(i)(6).ToString)
                        ' The pause fires at i = 0, 250, 500 and so on. A 1000-row table therefore
                        ' pauses four times, about 20 ms in all.
                        If (i Mod 250) = 0 Then
                            Threading.Thread.Sleep(5)
                        End If
                    Next
                End Using
            Catch
                ' Any write error returns False and leaves DataToSave True.
                Return False
            End Try
            ' This is cleared only after a successful write, so a failed save is tried again.
            DataToSave = False
        End If
        ' True is also returned when nothing was pending.
        Return True

    End Function

    Public Function UpdateCloudLogDb() As Boolean
        If Not KCP_FileName = Nothing Then
            ' The table is marked dirty before the extension and file checks, so the flag is set
            ' even when no row changes.
            DataToSave = True
            ' InStr returns the 1-based position of ".cbk", or 0, anywhere in the lowercased path,
            ' not only at its end.
            If (InStr(KCP_FileName.ToLower(), ".cbk", CompareMethod.Text) And File_Exists(KCP_FileName, False)) Then

                With New KaraokeCloudProAPI.DownloadTrack
                    ' FileInfo.Name drops the folder, so only the file name is parsed.
                    Dim kcpfile As New System.IO.FileInfo(KCP_FileName)
                    ' The name must split into at least two parts on " - ". For example, "ID -
                    ' Artist - Title.cbk" gives ID, Artist and Title. The genre prefixes become
                    ' "Gospel: " and similar, so they do not split.
                    Dim lines() As String = kcpfile.Name.Replace(".cbk", "").Replace(".CBK", "").Replace(vbTab, " ").Replace("Gospel - ", "Gospel: ").Replace("Irish - ", "Irish: ").Replace("Broadway - ", "Broadway: ").Split(New String() {" - "}, StringSplitOptions.None)
                    Dim trackid As String = lines(0).Trim
                    Dim artistname As String = lines(1).Trim
                    ' A two-part name such as "ID - Artist.cbk" leaves the title empty.
                    Dim title As String = If(lines.Length > 2, lines(2).Trim, "")
                    ' The server lookup gets the ID before the hyphen is inserted. The log key
                    ' stored below gets it after.
                    Dim serverid As String = .GetSongID(trackid).ToString
                    ' The lookup key is the ID with "-" before its last character, as in
                    ' "SC100201" to "SC10020-1". An empty ID throws here.
                    trackid = trackid.Insert(trackid.Length - 1, "-")
                    ' A "-1" result from the lookup is stored as an empty ID column.
                    If serverid = "-1" Then serverid = ""
                    ' The stored log is loaded before the lookup, so a repeat play matches a row
                    ' saved earlier.
                    If Not CloudTableExists Then
                        GetCloudLogDb()
                    End If
                    If TrackExists(trackid) Then
                        IncrementingPlayCounter(trackid)
                    Else
                        ' A first play is stored with count 1 and empty Vendor and Other.
                        DT_Cloud_Log.Rows.Add(serverid, trackid, title, artistname, 1, "", "")

                    End If
                End With
            End If
        End If
        ' Always True; a parsing exception is not caught here and reaches the caller.
        Return True

    End Function

    Public Function AddTrackToLogDB(ByVal TrackID As String, ByVal InternalID As String, ByVal TrackTitle As String, ByVal ArtistName As String, ByVal Vendor As String, Optional ByVal PlayCount As Integer = 0, Optional ByVal Other As String = "") As Boolean
        ' The default PlayCount of 0 keeps such rows out of UpdateServer until they are
        ' incremented. DataToSave is not set here.
        DT_Cloud_Log.Rows.Add(TrackID, InternalID, TrackTitle, ArtistName, PlayCount, Vendor, Other)
    End Function

    Public Function TrackExists(ByVal InternalID As String) As Boolean
        Dim Query As String
        Dim Result() As System.Data.DataRow
        Dim index As Integer

        Dim exists As Boolean = False
        ' Doubling single quotes keeps them literal inside the filter string, so O'Brien becomes
        ' 'O''Brien'.
        InternalID = InternalID.Replace("'", "''")
        Query = "InternalID = '" & InternalID & "'"
        Try

            ' A malformed filter throws, and the outer Catch then returns False.
            Result = DT_Cloud_Log.Select(Query)
            If Result.Length > 0 Then
                For Each row As Data.DataRow In Result
                    Try
                        exists = True
                        Exit For
                    Catch ex As Exception
                    End Try
                    index += 1
                    If (index Mod 250) = 0 Then
                        Threading.Thread.Sleep(5)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

        Return (exists)

    End Function
    Public Function GetVendor(ByVal InternalID As String) As String
        Dim Query As String
        Dim Result() As System.Data.DataRow
        Dim index As Integer

        Dim Ret As String = ""
        InternalID = InternalID.Replace("'", "''")
        Query = "InternalID = '" & InternalID & "'"
        Try
            Result = DT_Cloud_Log.Select(Query)
            If Result.Length > 0 Then
                For Each row As Data.DataRow In Result
                    Try
                        ' The first match whose Vendor cell converts to String wins. If the
                        ' conversion throws, the error is swallowed and the next match is tried.
                        Ret = row(Col_Vendor)
                        Exit For
                    Catch ex As Exception
                    End Try
                    index += 1
                    If (index Mod 250) = 0 Then
                        Threading.Thread.Sleep(5)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        Return (Ret)

    End Function
    ''' <summary>
    ''' Only the first matching row is changed. DataToSave is not set, so SaveCloudLogDb writes the
    ''' new value only once something else has marked the table dirty.
    ''' </summary>
    Public Function SetVendor(ByVal InternalID As String, ByVal Vendor As String) As Boolean
        Dim Query As String
        Dim Result() As System.Data.DataRow
        Dim index As Integer

        Dim Ret As Boolean = False
        InternalID = InternalID.Replace("'", "''")
        Query = "InternalID = '" & InternalID & "'"
        Try
            Result = DT_Cloud_Log.Select(Query)
            If Result.Length > 0 Then
                For Each row As Data.DataRow In Result
                    Try
                        Ret = True
                        row(Col_Vendor) = Vendor
                        Exit For
                    Catch ex As Exception
                        Ret = False
                    End Try
                    index += 1
                    If (index Mod 250) = 0 Then
                        Threading.Thread.Sleep(5)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        Return (Ret)
    End Function

    Public Function IncrementingPlayCounter(ByVal InternalID As String) As Boolean
        Dim Ret As Boolean = False
        Try
            InternalID = InternalID.Replace("'", "''")
            Dim Query As String = "InternalID = '" & InternalID & "'"
            Dim Result() As System.Data.DataRow
            Dim StartCount As Integer, index As Integer
            Try
                Result = DT_Cloud_Log.Select(Query)
                If Result.Length > 0 Then
                    For Each row As Data.DataRow In Result
                        Try
                            ' The count is read and written back plus one on the first usable
                            ' match, so 3 becomes 4. A cell that fails conversion skips to the
                            ' next match. DataToSave is left to UpdateCloudLogDb.
                            StartCount = row(Col_PlayCount)
                            row(Col_PlayCount) = StartCount + 1
                            Ret = True
                            Exit For
                        Catch ex As Exception

                        End Try
                    Next
                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception

        End Try

        Return (Ret)
    End Function

    Public Function UpdateServer() As Boolean
        Try
            For Each row As System.Data.DataRow In DT_Cloud_Log.Rows
                ' A count of 0 means the track was already pushed or was never played this
                ' session.
                If Not row("PlayCount").ToString = "0" Then
                    ' A track not yet on the server is created with its full local count. A known
                    ' track is passed the local count to add.
                    If Not CloudProServer.TrackExistsOnServer(row("InternalID").ToString, "YOUR_CLOUD_KEY") Then
                        CloudProServer.AddTrackToServer(row("InternalID").ToString, row("ID").ToString, row("Title").ToString, row("ArtistName").ToString, row("PlayCount").ToString, "YOUR_CLOUD_KEY")
                    Else
                        CloudProServer.Increment_PlayCounterOnServer(row("InternalID").ToString, row("PlayCount").ToString, "YOUR_CLOUD_KEY")
                    End If
                    ' Resetting to 0 after sending keeps a later push from sending the same plays
                    ' again.
                    row("PlayCount") = 0
                End If
                ' This check runs after each row, so a closing session stops the push partway. A
                ' thrown error also ends the loop silently, and rows already sent keep their count
                ' of 0.
                If FrmMain.SessionClosing Then
                    Exit For
                End If
            Next
        Catch
        End Try
    End Function

End Class
