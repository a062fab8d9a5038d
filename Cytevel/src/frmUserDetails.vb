''' <summary>
''' A form for editing a card holder's name, address, phone and e-mail, held in the shared CardData
''' record and stored in a Card.dat file under UserPath. Load fills the country list from
''' FrmMain.Country_Table and the state list from a semicolon-separated "US States.txt" parsed by
''' BuildDataTable. Shown then copies CardData into the controls. GetCardData reads Card.dat into
''' CardData and Button1 writes it back, so both must keep the same field order. Selecting a country
''' or state re-syncs tbxState and CardData.State through the state table.
''' </summary>
Public Class frmUserDetails
    ''' <summary>
    ''' Rows parsed from US States.txt. Column 1 is the text shown in cbxUS_State and column 0 is
    ''' the value written to tbxState, so combo index i is always row i.
    ''' </summary>
    Dim Stat_DT As DataTable

    Private Sub frmUserDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places the form 100 pixels right of and below FrmMain's top-left corner.
        Top = FrmMain.Top + 100
        Left = FrmMain.Left + 100

        GroupBox1.Top = 0
        GroupBox1.Left = 0
        GroupBox1.Width = Width
        GroupBox1.Height = Height

        cbxCountry.Items.Clear()

        ' The table must be filled here, before Shown and the combo handlers index into it. A
        ' failed parse gives an empty table, so the state list stays empty.
        Stat_DT = BuildDataTable(My.Application.Info.DirectoryPath & "\US States.txt", ";")

        Dim c As Int16
        ' Countries are added in the table's row order, and the saved Country value is an index
        ' into this list, so reordering Country_Table changes what stored values mean.
        For c = 0 To FrmMain.Country_Table.Rows.Count - 1
            cbxCountry.Items.Add(FrmMain.Country_Table.Rows(c)(0).ToString)
        Next

        For c = 0 To Stat_DT.Rows.Count - 1
            cbxUS_State.Items.Add(Stat_DT.Rows(c)(1).ToString)
        Next

        If My_Location = "UK" Then
            lblZip.Text = "Postcode/Zip"
        Else
            lblZip.Text = "Zip/Postcode"
        End If

        ' Colours come from FrmMain's Close1 button. btnClear must be styled first because the
        ' other buttons copy their colours from it.
        btnClear.ForeColor = FrmMain.Close1.ForeColor
        btnClear.BackColor = FrmMain.Close1.BackColor
        btnClear.FlatAppearance.MouseOverBackColor = FrmMain.Close1.FlatAppearance.MouseOverBackColor
        btnClear.FlatAppearance.MouseDownBackColor = FrmMain.Close1.FlatAppearance.MouseDownBackColor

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
    ''' The first line sets the column count, with columns named Field0, Field1 and so on, and it is
    ''' also kept as a data row. A later line with more fields than the first throws and yields an
    ''' empty table named "Empty", while a shorter line leaves its trailing columns DBNull. The
    ''' reader opens before the Try, so a missing file raises to the caller instead of showing the
    ''' message.
    ''' </summary>
    Public Shared Function BuildDataTable(ByVal fileFullPath As String, ByVal separator As Char) As DataTable
        Dim dt As New DataTable("MyTable")
        Dim Row As DataRow
        Dim c As Integer
        Dim d() As String
        Dim textreader As New System.IO.StreamReader(fileFullPath, System.Text.Encoding.UTF7)
        Try
            d = textreader.ReadLine.Split(separator)
            For c = 0 To d.Length - 1
                dt.Columns.Add(New DataColumn("Field" & c))
            Next
            Row = dt.NewRow
            For c = 0 To d.Length - 1
                Row(c) = d(c).ToString
            Next
            dt.Rows.Add(Row)
            ' Peek returns -1 at end of stream, which ends the loop.
            While textreader.Peek <> -1
                d = textreader.ReadLine.Split(separator)
                Row = dt.NewRow
                For c = 0 To d.Length - 1
                    Row(c) = d(c).ToString
                Next
                dt.Rows.Add(Row)
            End While
        Catch ex As Exception
            MsgBox("Error building datatable: " & ex.Message)
            Return New DataTable("Empty")
        Finally
            ' Runs on both paths, including after the Return in the Catch.
            textreader.Close()
        End Try
        Return dt
    End Function

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Close()
    End Sub

    Private Sub cbxCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxCountry.SelectedIndexChanged
        Dim a As Integer = cbxCountry.SelectedIndex
        Dim c As Integer
        ' When "UNITED STATES" is chosen, the state combo is shown and the row matching tbxState
        ' in either column, ignoring case, is selected. If several rows match, the last one wins.
        If cbxCountry.SelectedItem = "UNITED STATES" Then
            cbxUS_State.Visible = True

            For c = 0 To Stat_DT.Rows.Count - 1
                If Stat_DT.Rows(c)(0).ToString.ToUpper = tbxState.Text.ToUpper Or Stat_DT.Rows(c)(1).ToString.ToUpper = tbxState.Text.ToUpper Then
                    cbxUS_State.SelectedItem = Stat_DT.Rows(c)(1).ToString
                End If
            Next
        Else
            cbxUS_State.Visible = False
        End If
    End Sub

    Private Sub BindingSource1_CurrentChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Answering No closes the form without saving and leaves CardData as it was.
        If MsgBox("Save the card user data?", vbYesNo, "Saving User Data") <> vbYes Then
            Close()
            Exit Sub
        End If

        Dim Card_File As String = UserPath & "\" & My.Application.Info.Title & "\Card.dat"
        ' FileMode.Create replaces any existing Card.dat, and the folder under UserPath must
        ' already exist.
        Dim storeStream As New System.IO.FileStream(Card_File, IO.FileMode.Create, IO.FileAccess.Write)
        Dim BW As New System.IO.BinaryWriter(storeStream)

        With CardData
            .First = tbxFirstName.Text
            .Last = tbxLastName.Text
            .Add1 = tbxAddress1.Text
            .Add2 = tbxAddress2.Text
            .City = tbxCity.Text
            .State = tbxState.Text
            .Zip = tbxZip.Text
            .Country = cbxCountry.SelectedIndex
            .Phone = tbxPhone.Text
            .eMail = tbxEMail.Text
            .HideCardNum = True

            ' The writer emits 19 length-prefixed strings in this order, which GetCardData reads
            ' back one for one with ReadString. Card fields not edited on this form are written
            ' from CardData as it was loaded.
            BW.Write(Encrypt(.First))
            BW.Write(Encrypt(.Last))
            BW.Write(Encrypt(.Add1))
            BW.Write(Encrypt(.Add2))
            BW.Write(Encrypt(.City))
            BW.Write(Encrypt(.State))
            BW.Write(Encrypt(.Zip))
            BW.Write(Encrypt(.Phone))
            BW.Write(Encrypt(.eMail))
            BW.Write(.ExpireYear.ToString)
            BW.Write(.ExpireMonth.ToString)
            BW.Write(.StartYear.ToString)
            BW.Write(.StartMonth.ToString)
            BW.Write(Encrypt(.IssueNumber))
            BW.Write(Encrypt(.CCV))
            ' Country is the combo index, -1 when nothing is selected.
            BW.Write(.Country.ToString)
            BW.Write(.CardType.ToString)
            BW.Write(.HideCardNum.ToString)
            BW.Write(Encrypt(.CardNum))
        End With
        ' Closing the writer flushes the buffered strings to the file.
        BW.Close()
        storeStream.Close()
        storeStream.Dispose()
        Close()
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        tbxFirstName.Text = ""
        tbxLastName.Text = ""
        tbxAddress1.Text = ""
        tbxAddress2.Text = ""
        tbxCity.Text = ""
        tbxState.Text = ""
        tbxZip.Text = ""
        ' Setting -1 raises cbxCountry_SelectedIndexChanged, which hides the state combo. CardData
        ' itself only changes when the data is saved.
        cbxCountry.SelectedIndex = -1
        tbxPhone.Text = ""
        tbxEMail.Text = ""
    End Sub

    Private Sub cbxMonth_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter
    End Sub

    Private Sub frmPurchaseSong_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Paints a vertical gradient from black at the top to the form's BackColor at the bottom.
        Using lgb As New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), Color.Black, BackColor, Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(lgb, New Rectangle(0, 0, Width, Height))
        End Using
    End Sub

    Private Sub frmPurchaseSong_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim c As Integer
        With CardData
            ' A Country of -1 means no saved choice, so a default is picked from My_Location. Any
            ' other value must be a valid index into the current country list.
            If .Country = -1 Then
                If My_Location = "UK" Then
                    cbxCountry.SelectedItem = "UNITED KINGDOM"
                ElseIf My_Location = "US_CA" Then
                    cbxCountry.SelectedItem = "UNITED STATES"
                ElseIf My_Location = "AU_NZ" Then
                    cbxCountry.SelectedItem = "AUSTRALIA"
                Else
                    cbxCountry.SelectedItem = Nothing
                End If
            Else
                ' Selecting a country raises cbxCountry_SelectedIndexChanged before tbxState is
                ' filled below, so the loop at the end re-selects the state from CardData.State.
                cbxCountry.SelectedIndex = .Country
            End If

            ' Setting Checked raises cbxHide_CheckedChanged only when the value actually changes.
            cbxHide.Checked = CardData.HideCardNum

            tbxFirstName.Text = .First
            tbxLastName.Text = .Last
            tbxAddress1.Text = .Add1
            tbxAddress2.Text = .Add2
            tbxCity.Text = .City
            tbxState.Text = .State
            tbxZip.Text = .Zip
            tbxPhone.Text = .Phone
            tbxEMail.Text = .eMail

            ' This match is case-sensitive, unlike the one in cbxCountry_SelectedIndexChanged.
            ' Selecting an item raises cbxUS_State_SelectedIndexChanged, which writes column 0
            ' back to tbxState.
            For c = 0 To Stat_DT.Rows.Count - 1
                If Stat_DT.Rows(c)(0).ToString = CardData.State Or Stat_DT.Rows(c)(1).ToString = CardData.State Then
                    cbxUS_State.SelectedItem = Stat_DT.Rows(c)(1).ToString
                End If
            Next
        End With
    End Sub

    Private Sub cbxHide_CheckedChanged(sender As Object, e As EventArgs) Handles cbxHide.CheckedChanged
        If cbxHide.Checked Then
            cbxHide.Text = "Show Details"

            ' Masks every text box with '*'. Combo boxes have no PasswordChar, so only their text
            ' colour changes.
            tbxFirstName.PasswordChar = "*"
            tbxLastName.PasswordChar = "*"
            tbxAddress1.PasswordChar = "*"
            tbxAddress2.PasswordChar = "*"
            tbxCity.PasswordChar = "*"
            tbxState.PasswordChar = "*"
            tbxZip.PasswordChar = "*"
            tbxPhone.PasswordChar = "*"
            tbxEMail.PasswordChar = "*"

            cbxCountry.ForeColor = Color.White
            cbxUS_State.ForeColor = Color.White

        Else
            cbxHide.Text = "Hide Details"

            ' Assigning "" to a Char gives Chr(0), which turns masking off.
            tbxFirstName.PasswordChar = ""
            tbxLastName.PasswordChar = ""
            tbxAddress1.PasswordChar = ""
            tbxAddress2.PasswordChar = ""
            tbxCity.PasswordChar = ""
            tbxState.PasswordChar = ""
            tbxZip.PasswordChar = ""
            tbxPhone.PasswordChar = ""
            tbxEMail.PasswordChar = ""

            cbxCountry.ForeColor = Color.Black
            cbxUS_State.ForeColor = Color.Black
        End If
        CardData.HideCardNum = cbxHide.Checked
    End Sub

    ''' <summary>
    ''' Fills CardData from Card.dat and returns without change when File_Exists reports no file.
    ''' Errors other than on the last field propagate after the Finally closes the stream.
    ''' </summary>
    Public Sub GetCardData()
        Dim Card_File As String = UserPath & "\" & My.Application.Info.Title & "\Card.dat"
        If File_Exists(Card_File, False) = False Then Exit Sub     ' Does not exist so quit function

        Dim tstr As String
        Dim storeStream As New System.IO.FileStream(Card_File, IO.FileMode.Open, IO.FileAccess.Read)
        Dim BR As New System.IO.BinaryReader(storeStream)
        Try
        With CardData
            .First = Decrypt(BR.ReadString)
            .Last = Decrypt(BR.ReadString)
            .Add1 = Decrypt(BR.ReadString)
            .Add2 = Decrypt(BR.ReadString)
            .City = Decrypt(BR.ReadString)
            .State = Decrypt(BR.ReadString)
            .Zip = Decrypt(BR.ReadString)
            .Phone = Decrypt(BR.ReadString)
            .eMail = Decrypt(BR.ReadString)

            tstr = BR.ReadString
            ' Empty numeric fields become -1, for example "" gives -1 and "12" gives 12. CInt
            ' throws on any other non-numeric text.
            If tstr = "" Then tstr = "-1"
            .ExpireYear = CInt(tstr)

            tstr = BR.ReadString
            If tstr = "" Then tstr = "-1"
            .ExpireMonth = CInt(tstr)

            tstr = BR.ReadString
            If tstr = "" Then tstr = "-1"
            .StartYear = CInt(tstr)

            tstr = BR.ReadString
            If tstr = "" Then tstr = "-1"
            .StartMonth = CInt(tstr)

            .IssueNumber = Decrypt(BR.ReadString)
            .CCV = Decrypt(BR.ReadString)

            tstr = BR.ReadString
            If tstr = "" Then tstr = "-1"
            .Country = CInt(tstr)

            tstr = BR.ReadString
            If tstr = "" Then tstr = "-1"
            .CardType = CInt(tstr)

            tstr = BR.ReadString
            ' An empty flag is read as False, and CBool accepts "True" or "False" as written by
            ' Button1.
            If tstr = "" Then tstr = "False"
            .HideCardNum = CBool(tstr)

            ' Handled separately, so a file that ends before the card number still loads with
            ' CardNum set to empty.
            Try
                .CardNum = Decrypt(BR.ReadString)
            Catch ex As Exception
                .CardNum = ""
            End Try
        End With
        Finally
            BR.Close()
            storeStream.Close()
            storeStream.Dispose()
        End Try
    End Sub

    Private Sub cbxUS_State_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxUS_State.SelectedIndexChanged
        ' Index -1, as after clearing, leaves tbxState and CardData.State untouched. Otherwise
        ' column 0 of the matching row becomes the state value.
        If cbxUS_State.SelectedIndex <> -1 Then
            tbxState.Text = Stat_DT.Rows(cbxUS_State.SelectedIndex)(0).ToString
            CardData.State = tbxState.Text
        End If
    End Sub
End Class
