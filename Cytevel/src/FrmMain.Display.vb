''' <summary>
''' The main window's display and settings: font size and bold, skins, the config button and
''' menu, the second screen (Form3) with its ticker, the maximise button, the resize grip, the
''' tools button and the update check.
''' </summary>
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Fonts and skins"

    ''' <summary>
    ''' mnuFont8 to mnuFont16 carry their size in their name.
    ''' </summary>
    Private Sub mnuFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFont8.Click, mnuFont9.Click, mnuFont10.Click, mnuFont12.Click, mnuFont14.Click, mnuFont16.Click
        Config.FontSize = CInt(Mid(CType(sender, ToolStripMenuItem).Name, 8))
        UpdateTextSize()
        SaveConfigXMLData()
    End Sub

    Private Sub BoldToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BoldToolStripMenuItem.Click
        Config.FontBold = Not Config.FontBold
        BoldToolStripMenuItem.Checked = Config.FontBold
        UpdateTextSize()
        SaveConfigXMLData()
    End Sub

    ''' <summary>
    ''' The skin items in Skin order: 0 Blue, 1 Simple Orange, 2 Aria. The fonts go first, as at
    ''' start-up, since LoadGraphics scales by the font correction UpdateTextSize sets.
    ''' </summary>
    Private Sub mnuSkin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSkinDefault.Click, mnuSkinSimpleOrange.Click, mnuAriaBlue.Click
        Skin = Array.IndexOf(SkinItems(), sender)
        ShowSkinChecks()
        UpdateTextSize()
        LoadGraphics()
        SaveConfigXMLData()
    End Sub

    Private Function SkinItems() As ToolStripMenuItem()
        Return New ToolStripMenuItem() {mnuSkinDefault, mnuSkinSimpleOrange, mnuAriaBlue}
    End Function

    Private Sub ShowSkinChecks()
        Dim Items As ToolStripMenuItem() = SkinItems()
        For i As Integer = 0 To Items.Length - 1
            Items(i).Checked = i = Skin
        Next
    End Sub

#End Region

#Region "Config button and menu"

    ''' <summary>
    ''' The button drops the config menu down beneath it (a right click opens it too, as its
    ''' ContextMenuStrip).
    ''' </summary>
    Private Sub cmdConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConfig.Click
        cmsConfig.Show(cmdConfig, 0, cmdConfig.Height)
    End Sub

    ''' <summary>
    ''' Ticks the menu's display and option items from Config each time it opens.
    ''' </summary>
    Private Sub cmsConfig_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsConfig.Opening
        For Each Item As ToolStripMenuItem In New ToolStripMenuItem() {mnuFont8, mnuFont9, mnuFont10, mnuFont12, mnuFont14, mnuFont16}
            Item.Checked = Item.Name = "mnuFont" & Config.FontSize
        Next
        BoldToolStripMenuItem.Checked = Config.FontBold
        ShowSkinChecks()
        mnuScreen2Windowed.Checked = Config.Screen2InWindow
        MnuDisableAutomaticFileChecking.Checked = Config.DisableAutomaticFileChecking
    End Sub

    Private Sub mnuConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConfig.Click
        frmConfig.Show()
        frmConfig.BringToFront()
    End Sub

    ''' <summary>
    ''' The output screen's slides, ticker messages and singer list (Ticker_Backgrounds.xml).
    ''' </summary>
    Private Sub cmsOutputScreenLanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsOutputScreenLanguage.Click
        frmBackgroundImageAndTicker.Show()
        frmBackgroundImageAndTicker.BringToFront()
    End Sub

    ''' <summary>
    ''' The Tools button drops down the Utilities menu (backup and restore, file manager).
    ''' </summary>
    Private Sub cmdTools_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTools.Click
        mnuUtilities.DropDown.Show(cmdTools, 0, cmdTools.Height)
    End Sub

#End Region

#Region "Second screen"

    Private Sub ChkScreen2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkScreen2.CheckedChanged
        ' Only Aria and Simple Orange show the screen 2 icon; Blue shows the caption.
        If Skin <> 0 And imgMin_Max_Exit_Menu.Images.Count > 8 Then ChkScreen2.Image = imgMin_Max_Exit_Menu.Images(If(ChkScreen2.Checked, 8, 7))
        If ChkScreen2.Checked Then
            ShowScreen2()
        Else
            Form3.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Opens Form3 in a window (Config.Screen2InWindow) or maximised on the second monitor, the
    ''' first one when there is no other, with the deck's engine for its video, the next-up
    ''' singers and the ticker.
    ''' </summary>
    Private Sub ShowScreen2()
        Form3.audioDjStudio1 = AudioDjStudio1
        Form3.WindowState = FormWindowState.Normal
        If Not Config.Screen2InWindow Then
            Dim Output As Screen = Screen.PrimaryScreen
            For Each Monitor As Screen In Screen.AllScreens
                If Not Monitor.Primary Then Output = Monitor : Exit For
            Next
            Form3.StartPosition = FormStartPosition.Manual
            Form3.Location = Output.WorkingArea.Location
            Form3.WindowState = FormWindowState.Maximized
        End If
        Form3.Show()
        Form3.picVideoBox.Visible = picbxVideo.Visible
        RefreshTicker()
        TickerTimer.Enabled = Config.TickerEnable
        UpdateSingers()
    End Sub

    ''' <summary>
    ''' The deck's video and graphics show on screen 2 while they show in the preview.
    ''' </summary>
    Private Sub picbxVideo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picbxVideo.VisibleChanged
        If ChkScreen2.Checked Then Form3.picVideoBox.Visible = picbxVideo.Visible
    End Sub

    Private Sub mnuScreen2Windowed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScreen2Windowed.Click
        mnuScreen2Windowed.Checked = Not mnuScreen2Windowed.Checked
        Config.Screen2InWindow = mnuScreen2Windowed.Checked
        SaveConfigXMLData()
        If ChkScreen2.Checked Then ShowScreen2()
    End Sub

    ''' <summary>
    ''' The skin's button states: Blue uses the wide images for this button, the others the
    ''' small ones (as LoadGraphics does); 0 normal, 1 down, 2 mouse over.
    ''' </summary>
    Private Sub SetScreen2ButtonImage(ByVal Index As Integer)
        Dim Images As ImageList = If(Skin = 0, ButtonImageListWide, ButtonImageList)
        If Images.Images.Count > Index Then ChkScreen2.BackgroundImage = Images.Images(Index)
    End Sub

    Private Sub ChkScreen2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChkScreen2.MouseDown
        SetScreen2ButtonImage(1)
    End Sub

    Private Sub ChkScreen2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkScreen2.MouseHover
        SetScreen2ButtonImage(2)
        ToolTip1.SetToolTip(ChkScreen2, UI_Messages.Screen2)
    End Sub

    Private Sub ChkScreen2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkScreen2.MouseLeave
        SetScreen2ButtonImage(0)
    End Sub

    ''' <summary>
    ''' Scrolls screen 2's ticker to the left. Once its text has gone off the left edge it starts
    ''' again from the right, measured afresh (Form3 makes it text plus one screen wide) and with
    ''' the rotation brought up to date when the message lists the singers.
    ''' </summary>
    Private Sub TickerTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TickerTimer.Tick
        If Not ChkScreen2.Checked Then Exit Sub
        With Form3.txtBtmTicker
            .Left -= 2
            If .Left + .Width < Form3.Width Then
                If InStr(LastTickerMessage, "{SingerList}") <> 0 Then RefreshTicker()
                .Width = .PreferredWidth + Form3.Width
                .Left = Form3.Width
            End If
        End With
    End Sub

#End Region

#Region "Window"

    ''' <summary>
    ''' The grip in the corner sizes the window by the mouse's travel, unless the default size is
    ''' locked (Config.DefaultSizeLock).
    ''' </summary>
    Private Sub pbxGrip_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGrip.MouseDown
        GripDrag = e.Button = MouseButtons.Left And Not Config.DefaultSizeLock And WindowState = FormWindowState.Normal
        InitialSizeX = e.X
        InitialSizeY = e.Y
    End Sub

    Private Sub pbxGrip_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGrip.MouseMove
        If Not GripDrag Then Exit Sub
        Width += e.X - InitialSizeX
        Height += e.Y - InitialSizeY
        ResizeMe()
    End Sub

    Private Sub pbxGrip_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGrip.MouseUp
        GripDrag = False
    End Sub

#End Region

#Region "Updates"

    ''' <summary>
    ''' Offers the full release and the beta from their addresses in the settings; a button is
    ''' enabled only when its file is there. frmUpdate downloads the chosen one.
    ''' </summary>
    Private Sub mnuCheckForUpdates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCheckForUpdates.Click
        Cursor = Cursors.WaitCursor
        ShowUpdate(frmUpdate.btnFull, frmUpdate.lblFullVersion, frmUpdate.lblFullReleasePath, My.Settings.UpdateFullReleaseURL)
        ShowUpdate(frmUpdate.btnBetaBugFix, frmUpdate.lblBetaBugFixVersion, frmUpdate.lblBetaBugFixPath, My.Settings.UpdateBetaURL)
        Cursor = Cursors.Default
        frmUpdate.Show()
    End Sub

    Private Sub ShowUpdate(ByVal Download As Button, ByVal Version As Label, ByVal PathLabel As Label, ByVal URL As String)
        PathLabel.Text = URL
        Download.Enabled = WebPathExists(URL)
        Version.Text = If(Download.Enabled, GetFileName(URL), "No update available")
    End Sub

#End Region

End Class
