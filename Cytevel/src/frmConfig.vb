''' <summary>
''' Edits the shared settings in ModData.Config. The Load handler copies each setting into a
''' control, and cmdOk_Click copies them back, applies them to frmMain, Form3 and frmHistoryDB, and
''' saves them with SaveConfigXMLData. Several CheckedChanged handlers write ModData.Config or drive
''' frmMain's audio component straight away, so those choices take effect before OK is pressed. The
''' Loading flag is raised for the whole of Load so that SetSpeakers ignores the speaker combo
''' changes caused by filling the form. The background picture path is kept apart from the XML
''' settings, in BackGround.txt under the user folder; SaveBackGroundFile writes it and
''' GetBackground reads it.
''' </summary>
Public Class frmConfig
    Public Ident As String          ' player number
    Public Records As Integer               'History and Playlist
    ''' <summary>
    ''' True only while frmConfig_Load runs. SetSpeakers checks it, so the speaker choices set from
    ''' saved settings are not pushed to the audio component halfway through loading.
    ''' </summary>
    Private Loading As Boolean

    Private Sub frmConfig_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim X As Integer
        Dim errSC As Boolean = False
        ' Must be set before any combo or checkbox is touched below, because those assignments
        ' raise their change handlers.
        Loading = True
        X = 0

        ' ticker
        Form3.txtBtmTicker.Text = ModData.Config.TickerBtm.Replace("&", "&&").Replace(Chr(13) + Chr(10), "    ")
        txtBtmTicker.Text = ModData.Config.TickerBtm
        chKTickerEnable.Checked = ModData.Config.TickerEnable


        ' Called directly because assigning Checked above only raises
        ' chKTickerEnable_CheckedChanged when the value actually changes. This way the other forms
        ' get the ticker state even when it matches the designer default.
        UpdateTickerCofScreen()
        ' BendFixed and BendContinuous are set as opposites. BendFixed_CheckedChanged also fires
        ' when it is unchecked, so ModData.Config.FixedBend follows the fixed button in both
        ' directions.
        BendFixed.Checked = ModData.Config.FixedBend
        BendContinuous.Checked = Not ModData.Config.FixedBend

        ' updates both
        chkAutoFade.Checked = ModData.Config.AutoFade
        ' The trackbar holds the raw fade level; the status text and cmdOk_Click turn it into a
        ' percentage.
        fadMaxVolume.Value = ModData.Config.FadeLevel
        ' load background picture
        Dim FileName As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\BackGround.txt"

        ' GetBackground opens the file with no existence check of its own, so it is only called
        ' after File_Exists succeeds.
        If File_Exists(FileName) Then
            cmdBackground.Text = GetBackground()

            ' The button text "Change" marks that no picture has been chosen and gets the larger
            ' font. Any other text is a full file path and gets the small 6.25 point font so the
            ' path fits.
            If cmdBackground.Text = "Change" Then
                Dim newFont As New Font(cmdBackground.Font.Name.ToString, 9.75, FontStyle.Regular)
                cmdBackground.Font = newFont
            Else
                Dim newFont As New Font(cmdBackground.Font.Name.ToString, 6.25, FontStyle.Regular)
                cmdBackground.Font = newFont
            End If
        End If

        txt_DL_Pass.Text = ModData.Config.DL_Pass

        chkToolTip.Checked = ModData.Config.ToolTip
        ' The form's own tooltips follow the saved setting at once. The other forms' tooltips are
        ' only updated in cmdOk_Click.
        ToolTip1.Active = ModData.Config.ToolTip


        chkPauseOnLoad.Checked = ModData.Config.PauseOnLoadSinger
        chkShowGraphicsWhenPaused.Checked = ModData.Config.ShowGraphicsOnPause

        ' Key_Mode is stored as a string "0" to "3", one per radio button. Each TempoKeySel
        ' handler runs on any change of Checked, in either direction, and writes its own Key_Mode
        ' and frmMain pitch label text.
        Select Case ModData.Config.Key_Mode
            Case "0"
                TempoKeySel_1.Checked = True
                TempoKeySel_2.Checked = False
                TempoKeySel_3.Checked = False
                TempoKeySel_4.Checked = False
            Case "1"
                TempoKeySel_1.Checked = False
                TempoKeySel_2.Checked = True
                TempoKeySel_3.Checked = False
                TempoKeySel_4.Checked = False
            Case "2"
                TempoKeySel_1.Checked = False
                TempoKeySel_2.Checked = False
                TempoKeySel_3.Checked = True
                TempoKeySel_4.Checked = False
            Case "3"
                TempoKeySel_1.Checked = False
                TempoKeySel_2.Checked = False
                TempoKeySel_3.Checked = False
                TempoKeySel_4.Checked = True
            Case Else
                TempoKeySel_1.Checked = False
                TempoKeySel_2.Checked = False
                TempoKeySel_3.Checked = False
                TempoKeySel_4.Checked = True
                ' An unknown stored mode falls back to the fourth button, and "3" is written back
                ' so the setting agrees with the screen.
                ModData.Config.Key_Mode = "3"
        End Select

        ' A stored value of zero is replaced by 6. This form has no control for MaxSingers; the
        ' value is used by frmMain.UpdateSingers on OK.
        If ModData.Config.MaxSingers = 0 Then
            ModData.Config.MaxSingers = 6
        End If

        ' Checks for Saved menu Color
        Select Case ModData.Config.MenuColour

            ' The stored number and the button names do not line up for two entries: value 4
            ' checks Color0 and value 0 checks Color4. The Color0 and Color4 handlers write the
            ' same swapped values back.
            Case 4
                Color0.Checked = True
            Case 1
                Color1.Checked = True
            Case 2
                color2.Checked = True
            Case 3
                Colour3.Checked = True
            Case 0
                Color4.Checked = True
            Case 5
                Color5.Checked = True
            Case 6
                Color6.Checked = True
            Case 7
                Color7.Checked = True
            Case 8
                Color8.Checked = True
            ' Any other stored value selects Color0 and stores 4, so later saves hold a value that
            ' maps to a button.
            Case Else
                Color0.Checked = True
                ModData.Config.MenuColour = 4
        End Select

        ChkHighPrioty.Checked = ModData.Config.RunHighPrioty
        chkDisableWarning.Checked = ModData.Config.DisableLoadWarning
        chkHideCase.Checked = ModData.Config.HideCaseWhenLoading
        chkProgessMode.Checked = ModData.Config.PlayerProgressMode
        ' Runs before the device combos are searched below.
        frmMain.LoadAudioDevices()
        chkMono.Checked = ModData.Config.AudioMono
        ' Called explicitly because setting chkMono.Checked only raises chkMono_CheckedChanged,
        ' which also fills the lists, when the value changes. LoadSpeakers rebuilds both speaker
        ' lists and selects item 0.
        LoadSpeakers(ModData.Config.AudioMono)


        ' The stereo list from LoadSpeakers has four entries, indexes 0 to 3, so a larger index
        ' left from mono mode is reset to 0. In mono mode the list has twelve entries and the
        ' stored index is used as is.
        If ModData.Config.AudioMono = False Then
            If ModData.Config.AudioSpeakers_A > 3 Then ModData.Config.AudioSpeakers_A = 0
            If ModData.Config.AudioSpeakers_B > 3 Then ModData.Config.AudioSpeakers_B = 0
        End If


        ' These assignments raise CmbSpeakerAssign_*_SelectedIndexChanged, but Loading is still
        ' True, so SetSpeakers does nothing.
        CmbSpeakerAssign_A.SelectedIndex = ModData.Config.AudioSpeakers_A
        CmbSpeakerAssign_B.SelectedIndex = ModData.Config.AudioSpeakers_B

        ' AudioBufferSize is stored as text. Anything non-numeric falls back to 500 on screen; the
        ' stored text is only corrected in cmdOk_Click.
        If IsNumeric(ModData.Config.AudioBufferSize) Then
            Num_U_D_AudioBuffer.Value = CInt(ModData.Config.AudioBufferSize)
        Else
            Num_U_D_AudioBuffer.Value = 500
        End If

        ' Devices are matched by their saved display name, the combo Text stored in cmdOk_Click.
        ' If the name is missing from the list, the first entry is used.
        If ModData.Config.AudioDevice_A <> "" Then
            If cmbDevice_A.Items.Contains(ModData.Config.AudioDevice_A) = True Then
                cmbDevice_A.SelectedItem = ModData.Config.AudioDevice_A
            Else
                Try
                    cmbDevice_A.SelectedIndex = 0
                    ' Setting SelectedIndex to 0 throws when the list is empty. The Catch treats
                    ' that as having no playback device at all.
                    MsgBox("Karaoke Audio Device not found, Using Default.", vbExclamation + vbOKOnly, "Error")
                Catch
                    ' Remembered so the device B block below does not show the same "no sound
                    ' card" message a second time.
                    errSC = True
                    MsgBox("No Audio Playback Device (Sound Card) found, Please check your Windows / Sound Card settings.", vbExclamation + vbOKOnly, "Error")
                End Try
            End If
        Else
            Try
                cmbDevice_A.SelectedIndex = 0
            Catch
                errSC = True
                MsgBox("No Audio Playback Device (Sound Card) found, Please check your Windows / Sound Card settings.", vbExclamation + vbOKOnly, "Error")
            End Try
        End If

        ' Applies the karaoke deck (player 0) to the chosen device index. Fix truncates toward
        ' zero and leaves an Integer index unchanged.
        frmMain.AudioDjStudio1.SetPlayerOutputDevice(0, Fix(cmbDevice_A.SelectedIndex))

        ' Same lookup as device A, for the background deck (player 1).
        If ModData.Config.AudioDevice_B <> "" Then
            If cmbDevice_B.Items.Contains(ModData.Config.AudioDevice_B) = True Then
                cmbDevice_B.SelectedItem = ModData.Config.AudioDevice_B
            Else
                Try
                    cmbDevice_B.SelectedIndex = 0
                    MsgBox("Background Audio Devices) not found, Using Default.", vbOKOnly, "Error")
                Catch
                    ' The "no device" message is shown only if device A did not already report it.
                    If errSC = False Then
                        MsgBox("No Audio Playback Device(s) (Sound Card) found, Please check your Windows / Sound Card settings.", vbExclamation + vbOKOnly, "Error")
                    End If
                End Try
            End If
        Else
            Try
                cmbDevice_B.SelectedIndex = 0
            Catch
                If errSC = False Then
                    MsgBox("No Audio Playback Device(s) (Sound Card) found, Please check your Windows / Sound Card settings.", vbExclamation + vbOKOnly, "Error")
                End If
            End Try
        End If
        cbxSearchPriorty.Checked = ModData.Config.LowSearchPriority
        cbxDoubleBufferListDrawing.Checked = ModData.Config.DoubleBuffering
        chkDefaultSizeLock.Checked = ModData.Config.DefaultSizeLock
        VU_Update.Checked = ModData.Config.Meter_Low_Refresh

        ' Applied after the device B lookup so player 1 uses whichever device ended up selected.
        frmMain.AudioDjStudio1.SetPlayerOutputDevice(1, Fix(cmbDevice_B.SelectedIndex))


        CorrectFonts()

        ' From here on, speaker combo changes made by the user reach the audio component through
        ' SetSpeakers.
        Loading = False


    End Sub
    ''' <summary>
    ''' Rescales the form's fonts by ModData.FontCorrection. Most controls get 9 * (FontCorrection /
    ''' 1.05) points, so a correction of 1.05 gives exactly 9 points and 1.0 gives about 8.57. A few
    ''' items get 8 * FontCorrection, and GroupBox4 gets a bold 9 * FontCorrection.
    ''' </summary>
    Private Sub CorrectFonts()
        Dim newfont As New Font("Microsoft Sans Serif", 9 * (ModData.FontCorrection / Csingle(1.05)), FontStyle.Regular)
        chKTickerEnable.Font = newfont
        cmdCancel.Font = newfont
        cmdOk.Font = newfont
        chkMono.Font = newfont
        VU_Update.Font = newfont

        cmbDevice_A.Font = newfont
        CmbSpeakerAssign_A.Font = newfont
        cmbDevice_B.Font = newfont
        CmbSpeakerAssign_B.Font = newfont
        gboxAudio.Font = newfont
        GroupBox7.Font = newfont
        GroupBox8.Font = newfont
        GroupBox9.Font = newfont
        GroupBox10.Font = newfont
        GroupBox12.Font = newfont
        GroupBox13.Font = newfont
        Label5.Font = newfont
        Label7.Font = newfont
        Label8.Font = newfont
        Label9.Font = newfont
        Label10.Font = newfont
        Label11.Font = newfont
        Label12.Font = newfont
        Label14.Font = newfont
        Label15.Font = newfont
        Label16.Font = newfont
        Label19.Font = newfont
        chkProgessMode.Font = newfont
        chkToolTip.Font = newfont
        CmdConsole.Font = newfont
        ChkHighPrioty.Font = newfont
        Num_U_D_AudioBuffer.Font = newfont
        BendContinuous.Font = newfont
        BendFixed.Font = newfont
        chkPauseOnLoad.Font = newfont
        chkShowGraphicsWhenPaused.Font = newfont
        chkAutoFade.Font = newfont
        BtnDefault.Font = newfont
        cmdBackground.Font = newfont
        TempoKeySel_1.Font = newfont
        TempoKeySel_2.Font = newfont
        TempoKeySel_3.Font = newfont
        TempoKeySel_4.Font = newfont

        ' This smaller size is not divided by 1.05, so at a correction of 1.0 these items are 8
        ' points.
        Dim newfont2 As New Font("Microsoft Sans Serif", 8 * ModData.FontCorrection, FontStyle.Regular)
        GroupBox11.Font = newfont2
        Label4.Font = newfont2
        ToolStripStatusLabel2.Font = newfont2

        Dim newfont4 As New Font("Microsoft Sans Serif", 9 * ModData.FontCorrection, FontStyle.Bold)
        GroupBox4.Font = newfont4
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical gradient from its BackColor down to black. It then
    ''' draws three silver separator lines across gboxAudio.
    ''' </summary>
    Private Sub frmConfig_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim G As Graphics
        Dim P As Pen
        Dim G1 As Brush

        Dim rect1 As New Rectangle(0, 0, Me.Width, Me.Height)
        G1 = New System.Drawing.Drawing2D.LinearGradientBrush(rect1, Me.BackColor, Color.Black, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(G1, rect1)
        G1.Dispose()
        ' The lines are drawn at fixed y offsets of 74, 198 and 320 pixels inside gboxAudio, so
        ' moving controls in that group box means changing these numbers.
        G = gboxAudio.CreateGraphics
        P = New Pen(Color.Silver)
        P.Width = 1
        G.DrawLine(P, 3, 74, gboxAudio.Width - 5, 74)
        G.DrawLine(P, 3, 198, gboxAudio.Width - 5, 198)
        G.DrawLine(P, 3, 320, gboxAudio.Width - 5, 320)
        ' The pen and the Graphics from CreateGraphics are disposed here. They are created anew on
        ' every paint.
        P.Dispose()
        G.Dispose()
    End Sub

    ''' <summary>
    ''' Only hides the form. Nothing is saved to the XML file, but settings that handlers wrote
    ''' straight to ModData.Config while the form was open stay in memory: key mode, menu colour,
    ''' bend, search priority, size lock and double buffering. The ticker box is reloaded from
    ''' ModData.Config the next time the form becomes visible.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Copies the controls back into ModData.Config, pushes the results to the other forms and the
    ''' audio component, then persists everything with SaveConfigXMLData. Key mode, menu colour and
    ''' bend are not read here because their handlers have already stored them.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ModData.Config.TickerBtm = txtBtmTicker.Text

        ' Same one-line transform as in Load: & doubled and CR LF replaced by four spaces, applied
        ' to both ticker displays.
        frmMain.txtBtmTicker.Text = ModData.Config.TickerBtm.Replace("&", "&&").Replace(Chr(13) + Chr(10), "    ")
        Form3.txtBtmTicker.Text = ModData.Config.TickerBtm.Replace("&", "&&").Replace(Chr(13) + Chr(10), "    ")

        ModData.Config.TickerEnable = chKTickerEnable.Checked

        ModData.Config.FadeLevel = fadMaxVolume.Value

        ModData.Config.AutoFade = chkAutoFade.Checked
        ModData.Config.ToolTip = chkToolTip.Checked

        ' Tooltips are switched on or off on frmMain, this form and frmHistoryDB together.
        frmMain.ToolTip1.Active = ModData.Config.ToolTip
        ToolTip1.Active = ModData.Config.ToolTip
        frmHistoryDB.ToolTip1.Active = ModData.Config.ToolTip
        ModData.Config.AudioBufferSize = Num_U_D_AudioBuffer.Value.ToString
        ModData.Config.DL_Pass = txt_DL_Pass.Text

        ' If the text is not numeric it is reset to "500" before the conversion. The value is
        ' converted to Short for the component's BufferLength.
        If IsNumeric(ModData.Config.AudioBufferSize) Then
            frmMain.AudioDjStudio1.BufferLength = CShort(ModData.Config.AudioBufferSize)
        Else
            ModData.Config.AudioBufferSize = "500"
            frmMain.AudioDjStudio1.BufferLength = CShort(ModData.Config.AudioBufferSize)
        End If

        ModData.Config.PauseOnLoadSinger = chkPauseOnLoad.Checked
        ModData.Config.ShowGraphicsOnPause = chkShowGraphicsWhenPaused.Checked

        ModData.Config.RunHighPrioty = ChkHighPrioty.Checked
        ModData.Config.DisableLoadWarning = chkDisableWarning.Checked
        ModData.Config.HideCaseWhenLoading = chkHideCase.Checked
        ModData.Config.PlayerProgressMode = chkProgessMode.Checked
        ModData.Config.AudioMono = chkMono.Checked
        ' Speaker choices are stored as list indexes. Their meaning depends on AudioMono: 0 to 3
        ' in stereo, 0 to 11 in mono.
        ModData.Config.AudioSpeakers_A = CmbSpeakerAssign_A.SelectedIndex
        ModData.Config.AudioSpeakers_B = CmbSpeakerAssign_B.SelectedIndex

        ' Device names, not indexes, are stored, so Load can find the device again with
        ' Items.Contains even if the device order changes.
        ModData.Config.AudioDevice_A = cmbDevice_A.Text
        ModData.Config.AudioDevice_B = cmbDevice_B.Text
        ModData.Config.Meter_Low_Refresh = VU_Update.Checked

        ' frmMain applies the singer count and the menu colour already in ModData.Config.
        frmMain.UpdateSingers()
        frmMain.SetMenuColour()
        ' Turns the fade level into a percentage, assuming a full scale of 255: for example, 200 /
        ' 2.55 = 78.43, which Fix truncates to 78.
        frmMain.SetLastBGM_Volume(Fix(ModData.Config.FadeLevel / 2.55))
        ' Saving happens after all fields are updated, so the XML file matches what was just
        ' applied.
        SaveConfigXMLData()
        Me.Hide()
    End Sub


    Private Sub chKTickerEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chKTickerEnable.CheckedChanged
        UpdateTickerCofScreen()
    End Sub

    ''' <summary>
    ''' Enables the ticker edit controls on this form and, on the other forms, starts or stops
    ''' frmMain's TickerTimer and shows or hides the ticker displays. Because it runs from the
    ''' checkbox handler, the change is visible at once, before OK.
    ''' </summary>
    Private Sub UpdateTickerCofScreen()
        Label14.Enabled = chKTickerEnable.Checked
        txtBtmTicker.Enabled = chKTickerEnable.Checked

        frmMain.TickerTimer.Enabled = chKTickerEnable.Checked
        frmMain.txtBtmTicker.Visible = chKTickerEnable.Checked
        Form3.txtBtmTicker.Visible = chKTickerEnable.Checked
        Form3.LBLMask.Visible = chKTickerEnable.Checked


        If chKTickerEnable.Checked Then
            ToolStripStatusLabel2.Text = "Ticker Enabled"
        Else
            ToolStripStatusLabel2.Text = "Ticker Disabled"
        End If
    End Sub

    Private Sub StatusStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Shows status text only. The FixedBend setting is written by BendFixed_CheckedChanged, which
    ''' fires in the same switch when the fixed button loses its check.
    ''' </summary>
    Private Sub BendContinuous_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BendContinuous.CheckedChanged

        ToolStripStatusLabel2.Text = " Continuous Bend Selected"
    End Sub

    ''' <summary>
    ''' Writes the setting straight away, True or False, so the bend mode changes without pressing
    ''' OK.
    ''' </summary>
    Private Sub BendFixed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BendFixed.CheckedChanged
        ModData.Config.FixedBend = BendFixed.Checked
        ToolStripStatusLabel2.Text = " Fixed Bend Selected"
    End Sub


    ''' <summary>
    ''' Shows the position as a percentage of the trackbar's Maximum. With a Maximum of 255 and a
    ''' value of 128, 128 / 2.55 is about 50.2, which CInt rounds to 50%.
    ''' </summary>
    Private Sub fadMaxVolume_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fadMaxVolume.Scroll
        ToolStripStatusLabel2.Text = "Fade to " & CInt((fadMaxVolume.Value) / (fadMaxVolume.Maximum / 100)) & "% of Maximum Volume"
    End Sub

    ''' <summary>
    ''' Same text as the Scroll handler. It also fires when Load assigns the value, so the status
    ''' line shows the saved level.
    ''' </summary>
    Private Sub fadMaxVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fadMaxVolume.ValueChanged
        ToolStripStatusLabel2.Text = "Fade to " & CInt((fadMaxVolume.Value) / (fadMaxVolume.Maximum / 100)) & "% of Maximum Volume"
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub chkAutoFade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoFade.CheckedChanged
        If chkAutoFade.Checked = True Then
            ToolStripStatusLabel2.Text = "Auto Fade Selected"
        Else
            ToolStripStatusLabel2.Text = "Auto Fade Disabled"
        End If
    End Sub

    Private Sub CmdConsole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdConsole.Click
        ' Only makes frmConsole visible; this form stays open.
        frmConsole.Visible = True
    End Sub

    ''' <summary>
    ''' Returns to no custom picture: the button text goes back to "Change" at the larger font, and
    ''' that text is written to BackGround.txt.
    ''' </summary>
    Private Sub BtnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDefault.Click
        Dim newFont As New Font(cmdBackground.Font.Name.ToString, 9.75, FontStyle.Regular)
        cmdBackground.Text = "Change"
        cmdBackground.Font = newFont
        SaveBackGroundFile()
    End Sub

    ''' <summary>
    ''' Replaces BackGround.txt with the current button text, then reads it back. If the result is
    ''' not empty, it is loaded as Form3's background image. The file is deleted first and then
    ''' opened for Append, so it always ends up holding this single value.
    ''' </summary>
    Public Sub SaveBackGroundFile()
        Dim Temp As String
        Dim Fnum As Short
        ' FreeFile gives the next unused file number for the FileOpen, Write and FileClose calls.
        Fnum = FreeFile()

        Temp = GetUserPath.UserPath & "\" & My.Application.Info.Title


        If FindFiles.FileExists(Temp & "\BackGround.txt") = True Then
            Kill(Temp & "\BackGround.txt")
        End If


        FileOpen(Fnum, Temp & "\BackGround.txt", OpenMode.Append)

        Dim Background As String = cmdBackground.Text

        ' Write stores the string in quotes; Input in GetBackground removes them again, so a path
        ' with commas survives the round trip.
        Write(Fnum, Background)
        FileClose(Fnum)
        Dim FileName As String = ""
        'return backGround value

        Try
            FileName = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\BackGround.txt"

            If File_Exists(FileName) = True Then
                FileName = GetBackground()
                If FileName <> "" Then
                    ' The old image is kept until the new one is assigned. It is disposed only
                    ' after Form3 and its picture box both point to the new image, so neither
                    ' shows a disposed image.
                    Dim OldImage As System.Drawing.Image = Form3.BackgroundImage
                    ' If the text is not a readable image file, FromFile throws. The empty Catch
                    ' below then swallows it, and Form3 keeps its current picture.
                    Form3.BackgroundImage = System.Drawing.Image.FromFile(FileName)
                    Form3.pbxBackground.Image = Form3.BackgroundImage
                    If OldImage IsNot Nothing Then OldImage.Dispose()
                End If
            End If
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' Reads the single quoted value written by SaveBackGroundFile: either a picture path or
    ''' "Change". Callers check that the file exists first, because FileOpen in Input mode fails on
    ''' a missing file.
    ''' </summary>
    Public Function GetBackground() As String
        Dim Temp As String
        Dim Fnum As Short
        Dim retVal As String = ""
        Fnum = FreeFile()
        Temp = GetUserPath.UserPath & "\" & My.Application.Info.Title

        FileOpen(Fnum, Temp & "\BackGround.txt", OpenMode.Input)
        Input(Fnum, retVal)
        FileClose(Fnum)
        GetBackground = retVal
    End Function


    Private Sub cmdBackground_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackground.Click
        ' The dialog starts with the current path unless no picture has been chosen yet.
        If cmdBackground.Text = "Change" Then
            CommonDialog1Open.FileName = ""
        Else
            CommonDialog1Open.FileName = cmdBackground.Text
        End If

        CommonDialog1Open.Filter = "Supported Graphics formats (*.BMP;*.jpg)|*.bmp;*Jpg|BMP and JPG Graphics (*.BMP;*.Jpg)|*.bmp;*.jpg|All files (*.*)|*.*"

        CommonDialog1Open.FilterIndex = 0
        ' The dialog result is not checked. On cancel, FileName keeps its pre-filled value, so an
        ' existing path is saved again and the "Change" state stays as it is.
        CommonDialog1Open.ShowDialog()

        If CommonDialog1Open.FileName <> "" Then
            ' save setting.

            Dim newFont As New Font(cmdBackground.Font.Name.ToString, 6.25, FontStyle.Regular)
            ' A chosen path becomes the button text, at the small font so it fits, and
            ' SaveBackGroundFile stores it and loads the image into Form3.
            cmdBackground.Text = CommonDialog1Open.FileName
            cmdBackground.Font = newFont
            SaveBackGroundFile()

        End If
    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

    End Sub

    Private Sub chkToolTip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Mode "0" hides frmMain.lblKey and shows a pitch of 1.00. Modes "1" to "3" show the label and
    ''' reset the pitch text to 0.00.
    ''' </summary>
    Private Sub TempoKeySel_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempoKeySel_1.CheckedChanged
        ModData.Config.Key_Mode = "0" : frmMain.lblKey.Visible = False : frmMain.LblPitch1.Text = "1.00"
    End Sub

    Private Sub TempoKeySel_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempoKeySel_2.CheckedChanged
        ModData.Config.Key_Mode = "1" : frmMain.lblKey.Visible = True : frmMain.LblPitch1.Text = "0.00"
    End Sub

    Private Sub TempoKeySel_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempoKeySel_3.CheckedChanged
        ModData.Config.Key_Mode = "2" : frmMain.lblKey.Visible = True : frmMain.LblPitch1.Text = "0.00"
    End Sub

    Private Sub TempoKeySel_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempoKeySel_4.CheckedChanged
        ModData.Config.Key_Mode = "3" : frmMain.lblKey.Visible = True : frmMain.LblPitch1.Text = "0.00"
    End Sub

    Private Sub Colour3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Colour3.CheckedChanged
        If Colour3.Checked = True Then
            ModData.Config.MenuColour = 3
            ' red
        End If
    End Sub

    Private Sub Color4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color4.CheckedChanged
        If Color4.Checked = True Then
            ' Color4 stores 0 and Color0 stores 4, the reverse of their names. This matches the
            ' mapping in frmConfig_Load.
            ModData.Config.MenuColour = 0
        End If
    End Sub

    Private Sub Color5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color5.CheckedChanged
        If Color5.Checked = True Then
            ModData.Config.MenuColour = 5
        End If
    End Sub

    Private Sub Color6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color6.CheckedChanged
        If Color6.Checked = True Then
            ModData.Config.MenuColour = 6
        End If
    End Sub

    Private Sub Color7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color7.CheckedChanged
        If Color7.Checked = True Then
            ModData.Config.MenuColour = 7
        End If
    End Sub

    Private Sub Color0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color0.CheckedChanged
        If Color0.Checked = True Then
            ModData.Config.MenuColour = 4
        End If
    End Sub

    Private Sub Color1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color1.CheckedChanged
        If Color1.Checked = True Then
            ModData.Config.MenuColour = 1
        End If
    End Sub

    Private Sub color2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles color2.CheckedChanged
        If color2.Checked = True Then
            ModData.Config.MenuColour = 2
        End If
    End Sub

    Private Sub chkDisableWarning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisableWarning.CheckedChanged
        If chkDisableWarning.Checked = True Then
            ' Switches the checkbox picture between image 1 when checked and image 0 when not.
            ' chkHideCase below uses images 3 and 2 the same way.
            chkDisableWarning.ImageIndex = 1
        Else
            chkDisableWarning.ImageIndex = 0
        End If
    End Sub

    Private Sub chkHideCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideCase.CheckedChanged
        If chkHideCase.Checked = True Then
            chkHideCase.ImageIndex = 3
        Else
            chkHideCase.ImageIndex = 2
        End If

    End Sub

    Private Sub chkProgessMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProgessMode.CheckedChanged
        If chkProgessMode.Checked = True Then
            ' The checkbox caption shows the chosen progress style: "Dot" when checked, "Bar" when
            ' not.
            chkProgessMode.Text = "Dot"

        Else
            chkProgessMode.Text = "Bar"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both speaker lists. Mono gives twelve entries, whose indexes match cases 0 to 11 in
    ''' SetSpeakers; stereo gives four entries, matching cases 0 to 3. After Clear the selection is
    ''' -1, so setting index 0 raises SelectedIndexChanged. Outside loading, this sends the first
    ''' entry to both decks through SetSpeakers.
    ''' </summary>
    Private Sub LoadSpeakers(ByVal bMono As Boolean)
        CmbSpeakerAssign_A.Items.Clear()
        CmbSpeakerAssign_B.Items.Clear()

        If bMono = True Then
            CmbSpeakerAssign_A.Items.Add("Front L & R")
            CmbSpeakerAssign_A.Items.Add("Rear L & R")
            CmbSpeakerAssign_A.Items.Add("Center & Subwoofer")
            CmbSpeakerAssign_A.Items.Add("Rear Center L & R")
            CmbSpeakerAssign_A.Items.Add("Front-Left")
            CmbSpeakerAssign_A.Items.Add("Front-Right")
            CmbSpeakerAssign_A.Items.Add("Rear-Left")
            CmbSpeakerAssign_A.Items.Add("Rear-Right")
            CmbSpeakerAssign_A.Items.Add("Center")
            CmbSpeakerAssign_A.Items.Add("Subwoofer")
            CmbSpeakerAssign_A.Items.Add("Rear Center-Left")
            CmbSpeakerAssign_A.Items.Add("Rear Center-Right")

            CmbSpeakerAssign_B.Items.Add("Front L & R")
            CmbSpeakerAssign_B.Items.Add("Rear L & R")
            CmbSpeakerAssign_B.Items.Add("Center & Subwoofer")
            CmbSpeakerAssign_B.Items.Add("Rear Center L & R")
            CmbSpeakerAssign_B.Items.Add("Front-Left")
            CmbSpeakerAssign_B.Items.Add("Front-Right")
            CmbSpeakerAssign_B.Items.Add("Rear-Left")
            CmbSpeakerAssign_B.Items.Add("Rear-Right")
            CmbSpeakerAssign_B.Items.Add("Center")
            CmbSpeakerAssign_B.Items.Add("Subwoofer")
            CmbSpeakerAssign_B.Items.Add("Rear Center-Left")
            CmbSpeakerAssign_B.Items.Add("Rear Center-Right")
            CmbSpeakerAssign_A.SelectedIndex = 0
            CmbSpeakerAssign_B.SelectedIndex = 0
        Else

            CmbSpeakerAssign_A.Items.Add("Front")
            CmbSpeakerAssign_A.Items.Add("Rear")
            CmbSpeakerAssign_A.Items.Add("Center & Subwoofer")
            CmbSpeakerAssign_A.Items.Add("Rear Center")
            CmbSpeakerAssign_B.Items.Add("Front")
            CmbSpeakerAssign_B.Items.Add("Rear")
            CmbSpeakerAssign_B.Items.Add("Center & Subwoofer")
            CmbSpeakerAssign_B.Items.Add("Rear Center")
            CmbSpeakerAssign_A.SelectedIndex = 0
            CmbSpeakerAssign_B.SelectedIndex = 0
        End If
        ' Repeats the selection made in both branches. Setting the same index again raises no
        ' further change event.
        CmbSpeakerAssign_A.SelectedIndex = 0
        CmbSpeakerAssign_B.SelectedIndex = 0
    End Sub
    Private Sub chkMono_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMono.CheckedChanged
        ' Toggling mono while the form is open rebuilds the lists. Both decks fall back to the
        ' first speaker entry straight away, before OK.
        LoadSpeakers(chkMono.Checked)
    End Sub


    ''' <summary>
    ''' Maps a speaker list index to the component's speaker enum for one deck (0 is the karaoke
    ''' deck, 1 the background deck). It then sets that deck's output device to a four-speaker
    ''' layout. For example, Deck 1 with Speakers 5 routes player 1 to the front-right speaker on
    ''' the device selected in cmbDevice_B. An index outside 0 to 11 leaves the speaker unchanged
    ''' but still sets the four-speaker layout.
    ''' </summary>
    Public Sub SetSpeakers(ByVal Deck As Short, ByVal Speakers As Integer)
        If Loading = False Then

            Select Case Speakers
                Case 0 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eTwoSpeakersFrontLeftFrontRight)
                Case 1 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eTwoSpeakersRearLeftRearRight)
                Case 2 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eTwoSpeakersCenterLeftCenterRight)
                Case 3 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eTwoSpeakersRearCenterLeftRearCenterRight)
                Case 4 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eFrontLeft)
                Case 5 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eFrontRight)
                Case 6 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eRearLeft)
                Case 7 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eRearRight)
                Case 8 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eCenter)
                Case 9 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eSubwoofer)
                Case 10 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eRearCenterLeft)
                Case 11 : frmMain.AudioDjStudio1.SetPlayerSpeaker(Deck, AudioDjStudio.enumSpeakers.eRearCenterRight)
            End Select

            If Deck = 0 Then
                frmMain.AudioDjStudio1.SetOutputSpeakersConfig(Fix(cmbDevice_A.SelectedIndex), AudioDjStudio.enumSpeakersConfig.e4Speakers)
            Else
                frmMain.AudioDjStudio1.SetOutputSpeakersConfig(Fix(cmbDevice_B.SelectedIndex), AudioDjStudio.enumSpeakersConfig.e4Speakers)
            End If
        End If
    End Sub

    Private Sub cmbDevice_A_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDevice_A.SelectedIndexChanged
        ' Not guarded by Loading: selecting a device during Load also sends it to the component
        ' here, as well as through the SetPlayerOutputDevice calls in Load.
        frmMain.AudioDjStudio1.StreamOutputDeviceSet(0, Fix(cmbDevice_A.SelectedIndex))
    End Sub

    Private Sub cmbDevice_B_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDevice_B.SelectedIndexChanged
        frmMain.AudioDjStudio1.StreamOutputDeviceSet(1, Fix(cmbDevice_B.SelectedIndex))
    End Sub

    Private Sub CmbSpeakerAssign_A_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbSpeakerAssign_A.SelectedIndexChanged
        SetSpeakers(0, CmbSpeakerAssign_A.SelectedIndex)
    End Sub

    Private Sub CmbSpeakerAssign_B_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbSpeakerAssign_B.SelectedIndexChanged
        SetSpeakers(1, CmbSpeakerAssign_B.SelectedIndex)
    End Sub

    Private Sub NumericUpDownBuffer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num_U_D_AudioBuffer.ValueChanged

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub nudAutoTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmConfig_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Refreshes the ticker box from the stored text each time the form is shown. Text edited
        ' and then cancelled is therefore not kept.
        txtBtmTicker.Text = ModData.Config.TickerBtm
    End Sub

    Private Sub frmConfig_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            ' Also covers later reopenings after Hide, which do not raise Shown again.
            txtBtmTicker.Text = ModData.Config.TickerBtm
        End If


    End Sub

    Private Sub cbxSearchPriorty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSearchPriorty.CheckedChanged
        ' Written straight away, so it applies without pressing OK; Load's assignment rewrites the
        ' same value.
        ModData.Config.LowSearchPriority = cbxSearchPriorty.Checked

    End Sub

    Private Sub gboxAudio_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboxAudio.Enter

    End Sub

    Private Sub cbxDoubleBufferListDrawing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxDoubleBufferListDrawing.CheckedChanged

    End Sub

    ''' <summary>
    ''' Uses Click rather than CheckedChanged, so only a user click pushes the setting to the list
    ''' drawing on frmMain, frmHistoryDB and frmUserDB. The assignment in Load does not reach them.
    ''' </summary>
    Private Sub cbxDoubleBufferListDrawing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxDoubleBufferListDrawing.Click
        ModData.Config.DoubleBuffering = cbxDoubleBufferListDrawing.Checked
        frmMain.setListDrawDoubleBuffering(ModData.Config.DoubleBuffering)
        frmHistoryDB.setListDrawDoubleBuffering(ModData.Config.DoubleBuffering)
        frmUserDB.setListDrawDoubleBuffering(ModData.Config.DoubleBuffering)
    End Sub

    Private Sub chkDefaultSizeLock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDefaultSizeLock.CheckedChanged
        ' Written at once, like search priority; cmdOk_Click does not read this checkbox again.
        ModData.Config.DefaultSizeLock = chkDefaultSizeLock.Checked
    End Sub

    ''' <summary>
    ''' Value 8 is written straight away; frmMain.SetMenuColour applies it when OK is pressed.
    ''' </summary>
    Private Sub Color8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color8.CheckedChanged
        If Color8.Checked = True Then
            ModData.Config.MenuColour = 8
        End If
    End Sub
End Class
