Module ModData

    'Notify of processes in icon

    Public Declare Function Shell_NotifyIcon Lib "shell32" Alias "Shell_NotifyIconA" (ByVal dwMessage As Int32, ByRef pnid As NOTIFYICONDATA) As Boolean

    Public Const NIM_ADD As Integer = &H0
    Public Const NIM_MODIFY As Integer = &H1
    Public Const NIM_DELETE As Integer = &H2
    Public Const NIF_MESSAGE As Integer = &H1
    Public Const NIF_ICON As Integer = &H2
    Public Const NIF_TIP As Integer = &H4

    Public Const WM_MOUSEMOVE As Integer = &H200
    Public Const WM_LBUTTONDOWN As Integer = &H201
    Public Const WM_LBUTTONUP As Integer = &H202
    Public Const WM_LBUTTONDBLCLK As Integer = &H203
    Public Const WM_RBUTTONDOWN As Integer = &H204
    Public Const WM_RBUTTONUP As Integer = &H205
    Public Const WM_RBUTTONDBLCLK As Integer = &H206

    Public Structure NOTIFYICONDATA
        Dim cbSize As Integer
        Dim hWnd As Integer
        Dim uId As Integer
        Dim uFlags As Integer
        Dim uCallBackMessage As Integer
        Dim hIcon As Integer
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=64)> Public szTip() As Char
    End Structure
    Public nid As NOTIFYICONDATA

    Public Const PLAYER_A As Short = 0
    Public Const PLAYER_B As Short = 1

    ' UMx2 defines for sound profiles.
    Public Const SPEAKERS_FRONT As Integer = 0
    Public Const SPEAKERS_REAR As Integer = 1
    Public Const SPEAKERS_CENTER_SUB As Integer = 2
    Public Const SPEAKERS_REAR_CENTER As Integer = 3

    Public Const SPEAKER_MONO_FRONT_LEFT As Integer = 4
    Public Const SPEAKER_MONO_FRONT_RIGHT As Integer = 5
    Public Const SPEAKER_MONO_REAR_LEFT As Integer = 6
    Public Const SPEAKER_MONO_REAR_RIGHT As Integer = 7
    Public Const SPEAKER_MONO_CENTER As Integer = 8
    Public Const SPEAKER_MONO_SUB As Integer = 9
    Public Const SPEAKER_MONO_REAR_CENTER_LEFT As Integer = 10
    Public Const SPEAKER_MONO_REAR_CENTER_RIGHT As Integer = 11

    Public Structure Col
        Dim CaseListGenreShow As Boolean
        Dim CaseListGenreWidth As Integer
        Dim CaseListGenreIndex As Integer
        Dim CaseListPathShow As Boolean
        Dim CaseListPathWidth As Integer
        Dim CaseListPathIndex As Integer
        Dim CaseListArtistWidth As Integer
        Dim CaseListArtistIndex As Integer
        Dim CaseListTitleWidth As Integer
        Dim CaseListTitleIndex As Integer
        Dim CaseListDiskIDWidth As Integer
        Dim CaseListDiskIDShow As Boolean
        Dim CaseListDiskIDIndex As Integer
        Dim CaseListFileShow As Boolean
        Dim CaseListFileWidth As Integer
        Dim CaseListFileIndex As Integer

        Dim SearchListGenreShow As Boolean
        Dim SearchListGenreWidth As Integer
        Dim SearchListGenreIndex As Integer
        Dim SearchListInCaseShow As Boolean
        Dim SearchListInCaseWidth As Integer
        Dim SearchListInCaseIndex As Integer
        Dim SearchListArtistWidth As Integer
        Dim SearchListArtistIndex As Integer
        Dim SearchListTitleWidth As Integer
        Dim SearchListTitleIndex As Integer
        Dim SearchListDiskIDWidth As Integer
        Dim SearchListDiskIDIndex As Integer
        Dim SearchListDiskIDShow As Boolean
        Dim SearchListFileShow As Boolean
        Dim SearchListFileWidth As Integer
        Dim SearchListFileIndex As Integer

        Dim RotationListSingerWidth As Integer
        Dim RotationListSingerIndex As Integer
        Dim RotationListSongWidth As Integer
        Dim RotationListSongIndex As Integer
        Dim RotationListKeyIndex As Integer
        Dim RotationListInCaseIndex As Integer
        Dim RotationListDiskIDWidth As Integer
        Dim RotationListDiskIDShow As Boolean

        Dim BackgroundMusicListArtistWidth As Integer
        Dim BackgroundMusicListArtistIndex As Integer
        Dim BackgroundMusicListTitleWidth As Integer
        Dim BackgroundMusicListTitleIndex As Integer
        Dim BackgroundMusicListGenreShow As Boolean
        Dim BackgroundMusicListGenreWidth As Integer
        Dim BackgroundMusicListGenreIndex As Integer
        Dim BackgroundMusicListFileShow As Boolean
        Dim BackgroundMusicListFileWidth As Integer
        Dim BackgroundMusicListFileIndex As Integer
    End Structure
    Public ListColumns As Col

    Public CardData As CCARD
    Public Structure CCARD
        Dim First As String
        Dim Last As String
        Dim Add1 As String
        Dim Add2 As String
        Dim City As String
        Dim State As String
        Dim Zip As String
        Dim Country As Integer
        Dim Phone As String
        Dim eMail As String


        Dim CardNum As String
        Dim ExpireYear As Integer
        Dim ExpireMonth As Integer
        Dim StartYear As Integer
        Dim StartMonth As Integer
        Dim CardType As Integer
        Dim IssueNumber As String
        Dim HideCardNum As Boolean
        Dim CCV As String
        Dim SaveCardNumber As Boolean

    End Structure


    Public Structure F_Cords
        Dim Left As Integer
        Dim Top As Integer
        Dim Width As Integer
        Dim Height As Integer
        ' Singer database window (FrmUserDB)
        Dim SD_Left As Integer
        Dim SD_Top As Integer
        Dim SD_Width As Integer
        Dim SD_Height As Integer
    End Structure

    Public Structure Record1
        Dim Ind As String '<- this is index number
        Dim Artist As String
        Dim Track As String
        Dim Genre As String
        Dim FileName As String
        Dim SaveTime As String '<- used for new disk marker
        Dim MediaType As String
        Dim DiscID As String
    End Structure
    Public Structure Record2
        Dim Ind As String '<- this is index number
        Dim Artist As String
        Dim Track As String
        Dim Genre As String
        Dim FileName As String
        Dim SaveTime As String '<- used for new disk marker
    End Structure
    Public OLDMyRecord As Record2
    Public BGMRecord As Record2

    Public Structure Environment1
        Dim OS As String
        Dim DEX_Path As String
        Dim DJD_Path As String
        Dim RED_Path As String
        Dim RED2_Path As String
        Dim App_Running As String
        Dim Local_IP As String
    End Structure

    Public KjEnvironment As Environment1

    Public UK As Boolean
    Public My_Location As String = GetMyLocation() '<--- "UK", "US_CA", "AU_NZ" or "" picks the shop and the address layout

    Private Function GetMyLocation() As String
        Select Case Globalization.RegionInfo.CurrentRegion.TwoLetterISORegionName
            Case "GB"
                Return "UK"
            Case "US", "CA"
                Return "US_CA"
            Case "AU", "NZ"
                Return "AU_NZ"
            Case Else
                Return ""
        End Select
    End Function

#Region "DJ App Key"
    'Keys for LicenceData() array
    Public Const Licence_Code As Integer = 0 'Product Key <-- Cannot be changed by the user but can be updated
    Public Const Licence_SerialNumber As Integer = 1 'SerialNumber stored on serial number stamp/label
    Public Const Licence_FirstActivation As Integer = 2 'Value for first date licence was validated '<---Leave blank (placeholder)
    Public Const Licence_User As Integer = 3 'Validated User (SessionKey)
    Public Const Licence_UserEmail As Integer = 4 'Used for reminder to register when due
    Public Const Licence_Seats As Integer = 5 'Licenced Seats (0 = not validated)(negative number = trial mode)
    Public Const Licence_SeatBase As Integer = 6 'Minimum Value From Internet that Seats Can Be Set To.(Minbase) trimed from licence file
    'LicenceData 7 (Licence_Seats+Licence_SeatBase)
    'LicenceData 8 (Not Used - Allways Blank)
    'LicenceData 9  DJApp Licence version
    'LicenceData 10 Licence expires (when in trial mode (Read from licence))
    'LicenceData 11 Licence status (Trial/Full Version) (When in trial mode)
    'LicenceData 12 Last date MD5 anti tamper checked software
    'LicenceData 13 Last Date software checked against validated price (When in trial mode)
    'LicenceData 14 Tamper (1 = removed 0 = in place)
    'LicenceData 15 DJM Over ride Code (0 = off/Other = on)
    'LicenceData 16 KCP Over ride Code (0 = off/Other = on)

    Public LicenceData(16) As String '<---Licence_Code = 0) last one = 16
#End Region

    Public Config As Conf
    Public Structure Conf
        Dim Code As String              '<-- Licence Key
        Dim Counter As Int16
        Dim UseFilename As Boolean
        Dim LibPath As String
        Dim BoolAux1 As Boolean
        '######################################################################################################
        '#This Section Kept for compatibility with old version of DJApp
        Dim Installed As Date           '<-- #No Longer Used
        Dim Licence As String           '<-- #No Longer Used licence read from LicenceData() array
        Dim User As String              '<-- #No Longer Used User name is read from LicenceData. #This now contains http server
        Dim Expires As Date             '<-- #No Longer Used Read from LicenceData() array
        '######################################################################################################

        Dim DeckSellected As Integer
        Dim RemoveSinger As Boolean '<--- Auto Remove Singer After Loaded
        Dim FontSize As Integer
        Dim FontBold As Boolean

        Dim LastCase As String
        Dim RemoteCase As String
        Dim RemotePort As String
        Dim RemoteEnabled As Boolean
        Dim Key_Mode As String
        Dim TickerBtm As String
        Dim TickerEnable As Boolean
        Dim FixedBend As Boolean '*(DEVO)
        Dim AutoFade As Boolean
        Dim FadeLevel As Integer '<--- Used by more than one part of app!
        Dim AntiRollback As Int64 '<--- Store highest time reached by clock \
        Dim ToolTip As Boolean
        Dim HideCaseWhenLoading As Boolean
        Dim AuxSng As Single
        Dim MaxSingers As Integer
        Dim ShowTrack As Boolean '(DEVO)
        Dim Mode As Integer
        Dim Version As String
        Dim PauseOnLoadSinger As Boolean
        Dim ShowGraphicsOnPause As Boolean
        '### Not Used in Previous Versions ####
        Dim RunHighPrioty As Boolean
        Dim SwapScreen As Boolean
        Dim Screen2InWindow As Boolean
        Dim MenuColour As Integer
        Dim DisableLoadWarning As Boolean
        Dim AutohideDjApp As Boolean
        Dim AutoPlayDwellTime As Integer
        Dim AutoPlayAutoStart As Boolean
        ' 3.3.3 Version Additions 
        Dim AudioMono As Boolean
        Dim AudioDevice_A As String
        Dim AudioSpeakers_A As Integer
        Dim AudioDevice_B As String
        Dim AudioSpeakers_B As Integer
        Dim PlayerProgressMode As Boolean
        Dim AudioBufferSize As String
        Dim BM_PlayerEndCut As Boolean
        Dim Meter_Low_Refresh As Boolean
        Dim KeepAspect As Boolean
        Dim Auto_Cue As Integer
        Dim EndSilenceDetectionTime As Integer
        Dim FixedRotationMode As Boolean
        Dim BGMAutoPause As Boolean
        Dim BGMEndFadeSilenceDetectorLevel As Integer
        Dim BGMPreFadeTime As Integer
        Dim BGMLoadNextTrackOnPause As Boolean
        Dim BGMEndFadeDelayTime As Integer '<--- mnuBGMEndFadeDelayTime: ms the background music's return follows the karaoke track's end (negative: before it)
        ' 3.3.5 Version Additions Not Used
        Dim LockerEnable As Boolean
        Dim LockerPath As String
        Dim LockerSearchStore As Boolean
        Dim LockerAskBeforeUpdatingStore As Boolean
        Dim LockerHideCase As Boolean
        Dim Select_A_TrackEnable As Boolean
        Dim Select_A_TrackSavePath As String
        Dim Select_A_TrackSearchStore As Boolean
        Dim Select_A_TrackAskBeforeUpdatingStore As Boolean
        Dim Select_A_TrackHideCase As Boolean
        Dim SearchAllWords As Boolean
        Dim DisableAutomaticFileChecking As Boolean
        Dim LowSearchPriority As Boolean
        Dim DL_Pass As String
        ' 3.3.6 version additions
        Dim Verb_log As Boolean
        Dim PerformerMode As Boolean
        Dim KCP_Trial_Completed_Once As Boolean
        Dim Screen2TxtColor As String
        ' 3.3.8 version additions
        Dim AutoCapitalizeSinger As Boolean
        ' 3.3.10 version additions
        Dim RotationListAutoSort As Boolean
        Dim Rotation_ShowQueuedOnly As Boolean
        ' 3.4.3 version additions
        Dim KaraokeVolume As Integer
        ' Later version additions
        Dim DefaultSizeLock As Boolean
        Dim DoubleBuffering As Boolean
        Dim MasterTSVIncAllCloud As Boolean
        Dim RemotesAutoAccept As Boolean
        Dim RemotesAutoSetSingerInRotation As Boolean
        Dim RemotesAutoStartSongbookDB As Boolean
        Dim RemotesDisableRequestAlerts As Boolean
        Dim RemotesDisplayIncommingComms As Boolean
        Dim RemotesEnable_DisplayIncommingComms_Option As Boolean
        Dim RemotesShutdownClientOnExit As Boolean
        Dim Rotation_AlwaysPutSingersInRotationAtEnd As Boolean
        Dim SingerListEnabled As Boolean
        Dim TickerOverVideo As Boolean
        Dim UseLegacySearch As Boolean
        Dim Video_KeepAspect As Boolean
        Dim Screen2BackgroundImage As String
        Dim Screen2TickerRibbonColor As String
        Dim Screen2TickerTxtColor As String
        Dim AddSingerOptions As Integer '<--- SingerDefOptions value, what happens to an imported singer's songs
        Dim Video_Sync As Integer
        Dim AutoKaraokeAtStartup As Boolean '<--- mnuRunAutoKaraokeAtStartup: auto karaoke runs from start-up
        Dim StartupShowOption As Integer '<--- at start-up the last show (Rotation.rdb) is 0 asked for, 1 always loaded, 2 never loaded (a new show)
        Enum SingerDefOptions
            AskPerSinger = 0
            SetAllInNoChange = 1        '<--- songs stay as saved
            SetAllInNotInRotation = 2
            SetAllInRotation = 3
        End Enum
    End Structure

    Public KJ_Player As KaraokePlayer
    Public Structure KaraokePlayer
        Dim Lastfile As String
        Dim Status As Integer
        Dim Ave_VU As Integer
        Dim Remaining As Single
        Dim Length As Single
        Dim Possition As Single
        Dim VU As Integer
        Dim AudioStart As Single
        Dim Percent As Single
    End Structure
    Public BM_Player As BackgroundMusicPlayer
    Public Structure BackgroundMusicPlayer
        Dim Lastfile As String
        Dim PlayingFile As String
        Dim Status As Integer
        Dim Random As Boolean
        Dim DetectEndSilence As Boolean
        Dim Ave_VU As Integer
        Dim Remaining As Single
        Dim Length As Single
        Dim Possition As Single
        Dim VU As Integer
        Dim LastPausePlay As Integer
    End Structure


    Public SingerData As SL1
    Public Structure SL1
        Dim Singer As String
        Dim Song As String
        Dim FileName As String
        Dim Key As String
    End Structure
    Public SingerData2 As SL2
    Public Structure SL2
        Dim Singer As String
        Dim Song As String
        Dim FileName As String
        Dim Key As String
        Dim _Case As String 'Auto Play etc Not Used
    End Structure
    Public LastSingerData As SL2
    Public AddSongToSingerData As SL3
    Public Structure SL3
        Dim Singer As String
        Dim Song As String
        Dim FileName As String
        Dim Key As String
        Dim _Case As String
        Dim SungDate As String
    End Structure

    Public Const HISTORY_FILE_VERSION As Integer = 2

    Public Skin As Integer = 1
    Public Enum ActiveSkin
        Crystal = 2 '<--- the skin the Grafix\Aria files draw
    End Enum

    Public UI_Messages As Messages
    Public Structure Messages
        Dim SelectedLanguage As String
        Dim Language As String
        Dim SkipSingerMessage As String
        Dim SingerOnBreakMessage As String
        Dim NextUpMessage As String
        Dim NextSong_PerformerMode As String
        Dim AutoKaraokeNextUpMessage As String
        Dim AutoKaraokeNextSong_PerformerMode As String
        Dim AutoKaraokeSecondsMessage As String
        Dim LoadNextSinger As String
        Dim Screen2 As String
        Dim LoadNextSingerButtonText As String
        Dim Screen2ButtonText As String
        Dim Max As String
    End Structure

    Public Sub Init_UI_Message()
        UI_Messages.SelectedLanguage = "English"
        UI_Messages.Language = "English"
        UI_Messages.SkipSingerMessage = "Add a track or you will be skipped"
        UI_Messages.SingerOnBreakMessage = "On Break"
        UI_Messages.NextUpMessage = "Next Singer....."
        UI_Messages.NextSong_PerformerMode = "Next Song "
        UI_Messages.AutoKaraokeNextUpMessage = "Next Singer in "
        UI_Messages.AutoKaraokeNextSong_PerformerMode = "Next Song in "
        UI_Messages.AutoKaraokeSecondsMessage = " Seconds."
        UI_Messages.LoadNextSinger = "Load Next Singer"
        UI_Messages.Screen2 = "Screen 2"
        UI_Messages.LoadNextSingerButtonText = "Load Next Singer"
        UI_Messages.Screen2ButtonText = "Screen 2"
        UI_Messages.Max = "Maximize"
    End Sub

    Public Options As STR_Options
    Public Structure STR_Options
        Dim K_Locker As Boolean
        Dim Select_A_Track As Boolean
        Dim Mic_Controls As Boolean
        Dim K_Cloud As Boolean ' Deprecated and unused
        Dim K_Locker_Not_In_UK As Boolean
        Dim Select_A_Track_In_UK_Only As Boolean
        Dim Verb_Logging As Boolean
    End Structure

    Public Cords As F_Cords
    Public ApplicationName As String = My.Application.Info.Title
    Public strMyDocuments As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Public MyDocumentsAppFolder As String = strMyDocuments & "\" & My.Application.Info.Title
    Public Const ServerName As Byte = 1
    Public Const UpLoad As Byte = 2
    Public Const NumberOfRecords As Byte = 3
    Public Const RecordData As Byte = 4
    Public Const ClientReqest As Byte = 5
    Public Const DJMessage As Byte = 6
    Public Const CommsBusy As Byte = 7
    Public Const SendFileName As Byte = 8
    Public Const SendFileIdent As Byte = 14

    Public VerboseLog As Boolean
    Public GetPriceOnce As Boolean
    Public GetSubscriptionPriceOnce As Boolean '<--- as GetPriceOnce, for the subscription price file
    Public DoExit As Boolean '<--- True when the program is closing, so the splash screen is not shown again
    Public LastTickerMessage As String
    Public CaseLoading As Boolean
    Public ScanFilesInProgress As Boolean
    Public KaraokeDx_Found As Boolean = False
    Public InternetAvaliable As Boolean

    Public FontCorrection As Single
End Module
