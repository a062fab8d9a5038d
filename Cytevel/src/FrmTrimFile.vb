''' <summary>
''' A dialog that removes a typed piece of text from the artist and title (columns 1 and 2) of every
''' row of FrmMain.CaseList. Load puts row 0 into the two text boxes. CmdGo_Click then loops: it
''' trims the boxes, writes them back to the current row and loads the next row, so the boxes always
''' hold the row being processed. The last row is handled after the loop. A row whose values change
''' gets "Edited" in column 9 unless that column already says "New" or "Remove".
''' </summary>
Public Class FrmTrimFile
    Private Sub OK_Button_Click ( ByVal sender As Object , ByVal e As System.EventArgs ) Handles OK_Button.Click
        lblProcessing.Text = ""
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub FrmEditTyped_Load ( ByVal sender As Object , ByVal e As System.EventArgs ) Handles Me.Load
        ' Go stays hidden until some trim text is typed; TxtTrim_TextChanged shows it again.
        If TxtTrim.Text = "" Then
            CmdGo.Enabled = False : CmdGo.Visible = False
        End If
        TxtArtist.Text = FrmMain.CaseList.Item ( 1 , 0 ).Value.ToString
        TxtTitle.Text = FrmMain.CaseList.Item ( 2 , 0 ).Value.ToString
    End Sub

    Private Sub CmdGo_Click ( ByVal sender As System.Object , ByVal e As System.EventArgs ) Handles CmdGo.Click
        CmdGo.Visible = False
        Dim j , rc , x As Integer
        Dim s As String
        Dim t As String
        Dim trimtext As String
        trimtext = TxtTrim.Text
        ' DoEvents repaints the form so the hidden controls and progress label appear before the
        ' long loop blocks the UI thread.
        TxtTitle.Visible = False
        Label2.Visible = False
        Application.DoEvents()
        ' The loop stops one row short because each pass preloads row j+1. With RowCount 5, rc is
        ' 3: the loop covers rows 0–3 and the code after it handles row 4.
        rc = FrmMain.CaseList.RowCount - 2
        For j = 0 To rc
            ' The progress label only updates every 100 rows, which keeps the DoEvents cost low.
            If j Mod 100 = 0 Then
                lblProcessing.Text = j.ToString & " of " & rc.ToString
                Application.DoEvents()
            End If
            If trimtext <> "" Then
                s = TxtTitle.Text
                ' InStr is 1-based and case-insensitive here, and only the first match is removed.
                ' With "Song (Live)" and trim "(live)", x is 6, so five characters are kept and
                ' the result is "Song ".
                x = InStr ( s , trimtext , CompareMethod.Text )
                If x <> 0 Then
                    TxtTitle.SelectionStart = InStr ( s , trimtext , CompareMethod.Text ) - 1
                    TxtTitle.SelectionLength = trimtext.Length
                    TxtTitle.SelectedText = ""
                End If
                t = TxtArtist.Text
                x = InStr ( t , trimtext , CompareMethod.Text )
                If x <> 0 Then
                    TxtArtist.SelectionStart = InStr ( t , trimtext , CompareMethod.Text ) - 1
                    TxtArtist.SelectionLength = trimtext.Length
                    TxtArtist.SelectedText = ""
                End If
            End If
            If FrmMain.CaseList.Item ( 1 , j ).Value <> TxtArtist.Text Or FrmMain.CaseList.Item ( 2 , j ).Value <> TxtTitle.Text Then
                ' "New" and "Remove" rows keep their status, but the jump still lands on the
                ' write-back, so their trimmed text is saved.
                If FrmMain.CaseList.Item ( 9 , j ).Value = "New" Then GoTo Skip
                If FrmMain.CaseList.Item ( 9 , j ).Value = "Remove" Then GoTo Skip
                FrmMain.CaseList.Item ( 9 , j ).Value = "Edited"
            End If
Skip:
            FrmMain.CaseList.Item ( 1 , j ).Value = TxtArtist.Text
            FrmMain.CaseList.Item ( 2 , j ).Value = TxtTitle.Text
            TxtArtist.Text = FrmMain.CaseList.Item ( 1 , j + 1 ).Value.ToString
            TxtTitle.Text = FrmMain.CaseList.Item ( 2 , j + 1 ).Value.ToString
        Next
        If trimtext <> "" Then
            s = TxtTitle.Text
            x = InStr ( s , trimtext , CompareMethod.Text )
            If x <> 0 Then
                TxtTitle.SelectionStart = InStr ( s , trimtext , CompareMethod.Text ) - 1
                TxtTitle.SelectionLength = trimtext.Length
                TxtTitle.SelectedText = ""
            End If
            t = TxtArtist.Text
            x = InStr ( t , trimtext , CompareMethod.Text )
            If x <> 0 Then
                TxtArtist.SelectionStart = InStr ( t , trimtext , CompareMethod.Text ) - 1
                TxtArtist.SelectionLength = trimtext.Length
                TxtArtist.SelectedText = ""
            End If
        End If
        ' After the loop, j equals rc + 1, the last row, which the loop preloaded but never wrote
        ' back.
        If FrmMain.CaseList.Item ( 1 , j ).Value <> TxtArtist.Text Or FrmMain.CaseList.Item ( 2 , j ).Value <> TxtTitle.Text Then
            If FrmMain.CaseList.Item ( 9 , j ).Value <> "New" And FrmMain.CaseList.Item ( 9 , j ).Value <> "Remove" Then
                FrmMain.CaseList.Item ( 9 , j ).Value = "Edited"
            End If
        End If
        FrmMain.CaseList.Item ( 1 , j ).Value = TxtArtist.Text
        FrmMain.CaseList.Item ( 2 , j ).Value = TxtTitle.Text
        TxtTitle.Visible = True
        Label2.Visible = True
        lblProcessing.Text = "Done"
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub TxtTrim_TextChanged ( ByVal sender As System.Object , ByVal e As System.EventArgs ) Handles TxtTrim.TextChanged
        If TxtTrim.Text <> "" Then
            CmdGo.Enabled = True : CmdGo.Visible = True
        End If
    End Sub
End Class
