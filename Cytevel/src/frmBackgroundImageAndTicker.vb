' Edits the background slides, ticker messages and singer-list options for the second screen and
' keeps them in one XML file under the user's Documents folder. On load it copies flags from
' Config into the checkboxes, parses that file into the slide grid and the message grid, and then
' selects the slide and message that Config names as defaults. Menu actions and the child dialogs
' change the grids and raise DoSave, and Timer1 later writes both grids back to the file. Hovering
' over a slide shows it in the local preview, leaving the grid brings back the slide in
' SelectedSlide, and double-clicking applies it to Form3. Checkbox handlers write straight into
' Config, and Loading stops some of those writes while the form is being filled.
Imports System.ComponentModel
Imports System.Xml

Partial Public Class frmBackgroundImageAndTicker
    ''' <summary>
    ''' Set only while the Load handler runs, so the chkCapitalize, chkDisplayTracks and
    ''' chkWithTracksInRotation handlers can skip writing back to Config the values that Load is
    ''' copying out of it.
    ''' </summary>
    Dim Loading As Boolean

    ''' <summary>
    ''' The per-user Documents folder, which is the root for Slidepath.
    ''' </summary>
    Public strMyDocuments As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    ''' <summary>
    ''' Folder that holds the slideshow XML, built from the Documents folder and the application
    ''' title. Load reads from it, SaveSlideShow writes to it, and SaveSlideShow creates it when it
    ''' is missing.
    ''' </summary>
    Dim Slidepath As String = strMyDocuments & "\" & "ALTAVO " & My.Application.Info.Title
    ''' <summary>
    ''' Dirty flag for both grids. Each edit sets it, and Timer1_Tick clears it before saving, so
    ''' several quick edits lead to one write.
    ''' </summary>
    Dim DoSave As Boolean

    ''' <summary>
    ''' Hides the form instead of closing it, so the instance, its grids and its unsaved DoSave
    ''' state stay alive for the next time it is shown.
    ''' </summary>
    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles CmdOK.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Fills the whole client area with a vertical gradient that runs from black at the top to the
    ''' form's BackColor at the bottom, and disposes the brush after each paint.
    ''' </summary>
    Private Sub frmBackgroundImageAndTicker_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim gradient_rectangle = New Rectangle(0, 0, Width, Height)
        Dim mBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(gradient_rectangle, Color.Black, Me.BackColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(mBrush, gradient_rectangle)
        mBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Only a Yes answer empties the slide grid. The file is rewritten later by Timer1 because
    ''' DoSave is raised.
    ''' </summary>
    Private Sub mnuClearList_Click(sender As Object, e As EventArgs) Handles mnuClearList.Click
        Dim Dialog As String = MsgBox("Are You Sure?", vbYesNo, "Clear Slideshow list Contents")
        If Dialog = vbYes Then
            dgvBackgrounds.Rows.Clear()
            DoSave = True
        End If
    End Sub

    ''' <summary>
    ''' Removes the grid's current row after confirmation. Context menu Opening enables this item
    ''' only when a row is selected.
    ''' </summary>
    Private Sub mnuDeleteImage_Click(sender As Object, e As EventArgs) Handles mnuDeleteImage.Click
        Dim Dialog As String = MsgBox("Are You Sure?", vbYesNo, "Remove Slide From list")
        If Dialog = vbYes Then
            dgvBackgrounds.Rows.Remove(dgvBackgrounds.CurrentRow)
            DoSave = True
        End If
    End Sub

    ''' <summary>
    ''' Gives the slide dialog defaults for a new slide: the name "New", no image, a transparent
    ''' ribbon and white text for both the ticker and the singer list.
    ''' </summary>
    Private Sub mnuAddImage_Click(sender As Object, e As EventArgs) Handles mnuAddImage.Click
        frmBackground.ImageName = "New"
        frmBackground.ImageFile = ""
        frmBackground.Ticker_Ribbon_Color = "Transparent"
        frmBackground.Ticker_Message_Color = ColorToString(Color.White)
        frmBackground.Singer_MessageList_Color = ColorToString(Color.White)
        frmBackground.StartPosition = FormStartPosition.CenterParent
        ' A row is added only when the dialog returns OK. Cancelling leaves the grid and DoSave
        ' unchanged.
        If frmBackground.ShowDialog = DialogResult.OK Then
            ' Column layout shared by every slide row: 0 name, 1 thumbnail, 2 ticker sample text,
            ' 3 image path, 4 ribbon colour holder, 5 singer-list sample text. The colour strings
            ' go in the Tags of cells 2, 4 and 5, because SaveSlideShow, loadDefault and the
            ' preview handlers read them from there.
            dgvBackgrounds.Rows.Add(New Object() {frmBackground.ImageName, Nothing, "ABCD", frmBackground.ImageFile, "", "ABCD"})
            ' Cell 2 shows the "ABCD" sample in the ticker text colour on the ribbon colour. Its
            ' Tag keeps the colour string so the exact text can be saved and compared later.
            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(2).Style.ForeColor = StringToColor(frmBackground.Ticker_Message_Color)
            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(2).Tag = frmBackground.Ticker_Message_Color
            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(2).Style.BackColor = StringToColor(frmBackground.Ticker_Ribbon_Color)
            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(4).Tag = frmBackground.Ticker_Ribbon_Color
            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(5).Tag = frmBackground.Singer_MessageList_Color
            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(5).Style.ForeColor = StringToColor(frmBackground.Singer_MessageList_Color)
            ' Builds the thumbnail only when the image file exists. Otherwise the image cell stays
            ' empty, and the row is still saved with its path.
            Dim ImagePath As String = frmBackground.ImageFile
            If Basicfunctions.File_Exists(ImagePath, False) = True Then
                Dim TempImage As System.Drawing.Image
                ' The full-size image is disposed as soon as the 25x25 copy is made, so only the
                ' small Bitmap stays in the grid.
                Using SourceImage As System.Drawing.Image = System.Drawing.Image.FromFile(ImagePath)
                    TempImage = ResizeImage(SourceImage, 25, 25)
                End Using
                dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(1).Value = TempImage
            Else
                dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(1).Value = Nothing
            End If
            DoSave = True
        End If
    End Sub

    ''' <summary>
    ''' Draws the input into a new Bitmap of exactly the requested size without keeping the aspect
    ''' ratio, so a 1920x1080 image becomes 25x25. The caller still owns the input image and
    ''' disposes it itself.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal InputImage As System.Drawing.Image, ByVal Width As Integer, ByVal Height As Integer) As System.Drawing.Image
        Return New Bitmap(InputImage, New Size(Width, Height))
    End Function

    ''' <summary>
    ''' Clear is enabled only when the slide grid has rows. Edit, Delete and Set as Default also
    ''' need a selected row, because their handlers act on CurrentRow.
    ''' </summary>
    Private Sub cmlImageList_Opening(sender As Object, e As CancelEventArgs) Handles cmlImageList.Opening
        If dgvBackgrounds.Rows.Count > 0 Then
            mnuClearList.Enabled = True
            If dgvBackgrounds.SelectedRows.Count > 0 Then
                mnuEditItem.Enabled = True
                mnuDeleteImage.Enabled = True
                mnuSetAsDefault.Enabled = True
            Else
                mnuEditItem.Enabled = False
                mnuDeleteImage.Enabled = False
                mnuSetAsDefault.Enabled = False
            End If
        Else
            mnuEditItem.Enabled = False
            mnuClearList.Enabled = False
            mnuDeleteImage.Enabled = False
            mnuSetAsDefault.Enabled = False
        End If
    End Sub

    Private Sub btnSlideMenu_Click(sender As Object, e As EventArgs) Handles btnSlideMenu.Click
        ' The X term adds half the grid width and then subtracts it again, so the menu's left edge
        ' lines up with the grid's left edge. The Y term centres the menu vertically on the grid:
        ' with Top 100, grid height 300 and menu height 80 it gives 100 + 150 - 40 = 210.
        Dim Location As New Point(CInt(dgvBackgrounds.Left + dgvBackgrounds.Width / 2 - dgvBackgrounds.Width / 2), CInt(dgvBackgrounds.Top + dgvBackgrounds.Height / 2 - cmlImageList.Height / 2))
        cmlImageList.Show(Me, Location)
    End Sub

    ''' <summary>
    ''' Runs once per form instance, because CmdOK only hides the form. The order matters: flags
    ''' first, then the file, then the {SingerList} row, then loadDefault, which needs both grids to
    ''' be filled.
    ''' </summary>
    Private Sub frmBackgroundImageAndTicker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Loading = True
        ' Starts clean so the rows added from the file do not trigger a save.
        DoSave = False
        dgvBackgrounds.Rows.Clear()
        If dgvBackgrounds.Rows.Count > 0 Then
            dgvBackgrounds.Rows(0).Selected = True
        End If

        ' Setting Checked raises cbxTickerEnable_CheckedChanged when the value changes. That
        ' handler has no Loading guard, so it writes the same value back and updates the ticker
        ' visibility on the main forms.
        cbxTickerEnable.Checked = Config.TickerEnable
        ' chkOverVideo is restored from Config only while the ticker is enabled. Otherwise it
        ' keeps its designer state and stays disabled.
        chkOverVideo.Enabled = cbxTickerEnable.Checked
        If chkOverVideo.Enabled = True Then
            chkOverVideo.Checked = Config.TickerOverVideo
        End If
        chkSingerListEnabled.Checked = Config.SingerListEnabled

        ' The slides are loaded only if the file already exists. On a new setup both grids start
        ' empty apart from the {SingerList} row added below.
        Dim Filename As String = Slidepath & "\" & "Ticker_Backgrounds" & ".xml"
        Dim Current_Font As Font
        If Basicfunctions.File_Exists(Filename, False) = True Then
            GetXML_Slides("Ticker_Backgrounds")
        End If
        ' Applies a 12-point bold font, scaled by FontCorrection, to the option checkboxes and
        ' label below.
        Current_Font = New Font("Microsoft Sans Serif", 12 * FontCorrection, FontStyle.Bold)
        Me.Label2.Font = Current_Font

        Me.cbxSingersDisplayed_0.Font = Current_Font
        Me.cbxSingersDisplayed_1.Font = Current_Font
        Me.cbxSingersDisplayed_2.Font = Current_Font
        Me.cbxSingersDisplayed_3.Font = Current_Font
        Me.cbxSingersDisplayed_4.Font = Current_Font
        Me.cbxSingersDisplayed_5.Font = Current_Font
        Me.chkCapitalize.Font = Current_Font
        Me.chkDisplayTracks.Font = Current_Font
        Me.chkWithTracksInRotation.Font = Current_Font
        chkCapitalize.Checked = Config.AutoCapitalizeSinger
        chkDisplayTracks.Checked = Config.ShowTrack
        chkWithTracksInRotation.Checked = Config.Rotation_ShowQueuedOnly
        ' Ticks the singer-count checkbox that matches Config.MaxSingers. This runs those
        ' checkboxes' handlers, which call FrmMain.UpdateSingers even during loading.
        SetSingerButtons()

        ' The {SingerList} placeholder is always added here, after the file's messages.
        ' GetXML_Slides skips saved copies of it, so the grid holds one such row after loading.
        dgvTickerMessages.Rows.Add(New Object() {"{SingerList}"})
        dgvTickerMessages.Rows(Int(dgvTickerMessages.Rows.Count - 1)).Cells(0).Tag = "{SingerList}"
        ' Must run after both grids are filled, because it searches their rows for the stored
        ' defaults.
        loadDefault()
        Loading = False
    End Sub

    ''' <summary>
    ''' Selects the first slide row whose four stored values all match the Config.Screen2 defaults,
    ''' then selects the row matching Config.TickerBtm in the message grid.
    ''' </summary>
    Private Sub loadDefault()

        For Each row As DataGridViewRow In dgvBackgrounds.Rows
            Dim TxtColor As String = CStr(row.Cells(2).Tag)
            Dim BackgroundFile As String = CStr(row.Cells(3).Value)
            Dim TickerBack As String = CStr(row.Cells(4).Tag)
            Dim LCColour As String = CStr(row.Cells(5).Tag)
            ' Name is not compared, so two rows with the same image and colours count as the same
            ' default, and the first of them is chosen.
            If TxtColor = Config.Screen2TickerTxtColor And BackgroundFile = Config.Screen2BackgroundImage And TickerBack = Config.Screen2TickerRibbonColor And LCColour = Config.Screen2TxtColor Then
                row.Selected = True
                row.Cells(0).Selected = True
                Try
                    If dgvBackgrounds.SelectedRows.Count >= 0 Then
                        Dim ImagePath As String = CStr(row.Cells(3).Value)
                        If Basicfunctions.File_Exists(ImagePath, False) = True Then
                            ShowPreviewImage(ImagePath)
                            ' SelectedSlide and the preview labels change only when the default's
                            ' image file exists. Otherwise SelectedSlide keeps its previous value,
                            ' which is 0 on a new instance.
                            SelectedSlide = row.Index
                            lblTicker.BackColor = StringToColor(TickerBack)
                            lblTicker.ForeColor = StringToColor(TxtColor)
                            lblList.ForeColor = StringToColor(LCColour)
                        End If
                    End If
                Catch ex As Exception

                End Try
                Exit For
            End If
        Next

        ' An empty TickerBtm means no default message. A non-empty one that is not in the grid is
        ' added as a new row, so the default is always shown in the list.
        If Config.TickerBtm <> "" Then
            Dim Added As Boolean = False
            For Each row As DataGridViewRow In dgvTickerMessages.Rows
                ' Value is an Object, so this comparison is late-bound against the Config string.
                If row.Cells(0).Value = Config.TickerBtm Then
                    row.Selected = True
                    Added = True
                    Exit For
                End If
            Next
            If Added = False Then
                dgvTickerMessages.Rows.Add(New Object() {Config.TickerBtm})
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes every slide row and every message row to Slidepath\FileName.xml and replaces any
    ''' existing file. The output holds a SlideData element followed by a separate Ticker element,
    ''' which is why GetXML_Slides reads it in fragment mode.
    ''' </summary>
    Private Sub SaveSlideShow(FileName As String)
        Dim FilePath As String = Slidepath & "\" & FileName & ".xml"
        Dim DataToWrite As New System.Text.StringBuilder()
        Dim I As Integer = 0
        ' Collapses doubled backslashes that concatenation could produce, for example when the
        ' application title ends in one.
        FilePath = FilePath.Replace("\\", "\")
        DataToWrite.Append("<?xml version=""1.0"" encoding=""utf-8"" ?>" & vbNewLine &
                           "<!-- Slideshow Data -->" & vbNewLine &
                           "<" & "SlideData" & ">")
        Dim fn As Short
        ' The loop variable is not used. Rows are read by the running index I, which follows the
        ' enumeration order.
        For Each SlideRow As DataGridViewRow In dgvBackgrounds.Rows
            DataToWrite.Append(vbNewLine & vbTab & "<" & "Media" & ">")
            ' Each value goes through XMLConfig.XML_Format before being placed between tags.
            ' Values are read with ToString, so every row needs a non-null name, path and the
            ' three colour Tags, which the add, edit and load paths all set.
            DataToWrite.Append(vbNewLine & vbTab & vbTab & "<Name>" & XMLConfig.XML_Format(dgvBackgrounds.Item(0, I).Value.ToString) & "</Name>")
            DataToWrite.Append(vbNewLine & vbTab & vbTab & "<BackgroundImage>" & XMLConfig.XML_Format(dgvBackgrounds.Item(3, I).Value.ToString) & "</BackgroundImage>")
            ' Colours come from the cell Tags and not from the cell styles, so the saved text is
            ' exactly the string the dialog returned.
            DataToWrite.Append(vbNewLine & vbTab & vbTab & "<SingersListTextColor>" & XMLConfig.XML_Format(dgvBackgrounds.Item(5, I).Tag.ToString) & "</SingersListTextColor>")
            DataToWrite.Append(vbNewLine & vbTab & vbTab & "<TickerTextColor>" & XMLConfig.XML_Format(dgvBackgrounds.Item(2, I).Tag.ToString) & "</TickerTextColor>")
            DataToWrite.Append(vbNewLine & vbTab & vbTab & "<TickerRibbonColor>" & XMLConfig.XML_Format(dgvBackgrounds.Item(4, I).Tag.ToString) & "</TickerRibbonColor>")
            DataToWrite.Append(vbNewLine & vbTab & "</" & "Media" & ">")
            I = I + 1
        Next
        DataToWrite.Append(vbNewLine & "</" & "SlideData" & ">")
        DataToWrite.Append(vbNewLine & vbTab)

        ' Every message row is saved, including {SingerList}. The reader drops that one so it is
        ' not added twice.
        DataToWrite.Append(vbNewLine & "<" & "Ticker" & ">")
        I = 0
        For Each msgrow As DataGridViewRow In dgvTickerMessages.Rows
            DataToWrite.Append(vbNewLine & vbTab & "<" & "Message" & ">")
            DataToWrite.Append(vbNewLine & vbTab & vbTab & "<MessageString>" & XMLConfig.XML_Format(dgvTickerMessages.Item(0, I).Value.ToString) & "</MessageString>")
            DataToWrite.Append(vbNewLine & vbTab & "</" & "Message" & ">")
            I = I + 1
        Next
        DataToWrite.Append(vbNewLine & "</" & "Ticker" & ">")
        Try
            fn = FreeFile()               ' Get unused file number.
            If FilePath <> "" Then
                ' The old file is deleted first because writing in Binary mode does not shorten an
                ' existing file, and a shorter document would otherwise leave old bytes after its
                ' end.
                If IO.File.Exists(FilePath) = True Then
                    Kill(FilePath)
                End If
                IO.Directory.CreateDirectory(Slidepath) ' Nothing else makes the folder for a new user.
                FileOpen(fn, FilePath, OpenMode.Binary) ' Create or open file.
                ' Encodes the whole document as UTF-8 to match the encoding named in its
                ' declaration.
                FilePut(fn, System.Text.Encoding.UTF8.GetBytes(DataToWrite.ToString))
                FileClose(fn)
            End If
        Catch
            ' Any failure in the write block shows an error and logs it. FileClose is called again
            ' so the file number is released if it was opened.
            FilePath = MsgBox("Invalid File (Save " & FileName & ".xml)", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Error")
            FrmMain.LogFile(">Error, Invalid File (Save " & FileName & ".xml)")
            FileClose(fn)
        End Try

    End Sub

    ''' <summary>
    ''' Reads Slidepath\FileName.xml, rebuilds the slide grid, and appends saved messages to the
    ''' message grid. Child values are collected in locals, and a row is added only when the closing
    ''' Media or Message tag is reached.
    ''' </summary>
    Private Sub GetXML_Slides(FileName As String)
        Dim FilePath As String = Slidepath & "\" & FileName & ".xml"
        FrmMain.LogFile(">Opening SlideShow  = " & FilePath)
        Try
            Dim lsFile As String
            Dim nodeName As String 'Stores the name of the node.
            Dim nodeText As String 'Stores the text of the node.
            Dim nodeType As String 'Stores the type of the node.
            Dim nodeDepth As String 'Stores the depth of the node.
            Dim Message As String = ""
            Dim Name As String = "New Slide"
            Dim Background As String = ""
            ' Defaults used for a Media entry that lacks a child: -1 for both text colours and
            ' Transparent for the ribbon.
            Dim LTCode As String = "-1"
            Dim TTCode As String = "-1"
            Dim TRCode As String = "Transparent"

            lsFile = IO.File.ReadAllText(FilePath)
            ' Parses the whole file text as an element fragment, which accepts the two top-level
            ' elements that SaveSlideShow writes.
            Dim reader As XmlTextReader = New XmlTextReader(lsFile, XmlNodeType.Element, Nothing)
            ' Without a resolver, no external resources named in the file are fetched.
            reader.XmlResolver = Nothing
            ' Only the slide grid is cleared. Messages are appended to whatever the message grid
            ' already holds.
            dgvBackgrounds.Rows.Clear()
            Do While (reader.Read())
                ' The type is captured before ReadString and the name after it. ReadString can
                ' move the reader, so the name and the current NodeType tested below belong to
                ' where the reader stopped, and nodeType belongs to where it was.
                nodeType = CStr(reader.NodeType)
                nodeText = reader.ReadString
                nodeName = reader.Name
                nodeDepth = CStr(reader.Depth)
                Select Case nodeName

                    Case "Mode"

                    Case "Name"
                        ' The captured type, converted to text, is compared with 3, the value of
                        ' XmlNodeType.Text. Only then is the read text taken as the field's value.
                        If nodeType = 3 Then
                            Name = nodeText
                        End If
                    Case "BackgroundImage"
                        If nodeType = 3 Then
                            Background = nodeText
                        End If
                    Case "SingersListTextColor"
                        If nodeType = 3 Then
                            LTCode = nodeText
                        End If
                    Case "TickerTextColor"
                        If nodeType = 3 Then
                            TTCode = nodeText
                        End If
                    Case "TickerRibbonColor"
                        If nodeType = 3 Then
                            TRCode = nodeText
                        End If
                    ' The closing Media tag commits the collected values as one row, using the
                    ' same column and Tag layout as mnuAddImage_Click.
                    Case "Media"
                        If reader.NodeType = XmlNodeType.EndElement Then
                            dgvBackgrounds.Rows.Add(New Object() {Name, Nothing, "ABCD", Background, "", "ABCD"})
                            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(2).Style.ForeColor = StringToColor(TTCode)
                            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(2).Tag = TTCode
                            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(2).Style.BackColor = StringToColor(TRCode)
                            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(4).Tag = TRCode
                            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(5).Tag = LTCode
                            dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(5).Style.ForeColor = StringToColor(LTCode)
                            Dim ImagePath As String = Background
                            If Basicfunctions.File_Exists(ImagePath, False) = True Then
                                Dim TempImage As System.Drawing.Image
                                Using SourceImage As System.Drawing.Image = System.Drawing.Image.FromFile(ImagePath)
                                    TempImage = ResizeImage(SourceImage, 25, 25)
                                End Using
                                dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(1).Value = TempImage
                            Else
                                dgvBackgrounds.Rows(dgvBackgrounds.RowCount - 1).Cells(1).Value = Nothing
                            End If
                            ' The values are reset so that a later Media entry missing a child
                            ' gets the defaults and not the previous slide's values.
                            Name = "New Slide"
                            Background = ""
                            LTCode = "-1"
                            TTCode = "-1"
                            TRCode = "Transparent"
                        ElseIf reader.NodeType = XmlNodeType.Element Then

                        End If
                    Case "MessageString"
                        If nodeType = 3 Then
                            Message = nodeText
                        End If
                    ' The closing Message tag commits the collected text. It is then reset to
                    ' empty, so a later Message with no text adds an empty row.
                    Case "Message"
                        If reader.NodeType = XmlNodeType.EndElement Then
                            If Message <> "{SingerList}" Then
                                dgvTickerMessages.Rows.Add(New Object() {Message})
                            End If
                            Message = ""
                        ElseIf reader.NodeType = XmlNodeType.Element Then

                        End If
                    Case "xml"

                End Select
            Loop
        Catch ex As Exception
            ' A parse or file error shows the message and logs it. Rows added before the error
            ' stay in the grids.
            FilePath = MsgBox("Invalid File (Load Slideshow), " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Error")
            FrmMain.LogFile(">Error, Invalid File (Load Slideshow), " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Maps Config.MaxSingers 1 to 6 onto checkboxes 0 to 5, so 3 ticks cbxSingersDisplayed_2. Any
    ''' value outside 0 to 6 leaves the boxes unchanged.
    ''' </summary>
    Private Sub SetSingerButtons()
        Select Case Config.MaxSingers
            Case 1
                Me.cbxSingersDisplayed_0.Checked = True
                Me.cbxSingersDisplayed_1.Checked = False
                Me.cbxSingersDisplayed_2.Checked = False
                Me.cbxSingersDisplayed_3.Checked = False
                Me.cbxSingersDisplayed_4.Checked = False
                Me.cbxSingersDisplayed_5.Checked = False
            Case 2
                Me.cbxSingersDisplayed_0.Checked = False
                Me.cbxSingersDisplayed_1.Checked = True
                Me.cbxSingersDisplayed_2.Checked = False
                Me.cbxSingersDisplayed_3.Checked = False
                Me.cbxSingersDisplayed_4.Checked = False
                Me.cbxSingersDisplayed_5.Checked = False
            Case 3
                Me.cbxSingersDisplayed_0.Checked = False
                Me.cbxSingersDisplayed_1.Checked = False
                Me.cbxSingersDisplayed_2.Checked = True
                Me.cbxSingersDisplayed_3.Checked = False
                Me.cbxSingersDisplayed_4.Checked = False
                Me.cbxSingersDisplayed_5.Checked = False
            Case 4
                Me.cbxSingersDisplayed_0.Checked = False
                Me.cbxSingersDisplayed_1.Checked = False
                Me.cbxSingersDisplayed_2.Checked = False
                Me.cbxSingersDisplayed_3.Checked = True
                Me.cbxSingersDisplayed_4.Checked = False
                Me.cbxSingersDisplayed_5.Checked = False
            Case 5
                Me.cbxSingersDisplayed_0.Checked = False
                Me.cbxSingersDisplayed_1.Checked = False
                Me.cbxSingersDisplayed_2.Checked = False
                Me.cbxSingersDisplayed_3.Checked = False
                Me.cbxSingersDisplayed_4.Checked = True
                Me.cbxSingersDisplayed_5.Checked = False
            Case 6
                Me.cbxSingersDisplayed_0.Checked = False
                Me.cbxSingersDisplayed_1.Checked = False
                Me.cbxSingersDisplayed_2.Checked = False
                Me.cbxSingersDisplayed_3.Checked = False
                Me.cbxSingersDisplayed_4.Checked = False
                Me.cbxSingersDisplayed_5.Checked = True
            ' Zero is treated as the maximum: box 5 is ticked and Config is set to 6.
            Case 0
                Me.cbxSingersDisplayed_0.Checked = False
                Me.cbxSingersDisplayed_1.Checked = False
                Me.cbxSingersDisplayed_2.Checked = False
                Me.cbxSingersDisplayed_3.Checked = False
                Me.cbxSingersDisplayed_4.Checked = False
                Me.cbxSingersDisplayed_5.Checked = True
                Config.MaxSingers = 6
        End Select

    End Sub

    ''' <summary>
    ''' The six singer-count checkboxes act as one radio group. Ticking one stores its count, which
    ''' is the box index plus one, and unticks the others. Each untick runs that box's own handler,
    ''' which only switches its image.
    ''' </summary>
    Private Sub cbxSingersDisplayed_0_CheckedChanged(sender As Object, e As EventArgs) Handles cbxSingersDisplayed_0.CheckedChanged
        If cbxSingersDisplayed_0.Checked = True Then
            Config.MaxSingers = 1
            cbxSingersDisplayed_1.Checked = False
            cbxSingersDisplayed_2.Checked = False
            cbxSingersDisplayed_3.Checked = False
            cbxSingersDisplayed_4.Checked = False
            cbxSingersDisplayed_5.Checked = False
        End If
        ' Image 0 marks the ticked state and image 1 the unticked state. Only the ticked box asks
        ' FrmMain to refresh the singer list, so changing the count causes one refresh and not
        ' six.
        If cbxSingersDisplayed_0.Checked Then
            cbxSingersDisplayed_0.ImageIndex = 0
            FrmMain.UpdateSingers()
        Else
            cbxSingersDisplayed_0.ImageIndex = 1
        End If
    End Sub
    Private Sub cbxSingersDisplayed_1_CheckedChanged(sender As Object, e As EventArgs) Handles cbxSingersDisplayed_1.CheckedChanged
        If cbxSingersDisplayed_1.Checked = True Then
            Config.MaxSingers = 2
            cbxSingersDisplayed_0.Checked = False
            cbxSingersDisplayed_2.Checked = False
            cbxSingersDisplayed_3.Checked = False
            cbxSingersDisplayed_4.Checked = False
            cbxSingersDisplayed_5.Checked = False
        End If
        If cbxSingersDisplayed_1.Checked Then
            cbxSingersDisplayed_1.ImageIndex = 0
            FrmMain.UpdateSingers()
        Else
            cbxSingersDisplayed_1.ImageIndex = 1
        End If
    End Sub

    Private Sub cbxSingersDisplayed_2_CheckedChanged(sender As Object, e As EventArgs) Handles cbxSingersDisplayed_2.CheckedChanged
        If cbxSingersDisplayed_2.Checked = True Then
            Config.MaxSingers = 3
            cbxSingersDisplayed_1.Checked = False
            cbxSingersDisplayed_0.Checked = False
            cbxSingersDisplayed_3.Checked = False
            cbxSingersDisplayed_4.Checked = False
            cbxSingersDisplayed_5.Checked = False
        End If
        If cbxSingersDisplayed_2.Checked Then
            cbxSingersDisplayed_2.ImageIndex = 0
            FrmMain.UpdateSingers()
        Else
            cbxSingersDisplayed_2.ImageIndex = 1
        End If
    End Sub

    Private Sub cbxSingersDisplayed_3_CheckedChanged(sender As Object, e As EventArgs) Handles cbxSingersDisplayed_3.CheckedChanged
        If cbxSingersDisplayed_3.Checked = True Then
            Config.MaxSingers = 4
            cbxSingersDisplayed_1.Checked = False
            cbxSingersDisplayed_2.Checked = False
            cbxSingersDisplayed_0.Checked = False
            cbxSingersDisplayed_4.Checked = False
            cbxSingersDisplayed_5.Checked = False
        End If
        If cbxSingersDisplayed_3.Checked Then
            cbxSingersDisplayed_3.ImageIndex = 0
            FrmMain.UpdateSingers()
        Else
            cbxSingersDisplayed_3.ImageIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Boxes 4 and 5 respond to CheckStateChanged, while boxes 0 to 3 respond to CheckedChanged.
    ''' For a two-state checkbox both fire on each tick change.
    ''' </summary>
    Private Sub cbxSingersDisplayed_4_CheckedChanged(sender As Object, e As EventArgs) Handles cbxSingersDisplayed_4.CheckStateChanged
        If cbxSingersDisplayed_4.Checked = True Then
            Config.MaxSingers = 5
            cbxSingersDisplayed_1.Checked = False
            cbxSingersDisplayed_2.Checked = False
            cbxSingersDisplayed_3.Checked = False
            cbxSingersDisplayed_0.Checked = False
            cbxSingersDisplayed_5.Checked = False
        End If
        If cbxSingersDisplayed_4.Checked Then
            cbxSingersDisplayed_4.ImageIndex = 0
            FrmMain.UpdateSingers()
        Else
            cbxSingersDisplayed_4.ImageIndex = 1
        End If
    End Sub
    Private Sub cbxSingersDisplayed_5_CheckedChanged(sender As Object, e As EventArgs) Handles cbxSingersDisplayed_5.CheckStateChanged
        If cbxSingersDisplayed_5.Checked = True Then
            Config.MaxSingers = 6
            cbxSingersDisplayed_1.Checked = False
            cbxSingersDisplayed_2.Checked = False
            cbxSingersDisplayed_3.Checked = False
            cbxSingersDisplayed_4.Checked = False
            cbxSingersDisplayed_0.Checked = False
        End If
        If cbxSingersDisplayed_5.Checked Then
            cbxSingersDisplayed_5.ImageIndex = 0
            FrmMain.UpdateSingers()
        Else
            cbxSingersDisplayed_5.ImageIndex = 1
        End If
    End Sub

    Private Sub dgvBackgrounds_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBackgrounds.CellContentClick

    End Sub

    ''' <summary>
    ''' While Loading, only the image is switched. Otherwise the Config value is stored and the main
    ''' form's rotation and singer lists are rebuilt.
    ''' </summary>
    Private Sub chkCapitalize_CheckedChanged(sender As Object, e As EventArgs) Handles chkCapitalize.CheckedChanged
        If Loading = False Then
            Config.AutoCapitalizeSinger = chkCapitalize.Checked
            FrmMain.UpdateRotationList()
            FrmMain.UpdateSingers()
        End If
        If chkCapitalize.Checked = True Then
            chkCapitalize.ImageIndex = 0
        Else
            chkCapitalize.ImageIndex = 1
        End If
    End Sub

    Private Sub chkDisplayTracks_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisplayTracks.CheckedChanged
        If Loading = False Then
            Config.ShowTrack = chkDisplayTracks.Checked
            FrmMain.UpdateSingers()
        End If
        If chkDisplayTracks.Checked = True Then
            chkDisplayTracks.ImageIndex = 0
        Else
            chkDisplayTracks.ImageIndex = 1
        End If
    End Sub

    Private Sub chkWithTracksInRotation_CheckedChanged(sender As Object, e As EventArgs) Handles chkWithTracksInRotation.CheckedChanged
        If Loading = False Then
            Config.Rotation_ShowQueuedOnly = chkWithTracksInRotation.Checked
            FrmMain.UpdateSingers()
        End If
        If chkWithTracksInRotation.Checked = True Then
            chkWithTracksInRotation.ImageIndex = 0
        Else
            chkWithTracksInRotation.ImageIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Copies the current row, with colours taken from the Tags, into the slide dialog, and writes
    ''' everything back only when the dialog returns OK.
    ''' </summary>
    Private Sub mnuEditItem_Click(sender As Object, e As EventArgs) Handles mnuEditItem.Click
        frmBackground.ImageName = CStr(dgvBackgrounds.CurrentRow.Cells(0).Value)
        frmBackground.ImageFile = CStr(dgvBackgrounds.CurrentRow.Cells(3).Value)
        frmBackground.Ticker_Ribbon_Color = CStr(dgvBackgrounds.CurrentRow.Cells(4).Tag)
        frmBackground.Ticker_Message_Color = CStr(dgvBackgrounds.CurrentRow.Cells(2).Tag)
        frmBackground.Singer_MessageList_Color = CStr(dgvBackgrounds.CurrentRow.Cells(5).Tag)
        frmBackground.StartPosition = FormStartPosition.CenterParent
        If frmBackground.ShowDialog = DialogResult.OK Then
            dgvBackgrounds.CurrentRow.Cells(0).Value = frmBackground.ImageName
            dgvBackgrounds.CurrentRow.Cells(2).Style.ForeColor = StringToColor(frmBackground.Ticker_Message_Color)
            dgvBackgrounds.CurrentRow.Cells(2).Tag = frmBackground.Ticker_Message_Color
            dgvBackgrounds.CurrentRow.Cells(2).Style.BackColor = StringToColor(frmBackground.Ticker_Ribbon_Color)
            dgvBackgrounds.CurrentRow.Cells(3).Value = frmBackground.ImageFile
            dgvBackgrounds.CurrentRow.Cells(4).Tag = frmBackground.Ticker_Ribbon_Color
            dgvBackgrounds.CurrentRow.Cells(5).Tag = frmBackground.Singer_MessageList_Color
            dgvBackgrounds.CurrentRow.Cells(5).Style.ForeColor = StringToColor(frmBackground.Singer_MessageList_Color)
            Dim ImagePath As String = frmBackground.ImageFile
            If Basicfunctions.File_Exists(ImagePath, False) = True Then
                Dim TempImage As System.Drawing.Image
                Using SourceImage As System.Drawing.Image = System.Drawing.Image.FromFile(ImagePath)
                    TempImage = ResizeImage(SourceImage, 25, 25)
                End Using
                ' The thumbnail is rebuilt from the new path each time. A missing file clears it,
                ' but the path is kept.
                dgvBackgrounds.CurrentRow.Cells(1).Value = TempImage
            Else
                dgvBackgrounds.CurrentRow.Cells(1).Value = Nothing
            End If
            DoSave = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the current row as the second screen's default. loadDefault later finds it again by
    ''' matching these four values.
    ''' </summary>
    Private Sub mnuSetAsDefault_Click(sender As Object, e As EventArgs) Handles mnuSetAsDefault.Click
        Config.Screen2TickerRibbonColor = CStr(dgvBackgrounds.CurrentRow.Cells(4).Tag)
        Config.Screen2TickerTxtColor = CStr(dgvBackgrounds.CurrentRow.Cells(2).Tag)
        Config.Screen2TxtColor = CStr(dgvBackgrounds.CurrentRow.Cells(5).Tag)
        Config.Screen2BackgroundImage = CStr(dgvBackgrounds.CurrentRow.Cells(3).Value)
    End Sub

    ''' <summary>
    ''' Does the deferred save. DoSave is cleared before saving, so an edit made during the save is
    ''' kept for the next tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If DoSave = True Then
            DoSave = False
            SaveSlideShow("Ticker_Backgrounds")
        End If
    End Sub

    Private Sub btnMessageMenu_Click(sender As Object, e As EventArgs) Handles btnMessageMenu.Click
        ' Places the message menu the same way as the slide menu: at the grid's left edge, centred
        ' vertically on it.
        Dim Location As New Point(CInt(dgvTickerMessages.Left + dgvTickerMessages.Width / 2 - dgvTickerMessages.Width / 2), CInt(dgvTickerMessages.Top + dgvTickerMessages.Height / 2 - cmlMessageMenu.Height / 2))
        cmlMessageMenu.Show(Me, Location)
    End Sub

    Private Sub tsmiAddMessage_Click(sender As Object, e As EventArgs) Handles tsmiAddMessage.Click
        frmMessage.Message = "Enter your message here"
        frmMessage.StartPosition = FormStartPosition.CenterParent
        If frmMessage.ShowDialog = DialogResult.OK Then
            ' An empty message is not added even when the dialog returns OK.
            If frmMessage.Message <> "" Then
                'Add Message to list/grid.
                dgvTickerMessages.Rows.Add(New Object() {frmMessage.Message})
                DoSave = True
            End If
        End If
    End Sub

    Private Sub tsmiClearMessage_Click(sender As Object, e As EventArgs) Handles tsmiClearMessage.Click
        Dim Dialog As String = MsgBox("Are You Sure?", vbYesNo, "Clear Messages list Contents")
        If Dialog = vbYes Then
            dgvTickerMessages.Rows.Clear()
            ' Clearing keeps the {SingerList} placeholder, so the list is never left without it.
            dgvTickerMessages.Rows.Add(New Object() {"{SingerList}"})
            dgvTickerMessages.Rows(Int(dgvTickerMessages.Rows.Count - 1)).Cells(0).Tag = "{SingerList}"
            DoSave = True
        End If
    End Sub

    Private Sub tsmiDelMessage_Click(sender As Object, e As EventArgs) Handles tsmiDelMessage.Click
        Dim Dialog As String = MsgBox("Are You Sure?", vbYesNo, "Remove Message From list")
        If Dialog = vbYes Then
            ' When the message being deleted is the stored default, the default is cleared.
            ' Otherwise loadDefault would add it back as a row the next time the form loads.
            If Config.TickerBtm = dgvTickerMessages.CurrentRow.Cells(0).Value Then
                Config.TickerBtm = ""
            End If
            dgvTickerMessages.Rows.Remove(dgvTickerMessages.CurrentRow)
            DoSave = True
        End If
    End Sub

    ''' <summary>
    ''' Replaces only the text. When the edited row was the default, Config.TickerBtm keeps the old
    ''' text, and loadDefault will then add it as its own row.
    ''' </summary>
    Private Sub tsmiEditMessage_Click(sender As Object, e As EventArgs) Handles tsmiEditMessage.Click
        frmMessage.Message = CStr(dgvTickerMessages.CurrentRow.Cells(0).Value)
        frmMessage.StartPosition = FormStartPosition.CenterParent
        If frmMessage.ShowDialog = DialogResult.OK Then
            dgvTickerMessages.CurrentRow.Cells(0).Value = frmMessage.Message
            DoSave = True
        End If
    End Sub

    ''' <summary>
    ''' Same enabling rules as the slide menu: Clear needs rows, while Edit, Delete and Default also
    ''' need a selected row.
    ''' </summary>
    Private Sub cmlMessageMenu_Opening(sender As Object, e As CancelEventArgs) Handles cmlMessageMenu.Opening
        If dgvTickerMessages.Rows.Count > 0 Then
            tsmiClearMessage.Enabled = True
            If dgvTickerMessages.SelectedRows.Count > 0 Then
                tsmiEditMessage.Enabled = True
                tsmiDelMessage.Enabled = True
                tsmiDefaultMessage.Enabled = True
            Else
                tsmiEditMessage.Enabled = False
                tsmiDelMessage.Enabled = False
                tsmiDefaultMessage.Enabled = False
            End If
        Else
            tsmiEditMessage.Enabled = False
            tsmiClearMessage.Enabled = False
            tsmiDelMessage.Enabled = False
            tsmiDefaultMessage.Enabled = False
        End If
    End Sub

    Private Sub tsmiDefaultMessage_Click(sender As Object, e As EventArgs) Handles tsmiDefaultMessage.Click
        Config.TickerBtm = CStr(dgvTickerMessages.CurrentRow.Cells(0).Value)
    End Sub

    Private Sub dgvTickerMessages_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTickerMessages.CellContentClick

    End Sub

    ''' <summary>
    ''' Applies the double-clicked slide to Form3: image, ticker colours, mask colour and
    ''' singer-list colour. It also makes that row the one the preview goes back to. The colours are
    ''' applied even when the image file is missing.
    ''' </summary>
    Private Sub dgvBackgrounds_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBackgrounds.CellDoubleClick
        If e.RowIndex >= 0 Then
            Dim ImagePath As String = CStr(dgvBackgrounds.Rows(e.RowIndex).Cells(3).Value)
            If Basicfunctions.File_Exists(ImagePath, False) = True Then
                ' Both old references are kept before replacing them. The new image is assigned to
                ' both controls, so the old ones may be a single object.
                Dim OldBackground As System.Drawing.Image = Form3.BackgroundImage
                Dim OldPicture As System.Drawing.Image = Form3.pbxBackground.Image
                Dim NewImage As System.Drawing.Image = System.Drawing.Image.FromFile(ImagePath)
                Form3.BackgroundImage = NewImage
                Form3.pbxBackground.Image = NewImage
                ' Disposes each old image once. If both controls held the same image A, OldPicture
                ' is skipped and A is disposed through OldBackground.
                If OldPicture IsNot Nothing AndAlso OldPicture IsNot OldBackground Then OldPicture.Dispose()
                If OldBackground IsNot Nothing Then OldBackground.Dispose()
            End If
            SelectedSlide = e.RowIndex
            Form3.txtBtmTicker.ForeColor = StringToColor(CStr(dgvBackgrounds.Rows(e.RowIndex).Cells(2).Tag))
            Form3.txtBtmTicker.BackColor = StringToColor(CStr(dgvBackgrounds.Rows(e.RowIndex).Cells(4).Tag))
            Form3.LBLMask.BackColor = StringToColor(CStr(dgvBackgrounds.Rows(e.RowIndex).Cells(4).Tag))
            Form3.SetTextColor(CStr(dgvBackgrounds.Rows(e.RowIndex).Cells(5).Tag))
        End If
    End Sub

    ''' <summary>
    ''' Previews the hovered slide in the local picture box and sample labels. Rows with a missing
    ''' image file leave the preview as it is, and any error is ignored.
    ''' </summary>
    Private Sub dgvBackgrounds_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBackgrounds.CellMouseEnter
        Try
            If e.RowIndex >= 0 Then
                Dim ImagePath As String = CStr(dgvBackgrounds.Rows(e.RowIndex).Cells(3).Value)
                If Basicfunctions.File_Exists(ImagePath, False) = True Then
                    ShowPreviewImage(ImagePath)
                    lblTicker.ForeColor = StringToColor(CStr(dgvBackgrounds.Rows(e.RowIndex).Cells(2).Tag))
                    lblTicker.BackColor = StringToColor(CStr(dgvBackgrounds.Rows(e.RowIndex).Cells(4).Tag))
                    lblList.ForeColor = StringToColor(CStr(dgvBackgrounds.Rows(e.RowIndex).Cells(5).Tag))
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Row index the preview goes back to when the mouse leaves the grid. It is set by loadDefault
    ''' and by double-clicking, and is 0 until then.
    ''' </summary>
    Dim SelectedSlide As Integer
    ''' <summary>
    ''' Path of the image currently in pbxImageViewer, used to avoid loading the same file again.
    ''' </summary>
    Dim PreviewPath As String

    ''' <summary>
    ''' Loads an image into the preview only when the path has changed or nothing is shown yet.
    ''' Moving across several cells of one row therefore reads the file once.
    ''' </summary>
    Private Sub ShowPreviewImage(ImagePath As String)
        If ImagePath = PreviewPath AndAlso pbxImageViewer.BackgroundImage IsNot Nothing Then Exit Sub
        Dim OldImage As System.Drawing.Image = pbxImageViewer.BackgroundImage
        pbxImageViewer.BackgroundImage = System.Drawing.Image.FromFile(ImagePath)
        PreviewPath = ImagePath
        ' The old image is disposed only after the new one is assigned, so the picture box never
        ' shows a disposed image. Disposing also releases the file that FromFile held open.
        If OldImage IsNot Nothing Then OldImage.Dispose()
    End Sub
    ''' <summary>
    ''' Restores the preview to SelectedSlide. When the grid is empty or the index is past the last
    ''' row, the lookup throws and the empty Catch ignores it.
    ''' </summary>
    Private Sub dgvBackgrounds_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBackgrounds.CellMouseLeave
        Try
            If SelectedSlide >= 0 Then
                Dim ImagePath As String = CStr(dgvBackgrounds.Rows(SelectedSlide).Cells(3).Value)
                If Basicfunctions.File_Exists(ImagePath, False) = True Then
                    ShowPreviewImage(ImagePath)
                    lblTicker.ForeColor = StringToColor(CStr(dgvBackgrounds.Rows(SelectedSlide).Cells(2).Tag))
                    lblTicker.BackColor = StringToColor(CStr(dgvBackgrounds.Rows(SelectedSlide).Cells(4).Tag))
                    lblList.ForeColor = StringToColor(CStr(dgvBackgrounds.Rows(SelectedSlide).Cells(5).Tag))
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stores the ticker flag right away. When it turns on, chkOverVideo is re-enabled with the
    ''' saved choice. When it turns off, chkOverVideo is unticked and disabled without changing the
    ''' saved choice.
    ''' </summary>
    Private Sub cbxTickerEnable_CheckedChanged(sender As Object, e As EventArgs) Handles cbxTickerEnable.CheckedChanged
        Config.TickerEnable = cbxTickerEnable.Checked
        If cbxTickerEnable.Checked Then
            cbxTickerEnable.ImageIndex = 0
            Me.chkOverVideo.Enabled = cbxTickerEnable.Checked
            Me.chkOverVideo.Checked = Config.TickerOverVideo
            If Config.TickerOverVideo Then
                Me.chkOverVideo.ImageIndex = 0
            Else
                Me.chkOverVideo.ImageIndex = 1
            End If
        Else
            cbxTickerEnable.ImageIndex = 1
            ' Unticking runs chkOverVideo_CheckedChanged. Config.TickerEnable is already False at
            ' this point, so that handler leaves Config.TickerOverVideo as it is.
            Me.chkOverVideo.Checked = False
            Me.chkOverVideo.Enabled = False
            Me.chkOverVideo.ImageIndex = 1
        End If
        ' Pushes the new flag to FrmMain and Form3 so the ticker starts or stops at once.
        UpdateTickerCofScreen()
    End Sub
    ''' <summary>
    ''' Makes the ticker timer and the ticker controls on FrmMain and Form3 follow
    ''' Config.TickerEnable.
    ''' </summary>
    Private Sub UpdateTickerCofScreen()
        FrmMain.TickerTimer.Enabled = Config.TickerEnable
        FrmMain.txtBtmTicker.Visible = Config.TickerEnable
        Form3.txtBtmTicker.Visible = Config.TickerEnable
        Form3.LBLMask.Visible = Config.TickerEnable
    End Sub
    ''' <summary>
    ''' Stores the flag right away and refreshes the main form's singer display. It has no Loading
    ''' guard, so it also runs when Load sets Checked.
    ''' </summary>
    Private Sub chkSingerListEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles chkSingerListEnabled.CheckedChanged
        Config.SingerListEnabled = chkSingerListEnabled.Checked
        If chkSingerListEnabled.Checked Then
            chkSingerListEnabled.ImageIndex = 0
        Else
            chkSingerListEnabled.ImageIndex = 1
        End If
        FrmMain.UpdateSingers()
    End Sub

    ''' <summary>
    ''' Sends the double-clicked message to the tickers on both screens, and stores the converted
    ''' text in LastTickerMessage.
    ''' </summary>
    Private Sub dgvTickerMessages_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTickerMessages.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' Doubles each ampersand so a control that treats & as a mnemonic prefix shows it as a
            ' literal character, and replaces each line break with four spaces so the message runs
            ' on one line.
            LastTickerMessage = CStr(dgvTickerMessages.CurrentRow.Cells(0).Value.Replace("&", "&&").Replace(vbNewLine, "    "))
            ' A message containing the {SingerList} placeholder is not shown as typed.
            ' FrmMain.RefreshTicker builds the ticker text instead.
            If LastTickerMessage.Contains("{SingerList}") Then
                FrmMain.RefreshTicker()
            Else
                FrmMain.txtBtmTicker.Text = dgvTickerMessages.CurrentRow.Cells(0).Value.Replace("&", "&&").Replace(vbNewLine, "    ")
                Form3.txtBtmTicker.Text = dgvTickerMessages.CurrentRow.Cells(0).Value.Replace("&", "&&").Replace(vbNewLine, "    ")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The ticked image is shown only while the ticker is enabled. The choice is stored only then,
    ''' so the untick done while disabling the ticker does not overwrite it.
    ''' </summary>
    Private Sub chkOverVideo_CheckedChanged(sender As Object, e As EventArgs) Handles chkOverVideo.CheckedChanged
        If chkOverVideo.Checked Then
            If cbxTickerEnable.Checked Then
                chkOverVideo.ImageIndex = 0
            Else
                chkOverVideo.ImageIndex = 1
            End If
        Else
            chkOverVideo.ImageIndex = 1
        End If
        If Config.TickerEnable Then
            Config.TickerOverVideo = chkOverVideo.Checked
        End If
    End Sub

End Class
