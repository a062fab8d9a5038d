' Applies one of three skins to the main form's controls in a single pass, keyed on the Skin
' value: 2 for the dark Aria layout, 1 for the grey and orange layout, 0 for the standard blue
' one. Each branch repositions and resizes controls, moves a few of them between the form,
' pnl_K_Controls, pnlK_Deck and pnlMplex, loads bitmaps from the Grafix folder under the
' application directory into the form's image lists, and then points buttons at entries in those
' lists by index. Buttons pick images by list position, so the order in which each list is filled
' is a contract with any code that later sets ImageIndex. The shared tail after the switch
' (AddStripToCollection, ResizeMe, ResetTempo, SetVolume1) runs only when a branch finishes
' without error. Any load failure jumps to the Catch, which reports it and leaves the form partly
' reskinned.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each branch re-sets most of the properties the skins share, including visibility flags such
    ''' as Rewind1.Visible and BtnOffset.Visible that another skin may have changed. Some properties
    ''' are touched by only one branch and carry over from the previous skin, for example
    ''' lblKey.Image, which only skin 1 assigns. A Skin value other than 0, 1 or 2 matches no Case,
    ''' so only the steps before the Try and the shared tail after End Select run.
    ''' </summary>
    Private Sub LoadGraphics()
        ' Load the GRAPHIKS depending on ModData.Skin value
        LogFile(">Loading Graphics")
        ' Set outside the Try and outside the skin switch, so both audio-stream radio buttons lose
        ' their flat border in every skin, including an unrecognised Skin value. FlatAppearance
        ' settings only take effect while a button's FlatStyle is Flat, which this method never
        ' sets.
        rdoAudioStreamA.FlatAppearance.BorderSize = 0
        rdoAudioStreamB.FlatAppearance.BorderSize = 0
        ' Both captions are restored from UI_Messages before the switch because branches may blank
        ' them: Aria clears CmdLoadNextSinger's text and skins 1 and 2 clear ChkScreen2's, while
        ' skin 0 writes the Screen2 text back itself. Resetting first means switching from Aria to
        ' skin 0 or 1 brings the Load Next Singer caption back.
        CmdLoadNextSinger.Text = UI_Messages.LoadNextSingerButtonText
        ChkScreen2.Text = UI_Messages.Screen2ButtonText

        ' Everything from here to the shared tail runs inside one Try, so a single missing or
        ' unreadable bitmap stops all remaining skin setup; controls already changed keep their
        ' new values.
        Try 'Graphics on the top tiles
            ' Each branch writes absolute pixel positions relative to a control's current Parent,
            ' so wherever a branch moves a control to another container it does so before setting
            ' Left and Top, as the reparenting lines below do.
            Select Case Skin '0 = Blue Skin, 1 = Different Skin, 2 = Aria Skin
                ' Aria layout: a larger 601 by 254 control panel drawn from the Aria folder,
                ' readouts in RGB (1, 128, 218) blue, and most buttons given blank bitmaps and
                ' transparent colours so the panel's background artwork shows through them.
                Case 2
                    ' Aria Skin
                    CmdLoadNextSinger.Text = ""
                    ' Panel geometry differs per skin: Aria is 601 by 254 at (9, 16), skins 0 and
                    ' 1 are 574 by 229 at (15, 48). Every child coordinate below is measured from
                    ' this panel's top-left corner when the child belongs to it.
                    pnl_K_Controls.Width = 601
                    pnl_K_Controls.Height = 254
                    pnl_K_Controls.Top = 16
                    pnl_K_Controls.Left = 9
                    ' The progress bar sits near the top under the title in Aria, spanning x 13 to
                    ' 382, whereas skins 0 and 1 put it along the panel's bottom edge at y 216.
                    pbxKPlayerProgbar.Top = 71
                    pbxKPlayerProgbar.Left = 13
                    pbxKPlayerProgbar.Width = 369
                    pbxKPlayerProgbar.Height = 10
                    pbxKPlayerProgbar.BackColor = Color.FromArgb(0, 0, 64)
                    pbxKPlayerProgbar.BorderStyle = BorderStyle.None
                    ' Both meters are placed here; each line names its control in full, so
                    ' Background_VU is set even though the With names Meter_VU. Aria makes
                    ' Meter_VU 10 by 100 at x 525 and Background_VU a 10 by 131 bar at x 9.
                    With Meter_VU
                        Meter_VU.Top = 105
                        Meter_VU.Left = 525
                        Meter_VU.Width = 10
                        Meter_VU.Height = 100
                        Background_VU.Top = 63
                        Background_VU.Left = 9
                        Background_VU.Height = 131
                        Background_VU.Width = 10
                    End With 'VU Meter

                    ' Form background for Aria is (30, 30, 30); skin 1 uses (60, 60, 60) and skin
                    ' 0 leaves the form colour unchanged.
                    Me.BackColor = Color.FromArgb(30, 30, 30)
                    ' Paths are built by appending a forward-slash relative path to the
                    ' executable's folder, and Windows accepts the mixed separators.
                    ' Image.FromFile throws FileNotFoundException for a missing file and
                    ' OutOfMemoryException for a file GDI+ cannot decode, either of which ends in
                    ' the Catch. The returned Image keeps its file open for as long as it lives,
                    ' so skin files cannot be replaced while the form holds them.
                    pnl_K_Controls.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/main.png")
                    pnlBackgroungPlayer.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/BGM_Player.png")
                    pnlBGMInfo.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/BGM_Player Btm.png")

                    ' The key indicator is hidden in Aria only; skins 0 and 1 turn it back on, and
                    ' skin 1 also gives it the key2.png image.
                    lblKey.Visible = False
                    LabelDurationEff1.Left = 10
                    LabelDurationEff1.Top = 82
                    LabelDurationEff1.Width = 70
                    LabelDurationEff1.Height = 14

                    ' Every font size in this method is a base point size multiplied by a
                    ' correction factor, so a factor of 1.25 turns this 8-point label into 10
                    ' points while the control's pixel box stays 70 by 14.
                    LabelDurationEff1.Font = New Font("Microsoft Sans Serif", 8 * ModData.FontCorrection, FontStyle.Bold)
                    LabelDurationEff1.ForeColor = Color.FromArgb(1, 128, 218)

                    lblMedia.Left = 160
                    lblMedia.Top = 82
                    lblMedia.Width = 70
                    lblMedia.Height = 14
                    lblMedia.Font = New Font("Microsoft Sans Serif", 8 * ModData.FontCorrection, FontStyle.Bold)
                    lblMedia.ForeColor = Color.FromArgb(1, 128, 218)

                    ' Performed1 and lblRemaining share one 30-pixel row at y 100: Performed1 runs
                    ' from x 12 to 104 and lblRemaining starts exactly at 104, so changing one's
                    ' Left or Width without the other makes them overlap or leave a gap.
                    Performed1.Left = 12
                    Performed1.Top = 100
                    Performed1.Width = 92
                    Performed1.Height = 30
                    Performed1.Font = New Font("Microsoft Sans Serif", 14 * fontCorrection, FontStyle.Bold)
                    Performed1.ForeColor = Color.FromArgb(1, 128, 218)

                    lblRemaining.Left = 104
                    lblRemaining.Top = 100
                    lblRemaining.Width = 92
                    lblRemaining.Height = 30
                    lblRemaining.Font = New Font("Microsoft Sans Serif", 14 * fontCorrection, FontStyle.Bold)
                    lblRemaining.ForeColor = Color.FromArgb(1, 128, 218)

                    ' Moved into pnl_K_Controls before positioning, so (295, 123) is measured
                    ' inside the control panel; only the Aria branch moves this label.
                    lblAutoKaraokeRunning.Parent = pnl_K_Controls
                    lblAutoKaraokeRunning.Left = 295
                    lblAutoKaraokeRunning.Top = 123
                    lblAutoKaraokeRunning.Width = 80
                    lblAutoKaraokeRunning.Height = 15
                    lblAutoKaraokeRunning.Font = New Font("Microsoft Sans Serif", 9 * fontCorrection, FontStyle.Regular)
                    lblAutoKaraokeRunning.ForeColor = Color.FromArgb(1, 128, 218)

                    ' The BPM readout sits right of lblRemaining, which ends at x 196, starting at
                    ' x 226 in the same row band as the time labels.
                    LabelBPM1.Left = 226
                    LabelBPM1.Top = 104
                    LabelBPM1.Width = 78
                    LabelBPM1.Height = 23
                    LabelBPM1.Font = New Font("Arial", 12 * ModData.FontCorrection, FontStyle.Bold)
                    LabelBPM1.ForeColor = Color.FromArgb(1, 128, 218)

                    Title1.ForeColor = Color.FromArgb(1, 128, 218)

                    ' The video-position label's colour is set once and copied to the Next Up
                    ' label and the five singer-slot labels, so changing this one line recolours
                    ' the whole group. Aria and skin 1 use (10, 10, 10); skin 0 uses (0, 0, 40).
                    labelVideoPosition.BackColor = Color.FromArgb(10, 10, 10)
                    lblNextUp.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_0.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_1.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_2.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_3.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_4.BackColor = labelVideoPosition.BackColor

                    ' Background of the M-Plex panel; Aria hides that panel near the end of this
                    ' branch, so the colour only matters if the panel is shown again.
                    pnlMplex.BackColor = Color.FromArgb(40, 40, 40)

                    ' The list is cleared before its size changes and before refilling, so index 0
                    ' is this skin's first image rather than a leftover. An ImageList stores each
                    ' added image at ImageSize, here 29 by 29. Slot 0, Small Blank, is the plain
                    ' background handed to most top-row buttons below; slots 1 to 4 hold round and
                    ' rectangle active and mouse-over images.
                    ButtonImageList.Images.Clear()
                    ButtonImageList.ImageSize = New System.Drawing.Size(29, 29)
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Blank.png"))
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Round Active.png"))
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Round MouseOver.png"))
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Rectangle Active.png"))
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Rectangle MouseOver.png"))

                    ' Transport images are 54 by 53, the same size the Aria branch gives
                    ' LoadSound1, Stop1 and Play1, which receive slot 0 (the blank) further down
                    ' so it fills each button exactly.
                    img_Kdeck_Transport.Images.Clear()
                    img_Kdeck_Transport.ImageSize = New System.Drawing.Size(54, 53)
                    img_Kdeck_Transport.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/54x53 Blank.png"))
                    img_Kdeck_Transport.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Large Round Active.png"))
                    img_Kdeck_Transport.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Large Round MouseOver.png"))

                    ' Wide list is 155 by 29 in Aria and 103 by 29 in the other two skins. Slots 0
                    ' and 3 hold the same blank image, with mouse-over and active between them,
                    ' keeping the four-slot layout that the other skins also fill.
                    ButtonImageListWide.Images.Clear()
                    ButtonImageListWide.ImageSize = New System.Drawing.Size(155, 29)
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/blankLarge.png"))
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Large Rectangle MouseOver.png"))
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Large Rectangle Active.png"))
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/blankLarge.png"))


                    ' Large list is 105 by 73, the size the Aria branch gives CmdLoadNextSinger
                    ' further down. Slots 0 and 3 both hold the inactive image, slot 1 mouse-over
                    ' and slot 2 active.
                    ButtonImageListLarge.Images.Clear()
                    ButtonImageListLarge.ImageSize = New System.Drawing.Size(105, 73)
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/head-mic Inactive.png"))
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/head-mic M-Over.png"))
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/head-mic Active.png"))
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/head-mic Inactive.png"))

                    ' Unlike the lists above, imgStart is filled by assigning to existing indexes
                    ' instead of Clear and Add, so it must already hold ten entries when this
                    ' runs; an index past the end throws ArgumentOutOfRangeException and lands in
                    ' the Catch. Slots 0 to 3 are play/pause states, 4 to 6 stop and 7 to 9 next;
                    ' in Aria slot 3 repeats slot 0's file.
                    imgStart.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/PlayPause1Trans.png")
                    imgStart.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/PlayPause2Trans.png")
                    imgStart.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/PlayPause3Trans.png")
                    imgStart.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/PlayPause1Trans.png")
                    imgStart.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Stop1Trans.png")
                    imgStart.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Stop2Trans.png")
                    imgStart.Images(6) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Stop3Trans.png")
                    imgStart.Images(7) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Next1Trans.png")
                    imgStart.Images(8) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Next2Trans.png")
                    imgStart.Images(9) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Next3Trans.png")
                    ' imgCutEnd holds two states; after the switch the method shows slot 1 when
                    ' chkAutoBGM_RemoveSilence is checked and slot 0 when not.
                    imgCutEnd.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/EndCut.png")
                    imgCutEnd.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/EndNoCut.png")

                    ' The shuffle icon is drawn as the background here with a blank image on top;
                    ' skin 1 puts its icon in Image and clears BackgroundImage, and skin 0 sets
                    ' only Image.
                    btnShuffle.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Blank.png")
                    btnShuffle.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Shuffle.png")

                    ' Only slot 0 comes from the Aria folder; slots 1 to 5 load from the "skin 2"
                    ' folder that Skin value 1 also uses, so the Aria skin fails to load if those
                    ' files are missing.
                    ImageList1.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Blank.png") 'LOcked
                    ImageList1.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Lock Black.png") 'UnLocked
                    ImageList1.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Lock Off.png") 'LOck OVer
                    ImageList1.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Loadtrack_Grey.png") 'LOad Grey
                    ImageList1.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Loadtrack_Grey.png") 'LOad Grey
                    ImageList1.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Loadtrack_Grey.png") 'LOad Grey

                    ' PlusMinusList holds three minus/plus pairs at 0/1, 2/3 and 4/5, with even
                    ' slots minus and odd slots plus. Aria fills all three pairs with the same two
                    ' files, while skin 0 fills them grey, blue and red.
                    PlusMinusList.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Minus.png")
                    PlusMinusList.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Plus.png")
                    PlusMinusList.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Minus.png")
                    PlusMinusList.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Plus.png")
                    PlusMinusList.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Minus.png")
                    PlusMinusList.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Plus.png")

                    ' Audio-track images come in two pairs: slots 0 and 1 are the blue track 1 and
                    ' 2 icons, slots 2 and 3 the grey ones.
                    imgAudioTrack.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/1 Blue.png")
                    imgAudioTrack.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/2 Blue.png")
                    imgAudioTrack.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/1 Gray.png")
                    imgAudioTrack.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/2 Gray.png")

                    ' Nine slots are filled for Aria: 1 minimise, 2 maximise, 3 exit, 4 restore, 5
                    ' and 6 background music unchecked and checked, 7 and 8 second screen
                    ' unchecked and checked. Slot 0 is blank here, so cmdConfig shows no menu
                    ' icon, and slots 5 and 6 load the same file, so the background-music button
                    ' looks the same in both states.
                    imgMin_Max_Exit_Menu.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Blank.png")
                    imgMin_Max_Exit_Menu.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Minimize.png")
                    imgMin_Max_Exit_Menu.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Maximize.png")
                    imgMin_Max_Exit_Menu.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Exit.png")
                    imgMin_Max_Exit_Menu.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Restore.png")
                    imgMin_Max_Exit_Menu.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/BGM.png")
                    imgMin_Max_Exit_Menu.Images(6) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/BGM.png")
                    imgMin_Max_Exit_Menu.Images(7) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Blank.png")
                    imgMin_Max_Exit_Menu.Images(8) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Rectangle Active.png")

                    ' imgMinMaxExitBorders is refilled only by this branch (44 by 29: blank,
                    ' active, mouse-over); skins 0 and 1 leave whatever it already held.
                    imgMinMaxExitBorders.Images.Clear()
                    imgMinMaxExitBorders.ImageSize = New System.Drawing.Size(44, 29)
                    imgMinMaxExitBorders.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Blank.png"))
                    imgMinMaxExitBorders.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Medium Active.png"))
                    imgMinMaxExitBorders.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Medium MouseOver.png"))


                    ' Aria removes borders from all top-row and transport buttons; skin 1 keeps a
                    ' 1-pixel border on the top-row buttons and skin 0 removes them.
                    Close1.FlatAppearance.BorderSize = 0
                    CmdMax.FlatAppearance.BorderSize = 0
                    Min1.FlatAppearance.BorderSize = 0
                    ChkBackgroundMusic.FlatAppearance.BorderSize = 0
                    ChkScreen2.FlatAppearance.BorderSize = 0
                    cmdConfig.FlatAppearance.BorderSize = 0
                    cmdHistory.FlatAppearance.BorderSize = 0
                    cmdUserDB.FlatAppearance.BorderSize = 0
                    btnAddCase.FlatAppearance.BorderSize = 0
                    btnAddMusic.FlatAppearance.BorderSize = 0
                    chk_M_Plex.FlatAppearance.BorderSize = 0
                    BtnOffset.FlatAppearance.BorderSize = 0
                    CmdLoadNextSinger.FlatAppearance.BorderSize = 0

                    Play1.FlatAppearance.BorderSize = 0
                    Cue1.FlatAppearance.BorderSize = 0
                    Stop1.FlatAppearance.BorderSize = 0
                    BendDn1.FlatAppearance.BorderSize = 0
                    BendUP1.FlatAppearance.BorderSize = 0
                    ChkTempoLock1.FlatAppearance.BorderSize = 0
                    LoadSound1.FlatAppearance.BorderSize = 0
                    PitchDn1.FlatAppearance.BorderSize = 0
                    PitchUp1.FlatAppearance.BorderSize = 0

                    btnFadeAndStop.FlatAppearance.BorderSize = 0

                    ' Hover colours are dark grey on the window buttons and Transparent on the
                    ' buttons that sit over panel artwork, so hovering those draws no colour of
                    ' the button's own.
                    Close1.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    CmdMax.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    Min1.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    ChkBackgroundMusic.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    ChkBackgroundMusic.FlatAppearance.CheckedBackColor = Color.FromArgb(20, 20, 20)
                    ChkScreen2.FlatAppearance.MouseOverBackColor = Color.Transparent
                    ChkScreen2.FlatAppearance.CheckedBackColor = Color.Transparent
                    cmdConfig.FlatAppearance.MouseOverBackColor = Color.Transparent
                    cmdHistory.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    cmdUserDB.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    btnAddCase.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    btnAddMusic.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    BtnOffset.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    chk_M_Plex.FlatAppearance.MouseOverBackColor = Color.Transparent
                    chk_M_Plex.FlatAppearance.MouseDownBackColor = Color.Transparent

                    ' Border colours are assigned even though the sizes above are 0 for these
                    ' buttons; they only show if a border size is raised.
                    Close1.FlatAppearance.BorderColor = Color.Black
                    CmdMax.FlatAppearance.BorderColor = Color.Black
                    Min1.FlatAppearance.BorderColor = Color.Black
                    ChkBackgroundMusic.FlatAppearance.BorderColor = Color.Black
                    cmdConfig.FlatAppearance.BorderColor = Color.Black
                    cmdHistory.FlatAppearance.BorderColor = Color.Black
                    cmdUserDB.FlatAppearance.BorderColor = Color.Black
                    btnAddCase.FlatAppearance.BorderColor = Color.Black
                    btnAddMusic.FlatAppearance.BorderColor = Color.Black
                    ChkScreen2.FlatAppearance.BorderColor = Color.Black
                    BtnOffset.FlatAppearance.BorderColor = Color.FromArgb(50, 50, 50)
                    CmdLoadNextSinger.FlatAppearance.BorderColor = Color.FromArgb(50, 50, 50)
                    chk_M_Plex.FlatAppearance.BorderColor = Color.FromArgb(20, 20, 20)

                    ' A Transparent ForeColor makes a caption invisible, so icon-only buttons can
                    ' keep text without showing it; the window buttons' DarkOrange text is cleared
                    ' further down anyway.
                    Close1.ForeColor = Color.DarkOrange
                    CmdMax.ForeColor = Color.DarkOrange
                    Min1.ForeColor = Color.DarkOrange
                    ChkBackgroundMusic.ForeColor = Color.Transparent
                    cmdConfig.ForeColor = Color.Transparent
                    cmdHistory.ForeColor = Color.Transparent
                    cmdUserDB.ForeColor = Color.Transparent
                    btnAddCase.ForeColor = Color.FromArgb(1, 128, 218)
                    btnAddMusic.ForeColor = Color.FromArgb(1, 128, 218)
                    ChkScreen2.ForeColor = Color.Transparent
                    BtnOffset.ForeColor = Color.DarkOrange
                    CmdLoadNextSinger.ForeColor = Color.Transparent
                    LblPitch1.ForeColor = Color.DarkOrange
                    chk_M_Plex.ForeColor = Color.Transparent

                    ' RowTemplate styles apply to rows the grids create afterwards; rows already
                    ' in CaseList, SearchList, SingerList or BackgroundMusicList keep the
                    ' selection colour they were built with.
                    CaseList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(1, 128, 218)
                    SearchList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(1, 128, 218)
                    SingerList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(1, 128, 218)
                    BackgroundMusicList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(1, 128, 218)

                    ' Background-music info labels take the Aria blue on a (30, 30, 30) strip
                    ' matching the form background.
                    lblBMP_Artist_Title.BackColor = Color.FromArgb(30, 30, 30)
                    lblBMP_Artist_Title.ForeColor = Color.FromArgb(1, 128, 218)
                    BackgroundPerformed.ForeColor = Color.FromArgb(1, 128, 218)
                    LblBackgroundBPM1.ForeColor = Color.FromArgb(1, 128, 218)
                    lblBackgroundRemaining.ForeColor = Color.FromArgb(1, 128, 218)
                    LblBackgroundExt.ForeColor = Color.FromArgb(1, 128, 218)

                    ' A Transparent BackColor makes each button paint its parent's background,
                    ' which lets the Aria panel artwork show through the button areas.
                    Close1.BackColor = Color.Transparent
                    CmdMax.BackColor = Color.Transparent
                    Min1.BackColor = Color.Transparent
                    ChkBackgroundMusic.BackColor = Color.Transparent
                    cmdConfig.BackColor = Color.Transparent
                    cmdHistory.BackColor = Color.Transparent
                    cmdUserDB.BackColor = Color.Transparent
                    btnAddCase.BackColor = Color.Transparent
                    btnAddMusic.BackColor = Color.Transparent
                    BtnOffset.BackColor = Color.Transparent
                    lblOffsetNum.BackColor = Color.Transparent
                    CmdLoadNextSinger.BackColor = Color.Transparent

                    Play1.ImageIndex = 1

                    ' Window buttons draw the blank ButtonImageList slot 0 as background and an
                    ' icon from imgMin_Max_Exit_Menu on top: slot 3 for close, 2 for maximise, 1
                    ' for minimise. Their text is cleared so no caption draws over the icon.
                    Close1.BackgroundImage = ButtonImageList.Images(0)
                    Close1.Image = imgMin_Max_Exit_Menu.Images(3)
                    Close1.Text = ""
                    CmdMax.BackgroundImage = ButtonImageList.Images(0)
                    CmdMax.Image = imgMin_Max_Exit_Menu.Images(2)
                    CmdMax.Text = ""
                    Min1.BackgroundImage = ButtonImageList.Images(0)
                    Min1.Image = imgMin_Max_Exit_Menu.Images(1)
                    Min1.Text = ""
                    ChkBackgroundMusic.BackgroundImage = ButtonImageList.Images(0)
                    ' The icon follows the check state at load time, so reapplying the skin while
                    ' background music is on picks slot 6.
                    If ChkBackgroundMusic.Checked = True Then
                        ChkBackgroundMusic.Image = imgMin_Max_Exit_Menu.Images(6)
                    Else
                        ChkBackgroundMusic.Image = imgMin_Max_Exit_Menu.Images(5)
                    End If

                    ChkBackgroundMusic.Text = ""
                    ' cmdConfig gets slot 0, which in Aria is the blank image and in the other
                    ' skins the Menu icon.
                    cmdConfig.BackgroundImage = ButtonImageList.Images(0)
                    cmdConfig.Image = imgMin_Max_Exit_Menu.Images(0)
                    cmdConfig.Text = ""
                    cmdHistory.BackgroundImage = ButtonImageList.Images(0)
                    cmdUserDB.BackgroundImage = ButtonImageList.Images(0)
                    btnAddCase.BackgroundImage = ButtonImageList.Images(0)
                    btnAddMusic.BackgroundImage = ButtonImageList.Images(0)
                    BtnOffset.BackgroundImage = ButtonImageList.Images(0)
                    lblOffsetNum.BackgroundImage = ButtonImageList.Images(0)
                    CmdLoadNextSinger.BackgroundImage = ButtonImageList.Images(0)
                    ChkScreen2.BackgroundImage = ButtonImageList.Images(0)

                    ' Same pattern for the second-screen toggle: slot 8 when checked, slot 7
                    ' otherwise.
                    If ChkScreen2.Checked = True Then
                        ChkScreen2.Image = imgMin_Max_Exit_Menu.Images(8)
                    Else
                        ChkScreen2.Image = imgMin_Max_Exit_Menu.Images(7)
                    End If
                    ChkScreen2.Text = ""


                    ' Loaded straight from file rather than through an image list, so these two
                    ' buttons have no alternate states to index.
                    cmdUserDB.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/SingerDatabase.png")
                    cmdHistory.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/History 16.png")

                    ' Each meter gets a back image and a front BarStyleTexture; Aria loads a
                    ' separate long pair for Background_VU, which is 131 pixels tall against
                    ' Meter_VU's 100.
                    Meter_VU.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/VU_Back.png")
                    Meter_VU.BarStyleTexture = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/VU_Front.png")
                    Background_VU.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/VU_Back_Long.png")
                    Background_VU.BarStyleTexture = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/VU_Front_Long.png")

                    ChkBackgroundMusic.FlatAppearance.MouseDownBackColor = Color.FromArgb(64, 64, 64)

                    ' The grip image is per skin: Aria's plain grip, skin 1's orange one and skin
                    ' 0's grey one.
                    pbxGrip.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Grip.png")

                    ' This is the only optional file in the branch: File_Exists is checked first,
                    ' so a missing bullseye leaves pbxAutoKaraokeRunning's previous background
                    ' instead of aborting the skin. Every other file here is loaded unchecked.
                    If File_Exists(My.Application.Info.DirectoryPath & "/Grafix/Aria/BULLSEYE.png", False) = True Then
                        pbxAutoKaraokeRunning.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/BULLSEYE.png")
                    End If

                    ' ChkScreen2 moves into the control panel for Aria and becomes a 29 by 30 icon
                    ' at (417, 3); skin 1 moves it onto the form beside cmdConfig and skin 0 back
                    ' into the panel as a captioned 103 by 29 button.
                    ChkScreen2.Parent = pnl_K_Controls
                    ChkScreen2.Text = ""
                    ChkScreen2.Left = 417
                    ChkScreen2.Top = 3
                    ChkScreen2.Width = 29
                    ChkScreen2.Height = 30
                    ChkScreen2.FlatAppearance.MouseDownBackColor = Color.Transparent

                    ' All three faders show the same knob file in Aria, each loaded as its own
                    ' Image and so each holding its own open handle on FaderKnob.png.
                    picTrackVolume1.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/FaderKnob.png")
                    picTrackVolume1.Left = 536
                    picTrackVolume1.Top = 204
                    picTempoSlider.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/FaderKnob.png")
                    picTempoSlider.Left = 441
                    picTempoSlider.Top = 148
                    PicBackgroundVolume.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/FaderKnob.png")
                    PicBackgroundVolume.Left = 21
                    PicBackgroundVolume.Top = 59

                    ' BtnOffset gets the same box, 103 by 60 at (435, 80), in every skin, but Aria
                    ' and skin 1 hide it later and only skin 0 shows it.
                    BtnOffset.Left = 435
                    BtnOffset.Top = 80
                    BtnOffset.Width = 103
                    BtnOffset.Height = 60
                    ' Load Next Singer becomes a 105 by 73 area at (281, 161), the same size as
                    ' ButtonImageListLarge's images, with transparent hover and press colours.
                    CmdLoadNextSinger.Left = 281
                    CmdLoadNextSinger.Top = 161
                    CmdLoadNextSinger.Width = 105
                    CmdLoadNextSinger.Height = 73
                    CmdLoadNextSinger.FlatAppearance.MouseOverBackColor = Color.Transparent
                    CmdLoadNextSinger.FlatAppearance.MouseDownBackColor = Color.Transparent
                    ' Tempo range readout at (425, 218), 61 by 24, below the tempo fader knob
                    ' placed at (441, 148).
                    TempoRange1.Left = 425
                    TempoRange1.Top = 218
                    TempoRange1.Width = 61
                    TempoRange1.Height = 24

                    TempoRange1.Font = New Font("Microsoft Sans Serif", 10 * ModData.FontCorrection, FontStyle.Bold)
                    TempoRange1.ForeColor = Color.FromArgb(1, 128, 218)

                    LblTempo1.Left = 465
                    LblTempo1.Top = 138
                    LblTempo1.Width = SWP_REFRESH
                    LblTempo1.Height = SWP_FRAMECHANGED
                    LblTempo1.Font = New Font("Microsoft Sans Serif", 8 * ModData.FontCorrection, FontStyle.Bold)
                    LblTempo1.ForeColor = Color.FromArgb(1, 128, 218)

                    ' Aria's database and history buttons are 29-pixel squares like its other
                    ' small icons; skins 0 and 1 make them 26 by 25.
                    cmdUserDB.Width = 29
                    cmdUserDB.Height = 29
                    cmdHistory.Width = 29
                    cmdHistory.Height = 29
                    ' The two bend buttons are small 14-pixel targets in Aria, at (466, 88) and
                    ' (469, 202). BendDn1 is sent behind its siblings, so any sibling overlapping
                    ' it is drawn and clicked on top.
                    BendDn1.Left = 466
                    BendDn1.Top = 88
                    BendDn1.Width = 14
                    BendDn1.Height = 14
                    BendDn1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    BendDn1.FlatAppearance.MouseDownBackColor = Color.Orange
                    BendDn1.SendToBack()
                    BendUP1.Left = 469
                    BendUP1.Top = 202
                    BendUP1.Width = 14
                    BendUP1.Height = 14
                    BendUP1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    BendUP1.FlatAppearance.MouseDownBackColor = Color.Orange

                    ' The tempo-lock toggle moves to the panel's top row at (296, 5), beside the
                    ' pitch buttons at x 327 and 357, all 29 pixels square.
                    ChkTempoLock1.Left = 296
                    ChkTempoLock1.Top = 5
                    ChkTempoLock1.Width = 29
                    ChkTempoLock1.Height = 29
                    ChkTempoLock1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    ChkTempoLock1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    ChkTempoLock1.FlatAppearance.CheckedBackColor = Color.Transparent

                    ' LoadSound1 gets the blank transport bitmap for both Image and
                    ' BackgroundImage, so the button draws nothing of its own over the panel
                    ' artwork; skins 0 and 1 instead bind it to ImageList1 slot 3.
                    LoadSound1.Left = 8
                    LoadSound1.Top = 172
                    LoadSound1.Width = 54
                    LoadSound1.Height = 53
                    LoadSound1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    LoadSound1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    LoadSound1.Image = img_Kdeck_Transport.Images(0)
                    LoadSound1.BackgroundImage = img_Kdeck_Transport.Images(0)

                    ' Rewind and forward are positioned but hidden in Aria; skins 0 and 1 show
                    ' them, so without this Visible line they would stay visible after switching
                    ' from another skin.
                    Rewind1.Left = 269
                    Rewind1.Top = 173
                    Rewind1.Width = 25
                    Rewind1.Height = 29
                    Rewind1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    Rewind1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    Rewind1.Visible = False

                    Forward1.Left = 359
                    Forward1.Top = 173
                    Forward1.Width = 25
                    Forward1.Height = 29
                    Forward1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    Forward1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    Forward1.Visible = False

                    ' The Aria transport row runs along y 172 with 54-pixel buttons: LoadSound1 at
                    ' x 8, btnFadeAndStop 61, Stop1 117, Play1 170 and Cue1 223, each starting
                    ' within two pixels of where the previous one ends.
                    Stop1.Left = 117
                    Stop1.Top = 172
                    Stop1.Width = 54
                    Stop1.Height = 53
                    Stop1.Text = ""
                    Stop1.Image = img_Kdeck_Transport.Images(0)
                    Stop1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    Stop1.FlatAppearance.MouseDownBackColor = Color.Transparent

                    Play1.Left = 170
                    Play1.Top = 172
                    Play1.Width = 54
                    Play1.Height = 53

                    ' The Play button colours are stored in form-level fields as well as applied,
                    ' so this skin's choice remains available after the method returns. In Aria
                    ' all three are Transparent, so switching between them changes nothing
                    ' visible; skin 1 uses green shades.
                    PlayButtonColourDefault = Color.Transparent
                    PlayButtonColourM_Down = Color.Transparent
                    PlayButtonColourFlash = Color.Transparent
                    Play1.BackColor = PlayButtonColourDefault
                    Play1.FlatAppearance.MouseOverBackColor = PlayButtonColourDefault
                    Play1.FlatAppearance.MouseDownBackColor = PlayButtonColourM_Down

                    Play1.Image = img_Kdeck_Transport.Images(0)
                    Play1.BackgroundImage = img_Kdeck_Transport.Images(0)
                    ' Cue1 keeps an empty caption in Aria and its four colour fields are all
                    ' Transparent; skins 0 and 1 set its text to "Cue" instead.
                    Cue1.Left = 223
                    Cue1.Top = 172
                    Cue1.Width = 54
                    Cue1.Height = 53
                    Cue1.Text = ""
                    Cue1.Font = New Font("Arial", 10 * ModData.FontCorrection, FontStyle.Bold)
                    CueButtonForeColourDefault = Color.Transparent
                    CueButtonBackColourDefault = Color.Transparent
                    CueButtonBackColourM_Down = Color.Transparent
                    CueButtonBackColourM_Over = Color.Transparent

                    Cue1.ForeColor = CueButtonForeColourDefault
                    Cue1.BackColor = CueButtonBackColourDefault
                    Cue1.FlatAppearance.MouseOverBackColor = CueButtonBackColourM_Over
                    Cue1.FlatAppearance.MouseDownBackColor = CueButtonBackColourM_Down

                    ' Zoom scales the background bitmap to fit the 54 by 53 button while keeping
                    ' its aspect ratio.
                    btnFadeAndStop.BackgroundImageLayout = ImageLayout.Zoom
                    btnFadeAndStop.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Aria/Small Blank.png")
                    btnFadeAndStop.Visible = True
                    btnFadeAndStop.Left = 61
                    btnFadeAndStop.Top = 172
                    btnFadeAndStop.Width = 54
                    btnFadeAndStop.Height = 53
                    btnFadeAndStop.BackColor = Color.Transparent

                    btnFadeAndStop.FlatAppearance.MouseOverBackColor = Color.Transparent
                    btnFadeAndStop.FlatAppearance.MouseDownBackColor = Color.Transparent

                    ' Both pitch buttons show the blank 29-pixel image as Image and
                    ' BackgroundImage in Aria; skins 0 and 1 bind them to PlusMinusList, slot 0
                    ' for down and 1 for up.
                    PitchDn1.Left = 327
                    PitchDn1.Top = 5
                    PitchDn1.Width = 29
                    PitchDn1.Height = 29
                    PitchDn1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    PitchDn1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    PitchDn1.BackgroundImage = ButtonImageList.Images(0)
                    PitchDn1.Image = ButtonImageList.Images(0)

                    PitchUp1.Left = 357
                    PitchUp1.Top = 5
                    PitchUp1.Width = 29
                    PitchUp1.Height = 29
                    PitchUp1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    PitchUp1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    PitchUp1.BackgroundImage = ButtonImageList.Images(0)
                    PitchUp1.Image = ButtonImageList.Images(0)

                    ' The pitch readout sits in the y 100 row just after the BPM label, which ends
                    ' at x 304, and is right-aligned so the number hugs its right edge at 372.
                    LblPitch1.Left = 309
                    LblPitch1.Top = 100
                    LblPitch1.Width = 63
                    LblPitch1.Height = 30
                    LblPitch1.Font = New Font("Arial", 12 * ModData.FontCorrection, FontStyle.Bold)
                    LblPitch1.TextAlign = ContentAlignment.MiddleRight
                    LblPitch1.ForeColor = Color.FromArgb(1, 128, 218)
                    ' lblKey is given a position though it was hidden at the top of this branch;
                    ' skin 1 uses the same (305, 15).
                    lblKey.Left = 305
                    lblKey.Top = 15
                    ' lblGraphics gets text, font and size here but is hidden later in the branch,
                    ' so none of this shows in Aria.
                    lblGraphics.Left = 422
                    lblGraphics.Top = 16
                    lblGraphics.Text = "Graphics Offset"
                    lblGraphics.Font = New Font("Arial", 8 * ModData.FontCorrection, FontStyle.Regular)
                    lblGraphics.Width = 150
                    lblGraphics.Height = 15

                    BtnOffset.Visible = False
                    ' Aria's graphics-offset buttons draw ImageList1 slot 0, the Aria blank, as
                    ' image and background; skins 0 and 1 bind them to PlusMinusList with 1 for
                    ' increase and 0 for decrease.
                    cmdGraphicsOffsetInc.Left = 556
                    cmdGraphicsOffsetInc.Top = 4
                    cmdGraphicsOffsetInc.Width = 29
                    cmdGraphicsOffsetInc.Height = 30
                    cmdGraphicsOffsetInc.FlatAppearance.MouseOverBackColor = Color.Transparent
                    cmdGraphicsOffsetInc.FlatAppearance.MouseDownBackColor = Color.Transparent
                    cmdGraphicsOffsetInc.BackColor = Color.Transparent
                    cmdGraphicsOffsetInc.Image = ImageList1.Images(0)
                    cmdGraphicsOffsetInc.BackgroundImage = ImageList1.Images(0)

                    cmdGraphicsOffsetDec.Left = 491
                    cmdGraphicsOffsetDec.Top = 4
                    cmdGraphicsOffsetDec.Width = 29
                    cmdGraphicsOffsetDec.Height = 30
                    cmdGraphicsOffsetDec.FlatAppearance.MouseOverBackColor = Color.Transparent
                    cmdGraphicsOffsetDec.FlatAppearance.MouseDownBackColor = Color.Transparent
                    cmdGraphicsOffsetDec.BackColor = Color.Transparent
                    cmdGraphicsOffsetDec.BackgroundImage = ImageList1.Images(0)
                    cmdGraphicsOffsetDec.Image = ImageList1.Images(0)

                    ' The offset number spans x 516 to 562, overlapping the decrease button (491
                    ' to 520) by 4 pixels and the increase button (556 to 585) by 6. SendToBack
                    ' puts the label beneath both, so clicks in the overlap reach the buttons.
                    lblOffsetNum.Left = 516
                    lblOffsetNum.Top = 13
                    lblOffsetNum.Width = 46
                    lblOffsetNum.Height = 25
                    lblOffsetNum.Font = New Font("Microsoft Sans Serif", 9 * ModData.FontCorrection, FontStyle.Bold)
                    lblOffsetNum.TextAlign = ContentAlignment.MiddleCenter
                    lblOffsetNum.BackColor = Color.Transparent
                    lblOffsetNum.ForeColor = Color.FromArgb(1, 128, 218)
                    lblOffsetNum.SendToBack()

                    'setting the position of the radio buttons for audio streams
                    rdoAudioStreamA.Left = 532
                    ' The two stream selectors sit 22 pixels apart at y 223 in Aria; skins 0 and 1
                    ' place them at (13, 15) and (29, 15), 16 pixels apart.
                    rdoAudioStreamA.Top = 223
                    rdoAudioStreamA.ForeColor = Color.FromArgb(1, 128, 218)
                    rdoAudioStreamA.FlatAppearance.MouseOverBackColor = Color.OrangeRed

                    rdoAudioStreamB.Left = 554
                    rdoAudioStreamB.Top = 223
                    rdoAudioStreamB.ForeColor = Color.FromArgb(1, 128, 218)
                    rdoAudioStreamB.FlatAppearance.MouseOverBackColor = Color.OrangeRed


                    ' setting the position of the Sand picture box 
                    pbxAutoKaraokeRunning.BackColor = Color.FromArgb(45, 45, 45)
                    ' The indicator is 13 by 13 at (553, 187) in Aria and skin 1, and 20 by 20 at
                    ' (542, 187) in skin 0, so its right edge lands at 566 and 562 respectively.
                    pbxAutoKaraokeRunning.Size = New Size(13, 13)
                    pbxAutoKaraokeRunning.Location = New Point(553, 187)
                    lblGraphics.Visible = False

                    ' cmdConfig joins the control panel in Aria; skins 0 and 1 make it a direct
                    ' child of the form. Only its size is set, so its existing Left and Top
                    ' numbers are now read inside the new parent.
                    cmdConfig.Parent = pnl_K_Controls
                    cmdConfig.Width = 29
                    cmdConfig.Height = 29
                    btnAddCase.Height = 29
                    btnAddMusic.Height = 29
                    ChkBackgroundMusic.Height = 29
                    Min1.Height = 29
                    CmdMax.Height = 29
                    Close1.Height = 29

                    ' Title1 moves into pnl_K_Controls in Aria; skins 0 and 1 put it in pnlK_Deck
                    ' at (85, 16).
                    Title1.Parent = pnl_K_Controls
                    Title1.Left = 12
                    Title1.Top = 44
                    Title1.Width = 371
                    Title1.Height = 20
                    Title1.Font = New Font("Microsoft Sans Serif", 12 * ModData.FontCorrection, FontStyle.Bold)

                    ' In Aria the M-Plex toggle and pbK_plxCoach sit in the control panel's top
                    ' row and pnlMplex is hidden; skins 0 and 1 move both back into pnlMplex and
                    ' show it.
                    chk_M_Plex.Parent = pnl_K_Controls
                    chk_M_Plex.ForeColor = Color.Transparent
                    chk_M_Plex.Text = ""
                    chk_M_Plex.Left = 47
                    chk_M_Plex.Top = 4
                    chk_M_Plex.Width = 29
                    chk_M_Plex.Height = 29
                    chk_M_Plex.BackgroundImage = ButtonImageList.Images(0)

                    ' Raises the toggle above its new siblings in the panel so none of them covers
                    ' it.
                    chk_M_Plex.BringToFront()
                    pbK_plxCoach.Parent = pnl_K_Controls
                    pbK_plxCoach.Left = 77
                    pbK_plxCoach.Top = 7
                    pnlMplex.Visible = False


                ' Grey and orange layout: panel images and most icons come from the "skin 2"
                ' folder, accents are DarkOrange, top-row buttons keep a 1-pixel black border and
                ' transport buttons use OrangeRed and Orange for hover and press.
                Case 1
                    'Grey/White Skin
                    pnl_K_Controls.Width = 574
                    ' Same 574 by 229 panel at (15, 48) as skin 0.
                    pnl_K_Controls.Height = 229
                    pnl_K_Controls.Top = 48
                    pnl_K_Controls.Left = 15
                    ' The bar runs along the panel's bottom edge: x 6 to 567 inside the 574-pixel
                    ' panel, y 216 to 226 of its 229 rows.
                    pbxKPlayerProgbar.Top = 216
                    pbxKPlayerProgbar.Left = 6
                    pbxKPlayerProgbar.Width = 561
                    pbxKPlayerProgbar.Height = 10
                    pbxKPlayerProgbar.BackColor = Color.FromArgb(42, 42, 42)
                    pbxKPlayerProgbar.BorderStyle = BorderStyle.None

                    ' config of the vu meters
                    With Meter_VU
                        ' Skins 0 and 1 share one meter layout: two 16 by 174 bars, Meter_VU at
                        ' (52, 30) and Background_VU at (42, 47).
                        Meter_VU.Top = 30
                        Meter_VU.Left = 52
                        Meter_VU.Width = 16
                        Meter_VU.Height = 174
                        Background_VU.Top = 47
                        Background_VU.Left = 42
                        Background_VU.Height = 174
                        Background_VU.Width = 16
                    End With

                    ' changing the positions of the fader tracks
                    PicBackgroundVolume.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/faderchan.png")
                    ' The background-music fader image comes from this skin's folder; the track
                    ' and tempo faders load the same file further down.
                    PicBackgroundVolume.Left = 9
                    PicBackgroundVolume.Top = 42
                    ' Cue1 gets a visible caption in this skin, drawn in Gray on DarkRed as set
                    ' below.
                    Cue1.Text = "Cue"

                    ' Title1 moves into pnlK_Deck before its position is set, so (85, 16) is
                    ' measured inside that panel; BringToFront keeps it above the deck's other
                    ' children, and the offset number is raised the same way.
                    Title1.Parent = pnlK_Deck
                    Title1.Top = 16
                    Title1.Left = 85
                    Title1.BringToFront()
                    lblOffsetNum.BringToFront()

                    'setting the position of the radio buttons for audio streams
                    rdoAudioStreamA.Top = 15
                    rdoAudioStreamA.Left = 13

                    rdoAudioStreamB.Top = 15
                    rdoAudioStreamB.Left = 29

                    ' The graphics label is shown in skins 0 and 1 and hidden in Aria.
                    lblGraphics.Visible = True

                    ' setting the positions of the repeaters, timers and sounds parameter.
                    Performed1.Left = 65
                    ' The time labels stack in a column at x 65: Performed1 at y 36, the duration
                    ' at 67 with height 28, and lblRemaining at 97, each starting just below the
                    ' previous one.
                    Performed1.Top = 36

                    ' The duration readout is white at 14 points here, against Aria's 8-point
                    ' blue.
                    LabelDurationEff1.Left = 65
                    LabelDurationEff1.Top = 67
                    LabelDurationEff1.Width = 92
                    LabelDurationEff1.Height = 28
                    LabelDurationEff1.ForeColor = Color.White
                    LabelDurationEff1.Font = New Font("Microsoft Sans Serif", 14 * ModData.FontCorrection, FontStyle.Bold)

                    lblRemaining.Left = 65
                    lblRemaining.Top = 97

                    ' BPM and media readouts stack at x 75, y 145 and 168, each 74 by 23, so the
                    ' second begins exactly where the first ends (145 + 23 = 168).
                    LabelBPM1.Left = 75
                    LabelBPM1.Top = 145
                    LabelBPM1.Width = 74
                    LabelBPM1.Height = 23
                    LabelBPM1.Font = New Font("Arial", 12 * ModData.FontCorrection, FontStyle.Bold)

                    lblMedia.Left = 75
                    lblMedia.Top = 168
                    lblMedia.Width = 74
                    lblMedia.Height = 23
                    lblMedia.TextAlign = ContentAlignment.MiddleRight
                    lblMedia.Font = New Font("Microsoft Sans Serif", 9 * ModData.FontCorrection, FontStyle.Bold)

                    ' changing the positions of the fader tracks
                    picTrackVolume1.Left = 14
                    ' Track-volume and tempo faders take the same positions in skins 0 and 1: (14,
                    ' 37) and (172, 110).
                    picTrackVolume1.Top = 37
                    picTempoSlider.Left = 172
                    picTempoSlider.Top = 110
                    picTrackVolume1.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/faderchan.png")
                    picTempoSlider.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/faderchan.png")

                    ' Form colour and the three panel backgrounds come from this skin's folder.
                    Me.BackColor = Color.FromArgb(60, 60, 60)
                    pnl_K_Controls.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/main.png")
                    pnlBackgroungPlayer.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/BGM_Player.png")
                    pnlBGMInfo.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/BGM_Player Btm.png")

                    ' Only this branch assigns lblKey an image; the other branches leave whatever
                    ' image it already had.
                    lblKey.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/key2.png")
                    lblKey.Visible = True

                    ' Without a background image the M-Plex toggle shows the letter M, coloured
                    ' DarkOrange a few lines on.
                    chk_M_Plex.Text = "M"
                    chk_M_Plex.BackgroundImage = Nothing

                    ' Tempo, time, BPM and media readouts all take DarkOrange, while Title1 is
                    ' white.
                    TempoRange1.ForeColor = Color.DarkOrange
                    LblTempo1.ForeColor = Color.DarkOrange
                    Performed1.ForeColor = Color.DarkOrange
                    lblRemaining.ForeColor = Color.DarkOrange
                    LabelBPM1.ForeColor = Color.DarkOrange
                    lblMedia.ForeColor = Color.DarkOrange
                    chk_M_Plex.ForeColor = Color.DarkOrange

                    Title1.ForeColor = Color.White

                    labelVideoPosition.BackColor = Color.FromArgb(10, 10, 10)
                    lblNextUp.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_0.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_1.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_2.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_3.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_4.BackColor = labelVideoPosition.BackColor

                    pnlMplex.BackColor = Color.FromArgb(40, 40, 40)

                    ' All four slots hold the same blank file at 58 by 39, so the top-row buttons
                    ' look alike in every slot and only the icon drawn on top differs.
                    ButtonImageList.Images.Clear()
                    ButtonImageList.ImageSize = New System.Drawing.Size(58, 39)
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blank.png"))
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blank.png"))
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blank.png"))
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blank.png"))

                    ' Wide and large lists likewise repeat one blank file in all four slots, at
                    ' 103 by 29 and 103 by 60.
                    ButtonImageListWide.Images.Clear()
                    ButtonImageListWide.ImageSize = New System.Drawing.Size(103, 29)
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blankLarge.png"))
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blankLarge.png"))
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blankLarge.png"))
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blankLarge.png"))

                    ButtonImageListLarge.Images.Clear()
                    ButtonImageListLarge.ImageSize = New System.Drawing.Size(103, 60)
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blankLarge.png"))
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blankLarge.png"))
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blankLarge.png"))
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/blankLarge.png"))

                    ' Transport icons for skins 0 and 1 come from the top-level Grafix folder, in
                    ' the same ten-slot order as Aria: play/pause 0 to 3, stop 4 to 6, next 7 to
                    ' 9.
                    imgStart.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/PlayPauseBlueTrans.png")
                    imgStart.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/PlayPauseGrayTrans.png")
                    imgStart.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/PlayPauseRedTrans.png")
                    imgStart.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/PlayPauseGreenTrans.png")
                    imgStart.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/StopBlueTrans.png")
                    imgStart.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/StopGrayTrans.png")
                    imgStart.Images(6) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/StopRedTrans.png")
                    imgStart.Images(7) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/NextBlueTrans.png")
                    imgStart.Images(8) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/NextGrayTrans.png")
                    imgStart.Images(9) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/NextRedTrans.png")
                    imgCutEnd.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/EndCut.png")
                    imgCutEnd.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/EndNoCut.png")

                    ' Slots 0 and 2 share one file and 3 to 5 all load the grey load icon, so
                    ' LoadSound1's slot 3 looks the same as its neighbours.
                    ImageList1.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Lock Off.png")      'Locked
                    ImageList1.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Lock Black.png")     'UnLocked
                    ImageList1.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Lock Off.png")      'LOck OVer
                    ImageList1.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Loadtrack_Grey.png") 'LOad Grey
                    ImageList1.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Loadtrack_Grey.png") 'LOad Grey
                    ImageList1.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Loadtrack_Grey.png") 'LOad Grey

                    ' Only grey images are used: every minus slot holds Gray- and every plus slot
                    ' Gray+.
                    PlusMinusList.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Gray-.png")
                    PlusMinusList.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Gray+.png")
                    PlusMinusList.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Gray-.png")
                    PlusMinusList.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Gray+.png")
                    PlusMinusList.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Gray-.png")
                    PlusMinusList.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Gray+.png")

                    ' Audio-track pair in dark orange and grey.
                    imgAudioTrack.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/1 Dark Orange.png")
                    imgAudioTrack.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/2 Dark Orange.png")
                    imgAudioTrack.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/1 Gray.png")
                    imgAudioTrack.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/2 Gray.png")

                    ' Unlike Aria, slot 0 is a real menu icon and slots 5/6 and 7/8 load different
                    ' files, so the background-music and second-screen buttons change icon with
                    ' their checked state.
                    imgMin_Max_Exit_Menu.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Menu.png")
                    imgMin_Max_Exit_Menu.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Minimize.png")
                    imgMin_Max_Exit_Menu.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Maximize.png")

                    imgMin_Max_Exit_Menu.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Exit.png")
                    imgMin_Max_Exit_Menu.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Restore.png")
                    imgMin_Max_Exit_Menu.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/BGM.png")
                    imgMin_Max_Exit_Menu.Images(6) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/BGM Active.png")
                    imgMin_Max_Exit_Menu.Images(7) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Screen2.png")
                    imgMin_Max_Exit_Menu.Images(8) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Screen2Active.png")


                    ' The icon moves to Image and the Aria background is cleared, so the shuffle
                    ' button does not draw two images.
                    btnShuffle.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Shuffle.png")
                    btnShuffle.BackgroundImage = Nothing

                    ' Top-row buttons get a 1-pixel border in this skin; BtnOffset,
                    ' CmdLoadNextSinger and the transport and pitch buttons stay borderless.
                    Close1.FlatAppearance.BorderSize = 1
                    CmdMax.FlatAppearance.BorderSize = 1
                    Min1.FlatAppearance.BorderSize = 1
                    ChkBackgroundMusic.FlatAppearance.BorderSize = 1
                    ChkScreen2.FlatAppearance.BorderSize = 1
                    cmdConfig.FlatAppearance.BorderSize = 1
                    cmdHistory.FlatAppearance.BorderSize = 1
                    cmdUserDB.FlatAppearance.BorderSize = 1
                    btnAddCase.FlatAppearance.BorderSize = 1
                    btnAddMusic.FlatAppearance.BorderSize = 1
                    chk_M_Plex.FlatAppearance.BorderSize = 1
                    BtnOffset.FlatAppearance.BorderSize = 0
                    CmdLoadNextSinger.FlatAppearance.BorderSize = 0

                    Play1.FlatAppearance.BorderSize = 0
                    Cue1.FlatAppearance.BorderSize = 0
                    Stop1.FlatAppearance.BorderSize = 0
                    Rewind1.FlatAppearance.BorderSize = 0
                    Forward1.FlatAppearance.BorderSize = 0
                    BendDn1.FlatAppearance.BorderSize = 0
                    BendUP1.FlatAppearance.BorderSize = 0
                    ChkTempoLock1.FlatAppearance.BorderSize = 0
                    LoadSound1.FlatAppearance.BorderSize = 0
                    PitchDn1.FlatAppearance.BorderSize = 0
                    PitchUp1.FlatAppearance.BorderSize = 0
                    btnFadeAndStop.FlatAppearance.BorderSize = 0

                    ' Hover and checked colours are dark grey for every top-row button here,
                    ' including ChkScreen2 and cmdConfig, which Aria left transparent.
                    Close1.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    CmdMax.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    Min1.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    ChkBackgroundMusic.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    ChkBackgroundMusic.FlatAppearance.CheckedBackColor = Color.FromArgb(20, 20, 20)
                    ChkScreen2.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    ChkScreen2.FlatAppearance.CheckedBackColor = Color.FromArgb(20, 20, 20)
                    cmdConfig.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    cmdHistory.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    cmdUserDB.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    btnAddCase.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    btnAddMusic.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    BtnOffset.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    chk_M_Plex.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 40, 40)
                    chk_M_Plex.FlatAppearance.MouseDownBackColor = Color.FromArgb(20, 20, 20)

                    Close1.FlatAppearance.BorderColor = Color.Black
                    CmdMax.FlatAppearance.BorderColor = Color.Black
                    Min1.FlatAppearance.BorderColor = Color.Black
                    ChkBackgroundMusic.FlatAppearance.BorderColor = Color.Black
                    cmdConfig.FlatAppearance.BorderColor = Color.Black
                    cmdHistory.FlatAppearance.BorderColor = Color.Black
                    cmdUserDB.FlatAppearance.BorderColor = Color.Black
                    btnAddCase.FlatAppearance.BorderColor = Color.Black
                    btnAddMusic.FlatAppearance.BorderColor = Color.Black
                    ChkScreen2.FlatAppearance.BorderColor = Color.Black
                    BtnOffset.FlatAppearance.BorderColor = Color.FromArgb(50, 50, 50)
                    CmdLoadNextSinger.FlatAppearance.BorderColor = Color.FromArgb(50, 50, 50)
                    chk_M_Plex.FlatAppearance.BorderColor = Color.FromArgb(20, 20, 20)

                    ' Captions and the offset number are DarkOrange; the window buttons' text is
                    ' cleared below, so the colour only shows on buttons that keep a caption.
                    Close1.ForeColor = Color.DarkOrange
                    CmdMax.ForeColor = Color.DarkOrange
                    Min1.ForeColor = Color.DarkOrange
                    ChkBackgroundMusic.ForeColor = Color.DarkOrange
                    cmdConfig.ForeColor = Color.DarkOrange
                    cmdHistory.ForeColor = Color.DarkOrange
                    cmdUserDB.ForeColor = Color.DarkOrange
                    btnAddCase.ForeColor = Color.DarkOrange
                    btnAddMusic.ForeColor = Color.DarkOrange
                    ChkScreen2.ForeColor = Color.DarkOrange
                    BtnOffset.ForeColor = Color.DarkOrange
                    lblOffsetNum.ForeColor = Color.DarkOrange
                    CmdLoadNextSinger.ForeColor = Color.DarkOrange
                    LblPitch1.ForeColor = Color.DarkOrange
                    chk_M_Plex.ForeColor = Color.DarkOrange

                    ' Grid selection text turns DarkOrange for rows created from the template
                    ' afterwards.
                    CaseList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkOrange
                    SearchList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkOrange
                    SingerList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkOrange
                    BackgroundMusicList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.DarkOrange

                    lblBMP_Artist_Title.BackColor = Color.FromArgb(30, 30, 30)
                    lblBMP_Artist_Title.ForeColor = Color.DarkOrange
                    BackgroundPerformed.ForeColor = Color.DarkOrange
                    LblBackgroundBPM1.ForeColor = Color.DarkOrange
                    lblBackgroundRemaining.ForeColor = Color.DarkOrange
                    LblBackgroundExt.ForeColor = Color.DarkOrange

                    ' This branch also sets the graphics-offset buttons transparent here,
                    ' alongside the other top-row buttons.
                    Close1.BackColor = Color.Transparent
                    CmdMax.BackColor = Color.Transparent
                    Min1.BackColor = Color.Transparent
                    ChkBackgroundMusic.BackColor = Color.Transparent
                    cmdConfig.BackColor = Color.Transparent
                    cmdHistory.BackColor = Color.Transparent
                    cmdUserDB.BackColor = Color.Transparent
                    btnAddCase.BackColor = Color.Transparent
                    btnAddMusic.BackColor = Color.Transparent
                    BtnOffset.BackColor = Color.Transparent
                    lblOffsetNum.BackColor = Color.Transparent
                    CmdLoadNextSinger.BackColor = Color.Transparent
                    cmdGraphicsOffsetDec.BackColor = Color.Transparent
                    cmdGraphicsOffsetInc.BackColor = Color.Transparent


                    Play1.ImageIndex = 1

                    Close1.BackgroundImage = ButtonImageList.Images(0)
                    Close1.Image = imgMin_Max_Exit_Menu.Images(3)
                    Close1.Text = ""
                    CmdMax.BackgroundImage = ButtonImageList.Images(0)
                    CmdMax.Image = imgMin_Max_Exit_Menu.Images(2)
                    CmdMax.Text = ""
                    Min1.BackgroundImage = ButtonImageList.Images(0)
                    Min1.Image = imgMin_Max_Exit_Menu.Images(1)
                    Min1.Text = ""
                    ChkBackgroundMusic.BackgroundImage = ButtonImageList.Images(0)
                    If ChkBackgroundMusic.Checked = True Then
                        ChkBackgroundMusic.Image = imgMin_Max_Exit_Menu.Images(6)
                    Else
                        ChkBackgroundMusic.Image = imgMin_Max_Exit_Menu.Images(5)
                    End If
                    ChkBackgroundMusic.Text = ""
                    cmdConfig.BackgroundImage = ButtonImageList.Images(0)
                    cmdConfig.Image = imgMin_Max_Exit_Menu.Images(0)
                    cmdConfig.Text = ""
                    cmdHistory.BackgroundImage = ButtonImageList.Images(0)
                    cmdUserDB.BackgroundImage = ButtonImageList.Images(0)
                    btnAddCase.BackgroundImage = ButtonImageList.Images(0)
                    btnAddMusic.BackgroundImage = ButtonImageList.Images(0)
                    BtnOffset.BackgroundImage = ButtonImageList.Images(0)
                    lblOffsetNum.BackgroundImage = ButtonImageList.Images(0)
                    CmdLoadNextSinger.BackgroundImage = ButtonImageList.Images(0)
                    ChkScreen2.BackgroundImage = ButtonImageList.Images(0)
                    If ChkScreen2.Checked = True Then
                        ChkScreen2.Image = imgMin_Max_Exit_Menu.Images(8)
                    Else
                        ChkScreen2.Image = imgMin_Max_Exit_Menu.Images(7)
                    End If
                    ChkScreen2.Text = ""

                    ' Database and history icons come from this skin's folder; rewind and forward
                    ' get their own grey bitmaps because this skin shows those buttons.
                    cmdUserDB.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Database2.png")
                    cmdHistory.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/History 16-2.png")
                    Rewind1.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/RwdGrayTrans.png")
                    Forward1.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/FwdGrayTrans.png")

                    ' vu meters
                    Meter_VU.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/VU_Back.png")
                    ' This skin uses one VU back/front pair for both meters.
                    Meter_VU.BarStyleTexture = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/VU_Front.png")
                    Background_VU.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/VU_Back.png")
                    Background_VU.BarStyleTexture = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/VU_Front.png")
                    ChkBackgroundMusic.FlatAppearance.MouseDownBackColor = Color.FromArgb(64, 64, 64)
                    pbxGrip.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/Orange Grip.png")

                    ' Same optional guard as in Aria, with the orange bullseye file.
                    If File_Exists(My.Application.Info.DirectoryPath & "/Grafix/skin 2/BULLSEYEOrange2.png", False) = True Then
                        pbxAutoKaraokeRunning.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/BULLSEYEOrange2.png")
                    End If

                    ' cmdConfig becomes a direct child of the form, so its current Left and Top
                    ' are now form coordinates, which ChkScreen2's placement reads next.
                    cmdConfig.Parent = Me

                    ChkScreen2.Parent = Me
                    ChkScreen2.Text = ""
                    ' ChkScreen2 joins the form and is placed 30 pixels right of cmdConfig on the
                    ' same row: with cmdConfig at Left 100 it lands at 130, and with the 25-pixel
                    ' width cmdConfig gets at the end of this branch that leaves a 5-pixel gap.
                    ' Both controls must have the form as parent for this offset to line up.
                    ChkScreen2.Left = cmdConfig.Left + 30
                    ChkScreen2.Top = cmdConfig.Top
                    ChkScreen2.Width = 25
                    ChkScreen2.Height = 25

                    ChkScreen2.FlatAppearance.MouseDownBackColor = Color.FromArgb(64, 64, 64)

                    'change the tempo modifer control positions
                    BtnOffset.Left = 435
                    BtnOffset.Top = 80
                    BtnOffset.Width = 103
                    BtnOffset.Height = 60
                    ' Load Next Singer grows to 107 by 80 at (443, 122), with OrangeRed hover and
                    ' Orange press colours.
                    CmdLoadNextSinger.Left = 443
                    CmdLoadNextSinger.Top = 122
                    CmdLoadNextSinger.Width = 107
                    CmdLoadNextSinger.Height = 80
                    CmdLoadNextSinger.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    CmdLoadNextSinger.FlatAppearance.MouseDownBackColor = Color.Orange

                    TempoRange1.Left = 157
                    TempoRange1.Top = 23
                    TempoRange1.Width = 62
                    TempoRange1.Height = SWP_FRAMECHANGED
                    LblTempo1.Left = 157
                    LblTempo1.Top = 180
                    LblTempo1.Width = SWP_REFRESH
                    LblTempo1.Height = SWP_FRAMECHANGED

                    ' The bend buttons stack at x 224: down from y 74 to 113 and up from 122 to
                    ' 161, with the tempo lock above them at y 34.
                    BendDn1.Left = 224
                    BendDn1.Top = 74
                    BendDn1.Width = 25
                    BendDn1.Height = 39
                    BendDn1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    BendDn1.FlatAppearance.MouseDownBackColor = Color.Orange
                    BendUP1.Left = 224
                    BendUP1.Top = 122
                    BendUP1.Width = 25
                    BendUP1.Height = 39
                    BendUP1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    BendUP1.FlatAppearance.MouseDownBackColor = Color.Orange
                    ChkTempoLock1.Left = 225
                    ChkTempoLock1.Top = 34
                    ChkTempoLock1.Width = 24
                    ChkTempoLock1.Height = 28
                    ChkTempoLock1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    ChkTempoLock1.FlatAppearance.MouseDownBackColor = Color.Orange
                    ChkTempoLock1.FlatAppearance.CheckedBackColor = Color.OrangeRed
                    ' LoadSound1 takes ImageList1 slot 3, the grey load icon, so its picture comes
                    ' from the list instead of a direct Image assignment.
                    LoadSound1.Left = 403
                    LoadSound1.Top = 173
                    LoadSound1.Width = 24
                    LoadSound1.Height = 29
                    LoadSound1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    LoadSound1.FlatAppearance.MouseDownBackColor = Color.Orange
                    LoadSound1.ImageList = ImageList1
                    LoadSound1.ImageIndex = 3

                    ' Stream selectors take the same OrangeRed hover as the other buttons in this
                    ' skin.
                    rdoAudioStreamA.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    rdoAudioStreamB.FlatAppearance.MouseOverBackColor = Color.OrangeRed

                    ' Rewind and forward flank Stop1 on the y 173 row: rewind 269 to 294, Stop1
                    ' 300 to 353, forward 359 to 384, leaving 6-pixel gaps.
                    Rewind1.Left = 269
                    Rewind1.Top = 173
                    Rewind1.Width = 25
                    Rewind1.Height = 29
                    Rewind1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    Rewind1.FlatAppearance.MouseDownBackColor = Color.Orange
                    Rewind1.Visible = True

                    Forward1.Left = 359
                    Forward1.Top = 173
                    Forward1.Width = 25
                    Forward1.Height = 29
                    Forward1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    Forward1.FlatAppearance.MouseDownBackColor = Color.Orange
                    Forward1.Visible = True

                    ' Stop1 shows imgStart slot 5, the grey stop icon.
                    Stop1.Left = 300
                    Stop1.Top = 173
                    Stop1.Width = 53
                    Stop1.Height = 29
                    Stop1.Text = ""
                    Stop1.Image = imgStart.Images(5)
                    Stop1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    Stop1.FlatAppearance.MouseDownBackColor = Color.Orange
                    ' Play and Cue are wide 117 by 41 buttons stacked at x 268, Play at y 73 and
                    ' Cue at 121, leaving a 7-pixel gap (73 + 41 = 114).
                    Play1.Left = 268
                    Play1.Top = 73
                    Play1.Width = 117
                    Play1.Height = 41

                    ' Green shades are stored for the Play button: default green, dark green while
                    ' pressed, and (0, 192, 0) as the flash colour; hover keeps the default, so
                    ' only pressing changes it.
                    PlayButtonColourDefault = Color.Green
                    PlayButtonColourM_Down = Color.DarkGreen
                    PlayButtonColourFlash = Color.FromArgb(0, 192, 0)
                    Play1.BackColor = PlayButtonColourDefault
                    Play1.FlatAppearance.MouseOverBackColor = PlayButtonColourDefault
                    Play1.FlatAppearance.MouseDownBackColor = PlayButtonColourM_Down
                    Play1.BackgroundImage = Nothing
                    Play1.ImageList = imgStart
                    Play1.ImageIndex = 1
                    Cue1.Left = 268
                    Cue1.Top = 121
                    Cue1.Width = 117
                    Cue1.Height = 41
                    Cue1.Font = New Font("Arial", 10 * ModData.FontCorrection, FontStyle.Bold)
                    ' Cue colours: grey text on dark red, red on hover and dark red when pressed.
                    CueButtonForeColourDefault = Color.Gray
                    CueButtonBackColourDefault = Color.DarkRed
                    CueButtonBackColourM_Down = Color.DarkRed
                    CueButtonBackColourM_Over = Color.Red
                    Cue1.ForeColor = CueButtonForeColourDefault
                    Cue1.BackColor = CueButtonBackColourDefault
                    Cue1.FlatAppearance.MouseOverBackColor = CueButtonBackColourM_Over
                    Cue1.FlatAppearance.MouseDownBackColor = CueButtonBackColourM_Down

                    ' The fade-and-stop button shows a grey icon zoomed into a narrow 24 by 38 box
                    ' at (403, 122), in the same column as LoadSound1 and above it.
                    btnFadeAndStop.BackgroundImageLayout = ImageLayout.Zoom
                    btnFadeAndStop.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/skin 2/FadeStopGray.png")
                    btnFadeAndStop.Visible = True
                    btnFadeAndStop.Left = 403
                    btnFadeAndStop.Top = 122
                    btnFadeAndStop.Width = 24
                    btnFadeAndStop.Height = 38
                    btnFadeAndStop.BackColor = Color.Transparent
                    btnFadeAndStop.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    btnFadeAndStop.FlatAppearance.MouseDownBackColor = Color.Orange

                    ' Pitch down and up bracket the pitch readout on the y 34 row at x 269 and
                    ' 359, using PlusMinusList's grey minus and plus; PitchUp1 is raised above its
                    ' siblings.
                    PitchDn1.Left = 269
                    PitchDn1.Top = 34
                    PitchDn1.Width = 25
                    PitchDn1.Height = 28
                    PitchDn1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    PitchDn1.FlatAppearance.MouseDownBackColor = Color.Orange
                    PitchDn1.ImageList = PlusMinusList
                    PitchDn1.ImageIndex = 0
                    PitchUp1.Left = 359
                    PitchUp1.Top = 34
                    PitchUp1.Width = 25
                    PitchUp1.Height = 28
                    PitchUp1.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    PitchUp1.FlatAppearance.MouseDownBackColor = Color.Orange
                    PitchUp1.ImageList = PlusMinusList
                    PitchUp1.ImageIndex = 1
                    PitchUp1.BringToFront()
                    LblPitch1.Left = 297
                    LblPitch1.Top = SWP_FRAMECHANGED
                    LblPitch1.Font = New Font("Microsoft Sans Serif", 10 * ModData.FontCorrection, FontStyle.Bold)
                    LblPitch1.TextAlign = ContentAlignment.MiddleCenter
                    lblKey.Left = 305
                    lblKey.Top = 15
                    lblGraphics.Left = 422
                    lblGraphics.Top = 16
                    lblGraphics.Text = "Graphics Offset"
                    lblGraphics.Font = New Font("Arial", 8 * ModData.FontCorrection, FontStyle.Regular)
                    lblGraphics.Width = 150
                    lblGraphics.Height = 15

                    ' As in skin 0, pnlMplex is shown and the M-Plex toggle and coach image move
                    ' inside it at (2, 10) and (27, 11), undoing Aria's move into the control
                    ' panel.
                    BtnOffset.Visible = False
                    pnlMplex.Visible = True
                    chk_M_Plex.Text = "M"
                    chk_M_Plex.BackgroundImage = Nothing
                    chk_M_Plex.Parent = pnlMplex
                    chk_M_Plex.Left = 2
                    chk_M_Plex.Top = 10
                    pbK_plxCoach.Parent = pnlMplex
                    pbK_plxCoach.Left = 27
                    pbK_plxCoach.Top = 11

                    'GrapXoffset
                    cmdGraphicsOffsetInc.Left = 525
                    ' Offset controls sit on the y 34 row: decrease 442 to 467, the number 474 to
                    ' 517 and increase 525 to 550, none overlapping.
                    cmdGraphicsOffsetInc.Top = 34
                    cmdGraphicsOffsetInc.Width = 25
                    cmdGraphicsOffsetInc.Height = 28
                    cmdGraphicsOffsetInc.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    cmdGraphicsOffsetInc.FlatAppearance.MouseDownBackColor = Color.Orange
                    cmdGraphicsOffsetInc.ImageList = PlusMinusList
                    cmdGraphicsOffsetInc.ImageIndex = 1

                    cmdGraphicsOffsetDec.Left = 442
                    cmdGraphicsOffsetDec.Top = 34
                    cmdGraphicsOffsetDec.Width = 25
                    cmdGraphicsOffsetDec.Height = 28
                    cmdGraphicsOffsetDec.FlatAppearance.MouseOverBackColor = Color.OrangeRed
                    cmdGraphicsOffsetDec.FlatAppearance.MouseDownBackColor = Color.Orange
                    cmdGraphicsOffsetDec.ImageList = PlusMinusList
                    cmdGraphicsOffsetDec.ImageIndex = 0
                    lblOffsetNum.Left = 474
                    lblOffsetNum.Top = SWP_FRAMECHANGED
                    lblOffsetNum.Width = 43
                    lblOffsetNum.Height = 30
                    lblOffsetNum.TextAlign = ContentAlignment.MiddleCenter
                    lblOffsetNum.Font = New Font("Microsoft Sans Serif", 10 * ModData.FontCorrection, FontStyle.Bold)

                    ' setting the position of the Sand picture box
                    pbxAutoKaraokeRunning.BackColor = Color.FromArgb(45, 45, 45)
                    pbxAutoKaraokeRunning.Size = New Size(13, 13)
                    pbxAutoKaraokeRunning.Location = New Point(553, 187)

                    ' Top-row buttons shrink to 25 pixels high, matching the 25-pixel ChkScreen2
                    ' placed beside cmdConfig.
                    cmdConfig.Width = 25
                    cmdConfig.Height = 25
                    btnAddCase.Height = 25
                    btnAddMusic.Height = 25
                    cmdUserDB.Width = 26
                    cmdUserDB.Height = 25
                    cmdHistory.Width = 26
                    cmdHistory.Height = 25
                    ChkBackgroundMusic.Height = 25
                    Min1.Height = 25
                    CmdMax.Height = 25
                    Close1.Height = 25

                ' Standard blue layout: blue readouts, grey, blue, red and white button bitmaps
                ' from the top-level Grafix folder, transparent transport buttons over the panel
                ' artwork, and captioned second-screen and offset buttons.
                Case 0
                    'STANDARD SCREEN (Not Grey/White Screen)
                    pnl_K_Controls.Width = 574
                    pnl_K_Controls.Height = 229
                    pnl_K_Controls.Top = 48
                    pnl_K_Controls.Left = 15
                    pbxKPlayerProgbar.Top = 216
                    pbxKPlayerProgbar.Left = 7
                    pbxKPlayerProgbar.Width = 569
                    pbxKPlayerProgbar.Height = 10
                    pbxKPlayerProgbar.BackColor = Color.FromArgb(0, 0, 64)
                    pbxKPlayerProgbar.BorderStyle = BorderStyle.None

                    ' config of the vu meters
                    With Meter_VU
                        Meter_VU.Top = 30
                        Meter_VU.Left = 52
                        Meter_VU.Width = 16
                        Meter_VU.Height = 174
                        Background_VU.Top = 47
                        Background_VU.Left = 42
                        Background_VU.Height = 174
                        Background_VU.Width = 16
                    End With

                    ' changing the positions of the fader tracks
                    PicBackgroundVolume.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/faderchan.png")
                    ' Fader images here come from the top-level faderchan.png rather than a skin
                    ' folder.
                    PicBackgroundVolume.Left = 9
                    PicBackgroundVolume.Top = 42
                    Cue1.Text = "Cue"

                    ' Same title and stream-selector placement as skin 1.
                    Title1.Parent = pnlK_Deck
                    Title1.Top = 16
                    Title1.Left = 85
                    Title1.BringToFront()
                    lblOffsetNum.BringToFront()

                    'setting the position of the radio buttons for audio streams
                    rdoAudioStreamA.Top = 15
                    rdoAudioStreamA.Left = 13

                    rdoAudioStreamB.Top = 15
                    rdoAudioStreamB.Left = 29

                    lblGraphics.Visible = True

                    ' setting the positions of the repeaters, timers and sounds parameter.
                    Performed1.Left = 65
                    Performed1.Top = 36

                    LabelDurationEff1.Left = 65
                    LabelDurationEff1.Top = 67
                    LabelDurationEff1.Width = 92
                    LabelDurationEff1.Height = 28
                    LabelDurationEff1.ForeColor = Color.White
                    LabelDurationEff1.Font = New Font("Microsoft Sans Serif", 14 * ModData.FontCorrection, FontStyle.Bold)

                    lblRemaining.Left = 65
                    lblRemaining.Top = 97

                    LabelBPM1.Left = 75
                    LabelBPM1.Top = 145
                    LabelBPM1.Width = 74
                    LabelBPM1.Height = 23
                    LabelBPM1.Font = New Font("Arial", 12 * ModData.FontCorrection, FontStyle.Bold)

                    lblMedia.Left = 75
                    lblMedia.Top = 168
                    lblMedia.Width = 74
                    lblMedia.Height = 23
                    lblMedia.TextAlign = ContentAlignment.MiddleRight
                    lblMedia.Font = New Font("Microsoft Sans Serif", 9 * ModData.FontCorrection, FontStyle.Bold)

                    ' changing the positions of the fader tracks
                    picTrackVolume1.Left = 14
                    picTrackVolume1.Top = 37
                    picTempoSlider.Left = 172
                    picTempoSlider.Top = 110

                    ' Fade-and-stop is hidden only in this skin; the other two make it visible and
                    ' size it.
                    btnFadeAndStop.Visible = False
                    TempoRange1.ForeColor = Color.Blue
                    LblTempo1.ForeColor = Color.Blue
                    Performed1.ForeColor = Color.Blue
                    lblRemaining.ForeColor = Color.Blue
                    LabelBPM1.ForeColor = Color.Blue
                    lblMedia.ForeColor = Color.Blue
                    BackgroundPerformed.ForeColor = Color.Blue
                    LblBackgroundBPM1.ForeColor = Color.Blue
                    lblBackgroundRemaining.ForeColor = Color.Blue
                    LblBackgroundExt.ForeColor = Color.Blue
                    lblBMP_Artist_Title.BackColor = Color.Black
                    lblBMP_Artist_Title.ForeColor = Color.Blue
                    chk_M_Plex.ForeColor = Color.Blue
                    Title1.ForeColor = Color.Gray

                    CaseList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(2, SWP_FRAMECHANGED, 254)
                    SearchList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(2, SWP_FRAMECHANGED, 254)
                    SingerList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(2, SWP_FRAMECHANGED, 254)
                    BackgroundMusicList.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.FromArgb(2, SWP_FRAMECHANGED, 254)
                    ' The label strip is dark navy (0, 0, 40) in this skin and copied to the Next
                    ' Up and singer-slot labels.
                    labelVideoPosition.BackColor = Color.FromArgb(0, 0, 40)
                    lblNextUp.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_0.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_1.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_2.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_3.BackColor = labelVideoPosition.BackColor
                    _lblSinger_No_4.BackColor = labelVideoPosition.BackColor
                    ' M-Plex panel is near-black here.
                    pnlMplex.BackColor = Color.FromArgb(4, 4, 4)
                    ' Borders come off the top-row buttons, but unlike the other skins this branch
                    ' leaves the transport buttons' border sizes as they were.
                    Close1.FlatAppearance.BorderSize = 0
                    CmdMax.FlatAppearance.BorderSize = 0
                    Min1.FlatAppearance.BorderSize = 0
                    ChkBackgroundMusic.FlatAppearance.BorderSize = 0
                    cmdConfig.FlatAppearance.BorderSize = 0
                    cmdHistory.FlatAppearance.BorderSize = 0
                    cmdUserDB.FlatAppearance.BorderSize = 0
                    btnAddCase.FlatAppearance.BorderSize = 0
                    btnAddMusic.FlatAppearance.BorderSize = 0
                    ChkScreen2.FlatAppearance.BorderSize = 0
                    BtnOffset.FlatAppearance.BorderSize = 0
                    CmdLoadNextSinger.FlatAppearance.BorderSize = 0

                    ' Panel backgrounds come from the top-level Grafix folder.
                    pnl_K_Controls.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/main.png")
                    pnlBackgroungPlayer.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/BGM_Player.png")
                    pnlBGMInfo.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/BGM_Player Btm.png")
                    ' Four coloured button images at 58 by 39: grey, blue, red and white in slots
                    ' 0 to 3; the top-row buttons take grey slot 0 below.
                    ButtonImageList.Images.Clear()
                    ButtonImageList.ImageSize = New System.Drawing.Size(58, 39)
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttGreytop.png"))
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttBluetop.png"))
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttRedtop.png"))
                    ButtonImageList.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttWhite.png"))

                    ' Wide and large lists follow the same grey, blue, red, white order, so one
                    ' index picks the same colour in all three lists.
                    ButtonImageListWide.Images.Clear()
                    ButtonImageListWide.ImageSize = New System.Drawing.Size(103, 29)
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttGreytopwide.png"))
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttBluetopwide.png"))
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttRedtopwide.png"))
                    ButtonImageListWide.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttWhitewide.png"))

                    ButtonImageListLarge.Images.Clear()
                    ButtonImageListLarge.ImageSize = New System.Drawing.Size(103, 60)
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttGreytopLarge.png"))
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttBluetopLarge.png"))
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttRedtopLarge.png"))
                    ButtonImageListLarge.Images.Add(Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttWhiteLarge.png"))

                    imgStart.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/PlayPauseBlueTrans.png")
                    imgStart.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/PlayPauseGrayTrans.png")
                    imgStart.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/PlayPauseRedTrans.png")
                    imgStart.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/PlayPauseGreenTrans.png")
                    imgStart.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/StopBlueTrans.png")
                    imgStart.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/StopGrayTrans.png")
                    imgStart.Images(6) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/StopRedTrans.png")
                    imgStart.Images(7) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/NextBlueTrans.png")
                    imgStart.Images(8) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/NextGrayTrans.png")
                    imgStart.Images(9) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/NextRedTrans.png")
                    imgCutEnd.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/EndCut.png")
                    imgCutEnd.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/EndNoCut.png")

                    ' Each lock and load slot has its own file here: lock off, red mouse-over,
                    ' lock on, then grey, blue and red load icons.
                    ImageList1.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Lock Off.png") 'Locked
                    ImageList1.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Lock mOverRed.png") 'UnLocked
                    ImageList1.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Lock On.png") 'LOck OVer
                    ImageList1.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Loadtrack_Grey.png") 'LOad Grey
                    ImageList1.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Loadtrack_Blue.png") 'LOad Blue
                    ImageList1.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Loadtrack_Red.png") 'LOad Red
                    ' PlusMinusList pairs are grey (0/1), blue (2/3) and red (4/5); the buttons
                    ' bound below use the grey pair.
                    PlusMinusList.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Gray-.png")
                    PlusMinusList.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Gray+.png")
                    PlusMinusList.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Blue-.png")
                    PlusMinusList.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Blue+.png")
                    PlusMinusList.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Red-.png")
                    PlusMinusList.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Red+.png")

                    cmdUserDB.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Database.png")
                    cmdHistory.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/History 16.png")

                    pnlBGMInfo.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/BGM_Player Btm.png")
                    ' This default is overwritten after the switch, which picks the imgCutEnd slot
                    ' from the checkbox state for every skin.
                    chkAutoBGM_RemoveSilence.Image = imgCutEnd.Images(0)
                    btnShuffle.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Shuffle.png")
                    picTrackVolume1.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/faderchan.png")
                    picTempoSlider.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/faderchan.png")

                    btnAddCase.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttGreytopwide.png")
                    btnAddMusic.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/buttGreytopwide.png")

                    ' vu meters
                    Meter_VU.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/VU2_Back.png")
                    ' Both meters share the small blue VU2 texture.
                    Meter_VU.BarStyleTexture = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/VU2_Full_Small_Blue.png")
                    Background_VU.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/VU2_Back.png")
                    Background_VU.BarStyleTexture = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/VU2_Full_Small_Blue.png")

                    pbxGrip.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Grey Grip.png")

                    ' Optional blue bullseye, guarded like the other skins' versions.
                    If File_Exists(My.Application.Info.DirectoryPath & "/Grafix/BULLSEYEBlue2.png", False) = True Then
                        pbxAutoKaraokeRunning.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/BULLSEYEBlue2.png")
                    End If

                    imgAudioTrack.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/1 Blue.png")
                    imgAudioTrack.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/2 Blue.png")
                    imgAudioTrack.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/1 Gray.png")
                    imgAudioTrack.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/2 Gray.png")
                    ' Only slots 0 to 6 are reloaded here; slots 7 and 8 keep what they held, and
                    ' this branch does not use them because ChkScreen2.Image is cleared below.
                    imgMin_Max_Exit_Menu.Images(0) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Menu.png")
                    imgMin_Max_Exit_Menu.Images(1) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Minimize.png")
                    imgMin_Max_Exit_Menu.Images(2) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Maximize.png")
                    imgMin_Max_Exit_Menu.Images(3) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Exit.png")
                    imgMin_Max_Exit_Menu.Images(4) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/Restore.png")
                    imgMin_Max_Exit_Menu.Images(5) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/BGM.png")
                    imgMin_Max_Exit_Menu.Images(6) = Image.FromFile(My.Application.Info.DirectoryPath & "/Grafix/BGM Active.png")
                    ' Rewind and forward reuse the grey minus and plus images.
                    Rewind1.ImageList = PlusMinusList
                    Forward1.ImageList = PlusMinusList
                    Rewind1.ImageIndex = 0
                    Forward1.ImageIndex = 1
                    ' The background-music toggle turns blue when pressed or checked.
                    ChkBackgroundMusic.FlatAppearance.MouseDownBackColor = Color.Blue
                    ChkBackgroundMusic.FlatAppearance.CheckedBackColor = Color.Blue

                    ' Captions are grey in this skin.
                    Close1.ForeColor = Color.Gray
                    CmdMax.ForeColor = Color.Gray
                    Min1.ForeColor = Color.Gray
                    ChkBackgroundMusic.ForeColor = Color.Gray
                    cmdConfig.ForeColor = Color.Gray
                    cmdHistory.ForeColor = Color.Gray
                    cmdUserDB.ForeColor = Color.Gray
                    btnAddCase.ForeColor = Color.Gray
                    btnAddMusic.ForeColor = Color.Gray
                    ChkScreen2.ForeColor = Color.Gray
                    BtnOffset.ForeColor = Color.Gray
                    lblOffsetNum.ForeColor = Color.Gray
                    CmdLoadNextSinger.ForeColor = Color.Gray
                    LblPitch1.ForeColor = Color.Gray
                    chk_M_Plex.ForeColor = Color.Gray

                    Close1.BackgroundImage = ButtonImageList.Images(0)
                    Close1.Image = imgMin_Max_Exit_Menu.Images(3)
                    Close1.Text = ""
                    CmdMax.BackgroundImage = ButtonImageList.Images(0)
                    CmdMax.Image = imgMin_Max_Exit_Menu.Images(2)
                    CmdMax.Text = ""
                    Min1.BackgroundImage = ButtonImageList.Images(0)
                    Min1.Image = imgMin_Max_Exit_Menu.Images(1)
                    Min1.Text = ""
                    ChkBackgroundMusic.BackgroundImage = ButtonImageList.Images(0)
                    If ChkBackgroundMusic.Checked = True Then
                        ChkBackgroundMusic.Image = imgMin_Max_Exit_Menu.Images(6)
                    Else
                        ChkBackgroundMusic.Image = imgMin_Max_Exit_Menu.Images(5)
                    End If
                    ChkBackgroundMusic.Text = ""
                    cmdConfig.BackgroundImage = ButtonImageList.Images(0)
                    cmdConfig.Image = imgMin_Max_Exit_Menu.Images(0)
                    cmdConfig.Text = ""
                    cmdHistory.BackgroundImage = ButtonImageList.Images(0)
                    cmdUserDB.BackgroundImage = ButtonImageList.Images(0)
                    ' btnAddCase and btnAddMusic take the wide grey slot, replacing the bitmaps
                    ' loaded from file for them earlier in this branch; ChkScreen2 also gets the
                    ' wide grey image with no icon since it shows a caption.
                    btnAddCase.BackgroundImage = ButtonImageListWide.Images(0)
                    btnAddMusic.BackgroundImage = ButtonImageListWide.Images(0)
                    ChkScreen2.BackgroundImage = ButtonImageListWide.Images(0)
                    ChkScreen2.Image = Nothing
                    ' Offset and Load Next Singer take the large grey slot, which is 103 by 60
                    ' like both buttons.
                    BtnOffset.BackgroundImage = ButtonImageListLarge.Images(0)
                    CmdLoadNextSinger.BackgroundImage = ButtonImageListLarge.Images(0)
                    ' chk_M_Plex turns red on hover and keeps a 1-pixel black border, while the
                    ' other top-row buttons here are borderless.
                    chk_M_Plex.FlatAppearance.MouseDownBackColor = Color.FromArgb(40, 40, 40)
                    chk_M_Plex.FlatAppearance.MouseOverBackColor = Color.Red
                    chk_M_Plex.FlatAppearance.CheckedBackColor = Color.Transparent
                    chk_M_Plex.FlatAppearance.BorderSize = 1
                    chk_M_Plex.FlatAppearance.BorderColor = Color.Black
                    chk_M_Plex.BackColor = Color.Transparent
                    rdoAudioStreamA.FlatAppearance.MouseOverBackColor = Color.Red
                    rdoAudioStreamB.FlatAppearance.MouseOverBackColor = Color.Red


                    ' ChkScreen2 returns to the control panel with its caption, undoing the blank
                    ' text of the other skins; at y 47 it tops a column of 103-pixel buttons at x
                    ' 435 with BtnOffset at 80 and Load Next Singer at 144.
                    ChkScreen2.Parent = pnl_K_Controls
                    ChkScreen2.Text = UI_Messages.Screen2ButtonText

                    ChkScreen2.Left = 435
                    ChkScreen2.Top = 47
                    ChkScreen2.Width = 103
                    ChkScreen2.Height = 29

                    ChkScreen2.FlatAppearance.MouseOverBackColor = Color.Red
                    ChkScreen2.FlatAppearance.MouseDownBackColor = Color.Red

                    BtnOffset.Left = 435
                    BtnOffset.Top = 80
                    BtnOffset.Width = 103
                    BtnOffset.Height = 60
                    CmdLoadNextSinger.Left = 435
                    CmdLoadNextSinger.Top = 144
                    CmdLoadNextSinger.Width = 103
                    CmdLoadNextSinger.Height = 60

                    CmdLoadNextSinger.FlatAppearance.MouseOverBackColor = Color.Red
                    CmdLoadNextSinger.FlatAppearance.MouseDownBackColor = Color.Red

                    TempoRange1.Left = 189
                    TempoRange1.Top = 20
                    TempoRange1.Width = 62
                    TempoRange1.Height = SWP_FRAMECHANGED
                    LblTempo1.Left = 189
                    LblTempo1.Top = 186
                    LblTempo1.Width = SWP_REFRESH
                    LblTempo1.Height = SWP_FRAMECHANGED

                    ' Bend buttons stack at x 351 and 352: down from y 68 to 116 and up from 117
                    ' to 163.
                    BendDn1.Left = 351
                    BendDn1.Top = 68
                    BendDn1.Width = 28
                    BendDn1.Height = 48
                    BendDn1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    BendDn1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    BendUP1.Left = 352
                    BendUP1.Top = 117
                    BendUP1.Width = 28
                    BendUP1.Height = 46
                    BendUP1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    BendUP1.FlatAppearance.MouseDownBackColor = Color.Transparent

                    ' Tempo lock and load buttons share x 366 at 34 pixels square, one near the
                    ' top at y 25 and one near the bottom at 174.
                    ChkTempoLock1.Left = 366
                    ChkTempoLock1.Top = 25
                    ChkTempoLock1.Width = 34
                    ChkTempoLock1.Height = 34
                    ChkTempoLock1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    ChkTempoLock1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    ChkTempoLock1.FlatAppearance.CheckedBackColor = Color.Transparent

                    LoadSound1.Left = 366
                    LoadSound1.Top = 174
                    LoadSound1.Width = 34
                    LoadSound1.Height = 34
                    LoadSound1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    LoadSound1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    LoadSound1.ImageList = ImageList1
                    LoadSound1.ImageIndex = 3
                    ' Rewind and forward stack at x 234 to 235, forward 56 pixels tall against
                    ' rewind's 45.
                    Rewind1.Left = 234
                    Rewind1.Top = 70
                    Rewind1.Width = 30
                    Rewind1.Height = 45
                    Rewind1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    Rewind1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    Rewind1.Visible = True

                    Forward1.Left = 235
                    Forward1.Top = 112
                    Forward1.Width = 28
                    Forward1.Height = 56
                    Forward1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    Forward1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    Forward1.Visible = True

                    ' Stop1 shows a "stop" text caption and no image in this skin.
                    Stop1.Left = 265
                    Stop1.Top = 162
                    Stop1.Width = 87
                    Stop1.Height = 33
                    Stop1.Text = "stop"
                    Stop1.Image = Nothing
                    Stop1.BackgroundImage = Nothing
                    Stop1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    Stop1.FlatAppearance.MouseDownBackColor = Color.Transparent

                    ' Play1 uses imgStart slot 0, the blue play/pause image, with transparent
                    ' colours, whereas skin 1 starts on grey slot 1.
                    Play1.Left = 264
                    Play1.Top = 81
                    Play1.Width = 87
                    Play1.Height = 35

                    Play1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    Play1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    Play1.BackColor = Color.Transparent
                    Play1.BackgroundImage = Nothing
                    Play1.ImageList = imgStart
                    Play1.ImageIndex = 0
                    ' Cue1 fills the gap between Play, which ends at y 116, and Stop, which starts
                    ' at 162.
                    Cue1.Left = 264
                    Cue1.Top = 117
                    Cue1.Width = 87
                    Cue1.Height = 33
                    Cue1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    Cue1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    Cue1.BackColor = Color.Transparent
                    Cue1.Font = New Font("Arial", 9 * ModData.FontCorrection, FontStyle.Bold)
                    ' Pitch buttons sit either side of the pitch readout, at x 257 and 323.
                    PitchDn1.Left = 257
                    PitchDn1.Top = 41
                    PitchDn1.Width = 33
                    PitchDn1.Height = 34
                    PitchDn1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    PitchDn1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    PitchDn1.ImageList = PlusMinusList
                    PitchDn1.ImageIndex = 0
                    PitchUp1.Left = 323
                    PitchUp1.Top = 42
                    PitchUp1.Width = 35
                    PitchUp1.Height = 33
                    PitchUp1.FlatAppearance.MouseOverBackColor = Color.Transparent
                    PitchUp1.FlatAppearance.MouseDownBackColor = Color.Transparent
                    PitchUp1.ImageList = PlusMinusList
                    PitchUp1.ImageIndex = 1
                    PitchUp1.BringToFront()
                    LblPitch1.Left = 280
                    LblPitch1.Top = SWP_FRAMECHANGED

                    LblPitch1.Width = SWP_REFRESH
                    LblPitch1.Height = 30

                    LblPitch1.Font = New Font("Arial", 9 * ModData.FontCorrection, FontStyle.Bold)
                    LblPitch1.TextAlign = ContentAlignment.MiddleCenter
                    lblKey.Left = 288
                    lblKey.Top = 53
                    lblKey.Visible = True
                    ' lblGraphics shows the shorter "Graphics" heading above BtnOffset, which only
                    ' this skin makes visible.
                    lblGraphics.Left = 436
                    lblGraphics.Top = 22
                    lblGraphics.Text = "Graphics"
                    lblGraphics.Font = New Font("Microsoft Sans Serif", 10 * ModData.FontCorrection, FontStyle.Bold)
                    lblGraphics.Width = 104
                    lblGraphics.Height = 19

                    BtnOffset.Visible = True

                    ' Increase and decrease are 20 by 15 buttons stacked at x 508, at y 91 and
                    ' 115, inside BtnOffset's area from 435 to 538, with the number at 452 to 498
                    ' to their left.
                    cmdGraphicsOffsetInc.Left = 508
                    cmdGraphicsOffsetInc.Top = 91
                    cmdGraphicsOffsetInc.Width = 20
                    cmdGraphicsOffsetInc.Height = 15
                    cmdGraphicsOffsetInc.FlatAppearance.MouseOverBackColor = Color.Red
                    cmdGraphicsOffsetInc.FlatAppearance.MouseDownBackColor = Color.Blue
                    cmdGraphicsOffsetInc.ImageList = PlusMinusList
                    cmdGraphicsOffsetInc.ImageIndex = 1

                    cmdGraphicsOffsetDec.Left = 508
                    cmdGraphicsOffsetDec.Top = 115
                    cmdGraphicsOffsetDec.Width = 20
                    cmdGraphicsOffsetDec.Height = 15
                    cmdGraphicsOffsetDec.FlatAppearance.MouseOverBackColor = Color.Red
                    cmdGraphicsOffsetDec.FlatAppearance.MouseDownBackColor = Color.Blue
                    cmdGraphicsOffsetDec.ImageList = PlusMinusList
                    cmdGraphicsOffsetDec.ImageIndex = 0

                    lblOffsetNum.Left = 452
                    lblOffsetNum.Top = 105
                    lblOffsetNum.Width = 46
                    lblOffsetNum.Height = 25
                    lblOffsetNum.Font = New Font("Microsoft Sans Serif", 10 * ModData.FontCorrection, FontStyle.Bold)
                    lblOffsetNum.TextAlign = ContentAlignment.MiddleRight

                    pnlMplex.Visible = True
                    chk_M_Plex.Text = "M"
                    chk_M_Plex.BackgroundImage = Nothing
                    chk_M_Plex.Parent = pnlMplex
                    chk_M_Plex.Left = 2
                    chk_M_Plex.Top = 10
                    pbK_plxCoach.Parent = pnlMplex
                    pbK_plxCoach.Left = 27
                    pbK_plxCoach.Top = 11

                    pbxAutoKaraokeRunning.BackColor = Color.FromArgb(4, 4, 4)
                    pbxAutoKaraokeRunning.Size = New Size(20, 20)
                    pbxAutoKaraokeRunning.Location = New Point(542, 187)

                    ' cmdConfig is 69 wide in this skin against 25 in skin 1, and is moved onto
                    ' the form after its width is set.
                    cmdConfig.Width = 69
                    cmdConfig.Parent = Me

                    cmdConfig.Height = 25
                    btnAddCase.Height = 25
                    btnAddMusic.Height = 25
                    cmdUserDB.Width = 26
                    cmdUserDB.Height = 25
                    cmdHistory.Width = 26
                    cmdHistory.Height = 25
                    ChkBackgroundMusic.Height = 25
                    Min1.Height = 25
                    CmdMax.Height = 25
                    Close1.Height = 25


            End Select

            ' Runs for every skin after its branch: the cut-end checkbox shows slot 1 when checked
            ' and slot 0 otherwise, matching the newly loaded imgCutEnd pair.
            If chkAutoBGM_RemoveSilence.Checked = True Then
                chkAutoBGM_RemoveSilence.Image = imgCutEnd.Images(1)
            Else
                chkAutoBGM_RemoveSilence.Image = imgCutEnd.Images(0)
            End If

            ' These four calls run only when the skin loaded without an exception, and only after
            ' all sizes, parents and images are set; SetVolume1 receives iLastVolume, a value kept
            ' outside this method.
            AddStripToCollection()
            ResizeMe()
            ResetTempo()
            SetVolume1(iLastVolume)


        Catch
            ' A bare Catch takes every exception, and Err.Description carries its message. The
            ' user sees a message box and the log gets the same text; the method returns without
            ' rethrowing and the four calls above are skipped, leaving the form with whatever part
            ' of the skin was already applied.
            MsgBox("Error Loading Graphics, Error loading " & Err.Description.ToString, MsgBoxStyle.Exclamation, "Error")
            LogFile(">Error Loading Graphics, Error loading " & Err.Description.ToString)
        End Try
    End Sub

End Class
