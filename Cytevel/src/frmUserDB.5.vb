' Handles the singer-database form's menus: exporting one singer's profile and songs to a text
' file, putting tracks in or out of rotation, reordering the track grid, adding a user CD+G entry,
' and deleting or banning singers. Most handlers change the rotation store through oRotation,
' often creating a fresh instance first, then set frmMain.DoUpdateRotationList and DoUpdateSingers
' so the main form refreshes. Tracks come from GetAllTrack as tab-separated lines; a line whose
' second field is "Singer Name Tag" holds the singer's profile, and every other line is a song.
' Grid column 0 is the in-rotation checkbox, and column 8 supplies the value passed to
' SetSongInRotation.
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports ID3Tags
Imports System.ComponentModel
Imports Xceed.Zip
Imports Xceed.FileSystem

Partial Public Class FrmUserDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one song's fields, all as String, so numeric keys, dates and the rotation flag are
    ''' kept in text form.
    ''' </summary>
    Public Structure SongData
        Public Song As String
        Public Key As String
        Public SungDate As String
        Public CaseName As String
        Public FileName As String
        Public MediaType As String
        Public Index As String
        Public DiskID As String
        Public InRotation As String
    End Structure

    Private Sub mnuSaveSingerDataAsTextFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveSingerDataAsTextFile.Click
        ' A fresh rotation object is created here, so this handler does not depend on whatever
        ' instance another handler left in the shared field.
        oRotation = New Rotation._Rotation
        Dim ID As Short

        ' The export also runs for a name the store does not know when performer mode is on;
        ' GetAllTrack then decides what, if anything, is written.
        If oRotation.SingerExists(R_Click_SelectedSinger) = True Or ModData.Config.PerformerMode = True Then
            Dim strFlags() As String
            Dim strFilename As String
            Dim sb As StringBuilder

            strFilename = ""

            sb = New StringBuilder

            '***************************************Singers Turn*****************************
            Dim Alltracks As String() = oRotation.GetAllTrack(R_Click_SelectedSinger)
            ' Stays empty unless a profile line is found, and this value picks which of the two
            ' file names is used below.
            Dim Venue As String = ""

            ' First pass writes only the profile header; songs are written in a second pass, so
            ' the header comes first whatever the line order.
            For Each strLine As String In Alltracks
                If strLine <> "" Then
                    ' Profile fields are read by position: 2 venue, 4 times up, 6 first name, 7
                    ' last name, 8 phone, 9 email, 10 comment. Every index up to 10 must exist, or
                    ' indexing fails.
                    strFlags = strLine.Split(vbTab)

                    If strFlags(1).Trim() = "Singer Name Tag" Then
                        Venue = strFlags(2).Trim()
                        Dim Tmp_Times_Up As Integer = 0
                        Dim Tmp_Times_Up_Str As String = strFlags(4).Trim()
                        If IsNumeric(Tmp_Times_Up_Str) Then
                            Tmp_Times_Up = CInt(Tmp_Times_Up_Str)
                        End If

                        sb.Append("Singer Alias: " & R_Click_SelectedSinger & System.Environment.NewLine)
                        sb.Append("First Name: " & strFlags(6).Trim() & System.Environment.NewLine)
                        sb.Append("Last Name: " & strFlags(7).Trim() & System.Environment.NewLine)
                        sb.Append("Venue: " & strFlags(2).Trim() & System.Environment.NewLine)
                        sb.Append("Phone: " & strFlags(8).Trim() & System.Environment.NewLine)
                        sb.Append("Email: " & strFlags(9).Trim() & System.Environment.NewLine)
                        sb.Append("Times Up: " & strFlags(4).Trim() & System.Environment.NewLine)
                        sb.Append("Comment: " & strFlags(10).Trim() & System.Environment.NewLine)
                        sb.Append("" & System.Environment.NewLine)
                        sb.Append("Songs....... " & System.Environment.NewLine)
                    End If
                End If

                ' Lets the form process pending messages between lines, so a long track list does
                ' not freeze the window.
                Application.DoEvents()
            Next

            '***************************************Singers Tracks List*****************************
            Dim Song_Key As String

            ' Second pass writes each song line. Here the same positions mean different things: 1
            ' title, 3 key, 6 disc ID, 10 last sung date.
            For Each strLine As String In Alltracks
                If strLine <> "" Then
                    strFlags = strLine.Split(vbTab)

                    If strFlags(1).Trim() <> "Singer Name Tag" Then
                        ' The key must be numeric for CSng, and it is shown with two decimals,
                        ' e.g. "2" becomes "2.00" and "-1.5" becomes "-1.50".
                        Song_Key = Format(CSng(strFlags(3)), "0.00")
                        sb.Append("Song: " & strFlags(1).Trim() & vbTab & vbTab & "    Key: " & Song_Key.Trim() & System.Environment.NewLine)
                        sb.Append("Last Sung: " & strFlags(10).Trim() & vbTab & vbTab & "    DiskID: " & strFlags(6).Trim() & System.Environment.NewLine)
                        sb.Append("" & System.Environment.NewLine)
                    End If
                End If

                Application.DoEvents()
            Next

            ' Builds My Documents\ALTAVO <AppName>\<singer>'s repertoire.txt. With a venue, e.g.
            ' singer Sam at Bar, the name becomes Sam's [Bar] repertoire.txt, and only the singer
            ' and venue part goes through reserved-character encoding.
            If Venue = "" Then
                strFilename = ModData.strMyDocuments & "\ALTAVO " & AppName & "\" & EncodeReservedCharacters(R_Click_SelectedSinger) & "'s repertoire.txt"
            Else
                strFilename = ModData.strMyDocuments & "\ALTAVO " & AppName & "\" & EncodeReservedCharacters(R_Click_SelectedSinger & "'s [" & Venue) & "] repertoire.txt"
            End If

            Try
                ' FreeFile returns an unused file number for the legacy FileOpen/FilePut/FileClose
                ' calls.
                ID = FreeFile()

                If strFilename <> "" Then
                    ' The old file is removed first because Binary mode opens an existing file
                    ' without truncating it; a shorter new text would otherwise leave old bytes at
                    ' the end.
                    If File.Exists(strFilename) = True Then
                        Kill(strFilename)
                    End If

                    FileOpen(ID, strFilename, OpenMode.Binary)
                    ' The whole report, built in memory, is written in one call.
                    FilePut(ID, sb.ToString())
                    FileClose(ID)

                    MsgBox("Singer '" & R_Click_SelectedSinger & "' Saved as .txt file.", , "Finished Saving Singer Data.")
                End If
            Catch
                ' Any failure while deleting, opening or writing ends here: the user is told, the
                ' main form logs the singer name, and the file number is closed.
                strFilename = MsgBox("Invalid File (Save Singer txt)", vbOKCancel + vbCritical, "Error")
                frmMain.LogFile(">" & "Error, Invalid Text File (Save Singer = " & R_Click_SelectedSinger & ")")

                FileClose(ID)
            End Try
        End If
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
    End Sub

    ''' <summary>
    ''' Restyles the rotation context menu each time it opens, so changes to the colour setting
    ''' apply without restarting. Settings 0 to 8 choose a colour; any other value falls back to
    ''' DarkOrange, the same as 0.
    ''' </summary>
    Private Sub cmsInRotation_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsInRotation.Opening
        Select Case ModData.Config.MenuColour
            Case 0
                mnuCheckAll.ForeColor = Color.DarkOrange
            Case 1
                mnuCheckAll.ForeColor = Color.Purple
            Case 2
                mnuCheckAll.ForeColor = Color.Pink
            Case 3
                mnuCheckAll.ForeColor = Color.Red
            Case 4
                mnuCheckAll.ForeColor = Color.Blue
            Case 5
                mnuCheckAll.ForeColor = Color.Yellow
            Case 6
                mnuCheckAll.ForeColor = Color.Lime
            Case 7
                mnuCheckAll.ForeColor = Color.Cyan
            Case 8
                mnuCheckAll.ForeColor = Color.FromArgb(3, 110, 194) 'Blue-ish
            Case Else
                mnuCheckAll.ForeColor = Color.DarkOrange
        End Select

        ' Every item copies mnuCheckAll's colour, so the Select above is the only place that maps
        ' the setting to a colour.
        mnuUncheckAll.ForeColor = mnuCheckAll.ForeColor
        mnuAddUserCDG.ForeColor = mnuCheckAll.ForeColor
        mnuMoveToTop.ForeColor = mnuCheckAll.ForeColor
        mnuMoveUpOne.ForeColor = mnuCheckAll.ForeColor
        mnuMoveDownOne.ForeColor = mnuCheckAll.ForeColor
        mnuMoveToBottom.ForeColor = mnuCheckAll.ForeColor
        mnuDisplayInRotationTracksOnly.ForeColor = mnuCheckAll.ForeColor

        ' While Set Track Order mode is on, its item is drawn white on red so the mode stays
        ' visible.
        If SetTrackOrder = True Then
            mnuSetTrackOrder.ForeColor = Color.White
            mnuSetTrackOrder.BackColor = Color.Red
        Else
            mnuSetTrackOrder.ForeColor = mnuCheckAll.ForeColor
            mnuSetTrackOrder.BackColor = Color.FromArgb(40, 40, 40)
        End If

        ' Move items are shown by row position. Row 0 hides the up items. With 5 rows, index 4
        ' meets 4 >= 5 - 1 and hides the down items.
        Try
            If SongList.CurrentRow.Index > 0 Then
                mnuMoveToTop.Visible = True
                mnuMoveUpOne.Visible = True
            Else
                mnuMoveToTop.Visible = False
                mnuMoveUpOne.Visible = False
            End If

            If SongList.CurrentRow.Index >= SongList.Rows.Count - 1 Then
                mnuMoveDownOne.Visible = False
                mnuMoveToBottom.Visible = False
            Else
                mnuMoveDownOne.Visible = True
                mnuMoveToBottom.Visible = True
            End If
        Catch
            ' Reached when there is no current row, because reading Index from Nothing throws; all
            ' move items are then hidden.
            mnuMoveToTop.Visible = False
            mnuMoveUpOne.Visible = False
            mnuMoveDownOne.Visible = False
            mnuMoveToBottom.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Ticks every row and writes each change to the store at once, then reads the count back from
    ''' the store, not from the grid.
    ''' </summary>
    Private Sub mnuCheckAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCheckAll.Click
        For Each sRow As DataGridViewRow In SongList.Rows
            SongList.Rows(sRow.Index).Cells(0).Value = True
            ' EndEdit commits the cell edit so the value read back on the next line is the new
            ' checkbox state.
            SongList.EndEdit()

            oRotation.SetSongInRotation(LastSinger, SongList(8, sRow.Index).Value, SongList.Rows(sRow.Index).Cells(0).Value, "")
        Next

        frmMain.DoUpdateRotationList = True
        frmMain.DoUpdateSingers = True

        Dim Track_Count As Integer = oRotation.GetSingersTrackCount(LastSinger)
        lblSingerTracks.Text = Track_Count.ToString().Trim()
    End Sub

    ''' <summary>
    ''' Same as the loop in UncheckAllTracks, plus the refresh flags and the track count label,
    ''' which UncheckAllTracks leaves to its callers.
    ''' </summary>
    Private Sub mnuUncheckAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUncheckAll.Click
        UncheckAllTracks()

        frmMain.DoUpdateRotationList = True
        frmMain.DoUpdateSingers = True

        Dim Track_Count As Integer = oRotation.GetSingersTrackCount(LastSinger)
        lblSingerTracks.Text = Track_Count.ToString().Trim()
    End Sub

    ''' <summary>
    ''' Clears every checkbox and writes each row out of rotation for LastSinger. It sets no refresh
    ''' flags, so callers outside this form must raise them.
    ''' </summary>
    Public Sub UncheckAllTracks()
        For Each sRow As DataGridViewRow In SongList.Rows
            SongList.Rows(sRow.Index).Cells(0).Value = False
            SongList.EndEdit()

            oRotation.SetSongInRotation(LastSinger, SongList(8, sRow.Index).Value, SongList.Rows(sRow.Index).Cells(0).Value, "")
        Next
    End Sub

    ''' <summary>
    ''' Turning the mode on first takes every track out of rotation and sets SetTrackOrderTimeout to
    ''' 600. Turning it off only restores the colours and caption; tracks stay unticked.
    ''' </summary>
    Private Sub mnuSetTrackOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetTrackOrder.Click
        If SetTrackOrder = False Then
            SetTrackOrder = True
            mnuSetTrackOrder.ForeColor = Color.White
            mnuSetTrackOrder.BackColor = Color.Red

            For Each sRow As DataGridViewRow In SongList.Rows
                SongList.Rows(sRow.Index).Cells(0).Value = False
                SongList.EndEdit()

                oRotation.SetSongInRotation(LastSinger, SongList(8, sRow.Index).Value, SongList.Rows(sRow.Index).Cells(0).Value, "")
            Next

            frmMain.DoUpdateRotationList = True
            frmMain.DoUpdateSingers = True

            Dim Track_Count As Integer = oRotation.GetSingersTrackCount(LastSinger)
            lblSingerTracks.Text = Track_Count.ToString().Trim()
            SetTrackOrderTimeout = 600
            Text = "Singer Data ('Set Track Order' Enabled)"
        Else
            SetTrackOrder = False
            mnuSetTrackOrder.ForeColor = mnuCheckAll.ForeColor
            mnuSetTrackOrder.BackColor = Color.FromArgb(40, 40, 40)
            Text = "Singer Data"
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the grid has at least one row. The new entry goes to the singer named in
    ''' SingerLst, with key "0.00", last sung "Never" and rotation "True".
    ''' </summary>
    Private Sub mnuAddUserCDG_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddUserCDG.Click
        oRotation = New Rotation._Rotation

        If SongList.RowCount > 0 Then
            Dim Atl As String = "User's CDG"

            ' The dialog's Result is prefilled with a format hint; an empty Result after OK adds
            ' nothing.
            frmSingerEdit.Result = "Artist - Title"
            frmSingerEdit.Text = "Add Song"
            frmSingerEdit.Width = 380

            frmSingerEdit.TxtSinger.MaxLength = 125

            ' The next index number is fetched before the dialog opens, so it is read even when
            ' the user cancels.
            Dim Index As String = oRotation.GetNextIndexNumber().ToString()

            If frmSingerEdit.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If frmSingerEdit.Result <> "" Then
                    oRotation.AddRecord(SingerLst.Text, frmSingerEdit.Result, Atl, "0.00", "External CD+G", "Ext", "", Index, "0", "", "Never", "True")

                    ' The singer is stored in Rotation_UpdateSinger before the refresh flags are
                    ' raised; DoEvents lets the form process messages between the two flags.
                    Rotation.Rotation_UpdateSinger = SingerLst.Text
                    frmMain.DoUpdateRotationList = True
                    Application.DoEvents()
                    frmMain.DoUpdateSingers = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delete items are always DarkOrange and do not follow the MenuColour setting used by the
    ''' rotation menu.
    ''' </summary>
    Private Sub cmsListMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsListMenu.Opening
        mnuDeleteFromShow.ForeColor = Color.DarkOrange
        mnuDeleteFromComputer.ForeColor = mnuDeleteFromShow.ForeColor
    End Sub

    Private Sub cmdRemove_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRemove.MouseClick
        ' Opens the delete menu at the click point, which is relative to the button.
        cmsListMenu.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub mnuDeleteFromShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteFromShow.Click
        DeleteFromShow()
    End Sub

    ''' <summary>
    ''' Two prompts: No to the first does nothing; the second only decides whether an XML backup is
    ''' saved first, and only for a singer the store knows. Removal then goes through the store, the
    ''' main form's table and list, and the server, before the rotation is reindexed and reloaded.
    ''' </summary>
    Public Sub DeleteFromShow()
        oRotation = New Rotation._Rotation
        Dim Tmp_Result As String = ""

        Tmp_Result = MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Remove Singer From Database")

        If Tmp_Result = vbYes Then
            Tmp_Result = ""
            Tmp_Result = MsgBox("Save Singers Data?", MsgBoxStyle.YesNo, "Save Data")

            If Tmp_Result = vbYes Then
                If oRotation.SingerExists(SingerLst.Text) = True Then
                    SaveXML_Singer(SingerLst.Text)
                End If
            End If

            oRotation.RemoveAllSingerData(SingerLst.Text, True)
            frmMain.RemoveSingerFromRotationDataTable(SingerLst.Text) 'Remove from rotation.
            frmMain.RemoveSingerFromRotationList(SingerLst.Text)
            frmServer.SendSingerRemoved(SingerLst.Text)

            frmMain.ReindexRotationDataTable() 'Reindex Table.
            DisableButtons(True) 'Skip In Rotation.
            chkBreak.Enabled = False 'Skip Break.
            cbxInRotation.Enabled = False 'Skip ComboBox.
            SongList.Rows.Clear() 'Skip Data Grid.
            UpdateSingersLst()
            frmMain.LoadSingersIntoRotation()
            frmMain.DoUpdateRotationList = True
            EnableTextFields(False)
            frmMain.DoUpdateSingers = True

            ' With the singer gone nothing is selected, so both delete entries are disabled until
            ' another singer is chosen.
            mnuDeleteFromShow.Enabled = False
            mnuDeleteSingerFromShow.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Takes the name from the remove dialog, trimmed; a blank name or No at the prompt changes
    ''' nothing.
    ''' </summary>
    Private Sub mnuDeleteFromComputer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteFromComputer.Click
        oRotation = New Rotation._Rotation
        Dim Singer As String
        Dim SingerFileName As String

        frmRemoveSinger.Result = ""

        If frmRemoveSinger.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Singer = frmRemoveSinger.Result.Trim()

            If Singer <> "" Then
                If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Remove '" & Singer & "' From The Computer") = MsgBoxResult.Yes Then
                    ' The singer's saved file is <user path>\<AppName>\Singers\<encoded name>.xml.
                    SingerFileName = GetUserPath.UserPath & "\" & AppName & "\Singers\" & EncodeReservedCharacters(Singer) & ".xml"

                    ' Show data is removed only for a singer the store knows, but the XML file
                    ' below is deleted either way, so singers saved on disk but absent from the
                    ' show can also be removed.
                    If oRotation.SingerExists(Singer) = True Then
                        oRotation.RemoveAllSingerData(Singer, True)
                        DisableButtons(True) 'Skip In Rotation.
                        chkBreak.Enabled = False 'Skip Break.
                        cbxInRotation.Enabled = False 'Skip ComboBox.
                        SongList.Rows.Clear() 'Skip Data Grid.
                        UpdateSingersLst()
                        frmMain.RemoveSingerFromRotationList(Singer)
                        frmMain.LoadSingersIntoRotation()
                        frmMain.DoUpdateRotationList = True
                        EnableTextFields(False)
                        frmMain.DoUpdateSingers = True
                    End If

                    If FindFiles.FileExists(SingerFileName) Then
                        File.Delete(SingerFileName)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the rotation flag of every song line of Singer, skipping the profile line. Here the
    ''' song is identified by field 2 of the line, not by grid column 8. It uses the current
    ''' oRotation, so that field must already be set.
    ''' </summary>
    Public Sub SetAllTracksInRotation(ByVal Singer As String, ByVal InRotation As Boolean)
        Dim SongData() As String = oRotation.GetAllTrack(Singer)
        Dim strFlags() As String

        For Each SD As String In SongData
            If SD <> "" Then
                strFlags = SD.Split(vbTab)

                If strFlags(1).Trim() <> "Singer Name Tag" Then
                    If InRotation = True Then
                        oRotation.SetSongInRotation(Singer, strFlags(2), True, "")
                    Else
                        oRotation.SetSongInRotation(Singer, strFlags(2), False, "")
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the right-clicked singer to XML only if the store knows the name; no message is shown
    ''' otherwise.
    ''' </summary>
    Private Sub mnuSaveSinger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveSinger.Click
        If oRotation.SingerExists(R_Click_SelectedSinger) = True Then
            SaveXML_Singer(R_Click_SelectedSinger)
            MsgBox("Singer '" & R_Click_SelectedSinger & "' Saved.", , "Finished Saving Singers Data")
        End If
    End Sub

    ''' <summary>
    ''' Clearing Sorted does not put a ListBox back in its old order, so the list is reloaded when
    ''' sorting is turned off.
    ''' </summary>
    Private Sub cbxSort_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxSort.CheckedChanged
        SingerLst.Sorted = cbxSort.Checked

        If cbxSort.Checked = True Then
            cbxSort.FlatAppearance.BorderColor = Color.DarkOrange
        Else
            cbxSort.FlatAppearance.BorderColor = Color.FromArgb(40, 40, 40)
            UpdateSingersLst()
        End If
    End Sub

    Private Sub cbxSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxSort.Click
    End Sub

    ''' <summary>
    ''' Moves the current row to the top, then ReIndexSongs renumbers the grid so the new order
    ''' takes effect.
    ''' </summary>
    Private Sub mnuMoveToTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveToTop.Click
        Dim sRow As DataGridViewRow

        If SongList.Rows.Count > 0 Then
            sRow = SongList.CurrentRow

            'Do Move.
            SongList.Rows.Remove(sRow)
            SongList.Rows.Insert(0, sRow)
            ReIndexSongs()

            frmMain.DoUpdateRotationList = True
            frmMain.DoUpdateSingers = True
        End If
    End Sub

    Private Sub mnuMoveToBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveToBottom.Click
        Dim sRow As DataGridViewRow

        If SongList.Rows.Count > 0 Then
            sRow = SongList.CurrentRow

            'Do Move.
            SongList.Rows.Remove(sRow)
            ' After Remove the count is one less, so inserting at Count appends: 5 rows, remove
            ' one, 4 remain, insert at 4 puts the row last.
            SongList.Rows.Insert(SongList.Rows.Count, sRow)
            ReIndexSongs()

            frmMain.DoUpdateRotationList = True
            frmMain.DoUpdateSingers = True
        End If
    End Sub

    ''' <summary>
    ''' The index is read before Remove, because removing the row changes the grid's current row.
    ''' Index 3 is removed and reinserted at 2. ReIndexSongs and the refresh flags run even when the
    ''' row is already first.
    ''' </summary>
    Private Sub mnuMoveUpOne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveUpOne.Click
        Dim sRow As DataGridViewRow
        Dim CurrentIndex As Integer

        If SongList.Rows.Count > 0 Then
            sRow = SongList.CurrentRow
            CurrentIndex = SongList.CurrentRow.Index

            If CurrentIndex > 0 Then
                'Do Move.
                SongList.Rows.Remove(sRow)
                SongList.Rows.Insert(CurrentIndex - 1, sRow)
            End If

            ReIndexSongs()

            frmMain.DoUpdateRotationList = True
            frmMain.DoUpdateSingers = True
        End If
    End Sub

    Private Sub mnuMoveDownOne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveDownOne.Click
        Dim sRow As DataGridViewRow
        Dim CurrentIndex As Integer

        If SongList.Rows.Count > 0 Then
            sRow = SongList.CurrentRow
            CurrentIndex = SongList.CurrentRow.Index

            ' Index 1 of 5 is removed, leaving 4 rows, and reinserted at 2, one place below where
            ' it was.
            If CurrentIndex < SongList.Rows.Count - 1 Then
                'Do Move.
                SongList.Rows.Remove(sRow)
                SongList.Rows.Insert(CurrentIndex + 1, sRow)
            End If

            ReIndexSongs()

            frmMain.DoUpdateRotationList = True
            frmMain.DoUpdateSingers = True
        End If
    End Sub

    ''' <summary>
    ''' Adds the name to the server's banned list and takes the singer out of rotation, then locks
    ''' the editing controls. The track count is read for LastSinger, not for the name in SingerLst.
    ''' </summary>
    Private Sub mnuBanSinger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBanSinger.Click
        frmServer.lstBannedUsers.Items.Add(SingerLst.Text)
        cbxInRotation.Checked = False
        oRotation = New Rotation._Rotation()
        oRotation.SetSingerInRotation(SingerLst.Text, cbxInRotation.Checked)

        Dim TrackCount As Integer = oRotation.GetSingersTrackCount(LastSinger)
        lblSingerTracks.Text = TrackCount.ToString().Trim()

        frmMain.LoadSingersIntoRotation()

        frmMain.DoUpdateRotationList = True

        SingerLst.Refresh()
        frmMain.DoUpdateSingers = True

        DisableButtons(True)
        cbxInRotation.Enabled = False
        chkBreak.Enabled = False
        SongList.Enabled = False
    End Sub

    Private Sub mnuUnbanSinger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUnbanSinger.Click
        ' Only removes the name from the banned list; rotation and the controls locked by banning
        ' stay as they are.
        frmServer.lstBannedUsers.Items.Remove(SingerLst.Text)
        SingerLst.Refresh()
    End Sub

    Private Sub FrmUserDB_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' In performer mode the remove button is disabled whenever the form is shown.
        If ModData.Config.PerformerMode = True Then
            cmdRemove.Enabled = False
        End If
    End Sub

    Private Sub mnuDeleteSingerFromShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteSingerFromShow.Click
        DeleteFromShow()
    End Sub

    ''' <summary>
    ''' When checked, each row is visible exactly when its checkbox is True; an empty cell gives
    ''' CBool(Nothing) = False, so that row is hidden. When unchecked, all hidden rows are shown
    ''' again.
    ''' </summary>
    Private Sub mnuDisplayInRotationTracksOnly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDisplayInRotationTracksOnly.CheckedChanged
        If SongList.Rows.Count > 0 Then
            If mnuDisplayInRotationTracksOnly.Checked = True Then
                For Each sRow As DataGridViewRow In SongList.Rows
                    sRow.Visible = CBool(sRow.Cells(0).Value)
                Next
            Else
                For Each sRow As DataGridViewRow In SongList.Rows
                    If sRow.Visible = False Then
                        sRow.Visible = True
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub mnuDisplayInRotationTracksOnly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDisplayInRotationTracksOnly.Click
    End Sub
End Class
