''' <summary>
''' Lets the user type an artist, title, genre and file path, then appends them as a new row to one
''' of two grids on FrmMain, chosen by that form's background-music checkbox. On load, the genre
''' list is filled from ID3genre.txt under the user path, read whole into the hidden txtParser box
''' and consumed one line at a time. The browse button fills the file field from an open-file
''' dialog. OK and Cancel set DialogResult before closing.
''' </summary>
Public Class FrmAddTyped

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim iFileId As String

        ' NewRowIndex is the index the added row will take, so with three rows present the first
        ' column gets "3".
        iFileId = FrmMain.CaseList.NewRowIndex
        If FrmMain.ChkBackgroundMusic.Checked = False Then
            FrmMain.CaseList.Rows.Add(Trim(iFileId), _
                        Trim(TxtArtist.Text), _
                        Trim(TxtTitle.Text), _
                        Trim(lstGenre.Text), _
                        Trim(txtFile.Text), _
                        "", _
                        "", _
                        "", _
                        "No Data", _
                        "New")


        Else
            ' Background rows show the third image of imgCheck in place of an index and end with
            ' "0".
            FrmMain.BackgroundMusicList.Rows.Add(FrmMain.imgCheck.Images(2), _
                        Trim(TxtArtist.Text), _
                        Trim(TxtTitle.Text), _
                        Trim(lstGenre.Text), _
                        Trim(txtFile.Text), _
                        "0")
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmAddTyped_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Short
        Dim tmpValue As Object = ""
        lstGenre.Items.Clear()
        ' When the file is missing, loading stops after the message and the genre list stays
        ' empty.
        If FindFiles.FileExists(GetUserPath.UserPath + "\" + My.Application.Info.Title + "\ID3genre.txt") = True Then
            i = FreeFile()
            FileOpen(i, GetUserPath.UserPath + "\" + My.Application.Info.Title + "\ID3genre.txt", OpenMode.Binary)
            txtParser.Text = InputString(i, LOF(i))
            FileClose(i)
        Else
            tmpValue = MsgBox("Missing " + GetUserPath.UserPath + "\" + My.Application.Info.Title + "\ID3genre.txt", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Error")
            Exit Sub
        End If
        Dim ctr As Integer
        ' Each pass removes one line from the front of txtParser. It stops at a "_none_" line, at
        ' empty remaining text, or after 255 genres.
        While TextStuff.Strip((txtParser.Text)) <> "_none_" And TextStuff.Strip((txtParser.Text)) <> "" And ctr < 255
            txtParser.SelectionStart = 0
            ' InStr is 1-based, so for "Rock" CRLF "Pop" the length is 5 and "Rock" plus the CR is
            ' selected before Strip. The LF stays at the start of the remainder.
            txtParser.SelectionLength = InStr(1, txtParser.Text, vbCrLf, CompareMethod.Text)
            ' With no CRLF left, the whole remainder is taken as the last line.
            If txtParser.SelectionLength = 0 Then txtParser.SelectionLength = Len(txtParser.Text)
            lstGenre.Items.Add(TextStuff.Strip((txtParser.SelectedText)))
            txtParser.SelectedText = ""
            ctr += 1
        End While

    End Sub

    Private Sub CmdAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddFile.Click
        On Error GoTo ErrorHandler
        CommonDialog1Open.FileName = ""
        CommonDialog1Open.Filter = "Supported Formats (*.mp3;*.Zip;*.Wav;*.avi;*.mpg;*.mpeg;*.wmv;*.asx;*.asf;*.vob;*.mp4)|*.mp3;*.Zip;*.Wav;*.avi;*.mpg;*.mpeg;*.wmv;*.asx;*.asf;*.vob;*.mp4|All files (*.*)|*.*"
        CommonDialog1Open.FilterIndex = 1
        CommonDialog1Open.ShowDialog()
        If CommonDialog1Open.FileName <> "" Then
            txtFile.Text = CommonDialog1Open.FileName
        End If
        Exit Sub
ErrorHandler:
        ' An error whose text is "Cancel was selected." is passed over silently, and any other
        ' error is shown.
        If ErrorToString <> "Cancel was selected." Then
            MsgBox(ErrorToString)
        End If
    End Sub
End Class
