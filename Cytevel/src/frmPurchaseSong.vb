Imports System.IO
Imports System.Text

''' <summary>
''' Collects billing and card details for buying a track, checks them, and passes a payment URL
''' built from them to FrmMain.DownloadSong. Load fetches or reads the track prices, fills the combo
''' boxes from the year range, fixed lists and two text tables, and asks WhatShop which kind of
''' track the selected row in FrmMain is. That choice sets both the price shown and the URL layout.
''' The field values go into the shared CardData on Cancel, on the buy button and on save, and Shown
''' restores them from it on the next opening. btnSaveData_Click writes CardData to Card.dat and
''' GetCardData reads it back in the same order.
''' </summary>
Public Class frmPurchaseSong

    ''' <summary>
    ''' Country rows from Country.txt: column 0 is the name listed in cbxCountry, column 1 is the
    ''' value sent as ctry; list positions match row numbers because the rows are added in order.
    ''' </summary>
    Dim dt As DataTable         'used to store countries
    ''' <summary>
    ''' Rows from US States.txt: column 1 is listed in cbxUS_State and column 0 is the text copied
    ''' into tbxState.
    ''' </summary>
    Dim Stat_DT As DataTable    'To store US States
    ''' <summary>
    ''' Set by WhatShop from the selected list row; it picks both the price label and which payment
    ''' URL layout Button1_Click builds.
    ''' </summary>
    Dim Select_A_track As Boolean
    ''' <summary>
    ''' False after Load and Cancel; True only once a payment URL has been built and handed to
    ''' FrmMain.DownloadSong.
    ''' </summary>
    Public Accepted As Boolean
    ''' <summary>
    ''' Prices are kept as the raw text of the price file's second column, so they show exactly as
    ''' the server file writes them.
    ''' </summary>
    Dim SAT_Price As String
    Dim KL_Price As String

    Private Sub frmPurchaseSong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the window location

        Dim i As Int16
        ' Offsets the window 100 pixels right of and below the main window's top-left corner.
        Top = FrmMain.Top + 100
        Left = FrmMain.Left + 100

        ' Stretches the group box over the whole form.
        GroupBox1.Top = 0
        GroupBox1.Left = 0
        GroupBox1.Width = Width
        GroupBox1.Height = Height

        ' Has to come before the cost label is set below, because it fills SAT_Price and KL_Price.
        GetPricing()    'Get the track prices from the server

        'populate all the combo boxes

        For i = Date.Now.Year To Date.Now.Year + 10
            ' The expiry list runs from this year to ten years ahead (11 entries) and the start
            ' list from ten years back to this year; CardData stores list positions, not years, so
            ' a restored position is read against the year the list was built in.
            cbxYear.Items.Add(i.ToString)
            cbxStartYear.Items.Add((i - 10).ToString)
        Next

        ' Months are two-digit text, "01" to "12", and are sent as they appear.
        For i = 1 To 12
            cbxMonth.Items.Add(Format(i, "00"))
            cbxStartMonth.Items.Add(Format(i, "00"))
        Next

        'Load the countries
        cbxCountry.Items.Clear()

        'Open country data table
        dt = frmUserDetails.BuildDataTable(My.Application.Info.DirectoryPath & "\Country.txt", Chr(59))
        ' Both tables are read with the same separator character; row order becomes combo order,
        ' which the index lookups in Button1_Click and cbxUS_State_SelectedIndexChanged rely on.
        Stat_DT = frmUserDetails.BuildDataTable(My.Application.Info.DirectoryPath & "\US States.txt", Chr(59))
        For i = 0 To dt.Rows.Count - 1
            cbxCountry.Items.Add(dt.Rows(i).Item(0).ToString)
        Next
        For i = 0 To Stat_DT.Rows.Count - 1
            cbxUS_State.Items.Add(Stat_DT.Rows(i).Item(1).ToString)
        Next

        ' The six entries must stay in this order, because Button1_Click maps each position (0 to
        ' 5) to a card code.
        cbxCardType.Items.Add("Mastercard")
        cbxCardType.Items.Add("Visa")
        cbxCardType.Items.Add("Visa Debit / Delta")
        cbxCardType.Items.Add("Visa Electron")
        cbxCardType.Items.Add("Maestro")
        cbxCardType.Items.Add("American Express")

        ' Has to run before the price choice below, which reads Select_A_track.
        WhatShop()

        ' Only the label wording changes; the field and its check are the same for every location.
        If My_Location = "UK" Then
            lblZip.Text = "Postcode/Zip"
        Else
            lblZip.Text = "Zip/Postcode"
        End If

        ' Reset on each load so the caller sees True only after a payment is sent from this
        ' opening.
        Accepted = False

        If Select_A_track Then
            lblCost.Text = SAT_Price
        Else
            lblCost.Text = KL_Price
        End If

        ' Copies the main window's Close1 look to btnClear, and then from btnClear to the other
        ' buttons and the cbxHide toggle.
        btnClear.ForeColor = FrmMain.Close1.ForeColor
        btnClear.BackColor = FrmMain.Close1.BackColor
        btnClear.FlatAppearance.MouseOverBackColor = FrmMain.Close1.FlatAppearance.MouseOverBackColor
        btnClear.FlatAppearance.MouseDownBackColor = FrmMain.Close1.FlatAppearance.MouseDownBackColor

        btnSaveData.ForeColor = btnClear.ForeColor
        btnSaveData.BackColor = btnClear.BackColor
        btnSaveData.FlatAppearance.MouseOverBackColor = btnClear.FlatAppearance.MouseOverBackColor
        btnSaveData.FlatAppearance.MouseDownBackColor = btnClear.FlatAppearance.MouseDownBackColor

        Cancel_Button.ForeColor = btnClear.ForeColor
        Cancel_Button.BackColor = btnClear.BackColor
        Cancel_Button.FlatAppearance.MouseOverBackColor = btnClear.FlatAppearance.MouseOverBackColor
        Cancel_Button.FlatAppearance.MouseDownBackColor = btnClear.FlatAppearance.MouseDownBackColor

        Button1.ForeColor = btnClear.ForeColor
        Button1.BackColor = btnClear.BackColor
        Button1.FlatAppearance.MouseOverBackColor = btnClear.FlatAppearance.MouseOverBackColor
        Button1.FlatAppearance.MouseDownBackColor = btnClear.FlatAppearance.MouseDownBackColor

        cbxHide.ForeColor = btnClear.ForeColor
        cbxHide.BackColor = btnClear.BackColor
        cbxHide.FlatAppearance.MouseOverBackColor = btnClear.FlatAppearance.MouseOverBackColor
        cbxHide.FlatAppearance.MouseDownBackColor = btnClear.FlatAppearance.MouseDownBackColor
        cbxHide.FlatAppearance.CheckedBackColor = FrmMain.ChkBackgroundMusic.FlatAppearance.CheckedBackColor
    End Sub

    ''' <summary>
    ''' Downloads TrackPricing.txt into the user folder at most once per run, then always reads the
    ''' local copy into SAT_Price and KL_Price.
    ''' </summary>
    Private Sub GetPricing()

        Dim strArr() As String
        Dim strFile As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\TrackPricing.txt"
        Dim objRead As StreamReader

        ' GetPriceOnce is shared, so a later opening skips the download and reuses the file
        ' fetched earlier.
        If GetPriceOnce = False Then
            'Only prompt once for each time the software is opened
            GetPriceOnce = True


            ' When the URL can't be reached, the flag is cleared again so the next opening tries
            ' the download once more.
            If FrmMain.WebPathExists(My.Settings.TrackPricingURL) Then
                ' The old copy is deleted before the download so it is fully replaced by the new
                ' file.
                If File_Exists(strFile) Then Kill(strFile)
                If verboselog Then
                    FrmMain.LogConsole(">> Getting Price from server, Download Start " & TimeOfDay)
                    FrmMain.LogFile(">> Getting Price from server, Download Start " & TimeOfDay)
                End If
                ' Runs on the UI thread, so the form waits until the file is fetched.
                My.Computer.Network.DownloadFile(My.Settings.TrackPricingURL, strFile)
                If verboselog Then
                    FrmMain.LogConsole(">> Getting Price from server, Download End " & TimeOfDay)
                    FrmMain.LogFile(">> Getting Price from server, Download End " & TimeOfDay)
                End If
            Else : GetPriceOnce = False
            End If
        End If

        ' When the download is skipped or fails, an older copy left from an earlier run still
        ' supplies the prices.
        If File_Exists(strFile) Then

            If verboselog Then
                FrmMain.LogConsole(">> Reading Price File " & TimeOfDay)
                FrmMain.LogFile(">> Reading Price File " & TimeOfDay)
            End If
            objRead = New StreamReader(strFile, Encoding.UTF7)
            While objRead.Peek <> -1
                Dim strLine As String = objRead.ReadLine
                ' Each line is split on tabs: column 0 is a label matched as text, column 1 is the
                ' price.
                strArr = strLine.Split(ControlChars.Tab)                'Split on tab character
                ' A line with fewer than two columns throws on strArr(1) and is skipped by the
                ' Catch, so blank lines don't stop the read.
                Try
                    ' "S-a-T" is tested first and Continue While skips the other test, so a label
                    ' holding both "S-a-T" and "KL" counts only as S-a-T; e.g. "S-a-T<tab>1.50"
                    ' gives SAT_Price "1.50". A later matching line overwrites an earlier one.
                    If InStr(strArr(0).ToString, "S-a-T", vbTextCompare) <> 0 Then
                        SAT_Price = strArr(1).ToString
                        Continue While
                    End If

                    ' InStr returns a position, so the bitwise Or of two positions is nonzero, and
                    ' therefore True, when either "KL" or "KC" appears anywhere in the label, in
                    ' any case.
                    If InStr(strArr(0).ToString, "KL", vbTextCompare) Or InStr(strArr(0).ToString, "KC", vbTextCompare) Then
                        KL_Price = strArr(1).ToString
                    End If
                Catch
                Continue While
                End Try

            End While
            ' The reader is closed only after the loop has finished.
            objRead.Close()
        Else
            ' The flag is cleared so the next opening tries the download again; the prices keep
            ' whatever values they held before.
            MsgBox("Sorry, unable to find Track Price data on server")
            GetPriceOnce = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the current row of whichever FrmMain list was clicked last; iListClick 1 means
    ''' CaseList and 2 means SearchList, and any other value leaves Select_A_track unchanged.
    ''' </summary>
    Sub WhatShop()
        Dim Short_code As String
        Dim Pos As Integer = 1
        Dim LeftTitle As String = ""

        Short_code = ""
        With FrmMain
            ' In CaseList the type column is 7, while SearchList (below) uses column 6; only the
            ' exact text "SAT" sets Select_A_track.
            If .iListClick = 1 Then
                Pos = InStr(1, .CaseList(8, .CaseList.CurrentRow.Index).Value.ToString, " (", CompareMethod.Text)
                LeftTitle = Strip(Strings.Left(.CaseList(8, .CaseList.CurrentRow.Index).Value.ToString, Pos))
                Short_code = .CaseList(4, .CaseList.CurrentRow.Index).Value.ToString
                If .CaseList(7, .CaseList.CurrentRow.Index).Value.ToString = "SAT" Then
                    Select_A_track = True
                Else
                    Select_A_track = False
                End If
            ' The SearchList branch reads the same values, one column lower than in CaseList.
            ElseIf .iListClick = 2 Then
                Pos = InStr(1, .SearchList(7, .SearchList.CurrentRow.Index).Value.ToString, " (", CompareMethod.Text)
                LeftTitle = Strip(Strings.Left(.SearchList(7, .SearchList.CurrentRow.Index).Value.ToString, Pos))
                Short_code = .SearchList(3, .SearchList.CurrentRow.Index).Value.ToString
                If .SearchList(6, .SearchList.CurrentRow.Index).Value.ToString = "SAT" Then
                    Select_A_track = True
                Else
                    Select_A_track = False
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Copies every field into CardData so Shown can put them back on the next opening, then closes
    ''' without paying.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        'Store data so that it can be recalled
        CardData.First = tbxFirstName.Text
        CardData.Last = tbxLastName.Text
        CardData.Add1 = tbxAddress1.Text
        CardData.Add2 = tbxAddress2.Text
        CardData.City = tbxCity.Text
        CardData.State = tbxState.Text
        CardData.Zip = tbxZip.Text
        CardData.Country = cbxCountry.SelectedIndex
        CardData.Phone = tbxPhone.Text
        CardData.eMail = tbxEMail.Text
        CardData.CardNum = tbxCardNo.Text
        CardData.ExpireYear = cbxYear.SelectedIndex
        CardData.ExpireMonth = cbxMonth.SelectedIndex
        CardData.StartYear = cbxStartYear.SelectedIndex
        CardData.StartMonth = cbxStartMonth.SelectedIndex
        CardData.CardType = cbxCardType.SelectedIndex
        CardData.IssueNumber = tbxIssue.Text
        CardData.CCV = tbxCCV.Text
        ' Stored as True whatever the toggle shows, so the next opening starts with the details
        ' masked.
        CardData.HideCardNum = True

        ' Makes sure the caller sees no purchase from this Cancel.
        Accepted = False
        Me.Close()
    End Sub


    Private Sub cbxYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxYear.SelectedIndexChanged
        If cbxYear.SelectedIndex <> -1 Then
        End If

    End Sub

    ''' <summary>
    ''' The state combo is shown only for "UNITED STATES" and is matched against whatever tbxState
    ''' holds right now.
    ''' </summary>
    Private Sub cbxCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxCountry.SelectedIndexChanged
        If cbxCountry.SelectedIndex <> -1 Then
        End If

        ' The comparison is to the exact list text, so this depends on that spelling in
        ' Country.txt.
        If cbxCountry.SelectedItem = "UNITED STATES" Then
            cbxUS_State.Visible = True
            For i As Integer = 0 To Stat_DT.Rows.Count - 1
                ' Compares case-insensitively with either column; every row is checked, so the
                ' last row that matches is the one selected.
                If Stat_DT.Rows(i)(0).ToString.ToUpper = tbxState.Text.ToUpper Or Stat_DT.Rows(i)(1).ToString.ToUpper = tbxState.Text.ToUpper Then
                    cbxUS_State.SelectedItem = Stat_DT.Rows(i)(1).ToString
                End If
            Next
        Else : cbxUS_State.Visible = False

        End If

    End Sub

    Private Sub BindingSource1_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Checks the fields in a fixed order, shows the first failure, then builds and sends the
    ''' payment URL; whatever the outcome, the fields are copied to CardData and the form closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Card_type As String = ""
        Dim eMonth As String = ""
        Dim eYear As String = ""
        Dim URL_String As String

        ' Without a connection only the message is shown; the fields are still stored and the form
        ' closes below.
        If InternetAvaliable = False Then
            MsgBox("Unable to connect to server/internet, Check your internet connection status", MsgBoxStyle.Exclamation, "Connection Error")
        Else

            ' Start month and year are optional and stay empty when not picked; a year is cut to
            ' two digits, e.g. 2031 Mod 100 = 31 gives "31" and 2005 gives "05".
            If cbxStartYear.SelectedIndex <> -1 Then
                eYear = Format((CInt(cbxStartYear.SelectedItem) Mod 100), "00")
            End If
            If cbxStartMonth.SelectedIndex <> -1 Then
                eMonth = cbxStartMonth.SelectedItem.ToString
            End If

            ' Each ElseIf runs only when every earlier test passed, so the user sees one message
            ' per click; tbxAddress2, tbxIssue and the start date have no test.
            If tbxFirstName.Text = "" Then
                MsgBox("Enter a first name", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            ElseIf tbxLastName.Text = "" Then
                MsgBox("Enter a last name", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            ElseIf tbxAddress1.Text = "" Then
                MsgBox("Enter first address line", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            ElseIf tbxCity.Text = "" Then
                MsgBox("Enter City", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            ElseIf tbxState.Text = "" Then
                MsgBox("Enter State", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")

            ElseIf tbxZip.Text = "" Then
                MsgBox("Enter Zip Code", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            ElseIf cbxCountry.SelectedIndex = -1 Then
                MsgBox("Select Country", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            ElseIf tbxPhone.Text = "" Then
                MsgBox("Enter Phone Number", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            ElseIf tbxEMail.Text = "" Then
                MsgBox("Enter Valid E-Mail address", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")

            ElseIf cbxYear.SelectedIndex = -1 Then
                MsgBox("Select Year", MsgBoxStyle.Exclamation, "Error")

            ElseIf cbxMonth.SelectedIndex = -1 Then
                MsgBox("Select Month", MsgBoxStyle.Exclamation, "Error")
            ElseIf IsNumeric(tbxCCV.Text) = False Then
                MsgBox("Enter Valid CCV Code", MsgBoxStyle.Exclamation, "Error")
            ElseIf cbxCardType.SelectedIndex = -1 Then
                MsgBox("Select a Card Type", MsgBoxStyle.Exclamation, "Error")
            ElseIf IsNumeric(tbxCardNo.Text) = False Then
                MsgBox("Card number only with No Spaces, ',' or '-'", MsgBoxStyle.Exclamation, "Invalid Card Number")
            Else
                ' Positions match the order of the list filled in Load; a reordered list would
                ' send the wrong code.
                Select Case cbxCardType.SelectedIndex
                    Case 0 : Card_type = "MC"
                    Case 1 : Card_type = "VISA"
                    Case 2 : Card_type = "DELTA"
                    Case 3 : Card_type = "UKE"
                    Case 4 : Card_type = "MAESTRO"
                    Case 5 : Card_type = "AMEX"
                End Select
                ' IsNumeric has already passed, so CLong turns the text into a number for the
                ' check-digit test.
                If Checkroute(CLong(tbxCardNo.Text)) Then
                    URL_String = ""
                    ' The Select_A_track layout also sends the card code, start month and year,
                    ' issue number, program title and version; the other layout sends only the
                    ' address, contact, card number, expiry and CCV. Text fields are escaped,
                    ' while the month, year and card code go in as they are.
                    If Select_A_track = True Then
                        URL_String = My.Settings.SelectATrackPaymentURL & "?fn=" & Uri.EscapeDataString(tbxFirstName.Text) & "&ln=" & Uri.EscapeDataString(tbxLastName.Text) & "&ad=" & Uri.EscapeDataString(tbxAddress1.Text) & "&ad2=" & Uri.EscapeDataString(tbxAddress2.Text) & "&cy=" & Uri.EscapeDataString(tbxCity.Text) & "&st=" & Uri.EscapeDataString(tbxState.Text) & "&zip=" & Uri.EscapeDataString(tbxZip.Text) & "&ctry=" & Uri.EscapeDataString(dt.Rows(cbxCountry.SelectedIndex)(1).ToString) & "&ph=" & Uri.EscapeDataString(tbxPhone.Text) & "&em=" & Uri.EscapeDataString(tbxEMail.Text) & "&ct=" & Card_type & "&ccnum=" & Uri.EscapeDataString(tbxCardNo.Text) & "&mth=" & cbxMonth.SelectedItem.ToString & "&yr=" & Format((CInt(cbxYear.SelectedItem) Mod 100), "00") & "&smth =" & eMonth & "&syr=" & eYear & "&is=" & Uri.EscapeDataString(tbxIssue.Text) & "&ccv=" & Uri.EscapeDataString(tbxCCV.Text) & "&sw=" & Uri.EscapeDataString(My.Application.Info.Title.ToString) & "&ver=" & My.Application.Info.Version.ToString & "&pid="
                    Else
                        URL_String = My.Settings.TrackPaymentURL & "?fn=" & Uri.EscapeDataString(tbxFirstName.Text) & "&ln=" & Uri.EscapeDataString(tbxLastName.Text) & "&ad=" & Uri.EscapeDataString(tbxAddress1.Text) & "&ad2=" & Uri.EscapeDataString(tbxAddress2.Text) & "&cy=" & Uri.EscapeDataString(tbxCity.Text) & "&st=" & Uri.EscapeDataString(tbxState.Text) & "&zip=" & Uri.EscapeDataString(tbxZip.Text) & "&ctry=" & Uri.EscapeDataString(dt.Rows(cbxCountry.SelectedIndex)(1).ToString) & "&ph=" & Uri.EscapeDataString(tbxPhone.Text) & "&em=" & Uri.EscapeDataString(tbxEMail.Text) & "&ccnum=" & Uri.EscapeDataString(tbxCardNo.Text) & "&mth=" & cbxMonth.SelectedItem.ToString & "&yr=" & Format((CInt(cbxYear.SelectedItem) Mod 100), "00") & "&ccv=" & Uri.EscapeDataString(tbxCCV.Text) & "&pid="
                    End If
                    ' Set before DownloadSong, so Accepted is already True while that call runs.
                    Accepted = True
                    ' The payment request and the download that follows are left to FrmMain.
                    FrmMain.DownloadSong(URL_String)
                Else
                    MsgBox("Card Number Entered Fails Validation, Re-enter Card Number", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Invalid Card Number")
                End If
            End If
        End If

        ' Runs on every path, including failed checks, so reopening the form through Shown puts
        ' back what was typed.
        CardData.First = tbxFirstName.Text
        CardData.Last = tbxLastName.Text
        CardData.Add1 = tbxAddress1.Text
        CardData.Add2 = tbxAddress2.Text
        CardData.City = tbxCity.Text
        CardData.State = tbxState.Text
        CardData.Zip = tbxZip.Text
        CardData.Country = cbxCountry.SelectedIndex
        CardData.Phone = tbxPhone.Text
        CardData.eMail = tbxEMail.Text
        CardData.CardNum = tbxCardNo.Text
        CardData.ExpireYear = cbxYear.SelectedIndex
        CardData.ExpireMonth = cbxMonth.SelectedIndex
        CardData.StartYear = cbxStartYear.SelectedIndex
        CardData.StartMonth = cbxStartMonth.SelectedIndex
        CardData.CardType = cbxCardType.SelectedIndex
        CardData.IssueNumber = tbxIssue.Text
        CardData.CCV = tbxCCV.Text
        CardData.HideCardNum = True


        ' The form closes even after a validation message, so the user must open it again to
        ' correct a field.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Check-digit test on the card number: from the right, digits are multiplied by 1, 2, 1, 2...,
    ''' two-digit products are reduced to the sum of their digits, and the total must be a multiple
    ''' of 10. For 59: 9×1=9, 5×2=10 becomes 1+0=1, and 9+1=10 passes.
    ''' </summary>
    Function Checkroute(ByVal a_num_l As Long) As Boolean
        Dim i_num_a(19) As Integer
        Dim i_num_anda(19) As Integer
        Dim i_index_i As Integer
        Dim i_num_i As Integer
        Dim i_multi_i As Integer

        Dim i_numb_a() As Integer
        Dim s_num_s As String

        i_index_i = 0
        i_multi_i = 2
        ' Zero-padded to 20 digits, so every position read below exists and numbers shorter than
        ' 19 digits get leading zeros, which add nothing.
        s_num_s = Format(a_num_l, "00000000000000000000")

        Do Until i_index_i = 19
            ' Index 0 reads the last character, so position 1 (index + 1) is the rightmost digit;
            ' 19 digits are read and the 20th, from the left, is never used.
            i_num_a(i_index_i) = Mid(s_num_s, s_num_s.Length - i_index_i, 1) * MultipliedBy(i_index_i + 1)
            i_index_i += 1
        Loop

        ReDim i_numb_a(19)

        '**  Reset Variables
        i_num_i = 0
        i_index_i = 0

        ' Products range from 0 to 18, so the reduction below only ever sees 10 to 18.
        Do Until i_index_i = 19
            Try
                If i_num_a(i_index_i) < 10 Then
                    i_num_anda(i_index_i) = i_num_a(i_index_i)
                Else
                    ' For 16, math(1.6) gives 1 and 16 Mod 10 gives 6, so 7; for 14, math(1.4)
                    ' returns 1.4 and the sum 5.4 is rounded to 5 when stored in the Integer
                    ' array.
                    i_num_anda(i_index_i) = math(i_num_a(i_index_i) / 10) + (i_num_a(i_index_i) Mod 10)
                End If
            Catch ex As Exception
                i_num_anda(i_index_i) = 0
            End Try
            i_num_i += i_num_anda(i_index_i)
            i_index_i += 1
        Loop

        ' A total that is a multiple of 10 passes, including zero.
        If i_num_i Mod 10 = 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' The weight for a position counted from the right: odd positions give 1 and even positions
    ''' give 2.
    ''' </summary>
    Private Function MultipliedBy(ByVal a_num_i As Integer)
        'Used for the Checkroute function, part of card checking

        If a_num_i Mod 2 <> 0 Then
            MultipliedBy = 1
        Else
            MultipliedBy = 2
        End If

    End Function

    ''' <summary>
    ''' For positive values it returns the whole part when CInt rounds up (1.6 gives 1) and the
    ''' value unchanged otherwise (1.4 stays 1.4), leaving the caller's Integer store to drop the
    ''' fraction.
    ''' </summary>
    Private Function math(ByVal a_num_i As Double)
        'Used for the Checkroute function, part of card checking

        If a_num_i < CInt(a_num_i) Then
            ' CInt rounds, so taking one off undoes the upward rounding.
            math = CInt(a_num_i) - 1
        Else
            math = a_num_i
        End If

    End Function


    ''' <summary>
    ''' Clears only the form controls; CardData keeps its values until the next Cancel, purchase or
    ''' save copies the empty fields into it.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        tbxFirstName.Text = ""
        tbxLastName.Text = ""
        tbxAddress1.Text = ""
        tbxAddress2.Text = ""
        tbxCity.Text = ""
        tbxState.Text = ""
        tbxZip.Text = ""
        cbxCountry.SelectedIndex = -1
        tbxPhone.Text = ""
        tbxEMail.Text = ""
        tbxCardNo.Text = ""
        cbxYear.SelectedIndex = -1
        cbxMonth.SelectedIndex = -1
        cbxCountry.SelectedIndex = -1
        cbxCardType.SelectedIndex = -1
        cbxStartMonth.SelectedIndex = -1
        cbxStartYear.SelectedIndex = -1
        tbxCCV.Text = ""
    End Sub

    Private Sub cbxMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMonth.SelectedIndexChanged

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Paints a vertical gradient, black at the top to the form's BackColor at the bottom, over the
    ''' whole form on each paint.
    ''' </summary>
    Private Sub frmPurchaseSong_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rc As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim brush As System.Drawing.Brush
        ' The brush is made and disposed on every paint, so none is kept between paints.
        brush = New System.Drawing.Drawing2D.LinearGradientBrush(rc, Color.Black, Me.BackColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(brush, rc)
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the fields from CardData after Load has filled the lists, so the stored list positions
    ''' point at existing items.
    ''' </summary>
    Private Sub frmPurchaseSong_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' -1 means no country was stored, and the location then picks a default entry; otherwise
        ' the stored position is used directly.
        If CardData.Country = -1 Then
            If My_Location = "UK" Then
                cbxCountry.SelectedItem = "UNITED KINGDOM"
            ElseIf My_Location = "US_CA" Then
                cbxCountry.SelectedItem = "UNITED STATES"
            ElseIf My_Location = "AU_NZ" Then
                cbxCountry.SelectedItem = "AUSTRALIA"
            Else
                cbxCountry.SelectedItem = Nothing
            End If
        Else : cbxCountry.SelectedIndex = CardData.Country
        End If

        ' -1 falls back to the default card type entry.
        If CardData.CardType = -1 Then
            cbxCardType.SelectedItem = "Visa"
        Else : cbxCardType.SelectedIndex = CardData.CardType
        End If
        ' Set before the text boxes are filled; it fires cbxHide_CheckedChanged, which masks or
        ' unmasks the fields.
        cbxHide.Checked = CardData.HideCardNum
        tbxFirstName.Text = CardData.First
        tbxLastName.Text = CardData.Last
        tbxAddress1.Text = CardData.Add1
        tbxAddress2.Text = CardData.Add2
        tbxCity.Text = CardData.City
        tbxState.Text = CardData.State
        tbxZip.Text = CardData.Zip
        tbxPhone.Text = CardData.Phone
        tbxEMail.Text = CardData.eMail
        tbxCardNo.Text = CardData.CardNum
        ' A stored -1 leaves that combo with no selection.
        cbxYear.SelectedIndex = CardData.ExpireYear
        cbxMonth.SelectedIndex = CardData.ExpireMonth
        cbxStartYear.SelectedIndex = CardData.StartYear
        cbxStartMonth.SelectedIndex = CardData.StartMonth
        tbxIssue.Text = CardData.IssueNumber
        tbxCCV.Text = CardData.CCV
        ' The country was set above, before tbxState was filled, so this loop picks the state
        ' again from CardData.State; here the match is case-sensitive, and the selection also
        ' rewrites tbxState through cbxUS_State_SelectedIndexChanged.
        For i As Integer = 0 To Stat_DT.Rows.Count - 1
            If Stat_DT.Rows(i)(0).ToString = CardData.State Or Stat_DT.Rows(i)(1).ToString = CardData.State Then
                cbxUS_State.SelectedItem = Stat_DT.Rows(i)(1).ToString
            End If
        Next
    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click

    End Sub

    Private Sub tbxCardNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxCardNo.TextChanged

    End Sub

    ''' <summary>
    ''' Masks every text box with '*' and turns the combo text white when checked, and undoes both
    ''' when unchecked; the state is kept in CardData.HideCardNum.
    ''' </summary>
    Private Sub cbxHide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxHide.CheckedChanged
        If cbxHide.Checked = True Then
            cbxHide.Text = "Show Details"
            ' Only the display is masked; the Text values used for the URL and for saving stay as
            ' typed.
            tbxCardNo.PasswordChar = "*"
            tbxFirstName.PasswordChar = "*"
            tbxLastName.PasswordChar = "*"
            tbxAddress1.PasswordChar = "*"
            tbxAddress2.PasswordChar = "*"
            tbxCity.PasswordChar = "*"
            tbxState.PasswordChar = "*"
            tbxZip.PasswordChar = "*"
            tbxPhone.PasswordChar = "*"
            tbxEMail.PasswordChar = "*"
            tbxIssue.PasswordChar = "*"
            tbxCCV.PasswordChar = "*"
            cbxCountry.ForeColor = Color.White
            cbxMonth.ForeColor = Color.White
            cbxYear.ForeColor = Color.White
            cbxStartMonth.ForeColor = Color.White
            cbxStartYear.ForeColor = Color.White
            cbxCardType.ForeColor = Color.White
            cbxUS_State.ForeColor = Color.White

        Else
            cbxHide.Text = "Hide Details"
            ' An empty string turns into the null character, which turns masking off.
            tbxCardNo.PasswordChar = ""
            tbxFirstName.PasswordChar = ""
            tbxLastName.PasswordChar = ""
            tbxAddress1.PasswordChar = ""
            tbxAddress2.PasswordChar = ""
            tbxCity.PasswordChar = ""
            tbxState.PasswordChar = ""
            tbxZip.PasswordChar = ""
            tbxPhone.PasswordChar = ""
            tbxEMail.PasswordChar = ""
            tbxIssue.PasswordChar = ""
            tbxCCV.PasswordChar = ""
            cbxCountry.ForeColor = Color.Black
            cbxMonth.ForeColor = Color.Black
            cbxYear.ForeColor = Color.Black
            cbxStartMonth.ForeColor = Color.Black
            cbxStartYear.ForeColor = Color.Black
            cbxCardType.ForeColor = Color.Black
            cbxUS_State.ForeColor = Color.Black
        End If
        ' Keeps the toggle for the next opening, although Cancel, Button1_Click and
        ' btnSaveData_Click set it back to True.
        CardData.HideCardNum = cbxHide.Checked

    End Sub

    Private Sub Label21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label21.Click

    End Sub

    ''' <summary>
    ''' Writes CardData to Card.dat as length-prefixed strings in a fixed order that GetCardData
    ''' reads back one for one; answering No writes placeholders in place of the card fields.
    ''' </summary>
    Private Sub btnSaveData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveData.Click
        Dim strFile As String
        strFile = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\Card.dat"
        ' FileMode.Create truncates any existing Card.dat before the question is asked, so the
        ' file is rewritten whichever answer is given.
        Dim fs As FileStream = New FileStream(strFile, FileMode.Create, FileAccess.Write)
        Dim w As BinaryWriter
        Dim MsgBoxDB As MsgBoxResult

        w = New BinaryWriter(fs)

        ' The answer decides only whether the card fields and list positions are written; name,
        ' address, phone and e-mail are always written.
        MsgBoxDB = MsgBox("Save the card data?", MsgBoxStyle.YesNo, "Saving User Data")
        If MsgBoxDB = MsgBoxResult.Yes Then
            CardData.SaveCardNumber = True
        Else : CardData.SaveCardNumber = False
        End If

        'Store data so that it can be recalled
        CardData.First = tbxFirstName.Text
        CardData.Last = tbxLastName.Text
        CardData.Add1 = tbxAddress1.Text
        CardData.Add2 = tbxAddress2.Text
        CardData.City = tbxCity.Text
        CardData.State = tbxState.Text
        CardData.Zip = tbxZip.Text
        CardData.Country = cbxCountry.SelectedIndex
        CardData.Phone = tbxPhone.Text
        CardData.eMail = tbxEMail.Text
        CardData.CardNum = tbxCardNo.Text
        CardData.ExpireYear = cbxYear.SelectedIndex
        CardData.ExpireMonth = cbxMonth.SelectedIndex
        CardData.StartYear = cbxStartYear.SelectedIndex
        CardData.StartMonth = cbxStartMonth.SelectedIndex
        CardData.CardType = cbxCardType.SelectedIndex
        CardData.IssueNumber = tbxIssue.Text
        CardData.CCV = tbxCCV.Text
        ' Set before the write, so the stored hide flag is always "True".
        CardData.HideCardNum = True


        ' Nine encrypted strings come first, in this order; GetCardData reads them in the same
        ' order.
        w.Write(Encription.Encrypt(CardData.First))
        w.Write(Encription.Encrypt(CardData.Last))
        w.Write(Encription.Encrypt(CardData.Add1))
        w.Write(Encription.Encrypt(CardData.Add2))
        w.Write(Encription.Encrypt(CardData.City))
        w.Write(Encription.Encrypt(CardData.State))
        w.Write(Encription.Encrypt(CardData.Zip))
        w.Write(Encription.Encrypt(CardData.Phone))
        w.Write(Encription.Encrypt(CardData.eMail))
        ' Then ten strings: four list positions, issue number, CCV, country position, card type
        ' position, hide flag, card number; changing this order breaks reading older files.
        If CardData.SaveCardNumber Then
            w.Write(CardData.ExpireYear.ToString)
            w.Write(CardData.ExpireMonth.ToString)
            w.Write(CardData.StartYear.ToString)
            w.Write(CardData.StartMonth.ToString)
            w.Write(Encription.Encrypt(CardData.IssueNumber))
            w.Write(Encription.Encrypt(CardData.CCV))
            w.Write(CardData.Country.ToString)
            w.Write(CardData.CardType.ToString)
            w.Write(CardData.HideCardNum.ToString)
            w.Write(Encription.Encrypt(CardData.CardNum))
        Else
            ' Placeholders keep the same number of strings in the file as the Yes branch.
            w.Write("-1")
            w.Write("-1")
            w.Write("-1")
            w.Write("-1")
            w.Write(Encription.Encrypt(""))
            w.Write(Encription.Encrypt(""))
            ' The country is written empty, and GetCardData turns empty text into -1.
            w.Write("")
            w.Write("-1")
            ' Written in both branches, so the toggle is restored whatever the answer was.
            w.Write(CardData.HideCardNum.ToString)
            w.Write(Encription.Encrypt(""))
        End If

        w.Close()
        fs.Close()
        fs.Dispose()

    End Sub

    ''' <summary>
    ''' Loads Card.dat into CardData in the order btnSaveData_Click wrote it; nothing happens when
    ''' the file is missing.
    ''' </summary>
    Public Sub GetCardData()
        Dim strFile As String
        strFile = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\Card.dat"
        Dim ReadString As String
        ' Every read except the last is outside a Try, so a file cut short before the card number
        ' raises an error to the caller.
        If File_Exists(strFile) Then
            Dim fs As FileStream = New FileStream(strFile, FileMode.Open, FileAccess.Read)
            Dim r As BinaryReader

            r = New BinaryReader(fs)

            CardData.First = Encription.Decrypt(r.ReadString)
            CardData.Last = Encription.Decrypt(r.ReadString)
            CardData.Add1 = Encription.Decrypt(r.ReadString)
            CardData.Add2 = Encription.Decrypt(r.ReadString)
            CardData.City = Encription.Decrypt(r.ReadString)
            CardData.State = Encription.Decrypt(r.ReadString)
            CardData.Zip = Encription.Decrypt(r.ReadString)
            CardData.Phone = Encription.Decrypt(r.ReadString)
            CardData.eMail = Encription.Decrypt(r.ReadString)

            ' Position and flag fields are plain text; empty text becomes -1, which Shown treats
            ' as no selection.
            ReadString = r.ReadString
            ' The text is turned into the Integer field by implicit conversion, e.g. "3" gives
            ' list position 3.
            If ReadString = "" Then ReadString = "-1"
            CardData.ExpireYear = ReadString
            ReadString = r.ReadString
            If ReadString = "" Then ReadString = "-1"
            CardData.ExpireMonth = ReadString
            ReadString = r.ReadString
            If ReadString = "" Then ReadString = "-1"
            CardData.StartYear = ReadString
            ReadString = r.ReadString
            If ReadString = "" Then ReadString = "-1"
            CardData.StartMonth = ReadString
            CardData.IssueNumber = Encription.Decrypt(r.ReadString)
            CardData.CCV = Encription.Decrypt(r.ReadString)
            ReadString = r.ReadString
            If ReadString = "" Then ReadString = "-1"
            CardData.Country = ReadString
            ReadString = r.ReadString
            If ReadString = "" Then ReadString = "-1"
            CardData.CardType = ReadString
            ReadString = r.ReadString
            If ReadString = "" Then ReadString = "False"
            ' "True" or "False" text is converted into the Boolean field; empty text reads as
            ' False.
            CardData.HideCardNum = ReadString
            ' Only the card number read is guarded, so a file that ends just before it still loads
            ' with an empty card number.
            Try : CardData.CardNum = Encription.Decrypt(r.ReadString)
            Catch ex As Exception : CardData.CardNum = ""
            End Try

            r.Close()
            fs.Close()
            fs.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Items were added in Stat_DT row order, so the selected position is also the row number.
    ''' </summary>
    Private Sub cbxUS_State_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxUS_State.SelectedIndexChanged
        If cbxUS_State.SelectedIndex <> -1 Then
            ' Puts column 0 of that row into tbxState and CardData.State, replacing the shown name
            ' with that column's text.
            tbxState.Text = Stat_DT.Rows(cbxUS_State.SelectedIndex)(0).ToString
            CardData.State = tbxState.Text
        End If
    End Sub
End Class
