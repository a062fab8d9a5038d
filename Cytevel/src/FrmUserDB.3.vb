' Runs the singer database form's singer list and song grid. The singer list draws each name in
' colours that show its ban and rotation state. Choosing a singer first writes any pending edits
' for the previous singer through oRotation.SetSingerInfo. LoadSingerData then fills the text
' fields and SongList from the tab-separated records returned by oRotation.GetAllTrack.
' Load_Singer adds a singer, from a saved XML file if one exists, renumbers the singers and flags
' FrmMain to refresh. The shared state is LastSinger, bUpdateSinger, LoadingSingerData and the
' FrmMain drag flags, and several methods replace oRotation with a new instance.
Imports System.IO

Partial Public Class FrmUserDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A selected item gets a black background, and its text colour depends on Skin and the
    ''' singer's state: red if banned, a second colour if not in rotation, otherwise the skin's
    ''' accent. Unselected items alternate between two dark greys by index parity, with red, Peru or
    ''' white text. For example, unselected index 3 in rotation gets the 65,65,65 background and
    ''' white text.
    ''' </summary>
    Private Sub SingerLst_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles SingerLst.DrawItem

        ' Starts as the shared stock Black brush, so the disposal check at the end must recognise
        ' it and leave it alone.
        Dim ForeColour As Brush = Brushes.Black

        ' Nothing converts to 0 for the enum, so this tests whether the Selected bit is set.
        If (e.State And DrawItemState.Selected) <> Nothing Then
            'Set the background color of a selected item.
            Dim backBrush, NewBrush As Brush

            ' Skins 1 and 2 differ only in the in-rotation colour, and any other Skin value uses
            ' the blue scheme.
            If Skin = 1 Then ''''' DarkSky Blue
                If frmServer.IsSingerBanned(SingerLst.Items(e.Index).ToString) Then
                    NewBrush = New SolidBrush(Color.FromArgb(255, 0, 0))
                ElseIf Not oRotation.GetSingerInRotation(SingerLst.Items(e.Index).ToString) Then
                    NewBrush = New SolidBrush(Color.FromArgb(192, 64, 0))
                Else
                    NewBrush = New SolidBrush(Color.DarkOrange)
                End If
            ElseIf Skin = 2 Then ''''' Black
                If frmServer.IsSingerBanned(SingerLst.Items(e.Index).ToString) Then
                    NewBrush = New SolidBrush(Color.FromArgb(255, 0, 0))
                ElseIf Not oRotation.GetSingerInRotation(SingerLst.Items(e.Index).ToString) Then
                    NewBrush = New SolidBrush(Color.FromArgb(192, 64, 0))
                Else
                    NewBrush = New SolidBrush(Color.FromArgb(3, 128, 218))
                End If
            Else
                If frmServer.IsSingerBanned(SingerLst.Items(e.Index).ToString) Then
                    NewBrush = New SolidBrush(Color.FromArgb(255, 0, 0))
                ElseIf Not oRotation.GetSingerInRotation(SingerLst.Items(e.Index).ToString) Then
                    NewBrush = New SolidBrush(Color.Blue)
                Else
                    NewBrush = New SolidBrush(Color.DarkBlue)
                End If
            End If

            ' NewBrush is always a newly created SolidBrush, so the final check disposes it after
            ' drawing.
            ForeColour = NewBrush

            ' The selected background is black whatever the skin is.
            backBrush = New SolidBrush(Color.Black)

            ' Draw the background of the ListBox control for each item.
            e.Graphics.FillRectangle(backBrush, e.Bounds)
            e.DrawFocusRectangle()
            backBrush.Dispose()
        Else

            ' Draw alternate rows.
            ' Draw the background of the ListBox control for each item.

            If (e.Index Mod 2 = 0) Then
                ' Even indexes use 40,40,40 and odd indexes use 65,65,65, which gives the striped
                ' rows.
                Dim backBrush1 As Brush = New SolidBrush(Color.FromArgb(40, 40, 40))
                e.Graphics.FillRectangle(backBrush1, e.Bounds)

                ' Draw the focus rectangle if the mouse hovers over an item.
                e.DrawFocusRectangle()
                backBrush1.Dispose()
            Else
                Dim backBrush2 As Brush = New SolidBrush(Color.FromArgb(65, 65, 65))
                e.Graphics.FillRectangle(backBrush2, e.Bounds)

                ' Draw the focus rectangle if the mouse hovers over an item.
                e.DrawFocusRectangle()
                backBrush2.Dispose()
            End If

            ' e.Index is -1 when the list draws with no item, and Items(-1) would throw. Both that
            ' case and any failure fall back to white text.
            Try
                If e.Index >= 0 Then
                    If frmServer.IsSingerBanned(SingerLst.Items(e.Index).ToString) Then
                        ' Only the banned colour creates a new brush here, because Peru and White
                        ' are stock brushes.
                        ForeColour = New SolidBrush(Color.FromArgb(225, 0, 0))
                    ElseIf Not oRotation.GetSingerInRotation(SingerLst.Items(e.Index).ToString) Then
                        ForeColour = Brushes.Peru
                    Else
                        ForeColour = Brushes.White
                    End If
                Else
                    ForeColour = Brushes.White
                End If
            Catch
                ForeColour = Brushes.White
            End Try

        End If

        ' When e.Index is -1 the Items lookup throws and the Try swallows it, so nothing is drawn.
        Try
            e.Graphics.DrawString(SingerLst.Items(e.Index).ToString, e.Font, ForeColour, e.Bounds, StringFormat.GenericDefault)
        Catch
        End Try
        ' Disposes only brushes created in this handler. The stock Black, Peru and White brushes
        ' are shared and must stay usable.
        If ForeColour IsNot Brushes.Black AndAlso ForeColour IsNot Brushes.Peru AndAlso ForeColour IsNot Brushes.White Then ForeColour.Dispose()

    End Sub

    ''' <summary>
    ''' The text is measured at most as wide as the list and at most 200 wide. The row height is the
    ''' larger of the text height and SongList's header height. For example, text 14 high against a
    ''' header 23 high gives 23.
    ''' </summary>
    Private Sub SingerLst_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles SingerLst.MeasureItem

        ' Get the default font from the ListBox.
        Dim drawFont As Font = SingerLst.Font

        ' Calculate the height and width of the current item of text to be drawn.
        Dim drawSize As SizeF = e.Graphics.MeasureString(SingerLst.Items(e.Index).ToString, drawFont, _
            New SizeF(SingerLst.Width, 200.0F))

        ' Set the width of the item to be the same width as the ListBox.
        e.ItemWidth = Convert.ToInt32(drawSize.Width)

        ' Set the height of the item to be the height of the current item text.
        If Convert.ToInt32(drawSize.Height) > SongList.ColumnHeadersHeight Then
            e.ItemHeight = Convert.ToInt32(drawSize.Height)
        Else
            e.ItemHeight = SongList.ColumnHeadersHeight
        End If

    End Sub


    ''' <summary>
    ''' Outside performer mode the handler marks the mouse as down and clears the right-clicked
    ''' name. In performer mode a right click away from any item leaves the previous name in place.
    ''' </summary>
    Private Sub SingerLst_MouseDown(sender As Object, e As MouseEventArgs) Handles SingerLst.MouseDown

        If Not ModData.Config.PerformerMode Then
            SingerLstMouseIsDown = True
            R_Click_SelectedSinger = ""
        End If

        If e.Button = System.Windows.Forms.MouseButtons.Right Then

            Dim idx As Integer = SingerLst.IndexFromPoint(New System.Drawing.Point(e.X, e.Y))
            ' IndexFromPoint returns ListBox.NoMatches (65535) when no item is under the point, so
            ' the upper bound filters that out. The menu only opens over a real item.
            If idx >= 0 And idx < 65535 Then
                ' Records the name under the cursor before the context menu opens.
                R_Click_SelectedSinger = SingerLst.Items(idx).ToString
                cmsSingerMenu.Show(CType(sender, Control), e.Location)
            End If
        End If

    End Sub

    Private Sub SingerLst_MouseHover(sender As Object, e As EventArgs) Handles SingerLst.MouseHover
    End Sub

    Private Sub SingerLst_MouseMove(sender As Object, e As MouseEventArgs) Handles SingerLst.MouseMove

    End Sub

    Private Sub SingerLst_MouseUp(sender As Object, e As MouseEventArgs) Handles SingerLst.MouseUp

        ' Cleared in every mode, even though only non-performer mode sets it.
        SingerLstMouseIsDown = False

    End Sub

    ''' <summary>
    ''' Does nothing while SingerLstDrop or EditSinger is set. Pending edits are written to
    ''' LastSinger before LoadSingerData runs, because that call overwrites both the text fields and
    ''' LastSinger. If there is no previous singer, the pending flag is dropped without saving.
    ''' </summary>
    Private Sub SingerLst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SingerLst.SelectedIndexChanged
        If Not SingerLstDrop And Not EditSinger Then
            If LastSinger <> "" Then
                If bUpdateSinger Then
                    bUpdateSinger = False
                    oRotation.SetSingerInfo(LastSinger, txtFirstName.Text, txtLastName.Text, _
                                    txtPhoneNo.Text, txtVenue.Text, txtComment.Text, txtEmail.Text, LblTimesUp.Text)
                End If
            Else
                bUpdateSinger = False
            End If
            ' Performer mode reloads only when a different singer is picked, and it keeps Remove
            ' disabled.
            If ModData.Config.PerformerMode Then
                If LastSinger <> SingerLst.Text Then
                    LoadSingerData(SingerLst.Text)
                    EnableTextFields(True)
                    SetTrackOrder = False
                    Me.Text = "Singer Data"
                End If
                cmdRemove.Enabled = False
            Else
                LoadSingerData(SingerLst.Text)
                EnableTextFields(True)
                SetTrackOrder = False
                Me.Text = "Singer Data"
                cmdRemove.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each record from GetAllTrack is split on tabs. The record whose field 1 is "Singer Name Tag"
    ''' holds the singer details: venue in 2, position in 3, times up in 4, break in 5, first and
    ''' last name in 6 and 7, phone in 8, email in 9, comment in 10 and in-rotation in 11. Every
    ''' other record becomes a SongList row.
    ''' </summary>
    Public Sub LoadSingerData(ByVal Singer As String)
        Dim arrData As String()
        oRotation = New Rotation._Rotation
        ' Set here and cleared at the end. The loop checks it after each DoEvents so that a nested
        ' load can end this one.
        LoadingSingerData = True

        ' LastSinger is set before anything else, so the next selection change saves its edits
        ' under this name.
        LastSinger = Singer

        Dim aX() As String = oRotation.GetAllTrack(Singer)

        ' The grid stays hidden while it is refilled and sorted. An early exit leaves it hidden
        ' until the nested load shows it.
        SongList.Visible = False

        SongList.Rows.Clear()
        ' Pumps messages until the cleared rows are gone.
        Do While SongList.Rows.Count > 0
            Application.DoEvents()
        Loop

        lblSingerTracks.Text = (oRotation.GetSingersTrackCount(LastSinger)).ToString.Trim

        For Each VrB As String In aX
            If VrB <> "" Then
                arrData = VrB.Split(ControlChars.Tab)
                If arrData(1).Trim = "Singer Name Tag" Then
                    Dim TimesUp As Integer = 0
                    Dim aUp As String = arrData(3).Trim
                    ' A position that is not numeric is shown as 0, and the times-up value below
                    ' works the same way.
                    If IsNumeric(aUp) Then
                        TimesUp = CInt(aUp)
                    End If
                    lblPosition.Text = TimesUp.ToString

                    Dim LblTU As Integer = 0
                    Dim aLT As String = arrData(4).Trim
                    If IsNumeric(aLT) Then
                        LblTU = CInt(aLT)
                    End If

                    LblTimesUp.Text = (LblTU).ToString

                    txtFirstName.Text = arrData(6).Trim
                    txtLastName.Text = arrData(7).Trim
                    txtPhoneNo.Text = arrData(8).Trim
                    txtVenue.Text = arrData(2).Trim
                    txtComment.Text = arrData(10).Trim
                    txtEmail.Text = arrData(9).Trim

                    ' "0", "False" or an empty field means unchecked, and any other value means
                    ' checked. The in-rotation flag uses the same rule.
                    If arrData(5).Trim = "0" Or arrData(5).Trim = "False" Or arrData(5).Trim = "" Then
                        chkBreak.Checked = False
                    Else
                        chkBreak.Checked = True
                    End If
                    If arrData(11).Trim = "0" Or arrData(11).Trim = "False" Or arrData(11).Trim = "" Then
                        cbxInRotation.Checked = False
                    Else
                        cbxInRotation.Checked = True
                    End If
                Else

                    ' Field 3 is converted to Single and shown with two decimals, so "120" becomes
                    ' "120.00". A non-numeric value throws here.
                    Dim str_BPM As String = Format(CType(arrData(3), Single), "0.00")
                    Dim cBX As New CheckBox
                    cBX.Checked = False
                    ' Unlike the name-tag flags, only a case-insensitive "true" checks the row, so
                    ' "1" leaves it unchecked.
                    If arrData(11).ToLower = "true" Then cBX.Checked = True Else cBX.Checked = False

                    Dim pos As Integer
                    ' Field 8 is the row's position, and a non-numeric value gives 0.
                    If IsNumeric(arrData(8).Trim) Then
                        pos = CInt(arrData(8).Trim)
                    Else
                        pos = 0
                    End If

                    Dim txt As String = arrData(1).Trim
                    ' Replace removes every "- " in the text, not only the leading one, so "- A -
                    ' B" becomes "AB".
                    If txt.StartsWith("- ") Then
                        txt = txt.Replace("- ", "")
                    End If


                    ' Rows whose text equals the skip-singer or on-break message are left out of
                    ' the grid.
                    If txt <> ModData.UI_Messages.SkipSingerMessage And txt <> ModData.UI_Messages.SingerOnBreakMessage Then
                        ' Column order is: checkbox, field 5, position, text, the formatted field
                        ' 3, field 6, field 4, field 10, field 2. Column 8 is the value that
                        ' double-click passes to the tag dialog.
                        SongList.Rows.Add(cBX.Checked, arrData(5).Trim, pos, txt, str_BPM, arrData(6).Trim, arrData(4).Trim, arrData(10).Trim, arrData(2).Trim)
                    End If
                End If
            End If
            ' Other handlers can run during the load. A nested load that has finished clears
            ' LoadingSingerData, and this load then stops.
            Application.DoEvents()
            ' A nested load that has finished has cleared the flag, so this outer load stops and
            ' leaves the controls as the nested load set them.
            If Not LoadingSingerData Then Exit Sub
        Next

        ' Checks the singer currently selected in the list, not the Singer argument.
        If Not frmServer.IsSingerBanned(SingerLst.Text) Then

            If Not SongList.Enabled Then SongList.Enabled = True

            ' An empty selection disables the singer actions instead of enabling them.
            If SingerLst.Text <> "" Then
                mnuDeleteFromShow.Enabled = True
                mnuDeleteSingerFromShow.Enabled = True

                chkBreak.Enabled = True
                cbxInRotation.Enabled = True
                CmdEdit.Enabled = True
                Try
                    ' Reads the text column of row 0 before the grid is sorted, so this is the
                    ' first record that was added. With no rows the lookup throws and the Catch
                    ' disables the buttons, break and edit.
                    Dim Track As String = SongList(3, 0).Value.ToString
                    If Track <> ModData.UI_Messages.SkipSingerMessage Then
                        EnableButtons()
                    Else
                        DisableButtons(True)
                    End If
                Catch ex As Exception
                    DisableButtons(True)
                    chkBreak.Enabled = False
                    CmdEdit.Enabled = False
                End Try
            Else 'singer name list was empty
                mnuDeleteFromShow.Enabled = False
                mnuDeleteSingerFromShow.Enabled = False
                chkBreak.Enabled = False
                cbxInRotation.Enabled = False
                CmdEdit.Enabled = False
            End If

            ' Column 2's ValueType is set to Decimal in the form's Load handler, so positions sort
            ' numerically: 2 comes before 10.
            SongList.Sort(Me.SongList.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

            ReIndexSongs()
            SongList.Visible = True

        Else
            ' A banned singer's tracks stay visible, but the grid and every editing control are
            ' disabled.
            SongList.Visible = True

            SongList.Enabled = False
            mnuDeleteFromShow.Enabled = False
            mnuDeleteSingerFromShow.Enabled = False
            chkBreak.Enabled = False
            cbxInRotation.Enabled = False
            DisableButtons(True)

        End If

        ' Clearing the flag also tells any outer load paused in DoEvents to stop.
        LoadingSingerData = False

    End Sub

    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNew.Click

        If frmImportOrAddSinger.ShowDialog() = DialogResult.OK Then

            ' The dialog's result is trimmed, and an empty name adds nothing.
            Dim NewSinger As String = frmImportOrAddSinger.Result.Trim

            If NewSinger <> "" Then
                Load_Singer(NewSinger)
            End If

        End If

    End Sub

    ''' <summary>
    ''' The first bracketed group is taken from the name, and every copy of it is removed to give
    ''' the singer name. For example, "Ann [x]" becomes "Ann". A saved XML file is imported only
    ''' when the singer is not already in the rotation. Otherwise only NewSinger runs, with the
    ''' stripped name.
    ''' </summary>
    Public Sub Load_Singer(ByRef Singer As String)
        ' The file path uses the name as given, brackets included.
        Dim Path As String = UserPath & "\" & AppName & "\Singers\" & EncodeReservedCharacters(Singer) & ".xml"
        Dim r As New System.Text.RegularExpressions.Regex("\[([^\]]*)\]")
        Dim strBanned As String = ""
        Dim sNewSinger As String = Singer
        If r.IsMatch(Singer) Then
            strBanned = r.Match(Singer).Value
        Else
            strBanned = ""
        End If
        If strBanned <> "" Then
            sNewSinger = sNewSinger.Replace(strBanned, "").Trim
        End If

        If File_Exists(Path, False) And Not oRotation.SingerExists(sNewSinger) Then

            NewSinger(sNewSinger)
            ' The XML is read with the unstripped name, while the rotation entry uses the stripped
            ' one.
            GetXML_Singer(Singer)
            '/// If config is set to get options per singer on import

            Select Case Config.AddSingerOptions
                Case Config.SingerDefOptions.AskPerSinger
                    frmSingerImportOptions.Singer = sNewSinger
                    frmSingerImportOptions.ShowDialog(Me)
                Case Config.SingerDefOptions.SetAllInRotation
                    SetAllTracksInRotation(sNewSinger, True)
                Case Config.SingerDefOptions.SetAllInNotInRotation
                    SetAllTracksInRotation(sNewSinger, False)
                Case Config.SingerDefOptions.SetAllInNoChange
                Case Else
                    frmSingerImportOptions.Singer = sNewSinger
                    frmSingerImportOptions.ShowDialog(Me)
            End Select

        Else
            NewSinger(sNewSinger)
        End If

        ' Singers are renumbered before the main form reloads the rotation, so the main form sees
        ' the new positions.
        ReIndexSingers()

        'add new singer to rotation
        FrmMain.LoadSingersIntoRotation()
        FrmMain.DoUpdateRotationList = True
        FrmMain.DoUpdateSingers = True
    End Sub

    ''' <summary>
    ''' Gives every list entry a 1-based position in the order shown, so three singers become 1, 2
    ''' and 3. When sorting is on, sorting is switched off and the list refilled before numbering,
    ''' then switched back on.
    ''' </summary>
    Private Sub ReIndexSingers()
        oRotation = New Rotation._Rotation
        If Me.cbxSort.Checked Then
            SingerLst.Sorted = False
            UpdateSingersLst()
        End If
        For i As Integer = 0 To SingerLst.Items.Count - 1
            oRotation.SetSingerPossition(SingerLst.Items(i).ToString, i + 1)
            Application.DoEvents()
        Next
        If Me.cbxSort.Checked Then SingerLst.Sorted = True
    End Sub

    Public Sub setListDrawDoubleBuffering(ByVal DoubleBuffer As Boolean)
        DGV_DoubleBuffer.DoubleBuffered(SongList, DoubleBuffer)
    End Sub

    ''' <summary>
    ''' Column 2 is typed Decimal first, so the initial sort and later sorts compare numbers, not
    ''' text.
    ''' </summary>
    Private Sub FrmUserDB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        setListDrawDoubleBuffering(Config.DoubleBuffering)

        SongList.Columns(2).ValueType = GetType(Decimal)
        SongList.Sort(SongList.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

        Dim ritIcon As String = My.Application.Info.DirectoryPath & "\Grafix\Database.ico"
        ' The window icon is set only if the icon file exists.
        If File_Exists(ritIcon, False) Then Me.Icon = New Icon(My.Application.Info.DirectoryPath & "\Grafix\Database.ico")

        ' AppName must be set before the Singers folder path is built. Load_Singer's file path
        ' uses it too.
        AppName = My.Application.Info.Title
        Dim root As String = UserPath & "\" & AppName & "\Singers"
        vbMakeFolder(root)

        Dim FontTitle, FontFixed, FontPopup, FontList_bold As Font
        '/// need to force font size increase because xp goes thin below size 8

        If Config.FontBold Then
            ' Font sizes are the configured size multiplied by FontCorrection, and the same
            ' scaling is applied to the fixed fonts below.
            FontTitle = New System.Drawing.Font("Arial", Config.FontSize * FontCorrection, FontStyle.Bold)
            Me.SongList.Font = FontTitle
            Me.SingerLst.Font = FontTitle
        Else
            FontList_bold = New System.Drawing.Font("Arial", Config.FontSize * FontCorrection, FontStyle.Regular)
            Me.SongList.Font = FontList_bold
            Me.SingerLst.Font = FontList_bold
        End If

        If Skin = 1 Then
            'DarkSky Blue
            SongList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkOrange
        ElseIf Skin = 2 Then
            'Black
            SongList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(3, 128, 218)
        Else
            SongList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(2, 32, 254)
        End If
        ' Items are 2 pixels taller than the font, and MeasureItem still raises them to the grid
        ' header height.
        SingerLst.ItemHeight = SingerLst.Font.Height + 2

        ' Everything starts disabled until a singer is selected.
        DisableButtons(True)
        ToolTip1.Active = ModData.Config.ToolTip
        mnuDeleteFromShow.Enabled = False
        mnuDeleteSingerFromShow.Enabled = False
        chkBreak.Enabled = False
        cbxInRotation.Enabled = False
        CmdEdit.Enabled = False

        FontFixed = New System.Drawing.Font("Microsoft Sans Serif", 8 * ModData.FontCorrection, System.Drawing.FontStyle.Bold)

        cmdNew.Font = FontFixed
        cmdRemove.Font = FontFixed
        cmdClear.Font = FontFixed
        cmdDel.Font = FontFixed
        CmdEdit.Font = FontFixed
        cmdEditSong.Font = FontFixed
        cmdLoad.Font = FontFixed
        cmdKeyDn.Font = FontFixed
        cmdKeyUp.Font = FontFixed
        CmdOK.Font = FontFixed
        chkBreak.Font = FontFixed
        cbxInRotation.Font = FontFixed
        cbxSort.Font = FontFixed

        FontPopup = New System.Drawing.Font("Microsoft Sans Serif", 10 * ModData.FontCorrection, System.Drawing.FontStyle.Bold)
        Label1.Font = FontPopup
        Label2.Font = FontPopup
        Label3.Font = FontPopup
        Label4.Font = FontPopup
        Label5.Font = FontPopup
        Label6.Font = FontPopup
        Label7.Font = FontPopup
        Label8.Font = FontPopup
        Label9.Font = FontPopup
        Label10.Font = FontPopup
        LblTimesUp.Font = FontPopup
        lblPosition.Font = FontPopup
        txtFirstName.Font = FontPopup
        txtLastName.Font = FontPopup
        txtPhoneNo.Font = FontPopup
        txtVenue.Font = FontPopup
        txtComment.Font = FontPopup
        txtEmail.Font = FontPopup
        lblSingerTracks.Font = FontPopup

        ' Passing False also resets the position, track-count and times-up labels to "-".
        EnableTextFields(False)

        If Config.FontBold Then
            Dim FontBold As New System.Drawing.Font("Microsoft Sans Serif", Config.FontSize * FontCorrection, FontStyle.Bold)
            cmsSingerMenu.Font = FontBold
            cmsListMenu.Font = FontBold
        Else
            Dim FontRegular As New System.Drawing.Font("Microsoft Sans Serif", Config.FontSize * FontCorrection, FontStyle.Regular)
            cmsSingerMenu.Font = FontRegular
            cmsListMenu.Font = FontRegular
        End If

        ' These menu entries copy cmsSingerMenu's font so they match the chosen size and weight.
        cmsInRotation.Font = cmsSingerMenu.Font
        mnuPrintSingerData.Font = cmsSingerMenu.Font
        mnuSaveSingerDataAsTextFile.Font = cmsSingerMenu.Font
        mnuSaveSinger.Font = cmsSingerMenu.Font
        mnuCheckAll.Font = cmsSingerMenu.Font
        mnuUncheckAll.Font = cmsSingerMenu.Font

        ' The saved window geometry is applied last, after the fonts have changed the control
        ' sizes. Mono does not hold the window to its MinimumSize, so nothing saved yet (0) opens
        ' it at that size, as Windows does.
        Me.Width = Math.Max(ModData.Cords.SD_Width, MinimumSize.Width)
        Me.Height = Math.Max(ModData.Cords.SD_Height, MinimumSize.Height)
        ' Only the width and height are held to a minimum; Left and Top are used as saved.
        Me.Left = ModData.Cords.SD_Left
        Me.Top = ModData.Cords.SD_Top

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click

    End Sub

    ''' <summary>
    ''' Enabling leaves the three labels as they are, and only disabling resets them to "-".
    ''' </summary>
    Private Sub EnableTextFields(ByVal Enable As Boolean)
        txtFirstName.Enabled = Enable
        txtLastName.Enabled = Enable
        txtPhoneNo.Enabled = Enable
        txtVenue.Enabled = Enable
        txtComment.Enabled = Enable
        txtEmail.Enabled = Enable

        If Not Enable Then
            lblPosition.Text = "-"
            lblSingerTracks.Text = lblPosition.Text
            LblTimesUp.Text = lblPosition.Text
        End If

    End Sub

    ''' <summary>
    ''' CurrentRow can be Nothing, and any failure is swallowed, so the tag dialog simply does not
    ''' open.
    ''' </summary>
    Private Sub SongList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SongList.DoubleClick

        If SongList.RowCount > 0 Then
            Try
                Dim row As Integer = SongList.CurrentRow.Index
                If row >= 0 Then
                    frmTagInfo.Filename = SongList(8, SongList.CurrentRow.Index).Value.ToString
                    frmTagInfo.ShowDialog(Me)
                End If
            Catch
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The first FrmMain drag flag that is set decides the source. Each main-form source copies
    ''' fields from the dragged row of its grid, adds a grid row and stores it with AddRecord under
    ''' LastSinger. Without a flag the drop reorders SongList itself. After any drop the singers are
    ''' refreshed and all three flags are cleared.
    ''' </summary>
    Private Sub SongList_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SongList.DragDrop

        If FrmMain.SingerListDragStart Then

            Dim ObjSourceGrid As System.Windows.Forms.DataGridViewRow = CType(e.Data.GetData( _
                        GetType(System.Windows.Forms.DataGridViewRow)), System.Windows.Forms.DataGridViewRow)

            If FrmMain.SingerList.RowCount > 0 Then
                ' Columns 1 to 5 of SingerList give the text, track, column 4 value, key and
                ' column 1 value of the new row.
                Dim LSA As String = FrmMain.SingerList(1, ObjSourceGrid.Index).Value.ToString
                Dim LSTrack As String = FrmMain.SingerList(2, ObjSourceGrid.Index).Value.ToString
                Dim LSArtist As String = FrmMain.SingerList(3, ObjSourceGrid.Index).Value.ToString
                Dim LSKey As String = FrmMain.SingerList(4, ObjSourceGrid.Index).Value.ToString
                Dim LSFilename As String = FrmMain.SingerList(5, ObjSourceGrid.Index).Value.ToString
                Dim LSGenre As String = ""
                ' Uses the row count before adding, so a grid with 4 rows gives the new row
                ' position "4".
                Dim LSPos As String = (SongList.RowCount).ToString
                Dim LSBPM As String = "0"
                Dim LSTag As String = ""
                Dim LSCaption As String = "Never"
                Dim LSEnabled As String = "True"

                SongList.Rows.Add(True, LSFilename, LSPos, LSA, LSArtist, LSGenre, LSKey, LSCaption, LSTrack)

                oRotation.AddRecord(LastSinger, LSA, LSTrack, LSArtist, LSKey, LSFilename, LSGenre, LSPos, LSBPM, LSTag, LSCaption, LSEnabled)

                FrmMain.DoUpdateRotationList = True
            End If

        ElseIf FrmMain.SearchListDragStart Then

            Dim ObjSourceGrid As System.Windows.Forms.DataGridViewRow = CType(e.Data.GetData( _
                GetType(System.Windows.Forms.DataGridViewRow)), System.Windows.Forms.DataGridViewRow)

            If FrmMain.SearchList.RowCount > 0 Then
                ' Joins columns 0 and 1 with " - ", and the fourth grid column receives "0.00".
                Dim LSA As String = FrmMain.SearchList(0, ObjSourceGrid.Index).Value.ToString & " - " & FrmMain.SearchList(1, ObjSourceGrid.Index).Value.ToString
                Dim LSTrack As String = FrmMain.SearchList(3, ObjSourceGrid.Index).Value.ToString
                Dim LSArtist As String = "0.00"
                Dim LSKey As String = FrmMain.SearchList(4, ObjSourceGrid.Index).Value.ToString
                Dim LSFilename As String = FrmMain.SearchList(6, ObjSourceGrid.Index).Value.ToString
                Dim LSGenre As String = FrmMain.SearchList(7, ObjSourceGrid.Index).Value.ToString
                Dim LSPos As String = (SongList.RowCount).ToString
                Dim LSBPM As String = "0"
                Dim LSTag As String = ""
                Dim LSCaption As String = "Never"
                Dim LSEnabled As String = "True"

                SongList.Rows.Add(True, LSFilename, LSPos, LSA, LSArtist, LSGenre, LSKey, LSCaption, LSTrack)

                oRotation.AddRecord(LastSinger, LSA, LSTrack, LSArtist, LSKey, LSFilename, LSGenre, LSPos, LSBPM, LSTag, LSCaption, LSEnabled)

                FrmMain.DoUpdateRotationList = True
            End If

        ElseIf FrmMain.CaseListDragStart Then

            Dim ObjSourceGrid As System.Windows.Forms.DataGridViewRow = CType(e.Data.GetData( _
                GetType(System.Windows.Forms.DataGridViewRow)), System.Windows.Forms.DataGridViewRow)

            If FrmMain.CaseList.RowCount > 0 Then
                Dim LSA As String = FrmMain.CaseList(1, ObjSourceGrid.Index).Value.ToString & " - " & FrmMain.CaseList(2, ObjSourceGrid.Index).Value.ToString
                Dim LSTrack As String = FrmMain.CaseList(4, ObjSourceGrid.Index).Value.ToString
                Dim LSArtist As String = "0.00"
                ' The key comes from Config.LastCase, not from the dragged row.
                Dim LSKey As String = Config.LastCase
                Dim LSFilename As String = FrmMain.CaseList(7, ObjSourceGrid.Index).Value.ToString
                Dim LSGenre As String = FrmMain.CaseList(8, ObjSourceGrid.Index).Value.ToString
                Dim LSPos As String = (SongList.RowCount).ToString
                Dim LSBPM As String = "0"
                Dim LSTag As String = ""
                Dim LSCaption As String = "Never"
                Dim LSEnabled As String = "True"

                SongList.Rows.Add(True, LSFilename, LSPos, LSA, LSArtist, LSGenre, LSKey, LSCaption, LSTrack)

                oRotation.AddRecord(LastSinger, LSA, LSTrack, LSArtist, LSKey, LSFilename, LSGenre, LSPos, LSBPM, LSTag, LSCaption, LSEnabled)

                FrmMain.DoUpdateRotationList = True
            End If

        Else

            ' The drop point is in screen coordinates, so it is converted to grid coordinates
            ' before the hit test.
            Dim MyPoint As System.Drawing.Point = SongList.PointToClient(New System.Drawing.Point(e.X, e.Y))
            Dim Index As Integer = SongList.HitTest(MyPoint.X, MyPoint.Y).RowIndex

            If Index >= 0 And Index < SongList.Rows.Count Then
                Dim OtherRow As DataGridViewRow = SongList.Rows(Index)
                Dim ObjSourceGrid As System.Windows.Forms.DataGridViewRow = CType(e.Data.GetData( _
                                GetType(System.Windows.Forms.DataGridViewRow)), System.Windows.Forms.DataGridViewRow)

                ' OtherRow.Index is read after the removal, so the dragged row always lands just
                ' above the target. For example, moving row 1 onto row 3 removes row 1, the target
                ' becomes 2, and the inserted row takes index 2.
                If ObjSourceGrid IsNot Nothing AndAlso OtherRow.Index <> ObjSourceGrid.Index Then
                    Me.SongList.Rows.RemoveAt(ObjSourceGrid.Index)
                    Me.SongList.Rows.Insert(OtherRow.Index, ObjSourceGrid)

                    ReIndexSongs()

                    FrmMain.DoUpdateRotationList = True
                End If

            End If
        End If

        FrmMain.UpdateSingers()

        ' Clearing the flags makes the next drag start from no source.
        FrmMain.SingerListDragStart = False
        FrmMain.SearchListDragStart = False
        FrmMain.CaseListDragStart = False

    End Sub

    Private Sub SongList_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SongList.DragEnter

        ' Drops are accepted only while cmdDel is enabled. Otherwise Effect keeps its default and
        ' the drop is refused.
        If cmdDel.Enabled Then 'not in replay or in playing

            If FrmMain.SingerListDragStart Or FrmMain.SearchListDragStart Or FrmMain.CaseListDragStart Then
                e.Effect = DragDropEffects.Copy
            Else
                ' Drags from the background-music list are refused, while other internal drags are
                ' allowed as copies.
                If FrmMain.BGMListStartDrag Then
                    e.Effect = DragDropEffects.None
                Else
                    e.Effect = DragDropEffects.Copy
                End If
            End If

        End If

    End Sub

    Private Sub SongList_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SongList.DragLeave

        ' Leaving the grid clears the file name that the main form's drag set.
        FrmMain._DraggingFileName = ""

    End Sub

End Class
