Imports System.IO
Imports System.ComponentModel
Module MasterSongbookTSV
    ''' <summary>
    ''' Writes every .krc library in the user Library folder to one tab-separated songbook, raising
    ''' Process per file and Done at the end.
    ''' </summary>
    Class MakeSongbookTSV

        Public Event Done(ByVal Complete As Boolean, ByVal FilePath As String)
        Public Event Process(ByVal Precent As Integer)

        Public Sub Go()
            Try
                Dim tsvPath As String

                tsvPath = MyDocumentsAppFolder & "\Songbook.TSV"

                Dim dbLoc As String = GetUserPath.GetUserDataPath() & "\Cytevel\Library\"

                Dim i As Integer = 0
                Dim z As Integer = 0
                ' Counts every file, not just .krc, so progress reaches 100 on the last file. An
                ' empty folder raises no Process event.
                Dim x As Integer = Directory.GetFiles(dbLoc).Count

                Dim lr As New Record1

                Dim DBTitle As String
                Dim DBExt As String

                'save tsv list for Master mode

                Using SW As New StreamWriter(tsvPath)
                    ' Seven columns. Each row below must write them in this order, with the
                    ' library title in Case.
                    SW.WriteLine("Case" & Chr(9) & "Artist" & Chr(9) & "Title" & Chr(9) & "Genre" & Chr(9) & "DiscID" & Chr(9) & "FilePath" & Chr(9) & "MediaType")

                    For Each FullFilePath As String In Directory.GetFiles(dbLoc)
                        z += 1

                        DBExt = Path.GetExtension(FullFilePath)
                        DBTitle = modEncodeResrvedCharacters.DecodeReserveCharacters(Path.GetFileNameWithoutExtension(FullFilePath))
                        Dim dbFullPath As String = FullFilePath


                        If DBExt.ToLower = ".krc" Then

                            ' Skipped, but progress is still raised at Nxt.
                            If DBTitle.ToLower = "karaoke cloud store" Then GoTo Nxt

                            Dim indb As FileStream = Nothing
                            Try

                                Dim fileName As Single = FreeFile()
                                indb = New FileStream(dbFullPath, IO.FileMode.Open, FileAccess.Read)
                                Dim br As New BinaryReader(indb)
                                br.BaseStream.Seek(0, SeekOrigin.Begin)
                                Dim len As Long = indb.Length
                                Dim cnt As Integer = 0
                                ' Each record is eight length-prefixed strings in this fixed
                                ' order. A truncated record throws, and the outer Try abandons the
                                ' rest of that library while keeping rows already written.
                                Do While indb.Position < len
                                    lr.Ind = br.ReadString
                                    lr.Artist = br.ReadString
                                    lr.Track = br.ReadString
                                    lr.Genre = br.ReadString
                                    lr.FileName = br.ReadString
                                    lr.SaveTime = br.ReadString
                                    lr.MediaType = br.ReadString
                                    lr.DiscID = br.ReadString
                                    cnt += 1
                                    ' Cloud Pro rows are written only with an enabled
                                    ' subscription, and only media type "k" unless
                                    ' MasterTSVIncAllCloud is set.
                                    If DBTitle.ToLower = "karaoke cloud pro" Then
                                        If KaraokeCloudProAPI.Subscription.Enabled Then
                                            'display online songs if active subscription
                                            If lr.MediaType.ToLower = "k" Or Config.MasterTSVIncAllCloud Then SW.WriteLine(DBTitle & Chr(9) & lr.Artist & Chr(9) & lr.Track & Chr(9) & lr.Genre & Chr(9) & lr.DiscID & Chr(9) & lr.FileName & Chr(9) & lr.MediaType)
                                        End If

                                    Else

                                        'display all other libries
                                        If lr.MediaType.ToLower = "x" Then GoTo NxtRecord

                                        ' All other libraries write every record except media type
                                        ' "x".
                                        SW.WriteLine(DBTitle & Chr(9) & lr.Artist & Chr(9) & lr.Track & Chr(9) & lr.Genre & Chr(9) & lr.DiscID & Chr(9) & lr.FileName & Chr(9) & lr.MediaType)
                                    End If

NxtRecord:
                                    ' Pauses 25 ms every 100 records.
                                    If cnt Mod 100 = 0 Then
                                        Threading.Thread.Sleep(25)
                                    End If
                                Loop

                                br.Close()
                                indb.Close()
                                indb.Dispose()

                            Catch

                            Finally
                                If indb IsNot Nothing Then indb.Close()
                            End Try

                        End If

' For example, 3 of 8 files gives 37.5, which CInt rounds to 38.
Nxt:                    RaiseEventSafe(ProcessEvent, New Object() {CInt((z / x) * 100)})

                    Next
                    RaiseEventSafe(DoneEvent, New Object() {True, tsvPath})
                End Using

            Catch
                ' Reached when the path, folder listing or writer fails, reporting False with an
                ' empty path.
                RaiseEventSafe(DoneEvent, New Object() {False, ""})
            End Try

        End Sub

        ''' <summary>
        ''' Calls each handler on its target's thread through BeginInvoke, without waiting, when
        ''' that thread differs. Otherwise it calls the handler directly. async is always True
        ''' before a call, so a handler that throws is not retried and the rest still run.
        ''' </summary>
        Private Sub RaiseEventSafe(ByVal ev As [Delegate], ByRef args() As Object)
            If ev Is Nothing Then Return
            For Each handler As [Delegate] In ev.GetInvocationList()
                Dim async As Boolean = False
                Try
                    Dim si As ISynchronizeInvoke
                    si = CType(handler.Target, ISynchronizeInvoke)
                    If si IsNot Nothing AndAlso si.InvokeRequired Then
                        async = True
                        si.BeginInvoke(handler, args)
                        Continue For
                    End If

                    'Finally, if all else fails just call the event handler on the original thread.
                    async = True
                    handler.DynamicInvoke(args)
                Catch ex As Exception
                    'If an exception occurs (such as the target component being disposed) attempt NOT to do that again 
                    'or we will get stuck in an endless exception handling loop.
                    'A good example is if you raise an event from your BackgroundWorker.ProgressChanged event handler
                    '(executed on the UI thread) and attempt to update a control that is no longer available because in the 
                    'time between the event being raised and invocation in the UI thread, that control was disposed.
                    'We want to avoid that, so we flag async to ensure we don't perform the same action in the catch block.
                    If Not async Then
                        handler.DynamicInvoke(args)
                    End If
                End Try
            Next
        End Sub
    End Class
End Module

Module MiscSubs

    ''' <summary>
    ''' Returns the last three characters when the name contains a listed extension anywhere, for
    ''' example "song.mpeg" gives "peg". Otherwise it returns "". KAR, LRC, CDG, BIN and CDA count
    ''' only when KaraokeDx_Found.
    ''' </summary>
    Function IsVideo(ByVal FileName As String) As String
        If ModData.KaraokeDx_Found Then
            If InStr(FileName.ToLower, ".avi") Or InStr(FileName.ToLower, ".mpg") Or InStr(FileName.ToLower, ".mpeg") Or InStr(FileName.ToLower, ".wmv") Or InStr(FileName.ToLower, ".asx") Or InStr(FileName.ToLower, ".asf") Or InStr(FileName.ToLower, ".mp4") Or InStr(FileName.ToLower, ".kar") Or InStr(FileName.ToLower, ".lrc") Or InStr(FileName.ToLower, ".cdg") Or InStr(FileName.ToLower, ".bin") Or InStr(FileName.ToLower, ".cda") Or InStr(FileName.ToLower, ".vob") Then
                IsVideo = FileName.Substring(FileName.Length - 3)
            Else
                IsVideo = ""
            End If
        Else
            If InStr(FileName.ToLower, ".avi") Or InStr(FileName.ToLower, ".mpg") Or InStr(FileName.ToLower, ".mpeg") Or InStr(FileName.ToLower, ".wmv") Or InStr(FileName.ToLower, ".asx") Or InStr(FileName.ToLower, ".asf") Or InStr(FileName.ToLower, ".mp4") Or InStr(FileName.ToLower, ".vob") Then
                IsVideo = FileName.Substring(FileName.Length - 3)
            Else
                IsVideo = ""
            End If
        End If

    End Function

    ''' <summary>
    ''' Swaps the last three characters for "cdg", so "song.mp3" checks "song.cdg". An empty name
    ''' returns False.
    ''' </summary>
    Public Function CheckIfCDG(ByRef CdgFile As String) As Boolean
        Dim strCDGfile As String
        Dim bIsCDG As Boolean

        If CdgFile <> "" Then 'cdg uses mp3 and magix cdg still
            strCDGfile = Basicfunctions.LeftString(CdgFile, Len(CdgFile) - 3)
            strCDGfile = strCDGfile & "cdg"
            If Basicfunctions.File_Exists(strCDGfile, False) Then
                bIsCDG = True
            Else
                bIsCDG = False
            End If
        End If

        Return bIsCDG

    End Function
End Module

Module modColorStrings

    Public Function StringToColor(ByVal StrColor As String) As System.Drawing.Color
        ' Parses a decimal integer and forces alpha to 255, so "16711680" gives opaque red. The
        ' ribbon's "Transparent" gives Color.Transparent; other text that is not numeric throws.
        If StrColor = "Transparent" Then Return System.Drawing.Color.Transparent
        Return System.Drawing.Color.FromArgb(CType(StrColor, Integer) Or &HFF000000)
    End Function

    Public Function ColorToString(ByVal ColorToConvert As System.Drawing.Color) As String
        Dim sRet As String
        ' ToArgb includes alpha, so opaque colours come out negative, for example red gives
        ' "-65536". StringToColor reads this back.
        sRet = ColorToConvert.ToArgb.ToString

        Return sRet
    End Function

End Module
