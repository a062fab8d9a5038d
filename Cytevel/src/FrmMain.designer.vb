Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents AddTrackToRotationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CmdMax As System.Windows.Forms.Button
    Public WithEvents cmdConfig As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents _lblSinger_No_4 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_3 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_2 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_1 As System.Windows.Forms.Label
    Public WithEvents _lblSinger_No_0 As System.Windows.Forms.Label
    Public WithEvents lblNextUp As System.Windows.Forms.Label
    Public WithEvents txtBtmTicker As System.Windows.Forms.Label
    Friend WithEvents FindMissingSongsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReScanCaseUsingNamingConventionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHideColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenreToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmdHistory As System.Windows.Forms.Button
    Friend WithEvents Key1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.TimerPosition = New System.Windows.Forms.Timer(Me.components)
        Me.labelVideoPosition = New System.Windows.Forms.PictureBox()
        Me.ScreenTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Close1 = New System.Windows.Forms.Button()
        Me.Min1 = New System.Windows.Forms.Button()
        Me.txtParse = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.SearchList = New System.Windows.Forms.DataGridView()
        Me.pbxDrag = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCaseAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImportTracksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScanFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportM3UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScanTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddTrackManuallyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTrackToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaseList = New System.Windows.Forms.DataGridView()
        Me.SingerList = New System.Windows.Forms.DataGridView()
        Me.AddToRotation2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSingerToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TickerTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.txtParser = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.imgStart = New System.Windows.Forms.ImageList(Me.components)
        Me.PlusMinusList = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.CueImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuSaveShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSearch = New System.Windows.Forms.RichTextBox()
        Me.mnuLoadShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkDjd = New System.Windows.Forms.CheckBox()
        Me.Mic = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrAutoKaraoke = New System.Windows.Forms.Timer(Me.components)
        Me.lblSearching = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.labelVuMeter1 = New System.Windows.Forms.Label()
        Me.BackgroundMusicList = New System.Windows.Forms.DataGridView()
        Me.imgCheck = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlBackgroungPlayer = New System.Windows.Forms.Panel()
        Me.lblBackgroundMusicDeck = New System.Windows.Forms.Label()
        Me.Background_VU = New ProgBar.ProgBarPlus()
        Me.labelVuMeter2 = New System.Windows.Forms.Label()
        Me.chkAutoBGM_RemoveSilence = New System.Windows.Forms.CheckBox()
        Me.imgCutEnd = New System.Windows.Forms.ImageList(Me.components)
        Me.TrimTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBGMInfo = New System.Windows.Forms.Panel()
        Me.lblBackgroundDurationEff1 = New System.Windows.Forms.Label()
        Me.LblBackgroundExt = New System.Windows.Forms.Label()
        Me.LblBackgroundBPM1 = New System.Windows.Forms.Label()
        Me.lblBackgroundRemaining = New System.Windows.Forms.Label()
        Me.BackgroundPerformed = New System.Windows.Forms.Label()
        Me.lblBMP_Artist_Title = New System.Windows.Forms.RichTextBox()
        Me.cmsConfig = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTextSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFont8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFont9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFont10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFont12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFont14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFont16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdUserDB = New System.Windows.Forms.Button()
        Me.LoadBackgroundMusicCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveBackgroundMusicCaseAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearchFilename = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuShowFileName = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Played = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuSearch_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoCueOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoCue_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoCue_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoCue_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoCue_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoCue_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoCue_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveMissingSongsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearchGenre = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgwSearch = New System.ComponentModel.BackgroundWorker()
        Me.imgSlider = New System.Windows.Forms.ImageList(Me.components)
        Me.AudioDjStudio1 = New AudioDjStudio.AudioDjStudio()
        Me.ButtonImageListWide = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonImageListLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuNewShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.PicBackgroundVolume = New System.Windows.Forms.PictureBox()
        Me.AutoKaraokeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVideoPlaybackSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.DJAppDeckSelectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemDeck2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemDeck3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemDeck4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsAddTracks = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ScanFolderMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportM3UMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScanSingleTrackMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddTrackManuallyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkTrackAsBad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkTrackInPlayerAsBad = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemDeck1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRotationOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSwap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArtistTitleSwap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArtistDiskIdSwap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTitleDiskIDSwap = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.bgwLoadLocker = New System.ComponentModel.BackgroundWorker()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.bgwDownloadLockerSongs = New System.ComponentModel.BackgroundWorker()
        Me.mnuPurchaseTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileChecking = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDisableAutomaticFileChecking = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCheckNow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSkins = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSkinDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSkinSimpleOrange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreviewTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreviewTrack2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBGM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PreFadeTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackupRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackupData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRestoreData = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileManagerApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGetTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRetrieveTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOnlineStores = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubscriptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKaraokeCloudProSubscription = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelect_A_Track = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuS_A_T_AutoDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuS_A_TAskBeforDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuS_A_T_SaveTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuS_A_T_SearchStore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuS_A_T_Hide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuS_A_T_UpdateNow = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibraryTreeView = New System.Windows.Forms.TreeView()
        Me.lblCasesTreePath = New System.Windows.Forms.Label()
        Me.iltKnob = New System.Windows.Forms.ImageList(Me.components)
        Me.pbxBgmPlayerProgbar = New System.Windows.Forms.PictureBox()
        Me.cmsCDGOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgwPing = New System.ComponentModel.BackgroundWorker()
        Me.LblRotationStats = New System.Windows.Forms.Label()
        Me.pbxLoadingBar = New System.Windows.Forms.PictureBox()
        Me.mnuScreen2Windowed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportHstHistoryFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRunAutoKaraokeAtStartup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddUserCDG = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblAlert = New System.Windows.Forms.Label()
        Me.cmsRemotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemoveTrackFromRotation = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlK_Deck = New System.Windows.Forms.Panel()
        Me.SungView1 = New System.Windows.Forms.ListView()
        Me.Song = New System.Windows.Forms.ColumnHeader()
        Me.SongFileName = New System.Windows.Forms.ColumnHeader()
        Me.pnlMplex = New System.Windows.Forms.Panel()
        Me.pbK_plxCoach = New System.Windows.Forms.PictureBox()
        Me.chk_M_Plex = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.pnl_K_Controls = New System.Windows.Forms.Panel()
        Me.pbxKPlayerProgbar = New System.Windows.Forms.PictureBox()
        Me.lblOffsetNum = New System.Windows.Forms.Label()
        Me.cmdGraphicsOffsetDec = New System.Windows.Forms.Button()
        Me.cmdGraphicsOffsetInc = New System.Windows.Forms.Button()
        Me.BtnOffset = New System.Windows.Forms.Button()
        Me.pbxAutoKaraokeRunning = New System.Windows.Forms.PictureBox()
        Me.btnFadeAndStop = New System.Windows.Forms.Button()
        Me.lblKey = New System.Windows.Forms.Label()
        Me.LblPitch1 = New System.Windows.Forms.Label()
        Me.PitchUp1 = New System.Windows.Forms.Button()
        Me.PitchDn1 = New System.Windows.Forms.Button()
        Me.picTempoSlider = New System.Windows.Forms.PictureBox()
        Me.picTrackVolume1 = New System.Windows.Forms.PictureBox()
        Me.Meter_VU = New ProgBar.ProgBarPlus()
        Me.cmdTools = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cmsMPX = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.rdoAudioStreamA = New System.Windows.Forms.RadioButton()
        Me.rdoAudioStreamB = New System.Windows.Forms.RadioButton()
        Me.imgAudioTrack = New System.Windows.Forms.ImageList(Me.components)
        Me.pbxGrip = New System.Windows.Forms.PictureBox()
        Me.FontDialog2 = New System.Windows.Forms.FontDialog()
        Me.mnuMasterSongbookTSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMakeMasterTSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIncludeTracksToBeRetrieved = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsOutputScreenLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearchOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveSingerFromRotation = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ArtistCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TitleCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GenreCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FilePath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MediaType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiskID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EditStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rotation_Col_Singer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rotation_Col_Song = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Key = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._case = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.slstMediaType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InQue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Track_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuItemStartupLoadOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemAlwaysLoadLastShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemAskToLoadLastShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemAlwaysStartNewShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrFade = New System.Windows.Forms.Timer(Me.components)
        Me.MnuEndSilenceDetectionTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEndSilenceDetectionTime30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEndSilenceDetectionTime25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEndSilenceDetectionTime20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEndSilenceDetectionTime15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEndSilenceDetectionTime10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEndSilenceDetectionTime5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndFadeSilenceDetectorLevel = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevel10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevel9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevel8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevel7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevel6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevel5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevel4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevel2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevel1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsItemEndFadeSilenceDetectorLevelOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGMEndFadeDelayTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGMEndFadeDelayTime2000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGMEndFadeDelayTime1500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGMEndFadeDelayTime1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGMEndFadeDelayTime500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGMEndFadeDelayTime0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGMEndFadeDelayTimeN500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGMEndFadeDelayTimeN1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGMEndFadeDelayTimeN1500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGMEndFadeDelayTimeN2000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKCPSeachOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKCPNoLyrics = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKCPNoTriviaTracks = New System.Windows.Forms.ToolStripMenuItem()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmCase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SrchMediaType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchDiskID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuAriaBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.Title1 = New System.Windows.Forms.Label()
        Me.lblAutoKaraokeRunning = New System.Windows.Forms.Label()
        Me.img_Kdeck_Transport = New System.Windows.Forms.ImageList(Me.components)
        Me.imgMinMaxExitBorders = New System.Windows.Forms.ImageList(Me.components)
        Me.AddTrackToRotationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdMax = New System.Windows.Forms.Button()
        Me.cmdConfig = New System.Windows.Forms.Button()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._lblSinger_No_4 = New System.Windows.Forms.Label()
        Me._lblSinger_No_3 = New System.Windows.Forms.Label()
        Me._lblSinger_No_2 = New System.Windows.Forms.Label()
        Me._lblSinger_No_1 = New System.Windows.Forms.Label()
        Me._lblSinger_No_0 = New System.Windows.Forms.Label()
        Me.lblNextUp = New System.Windows.Forms.Label()
        Me.txtBtmTicker = New System.Windows.Forms.Label()
        Me.FindMissingSongsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReScanCaseUsingNamingConventionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHideColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenreToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdHistory = New System.Windows.Forms.Button()
        Me.Key1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Key1ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSingerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChkBackgroundMusic = New System.Windows.Forms.CheckBox()
        Me.cmsBackgroundMusic = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsBackgroundMusicAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBackgroundMusicScan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBackgroundMusicImportM3u = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBackgroundMusicScanSingle = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBackgroundMusicAddManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBackgroundMusicEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBackgroundMusicEditTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBackgroundMusicDeleteTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBackgroundMusicShowHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBackgroundMusicShowGenre = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBackgroundMusicShowFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearBackgroundMusicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnShuffle = New System.Windows.Forms.Button()
        Me.btnAutoBGM_Play = New System.Windows.Forms.Button()
        Me.btnAutoBGM_Stop = New System.Windows.Forms.Button()
        Me.btnAutoBGM_Next = New System.Windows.Forms.Button()
        Me.bgwLoadCase = New System.ComponentModel.BackgroundWorker()
        Me.lblStatus2 = New System.Windows.Forms.Label()
        Me.mnuViewID3Tag = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewID3Tag2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewID3Tag3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewID3Tag4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.picbxVideo = New System.Windows.Forms.PictureBox()
        Me.lblStatus3 = New System.Windows.Forms.Label()
        Me.DiskIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearchDiskID = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDiskID = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoKaraokeRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddCase = New System.Windows.Forms.Button()
        Me.btnAddMusic = New System.Windows.Forms.Button()
        Me.mnuSearchArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearchTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPurchaseSong = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblStatus4 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ScanCaseUsingNamingConventionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgwLoad_Select_A_Track = New System.ComponentModel.BackgroundWorker()
        Me.MnuItmBGMPreFadeTime2000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuItmBGMPreFadeTime1750 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuItmBGMPreFadeTime1500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuItmBGMPreFadeTime1250 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuItmBGMPreFadeTime1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuItmBGMPreFadeTime0750 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuItmBGMPreFadeTime0500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuItmBGMPreFadeTime0250 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuItmBGMPreFadeTimeOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilities = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblMask = New System.Windows.Forms.Label()
        Me.mnuBGMAutoPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBgmAutoPauseEnabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPauseAndLoadNextBGM_Track = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddSinger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSongText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveToTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveUpOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveDownOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportCaseAsTSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveToBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkAutoPlay = New System.Windows.Forms.CheckBox()
        Me.CmdLoadNextSinger = New System.Windows.Forms.Button()
        Me.ChkScreen2 = New System.Windows.Forms.CheckBox()
        Me.lblGraphics = New System.Windows.Forms.Label()
        Me.LoadSound1 = New System.Windows.Forms.Button()
        Me.ChkTempoLock1 = New System.Windows.Forms.CheckBox()
        Me.BendUP1 = New System.Windows.Forms.Button()
        Me.BendDn1 = New System.Windows.Forms.Button()
        Me.Stop1 = New System.Windows.Forms.Button()
        Me.Cue1 = New System.Windows.Forms.Button()
        Me.Play1 = New System.Windows.Forms.Button()
        Me.Forward1 = New System.Windows.Forms.Button()
        Me.Rewind1 = New System.Windows.Forms.Button()
        Me.LblTempo1 = New System.Windows.Forms.Button()
        Me.TempoRange1 = New System.Windows.Forms.Button()
        Me.lblMedia = New System.Windows.Forms.Label()
        Me.LabelBPM1 = New System.Windows.Forms.Label()
        Me.lblRemaining = New System.Windows.Forms.Label()
        Me.LabelDurationEff1 = New System.Windows.Forms.Label()
        Me.Performed1 = New System.Windows.Forms.Label()
        Me.mnuInvertMPXChannels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearRotation = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgMin_Max_Exit_Menu = New System.Windows.Forms.ImageList(Me.components)
        Me.lblDebugInfo = New System.Windows.Forms.Label()
        Me.lblDebugInfo2 = New System.Windows.Forms.Label()
        CType(Me.SearchList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaseList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SingerList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackgroundMusicList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.cmsConfig.SuspendLayout()
        Me.cmsAddTracks.SuspendLayout()
        Me.cmsBGM.SuspendLayout()
        Me.cmsMPX.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.cmsBackgroundMusic.SuspendLayout()
        Me.pnlBackgroungPlayer.SuspendLayout()
        Me.pnlBGMInfo.SuspendLayout()
        Me.pnlK_Deck.SuspendLayout()
        Me.pnlMplex.SuspendLayout()
        Me.pnl_K_Controls.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerPosition
        '
        Me.TimerPosition.Enabled = True
        Me.TimerPosition.Interval = 100
        '
        'labelVideoPosition
        '
        Me.labelVideoPosition.BackColor = System.Drawing.Color.Black
        Me.labelVideoPosition.Location = New System.Drawing.Point(248, 36)
        Me.labelVideoPosition.Name = "labelVideoPosition"
        Me.labelVideoPosition.Size = New System.Drawing.Size(398, 295)
        '
        'ScreenTimer
        '
        Me.ScreenTimer.Interval = 100
        '
        'Close1
        '
        Me.Close1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Close1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Close1.Location = New System.Drawing.Point(1236, 4)
        Me.Close1.Name = "Close1"
        Me.Close1.Size = New System.Drawing.Size(40, 25)
        Me.Close1.Text = "X"
        '
        'Min1
        '
        Me.Min1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Min1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Min1.Location = New System.Drawing.Point(1144, 4)
        Me.Min1.Name = "Min1"
        Me.Min1.Size = New System.Drawing.Size(44, 25)
        Me.Min1.Text = "_"
        '
        'txtParse
        '
        Me.txtParse.Location = New System.Drawing.Point(4, 4)
        Me.txtParse.Name = "txtParse"
        Me.txtParse.Size = New System.Drawing.Size(100, 20)
        Me.txtParse.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.lblStatus.Location = New System.Drawing.Point(248, 716)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(260, 14)
        Me.lblStatus.Text = ""
        '
        'SearchList
        '
        Me.SearchList.AllowUserToAddRows = False
        Me.SearchList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SearchList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column6, Me.Column1, Me.Column7, Me.ClmCase, Me.FileName, Me.SrchMediaType, Me.SearchDiskID, Me.DataGridViewTextBoxColumn10})
        Me.SearchList.ContextMenuStrip = Me.ContextMenuStrip4
        Me.SearchList.Location = New System.Drawing.Point(248, 362)
        Me.SearchList.Name = "SearchList"
        Me.SearchList.RowHeadersVisible = False
        Me.SearchList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SearchList.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(40, 40, 40)
        Me.SearchList.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.SearchList.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(65, 65, 65)
        Me.SearchList.Size = New System.Drawing.Size(398, 170)
        '
        'pbxDrag
        '
        Me.pbxDrag.Location = New System.Drawing.Point(4, 4)
        Me.pbxDrag.Name = "pbxDrag"
        Me.pbxDrag.Size = New System.Drawing.Size(100, 20)
        Me.pbxDrag.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CasesToolStripMenuItem, Me.mnuExportCaseAsTSV, Me.ReScanCaseUsingNamingConventionToolStripMenuItem, Me.ScanCaseUsingNamingConventionToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'CasesToolStripMenuItem
        '
        Me.CasesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearCaseToolStripMenuItem, Me.DeleteCaseToolStripMenuItem, Me.PrintCaseToolStripMenuItem, Me.SaveCaseAsToolStripMenuItem})
        Me.CasesToolStripMenuItem.Name = "CasesToolStripMenuItem"
        Me.CasesToolStripMenuItem.Text = "Case"
        '
        'ClearCaseToolStripMenuItem
        '
        Me.ClearCaseToolStripMenuItem.Name = "ClearCaseToolStripMenuItem"
        Me.ClearCaseToolStripMenuItem.Text = "Clear Case"
        '
        'DeleteCaseToolStripMenuItem
        '
        Me.DeleteCaseToolStripMenuItem.Name = "DeleteCaseToolStripMenuItem"
        Me.DeleteCaseToolStripMenuItem.Text = "Delete Case"
        '
        'PrintCaseToolStripMenuItem
        '
        Me.PrintCaseToolStripMenuItem.Name = "PrintCaseToolStripMenuItem"
        Me.PrintCaseToolStripMenuItem.Text = "Print Case"
        '
        'SaveCaseAsToolStripMenuItem
        '
        Me.SaveCaseAsToolStripMenuItem.Name = "SaveCaseAsToolStripMenuItem"
        Me.SaveCaseAsToolStripMenuItem.Text = "Save Case As..."
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportTracksToolStripMenuItem, Me.EditTrackToolStripMenuItem, Me.AddTrackToRotationToolStripMenuItem, Me.mnuPreviewTrack, Me.mnuViewID3Tag, Me.mnuSwap, Me.ShowHideColumnsToolStripMenuItem, Me.FindMissingSongsToolStripMenuItem, Me.RemoveMissingSongsToolStripMenuItem, Me.mnuMarkTrackAsBad, Me.mnuMarkTrackInPlayerAsBad})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        '
        'ImportTracksToolStripMenuItem
        '
        Me.ImportTracksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScanFolderToolStripMenuItem, Me.ImportM3UToolStripMenuItem, Me.ScanTrackToolStripMenuItem, Me.AddTrackManuallyToolStripMenuItem})
        Me.ImportTracksToolStripMenuItem.Name = "ImportTracksToolStripMenuItem"
        Me.ImportTracksToolStripMenuItem.Text = "Import Tracks"
        '
        'ScanFolderToolStripMenuItem
        '
        Me.ScanFolderToolStripMenuItem.Name = "ScanFolderToolStripMenuItem"
        Me.ScanFolderToolStripMenuItem.Text = "Scan Folder..."
        '
        'ImportM3UToolStripMenuItem
        '
        Me.ImportM3UToolStripMenuItem.Name = "ImportM3UToolStripMenuItem"
        Me.ImportM3UToolStripMenuItem.Text = "Import M3U..."
        '
        'ScanTrackToolStripMenuItem
        '
        Me.ScanTrackToolStripMenuItem.Name = "ScanTrackToolStripMenuItem"
        Me.ScanTrackToolStripMenuItem.Text = "Scan Track..."
        '
        'AddTrackManuallyToolStripMenuItem
        '
        Me.AddTrackManuallyToolStripMenuItem.Name = "AddTrackManuallyToolStripMenuItem"
        Me.AddTrackManuallyToolStripMenuItem.Text = "Add Track Manually..."
        '
        'EditTrackToolStripMenuItem
        '
        Me.EditTrackToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditTrackToolStripMenuItem1, Me.RemoveTrackToolStripMenuItem})
        Me.EditTrackToolStripMenuItem.Name = "EditTrackToolStripMenuItem"
        Me.EditTrackToolStripMenuItem.Text = "Edit"
        '
        'EditTrackToolStripMenuItem1
        '
        Me.EditTrackToolStripMenuItem1.Name = "EditTrackToolStripMenuItem1"
        Me.EditTrackToolStripMenuItem1.Text = "Edit Track..."
        '
        'RemoveTrackToolStripMenuItem
        '
        Me.RemoveTrackToolStripMenuItem.Name = "RemoveTrackToolStripMenuItem"
        Me.RemoveTrackToolStripMenuItem.Text = "Remove Track"
        '
        'CaseList
        '
        Me.CaseList.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CaseList.AllowUserToAddRows = False
        Me.CaseList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CaseList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IndexCol, Me.ArtistCol, Me.TitleCol, Me.GenreCol, Me.FileCol, Me.DateCol, Me.FilePath, Me.MediaType, Me.DiskID, Me.EditStatus})
        Me.CaseList.ContextMenuStrip = Me.ContextMenuStrip2
        Me.CaseList.Location = New System.Drawing.Point(248, 536)
        Me.CaseList.Name = "CaseList"
        Me.CaseList.RowHeadersVisible = False
        Me.CaseList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.CaseList.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(40, 40, 40)
        Me.CaseList.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.CaseList.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(65, 65, 65)
        Me.CaseList.Size = New System.Drawing.Size(398, 176)
        '
        'SingerList
        '
        Me.SingerList.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SingerList.AllowDrop = True
        Me.SingerList.AllowUserToAddRows = False
        Me.SingerList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SingerList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Rotation_Col_Singer, Me.Rotation_Col_Song, Me.DataGridViewTextBoxColumn4, Me.Key, Me._case, Me.slstMediaType, Me.InQue, Me.Track_ID})
        Me.SingerList.ContextMenuStrip = Me.ContextMenuStrip3
        Me.SingerList.Location = New System.Drawing.Point(650, 335)
        Me.SingerList.Name = "SingerList"
        Me.SingerList.RowHeadersVisible = False
        Me.SingerList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SingerList.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(40, 40, 40)
        Me.SingerList.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.SingerList.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(65, 65, 65)
        Me.SingerList.Size = New System.Drawing.Size(626, 377)
        '
        'AddToRotation2
        '
        Me.AddToRotation2.Name = "AddToRotation2"
        Me.AddToRotation2.Text = "Add To Rotation..."
        '
        'DeleteSingerToolStripMenuItem2
        '
        Me.DeleteSingerToolStripMenuItem2.Name = "DeleteSingerToolStripMenuItem2"
        Me.DeleteSingerToolStripMenuItem2.Text = "Delete Singer"
        '
        'TickerTimer
        '
        Me.TickerTimer.Interval = 30
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 20)
        Me.PictureBox2.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(100, 20)
        Me.PictureBox3.Visible = False
        '
        'txtParser
        '
        Me.txtParser.Location = New System.Drawing.Point(4, 4)
        Me.txtParser.Name = "txtParser"
        Me.txtParser.Size = New System.Drawing.Size(100, 20)
        Me.txtParser.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgStart
        '
        Me.imgStart.ImageStream = CType(resources.GetObject("imgStart.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgStart.TransparentColor = System.Drawing.Color.Transparent
        '
        'PlusMinusList
        '
        Me.PlusMinusList.ImageStream = CType(resources.GetObject("PlusMinusList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.PlusMinusList.TransparentColor = System.Drawing.Color.Transparent
        '
        'ButtonImageList
        '
        Me.ButtonImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'CueImageList
        '
        Me.CueImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'mnuSaveShow
        '
        Me.mnuSaveShow.Name = "mnuSaveShow"
        Me.mnuSaveShow.Text = "Save Show..."
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(248, 335)
        Me.txtSearch.Multiline = False
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(398, 24)
        Me.txtSearch.Text = "Searchfield"
        '
        'mnuLoadShow
        '
        Me.mnuLoadShow.Name = "mnuLoadShow"
        Me.mnuLoadShow.Text = "Load Show..."
        '
        'chkDjd
        '
        Me.chkDjd.Location = New System.Drawing.Point(4, 4)
        Me.chkDjd.Name = "chkDjd"
        Me.chkDjd.Size = New System.Drawing.Size(100, 20)
        Me.chkDjd.Visible = False
        '
        'Mic
        '
        Me.Mic.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrAutoKaraoke
        '
        Me.tmrAutoKaraoke.Interval = 1000
        '
        'lblSearching
        '
        Me.lblSearching.Location = New System.Drawing.Point(248, 362)
        Me.lblSearching.Name = "lblSearching"
        Me.lblSearching.Size = New System.Drawing.Size(398, 20)
        Me.lblSearching.Text = "Searching..."
        Me.lblSearching.Visible = False
        '
        'labelVuMeter1
        '
        Me.labelVuMeter1.Location = New System.Drawing.Point(4, 4)
        Me.labelVuMeter1.Name = "labelVuMeter1"
        Me.labelVuMeter1.Size = New System.Drawing.Size(100, 20)
        Me.labelVuMeter1.Visible = False
        '
        'BackgroundMusicList
        '
        Me.BackgroundMusicList.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BackgroundMusicList.AllowUserToAddRows = False
        Me.BackgroundMusicList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BackgroundMusicList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.Played})
        Me.BackgroundMusicList.ContextMenuStrip = Me.cmsBackgroundMusic
        Me.BackgroundMusicList.Location = New System.Drawing.Point(248, 536)
        Me.BackgroundMusicList.AllowDrop = True
        Me.BackgroundMusicList.Name = "BackgroundMusicList"
        Me.BackgroundMusicList.RowHeadersVisible = False
        Me.BackgroundMusicList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BackgroundMusicList.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(40, 40, 40)
        Me.BackgroundMusicList.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.BackgroundMusicList.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(65, 65, 65)
        Me.BackgroundMusicList.Size = New System.Drawing.Size(398, 176)
        Me.BackgroundMusicList.Visible = False
        '
        'imgCheck
        '
        Me.imgCheck.ImageStream = CType(resources.GetObject("imgCheck.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgCheck.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlBackgroungPlayer
        '
        Me.pnlBackgroungPlayer.Controls.Add(Me.lblBackgroundMusicDeck)
        Me.pnlBackgroungPlayer.Controls.Add(Me.Background_VU)
        Me.pnlBackgroungPlayer.Controls.Add(Me.chkAutoBGM_RemoveSilence)
        Me.pnlBackgroungPlayer.Controls.Add(Me.pnlBGMInfo)
        Me.pnlBackgroungPlayer.Controls.Add(Me.PicBackgroundVolume)
        Me.pnlBackgroungPlayer.Controls.Add(Me.pbxBgmPlayerProgbar)
        Me.pnlBackgroungPlayer.Controls.Add(Me.btnShuffle)
        Me.pnlBackgroungPlayer.Controls.Add(Me.btnAutoBGM_Play)
        Me.pnlBackgroungPlayer.Controls.Add(Me.btnAutoBGM_Stop)
        Me.pnlBackgroungPlayer.Controls.Add(Me.btnAutoBGM_Next)
        Me.pnlBackgroungPlayer.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.pnlBackgroungPlayer.ContextMenuStrip = Me.cmsBGM
        Me.pnlBackgroungPlayer.Location = New System.Drawing.Point(4, 472)
        Me.pnlBackgroungPlayer.AllowDrop = True
        Me.pnlBackgroungPlayer.Name = "pnlBackgroungPlayer"
        Me.pnlBackgroungPlayer.Size = New System.Drawing.Size(240, 240)
        '
        'lblBackgroundMusicDeck
        '
        Me.lblBackgroundMusicDeck.Location = New System.Drawing.Point(0, 0)
        Me.lblBackgroundMusicDeck.Name = "lblBackgroundMusicDeck"
        Me.lblBackgroundMusicDeck.Size = New System.Drawing.Size(240, 18)
        Me.lblBackgroundMusicDeck.Text = "Background Music"
        '
        'Background_VU
        '
        Me.Background_VU.Location = New System.Drawing.Point(42, 47)
        Me.Background_VU.Name = "Background_VU"
        Me.Background_VU.Size = New System.Drawing.Size(16, 174)
        '
        'labelVuMeter2
        '
        Me.labelVuMeter2.Location = New System.Drawing.Point(3, 92)
        Me.labelVuMeter2.Name = "labelVuMeter2"
        Me.labelVuMeter2.Size = New System.Drawing.Size(160, 20)
        Me.labelVuMeter2.Visible = False
        '
        'chkAutoBGM_RemoveSilence
        '
        Me.chkAutoBGM_RemoveSilence.Location = New System.Drawing.Point(66, 196)
        Me.chkAutoBGM_RemoveSilence.Name = "chkAutoBGM_RemoveSilence"
        Me.chkAutoBGM_RemoveSilence.Size = New System.Drawing.Size(170, 24)
        Me.chkAutoBGM_RemoveSilence.Text = "Cut End Silence"
        '
        'imgCutEnd
        '
        Me.imgCutEnd.ImageStream = CType(resources.GetObject("imgCutEnd.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgCutEnd.TransparentColor = System.Drawing.Color.Transparent
        '
        'TrimTrackToolStripMenuItem
        '
        Me.TrimTrackToolStripMenuItem.Name = "TrimTrackToolStripMenuItem"
        Me.TrimTrackToolStripMenuItem.Text = "Trim Track..."
        '
        'pnlBGMInfo
        '
        Me.pnlBGMInfo.Controls.Add(Me.labelVuMeter2)
        Me.pnlBGMInfo.Controls.Add(Me.lblBackgroundDurationEff1)
        Me.pnlBGMInfo.Controls.Add(Me.LblBackgroundExt)
        Me.pnlBGMInfo.Controls.Add(Me.LblBackgroundBPM1)
        Me.pnlBGMInfo.Controls.Add(Me.lblBackgroundRemaining)
        Me.pnlBGMInfo.Controls.Add(Me.BackgroundPerformed)
        Me.pnlBGMInfo.Controls.Add(Me.lblBMP_Artist_Title)
        Me.pnlBGMInfo.Location = New System.Drawing.Point(66, 22)
        Me.pnlBGMInfo.Name = "pnlBGMInfo"
        Me.pnlBGMInfo.Size = New System.Drawing.Size(170, 120)
        '
        'lblBackgroundDurationEff1
        '
        Me.lblBackgroundDurationEff1.Location = New System.Drawing.Point(3, 66)
        Me.lblBackgroundDurationEff1.Name = "lblBackgroundDurationEff1"
        Me.lblBackgroundDurationEff1.Size = New System.Drawing.Size(80, 22)
        Me.lblBackgroundDurationEff1.Text = "00:00"
        '
        'LblBackgroundExt
        '
        Me.LblBackgroundExt.Location = New System.Drawing.Point(130, 66)
        Me.LblBackgroundExt.Name = "LblBackgroundExt"
        Me.LblBackgroundExt.Size = New System.Drawing.Size(36, 20)
        Me.LblBackgroundExt.Text = ""
        '
        'LblBackgroundBPM1
        '
        Me.LblBackgroundBPM1.Location = New System.Drawing.Point(86, 66)
        Me.LblBackgroundBPM1.Name = "LblBackgroundBPM1"
        Me.LblBackgroundBPM1.Size = New System.Drawing.Size(44, 20)
        Me.LblBackgroundBPM1.Text = "BPM"
        '
        'lblBackgroundRemaining
        '
        Me.lblBackgroundRemaining.Location = New System.Drawing.Point(86, 42)
        Me.lblBackgroundRemaining.Name = "lblBackgroundRemaining"
        Me.lblBackgroundRemaining.Size = New System.Drawing.Size(80, 22)
        Me.lblBackgroundRemaining.Text = "00:00"
        '
        'BackgroundPerformed
        '
        Me.BackgroundPerformed.Location = New System.Drawing.Point(3, 42)
        Me.BackgroundPerformed.Name = "BackgroundPerformed"
        Me.BackgroundPerformed.Size = New System.Drawing.Size(80, 22)
        Me.BackgroundPerformed.Text = "00:00"
        '
        'lblBMP_Artist_Title
        '
        Me.lblBMP_Artist_Title.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblBMP_Artist_Title.Location = New System.Drawing.Point(3, 3)
        Me.lblBMP_Artist_Title.Name = "lblBMP_Artist_Title"
        Me.lblBMP_Artist_Title.ReadOnly = True
        Me.lblBMP_Artist_Title.Size = New System.Drawing.Size(164, 36)
        Me.lblBMP_Artist_Title.Text = ""
        '
        'cmsConfig
        '
        Me.cmsConfig.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConfig, Me.mnuTextSize, Me.SearchToolStripMenuItem, Me.mnuSearchOptions, Me.mnuAutoCue, Me.AutoKaraokeToolStripMenuItem, Me.VideoToolStripMenuItem, Me.cmsCDGOptions, Me.cmsOutputScreenLanguage, Me.DJAppDeckSelectMenuItem, Me.mnuSkins, Me.mnuFileChecking, Me.mnuSelect_A_Track, Me.mnuKCPSeachOptions, Me.mnuSubscriptions, Me.mnuMasterSongbookTSV, Me.mnuUtilities, Me.cmsRemotes, Me.mnuCheckForUpdates})
        Me.cmsConfig.Name = "cmsConfig"
        '
        'mnuConfig
        '
        Me.mnuConfig.Name = "mnuConfig"
        Me.mnuConfig.Text = "Configuration..."
        '
        'mnuTextSize
        '
        Me.mnuTextSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFont8, Me.mnuFont9, Me.mnuFont10, Me.mnuFont12, Me.mnuFont14, Me.mnuFont16, Me.BoldToolStripMenuItem})
        Me.mnuTextSize.Name = "mnuTextSize"
        Me.mnuTextSize.Text = "Text Size"
        '
        'mnuFont8
        '
        Me.mnuFont8.Name = "mnuFont8"
        Me.mnuFont8.Text = "8"
        '
        'mnuFont9
        '
        Me.mnuFont9.Name = "mnuFont9"
        Me.mnuFont9.Text = "9"
        '
        'mnuFont10
        '
        Me.mnuFont10.Name = "mnuFont10"
        Me.mnuFont10.Text = "10"
        '
        'mnuFont12
        '
        Me.mnuFont12.Name = "mnuFont12"
        Me.mnuFont12.Text = "12"
        '
        'mnuFont14
        '
        Me.mnuFont14.Name = "mnuFont14"
        Me.mnuFont14.Text = "14"
        '
        'mnuFont16
        '
        Me.mnuFont16.Name = "mnuFont16"
        Me.mnuFont16.Text = "16"
        '
        'BoldToolStripMenuItem
        '
        Me.BoldToolStripMenuItem.Name = "BoldToolStripMenuItem"
        Me.BoldToolStripMenuItem.Text = "Bold"
        '
        'cmdUserDB
        '
        Me.cmdUserDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdUserDB.Location = New System.Drawing.Point(130, 4)
        Me.cmdUserDB.Name = "cmdUserDB"
        Me.cmdUserDB.Size = New System.Drawing.Size(60, 25)
        Me.cmdUserDB.Text = "Singers"
        '
        'LoadBackgroundMusicCaseToolStripMenuItem
        '
        Me.LoadBackgroundMusicCaseToolStripMenuItem.Name = "LoadBackgroundMusicCaseToolStripMenuItem"
        Me.LoadBackgroundMusicCaseToolStripMenuItem.Text = "Load Background Music List..."
        '
        'SaveBackgroundMusicCaseAsToolStripMenuItem
        '
        Me.SaveBackgroundMusicCaseAsToolStripMenuItem.Name = "SaveBackgroundMusicCaseAsToolStripMenuItem"
        Me.SaveBackgroundMusicCaseAsToolStripMenuItem.Text = "Save Background Music List As..."
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSearchArtist, Me.mnuSearchTitle, Me.mnuSearchGenre, Me.mnuSearchDiskID, Me.mnuSearchFilename})
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Text = "Search In"
        '
        'mnuSearchFilename
        '
        Me.mnuSearchFilename.Name = "mnuSearchFilename"
        Me.mnuSearchFilename.Text = "File Name"
        '
        'MnuShowFileName
        '
        Me.MnuShowFileName.Checked = True
        Me.MnuShowFileName.Name = "MnuShowFileName"
        Me.MnuShowFileName.Text = "File Name"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = ""
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Artist"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Genre"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "File"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'Played
        '
        Me.Played.HeaderText = "Played"
        Me.Played.Name = "Played"
        '
        'mnuSearch_File
        '
        Me.mnuSearch_File.Name = "mnuSearch_File"
        Me.mnuSearch_File.Text = "File Name"
        '
        'mnuAutoCue
        '
        Me.mnuAutoCue.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAutoCueOff, Me.mnuAutoCue_0, Me.mnuAutoCue_1, Me.mnuAutoCue_2, Me.mnuAutoCue_3, Me.mnuAutoCue_4, Me.mnuAutoCue_5})
        Me.mnuAutoCue.Name = "mnuAutoCue"
        Me.mnuAutoCue.Text = "Auto Cue"
        '
        'mnuAutoCueOff
        '
        Me.mnuAutoCueOff.Name = "mnuAutoCueOff"
        Me.mnuAutoCueOff.Text = "Off"
        '
        'mnuAutoCue_0
        '
        Me.mnuAutoCue_0.Name = "mnuAutoCue_0"
        Me.mnuAutoCue_0.Text = "0 s"
        '
        'mnuAutoCue_1
        '
        Me.mnuAutoCue_1.Name = "mnuAutoCue_1"
        Me.mnuAutoCue_1.Text = "1 s"
        '
        'mnuAutoCue_2
        '
        Me.mnuAutoCue_2.Name = "mnuAutoCue_2"
        Me.mnuAutoCue_2.Text = "2 s"
        '
        'mnuAutoCue_3
        '
        Me.mnuAutoCue_3.Name = "mnuAutoCue_3"
        Me.mnuAutoCue_3.Text = "3 s"
        '
        'mnuAutoCue_4
        '
        Me.mnuAutoCue_4.Name = "mnuAutoCue_4"
        Me.mnuAutoCue_4.Text = "4 s"
        '
        'mnuAutoCue_5
        '
        Me.mnuAutoCue_5.Name = "mnuAutoCue_5"
        Me.mnuAutoCue_5.Text = "5 s"
        '
        'RemoveMissingSongsToolStripMenuItem
        '
        Me.RemoveMissingSongsToolStripMenuItem.Name = "RemoveMissingSongsToolStripMenuItem"
        Me.RemoveMissingSongsToolStripMenuItem.Text = "Remove Missing Songs"
        '
        'mnuSearchGenre
        '
        Me.mnuSearchGenre.Name = "mnuSearchGenre"
        Me.mnuSearchGenre.Text = "Genre"
        '
        'imgSlider
        '
        Me.imgSlider.TransparentColor = System.Drawing.Color.Transparent
        '
        'AudioDjStudio1
        '
        Me.AudioDjStudio1.Location = New System.Drawing.Point(4, 4)
        Me.AudioDjStudio1.Name = "AudioDjStudio1"
        Me.AudioDjStudio1.Size = New System.Drawing.Size(10, 10)
        Me.AudioDjStudio1.Visible = False
        '
        'ButtonImageListWide
        '
        Me.ButtonImageListWide.TransparentColor = System.Drawing.Color.Transparent
        '
        'ButtonImageListLarge
        '
        Me.ButtonImageListLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'mnuNewShow
        '
        Me.mnuNewShow.Name = "mnuNewShow"
        Me.mnuNewShow.Text = "New Show"
        '
        'PicBackgroundVolume
        '
        Me.PicBackgroundVolume.Location = New System.Drawing.Point(9, 42)
        Me.PicBackgroundVolume.Name = "PicBackgroundVolume"
        Me.PicBackgroundVolume.Size = New System.Drawing.Size(30, 20)
        '
        'AutoKaraokeToolStripMenuItem
        '
        Me.AutoKaraokeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAutoKaraokeRun, Me.mnuTimer, Me.mnuRunAutoKaraokeAtStartup})
        Me.AutoKaraokeToolStripMenuItem.Name = "AutoKaraokeToolStripMenuItem"
        Me.AutoKaraokeToolStripMenuItem.Text = "Auto Karaoke"
        '
        'VideoToolStripMenuItem
        '
        Me.VideoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVideoPlaybackSettings, Me.mnuScreen2Windowed})
        Me.VideoToolStripMenuItem.Name = "VideoToolStripMenuItem"
        Me.VideoToolStripMenuItem.Text = "Video"
        '
        'mnuVideoPlaybackSettings
        '
        Me.mnuVideoPlaybackSettings.Name = "mnuVideoPlaybackSettings"
        Me.mnuVideoPlaybackSettings.Text = "Video Playback Settings..."
        '
        'DJAppDeckSelectMenuItem
        '
        Me.DJAppDeckSelectMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemDeck1, Me.MenuItemDeck2, Me.MenuItemDeck3, Me.MenuItemDeck4})
        Me.DJAppDeckSelectMenuItem.Name = "DJAppDeckSelectMenuItem"
        Me.DJAppDeckSelectMenuItem.Text = "DJ App Deck"
        '
        'MenuItemDeck2
        '
        Me.MenuItemDeck2.Name = "MenuItemDeck2"
        Me.MenuItemDeck2.Text = "Deck 2"
        '
        'MenuItemDeck3
        '
        Me.MenuItemDeck3.Name = "MenuItemDeck3"
        Me.MenuItemDeck3.Text = "Deck 3"
        '
        'MenuItemDeck4
        '
        Me.MenuItemDeck4.Name = "MenuItemDeck4"
        Me.MenuItemDeck4.Text = "Deck 4"
        '
        'cmsAddTracks
        '
        Me.cmsAddTracks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScanFolderMenuItem, Me.ImportM3UMenuItem, Me.ScanSingleTrackMenuItem, Me.AddTrackManuallyMenuItem})
        Me.cmsAddTracks.Name = "cmsAddTracks"
        '
        'ScanFolderMenuItem
        '
        Me.ScanFolderMenuItem.Name = "ScanFolderMenuItem"
        Me.ScanFolderMenuItem.Text = "Scan Folder..."
        '
        'ImportM3UMenuItem
        '
        Me.ImportM3UMenuItem.Name = "ImportM3UMenuItem"
        Me.ImportM3UMenuItem.Text = "Import M3U..."
        '
        'ScanSingleTrackMenuItem
        '
        Me.ScanSingleTrackMenuItem.Name = "ScanSingleTrackMenuItem"
        Me.ScanSingleTrackMenuItem.Text = "Scan Single Track..."
        '
        'AddTrackManuallyMenuItem
        '
        Me.AddTrackManuallyMenuItem.Name = "AddTrackManuallyMenuItem"
        Me.AddTrackManuallyMenuItem.Text = "Add Track Manually..."
        '
        'mnuMarkTrackAsBad
        '
        Me.mnuMarkTrackAsBad.Name = "mnuMarkTrackAsBad"
        Me.mnuMarkTrackAsBad.Text = "Mark Track As Bad"
        '
        'mnuMarkTrackInPlayerAsBad
        '
        Me.mnuMarkTrackInPlayerAsBad.Name = "mnuMarkTrackInPlayerAsBad"
        Me.mnuMarkTrackInPlayerAsBad.Text = "Mark Track In Player As Bad"
        '
        'MenuItemDeck1
        '
        Me.MenuItemDeck1.Name = "MenuItemDeck1"
        Me.MenuItemDeck1.Text = "Deck 1"
        '
        'mnuRotationOptions
        '
        Me.mnuRotationOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewShow, Me.mnuSaveShow, Me.mnuLoadShow, Me.mnuImportHstHistoryFile, Me.mnuItemStartupLoadOptions})
        Me.mnuRotationOptions.Name = "mnuRotationOptions"
        Me.mnuRotationOptions.Text = "Show"
        '
        'mnuSwap
        '
        Me.mnuSwap.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArtistTitleSwap, Me.mnuArtistDiskIdSwap, Me.mnuTitleDiskIDSwap})
        Me.mnuSwap.Name = "mnuSwap"
        Me.mnuSwap.Text = "Swap"
        '
        'mnuArtistTitleSwap
        '
        Me.mnuArtistTitleSwap.Name = "mnuArtistTitleSwap"
        Me.mnuArtistTitleSwap.Text = "Artist <-> Title"
        '
        'mnuArtistDiskIdSwap
        '
        Me.mnuArtistDiskIdSwap.Name = "mnuArtistDiskIdSwap"
        Me.mnuArtistDiskIdSwap.Text = "Artist <-> Disk ID"
        '
        'mnuTitleDiskIDSwap
        '
        Me.mnuTitleDiskIDSwap.Name = "mnuTitleDiskIDSwap"
        Me.mnuTitleDiskIDSwap.Text = "Title <-> Disk ID"
        '
        'bgwDownloadLockerSongs
        '
        Me.bgwDownloadLockerSongs.WorkerReportsProgress = True
        '
        'mnuPurchaseTrack
        '
        Me.mnuPurchaseTrack.Name = "mnuPurchaseTrack"
        Me.mnuPurchaseTrack.Text = "Purchase Track..."
        '
        'mnuTimer
        '
        Me.mnuTimer.Name = "mnuTimer"
        Me.mnuTimer.Text = "Timer"
        '
        'mnuFileChecking
        '
        Me.mnuFileChecking.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuDisableAutomaticFileChecking, Me.mnuCheckNow})
        Me.mnuFileChecking.Name = "mnuFileChecking"
        Me.mnuFileChecking.Text = "File Checking"
        '
        'MnuDisableAutomaticFileChecking
        '
        Me.MnuDisableAutomaticFileChecking.Name = "MnuDisableAutomaticFileChecking"
        Me.MnuDisableAutomaticFileChecking.Text = "Disable Automatic File Checking"
        '
        'mnuCheckNow
        '
        Me.mnuCheckNow.Name = "mnuCheckNow"
        Me.mnuCheckNow.Text = "Check Now"
        '
        'mnuSkins
        '
        Me.mnuSkins.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSkinDefault, Me.mnuSkinSimpleOrange, Me.mnuAriaBlue})
        Me.mnuSkins.Name = "mnuSkins"
        Me.mnuSkins.Text = "Skins"
        '
        'mnuSkinDefault
        '
        Me.mnuSkinDefault.Name = "mnuSkinDefault"
        Me.mnuSkinDefault.Text = "Blue"
        '
        'mnuSkinSimpleOrange
        '
        Me.mnuSkinSimpleOrange.Name = "mnuSkinSimpleOrange"
        Me.mnuSkinSimpleOrange.Text = "Simple Orange"
        '
        'mnuPreviewTrack
        '
        Me.mnuPreviewTrack.Name = "mnuPreviewTrack"
        Me.mnuPreviewTrack.Text = "Preview Track"
        '
        'mnuPreviewTrack2
        '
        Me.mnuPreviewTrack2.Name = "mnuPreviewTrack2"
        Me.mnuPreviewTrack2.Text = "Preview Track"
        '
        'cmsBGM
        '
        Me.cmsBGM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreFadeTimeToolStripMenuItem, Me.MnuEndSilenceDetectionTime, Me.EndFadeSilenceDetectorLevel, Me.mnuBGMEndFadeDelayTime, Me.mnuBGMAutoPause})
        Me.cmsBGM.Name = "cmsBGM"
        '
        'PreFadeTimeToolStripMenuItem
        '
        Me.PreFadeTimeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuItmBGMPreFadeTimeOff, Me.MnuItmBGMPreFadeTime0250, Me.MnuItmBGMPreFadeTime0500, Me.MnuItmBGMPreFadeTime0750, Me.MnuItmBGMPreFadeTime1000, Me.MnuItmBGMPreFadeTime1250, Me.MnuItmBGMPreFadeTime1500, Me.MnuItmBGMPreFadeTime1750, Me.MnuItmBGMPreFadeTime2000})
        Me.PreFadeTimeToolStripMenuItem.Name = "PreFadeTimeToolStripMenuItem"
        Me.PreFadeTimeToolStripMenuItem.Text = "Pre-Fade Time"
        '
        'mnuCheckForUpdates
        '
        Me.mnuCheckForUpdates.Name = "mnuCheckForUpdates"
        Me.mnuCheckForUpdates.Text = "Check For Updates..."
        '
        'mnuBackupRestore
        '
        Me.mnuBackupRestore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBackupData, Me.mnuRestoreData})
        Me.mnuBackupRestore.Name = "mnuBackupRestore"
        Me.mnuBackupRestore.Text = "Backup/Restore"
        '
        'mnuBackupData
        '
        Me.mnuBackupData.Name = "mnuBackupData"
        Me.mnuBackupData.Text = "Backup Data..."
        '
        'mnuRestoreData
        '
        Me.mnuRestoreData.Name = "mnuRestoreData"
        Me.mnuRestoreData.Text = "Restore Data..."
        '
        'MnuFileManagerApp
        '
        Me.MnuFileManagerApp.Name = "MnuFileManagerApp"
        Me.MnuFileManagerApp.Text = "File Manager"
        '
        'mnuGetTrack
        '
        Me.mnuGetTrack.Name = "mnuGetTrack"
        Me.mnuGetTrack.Text = "Get Track..."
        '
        'mnuRetrieveTrack
        '
        Me.mnuRetrieveTrack.Name = "mnuRetrieveTrack"
        Me.mnuRetrieveTrack.Text = "Retrieve Track"
        '
        'MnuOnlineStores
        '
        Me.MnuOnlineStores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGetTrack, Me.mnuPurchaseTrack})
        Me.MnuOnlineStores.Name = "MnuOnlineStores"
        Me.MnuOnlineStores.Text = "Online Stores"
        '
        'mnuSubscriptions
        '
        Me.mnuSubscriptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKaraokeCloudProSubscription})
        Me.mnuSubscriptions.Name = "mnuSubscriptions"
        Me.mnuSubscriptions.Text = "Subscriptions"
        '
        'mnuKaraokeCloudProSubscription
        '
        Me.mnuKaraokeCloudProSubscription.Name = "mnuKaraokeCloudProSubscription"
        Me.mnuKaraokeCloudProSubscription.Text = "Karaoke Cloud Pro Subscription..."
        '
        'mnuSelect_A_Track
        '
        Me.mnuSelect_A_Track.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuS_A_T_AutoDownload, Me.mnuS_A_TAskBeforDownload, Me.mnuS_A_T_SaveTo, Me.mnuS_A_T_SearchStore, Me.mnuS_A_T_Hide, Me.mnuS_A_T_UpdateNow})
        Me.mnuSelect_A_Track.Name = "mnuSelect_A_Track"
        Me.mnuSelect_A_Track.Text = "Select-A-Track"
        '
        'mnuS_A_T_AutoDownload
        '
        Me.mnuS_A_T_AutoDownload.Name = "mnuS_A_T_AutoDownload"
        Me.mnuS_A_T_AutoDownload.Text = "Auto Download"
        '
        'mnuS_A_TAskBeforDownload
        '
        Me.mnuS_A_TAskBeforDownload.Name = "mnuS_A_TAskBeforDownload"
        Me.mnuS_A_TAskBeforDownload.Text = "Ask Before Download"
        '
        'mnuS_A_T_SaveTo
        '
        Me.mnuS_A_T_SaveTo.Name = "mnuS_A_T_SaveTo"
        Me.mnuS_A_T_SaveTo.Text = "Save To..."
        '
        'mnuS_A_T_SearchStore
        '
        Me.mnuS_A_T_SearchStore.Name = "mnuS_A_T_SearchStore"
        Me.mnuS_A_T_SearchStore.Text = "Search Store"
        '
        'mnuS_A_T_Hide
        '
        Me.mnuS_A_T_Hide.Name = "mnuS_A_T_Hide"
        Me.mnuS_A_T_Hide.Text = "Hide"
        '
        'mnuS_A_T_UpdateNow
        '
        Me.mnuS_A_T_UpdateNow.Name = "mnuS_A_T_UpdateNow"
        Me.mnuS_A_T_UpdateNow.Text = "Update Now"
        '
        'LibraryTreeView
        '
        Me.LibraryTreeView.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.LibraryTreeView.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LibraryTreeView.Location = New System.Drawing.Point(4, 56)
        Me.LibraryTreeView.Name = "LibraryTreeView"
        Me.LibraryTreeView.Size = New System.Drawing.Size(240, 412)
        '
        'lblCasesTreePath
        '
        Me.lblCasesTreePath.Location = New System.Drawing.Point(4, 36)
        Me.lblCasesTreePath.Name = "lblCasesTreePath"
        Me.lblCasesTreePath.Size = New System.Drawing.Size(240, 18)
        Me.lblCasesTreePath.Text = "Cases"
        '
        'iltKnob
        '
        Me.iltKnob.TransparentColor = System.Drawing.Color.Transparent
        '
        'pbxBgmPlayerProgbar
        '
        Me.pbxBgmPlayerProgbar.Location = New System.Drawing.Point(66, 146)
        Me.pbxBgmPlayerProgbar.Name = "pbxBgmPlayerProgbar"
        Me.pbxBgmPlayerProgbar.Size = New System.Drawing.Size(170, 8)
        '
        'cmsCDGOptions
        '
        Me.cmsCDGOptions.Name = "cmsCDGOptions"
        Me.cmsCDGOptions.Text = "CDG Options..."
        '
        'LblRotationStats
        '
        Me.LblRotationStats.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LblRotationStats.Location = New System.Drawing.Point(650, 692)
        Me.LblRotationStats.Name = "LblRotationStats"
        Me.LblRotationStats.Size = New System.Drawing.Size(626, 20)
        Me.LblRotationStats.Visible = False
        '
        'pbxLoadingBar
        '
        Me.pbxLoadingBar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.pbxLoadingBar.Location = New System.Drawing.Point(4, 716)
        Me.pbxLoadingBar.Name = "pbxLoadingBar"
        Me.pbxLoadingBar.Size = New System.Drawing.Size(240, 14)
        '
        'mnuScreen2Windowed
        '
        Me.mnuScreen2Windowed.Name = "mnuScreen2Windowed"
        Me.mnuScreen2Windowed.Text = "Screen 2 In A Window"
        '
        'mnuImportHstHistoryFile
        '
        Me.mnuImportHstHistoryFile.Name = "mnuImportHstHistoryFile"
        Me.mnuImportHstHistoryFile.Text = "Import .hst History File..."
        '
        'mnuRunAutoKaraokeAtStartup
        '
        Me.mnuRunAutoKaraokeAtStartup.Name = "mnuRunAutoKaraokeAtStartup"
        Me.mnuRunAutoKaraokeAtStartup.Text = "Run At Start-up"
        '
        'mnuAddUserCDG
        '
        Me.mnuAddUserCDG.Name = "mnuAddUserCDG"
        Me.mnuAddUserCDG.Text = "Add Singer's Own Disc..."
        '
        'lblAlert
        '
        Me.lblAlert.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblAlert.Location = New System.Drawing.Point(1124, 716)
        Me.lblAlert.Name = "lblAlert"
        Me.lblAlert.Size = New System.Drawing.Size(120, 14)
        Me.lblAlert.Text = "Request"
        Me.lblAlert.Visible = False
        '
        'cmsRemotes
        '
        Me.cmsRemotes.Name = "cmsRemotes"
        Me.cmsRemotes.Text = "Remote Connections..."
        '
        'MnuRemoveTrackFromRotation
        '
        Me.MnuRemoveTrackFromRotation.Name = "MnuRemoveTrackFromRotation"
        Me.MnuRemoveTrackFromRotation.Text = "Remove Track From Rotation"
        '
        'pnlK_Deck
        '
        Me.pnlK_Deck.Controls.Add(Me.pnlMplex)
        Me.pnlK_Deck.Controls.Add(Me.pnl_K_Controls)
        Me.pnlK_Deck.Controls.Add(Me.Title1)
        Me.pnlK_Deck.Controls.Add(Me.lblAutoKaraokeRunning)
        Me.pnlK_Deck.Controls.Add(Me.chkAutoPlay)
        Me.pnlK_Deck.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlK_Deck.Location = New System.Drawing.Point(650, 36)
        Me.pnlK_Deck.AllowDrop = True
        Me.pnlK_Deck.Name = "pnlK_Deck"
        Me.pnlK_Deck.Size = New System.Drawing.Size(626, 295)
        '
        'SungView1
        '
        Me.SungView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Song, Me.SongFileName})
        Me.SungView1.Location = New System.Drawing.Point(650, 335)
        Me.SungView1.Name = "SungView1"
        Me.SungView1.Size = New System.Drawing.Size(626, 377)
        Me.SungView1.View = System.Windows.Forms.View.Details
        Me.SungView1.Visible = False
        '
        'Song
        '
        Me.Song.Text = "Song"
        Me.Song.Width = 200
        '
        'SongFileName
        '
        Me.SongFileName.Text = "File"
        Me.SongFileName.Width = 200
        '
        'pnlMplex
        '
        Me.pnlMplex.Controls.Add(Me.pbK_plxCoach)
        Me.pnlMplex.Controls.Add(Me.chk_M_Plex)
        Me.pnlMplex.Location = New System.Drawing.Point(524, 6)
        Me.pnlMplex.Name = "pnlMplex"
        Me.pnlMplex.Size = New System.Drawing.Size(96, 38)
        '
        'pbK_plxCoach
        '
        Me.pbK_plxCoach.Location = New System.Drawing.Point(27, 11)
        Me.pbK_plxCoach.Name = "pbK_plxCoach"
        Me.pbK_plxCoach.Size = New System.Drawing.Size(16, 16)
        '
        'chk_M_Plex
        '
        Me.chk_M_Plex.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_M_Plex.ContextMenuStrip = Me.cmsMPX
        Me.chk_M_Plex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_M_Plex.Location = New System.Drawing.Point(2, 10)
        Me.chk_M_Plex.Name = "chk_M_Plex"
        Me.chk_M_Plex.Size = New System.Drawing.Size(24, 24)
        Me.chk_M_Plex.Text = "M"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 20)
        Me.Button2.Visible = False
        '
        'pnl_K_Controls
        '
        Me.pnl_K_Controls.Controls.Add(Me.pbxKPlayerProgbar)
        Me.pnl_K_Controls.Controls.Add(Me.lblOffsetNum)
        Me.pnl_K_Controls.Controls.Add(Me.cmdGraphicsOffsetDec)
        Me.pnl_K_Controls.Controls.Add(Me.cmdGraphicsOffsetInc)
        Me.pnl_K_Controls.Controls.Add(Me.BtnOffset)
        Me.pnl_K_Controls.Controls.Add(Me.pbxAutoKaraokeRunning)
        Me.pnl_K_Controls.Controls.Add(Me.btnFadeAndStop)
        Me.pnl_K_Controls.Controls.Add(Me.lblKey)
        Me.pnl_K_Controls.Controls.Add(Me.LblPitch1)
        Me.pnl_K_Controls.Controls.Add(Me.PitchUp1)
        Me.pnl_K_Controls.Controls.Add(Me.PitchDn1)
        Me.pnl_K_Controls.Controls.Add(Me.picTempoSlider)
        Me.pnl_K_Controls.Controls.Add(Me.picTrackVolume1)
        Me.pnl_K_Controls.Controls.Add(Me.Meter_VU)
        Me.pnl_K_Controls.Controls.Add(Me.rdoAudioStreamA)
        Me.pnl_K_Controls.Controls.Add(Me.rdoAudioStreamB)
        Me.pnl_K_Controls.Controls.Add(Me.CmdLoadNextSinger)
        Me.pnl_K_Controls.Controls.Add(Me.lblGraphics)
        Me.pnl_K_Controls.Controls.Add(Me.LoadSound1)
        Me.pnl_K_Controls.Controls.Add(Me.ChkTempoLock1)
        Me.pnl_K_Controls.Controls.Add(Me.BendUP1)
        Me.pnl_K_Controls.Controls.Add(Me.BendDn1)
        Me.pnl_K_Controls.Controls.Add(Me.Stop1)
        Me.pnl_K_Controls.Controls.Add(Me.Cue1)
        Me.pnl_K_Controls.Controls.Add(Me.Play1)
        Me.pnl_K_Controls.Controls.Add(Me.Forward1)
        Me.pnl_K_Controls.Controls.Add(Me.Rewind1)
        Me.pnl_K_Controls.Controls.Add(Me.LblTempo1)
        Me.pnl_K_Controls.Controls.Add(Me.TempoRange1)
        Me.pnl_K_Controls.Controls.Add(Me.lblMedia)
        Me.pnl_K_Controls.Controls.Add(Me.LabelBPM1)
        Me.pnl_K_Controls.Controls.Add(Me.lblRemaining)
        Me.pnl_K_Controls.Controls.Add(Me.LabelDurationEff1)
        Me.pnl_K_Controls.Controls.Add(Me.Performed1)
        Me.pnl_K_Controls.Location = New System.Drawing.Point(15, 48)
        Me.pnl_K_Controls.AllowDrop = True
        Me.pnl_K_Controls.Name = "pnl_K_Controls"
        Me.pnl_K_Controls.Size = New System.Drawing.Size(574, 229)
        '
        'pbxKPlayerProgbar
        '
        Me.pbxKPlayerProgbar.Location = New System.Drawing.Point(6, 216)
        Me.pbxKPlayerProgbar.Name = "pbxKPlayerProgbar"
        Me.pbxKPlayerProgbar.Size = New System.Drawing.Size(561, 10)
        '
        'lblOffsetNum
        '
        Me.lblOffsetNum.Location = New System.Drawing.Point(474, 32)
        Me.lblOffsetNum.Name = "lblOffsetNum"
        Me.lblOffsetNum.Size = New System.Drawing.Size(43, 30)
        Me.lblOffsetNum.Text = "0"
        Me.lblOffsetNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdGraphicsOffsetDec
        '
        Me.cmdGraphicsOffsetDec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGraphicsOffsetDec.ImageIndex = 0
        Me.cmdGraphicsOffsetDec.ImageList = Me.PlusMinusList
        Me.cmdGraphicsOffsetDec.Location = New System.Drawing.Point(442, 34)
        Me.cmdGraphicsOffsetDec.Name = "cmdGraphicsOffsetDec"
        Me.cmdGraphicsOffsetDec.Size = New System.Drawing.Size(25, 28)
        '
        'cmdGraphicsOffsetInc
        '
        Me.cmdGraphicsOffsetInc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGraphicsOffsetInc.ImageIndex = 1
        Me.cmdGraphicsOffsetInc.ImageList = Me.PlusMinusList
        Me.cmdGraphicsOffsetInc.Location = New System.Drawing.Point(525, 34)
        Me.cmdGraphicsOffsetInc.Name = "cmdGraphicsOffsetInc"
        Me.cmdGraphicsOffsetInc.Size = New System.Drawing.Size(25, 28)
        '
        'BtnOffset
        '
        Me.BtnOffset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOffset.Location = New System.Drawing.Point(435, 80)
        Me.BtnOffset.Name = "BtnOffset"
        Me.BtnOffset.Size = New System.Drawing.Size(103, 60)
        Me.BtnOffset.Text = "Offset"
        Me.BtnOffset.Visible = False
        '
        'pbxAutoKaraokeRunning
        '
        Me.pbxAutoKaraokeRunning.Location = New System.Drawing.Point(553, 187)
        Me.pbxAutoKaraokeRunning.Name = "pbxAutoKaraokeRunning"
        Me.pbxAutoKaraokeRunning.Size = New System.Drawing.Size(13, 13)
        Me.pbxAutoKaraokeRunning.Visible = False
        '
        'btnFadeAndStop
        '
        Me.btnFadeAndStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFadeAndStop.Location = New System.Drawing.Point(403, 122)
        Me.btnFadeAndStop.Name = "btnFadeAndStop"
        Me.btnFadeAndStop.Size = New System.Drawing.Size(24, 38)
        Me.btnFadeAndStop.Text = "F"
        '
        'lblKey
        '
        Me.lblKey.Location = New System.Drawing.Point(305, 15)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(44, 16)
        Me.lblKey.Text = "Key"
        Me.lblKey.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblPitch1
        '
        Me.LblPitch1.Location = New System.Drawing.Point(297, 32)
        Me.LblPitch1.Name = "LblPitch1"
        Me.LblPitch1.Size = New System.Drawing.Size(60, 28)
        Me.LblPitch1.Text = "0"
        Me.LblPitch1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PitchUp1
        '
        Me.PitchUp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PitchUp1.ImageIndex = 1
        Me.PitchUp1.ImageList = Me.PlusMinusList
        Me.PitchUp1.Location = New System.Drawing.Point(359, 34)
        Me.PitchUp1.Name = "PitchUp1"
        Me.PitchUp1.Size = New System.Drawing.Size(25, 28)
        '
        'PitchDn1
        '
        Me.PitchDn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PitchDn1.ImageIndex = 0
        Me.PitchDn1.ImageList = Me.PlusMinusList
        Me.PitchDn1.Location = New System.Drawing.Point(269, 34)
        Me.PitchDn1.Name = "PitchDn1"
        Me.PitchDn1.Size = New System.Drawing.Size(25, 28)
        '
        'picTempoSlider
        '
        Me.picTempoSlider.Location = New System.Drawing.Point(172, 110)
        Me.picTempoSlider.Name = "picTempoSlider"
        Me.picTempoSlider.Size = New System.Drawing.Size(30, 20)
        '
        'picTrackVolume1
        '
        Me.picTrackVolume1.Location = New System.Drawing.Point(14, 37)
        Me.picTrackVolume1.Name = "picTrackVolume1"
        Me.picTrackVolume1.Size = New System.Drawing.Size(30, 20)
        '
        'Meter_VU
        '
        Me.Meter_VU.Location = New System.Drawing.Point(52, 30)
        Me.Meter_VU.Name = "Meter_VU"
        Me.Meter_VU.Size = New System.Drawing.Size(16, 174)
        '
        'cmdTools
        '
        Me.cmdTools.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTools.Location = New System.Drawing.Point(536, 4)
        Me.cmdTools.Name = "cmdTools"
        Me.cmdTools.Size = New System.Drawing.Size(60, 25)
        Me.cmdTools.Text = "Tools"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(4, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 20)
        Me.Button3.Visible = False
        '
        'cmsMPX
        '
        Me.cmsMPX.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInvertMPXChannels})
        Me.cmsMPX.Name = "cmsMPX"
        '
        'rdoAudioStreamA
        '
        Me.rdoAudioStreamA.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoAudioStreamA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoAudioStreamA.Location = New System.Drawing.Point(13, 15)
        Me.rdoAudioStreamA.Name = "rdoAudioStreamA"
        Me.rdoAudioStreamA.Size = New System.Drawing.Size(16, 16)
        Me.rdoAudioStreamA.Text = "1"
        '
        'rdoAudioStreamB
        '
        Me.rdoAudioStreamB.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoAudioStreamB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoAudioStreamB.Location = New System.Drawing.Point(29, 15)
        Me.rdoAudioStreamB.Name = "rdoAudioStreamB"
        Me.rdoAudioStreamB.Size = New System.Drawing.Size(16, 16)
        Me.rdoAudioStreamB.Text = "2"
        '
        'imgAudioTrack
        '
        Me.imgAudioTrack.ImageStream = CType(resources.GetObject("imgAudioTrack.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAudioTrack.TransparentColor = System.Drawing.Color.Transparent
        '
        'pbxGrip
        '
        Me.pbxGrip.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pbxGrip.Location = New System.Drawing.Point(1262, 734)
        Me.pbxGrip.Name = "pbxGrip"
        Me.pbxGrip.Size = New System.Drawing.Size(16, 16)
        '
        'mnuMasterSongbookTSV
        '
        Me.mnuMasterSongbookTSV.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMakeMasterTSV, Me.mnuIncludeTracksToBeRetrieved})
        Me.mnuMasterSongbookTSV.Name = "mnuMasterSongbookTSV"
        Me.mnuMasterSongbookTSV.Text = "Master Songbook TSV"
        '
        'mnuMakeMasterTSV
        '
        Me.mnuMakeMasterTSV.Name = "mnuMakeMasterTSV"
        Me.mnuMakeMasterTSV.Text = "Make Master TSV"
        '
        'mnuIncludeTracksToBeRetrieved
        '
        Me.mnuIncludeTracksToBeRetrieved.Name = "mnuIncludeTracksToBeRetrieved"
        Me.mnuIncludeTracksToBeRetrieved.Text = "Include Tracks To Be Retrieved"
        '
        'cmsOutputScreenLanguage
        '
        Me.cmsOutputScreenLanguage.Name = "cmsOutputScreenLanguage"
        Me.cmsOutputScreenLanguage.Text = "Output Screen Language"
        '
        'mnuSearchOptions
        '
        Me.mnuSearchOptions.Name = "mnuSearchOptions"
        Me.mnuSearchOptions.Text = "Search Options..."
        '
        'mnuRemoveSingerFromRotation
        '
        Me.mnuRemoveSingerFromRotation.Name = "mnuRemoveSingerFromRotation"
        Me.mnuRemoveSingerFromRotation.Text = "Remove Singer From Rotation"
        '
        'IndexCol
        '
        Me.IndexCol.HeaderText = "#"
        Me.IndexCol.Name = "IndexCol"
        '
        'ArtistCol
        '
        Me.ArtistCol.HeaderText = "Artist"
        Me.ArtistCol.Name = "ArtistCol"
        '
        'TitleCol
        '
        Me.TitleCol.HeaderText = "Title"
        Me.TitleCol.Name = "TitleCol"
        '
        'GenreCol
        '
        Me.GenreCol.HeaderText = "Genre"
        Me.GenreCol.Name = "GenreCol"
        '
        'FileCol
        '
        Me.FileCol.HeaderText = "Path"
        Me.FileCol.Name = "FileCol"
        '
        'DateCol
        '
        Me.DateCol.HeaderText = "Date"
        Me.DateCol.Name = "DateCol"
        '
        'FilePath
        '
        Me.FilePath.HeaderText = "File"
        Me.FilePath.Name = "FilePath"
        '
        'MediaType
        '
        Me.MediaType.HeaderText = "Media"
        Me.MediaType.Name = "MediaType"
        '
        'DiskID
        '
        Me.DiskID.HeaderText = "Disk ID"
        Me.DiskID.Name = "DiskID"
        '
        'EditStatus
        '
        Me.EditStatus.HeaderText = "Status"
        Me.EditStatus.Name = "EditStatus"
        '
        'Rotation_Col_Singer
        '
        Me.Rotation_Col_Singer.HeaderText = "Singer"
        Me.Rotation_Col_Singer.Name = "Rotation_Col_Singer"
        '
        'Rotation_Col_Song
        '
        Me.Rotation_Col_Song.HeaderText = "Song"
        Me.Rotation_Col_Song.Name = "Rotation_Col_Song"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "File"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'Key
        '
        Me.Key.HeaderText = "Key"
        Me.Key.Name = "Key"
        '
        '_case
        '
        Me._case.HeaderText = "Case"
        Me._case.Name = "_case"
        '
        'slstMediaType
        '
        Me.slstMediaType.HeaderText = "Media"
        Me.slstMediaType.Name = "slstMediaType"
        '
        'InQue
        '
        Me.InQue.HeaderText = "Queue"
        Me.InQue.Name = "InQue"
        '
        'Track_ID
        '
        Me.Track_ID.HeaderText = "ID"
        Me.Track_ID.Name = "Track_ID"
        '
        'mnuItemStartupLoadOptions
        '
        Me.mnuItemStartupLoadOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuItemAlwaysLoadLastShow, Me.mnuItemAskToLoadLastShow, Me.mnuItemAlwaysStartNewShow})
        Me.mnuItemStartupLoadOptions.Name = "mnuItemStartupLoadOptions"
        Me.mnuItemStartupLoadOptions.Text = "At Start-up"
        '
        'mnuItemAlwaysLoadLastShow
        '
        Me.mnuItemAlwaysLoadLastShow.Name = "mnuItemAlwaysLoadLastShow"
        Me.mnuItemAlwaysLoadLastShow.Text = "Always Load Last Show"
        '
        'mnuItemAskToLoadLastShow
        '
        Me.mnuItemAskToLoadLastShow.Name = "mnuItemAskToLoadLastShow"
        Me.mnuItemAskToLoadLastShow.Text = "Ask To Load Last Show"
        '
        'mnuItemAlwaysStartNewShow
        '
        Me.mnuItemAlwaysStartNewShow.Name = "mnuItemAlwaysStartNewShow"
        Me.mnuItemAlwaysStartNewShow.Text = "Always Start A New Show"
        '
        'tmrFade
        '
        Me.tmrFade.Interval = 50
        '
        'MnuEndSilenceDetectionTime
        '
        Me.MnuEndSilenceDetectionTime.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuEndSilenceDetectionTime5, Me.MnuEndSilenceDetectionTime10, Me.MnuEndSilenceDetectionTime15, Me.MnuEndSilenceDetectionTime20, Me.MnuEndSilenceDetectionTime25, Me.MnuEndSilenceDetectionTime30})
        Me.MnuEndSilenceDetectionTime.Name = "MnuEndSilenceDetectionTime"
        Me.MnuEndSilenceDetectionTime.Text = "End Silence Detection Time"
        '
        'MnuEndSilenceDetectionTime30
        '
        Me.MnuEndSilenceDetectionTime30.Name = "MnuEndSilenceDetectionTime30"
        Me.MnuEndSilenceDetectionTime30.Text = "30 s"
        '
        'MnuEndSilenceDetectionTime25
        '
        Me.MnuEndSilenceDetectionTime25.Name = "MnuEndSilenceDetectionTime25"
        Me.MnuEndSilenceDetectionTime25.Text = "25 s"
        '
        'MnuEndSilenceDetectionTime20
        '
        Me.MnuEndSilenceDetectionTime20.Name = "MnuEndSilenceDetectionTime20"
        Me.MnuEndSilenceDetectionTime20.Text = "20 s"
        '
        'MnuEndSilenceDetectionTime15
        '
        Me.MnuEndSilenceDetectionTime15.Name = "MnuEndSilenceDetectionTime15"
        Me.MnuEndSilenceDetectionTime15.Text = "15 s"
        '
        'MnuEndSilenceDetectionTime10
        '
        Me.MnuEndSilenceDetectionTime10.Name = "MnuEndSilenceDetectionTime10"
        Me.MnuEndSilenceDetectionTime10.Text = "10 s"
        '
        'MnuEndSilenceDetectionTime5
        '
        Me.MnuEndSilenceDetectionTime5.Name = "MnuEndSilenceDetectionTime5"
        Me.MnuEndSilenceDetectionTime5.Text = "5 s"
        '
        'EndFadeSilenceDetectorLevel
        '
        Me.EndFadeSilenceDetectorLevel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsItemEndFadeSilenceDetectorLevelOff, Me.cmsItemEndFadeSilenceDetectorLevel1, Me.cmsItemEndFadeSilenceDetectorLevel2, Me.cmsItemEndFadeSilenceDetectorLevel3, Me.cmsItemEndFadeSilenceDetectorLevel4, Me.cmsItemEndFadeSilenceDetectorLevel5, Me.cmsItemEndFadeSilenceDetectorLevel6, Me.cmsItemEndFadeSilenceDetectorLevel7, Me.cmsItemEndFadeSilenceDetectorLevel8, Me.cmsItemEndFadeSilenceDetectorLevel9, Me.cmsItemEndFadeSilenceDetectorLevel10})
        Me.EndFadeSilenceDetectorLevel.Name = "EndFadeSilenceDetectorLevel"
        Me.EndFadeSilenceDetectorLevel.Text = "End Fade Silence Detector Level"
        '
        'cmsItemEndFadeSilenceDetectorLevel10
        '
        Me.cmsItemEndFadeSilenceDetectorLevel10.Name = "cmsItemEndFadeSilenceDetectorLevel10"
        Me.cmsItemEndFadeSilenceDetectorLevel10.Text = "10"
        '
        'cmsItemEndFadeSilenceDetectorLevel9
        '
        Me.cmsItemEndFadeSilenceDetectorLevel9.Name = "cmsItemEndFadeSilenceDetectorLevel9"
        Me.cmsItemEndFadeSilenceDetectorLevel9.Text = "9"
        '
        'cmsItemEndFadeSilenceDetectorLevel8
        '
        Me.cmsItemEndFadeSilenceDetectorLevel8.Name = "cmsItemEndFadeSilenceDetectorLevel8"
        Me.cmsItemEndFadeSilenceDetectorLevel8.Text = "8"
        '
        'cmsItemEndFadeSilenceDetectorLevel7
        '
        Me.cmsItemEndFadeSilenceDetectorLevel7.Name = "cmsItemEndFadeSilenceDetectorLevel7"
        Me.cmsItemEndFadeSilenceDetectorLevel7.Text = "7"
        '
        'cmsItemEndFadeSilenceDetectorLevel6
        '
        Me.cmsItemEndFadeSilenceDetectorLevel6.Name = "cmsItemEndFadeSilenceDetectorLevel6"
        Me.cmsItemEndFadeSilenceDetectorLevel6.Text = "6"
        '
        'cmsItemEndFadeSilenceDetectorLevel5
        '
        Me.cmsItemEndFadeSilenceDetectorLevel5.Name = "cmsItemEndFadeSilenceDetectorLevel5"
        Me.cmsItemEndFadeSilenceDetectorLevel5.Text = "5"
        '
        'cmsItemEndFadeSilenceDetectorLevel4
        '
        Me.cmsItemEndFadeSilenceDetectorLevel4.Name = "cmsItemEndFadeSilenceDetectorLevel4"
        Me.cmsItemEndFadeSilenceDetectorLevel4.Text = "4"
        '
        'cmsItemEndFadeSilenceDetectorLevel3
        '
        Me.cmsItemEndFadeSilenceDetectorLevel3.Name = "cmsItemEndFadeSilenceDetectorLevel3"
        Me.cmsItemEndFadeSilenceDetectorLevel3.Text = "3"
        '
        'cmsItemEndFadeSilenceDetectorLevel2
        '
        Me.cmsItemEndFadeSilenceDetectorLevel2.Name = "cmsItemEndFadeSilenceDetectorLevel2"
        Me.cmsItemEndFadeSilenceDetectorLevel2.Text = "2"
        '
        'cmsItemEndFadeSilenceDetectorLevel1
        '
        Me.cmsItemEndFadeSilenceDetectorLevel1.Name = "cmsItemEndFadeSilenceDetectorLevel1"
        Me.cmsItemEndFadeSilenceDetectorLevel1.Text = "1"
        '
        'cmsItemEndFadeSilenceDetectorLevelOff
        '
        Me.cmsItemEndFadeSilenceDetectorLevelOff.Name = "cmsItemEndFadeSilenceDetectorLevelOff"
        Me.cmsItemEndFadeSilenceDetectorLevelOff.Text = "Off"
        '
        'mnuBGMEndFadeDelayTime
        '
        Me.mnuBGMEndFadeDelayTime.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBGMEndFadeDelayTimeN2000, Me.mnuBGMEndFadeDelayTimeN1500, Me.mnuBGMEndFadeDelayTimeN1000, Me.mnuBGMEndFadeDelayTimeN500, Me.mnuBGMEndFadeDelayTime0, Me.mnuBGMEndFadeDelayTime500, Me.mnuBGMEndFadeDelayTime1000, Me.mnuBGMEndFadeDelayTime1500, Me.mnuBGMEndFadeDelayTime2000})
        Me.mnuBGMEndFadeDelayTime.Name = "mnuBGMEndFadeDelayTime"
        Me.mnuBGMEndFadeDelayTime.Text = "End Fade Delay Time"
        '
        'mnuBGMEndFadeDelayTime2000
        '
        Me.mnuBGMEndFadeDelayTime2000.Name = "mnuBGMEndFadeDelayTime2000"
        Me.mnuBGMEndFadeDelayTime2000.Text = "2000 ms"
        '
        'mnuBGMEndFadeDelayTime1500
        '
        Me.mnuBGMEndFadeDelayTime1500.Name = "mnuBGMEndFadeDelayTime1500"
        Me.mnuBGMEndFadeDelayTime1500.Text = "1500 ms"
        '
        'mnuBGMEndFadeDelayTime1000
        '
        Me.mnuBGMEndFadeDelayTime1000.Name = "mnuBGMEndFadeDelayTime1000"
        Me.mnuBGMEndFadeDelayTime1000.Text = "1000 ms"
        '
        'mnuBGMEndFadeDelayTime500
        '
        Me.mnuBGMEndFadeDelayTime500.Name = "mnuBGMEndFadeDelayTime500"
        Me.mnuBGMEndFadeDelayTime500.Text = "500 ms"
        '
        'mnuBGMEndFadeDelayTime0
        '
        Me.mnuBGMEndFadeDelayTime0.Name = "mnuBGMEndFadeDelayTime0"
        Me.mnuBGMEndFadeDelayTime0.Text = "0 ms"
        '
        'mnuBGMEndFadeDelayTimeN500
        '
        Me.mnuBGMEndFadeDelayTimeN500.Name = "mnuBGMEndFadeDelayTimeN500"
        Me.mnuBGMEndFadeDelayTimeN500.Text = "-500 ms"
        '
        'mnuBGMEndFadeDelayTimeN1000
        '
        Me.mnuBGMEndFadeDelayTimeN1000.Name = "mnuBGMEndFadeDelayTimeN1000"
        Me.mnuBGMEndFadeDelayTimeN1000.Text = "-1000 ms"
        '
        'mnuBGMEndFadeDelayTimeN1500
        '
        Me.mnuBGMEndFadeDelayTimeN1500.Name = "mnuBGMEndFadeDelayTimeN1500"
        Me.mnuBGMEndFadeDelayTimeN1500.Text = "-1500 ms"
        '
        'mnuBGMEndFadeDelayTimeN2000
        '
        Me.mnuBGMEndFadeDelayTimeN2000.Name = "mnuBGMEndFadeDelayTimeN2000"
        Me.mnuBGMEndFadeDelayTimeN2000.Text = "-2000 ms"
        '
        'mnuKCPSeachOptions
        '
        Me.mnuKCPSeachOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKCPNoLyrics, Me.mnuKCPNoTriviaTracks})
        Me.mnuKCPSeachOptions.Name = "mnuKCPSeachOptions"
        Me.mnuKCPSeachOptions.Text = "Karaoke Cloud Pro Search"
        '
        'mnuKCPNoLyrics
        '
        Me.mnuKCPNoLyrics.Name = "mnuKCPNoLyrics"
        Me.mnuKCPNoLyrics.Text = "No Lyrics Tracks"
        '
        'mnuKCPNoTriviaTracks
        '
        Me.mnuKCPNoTriviaTracks.Name = "mnuKCPNoTriviaTracks"
        Me.mnuKCPNoTriviaTracks.Text = "No Trivia Tracks"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Artist"
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Title"
        Me.Column6.Name = "Column6"
        '
        'Column1
        '
        Me.Column1.HeaderText = "Genre"
        Me.Column1.Name = "Column1"
        '
        'Column7
        '
        Me.Column7.HeaderText = "Path"
        Me.Column7.Name = "Column7"
        '
        'ClmCase
        '
        Me.ClmCase.HeaderText = "Case"
        Me.ClmCase.Name = "ClmCase"
        '
        'FileName
        '
        Me.FileName.HeaderText = "File"
        Me.FileName.Name = "FileName"
        Me.FileName.Visible = False
        '
        'SrchMediaType
        '
        Me.SrchMediaType.HeaderText = "Media"
        Me.SrchMediaType.Name = "SrchMediaType"
        '
        'SearchDiskID
        '
        Me.SearchDiskID.HeaderText = "Disk ID"
        Me.SearchDiskID.Name = "SearchDiskID"
        '
        'mnuAriaBlue
        '
        Me.mnuAriaBlue.Name = "mnuAriaBlue"
        Me.mnuAriaBlue.Text = "Aria Blue"
        '
        'Title1
        '
        Me.Title1.Location = New System.Drawing.Point(85, 16)
        Me.Title1.Name = "Title1"
        Me.Title1.Size = New System.Drawing.Size(430, 28)
        Me.Title1.Text = ""
        '
        'lblAutoKaraokeRunning
        '
        Me.lblAutoKaraokeRunning.Location = New System.Drawing.Point(120, 277)
        Me.lblAutoKaraokeRunning.Name = "lblAutoKaraokeRunning"
        Me.lblAutoKaraokeRunning.Size = New System.Drawing.Size(120, 17)
        Me.lblAutoKaraokeRunning.Text = "Auto Karaoke"
        Me.lblAutoKaraokeRunning.Visible = False
        '
        'img_Kdeck_Transport
        '
        Me.img_Kdeck_Transport.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgMinMaxExitBorders
        '
        Me.imgMinMaxExitBorders.TransparentColor = System.Drawing.Color.Transparent
        '
        'AddTrackToRotationToolStripMenuItem
        '
        Me.AddTrackToRotationToolStripMenuItem.Name = "AddTrackToRotationToolStripMenuItem"
        Me.AddTrackToRotationToolStripMenuItem.Text = "Add Track To Rotation..."
        '
        'CmdMax
        '
        Me.CmdMax.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdMax.Location = New System.Drawing.Point(1190, 4)
        Me.CmdMax.Name = "CmdMax"
        Me.CmdMax.Size = New System.Drawing.Size(44, 25)
        Me.CmdMax.Text = "[ ]"
        '
        'cmdConfig
        '
        Me.cmdConfig.ContextMenuStrip = Me.cmsConfig
        Me.cmdConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConfig.Location = New System.Drawing.Point(4, 4)
        Me.cmdConfig.Name = "cmdConfig"
        Me.cmdConfig.Size = New System.Drawing.Size(48, 25)
        Me.cmdConfig.Text = "Menu"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddSinger, Me.EditSingerToolStripMenuItem, Me.Key1ToolStripMenuItem1, Me.mnuEditSongText, Me.mnuViewID3Tag3, Me.mnuAddUserCDG, Me.mnuMoveToTop, Me.mnuMoveUpOne, Me.mnuMoveDownOne, Me.mnuMoveToBottom, Me.MnuRemoveTrackFromRotation, Me.mnuRemoveSingerFromRotation, Me.DeleteSingerToolStripMenuItem2, Me.mnuClearRotation, Me.mnuRotationOptions})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToRotation2, Me.mnuPreviewTrack2, Me.mnuViewID3Tag2, Me.mnuRetrieveTrack, Me.mnuPurchaseSong, Me.MnuOnlineStores, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        '
        '_lblSinger_No_4
        '
        Me._lblSinger_No_4.BackColor = System.Drawing.Color.Black
        Me._lblSinger_No_4.ForeColor = System.Drawing.Color.White
        Me._lblSinger_No_4.Location = New System.Drawing.Point(256, 174)
        Me._lblSinger_No_4.Name = "_lblSinger_No_4"
        Me._lblSinger_No_4.Size = New System.Drawing.Size(380, 24)
        Me._lblSinger_No_4.Text = ""
        Me._lblSinger_No_4.Visible = False
        '
        '_lblSinger_No_3
        '
        Me._lblSinger_No_3.BackColor = System.Drawing.Color.Black
        Me._lblSinger_No_3.ForeColor = System.Drawing.Color.White
        Me._lblSinger_No_3.Location = New System.Drawing.Point(256, 148)
        Me._lblSinger_No_3.Name = "_lblSinger_No_3"
        Me._lblSinger_No_3.Size = New System.Drawing.Size(380, 24)
        Me._lblSinger_No_3.Text = ""
        Me._lblSinger_No_3.Visible = False
        '
        '_lblSinger_No_2
        '
        Me._lblSinger_No_2.BackColor = System.Drawing.Color.Black
        Me._lblSinger_No_2.ForeColor = System.Drawing.Color.White
        Me._lblSinger_No_2.Location = New System.Drawing.Point(256, 122)
        Me._lblSinger_No_2.Name = "_lblSinger_No_2"
        Me._lblSinger_No_2.Size = New System.Drawing.Size(380, 24)
        Me._lblSinger_No_2.Text = ""
        Me._lblSinger_No_2.Visible = False
        '
        '_lblSinger_No_1
        '
        Me._lblSinger_No_1.BackColor = System.Drawing.Color.Black
        Me._lblSinger_No_1.ForeColor = System.Drawing.Color.White
        Me._lblSinger_No_1.Location = New System.Drawing.Point(256, 96)
        Me._lblSinger_No_1.Name = "_lblSinger_No_1"
        Me._lblSinger_No_1.Size = New System.Drawing.Size(380, 24)
        Me._lblSinger_No_1.Text = ""
        Me._lblSinger_No_1.Visible = False
        '
        '_lblSinger_No_0
        '
        Me._lblSinger_No_0.BackColor = System.Drawing.Color.Black
        Me._lblSinger_No_0.ForeColor = System.Drawing.Color.White
        Me._lblSinger_No_0.Location = New System.Drawing.Point(256, 70)
        Me._lblSinger_No_0.Name = "_lblSinger_No_0"
        Me._lblSinger_No_0.Size = New System.Drawing.Size(380, 24)
        Me._lblSinger_No_0.Text = ""
        Me._lblSinger_No_0.Visible = False
        '
        'lblNextUp
        '
        Me.lblNextUp.BackColor = System.Drawing.Color.Black
        Me.lblNextUp.ForeColor = System.Drawing.Color.White
        Me.lblNextUp.Location = New System.Drawing.Point(256, 44)
        Me.lblNextUp.Name = "lblNextUp"
        Me.lblNextUp.Size = New System.Drawing.Size(380, 22)
        Me.lblNextUp.Text = "Next Up:"
        Me.lblNextUp.Visible = False
        '
        'txtBtmTicker
        '
        Me.txtBtmTicker.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtBtmTicker.Location = New System.Drawing.Point(248, 732)
        Me.txtBtmTicker.Name = "txtBtmTicker"
        Me.txtBtmTicker.Size = New System.Drawing.Size(1010, 16)
        Me.txtBtmTicker.Text = ""
        Me.txtBtmTicker.Visible = False
        '
        'FindMissingSongsToolStripMenuItem
        '
        Me.FindMissingSongsToolStripMenuItem.Name = "FindMissingSongsToolStripMenuItem"
        Me.FindMissingSongsToolStripMenuItem.Text = "Find Missing Songs"
        '
        'ReScanCaseUsingNamingConventionToolStripMenuItem
        '
        Me.ReScanCaseUsingNamingConventionToolStripMenuItem.Name = "ReScanCaseUsingNamingConventionToolStripMenuItem"
        Me.ReScanCaseUsingNamingConventionToolStripMenuItem.Text = "Re-Scan Case Using Naming Convention"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenreToolStripMenuItem1, Me.InCaseToolStripMenuItem, Me.mnuSearch_File, Me.mnuDiskID})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Show/Hide Columns"
        '
        'GenreToolStripMenuItem
        '
        Me.GenreToolStripMenuItem.Checked = True
        Me.GenreToolStripMenuItem.Name = "GenreToolStripMenuItem"
        Me.GenreToolStripMenuItem.Text = "Genre"
        '
        'ShowFileToolStripMenuItem
        '
        Me.ShowFileToolStripMenuItem.Checked = True
        Me.ShowFileToolStripMenuItem.Name = "ShowFileToolStripMenuItem"
        Me.ShowFileToolStripMenuItem.Text = "Path"
        '
        'ShowHideColumnsToolStripMenuItem
        '
        Me.ShowHideColumnsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenreToolStripMenuItem, Me.ShowFileToolStripMenuItem, Me.MnuShowFileName, Me.DiskIDToolStripMenuItem, Me.Key1ToolStripMenuItem})
        Me.ShowHideColumnsToolStripMenuItem.Name = "ShowHideColumnsToolStripMenuItem"
        Me.ShowHideColumnsToolStripMenuItem.Text = "Show/Hide Columns"
        '
        'GenreToolStripMenuItem1
        '
        Me.GenreToolStripMenuItem1.Checked = True
        Me.GenreToolStripMenuItem1.Name = "GenreToolStripMenuItem1"
        Me.GenreToolStripMenuItem1.Text = "Genre"
        '
        'InCaseToolStripMenuItem
        '
        Me.InCaseToolStripMenuItem.Checked = True
        Me.InCaseToolStripMenuItem.Name = "InCaseToolStripMenuItem"
        Me.InCaseToolStripMenuItem.Text = "Case"
        '
        'cmdHistory
        '
        Me.cmdHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHistory.Location = New System.Drawing.Point(194, 4)
        Me.cmdHistory.Name = "cmdHistory"
        Me.cmdHistory.Size = New System.Drawing.Size(60, 25)
        Me.cmdHistory.Text = "History"
        '
        'Key1ToolStripMenuItem
        '
        Me.Key1ToolStripMenuItem.Name = "Key1ToolStripMenuItem"
        Me.Key1ToolStripMenuItem.Text = "Key"
        '
        'Key1ToolStripMenuItem1
        '
        Me.Key1ToolStripMenuItem1.Name = "Key1ToolStripMenuItem1"
        Me.Key1ToolStripMenuItem1.Text = "Key..."
        '
        'EditSingerToolStripMenuItem
        '
        Me.EditSingerToolStripMenuItem.Name = "EditSingerToolStripMenuItem"
        Me.EditSingerToolStripMenuItem.Text = "Edit Singer..."
        '
        'ChkBackgroundMusic
        '
        Me.ChkBackgroundMusic.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkBackgroundMusic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkBackgroundMusic.Location = New System.Drawing.Point(472, 4)
        Me.ChkBackgroundMusic.Name = "ChkBackgroundMusic"
        Me.ChkBackgroundMusic.Size = New System.Drawing.Size(60, 25)
        Me.ChkBackgroundMusic.Text = "BGM"
        '
        'cmsBackgroundMusic
        '
        Me.cmsBackgroundMusic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsBackgroundMusicAdd, Me.cmsBackgroundMusicEdit, Me.mnuViewID3Tag4, Me.LoadBackgroundMusicCaseToolStripMenuItem, Me.SaveBackgroundMusicCaseAsToolStripMenuItem, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.cmsBackgroundMusicShowHide, Me.ClearBackgroundMusicToolStripMenuItem})
        Me.cmsBackgroundMusic.Name = "cmsBackgroundMusic"
        '
        'cmsBackgroundMusicAdd
        '
        Me.cmsBackgroundMusicAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsBackgroundMusicScan, Me.cmsBackgroundMusicImportM3u, Me.cmsBackgroundMusicScanSingle, Me.cmsBackgroundMusicAddManual})
        Me.cmsBackgroundMusicAdd.Name = "cmsBackgroundMusicAdd"
        Me.cmsBackgroundMusicAdd.Text = "Add"
        '
        'cmsBackgroundMusicScan
        '
        Me.cmsBackgroundMusicScan.Name = "cmsBackgroundMusicScan"
        Me.cmsBackgroundMusicScan.Text = "Scan Folder..."
        '
        'cmsBackgroundMusicImportM3u
        '
        Me.cmsBackgroundMusicImportM3u.Name = "cmsBackgroundMusicImportM3u"
        Me.cmsBackgroundMusicImportM3u.Text = "Import M3U..."
        '
        'cmsBackgroundMusicScanSingle
        '
        Me.cmsBackgroundMusicScanSingle.Name = "cmsBackgroundMusicScanSingle"
        Me.cmsBackgroundMusicScanSingle.Text = "Scan Track..."
        '
        'cmsBackgroundMusicAddManual
        '
        Me.cmsBackgroundMusicAddManual.Name = "cmsBackgroundMusicAddManual"
        Me.cmsBackgroundMusicAddManual.Text = "Add Track Manually..."
        '
        'cmsBackgroundMusicEdit
        '
        Me.cmsBackgroundMusicEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsBackgroundMusicEditTrack, Me.cmsBackgroundMusicDeleteTrack, Me.TrimTrackToolStripMenuItem})
        Me.cmsBackgroundMusicEdit.Name = "cmsBackgroundMusicEdit"
        Me.cmsBackgroundMusicEdit.Text = "Edit"
        '
        'cmsBackgroundMusicEditTrack
        '
        Me.cmsBackgroundMusicEditTrack.Name = "cmsBackgroundMusicEditTrack"
        Me.cmsBackgroundMusicEditTrack.Text = "Edit Track..."
        '
        'cmsBackgroundMusicDeleteTrack
        '
        Me.cmsBackgroundMusicDeleteTrack.Name = "cmsBackgroundMusicDeleteTrack"
        Me.cmsBackgroundMusicDeleteTrack.Text = "Delete Track"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Visible = False
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Visible = False
        '
        'cmsBackgroundMusicShowHide
        '
        Me.cmsBackgroundMusicShowHide.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsBackgroundMusicShowGenre, Me.cmsBackgroundMusicShowFile})
        Me.cmsBackgroundMusicShowHide.Name = "cmsBackgroundMusicShowHide"
        Me.cmsBackgroundMusicShowHide.Text = "Show/Hide Columns"
        '
        'cmsBackgroundMusicShowGenre
        '
        Me.cmsBackgroundMusicShowGenre.Checked = True
        Me.cmsBackgroundMusicShowGenre.Name = "cmsBackgroundMusicShowGenre"
        Me.cmsBackgroundMusicShowGenre.Text = "Genre"
        '
        'cmsBackgroundMusicShowFile
        '
        Me.cmsBackgroundMusicShowFile.Checked = True
        Me.cmsBackgroundMusicShowFile.Name = "cmsBackgroundMusicShowFile"
        Me.cmsBackgroundMusicShowFile.Text = "File"
        '
        'ClearBackgroundMusicToolStripMenuItem
        '
        Me.ClearBackgroundMusicToolStripMenuItem.Name = "ClearBackgroundMusicToolStripMenuItem"
        Me.ClearBackgroundMusicToolStripMenuItem.Text = "Clear Background Music"
        '
        'btnShuffle
        '
        Me.btnShuffle.Location = New System.Drawing.Point(192, 160)
        Me.btnShuffle.Name = "btnShuffle"
        Me.btnShuffle.Size = New System.Drawing.Size(41, 30)
        Me.btnShuffle.Text = "Mix"
        '
        'btnAutoBGM_Play
        '
        Me.btnAutoBGM_Play.Location = New System.Drawing.Point(66, 160)
        Me.btnAutoBGM_Play.Name = "btnAutoBGM_Play"
        Me.btnAutoBGM_Play.Size = New System.Drawing.Size(41, 30)
        Me.btnAutoBGM_Play.Text = "Play"
        '
        'btnAutoBGM_Stop
        '
        Me.btnAutoBGM_Stop.Location = New System.Drawing.Point(108, 160)
        Me.btnAutoBGM_Stop.Name = "btnAutoBGM_Stop"
        Me.btnAutoBGM_Stop.Size = New System.Drawing.Size(41, 30)
        Me.btnAutoBGM_Stop.Text = "Stop"
        '
        'btnAutoBGM_Next
        '
        Me.btnAutoBGM_Next.Location = New System.Drawing.Point(150, 160)
        Me.btnAutoBGM_Next.Name = "btnAutoBGM_Next"
        Me.btnAutoBGM_Next.Size = New System.Drawing.Size(41, 30)
        Me.btnAutoBGM_Next.Text = "Next"
        '
        'bgwLoadCase
        '
        Me.bgwLoadCase.WorkerReportsProgress = True
        Me.bgwLoadCase.WorkerSupportsCancellation = True
        '
        'lblStatus2
        '
        Me.lblStatus2.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.lblStatus2.Location = New System.Drawing.Point(512, 716)
        Me.lblStatus2.Name = "lblStatus2"
        Me.lblStatus2.Size = New System.Drawing.Size(200, 14)
        Me.lblStatus2.Text = ""
        '
        'mnuViewID3Tag
        '
        Me.mnuViewID3Tag.Name = "mnuViewID3Tag"
        Me.mnuViewID3Tag.Text = "View ID3 Tag..."
        '
        'mnuViewID3Tag2
        '
        Me.mnuViewID3Tag2.Name = "mnuViewID3Tag2"
        Me.mnuViewID3Tag2.Text = "View ID3 Tag..."
        '
        'mnuViewID3Tag3
        '
        Me.mnuViewID3Tag3.Name = "mnuViewID3Tag3"
        Me.mnuViewID3Tag3.Text = "View ID3 Tag..."
        '
        'mnuViewID3Tag4
        '
        Me.mnuViewID3Tag4.Name = "mnuViewID3Tag4"
        Me.mnuViewID3Tag4.Text = "View ID3 Tag..."
        '
        'picbxVideo
        '
        Me.picbxVideo.Location = New System.Drawing.Point(248, 36)
        Me.picbxVideo.Name = "picbxVideo"
        Me.picbxVideo.Size = New System.Drawing.Size(398, 295)
        Me.picbxVideo.Visible = False
        '
        'lblStatus3
        '
        Me.lblStatus3.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.lblStatus3.Location = New System.Drawing.Point(716, 716)
        Me.lblStatus3.Name = "lblStatus3"
        Me.lblStatus3.Size = New System.Drawing.Size(200, 14)
        Me.lblStatus3.Text = ""
        '
        'DiskIDToolStripMenuItem
        '
        Me.DiskIDToolStripMenuItem.Checked = True
        Me.DiskIDToolStripMenuItem.Name = "DiskIDToolStripMenuItem"
        Me.DiskIDToolStripMenuItem.Text = "Disk ID"
        '
        'mnuSearchDiskID
        '
        Me.mnuSearchDiskID.Name = "mnuSearchDiskID"
        Me.mnuSearchDiskID.Text = "Disk ID"
        '
        'mnuDiskID
        '
        Me.mnuDiskID.Checked = True
        Me.mnuDiskID.Name = "mnuDiskID"
        Me.mnuDiskID.Text = "Disk ID"
        '
        'mnuAutoKaraokeRun
        '
        Me.mnuAutoKaraokeRun.Name = "mnuAutoKaraokeRun"
        Me.mnuAutoKaraokeRun.Text = "Run"
        '
        'btnAddCase
        '
        Me.btnAddCase.ContextMenuStrip = Me.cmsAddTracks
        Me.btnAddCase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddCase.Location = New System.Drawing.Point(258, 4)
        Me.btnAddCase.Name = "btnAddCase"
        Me.btnAddCase.Size = New System.Drawing.Size(103, 25)
        Me.btnAddCase.Text = "Add Tracks"
        '
        'btnAddMusic
        '
        Me.btnAddMusic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddMusic.Location = New System.Drawing.Point(365, 4)
        Me.btnAddMusic.Name = "btnAddMusic"
        Me.btnAddMusic.Size = New System.Drawing.Size(103, 25)
        Me.btnAddMusic.Text = "Add Music"
        '
        'mnuSearchArtist
        '
        Me.mnuSearchArtist.Name = "mnuSearchArtist"
        Me.mnuSearchArtist.Text = "Artist"
        '
        'mnuSearchTitle
        '
        Me.mnuSearchTitle.Name = "mnuSearchTitle"
        Me.mnuSearchTitle.Text = "Title"
        '
        'mnuPurchaseSong
        '
        Me.mnuPurchaseSong.Name = "mnuPurchaseSong"
        Me.mnuPurchaseSong.Text = "Purchase Song..."
        '
        'lblStatus4
        '
        Me.lblStatus4.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.lblStatus4.Location = New System.Drawing.Point(920, 716)
        Me.lblStatus4.Name = "lblStatus4"
        Me.lblStatus4.Size = New System.Drawing.Size(200, 14)
        Me.lblStatus4.Text = ""
        '
        'ScanCaseUsingNamingConventionToolStripMenuItem
        '
        Me.ScanCaseUsingNamingConventionToolStripMenuItem.Name = "ScanCaseUsingNamingConventionToolStripMenuItem"
        Me.ScanCaseUsingNamingConventionToolStripMenuItem.Text = "Scan Cases Using Naming Convention"
        '
        'bgwLoad_Select_A_Track
        '
        Me.bgwLoad_Select_A_Track.WorkerReportsProgress = True
        '
        'MnuItmBGMPreFadeTime2000
        '
        Me.MnuItmBGMPreFadeTime2000.Name = "MnuItmBGMPreFadeTime2000"
        Me.MnuItmBGMPreFadeTime2000.Text = "2000 ms"
        '
        'MnuItmBGMPreFadeTime1750
        '
        Me.MnuItmBGMPreFadeTime1750.Name = "MnuItmBGMPreFadeTime1750"
        Me.MnuItmBGMPreFadeTime1750.Text = "1750 ms"
        '
        'MnuItmBGMPreFadeTime1500
        '
        Me.MnuItmBGMPreFadeTime1500.Name = "MnuItmBGMPreFadeTime1500"
        Me.MnuItmBGMPreFadeTime1500.Text = "1500 ms"
        '
        'MnuItmBGMPreFadeTime1250
        '
        Me.MnuItmBGMPreFadeTime1250.Name = "MnuItmBGMPreFadeTime1250"
        Me.MnuItmBGMPreFadeTime1250.Text = "1250 ms"
        '
        'MnuItmBGMPreFadeTime1000
        '
        Me.MnuItmBGMPreFadeTime1000.Name = "MnuItmBGMPreFadeTime1000"
        Me.MnuItmBGMPreFadeTime1000.Text = "1000 ms"
        '
        'MnuItmBGMPreFadeTime0750
        '
        Me.MnuItmBGMPreFadeTime0750.Name = "MnuItmBGMPreFadeTime0750"
        Me.MnuItmBGMPreFadeTime0750.Text = "750 ms"
        '
        'MnuItmBGMPreFadeTime0500
        '
        Me.MnuItmBGMPreFadeTime0500.Name = "MnuItmBGMPreFadeTime0500"
        Me.MnuItmBGMPreFadeTime0500.Text = "500 ms"
        '
        'MnuItmBGMPreFadeTime0250
        '
        Me.MnuItmBGMPreFadeTime0250.Name = "MnuItmBGMPreFadeTime0250"
        Me.MnuItmBGMPreFadeTime0250.Text = "250 ms"
        '
        'MnuItmBGMPreFadeTimeOff
        '
        Me.MnuItmBGMPreFadeTimeOff.Name = "MnuItmBGMPreFadeTimeOff"
        Me.MnuItmBGMPreFadeTimeOff.Text = "Off"
        '
        'mnuUtilities
        '
        Me.mnuUtilities.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBackupRestore, Me.MnuFileManagerApp})
        Me.mnuUtilities.Name = "mnuUtilities"
        Me.mnuUtilities.Text = "Utilities"
        '
        'lblMask
        '
        Me.lblMask.Location = New System.Drawing.Point(4, 4)
        Me.lblMask.Name = "lblMask"
        Me.lblMask.Size = New System.Drawing.Size(100, 20)
        Me.lblMask.Visible = False
        '
        'mnuBGMAutoPause
        '
        Me.mnuBGMAutoPause.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBgmAutoPauseEnabled, Me.mnuPauseAndLoadNextBGM_Track})
        Me.mnuBGMAutoPause.Name = "mnuBGMAutoPause"
        Me.mnuBGMAutoPause.Text = "Auto Pause"
        '
        'mnuBgmAutoPauseEnabled
        '
        Me.mnuBgmAutoPauseEnabled.Name = "mnuBgmAutoPauseEnabled"
        Me.mnuBgmAutoPauseEnabled.Text = "Enabled"
        '
        'mnuPauseAndLoadNextBGM_Track
        '
        Me.mnuPauseAndLoadNextBGM_Track.Name = "mnuPauseAndLoadNextBGM_Track"
        Me.mnuPauseAndLoadNextBGM_Track.Text = "Pause And Load Next Track"
        '
        'mnuAddSinger
        '
        Me.mnuAddSinger.Name = "mnuAddSinger"
        Me.mnuAddSinger.Text = "Add Singer..."
        '
        'mnuEditSongText
        '
        Me.mnuEditSongText.Name = "mnuEditSongText"
        Me.mnuEditSongText.Text = "Edit Song Text..."
        '
        'mnuMoveToTop
        '
        Me.mnuMoveToTop.Name = "mnuMoveToTop"
        Me.mnuMoveToTop.Text = "Move To Top"
        '
        'mnuMoveUpOne
        '
        Me.mnuMoveUpOne.Name = "mnuMoveUpOne"
        Me.mnuMoveUpOne.Text = "Move Up One"
        '
        'mnuMoveDownOne
        '
        Me.mnuMoveDownOne.Name = "mnuMoveDownOne"
        Me.mnuMoveDownOne.Text = "Move Down One"
        '
        'mnuExportCaseAsTSV
        '
        Me.mnuExportCaseAsTSV.Name = "mnuExportCaseAsTSV"
        Me.mnuExportCaseAsTSV.Text = "Export Case As TSV..."
        '
        'mnuMoveToBottom
        '
        Me.mnuMoveToBottom.Name = "mnuMoveToBottom"
        Me.mnuMoveToBottom.Text = "Move To Bottom"
        '
        'chkAutoPlay
        '
        Me.chkAutoPlay.Location = New System.Drawing.Point(15, 277)
        Me.chkAutoPlay.Name = "chkAutoPlay"
        Me.chkAutoPlay.Size = New System.Drawing.Size(100, 17)
        Me.chkAutoPlay.Text = "Auto Play"
        '
        'CmdLoadNextSinger
        '
        Me.CmdLoadNextSinger.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdLoadNextSinger.Location = New System.Drawing.Point(443, 122)
        Me.CmdLoadNextSinger.Name = "CmdLoadNextSinger"
        Me.CmdLoadNextSinger.Size = New System.Drawing.Size(107, 80)
        Me.CmdLoadNextSinger.Text = "Load Next Singer"
        '
        'ChkScreen2
        '
        Me.ChkScreen2.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkScreen2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkScreen2.Location = New System.Drawing.Point(56, 4)
        Me.ChkScreen2.Name = "ChkScreen2"
        Me.ChkScreen2.Size = New System.Drawing.Size(70, 25)
        Me.ChkScreen2.Text = "Screen 2"
        '
        'lblGraphics
        '
        Me.lblGraphics.Location = New System.Drawing.Point(422, 16)
        Me.lblGraphics.Name = "lblGraphics"
        Me.lblGraphics.Size = New System.Drawing.Size(150, 15)
        Me.lblGraphics.Text = "Graphics Offset"
        '
        'LoadSound1
        '
        Me.LoadSound1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LoadSound1.ImageIndex = 3
        Me.LoadSound1.ImageList = Me.ImageList1
        Me.LoadSound1.Location = New System.Drawing.Point(403, 173)
        Me.LoadSound1.AllowDrop = True
        Me.LoadSound1.Name = "LoadSound1"
        Me.LoadSound1.Size = New System.Drawing.Size(24, 29)
        '
        'ChkTempoLock1
        '
        Me.ChkTempoLock1.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkTempoLock1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkTempoLock1.Location = New System.Drawing.Point(225, 34)
        Me.ChkTempoLock1.Name = "ChkTempoLock1"
        Me.ChkTempoLock1.Size = New System.Drawing.Size(24, 28)
        Me.ChkTempoLock1.Text = "L"
        '
        'BendUP1
        '
        Me.BendUP1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BendUP1.Location = New System.Drawing.Point(224, 122)
        Me.BendUP1.Name = "BendUP1"
        Me.BendUP1.Size = New System.Drawing.Size(25, 39)
        Me.BendUP1.Text = "+"
        '
        'BendDn1
        '
        Me.BendDn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BendDn1.Location = New System.Drawing.Point(224, 74)
        Me.BendDn1.Name = "BendDn1"
        Me.BendDn1.Size = New System.Drawing.Size(25, 39)
        Me.BendDn1.Text = "-"
        '
        'Stop1
        '
        Me.Stop1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Stop1.Location = New System.Drawing.Point(300, 173)
        Me.Stop1.AllowDrop = True
        Me.Stop1.Name = "Stop1"
        Me.Stop1.Size = New System.Drawing.Size(53, 29)
        Me.Stop1.Text = "Stop"
        '
        'Cue1
        '
        Me.Cue1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cue1.Location = New System.Drawing.Point(268, 121)
        Me.Cue1.AllowDrop = True
        Me.Cue1.Name = "Cue1"
        Me.Cue1.Size = New System.Drawing.Size(117, 41)
        Me.Cue1.Text = "Cue"
        '
        'Play1
        '
        Me.Play1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Play1.ImageIndex = 1
        Me.Play1.ImageList = Me.imgStart
        Me.Play1.Location = New System.Drawing.Point(268, 73)
        Me.Play1.AllowDrop = True
        Me.Play1.Name = "Play1"
        Me.Play1.Size = New System.Drawing.Size(117, 41)
        Me.Play1.Text = "Play"
        '
        'Forward1
        '
        Me.Forward1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Forward1.Location = New System.Drawing.Point(359, 173)
        Me.Forward1.Name = "Forward1"
        Me.Forward1.Size = New System.Drawing.Size(25, 29)
        Me.Forward1.Text = ">>"
        '
        'Rewind1
        '
        Me.Rewind1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rewind1.Location = New System.Drawing.Point(269, 173)
        Me.Rewind1.Name = "Rewind1"
        Me.Rewind1.Size = New System.Drawing.Size(25, 29)
        Me.Rewind1.Text = "<<"
        '
        'LblTempo1
        '
        Me.LblTempo1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LblTempo1.Location = New System.Drawing.Point(157, 180)
        Me.LblTempo1.Name = "LblTempo1"
        Me.LblTempo1.Size = New System.Drawing.Size(55, 32)
        Me.LblTempo1.Text = "0.0%"
        '
        'TempoRange1
        '
        Me.TempoRange1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TempoRange1.Location = New System.Drawing.Point(157, 23)
        Me.TempoRange1.Name = "TempoRange1"
        Me.TempoRange1.Size = New System.Drawing.Size(62, 32)
        Me.TempoRange1.Text = "8%"
        '
        'lblMedia
        '
        Me.lblMedia.Location = New System.Drawing.Point(75, 168)
        Me.lblMedia.Name = "lblMedia"
        Me.lblMedia.Size = New System.Drawing.Size(74, 23)
        Me.lblMedia.Text = ""
        Me.lblMedia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBPM1
        '
        Me.LabelBPM1.Location = New System.Drawing.Point(75, 145)
        Me.LabelBPM1.Name = "LabelBPM1"
        Me.LabelBPM1.Size = New System.Drawing.Size(74, 23)
        Me.LabelBPM1.Text = "BPM"
        '
        'lblRemaining
        '
        Me.lblRemaining.Location = New System.Drawing.Point(65, 97)
        Me.lblRemaining.Name = "lblRemaining"
        Me.lblRemaining.Size = New System.Drawing.Size(92, 30)
        Me.lblRemaining.Text = "00:00"
        '
        'LabelDurationEff1
        '
        Me.LabelDurationEff1.Location = New System.Drawing.Point(65, 67)
        Me.LabelDurationEff1.Name = "LabelDurationEff1"
        Me.LabelDurationEff1.Size = New System.Drawing.Size(92, 28)
        Me.LabelDurationEff1.Text = "00:00"
        '
        'Performed1
        '
        Me.Performed1.Location = New System.Drawing.Point(65, 36)
        Me.Performed1.Name = "Performed1"
        Me.Performed1.Size = New System.Drawing.Size(92, 30)
        Me.Performed1.Text = "00:00"
        '
        'mnuInvertMPXChannels
        '
        Me.mnuInvertMPXChannels.Name = "mnuInvertMPXChannels"
        Me.mnuInvertMPXChannels.Text = "Invert Multiplex Channels"
        '
        'mnuClearRotation
        '
        Me.mnuClearRotation.Name = "mnuClearRotation"
        Me.mnuClearRotation.Text = "Clear Rotation"
        '
        'imgMin_Max_Exit_Menu
        '
        Me.imgMin_Max_Exit_Menu.ImageStream = CType(resources.GetObject("imgMin_Max_Exit_Menu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMin_Max_Exit_Menu.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblDebugInfo
        '
        Me.lblDebugInfo.Location = New System.Drawing.Point(4, 4)
        Me.lblDebugInfo.Name = "lblDebugInfo"
        Me.lblDebugInfo.Size = New System.Drawing.Size(100, 20)
        Me.lblDebugInfo.Visible = False
        '
        'lblDebugInfo2
        '
        Me.lblDebugInfo2.Location = New System.Drawing.Point(4, 4)
        Me.lblDebugInfo2.Name = "lblDebugInfo2"
        Me.lblDebugInfo2.Size = New System.Drawing.Size(100, 20)
        Me.lblDebugInfo2.Visible = False
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1280, 750)
        Me.Controls.Add(Me.lblNextUp)
        Me.Controls.Add(Me._lblSinger_No_0)
        Me.Controls.Add(Me._lblSinger_No_1)
        Me.Controls.Add(Me._lblSinger_No_2)
        Me.Controls.Add(Me._lblSinger_No_3)
        Me.Controls.Add(Me._lblSinger_No_4)
        Me.Controls.Add(Me.lblSearching)
        Me.Controls.Add(Me.LblRotationStats)
        Me.Controls.Add(Me.labelVideoPosition)
        Me.Controls.Add(Me.Close1)
        Me.Controls.Add(Me.Min1)
        Me.Controls.Add(Me.txtParse)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.SearchList)
        Me.Controls.Add(Me.pbxDrag)
        Me.Controls.Add(Me.CaseList)
        Me.Controls.Add(Me.SingerList)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.txtParser)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.chkDjd)
        Me.Controls.Add(Me.labelVuMeter1)
        Me.Controls.Add(Me.BackgroundMusicList)
        Me.Controls.Add(Me.pnlBackgroungPlayer)
        Me.Controls.Add(Me.cmdUserDB)
        Me.Controls.Add(Me.AudioDjStudio1)
        Me.Controls.Add(Me.LibraryTreeView)
        Me.Controls.Add(Me.lblCasesTreePath)
        Me.Controls.Add(Me.pbxLoadingBar)
        Me.Controls.Add(Me.lblAlert)
        Me.Controls.Add(Me.pnlK_Deck)
        Me.Controls.Add(Me.SungView1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmdTools)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.pbxGrip)
        Me.Controls.Add(Me.CmdMax)
        Me.Controls.Add(Me.cmdConfig)
        Me.Controls.Add(Me.txtBtmTicker)
        Me.Controls.Add(Me.cmdHistory)
        Me.Controls.Add(Me.ChkBackgroundMusic)
        Me.Controls.Add(Me.lblStatus2)
        Me.Controls.Add(Me.picbxVideo)
        Me.Controls.Add(Me.lblStatus3)
        Me.Controls.Add(Me.btnAddCase)
        Me.Controls.Add(Me.btnAddMusic)
        Me.Controls.Add(Me.lblStatus4)
        Me.Controls.Add(Me.lblMask)
        Me.Controls.Add(Me.ChkScreen2)
        Me.Controls.Add(Me.lblDebugInfo)
        Me.Controls.Add(Me.lblDebugInfo2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cytevel"
        CType(Me.SearchList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaseList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SingerList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackgroundMusicList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.cmsConfig.ResumeLayout(False)
        Me.cmsAddTracks.ResumeLayout(False)
        Me.cmsBGM.ResumeLayout(False)
        Me.cmsMPX.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.cmsBackgroundMusic.ResumeLayout(False)
        Me.pnlBackgroungPlayer.ResumeLayout(False)
        Me.pnlBGMInfo.ResumeLayout(False)
        Me.pnlK_Deck.ResumeLayout(False)
        Me.pnlMplex.ResumeLayout(False)
        Me.pnl_K_Controls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
