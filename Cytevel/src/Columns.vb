Imports System.Xml
Imports System.Text
Imports System.Windows.Forms

''' <summary>
''' SaveColumnData and GetColumnData share one contract: the path under the user folder, the section
''' and tag names, and the column number used for each list. Both pass through ModData.ListColumns.
''' SaveColumnData fills it from the controls and writes it out. GetColumnData fills it from the
''' file and then pushes it onto the controls. A column number or tag changed on one side needs the
''' same change on the other, or values land on the wrong column or are dropped.
''' </summary>
Module Columns
    ''' <summary>
    ''' Escapes the five XML special characters so a value can sit between tags. The ampersand must
    ''' be replaced first; done later, it would turn the "&amp;" of "&amp;lt;" into "&amp;amp;lt;".
    ''' </summary>
    Private Function XML_Format(ByVal FormatString As String)
        FormatString = FormatString.Replace("&", "&amp;")
        ' The other four replacements can run in any order. None of them produces a character that
        ' a later one would replace again: each adds only an ampersand and a semicolon, and the
        ' ampersand step has already run. For example, "a<b" becomes "a&lt;b" and stays that way.
        FormatString = FormatString.Replace("'", "&apos;")
        FormatString = FormatString.Replace("<", "&lt;")
        FormatString = FormatString.Replace(">", "&gt;")
        FormatString = FormatString.Replace("""", "&quot;")
        ' Numeric text and the words True or False contain none of the five characters, so such
        ' values come back exactly as they went in.
        Return FormatString
    End Function

    'SaveButtonData
    Public Sub SaveColumnData()
        ' The file path includes the application's Title, and GetColumnData builds the same path.
        ' If the Title changes, earlier saved layouts are no longer found.
        Dim AppName As String = My.Application.Info.Title
        ' FileNumber holds the VB file number from FreeFile. It is declared outside the Try so the
        ' Catch can close the same number.
        Dim FileNumber As Short
        Dim FieName As String
        ' Example: with a user path of D:\Data and a Title of App, the file is
        ' D:\Data\App\Columns.xml. Nothing here creates the App folder.
        FieName = GetUserPath.UserPath & "\" & AppName & "\" & "Columns.xml"

        ' Only these CaseList columns are saved: 1 Artist, 2 Title, 3 Genre, 4 Path, 6 File and 8
        ' DiskID. Columns 0, 5 and 7 are placed at fixed positions on load. These column numbers
        ' must match the ones GetColumnData applies.
        ModData.ListColumns.CaseListArtistWidth = FrmMain.CaseList.Columns(1).Width
        ' Columns are addressed by their number in the Columns collection, which stays the same
        ' when the user drags a column. The place on screen is kept separately through
        ' DisplayIndex below, so width and position of one column always travel under the same
        ' number.
        ModData.ListColumns.CaseListTitleWidth = FrmMain.CaseList.Columns(2).Width
        ModData.ListColumns.CaseListGenreWidth = FrmMain.CaseList.Columns(3).Width
        ModData.ListColumns.CaseListPathWidth = FrmMain.CaseList.Columns(4).Width
        ModData.ListColumns.CaseListFileWidth = FrmMain.CaseList.Columns(6).Width
        ModData.ListColumns.CaseListDiskIDWidth = FrmMain.CaseList.Columns(8).Width

        ' Visibility is taken from the menu check marks, not from the columns themselves. The menu
        ' and the column have to stay in step, or the menu's state is what gets saved.
        If FrmMain.GenreToolStripMenuItem.CheckState = CheckState.Checked Then
            ModData.ListColumns.CaseListGenreShow = True
        Else
            ModData.ListColumns.CaseListGenreShow = False
        End If
        ' ShowFileToolStripMenuItem drives the Path column (4). MnuShowFileName drives the file
        ' name column (6).
        If FrmMain.ShowFileToolStripMenuItem.CheckState = CheckState.Checked Then
            ModData.ListColumns.CaseListPathShow = True
        Else
            ModData.ListColumns.CaseListPathShow = False
        End If
        If FrmMain.MnuShowFileName.CheckState = CheckState.Checked Then
            ModData.ListColumns.CaseListFileShow = True
        Else
            ModData.ListColumns.CaseListFileShow = False
        End If
        ' DiskIDToolStripMenuItem controls CaseList column 8. The search list reads mnuDiskID for
        ' its own column 7, so the two lists keep their Disk ID visibility apart.
        If FrmMain.DiskIDToolStripMenuItem.CheckState = CheckState.Checked Then
            ModData.ListColumns.CaseListDiskIDShow = True
        Else
            ModData.ListColumns.CaseListDiskIDShow = False
        End If

        ' DisplayIndex is the column's current place in the grid's display order, counted from 0.
        ' GetColumnData writes these numbers back one column at a time in column-number order, so
        ' the order on screen is rebuilt from them and not from the order of tags in the file.
        ModData.ListColumns.CaseListArtistIndex = FrmMain.CaseList.Columns(1).DisplayIndex
        ModData.ListColumns.CaseListTitleIndex = FrmMain.CaseList.Columns(2).DisplayIndex
        ModData.ListColumns.CaseListGenreIndex = FrmMain.CaseList.Columns(3).DisplayIndex
        ModData.ListColumns.CaseListPathIndex = FrmMain.CaseList.Columns(4).DisplayIndex
        ModData.ListColumns.CaseListFileIndex = FrmMain.CaseList.Columns(6).DisplayIndex
        ModData.ListColumns.CaseListDiskIDIndex = FrmMain.CaseList.Columns(8).DisplayIndex

        ' SearchList saves columns 0, 1, 2, 4, 5 and 7. Columns 3 and 6 are placed at fixed
        ' positions on load.
        ModData.ListColumns.SearchListArtistWidth = FrmMain.SearchList.Columns(0).Width
        ModData.ListColumns.SearchListArtistIndex = FrmMain.SearchList.Columns(0).DisplayIndex
        ModData.ListColumns.SearchListTitleWidth = FrmMain.SearchList.Columns(1).Width
        ModData.ListColumns.SearchListTitleIndex = FrmMain.SearchList.Columns(1).DisplayIndex
        ModData.ListColumns.SearchListGenreWidth = FrmMain.SearchList.Columns(2).Width
        ModData.ListColumns.SearchListGenreIndex = FrmMain.SearchList.Columns(2).DisplayIndex
        ' Column 4 of SearchList holds InCase here, while column 4 of CaseList is Path. The same
        ' number means different data in each list, so each list needs its own mapping.
        ModData.ListColumns.SearchListInCaseWidth = FrmMain.SearchList.Columns(4).Width
        ModData.ListColumns.SearchListInCaseIndex = FrmMain.SearchList.Columns(4).DisplayIndex
        ModData.ListColumns.SearchListFileWidth = FrmMain.SearchList.Columns(5).Width
        ModData.ListColumns.SearchListFileIndex = FrmMain.SearchList.Columns(5).DisplayIndex
        ModData.ListColumns.SearchListDiskIDWidth = FrmMain.SearchList.Columns(7).Width
        ModData.ListColumns.SearchListDiskIDIndex = FrmMain.SearchList.Columns(7).DisplayIndex

        ' The search list's genre menu is GenreToolStripMenuItem1, not GenreToolStripMenuItem,
        ' which belongs to CaseList.
        If FrmMain.GenreToolStripMenuItem1.CheckState = CheckState.Checked Then
            ' SearchListGenreShow is read from GenreToolStripMenuItem1 here and written back to
            ' that same item by GetColumnData, so the search list's Genre visibility round-trips
            ' on its own.
            ModData.ListColumns.SearchListGenreShow = True
        Else
            ModData.ListColumns.SearchListGenreShow = False
        End If
        ' InCaseToolStripMenuItem is what GetColumnData later sets together with SearchList column
        ' 4, so its check mark is the stored visibility of that column.
        If FrmMain.InCaseToolStripMenuItem.CheckState = CheckState.Checked Then
            ModData.ListColumns.SearchListInCaseShow = True
        Else
            ModData.ListColumns.SearchListInCaseShow = False
        End If
        If FrmMain.mnuDiskID.CheckState = CheckState.Checked Then
            ModData.ListColumns.SearchListDiskIDShow = True
        Else
            ModData.ListColumns.SearchListDiskIDShow = False
        End If

        ' For the rotation list, only the Singer and Song columns keep a width. Key (3) and InCase
        ' (4) keep only their position.
        ModData.ListColumns.RotationListSingerWidth = FrmMain.SingerList.Columns(0).Width
        ' SingerList is stored under the RotationList fields and tags. Columns 2 and 5 get no
        ' entry because GetColumnData pins them at fixed places on every start.
        ModData.ListColumns.RotationListSingerIndex = FrmMain.SingerList.Columns(0).DisplayIndex
        ModData.ListColumns.RotationListSongWidth = FrmMain.SingerList.Columns(1).Width
        ModData.ListColumns.RotationListSongIndex = FrmMain.SingerList.Columns(1).DisplayIndex
        ModData.ListColumns.RotationListKeyIndex = FrmMain.SingerList.Columns(3).DisplayIndex
        ModData.ListColumns.RotationListInCaseIndex = FrmMain.SingerList.Columns(4).DisplayIndex

        ' Column 0 of BackgroundMusicList is not saved. When the file exists, GetColumnData puts
        ' it at position 0 before the other four are placed. Columns 1 to 4 are saved with both
        ' width and position.
        ModData.ListColumns.BackgroundMusicListArtistWidth = FrmMain.BackgroundMusicList.Columns(1).Width
        ModData.ListColumns.BackgroundMusicListArtistIndex = FrmMain.BackgroundMusicList.Columns(1).DisplayIndex
        ModData.ListColumns.BackgroundMusicListTitleWidth = FrmMain.BackgroundMusicList.Columns(2).Width
        ModData.ListColumns.BackgroundMusicListTitleIndex = FrmMain.BackgroundMusicList.Columns(2).DisplayIndex
        ModData.ListColumns.BackgroundMusicListGenreWidth = FrmMain.BackgroundMusicList.Columns(3).Width
        ModData.ListColumns.BackgroundMusicListGenreIndex = FrmMain.BackgroundMusicList.Columns(3).DisplayIndex
        ModData.ListColumns.BackgroundMusicListFileWidth = FrmMain.BackgroundMusicList.Columns(4).Width
        ModData.ListColumns.BackgroundMusicListFileIndex = FrmMain.BackgroundMusicList.Columns(4).DisplayIndex
        ' These two flags take the menu item's CheckState directly, not through an If as the other
        ' lists do. GetColumnData later compares them with True and sets the same two menu items
        ' from them.
        ModData.ListColumns.BackgroundMusicListGenreShow = FrmMain.cmsBackgroundMusicShowGenre.CheckState
        ModData.ListColumns.BackgroundMusicListFileShow = FrmMain.cmsBackgroundMusicShowFile.CheckState

        ' The log line is written before the file is touched, so it appears even when the write
        ' below fails.
        FrmMain.LogFile(">Saveing Column Data")

        ' The whole document is built in this one string and written in a single call at the end.
        ' Nothing reaches the disk until every section is complete.
        Dim XMLContent As String
        ' The document is built by string concatenation rather than an XML writer. All values are
        ' numbers or Boolean text; XML_Format is still applied to each one.
        XMLContent = "<?xml version=""1.0"" encoding=""utf-8"" ?>" & _
                     vbNewLine & "<!-- Column Data -->" & _
                     vbNewLine & "<ColumnData>"

        ' Boolean values are written with ToString as "True" or "False". The loader treats only
        ' the exact text "False" as hidden, so saved files round-trip.
        XMLContent += vbNewLine & vbTab & "<CaseList>" & vbNewLine & vbTab & "<Artist_Width>" & XML_Format(ListColumns.CaseListArtistWidth.ToString) & "</Artist_Width>" & vbNewLine & vbTab & "<Artist_Index>" & XML_Format(ListColumns.CaseListArtistIndex.ToString) & "</Artist_Index>" & _
        vbNewLine & vbTab & "<Title_Width>" & XML_Format(ListColumns.CaseListTitleWidth.ToString) & "</Title_Width>" & vbNewLine & vbTab & "<Title_Index>" & XML_Format(ListColumns.CaseListTitleIndex.ToString) & "</Title_Index>" & _
        vbNewLine & vbTab & "<Genre_Show>" & XML_Format(ListColumns.CaseListGenreShow.ToString) & "</Genre_Show>" & vbNewLine & vbTab & "<Genre_Width>" & XML_Format(ListColumns.CaseListGenreWidth.ToString) & "</Genre_Width>" & vbNewLine & vbTab & "<Genre_Index>" & XML_Format(ListColumns.CaseListGenreIndex.ToString) & "</Genre_Index>" & _
        vbNewLine & vbTab & "<Path_Show>" & XML_Format(ListColumns.CaseListPathShow.ToString) & "</Path_Show>" & vbNewLine & vbTab & "<Path_Width>" & XML_Format(ListColumns.CaseListPathWidth.ToString) & "</Path_Width>" & vbNewLine & vbTab & "<Path_Index>" & XML_Format(ListColumns.CaseListPathIndex.ToString) & "</Path_Index>" & vbNewLine & _
        vbTab & "<FileName_Index>" & XML_Format(ListColumns.CaseListFileIndex.ToString) & "</FileName_Index>" & vbNewLine & vbTab & "<FileName_Width>" & XML_Format(ListColumns.CaseListFileWidth.ToString) & "</FileName_Width>" & vbNewLine & vbTab & "<FileName_Show>" & XML_Format(ListColumns.CaseListFileShow.ToString) & "</FileName_Show>" & _
        vbNewLine & vbTab & "<DiskID_Width>" & XML_Format(ListColumns.CaseListDiskIDWidth.ToString) & "</DiskID_Width>" & vbNewLine & vbTab & "<DiskID_Show>" & XML_Format(ListColumns.CaseListDiskIDShow.ToString) & "</DiskID_Show>" & vbNewLine & vbTab & "<DiskID_Index>" & XML_Format(ListColumns.CaseListDiskIDIndex.ToString) & "</DiskID_Index>"

        ' GetColumnData routes each value by the last section name it met. Every value therefore
        ' has to sit after its own section's opening tag and before the next section begins. The
        ' order of the four sections in the file does not matter.
        XMLContent += vbNewLine & vbTab & "</CaseList>"

        ' FileName_Show for the search list is written from whatever ListColumns already holds.
        ' This method does not refresh it from a menu.
        XMLContent += vbNewLine & vbNewLine & vbTab & "<SearchList>" & vbNewLine & vbTab & "<Genre_Show>" & XML_Format(ListColumns.SearchListGenreShow.ToString) & "</Genre_Show>" & vbNewLine & vbTab & "<Genre_Width>" & XML_Format(ListColumns.SearchListGenreWidth.ToString) & "</Genre_Width>" & vbNewLine & vbTab & "<Genre_Index>" & XML_Format(ListColumns.SearchListGenreIndex.ToString) & "</Genre_Index>" & vbNewLine & vbTab & _
        "<InCase_Show>" & XML_Format(ListColumns.SearchListInCaseShow.ToString) & "</InCase_Show>" & vbNewLine & vbTab & "<InCase_Width>" & XML_Format(ListColumns.SearchListInCaseWidth.ToString) & "</InCase_Width>" & vbNewLine & vbTab & "<InCase_Index>" & XML_Format(ListColumns.SearchListInCaseIndex.ToString) & "</InCase_Index>" & vbNewLine & vbTab & _
        "<Artist_Width>" & XML_Format(ListColumns.SearchListArtistWidth.ToString) & "</Artist_Width>" & vbNewLine & vbTab & "<Artist_Index>" & XML_Format(ListColumns.SearchListArtistIndex.ToString) & "</Artist_Index>" & vbNewLine & vbTab & _
        "<Title_Width>" & XML_Format(ListColumns.SearchListTitleWidth.ToString) & "</Title_Width>" & vbNewLine & vbTab & "<Title_Index>" & XML_Format(ListColumns.SearchListTitleIndex.ToString) & "</Title_Index>" & vbNewLine & _
        vbTab & "<FileName_Width>" & XML_Format(ListColumns.SearchListFileWidth.ToString) & "</FileName_Width>" & vbNewLine & vbTab & "<FileName_Show>" & XML_Format(ListColumns.SearchListFileShow.ToString) & "</FileName_Show>" & vbNewLine & vbTab & "<FileName_Index>" & XML_Format(ListColumns.SearchListFileIndex.ToString) & "</FileName_Index>" & vbNewLine & _
        vbTab & "<DiskID_Width>" & XML_Format(ListColumns.SearchListDiskIDWidth.ToString) & "</DiskID_Width>" & vbNewLine & vbTab & "<DiskID_Show>" & XML_Format(ListColumns.SearchListDiskIDShow.ToString) & "</DiskID_Show>" & vbNewLine & vbTab & "<DiskID_Index>" & XML_Format(ListColumns.SearchListDiskIDIndex.ToString) & "</DiskID_Index>"

        ' SearchList has no Path tags. GetColumnData drops any Path value it finds in this
        ' section, because column 4 of this list is InCase.
        XMLContent += vbNewLine & vbTab & "</SearchList>"

        ' DiskID_Width and DiskID_Show for the rotation list are written from whatever ListColumns
        ' already holds. This method does not read them from SingerList.
        XMLContent += vbNewLine & vbNewLine & vbTab & "<RotationList>" & vbNewLine & vbTab & "<Singer_Width>" & XML_Format(ListColumns.RotationListSingerWidth.ToString) & "</Singer_Width>" & vbNewLine & vbTab & "<Singer_Index>" & XML_Format(ListColumns.RotationListSingerIndex.ToString) & "</Singer_Index>" & vbNewLine & vbTab & _
        "<Song_Width>" & XML_Format(ListColumns.RotationListSongWidth.ToString) & "</Song_Width>" & vbNewLine & vbTab & "<Song_Index>" & XML_Format(ListColumns.RotationListSongIndex.ToString) & "</Song_Index>" & vbNewLine & vbTab & _
        "<Key_Index>" & XML_Format(ListColumns.RotationListKeyIndex.ToString) & "</Key_Index>" & vbNewLine & vbTab & _
        "<InCase_Index>" & XML_Format(ListColumns.RotationListInCaseIndex.ToString) & "</InCase_Index>" & vbNewLine & vbTab & _
        "<DiskID_Width>" & XML_Format(ListColumns.RotationListDiskIDWidth.ToString) & "</DiskID_Width>" & vbNewLine & vbTab & "<DiskID_Show>" & XML_Format(ListColumns.RotationListDiskIDShow.ToString) & "</DiskID_Show>"

        ' GetColumnData stores both DiskID values of this section in ListColumns but sets no
        ' SingerList column from them. They only pass from the file to ListColumns and back again
        ' on the next save.
        XMLContent += vbNewLine & vbTab & "</RotationList>"

        ' The section tag is BGM_List, the exact name GetColumnData matches. The values behind it
        ' are the BackgroundMusicList fields.
        XMLContent += vbNewLine & vbNewLine & vbTab & "<BGM_List>" & vbNewLine & vbTab & "<Artist_Width>" & XML_Format(ListColumns.BackgroundMusicListArtistWidth.ToString) & "</Artist_Width>" & vbNewLine & vbTab & _
        "<Artist_Index>" & XML_Format(ListColumns.BackgroundMusicListArtistIndex.ToString) & "</Artist_Index>" & vbNewLine & vbTab & _
        "<Title_Width>" & XML_Format(ListColumns.BackgroundMusicListTitleWidth.ToString) & "</Title_Width>" & vbNewLine & vbTab & "<Title_Index>" & XML_Format(ListColumns.BackgroundMusicListTitleIndex.ToString) & "</Title_Index>" & vbNewLine & vbTab & _
        "<Genre_Show>" & XML_Format(ListColumns.BackgroundMusicListGenreShow.ToString) & "</Genre_Show>" & vbNewLine & vbTab & "<Genre_Width>" & XML_Format(ListColumns.BackgroundMusicListGenreWidth.ToString) & "</Genre_Width>" & vbNewLine & vbTab & "<Genre_Index>" & XML_Format(ListColumns.BackgroundMusicListGenreIndex.ToString) & "</Genre_Index>" & vbNewLine & vbTab & _
        "<FileName_Width>" & XML_Format(ListColumns.BackgroundMusicListFileWidth.ToString) & "</FileName_Width>" & vbNewLine & vbTab & "<FileName_Index>" & XML_Format(ListColumns.BackgroundMusicListFileIndex.ToString) & "</FileName_Index>" & vbNewLine & vbTab & _
        "<FileName_Show>" & XML_Format(ListColumns.BackgroundMusicListFileShow.ToString) & "</FileName_Show>"

        XMLContent += vbNewLine & vbTab & "</BGM_List>"
        ' The root ColumnData element closes last. GetColumnData has no case for ColumnData, so
        ' the root only wraps the four sections.
        XMLContent += vbNewLine & "</ColumnData>"

        Try
            ' FreeFile returns the lowest file number not already open in this program. CShort
            ' narrows it to the Short declared above.
            FileNumber = CShort(FreeFile())
            If FieName <> "" Then
                ' FileOpen in Binary mode writes from the start of an existing file without
                ' shortening it. The old file is therefore deleted first. Without that, a save
                ' shorter than the previous one would leave old bytes after </ColumnData>, and the
                ' next load would fail to parse.
                If IO.File.Exists(FieName) = True Then Kill(FieName)
                ' The user folder named in the path must already exist. A missing folder makes the
                ' open fail and lands in the Catch.
                FileOpen(FileNumber, FieName, OpenMode.Binary)
                ' In Binary mode, FilePut writes a variable-length string's characters with no
                ' length prefix, starting at the file's beginning. The file therefore holds only
                ' the document text.
                FilePut(FileNumber, XMLContent)
                ' Closing releases the number so a later FreeFile can hand it out again, and
                ' flushes the text to disk.
                FileClose(FileNumber)
            End If
        Catch
            ' After the message box the method returns normally. A failed save reaches callers
            ' only as this message and the log line, while ListColumns already holds the layout
            ' read from the controls.
            FieName = CStr(MsgBox("Invalid File (Save Columns.xml)", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Error"))
            FrmMain.LogFile(">Error, Invalid File (Save Columns.xml)")
            ' Closes the file number so a failed write does not leave it held open.
            FileClose(FileNumber)
        End Try
    End Sub

    ''' <summary>
    ''' Puts a column at a display position, as .NET's DisplayIndex does. Mono sorts the column set
    ''' onto a taken position by column number against the one already there, so it can land one
    ''' place late (moved left) or early (moved right); that other column is then moved past it.
    ''' </summary>
    Private Sub SetDisplayIndex(ByVal Column As DataGridViewColumn, ByVal Index As Integer)
        ' Setting DisplayIndex moves Column to Index and shifts the columns in between by one
        ' place. An Index outside 0 to the column count minus one throws.
        Column.DisplayIndex = Index
        ' Column must already belong to a grid, since its DataGridView supplies the other columns
        ' to check.
        For Each Other As DataGridViewColumn In Column.DataGridView.Columns
            ' In .NET no two columns share a display position. When Column has landed on Index,
            ' this test therefore finds no match and the loop ends without moving anything. Only a
            ' column still sitting on Index shows that Column landed next to it instead.
            If Other IsNot Column And Other.DisplayIndex = Index Then
                ' 2 * landed - Index puts Other on the far side of Column. Example with Index 3:
                ' if Column landed on 4, Other goes to 5, and taking Other out of 3 slides Column
                ' back to 3. If Column landed on 2, Other goes to 1, which pushes Column up to 3.
                Other.DisplayIndex = 2 * Column.DisplayIndex - Index
                ' At most one other column can hold Index, so the search stops at the first match.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads Columns.xml back into ModData.ListColumns and applies it to the four lists and their
    ''' menu check marks. When the file does not exist, only the pinned columns below are placed.
    ''' </summary>
    Public Sub GetColumnData()
        ' The path must match SaveColumnData's exactly, Title included. Otherwise the file is not
        ' found and only the pinned columns below are placed.
        Dim AppName As String = My.Application.Info.Title
        Dim FileName As String
        FileName = GetUserPath.UserPath & "\" & AppName & "\" & "Columns.xml"

        ' The columns with no saved position are pinned first, on every start, so a first start
        ' without Columns.xml shows (and then saves) the layout a restart reads back. Each
        ' DisplayIndex assignment reorders the other columns, so the layout depends on this order.
        ' CaseList columns 0, 5 and 7, SearchList columns 6 and 3, SingerList columns 5 and 2.
        SetDisplayIndex(FrmMain.CaseList.Columns(7), 0)
        ' These seven calls sit outside the Try below. A failure in them is not swallowed by its
        ' Catch and leaves GetColumnData through the caller.
        SetDisplayIndex(FrmMain.CaseList.Columns(0), 8)
        SetDisplayIndex(FrmMain.CaseList.Columns(5), 7)
        ' SearchList's column 6 goes to the front and column 3 to position 7. The saved positions
        ' for the other six SearchList columns are applied after these, and each of those
        ' assignments can shift the pinned ones by a place.
        SetDisplayIndex(FrmMain.SearchList.Columns(6), 0)
        SetDisplayIndex(FrmMain.SearchList.Columns(3), 7)
        ' SingerList gets column 5 at the front and column 2 at 5. The four saved SingerList
        ' positions applied later can still shift these two, since every DisplayIndex assignment
        ' moves the columns in between.
        SetDisplayIndex(FrmMain.SingerList.Columns(5), 0)
        SetDisplayIndex(FrmMain.SingerList.Columns(2), 5)

        ' When the file is missing, ListColumns and the menu check marks are left as they are.
        ' Widths and visibility stay as the form set them, and only the pinned positions above
        ' change.
        If IO.File.Exists(FileName) = True Then
            ' The Catch is empty. Any failure while reading or applying ends the load quietly, and
            ' whatever was already applied stays on screen, so a half-applied layout is possible.
            Try
                ' CurrentElement names the section being read. NodeValue is the text ReadString
                ' returns, and NodeName is the reader's name after that call.
                Dim CurrentElement As String
                Dim NodeType As String
                Dim NodeValue As String
                Dim NodeName As String
                Dim NodeDepth As String
                ' Default display positions are set before parsing, so a position missing from the
                ' file falls back to these. Widths get no default here. A width missing from the
                ' file keeps whatever ListColumns already holds. Among the Show flags, only
                ' CaseListGenreShow is reset.
                ListColumns.CaseListArtistIndex = 2
                ' CaseListGenreIndex has no default in this block. A file without Genre_Index
                ' under CaseList leaves Genre's position at whatever ListColumns held before. The
                ' others start at Artist 2, Title 3, DiskID 5, Path 6 and file name 7.
                ListColumns.CaseListTitleIndex = 3
                ListColumns.CaseListGenreShow = True
                ListColumns.CaseListPathIndex = 6
                ListColumns.CaseListDiskIDIndex = 5
                ListColumns.CaseListFileIndex = 7

                ' SearchList defaults run from 1 to 6 over columns 0, 1, 2, 5, 4 and 7. The
                ' default order is therefore Artist, Title, Genre, file name, InCase, Disk ID,
                ' with position 0 left to column 6, pinned earlier.
                ModData.ListColumns.SearchListArtistIndex = 1
                ModData.ListColumns.SearchListTitleIndex = 2
                ModData.ListColumns.SearchListGenreIndex = 3
                ModData.ListColumns.SearchListFileIndex = 4
                ModData.ListColumns.SearchListInCaseIndex = 5
                ModData.ListColumns.SearchListDiskIDIndex = 6

                ' Rotation defaults fill positions 1 to 4 for columns 0, 1, 3 and 4. They sit
                ' around column 5, pinned at 0, and column 2, pinned at 5.
                ModData.ListColumns.RotationListSingerIndex = 1
                ModData.ListColumns.RotationListSongIndex = 2
                ModData.ListColumns.RotationListKeyIndex = 3
                ModData.ListColumns.RotationListInCaseIndex = 4

                ' Background music defaults fill 1 to 4. Position 0 is left to column 0, which is
                ' set there when the values are applied.
                ModData.ListColumns.BackgroundMusicListArtistIndex = 1
                ModData.ListColumns.BackgroundMusicListTitleIndex = 2
                ModData.ListColumns.BackgroundMusicListGenreIndex = 3
                ModData.ListColumns.BackgroundMusicListFileIndex = 4

                Dim Contents As String
                ' The whole file is read into memory and parsed from the string as an element
                ' fragment.
                Contents = IO.File.ReadAllText(FileName)

                ' Parsing as an Element fragment with no parser context reads the string as
                ' content that could appear inside an element.
                Dim xmlReader As New XmlTextReader(Contents, XmlNodeType.Element, Nothing)
                ' With no resolver, external references in the file are not fetched while reading.
                xmlReader.XmlResolver = Nothing


                CurrentElement = ""
                ' The same tag names, such as Artist_Width, appear under several lists.
                ' CurrentElement records the last list tag seen and routes each value to that
                ' list. A value met before any list tag matches no section and is dropped. Within
                ' a section, tag order does not matter.
                Do While (xmlReader.Read())
                    NodeType = CStr(xmlReader.NodeType)
                    ' ReadString is called on every node before Name is read. Name is therefore
                    ' taken from wherever ReadString leaves the reader.
                    NodeValue = xmlReader.ReadString()
                    ' Worked trace for <Artist_Width>150</Artist_Width>. Read first lands on the
                    ' whitespace before the tag; ReadString returns that whitespace and stops on
                    ' the start tag, so the name is Artist_Width with a blank value. The next Read
                    ' lands on the text; ReadString returns 150 and stops on the end tag, whose
                    ' name is again Artist_Width. That second pass stores the number.
                    NodeName = xmlReader.Name
                    NodeDepth = xmlReader.Depth
                    ' Empty Case branches below mean that tag is not stored for that list.
                    Select Case xmlReader.Name
                        Case "CaseList"
                            ' A section's closing tag carries the same name and sets the same
                            ' value again. CurrentElement keeps the last section until the next
                            ' one opens.
                            CurrentElement = NodeName
                        Case "SearchList"
                            CurrentElement = NodeName
                        Case "RotationList"
                            CurrentElement = NodeName
                        Case "BGM_List"
                            CurrentElement = NodeName

                        Case "Artist_Width"
                            ' Values that are not numeric, including empty text, are skipped and
                            ' keep the default or earlier value. CInt rounds fractions to the
                            ' nearest even number, so "150.5" becomes 150 and "151.5" becomes 152.
                            ' A value beyond the Integer range throws and ends the whole load
                            ' through the Catch.
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ' A negative number such as -20 passes IsNumeric and is
                                        ' stored here. It fails only later, when the width is
                                        ' applied to a column, and the Catch then skips everything
                                        ' after that point.
                                        ModData.ListColumns.CaseListArtistWidth = CInt(NodeValue)
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListArtistWidth = CInt(NodeValue)
                                    Case "RotationList"
                                    Case "BGM_List"
                                        ModData.ListColumns.BackgroundMusicListArtistWidth = CInt(NodeValue)
                                End Select
                            End If
                        Case "Artist_Index"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ' Positions are stored without any range check. They are
                                        ' tested only when DisplayIndex is set further down.
                                        ModData.ListColumns.CaseListArtistIndex = CInt(NodeValue)
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListArtistIndex = CInt(NodeValue)
                                    Case "RotationList"
                                    Case "BGM_List"
                                        ModData.ListColumns.BackgroundMusicListArtistIndex = CInt(NodeValue)
                                End Select
                            End If
                        Case "Title_Width"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ModData.ListColumns.CaseListTitleWidth = CInt(NodeValue)
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListTitleWidth = CInt(NodeValue)
                                    Case "RotationList"
                                    Case "BGM_List"
                                        ModData.ListColumns.BackgroundMusicListTitleWidth = CInt(NodeValue)
                                End Select
                            End If
                        Case "Title_Index"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ModData.ListColumns.CaseListTitleIndex = CInt(NodeValue)
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListTitleIndex = CInt(NodeValue)
                                    Case "RotationList"
                                    Case "BGM_List"
                                        ModData.ListColumns.BackgroundMusicListTitleIndex = CInt(NodeValue)
                                End Select
                            End If
                        ' DiskID_Width is the only width tag stored for RotationList. BGM_List has
                        ' no Disk ID column, so its value is dropped.
                        Case "DiskID_Width"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ModData.ListColumns.CaseListDiskIDWidth = CInt(NodeValue)
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListDiskIDWidth = CInt(NodeValue)
                                    Case "RotationList"
                                        ModData.ListColumns.RotationListDiskIDWidth = CInt(NodeValue)
                                    Case "BGM_List"
                                End Select
                            End If
                        ' Only CaseList and SearchList keep a Disk ID position. The rotation
                        ' list's DiskID fields never receive one.
                        Case "DiskID_Index"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ModData.ListColumns.CaseListDiskIDIndex = CInt(NodeValue)
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListDiskIDIndex = CInt(NodeValue)
                                    Case "RotationList"
                                    Case "BGM_List"
                                End Select
                            End If
                        ' Only the exact text "False" hides a column. "false", an empty element or
                        ' any other text counts as shown.
                        Case "DiskID_Show"
                            Select Case CurrentElement
                                Case "CaseList"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.CaseListDiskIDShow = False
                                    Else
                                        ModData.ListColumns.CaseListDiskIDShow = True
                                    End If
                                Case "SearchList"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.SearchListDiskIDShow = False
                                    Else
                                        ModData.ListColumns.SearchListDiskIDShow = True
                                    End If
                                Case "RotationList"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.RotationListDiskIDShow = False
                                    Else
                                        ModData.ListColumns.RotationListDiskIDShow = True
                                    End If
                                ' BGM_List has no Disk ID column, so a DiskID_Show value in that
                                ' section is dropped.
                                Case "BGM_List"

                            End Select

                        ' FileName_Width is stored for CaseList, SearchList and BGM_List, but not
                        ' for RotationList.
                        Case "FileName_Width"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ModData.ListColumns.CaseListFileWidth = CInt(NodeValue)
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListFileWidth = CInt(NodeValue)
                                    Case "RotationList"
                                    Case "BGM_List"
                                        ModData.ListColumns.BackgroundMusicListFileWidth = CInt(NodeValue)
                                End Select
                            End If
                        Case "FileName_Index"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ModData.ListColumns.CaseListFileIndex = CInt(NodeValue)
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListFileIndex = CInt(NodeValue)
                                    Case "RotationList"
                                    Case "BGM_List"
                                        ModData.ListColumns.BackgroundMusicListFileIndex = CInt(NodeValue)
                                End Select
                            End If
                        ' RotationList has no file name flag. BGM_List's flag is loaded here and
                        ' later drives cmsBackgroundMusicShowFile.
                        Case "FileName_Show"
                            Select Case CurrentElement
                                Case "CaseList"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.CaseListFileShow = False
                                    Else
                                        ModData.ListColumns.CaseListFileShow = True
                                    End If
                                Case "SearchList"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.SearchListFileShow = False
                                    Else
                                        ModData.ListColumns.SearchListFileShow = True
                                    End If
                                Case "RotationList"
                                Case "BGM_List"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.BackgroundMusicListFileShow = False
                                    Else
                                        ModData.ListColumns.BackgroundMusicListFileShow = True
                                    End If
                            End Select

                        Case "Genre_Width"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ModData.ListColumns.CaseListGenreWidth = CInt(NodeValue)
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListGenreWidth = CInt(NodeValue)
                                    Case "RotationList"
                                    Case "BGM_List"
                                        ModData.ListColumns.BackgroundMusicListGenreWidth = CInt(NodeValue)
                                End Select
                            End If
                        Case "Genre_Index"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ModData.ListColumns.CaseListGenreIndex = CInt(NodeValue)
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListGenreIndex = CInt(NodeValue)
                                    Case "RotationList"
                                    Case "BGM_List"
                                        ModData.ListColumns.BackgroundMusicListGenreIndex = CInt(NodeValue)
                                End Select
                            End If
                        ' Genre visibility is kept for CaseList, SearchList and BGM_List. Each is
                        ' applied to a different menu item below.
                        Case "Genre_Show"
                            Select Case CurrentElement
                                Case "CaseList"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.CaseListGenreShow = False
                                    Else
                                        ModData.ListColumns.CaseListGenreShow = True
                                    End If
                                Case "SearchList"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.SearchListGenreShow = False
                                    Else
                                        ModData.ListColumns.SearchListGenreShow = True
                                    End If
                                Case "RotationList"
                                Case "BGM_List"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.BackgroundMusicListGenreShow = False
                                    Else
                                        ModData.ListColumns.BackgroundMusicListGenreShow = True
                                    End If
                            End Select

                        ' Path tags belong to CaseList alone. Column 4 of SearchList is InCase,
                        ' which has its own tags.
                        Case "Path_Width"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ModData.ListColumns.CaseListPathWidth = CInt(NodeValue)
                                    Case "SearchList"
                                    Case "RotationList"
                                    Case "BGM_List"
                                End Select
                            End If
                        Case "Path_Index"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                        ModData.ListColumns.CaseListPathIndex = CInt(NodeValue)
                                    Case "SearchList"
                                    Case "RotationList"
                                    Case "BGM_List"
                                End Select
                            End If
                        Case "Path_Show"
                            Select Case CurrentElement
                                Case "CaseList"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.CaseListPathShow = False
                                    Else
                                        ModData.ListColumns.CaseListPathShow = True
                                    End If
                                Case "SearchList"
                                Case "RotationList"
                                Case "BGM_List"
                            End Select
                        ' InCase_Width is stored only for SearchList. The rotation list's InCase
                        ' column gets a position but no width.
                        Case "InCase_Width"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListInCaseWidth = CInt(NodeValue)
                                    Case "RotationList"
                                    Case "BGM_List"
                                End Select
                            End If
                        Case "InCase_Show"
                            Select Case CurrentElement
                                Case "CaseList"
                                Case "SearchList"
                                    If NodeValue = "False" Then
                                        ModData.ListColumns.SearchListInCaseShow = False
                                    Else
                                        ModData.ListColumns.SearchListInCaseShow = True
                                    End If
                                Case "RotationList"
                                Case "BGM_List"
                            End Select
                        ' InCase_Index is read for both SearchList and RotationList, and lands in
                        ' a different field for each.
                        Case "InCase_Index"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                    Case "SearchList"
                                        ModData.ListColumns.SearchListInCaseIndex = CInt(NodeValue)
                                    Case "RotationList"
                                        ModData.ListColumns.RotationListInCaseIndex = CInt(NodeValue)
                                    Case "BGM_List"
                                End Select
                            End If
                        ' The Singer and Song tags are read only inside RotationList, and each
                        ' stores both a width and a position.
                        Case "Singer_Width"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                    Case "SearchList"
                                    Case "RotationList"
                                        ModData.ListColumns.RotationListSingerWidth = CInt(NodeValue)
                                    Case "BGM_List"
                                End Select
                            End If
                        Case "Singer_Index"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                    Case "SearchList"
                                    Case "RotationList"
                                        ModData.ListColumns.RotationListSingerIndex = CInt(NodeValue)
                                    Case "BGM_List"
                                End Select
                            End If

                        Case "Song_Width"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                    Case "SearchList"
                                    Case "RotationList"
                                        ModData.ListColumns.RotationListSongWidth = CInt(NodeValue)
                                    Case "BGM_List"
                                End Select
                            End If
                        Case "Song_Index"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                    Case "SearchList"
                                    Case "RotationList"
                                        ModData.ListColumns.RotationListSongIndex = CInt(NodeValue)
                                    Case "BGM_List"
                                End Select
                            End If
                        ' Key_Index is stored for RotationList only and later applied to
                        ' SingerList column 3. No Key width exists.
                        Case "Key_Index"
                            If IsNumeric(NodeValue) = True Then
                                Select Case CurrentElement
                                    Case "CaseList"
                                    Case "SearchList"
                                    Case "RotationList"
                                        ModData.ListColumns.RotationListKeyIndex = CInt(NodeValue)
                                    Case "BGM_List"
                                End Select
                            End If

                        ' A node named xml is matched here and ignored.
                        Case "xml"
                    End Select
                Loop

                ' Widths and positions are applied in column-number order, not in display order.
                FrmMain.CaseList.Columns(1).Width = ModData.ListColumns.CaseListArtistWidth
                ' DisplayIndex is set directly here, not through SetDisplayIndex. Each assignment
                ' shifts the columns between the old and the new place, so a later one can move a
                ' column placed earlier. The final order comes from the whole sequence, including
                ' the columns pinned at the start.
                FrmMain.CaseList.Columns(1).DisplayIndex = ModData.ListColumns.CaseListArtistIndex
                ' Setting Width throws when the value is below the column's MinimumWidth. The
                ' Catch then skips everything after this point.
                FrmMain.CaseList.Columns(2).Width = ModData.ListColumns.CaseListTitleWidth
                FrmMain.CaseList.Columns(2).DisplayIndex = ModData.ListColumns.CaseListTitleIndex

                FrmMain.CaseList.Columns(3).Width = ModData.ListColumns.CaseListGenreWidth
                FrmMain.CaseList.Columns(3).DisplayIndex = ModData.ListColumns.CaseListGenreIndex
                FrmMain.CaseList.Columns(4).Width = ModData.ListColumns.CaseListPathWidth
                FrmMain.CaseList.Columns(4).DisplayIndex = ModData.ListColumns.CaseListPathIndex

                FrmMain.CaseList.Columns(6).Width = ModData.ListColumns.CaseListFileWidth
                FrmMain.CaseList.Columns(6).DisplayIndex = ModData.ListColumns.CaseListFileIndex

                ' A saved position at or beyond the grid's column count makes DisplayIndex throw.
                ' Every later step, including all the menu check marks, is then skipped.
                FrmMain.CaseList.Columns(8).Width = ModData.ListColumns.CaseListDiskIDWidth
                FrmMain.CaseList.Columns(8).DisplayIndex = ModData.ListColumns.CaseListDiskIDIndex

                ' Each column's visibility and its menu check mark are set together.
                ' SaveColumnData reads the check mark, so the two must agree for the next save to
                ' match the screen.
                If ModData.ListColumns.CaseListGenreShow = True Then
                    FrmMain.GenreToolStripMenuItem.CheckState = CheckState.Checked
                    ' A hidden column keeps its width and position, so showing it again through
                    ' the menu brings it back where it was placed here.
                    FrmMain.CaseList.Columns(3).Visible = True
                Else
                    FrmMain.GenreToolStripMenuItem.CheckState = CheckState.Unchecked
                    FrmMain.CaseList.Columns(3).Visible = False
                End If
                If ModData.ListColumns.CaseListPathShow = True Then
                    FrmMain.ShowFileToolStripMenuItem.CheckState = CheckState.Checked
                    FrmMain.CaseList.Columns(4).Visible = True
                Else
                    FrmMain.ShowFileToolStripMenuItem.CheckState = CheckState.Unchecked
                    FrmMain.CaseList.Columns(4).Visible = False
                End If
                ' CaseListFileShow gets no default in this method. A file without FileName_Show
                ' under CaseList keeps whatever value ListColumns held.
                If ModData.ListColumns.CaseListFileShow = True Then
                    FrmMain.MnuShowFileName.CheckState = CheckState.Checked
                    FrmMain.CaseList.Columns(6).Visible = True
                Else
                    FrmMain.MnuShowFileName.CheckState = CheckState.Unchecked
                    FrmMain.CaseList.Columns(6).Visible = False
                End If
                ' CaseListDiskIDShow also has no default here. The column's visibility follows the
                ' last value ListColumns received.
                If ModData.ListColumns.CaseListDiskIDShow = True Then
                    FrmMain.DiskIDToolStripMenuItem.CheckState = CheckState.Checked
                    FrmMain.CaseList.Columns(8).Visible = True
                Else
                    FrmMain.DiskIDToolStripMenuItem.CheckState = CheckState.Unchecked
                    FrmMain.CaseList.Columns(8).Visible = False
                End If

                ' SearchList columns 3 and 6 are not set here. They keep the places pinned at the
                ' start, moved only as these six assignments shift other columns past them.
                FrmMain.SearchList.Columns(0).Width = ModData.ListColumns.SearchListArtistWidth
                FrmMain.SearchList.Columns(0).DisplayIndex = ModData.ListColumns.SearchListArtistIndex
                FrmMain.SearchList.Columns(1).Width = ModData.ListColumns.SearchListTitleWidth
                FrmMain.SearchList.Columns(1).DisplayIndex = ModData.ListColumns.SearchListTitleIndex
                FrmMain.SearchList.Columns(2).Width = ModData.ListColumns.SearchListGenreWidth
                FrmMain.SearchList.Columns(2).DisplayIndex = ModData.ListColumns.SearchListGenreIndex
                FrmMain.SearchList.Columns(4).Width = ModData.ListColumns.SearchListInCaseWidth
                FrmMain.SearchList.Columns(4).DisplayIndex = ModData.ListColumns.SearchListInCaseIndex
                FrmMain.SearchList.Columns(5).Width = ModData.ListColumns.SearchListFileWidth
                FrmMain.SearchList.Columns(5).DisplayIndex = ModData.ListColumns.SearchListFileIndex
                FrmMain.SearchList.Columns(7).Width = ModData.ListColumns.SearchListDiskIDWidth
                FrmMain.SearchList.Columns(7).DisplayIndex = ModData.ListColumns.SearchListDiskIDIndex

                If ModData.ListColumns.SearchListGenreShow = True Then
                    FrmMain.GenreToolStripMenuItem1.CheckState = CheckState.Checked
                    FrmMain.SearchList.Columns(2).Visible = True
                Else
                    FrmMain.GenreToolStripMenuItem1.CheckState = CheckState.Unchecked
                    FrmMain.SearchList.Columns(2).Visible = False
                End If

                If ModData.ListColumns.SearchListInCaseShow = True Then
                    FrmMain.InCaseToolStripMenuItem.CheckState = CheckState.Checked
                    FrmMain.SearchList.Columns(4).Visible = True
                Else
                    FrmMain.InCaseToolStripMenuItem.CheckState = CheckState.Unchecked
                    FrmMain.SearchList.Columns(4).Visible = False
                End If

                ' The search list's file name column follows SearchListFileShow, which is loaded
                ' from FileName_Show in the SearchList section.
                If ModData.ListColumns.SearchListFileShow = True Then
                    FrmMain.mnuSearch_File.CheckState = CheckState.Checked
                    FrmMain.SearchList.Columns(5).Visible = True
                Else
                    FrmMain.mnuSearch_File.CheckState = CheckState.Unchecked
                    FrmMain.SearchList.Columns(5).Visible = False
                End If
                If ModData.ListColumns.SearchListDiskIDShow = True Then
                    FrmMain.mnuDiskID.CheckState = CheckState.Checked
                    FrmMain.SearchList.Columns(7).Visible = True
                Else
                    ' Here the column is hidden before the check mark is cleared, the reverse of
                    ' the other blocks. Both orders end in the same state.
                    FrmMain.SearchList.Columns(7).Visible = False
                    FrmMain.mnuDiskID.CheckState = CheckState.Unchecked
                End If

                ' Only Singer and Song get a saved width.
                FrmMain.SingerList.Columns(0).Width = ModData.ListColumns.RotationListSingerWidth
                ' SingerList columns 2 and 5 keep their pinned places, apart from shifts these
                ' four assignments cause. No visibility is set for this list.
                FrmMain.SingerList.Columns(0).DisplayIndex = ModData.ListColumns.RotationListSingerIndex
                FrmMain.SingerList.Columns(1).Width = ModData.ListColumns.RotationListSongWidth
                FrmMain.SingerList.Columns(1).DisplayIndex = ModData.ListColumns.RotationListSongIndex
                ' Key and InCase get a position only. Their widths stay as the form set them.
                FrmMain.SingerList.Columns(3).DisplayIndex = ModData.ListColumns.RotationListKeyIndex
                FrmMain.SingerList.Columns(4).DisplayIndex = ModData.ListColumns.RotationListInCaseIndex

                ' The first background music column is kept at the front. The other four take
                ' their saved width and position.
                FrmMain.BackgroundMusicList.Columns(0).DisplayIndex = 0
                ' Column 0 is placed before the others. A saved position of 0 for one of the later
                ' columns would push it to 1; the defaults start at 1, which leaves it in front.
                FrmMain.BackgroundMusicList.Columns(1).Width = ModData.ListColumns.BackgroundMusicListArtistWidth
                FrmMain.BackgroundMusicList.Columns(1).DisplayIndex = ModData.ListColumns.BackgroundMusicListArtistIndex
                FrmMain.BackgroundMusicList.Columns(2).Width = ModData.ListColumns.BackgroundMusicListTitleWidth
                FrmMain.BackgroundMusicList.Columns(2).DisplayIndex = ModData.ListColumns.BackgroundMusicListTitleIndex
                FrmMain.BackgroundMusicList.Columns(3).Width = ModData.ListColumns.BackgroundMusicListGenreWidth
                FrmMain.BackgroundMusicList.Columns(3).DisplayIndex = ModData.ListColumns.BackgroundMusicListGenreIndex
                FrmMain.BackgroundMusicList.Columns(4).Width = ModData.ListColumns.BackgroundMusicListFileWidth
                FrmMain.BackgroundMusicList.Columns(4).DisplayIndex = ModData.ListColumns.BackgroundMusicListFileIndex

                If ModData.ListColumns.BackgroundMusicListGenreShow = True Then
                    FrmMain.cmsBackgroundMusicShowGenre.CheckState = CheckState.Checked
                    FrmMain.BackgroundMusicList.Columns(3).Visible = True
                Else
                    FrmMain.cmsBackgroundMusicShowGenre.CheckState = CheckState.Unchecked
                    FrmMain.BackgroundMusicList.Columns(3).Visible = False
                End If
                ' cmsBackgroundMusicShowFile is set here and read again by SaveColumnData. The
                ' next save writes back this state unless the user changes it in between.
                If ModData.ListColumns.BackgroundMusicListFileShow = True Then
                    FrmMain.cmsBackgroundMusicShowFile.CheckState = CheckState.Checked
                    FrmMain.BackgroundMusicList.Columns(4).Visible = True
                Else
                    FrmMain.cmsBackgroundMusicShowFile.CheckState = CheckState.Unchecked
                    FrmMain.BackgroundMusicList.Columns(4).Visible = False
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

End Module
