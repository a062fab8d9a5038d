''' <summary>
''' Shows a grid of sung songs (singer, song, file, key, time, date, case) and keeps it in
''' Default.hst under the user's application folder. The form's Load reads that file through
''' LoadHistory. After that, every row added or removed rewrites the whole file through SaveHistory.
''' The bSaveHistory flag keeps those writes from running while a load or another save is under way.
''' Buttons act on the current row: they shift its key, delete it, load it into the main player, or
''' copy it into the singer rotation shared by FrmMain and the Rotation object. A cell click enables
''' those buttons, and each action disables them again.
''' </summary>
Public Class FrmHistoryDB
    ''' <summary>
    ''' Created in Load and used only by the rotation button to get order numbers, add records and
    ''' check break status.
    ''' </summary>
    Private oRotation As Rotation._Rotation
    ''' <summary>
    ''' Buffer filled by FileGet when the file is not version 2.
    ''' </summary>
    Public SingerHistoryData As SH1 = New SH1()
    ''' <summary>
    ''' A single buffer that is reused for every record written by SaveHistory and read by
    ''' LoadHistory.
    ''' </summary>
    Public NewSingerHistoryData As SH2 = New SH2()
    ''' <summary>
    ''' False until Load ends and again while LoadHistory or SaveHistory runs. Because RowsAdded and
    ''' RowsRemoved call SaveHistory, this stops rows added by a load, or events raised by DoEvents,
    ''' from rewriting the file mid-operation.
    ''' </summary>
    Private bSaveHistory As Boolean
    ''' <summary>
    ''' Older six-field layout, one field per grid column 0 to 5. Rows read from it leave column 6
    ''' empty, and the next save writes that cell as "No Data".
    ''' </summary>
    Public Structure SH1
        Dim Singer As String
        Dim Song As String
        Dim FileName As String
        Dim Key As String
        Dim Time As String
        Dim SungDate As String
    End Structure
    ''' <summary>
    ''' Current layout, with fields in grid column order 0 to 6. Reordering or adding fields changes
    ''' what FilePut writes and what FileGet expects, so existing history files would no longer read
    ''' back.
    ''' </summary>
    Public Structure SH2
        Dim Singer As String
        Dim Song As String
        Dim FileName As String
        Dim Key As String
        Dim Time As String
        Dim SungDate As String
        Dim _Case As String
    End Structure
    Public Sub setListDrawDoubleBuffering(ByVal DoubleBuffer As Boolean)
        DGV_DoubleBuffer.DoubleBuffered(SingerList, DoubleBuffer)
    End Sub
    Private Sub FrmHistoryDB_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim fnt As System.Drawing.Font
        oRotation = New Rotation._Rotation()
        setListDrawDoubleBuffering(Config.DoubleBuffering)
        Dim sPath As String = My.Application.Info.DirectoryPath & "\Grafix\History 16.ico"
        If File_Exists(sPath, False) Then Me.Icon = New Icon(My.Application.Info.DirectoryPath & "\Grafix\History 16.ico")

        'Set Font
        If Config.FontBold Then
            fnt = New Drawing.Font(CmdOK.Font.Name.ToString, Config.FontSize, FontStyle.Bold)
            SingerList.Font = fnt
        Else
            fnt = New Drawing.Font(CmdOK.Font.Name.ToString, Config.FontSize, FontStyle.Regular)
            SingerList.Font = fnt
        End If
        Dim sCurFile
        sCurFile = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\History\Default.hst"
        ' A missing file leaves the grid empty. The flag is still False here, so the rows the load
        ' adds trigger no saves.
        If FileExists(sCurFile) Then LoadHistory(GetUserPath.UserPath & "\" & My.Application.Info.Title & "\History\Default.hst")
        DisableButtons(True)
        ToolTip1.Active = Config.ToolTip
        ' Buttons always get this bold 8-point face scaled by FontCorrection, whatever the Config
        ' font settings are.
        fnt = New System.Drawing.Font("Microsoft Sans Serif", 8 * FontCorrection, System.Drawing.FontStyle.Bold)
        cmdClear.Font = fnt
        cmdRotation.Font = fnt
        cmdLoad.Font = fnt
        cmdKeyDn.Font = fnt
        cmdKeyUp.Font = fnt
        CmdOK.Font = fnt
        ' Only from this point on do row additions and removals write Default.hst.
        bSaveHistory = True
    End Sub
    Private Sub FrmHistoryDB_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim BackgroundColor As Brush
        Dim endColor As Color = Me.BackColor
        Dim rBackFill As New Rectangle(0, 0, Me.Width, Me.Height)

        ' Vertical gradient from black at the top to the form's BackColor at the bottom; the brush
        ' is disposed after the fill.
        BackgroundColor = New System.Drawing.Drawing2D.LinearGradientBrush(rBackFill, Color.Black, endColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(BackgroundColor, rBackFill)
        BackgroundColor.Dispose()
    End Sub
    ''' <summary>
    ''' Deletes and rewrites SRTCase as one SH2 record per grid row, in row order, followed by the
    ''' Integer 2 as a four-byte trailer. An empty path writes nothing, and a cleared flag makes the
    ''' call return at once.
    ''' </summary>
    Public Sub SaveHistory(ByVal SRTCase As String)
        Dim FNum As Short, sTemp As Single
        Dim i As Integer, I2 As Integer
        If Not bSaveHistory Then Exit Sub
        Try
            ' Cleared first so that grid events raised during DoEvents cannot start a second write
            ' of the same file.
            bSaveHistory = False
            i = 0
            I2 = 2
            FNum = FreeFile()
            If SRTCase <> "" Then
                If FileExists(SRTCase) Then
                    ' The file is deleted rather than overwritten, so a shorter list leaves no
                    ' bytes from a longer earlier one; the short pause follows the delete.
                    Kill(SRTCase)
                    sTemp = 0.1
                    PauseSeconds(sTemp)
                End If
                FileOpen(FNum, SRTCase, OpenMode.Binary, , OpenShare.Default)
                If SingerList.RowCount > 0 Then
                    For i = 0 To SingerList.RowCount - 1
                        ' An empty case cell, as left by an SH1 load, is filled in the grid
                        ' itself, so the ToString below has a value.
                        If SingerList.Item(6, i).Value = Nothing Then SingerList.Item(6, i).Value = "No Data"
                        NewSingerHistoryData.Singer = SingerList.Item(0, i).Value.ToString
                        NewSingerHistoryData.Song = SingerList.Item(1, i).Value.ToString
                        NewSingerHistoryData.FileName = SingerList.Item(2, i).Value.ToString
                        NewSingerHistoryData.Key = SingerList.Item(3, i).Value.ToString
                        NewSingerHistoryData.Time = SingerList.Item(4, i).Value.ToString
                        NewSingerHistoryData.SungDate = SingerList.Item(5, i).Value.ToString
                        NewSingerHistoryData._Case = SingerList.Item(6, i).Value.ToString
                        FilePut(FNum, NewSingerHistoryData)
                        ' DoEvents on rows 0, 500, 1000 and so on keeps the window responsive on
                        ' long lists.
                        If i Mod 500 = 0 Then Application.DoEvents()

                    Next
                End If
                ' This trailer is why the SH2 reader stops four bytes short of the end.
                FilePut(FNum, I2)
                FileClose(FNum)
            End If

        Catch
            ' On failure it shows a message, logs and closes the file; the flag is restored below
            ' so later saves still run.
            SRTCase = MsgBox("Invalid File (Save History)", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Error")
            FrmMain.LogFile(">Error, Invalid File (Save History)")
            FileClose(FNum)
        End Try
        bSaveHistory = True
    End Sub
    ''' <summary>
    ''' Replaces the grid with the records in LoadFile. FrmMain.GetFileVersion picks the layout: 2
    ''' means SH2; other versions mean SH1, unless the file is 4 bytes or shorter. Any error inside
    ''' the handler's range empties the grid.
    ''' </summary>
    Private Sub LoadHistory(ByRef LoadFile As String)
        Dim fileLen As Integer, FNum As Single
        ' Runs before On Error, so a failure here is not caught by ErrorHandler.
        Dim iVersion As Integer = FrmMain.GetFileVersion(LoadFile)
        On Error GoTo ErrorHandler
        SingerList.Rows.Clear()
        Dim itemp As String = ""
        bSaveHistory = False
        FNum = FreeFile()
        If Len(LoadFile) Then
            FileOpen(FNum, LoadFile, OpenMode.Binary, , , Len(SingerData))
            fileLen = LOF(FNum)
            ' Example: a version 1 file of 300 bytes uses the SH1 loop until EOF, while a version
            ' 2 file, or any file of 4 bytes or less, takes the SH2 loop.
            If iVersion <> 2 And fileLen > 4 Then
                While Not EOF(FNum) 'IF not end of file
                    FileGet(FNum, SingerHistoryData)

                    ' Only six cells are added. No Nothing checks are made here, so a missing
                    ' field raises an error that jumps to ErrorHandler and clears the grid.
                    SingerList.Rows.Add(SingerHistoryData.Singer.Trim, SingerHistoryData.Song.Trim, SingerHistoryData.FileName.Trim, SingerHistoryData.Key.Trim, SingerHistoryData.Time.Trim, SingerHistoryData.SungDate.Trim)
                    System.Windows.Forms.Application.DoEvents()
                End While
            Else
                ' Seek gives the next read position, so the loop ends before the last four bytes.
                ' For a file of 4 bytes or less the limit is 0 or below, and nothing is read.
                While Seek(FNum) < LOF(FNum) - 4
                    FileGet(FNum, NewSingerHistoryData)
                    ' Nothing fields become empty strings so the Trim calls below cannot fail.
                    If NewSingerHistoryData.Singer = Nothing Then NewSingerHistoryData.Singer = ""
                    If NewSingerHistoryData.Song = Nothing Then NewSingerHistoryData.Song = ""
                    If NewSingerHistoryData.Key = Nothing Then NewSingerHistoryData.Key = ""
                    If NewSingerHistoryData.SungDate = Nothing Then NewSingerHistoryData.SungDate = ""
                    If NewSingerHistoryData.Time = Nothing Then NewSingerHistoryData.Time = ""
                    If NewSingerHistoryData._Case = Nothing Then NewSingerHistoryData._Case = ""

                    ' Records without a file name are skipped, not shown.
                    If NewSingerHistoryData.FileName <> Nothing Then
                        SingerList.Rows.Add(NewSingerHistoryData.Singer.Trim, NewSingerHistoryData.Song.Trim, NewSingerHistoryData.FileName.Trim, NewSingerHistoryData.Key.Trim, NewSingerHistoryData.Time.Trim, NewSingerHistoryData.SungDate.Trim, NewSingerHistoryData._Case.Trim)
                        System.Windows.Forms.Application.DoEvents()
                    End If
                End While
            End If
        End If
        FileClose(FNum)
        bSaveHistory = True
        ClearSelection()
        Exit Sub
' The flag is still False when Clear raises RowsRemoved here, so the unreadable file is not
' replaced by an empty list.
ErrorHandler:
        FrmMain.LogFile(">Error, Invalid or Missing History File (Load History), " & LoadFile)
        FileClose(FNum)
        SingerList.Rows.Clear()
        bSaveHistory = True
    End Sub
    Private Sub SingerList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SingerList.CellContentClick
        ' Any content click enables all five row buttons, including both key buttons.
        EnsableButtons()
    End Sub
    ''' <summary>
    ''' Colours the new row by its column 2 file name, then saves the whole list. Tests run in
    ''' order, so "song.zip" is white even if it would also count as video.
    ''' </summary>
    Private Sub SingerList_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles SingerList.RowsAdded
        Try
            Dim sCurFile As String = SingerList.Item(2, e.RowIndex).Value.ToString

            If InStr(sCurFile.ToLower, ".zip") Or CheckIfCDG(sCurFile) Then
                SingerList.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            ElseIf sCurFile.ToLower = "user's cdg" Then
                SingerList.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Pink
            ElseIf IsVideo(sCurFile.ToLower) <> "" Then
                SingerList.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.DarkOrange
            ElseIf InStr(sCurFile.ToLower, ".cbk") Then
                SingerList.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.FromArgb(3, 111, 193)
            Else
                SingerList.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
            End If

        Catch
        End Try
        ' Each added row triggers a full save. During a load the flag is False, so this returns
        ' without writing.
        SaveHistory(GetUserPath.UserPath & "\" & My.Application.Info.Title & "\History\Default.hst")
    End Sub
    Private Sub SingerList_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles SingerList.RowsRemoved
        ' The list empties itself when the window is disposed (at the exit): that is no change to save.
        If Disposing Then Exit Sub
        SaveHistory(GetUserPath.UserPath & "\" & My.Application.Info.Title & "\History\Default.hst")
    End Sub
    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        ' Hiding keeps the form instance, and with it the grid contents, for the next time it is
        ' shown.
        Me.Hide()
    End Sub
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Dim ans As String

        ans = ""
        ans = MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Clear Singer List?")
        If ans = MsgBoxResult.Yes Then
            ' Clearing raises RowsRemoved, which writes the now-empty list to Default.hst.
            SingerList.Rows.Clear()
            DisableButtons(True)
        End If
    End Sub
    Private Sub cmdKeyDn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeyDn.Click
        Dim Key_Increment As Single
        ' Key_Mode maps "0" to 0.01, "1" to 0.25, "2" to 0.5, and "3" or any other value to 1.
        Select Case Config.Key_Mode
            Case "1"
                Key_Increment = 0.25
            Case "2"
                Key_Increment = 0.5
            Case "3"
                Key_Increment = 1
            Case "0"
                Key_Increment = 0.01
            Case Else
                Key_Increment = 1
        End Select
        ' The bound is checked before the step, so a key of -7.5 with step 1 becomes "-8.50".
        ' Format stores text such as "-0.25". Nothing in this form saves on a key edit; the new
        ' key reaches the file with the next row add or remove.
        If SingerList.Item(3, SingerList.CurrentRow.Index).Value > -8 Then SingerList.Item(3, SingerList.CurrentRow.Index).Value = Format(SingerList.Item(3, SingerList.CurrentRow.Index).Value - Key_Increment, "0.00")

    End Sub
    Private Sub cmdKeyUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeyUp.Click
        Dim Key_Increment As Single
        Select Case Config.Key_Mode
            Case "1"
                Key_Increment = 0.25
            Case "2"
                Key_Increment = 0.5
            Case "3"
                Key_Increment = 1
            Case "0"
                Key_Increment = 0.01
            Case Else
                Key_Increment = 1
        End Select
        ' Same rule upward: a key of 7.75 with step 0.5 becomes "8.25".
        If SingerList.Item(3, SingerList.CurrentRow.Index).Value < 8 Then SingerList.Item(3, SingerList.CurrentRow.Index).Value = Format(SingerList.Item(3, SingerList.CurrentRow.Index).Value + Key_Increment, "0.00")
    End Sub
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim ans As String

        ans = ""
        ans = MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Remove Singer From List")
        If ans = MsgBoxResult.Yes Then
            ' Removal raises RowsRemoved, which saves the list.
            SingerList.Rows.Remove(SingerList.CurrentRow)
            ClearSelection()
            DisableButtons(True)
        End If
    End Sub
    Private Sub cmdRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRotation.Click
        ' Media, disk ID, index and unique ID stay empty, and the singer is always marked as in
        ' rotation with "True".
        Dim sSingerName, sSong, sFileName, sSingerKey, sCase, sMedia, sDiskID, sOrderNum, sUniqueID, sIndex, sSingerInRotation, sLastSung As String
        sSingerName = SingerList.Item(0, SingerList.CurrentRow.Index).Value.ToString
        sSong = SingerList.Item(1, SingerList.CurrentRow.Index).Value.ToString
        sFileName = SingerList.Item(2, SingerList.CurrentRow.Index).Value.ToString
        sSingerKey = SingerList.Item(3, SingerList.CurrentRow.Index).Value.ToString
        sLastSung = SingerList.Item(5, SingerList.CurrentRow.Index).Value.ToString
        sCase = Convert.ToString(SingerList.Item(6, SingerList.CurrentRow.Index).Value)
        sMedia = ""
        sDiskID = ""
        sIndex = ""
        sOrderNum = ""
        sUniqueID = ""
        sSingerInRotation = "True"
        ' In fixed rotation only a named singer is added, and the order number is fetched before
        ' AddRecord.
        If Config.FixedRotationMode Then
            If sSingerName <> "" Then
                sOrderNum = oRotation.GetSingersNextOrderNumber(sSingerName)
                oRotation.AddRecord(sSingerName, sSong, sFileName, sSingerKey, sCase, sMedia, sDiskID, sIndex, sOrderNum, sUniqueID, sLastSung, sSingerInRotation)
                Dim idat As Integer
                idat = FrmMain.FindSingerInRotation(Trim(sSingerName))
                ' -1 means the singer has no row in FrmMain's list, so a new one is added with an
                ' empty sixth cell and "1".
                If idat = -1 Then
                    If SingerList.RowCount > 0 Then
                        FrmMain.SingerList.Rows.Add(sSingerName, sSong, sFileName, sSingerKey, sCase, "", "1")
                    End If
                Else
                    If Not oRotation.GetSingerOnBreak(sSingerName) Then
                        ' An existing singer's row is filled only when the singer is not on break
                        ' and column 2 holds no file; otherwise only the rotation record is added.
                        If FrmMain.SingerList.Item(2, idat).Value = "" Then
                            FrmMain.SingerList.Item(1, idat).Value = sSong
                            FrmMain.SingerList.Item(2, idat).Value = sFileName
                            FrmMain.SingerList.Item(3, idat).Value = sSingerKey
                            FrmMain.SingerList.Item(4, idat).Value = sCase
                            FrmMain.SingerList.Item(5, idat).Value = ""
                            FrmMain.UpdateSingerMedia(idat)
                        End If
                    End If
                End If
                ' Set only when a new singer row was added, so FrmUserDB refreshes its singers.
                If idat = -1 Then FrmUserDB.UpdateSingers = True
            End If
        Else
            ' Outside fixed rotation the row is added even for a blank singer name.
            If SingerList.RowCount > 0 Then
                FrmMain.SingerList.Rows.Add(sSingerName, sSong, sFileName, sSingerKey, sCase, "", "1")
                sOrderNum = oRotation.GetSingersNextOrderNumber(sSingerName)
                oRotation.AddRecord(sSingerName, sSong, sFileName, sSingerKey, sCase, sMedia, sDiskID, sIndex, sOrderNum, sUniqueID, sLastSung, sSingerInRotation)
            End If
        End If
        ' The refresh runs in both modes; the count update only runs for a named singer.
        FrmMain.UpdateSingers()
        ClearSelection()
        DisableButtons(True)
        If sSingerName <> "" Then FrmMain.UpdateSingerListQty(sSingerName)
    End Sub
    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        If SingerList.RowCount <= 0 Then Exit Sub
        ' Set before LoadPlayer1 so FrmMain already holds this value during that call.
        FrmMain.iList = 5
        FrmMain.LoadPlayer1(SingerList.Item(2, SingerList.CurrentRow.Index).Value)
        ' The pitch comes from column 3, the key text as stored in the grid.
        FrmMain.SetPitch(SingerList.Item(3, SingerList.CurrentRow.Index).Value)
        ClearSelection()
        DisableButtons(True)
    End Sub
    ''' <summary>
    ''' Deselects the current row; the error raised when there is no current row is ignored.
    ''' </summary>
    Private Sub ClearSelection()
        Try
            If SingerList.RowCount > 0 Then SingerList.Rows(SingerList.CurrentRow.Index).Selected = False
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' With Key False the key buttons stay enabled; every call in this form passes True.
    ''' </summary>
    Public Sub DisableButtons(ByVal Key As Boolean)
        cmdDel.Enabled = False
        cmdLoad.Enabled = False
        cmdRotation.Enabled = False
        If Key Then
            cmdKeyDn.Enabled = False
            cmdKeyUp.Enabled = False
        End If

    End Sub
    Private Sub EnsableButtons()
        cmdDel.Enabled = True
        cmdLoad.Enabled = True
        cmdRotation.Enabled = True
        cmdKeyDn.Enabled = True
        cmdKeyUp.Enabled = True
    End Sub

    Private Sub SingerList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SingerList.DoubleClick
        Dim sTemp As String
        ' A double click in column 0 opens the singer's profile in FrmUserDB. It selects the
        ' singer if a reserved-character-encoded .xml file exists, or creates a new singer
        ' otherwise.
        If SingerList.CurrentCellAddress.X = 0 Then
            sTemp = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\Singers\" & EncodeReservedCharacters(SingerList.Item(0, SingerList.CurrentRow.Index).Value) & ".xml"
            If File_Exists(sTemp, False) Then
                FrmUserDB.Show()
                FrmUserDB.SingerLst.Text = SingerList.Item(0, SingerList.CurrentRow.Index).Value.ToString
            Else
                FrmUserDB.Show()
                FrmUserDB.NewSinger(SingerList.Item(0, SingerList.CurrentRow.Index).Value.ToString)
            End If
        Else
            ' Other columns show the tag dialog, modal, for the file in column 2.
            If SingerList.RowCount <= 0 Then Exit Sub
            If SingerList.CurrentRow.Index < 0 Then Exit Sub
            frmTagInfo.Filename = SingerList.Item(2, SingerList.CurrentRow.Index).Value.ToString
            frmTagInfo.ShowDialog(Me)
        End If

    End Sub
End Class
