''' <summary>
''' Shows and edits the search settings, keeping five search-field toggles in step with the search
''' menu items on frmMain and storing the choices in Search_Options and Config. Load copies the
''' current menu and option state into the controls while Loading is set, so the CheckedChanged
''' handlers that fire then restyle the controls without writing back. After loading, each field
''' toggle writes straight through to its frmMain menu item and to Search_Options, and the word-mode
''' and legacy-search boxes write Config at once. The BGM and enhanced-filter boxes are stored only
''' when Button1 is clicked. Most controls stay disabled until cbxUnlock is checked, and Timer1
''' polls frmMain so the rebuild button is usable only while no search is busy.
''' </summary>
Public Class frmSearchOptions
    ''' <summary>
    ''' Set only for the state-copying part of Load. The five field handlers test it so that this
    ''' copy does not echo back into the frmMain menus or Search_Options. The word-mode and
    ''' legacy-search handlers do not test it.
    ''' </summary>
    Dim Loading As Boolean
    Private Sub frmSearchOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Label4.Text = Text

        Panel4.Visible = True
        ' Panel2 is stretched to the full form height and the form is narrowed to its width, so
        ' the gradient drawn in Panel2_Paint covers the form from top to bottom.
        Panel2.Top = 0
        Panel2.Height = Height
        Width = Panel2.Width

        Panel4.Height = 111
        ' These two BGM options are hidden, yet Load still fills them and Button1_Click still
        ' saves them, so their stored values pass through unchanged.
        cbxBGM_in_Main.Visible = False
        cbxMain_in_BGM.Visible = False

        ' The bottom row sits 40 pixels above the form's bottom edge, and the two filter and
        ' search check boxes sit one row, 35 pixels, higher.
        Button1.Top = Me.Height - 40
        cbxUnlock.Top = Button1.Top
        btnSetDefault.Top = Button1.Top
        chkEnhancedFilter.Top = Button1.Top - 35
        chkUseLegacySearch.Top = chkEnhancedFilter.Top

        Dim X As System.Drawing.Font
        ' Setting Checked from here on fires the matching handlers, which still update images and
        ' the Set All box. Example: when the last of the five field boxes becomes checked, its
        ' handler sees all five checked and checks cbxSetAll. That handler's cascade then changes
        ' nothing, because the five are already checked.
        Loading = True
        cbxDiskID.Checked = frmMain.mnuSearchDiskID.Checked
        cbxFileName.Checked = frmMain.mnuSearchFilename.Checked
        cbxGenre.Checked = frmMain.mnuSearchGenre.Checked
        cbxArtist.Checked = frmMain.mnuSearchArtist.Checked
        cbxTitle.Checked = frmMain.mnuSearchTitle.Checked
        cbxBGMSearchAll.Checked = Search_Options.BGMSearchAll
        cbxBGM_in_Main.Checked = Search_Options.BGM_in_Main
        cbxMain_in_BGM.Checked = Search_Options.Main_in_BGM
        chkEnhancedFilter.Checked = Search_Options.EnhancedFilter
        ' If this assignment changes the box, its handler runs whatever Loading is. It writes the
        ' same value back to Config.UseLegacySearch and starts or stops Timer1.
        chkUseLegacySearch.Checked = Config.UseLegacySearch
        ' Starts in the state that cbxUnlock_CheckedChanged uses for unchecked: image index 3,
        ' with the option panels, the defaults button and the enhanced filter disabled.
        cbxUnlock.ImageIndex = 3
        Panel1.Enabled = False
        Panel3.Enabled = False
        Panel4.Enabled = False
        btnSetDefault.Enabled = False
        chkEnhancedFilter.Enabled = False
        ' Config.MenuColour picks one of nine text colours for the main controls. Any value
        ' outside 0 to 8 falls through to Case Else, which repeats the DarkOrange of case 0.
        Select Case Config.MenuColour
            Case 0
                cbxDiskID.ForeColor = Color.DarkOrange
                cbxFileName.ForeColor = Color.DarkOrange
                cbxGenre.ForeColor = Color.DarkOrange
                cbxArtist.ForeColor = Color.DarkOrange
                cbxTitle.ForeColor = Color.DarkOrange
                cbxSetAll.ForeColor = Color.DarkOrange
                Label1.ForeColor = Color.DarkOrange
                Button1.ForeColor = Color.DarkOrange
            Case 1
                cbxDiskID.ForeColor = Color.Purple
                cbxFileName.ForeColor = Color.Purple
                cbxGenre.ForeColor = Color.Purple
                cbxArtist.ForeColor = Color.Purple
                cbxTitle.ForeColor = Color.Purple
                cbxSetAll.ForeColor = Color.Purple
                Label1.ForeColor = Color.Purple
                Button1.ForeColor = Color.Purple
            Case 2
                cbxDiskID.ForeColor = Color.Pink
                cbxFileName.ForeColor = Color.Pink
                cbxGenre.ForeColor = Color.Pink
                cbxArtist.ForeColor = Color.Pink
                cbxTitle.ForeColor = Color.Pink
                cbxSetAll.ForeColor = Color.Pink
                Label1.ForeColor = Color.Pink
                Button1.ForeColor = Color.Pink
            Case 3
                cbxDiskID.ForeColor = Color.Red
                cbxFileName.ForeColor = Color.Red
                cbxGenre.ForeColor = Color.Red
                cbxArtist.ForeColor = Color.Red
                cbxTitle.ForeColor = Color.Red
                cbxSetAll.ForeColor = Color.Red
                Label1.ForeColor = Color.Red
                Button1.ForeColor = Color.Red
            Case 4
                cbxDiskID.ForeColor = Color.Blue
                cbxFileName.ForeColor = Color.Blue
                cbxGenre.ForeColor = Color.Blue
                cbxArtist.ForeColor = Color.Blue
                cbxTitle.ForeColor = Color.Blue
                cbxSetAll.ForeColor = Color.Blue
                Label1.ForeColor = Color.Blue
                Button1.ForeColor = Color.Blue
            Case 5
                cbxDiskID.ForeColor = Color.Yellow
                cbxFileName.ForeColor = Color.Yellow
                cbxGenre.ForeColor = Color.Yellow
                cbxArtist.ForeColor = Color.Yellow
                cbxTitle.ForeColor = Color.Yellow
                cbxSetAll.ForeColor = Color.Yellow
                Label1.ForeColor = Color.Yellow
                Button1.ForeColor = Color.Yellow
            Case 6
                cbxDiskID.ForeColor = Color.Lime
                cbxFileName.ForeColor = Color.Lime
                cbxGenre.ForeColor = Color.Lime
                cbxArtist.ForeColor = Color.Lime
                cbxTitle.ForeColor = Color.Lime
                cbxSetAll.ForeColor = Color.Lime
                Label1.ForeColor = Color.Lime
                Button1.ForeColor = Color.Lime
            Case 7
                cbxDiskID.ForeColor = Color.Cyan
                cbxFileName.ForeColor = Color.Cyan
                cbxGenre.ForeColor = Color.Cyan
                cbxArtist.ForeColor = Color.Cyan
                cbxTitle.ForeColor = Color.Cyan
                cbxSetAll.ForeColor = Color.Cyan
                Label1.ForeColor = Color.Cyan
                Button1.ForeColor = Color.Cyan
            Case 8
                Dim clr As System.Drawing.Color = Nothing
                ' Case 8 uses a custom RGB colour instead of a named one.
                clr = Color.FromArgb(3, 110, 194)
                cbxDiskID.ForeColor = clr
                cbxFileName.ForeColor = clr
                cbxGenre.ForeColor = clr
                cbxArtist.ForeColor = clr
                cbxTitle.ForeColor = clr
                cbxSetAll.ForeColor = clr
                Label1.ForeColor = clr
                Button1.ForeColor = clr
            Case Else
                cbxDiskID.ForeColor = Color.DarkOrange
                cbxFileName.ForeColor = Color.DarkOrange
                cbxGenre.ForeColor = Color.DarkOrange
                cbxArtist.ForeColor = Color.DarkOrange
                cbxTitle.ForeColor = Color.DarkOrange
                cbxSetAll.ForeColor = Color.DarkOrange
                Label1.ForeColor = Color.DarkOrange
                Button1.ForeColor = Color.DarkOrange
        End Select
        ' The remaining controls copy Button1's colour, so a new colour case only needs to set
        ' Button1 and the controls listed in each case.
        btnSetDefault.ForeColor = Button1.ForeColor
        chkEnhancedFilter.ForeColor = Button1.ForeColor
        Label2.ForeColor = Button1.ForeColor
        cbxAllWords.ForeColor = Button1.ForeColor
        cbxExact.ForeColor = Button1.ForeColor

        Label3.ForeColor = Button1.ForeColor

        cbxBGMSearchAll.ForeColor = Button1.ForeColor
        cbxBGM_in_Main.ForeColor = Button1.ForeColor
        ' Checking one word-mode box fires its handler, which unchecks the other box and writes
        ' Config.SearchAllWords again with the value just read. This happens even while Loading is
        ' set.
        If Config.SearchAllWords Then
            cbxAllWords.Checked = True
        Else
            cbxExact.Checked = True
        End If

        ' One bold font is shared by all the listed controls, sized at 11 points multiplied by
        ' FontCorrection. A control left out of this list keeps its designer font.
        X = New Font("Microsoft Sans Serif", 11 * FontCorrection, FontStyle.Bold)

        Label1.Font = X
        cbxArtist.Font = X
        cbxTitle.Font = X
        cbxDiskID.Font = X
        cbxGenre.Font = X
        cbxFileName.Font = X
        cbxSetAll.Font = X
        Label2.Font = X
        cbxExact.Font = X
        cbxAllWords.Font = X
        Button1.Font = X
        Label3.Font = X
        btnSetDefault.Font = X
        chkEnhancedFilter.Font = X
        chkUseLegacySearch.Font = X
        btnRebuildSearch_db.Font = X
        ' Cleared last, so that only the user's clicks after Load write through to frmMain and
        ' Search_Options.
        Loading = False
    End Sub

    ''' <summary>
    ''' Saves only the four BGM and enhanced-filter options. The field toggles, word mode and legacy
    ''' search were already stored as they changed. Closing the form any other way keeps those
    ''' changes but drops edits to these four boxes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Search_Options.BGMSearchAll = cbxBGMSearchAll.Checked
        Search_Options.BGM_in_Main = cbxBGM_in_Main.Checked
        Search_Options.Main_in_BGM = cbxMain_in_BGM.Checked
        Search_Options.EnhancedFilter = chkEnhancedFilter.Checked
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps cbxSetAll consistent: unchecking a field clears it, and checking the last unchecked
    ''' field sets it. Outside Load, the field's frmMain menu item and Search_Options entry follow
    ''' the box, with the entry stored as the string "True" or "False". Image index 0 marks checked
    ''' and 1 unchecked, even during Load. The other four field handlers follow the same pattern for
    ''' their own field.
    ''' </summary>
    Private Sub cbxArtist_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxArtist.CheckedChanged
        ' Example: with all six boxes checked, unchecking Artist clears cbxSetAll. That handler
        ' then only swaps its own image, so the other four fields stay checked.
        If cbxArtist.Checked = False And cbxSetAll.Checked = True Then
            cbxSetAll.Checked = False
        ElseIf cbxSetAll.Checked = False And cbxArtist.Checked = True And cbxDiskID.Checked = True And cbxFileName.Checked = True And cbxGenre.Checked = True And cbxTitle.Checked = True Then
            cbxSetAll.Checked = True
        End If
        If Not Loading Then
            frmMain.mnuSearchArtist.Checked = cbxArtist.Checked
            If cbxArtist.Checked = True Then
                Search_Options.Artist = "True"
            Else
                Search_Options.Artist = "False"
            End If
        End If
        If cbxArtist.Checked = True Then
            cbxArtist.ImageIndex = 0
        Else
            cbxArtist.ImageIndex = 1
        End If
    End Sub

    Private Sub cbxTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTitle.CheckedChanged
        If cbxTitle.Checked = False And cbxSetAll.Checked = True Then
            cbxSetAll.Checked = False
        ElseIf cbxSetAll.Checked = False And cbxArtist.Checked = True And cbxDiskID.Checked = True And cbxFileName.Checked = True And cbxGenre.Checked = True And cbxTitle.Checked = True Then
            cbxSetAll.Checked = True
        End If
        If Not Loading Then
            frmMain.mnuSearchTitle.Checked = cbxTitle.Checked
            If cbxTitle.Checked = True Then
                Search_Options.Title = "True"
            Else
                Search_Options.Title = "False"
            End If
        End If
        If cbxTitle.Checked = True Then
            cbxTitle.ImageIndex = 0
        Else
            cbxTitle.ImageIndex = 1
        End If
    End Sub

    Private Sub cbxDiskID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxDiskID.CheckedChanged
        If cbxDiskID.Checked = False And cbxSetAll.Checked = True Then
            cbxSetAll.Checked = False
        ElseIf cbxSetAll.Checked = False And cbxArtist.Checked = True And cbxDiskID.Checked = True And cbxFileName.Checked = True And cbxGenre.Checked = True And cbxTitle.Checked = True Then
            cbxSetAll.Checked = True
        End If
        If Not Loading Then
            frmMain.mnuSearchDiskID.Checked = cbxDiskID.Checked
            If cbxDiskID.Checked = True Then
                Search_Options.DiskID = "True"
            Else
                Search_Options.DiskID = "False"
            End If
        End If
        If cbxDiskID.Checked = True Then
            cbxDiskID.ImageIndex = 0
        Else
            cbxDiskID.ImageIndex = 1
        End If
    End Sub
    Private Sub cbxGenre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxGenre.CheckedChanged
        If cbxGenre.Checked = False And cbxSetAll.Checked = True Then
            cbxSetAll.Checked = False
        ElseIf cbxSetAll.Checked = False And cbxArtist.Checked = True And cbxDiskID.Checked = True And cbxFileName.Checked = True And cbxGenre.Checked = True And cbxTitle.Checked = True Then
            cbxSetAll.Checked = True
        End If
        If Not Loading Then
            frmMain.mnuSearchGenre.Checked = cbxGenre.Checked
            If cbxGenre.Checked = True Then
                Search_Options.Genre = "True"
            Else
                Search_Options.Genre = "False"
            End If
        End If
        If cbxGenre.Checked = True Then
            cbxGenre.ImageIndex = 0
        Else
            cbxGenre.ImageIndex = 1
        End If

    End Sub
    Private Sub cbxFileName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxFileName.CheckedChanged
        If cbxFileName.Checked = False And cbxSetAll.Checked = True Then
            cbxSetAll.Checked = False
        ElseIf cbxSetAll.Checked = False And cbxArtist.Checked = True And cbxDiskID.Checked = True And cbxFileName.Checked = True And cbxGenre.Checked = True And cbxTitle.Checked = True Then
            cbxSetAll.Checked = True
        End If
        If Not Loading Then
            frmMain.mnuSearchFilename.Checked = cbxFileName.Checked
            If cbxFileName.Checked = True Then
                Search_Options.File_Name = "True"
            Else
                Search_Options.File_Name = "False"
            End If
        End If
        If cbxFileName.Checked = True Then
            cbxFileName.ImageIndex = 0
        Else
            cbxFileName.ImageIndex = 1
        End If

    End Sub

    ''' <summary>
    ''' Only the checked state drives the five fields. Each field that becomes newly checked runs
    ''' its own handler, which writes its menu item and option outside Load. Unchecking only swaps
    ''' the image, because the field handlers uncheck cbxSetAll. Clearing every field here would
    ''' make unchecking a single field clear all the others too.
    ''' </summary>
    Private Sub cbxSetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSetAll.CheckedChanged
        If cbxSetAll.Checked = True Then
            cbxArtist.Checked = True
            cbxDiskID.Checked = True
            cbxFileName.Checked = True
            cbxTitle.Checked = True
            cbxGenre.Checked = True
            cbxSetAll.ImageIndex = 0
        Else
            cbxSetAll.ImageIndex = 1
        End If

    End Sub

    ''' <summary>
    ''' Checking either word-mode box unchecks the other and stores the choice in
    ''' Config.SearchAllWords at once. Unchecking a box only swaps its image, so the stored mode
    ''' follows whichever box was last checked.
    ''' </summary>
    Private Sub cbxExact_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxExact.CheckedChanged
        If cbxExact.Checked = True Then
            cbxExact.ImageIndex = 0
            cbxAllWords.Checked = False
            Config.SearchAllWords = False
        Else
            cbxExact.ImageIndex = 1
        End If
    End Sub

    Private Sub cbxAllWords_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxAllWords.CheckedChanged
        If cbxAllWords.Checked = True Then
            cbxAllWords.ImageIndex = 0
            cbxExact.Checked = False
            Config.SearchAllWords = True
        Else
            cbxAllWords.ImageIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' These three BGM handlers and the enhanced-filter handler only swap images. Their values
    ''' reach Search_Options only through Button1_Click.
    ''' </summary>
    Private Sub cbxBGMSearchAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxBGMSearchAll.CheckedChanged
        If cbxBGMSearchAll.Checked = True Then

            cbxBGMSearchAll.ImageIndex = 0
        Else
            cbxBGMSearchAll.ImageIndex = 1
        End If
    End Sub

    Private Sub cbxBGM_in_Main_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxBGM_in_Main.CheckedChanged
        If cbxBGM_in_Main.Checked = True Then
            cbxBGM_in_Main.ImageIndex = 0
        Else
            cbxBGM_in_Main.ImageIndex = 1
        End If
    End Sub

    Private Sub cbxMain_in_BGM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMain_in_BGM.CheckedChanged
        If cbxMain_in_BGM.Checked = True Then
            cbxMain_in_BGM.ImageIndex = 0
        Else
            cbxMain_in_BGM.ImageIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the three option panels and the defaults button together.
    ''' chkEnhancedFilter copies btnSetDefault's state afterwards, so all five follow this one
    ''' switch. Image index 4 is used while checked and 3 while unchecked.
    ''' </summary>
    Private Sub cbxUnlock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxUnlock.CheckedChanged
        If cbxUnlock.Checked = True Then
            cbxUnlock.ImageIndex = 4
            Panel1.Enabled = True
            Panel3.Enabled = True
            Panel4.Enabled = True
            btnSetDefault.Enabled = True
        Else
            cbxUnlock.ImageIndex = 3
            Panel1.Enabled = False
            Panel3.Enabled = False
            Panel4.Enabled = False
            btnSetDefault.Enabled = False
        End If
        chkEnhancedFilter.Enabled = btnSetDefault.Enabled
    End Sub

    ''' <summary>
    ''' Works through the cascades. Checking cbxAllWords writes Config.SearchAllWords, and checking
    ''' cbxSetAll checks all five fields, whose handlers update frmMain and Search_Options.
    ''' cbxBGMSearchAll is only cleared on screen and is saved later by Button1. A box already in
    ''' its target state raises no CheckedChanged, so nothing is written for it.
    ''' </summary>
    Private Sub btnSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDefault.Click
        'this will be the most populair combination of options believed to suite the average user.
        cbxAllWords.Checked = True
        cbxSetAll.Checked = True
        cbxBGMSearchAll.Checked = False
    End Sub

    Private Sub chkEnhancedFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnhancedFilter.CheckedChanged
        If chkEnhancedFilter.Checked Then
            chkEnhancedFilter.ImageIndex = 0
        Else
            chkEnhancedFilter.ImageIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Fills the panel with a vertical gradient from black at the top to the form's BackColor at
    ''' the bottom. The rectangle uses the form's size, not the panel's, which matches how Load
    ''' sizes Panel2 to the form. Using disposes the brush after each paint.
    ''' </summary>
    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        Using b As Brush = New Drawing2D.LinearGradientBrush(r, Color.Black, Me.BackColor, Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(b, r)
        End Using
    End Sub

    Private Sub btnRebuildSearch_db_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRebuildSearch_db.Click
        ' The rebuild runs in frmMain. This form only gates the button through Timer1 and the
        ' legacy-search box.
        frmMain.RebuildSearchDB()
    End Sub

    ''' <summary>
    ''' Legacy search turns off the rebuild button and Timer1. Otherwise Timer1 runs and sets the
    ''' button's state on each tick. Config.UseLegacySearch is written at once, not on Button1.
    ''' </summary>
    Private Sub cbxUseLegacySearch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseLegacySearch.CheckedChanged
        If chkUseLegacySearch.Checked Then
            chkUseLegacySearch.ImageIndex = 0
            btnRebuildSearch_db.Enabled = False
        Else
            chkUseLegacySearch.ImageIndex = 1
            btnRebuildSearch_db.Enabled = True
        End If
        Config.UseLegacySearch = chkUseLegacySearch.Checked
        Timer1.Enabled = Not chkUseLegacySearch.Checked
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' If a tick arrives while legacy search is checked, the rebuild button stays off.
        ' Otherwise the button is enabled only while frmMain.IsSearchBusy returns False, so a
        ' rebuild cannot be started while a search is running.
        If chkUseLegacySearch.Checked Then
            If btnRebuildSearch_db.Enabled Then
                btnRebuildSearch_db.Enabled = False
            End If
        Else
            btnRebuildSearch_db.Enabled = Not frmMain.IsSearchBusy()
        End If
    End Sub
End Class
