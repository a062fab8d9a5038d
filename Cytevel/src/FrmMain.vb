Option Explicit On
Imports System.Threading
Imports AxWMPLib
Imports System.Text
Imports System.ComponentModel
Imports AudioDjStudio.AudioDjStudio
Imports System.IO
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These two fields are not WithEvents, so no method can name them in a Handles clause. Any
    ''' event hookup for them has to use AddHandler.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' This is declared Long (64-bit in VB.NET), while the KCdgPlayer calls take and return
    ''' Integer. Storing an Integer here widens without loss. Passing the value back narrows it and
    ''' throws OverflowException if it lies outside the Integer range.
    ''' </summary>
    Dim CdgMainOutputDllHandle As Long
    ''' <summary>
    ''' The same Long to Integer rule applies as for CdgMainOutputDllHandle.
    ''' </summary>
    Dim CdgPreviewHandle As Long

    ''' <summary>
    ''' The alias selects the ANSI export, so class and window names are converted to the system
    ''' code page before the search. The result is zero when no matching top-level window exists.
    ''' </summary>
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" ( _
    ByVal lpClassName As String, _
    ByVal lpWindowName As String) As Long

    ' Get Dir/File/Volume Info
    Declare Function GetVolumeInformation Lib "Kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Long, ByVal lpVolumeSerialNumber As Long, ByVal lpMaximumComponentLength As Long, ByVal lpFileSystemFlags As Long, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Long) As Long


    ''' <summary>
    ''' Declare statements bind when first called. A missing KCdgPlayer.dll or entry point therefore
    ''' shows up at that call as DllNotFoundException or EntryPointNotFoundException, not when the
    ''' form loads. Without Auto or Unicode, String arguments here are marshalled as ANSI, so file
    ''' names with characters outside the system code page do not reach the DLL intact.
    ''' ParentWindowHandle is an Integer: in a 64-bit process, IntPtr.ToInt32 throws
    ''' OverflowException when a handle value does not fit.
    ''' </summary>
    Private Declare Function CDGPlayerOpen Lib "KCdgPlayer.dll" (ByVal AppHandle As IntPtr, ByVal CDGFileName As String, ByVal AudioFileName As String, ByVal ParentWindowHandle As Integer) As Integer
    ''' <summary>
    ''' Unlike CDGPlayerOpen, this takes no audio file name. Both open calls return an Integer, the
    ''' same type every other entry point below takes as DllHandle.
    ''' </summary>
    Private Declare Function CDGPlayerOpenExt Lib "KCdgPlayer.dll" (ByVal AppHandle As IntPtr, ByVal CDGFileName As String, ByVal ParentWindowHandle As Integer, ByVal InternalAudioTimer As Integer) As Integer
    Private Declare Sub CDGPlayerClose Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer)
    Private Declare Sub CDGPlayerShow Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer)
    Private Declare Sub CDGPlayerHide Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer)
    Private Declare Function CDGPlayerVisible Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer) As Integer
    Private Declare Sub CDGPlayerPlay Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer)
    Private Declare Sub CDGPlayerPause Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer)
    ''' <summary>
    ''' Going by the parameter names, this takes a delta in seconds, while CDGPlayerPosSet takes a
    ''' position in milliseconds. Five seconds is 5 here but 5000 there.
    ''' </summary>
    Private Declare Sub CDGPlayerSeek Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal DeltaSecs As Integer)
    Private Declare Function CDGPlayerLengthGet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer) As Integer
    Private Declare Function CDGPlayerPosGet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer) As Integer
    Private Declare Sub CDGPlayerPosSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal Millisecs As Integer)
    Private Declare Sub CDGPlayerDefaultColourSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal RGBColour As Integer)
    Private Declare Function CDGPlayerTopGet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer) As Integer
    Private Declare Function CDGPlayerLeftGet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer) As Integer
    Private Declare Sub CDGPlayerTopSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal PosTop As Integer)
    Private Declare Sub CDGPlayerLeftSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal PosLeft As Integer)
    Private Declare Function CDGPlayerWidthGet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer) As Integer
    Private Declare Function CDGPlayerHeightGet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer) As Integer
    Private Declare Sub CDGPlayerWidthSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal Width As Integer)
    Private Declare Sub CDGPlayerHeightSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal Height As Integer)
    Private Declare Sub CDGPlayerCaptionSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal Caption As String)
    Private Declare Sub CDGPlayerTransparencyBackgroundSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal FileName As String)
    ''' <summary>
    ''' Enable is an Integer. When a Boolean is passed, VB converts True to -1, not 1; the same
    ''' holds for the two Enable setters that follow.
    ''' </summary>
    Private Declare Sub CDGPlayerTransparencyEnableSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal Enable As Integer)
    Private Declare Sub CDGPlayerTransparencyScrollEnableSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal Enable As Integer)
    Private Declare Sub CDGPlayerTransparencyBorderEnableSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal Enable As Integer)
    Private Declare Sub CDGPlayerMaxScreenUpdatesPerSecSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal UpdatesPerSec As Integer)
    Private Declare Sub CDGPlayerMaxForcedUpdatesPerSecSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal UpdatesPerSec As Integer)
    Private Declare Sub CDGPlayerScrollFixedUpdatesPerSecSet Lib "KCdgPlayer.dll" (ByVal DllHandle As Integer, ByVal UpdatesPerSec As Integer)

    Public CDG_Settings As New _CDG_Settings

    ''' <summary>
    ''' Methods with Handles _wsks are attached to whatever instance is assigned here and detached
    ''' from the previous one. Replacing the collection moves them to the new instance, and setting
    ''' Nothing stops them.
    ''' </summary>
    Private WithEvents _wsks As Net_Winsock.WinsockCollection
    Private _users As UserCollection

    ''' <summary>
    ''' A Windows Forms timer's Tick runs on the UI thread. Handlers may touch controls directly,
    ''' but a slow handler delays painting and every other timer on this form.
    ''' </summary>
    Public WithEvents TimerPosition As System.Windows.Forms.Timer
    Dim iCommsTimer As Integer
    Public WithEvents labelVideoPosition As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Windows Forms timer; Tick runs on the UI thread.
    ''' </summary>
    Public WithEvents ScreenTimer As System.Windows.Forms.Timer
    Public WithEvents Close1 As System.Windows.Forms.Button
    Public WithEvents Min1 As System.Windows.Forms.Button
    Friend WithEvents txtParse As System.Windows.Forms.TextBox
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents SearchList As System.Windows.Forms.DataGridView
    Public WithEvents pbxDrag As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CasesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCaseAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ImportTracksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScanFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportM3UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScanTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddTrackManuallyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTrackToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CaseList As System.Windows.Forms.DataGridView
    Public WithEvents SingerList As System.Windows.Forms.DataGridView
    Public WithEvents AddToRotation2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DeleteSingerToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Windows Forms timer; Tick runs on the UI thread.
    ''' </summary>
    Public WithEvents TickerTimer As System.Windows.Forms.Timer
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Public WithEvents txtParser As System.Windows.Forms.TextBox
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents imgStart As System.Windows.Forms.ImageList
    Public WithEvents PlusMinusList As System.Windows.Forms.ImageList
    Public WithEvents ButtonImageList As System.Windows.Forms.ImageList
    Public WithEvents CueImageList As System.Windows.Forms.ImageList
    Public WithEvents mnuSaveShow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtSearch As System.Windows.Forms.RichTextBox
    Public WithEvents mnuLoadShow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents chkDjd As System.Windows.Forms.CheckBox
    Public WithEvents Mic As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Windows Forms timer; Tick runs on the UI thread.
    ''' </summary>
    Public WithEvents tmrAutoKaraoke As System.Windows.Forms.Timer
    Public WithEvents lblSearching As System.Windows.Forms.Label
    Public WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents labelVuMeter1 As System.Windows.Forms.Label
    Public WithEvents BackgroundMusicList As System.Windows.Forms.DataGridView
    Public WithEvents imgCheck As System.Windows.Forms.ImageList
    Public WithEvents pnlBackgroungPlayer As System.Windows.Forms.Panel
    Public WithEvents lblBackgroundMusicDeck As System.Windows.Forms.Label
    Public WithEvents Background_VU As ProgBar.ProgBarPlus
    Public WithEvents labelVuMeter2 As System.Windows.Forms.Label
    Public WithEvents chkAutoBGM_RemoveSilence As System.Windows.Forms.CheckBox
    Public WithEvents imgCutEnd As System.Windows.Forms.ImageList
    Friend WithEvents TrimTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pnlBGMInfo As System.Windows.Forms.Panel
    Public WithEvents lblBackgroundDurationEff1 As System.Windows.Forms.Label
    Public WithEvents LblBackgroundExt As System.Windows.Forms.Label
    Public WithEvents LblBackgroundBPM1 As System.Windows.Forms.Label
    Public WithEvents lblBackgroundRemaining As System.Windows.Forms.Label
    Public WithEvents BackgroundPerformed As System.Windows.Forms.Label
    Public WithEvents lblBMP_Artist_Title As System.Windows.Forms.RichTextBox
    Friend WithEvents cmsConfig As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuConfig As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTextSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFont8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFont9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFont10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFont12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFont14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFont16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BoldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmdUserDB As System.Windows.Forms.Button
    Friend WithEvents LoadBackgroundMusicCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveBackgroundMusicCaseAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchFilename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuShowFileName As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is a DataGridViewImageColumn despite its name. Its cells expect Image or Icon values,
    ''' not text.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Played As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuSearch_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoCue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoCueOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoCue_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoCue_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoCue_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoCue_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoCue_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoCue_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveMissingSongsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchGenre As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so controls may be touched only from ProgressChanged or
    ''' RunWorkerCompleted. Those run on the UI thread when the worker was started from it. Calling
    ''' RunWorkerAsync while IsBusy is True throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents bgwSearch As System.ComponentModel.BackgroundWorker
    Public WithEvents imgSlider As System.Windows.Forms.ImageList
    Public WithEvents AudioDjStudio1 As AudioDjStudio.AudioDjStudio
    Public WithEvents ButtonImageListWide As System.Windows.Forms.ImageList
    Public WithEvents ButtonImageListLarge As System.Windows.Forms.ImageList
    Public WithEvents mnuNewShow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PicBackgroundVolume As System.Windows.Forms.PictureBox
    Public WithEvents AutoKaraokeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents VideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVideoPlaybackSettings As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DJAppDeckSelectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItemDeck2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItemDeck3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItemDeck4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsAddTracks As System.Windows.Forms.ContextMenuStrip
    Public WithEvents ScanFolderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ImportM3UMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ScanSingleTrackMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents AddTrackManuallyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMarkTrackAsBad As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMarkTrackInPlayerAsBad As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItemDeck1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRotationOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSwap As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuArtistTitleSwap As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuArtistDiskIdSwap As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTitleDiskIDSwap As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' The BackgroundWorker threading rules described for bgwSearch apply here too.
    ''' </summary>
    Public WithEvents bgwLoadLocker As System.ComponentModel.BackgroundWorker
    Public WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' The BackgroundWorker threading rules described for bgwSearch apply here too.
    ''' </summary>
    Public WithEvents bgwDownloadLockerSongs As System.ComponentModel.BackgroundWorker
    Public WithEvents mnuPurchaseTrack As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTimer As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileChecking As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuDisableAutomaticFileChecking As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCheckNow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSkins As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSkinDefault As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSkinSimpleOrange As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPreviewTrack As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPreviewTrack2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsBGM As System.Windows.Forms.ContextMenuStrip
    Public WithEvents PreFadeTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBackupRestore As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBackupData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRestoreData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuFileManagerApp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGetTrack As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRetrieveTrack As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuOnlineStores As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSubscriptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuKaraokeCloudProSubscription As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSelect_A_Track As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuS_A_T_AutoDownload As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuS_A_TAskBeforDownload As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuS_A_T_SaveTo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuS_A_T_SearchStore As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuS_A_T_Hide As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuS_A_T_UpdateNow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents LibraryTreeView As System.Windows.Forms.TreeView
    Public WithEvents lblCasesTreePath As System.Windows.Forms.Label
    Public WithEvents iltKnob As System.Windows.Forms.ImageList
    Public WithEvents pbxBgmPlayerProgbar As System.Windows.Forms.PictureBox
    Public WithEvents cmsCDGOptions As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The BackgroundWorker threading rules described for bgwSearch apply here too.
    ''' </summary>
    Public WithEvents bgwPing As System.ComponentModel.BackgroundWorker
    Public WithEvents LblRotationStats As System.Windows.Forms.Label
    Public WithEvents pbxLoadingBar As System.Windows.Forms.PictureBox
    Public WithEvents mnuScreen2Windowed As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuImportHstHistoryFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRunAutoKaraokeAtStartup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAddUserCDG As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lblAlert As System.Windows.Forms.Label
    Public WithEvents cmsRemotes As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuRemoveTrackFromRotation As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pnlK_Deck As System.Windows.Forms.Panel
    Public WithEvents SungView1 As System.Windows.Forms.ListView
    Public WithEvents Song As System.Windows.Forms.ColumnHeader
    Public WithEvents SongFileName As System.Windows.Forms.ColumnHeader
    Public WithEvents pnlMplex As System.Windows.Forms.Panel
    Public WithEvents pbK_plxCoach As System.Windows.Forms.PictureBox
    Public WithEvents chk_M_Plex As System.Windows.Forms.CheckBox
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents pnl_K_Controls As System.Windows.Forms.Panel
    Public WithEvents pbxKPlayerProgbar As System.Windows.Forms.PictureBox
    Public WithEvents lblOffsetNum As System.Windows.Forms.Label
    Public WithEvents cmdGraphicsOffsetDec As System.Windows.Forms.Button
    Public WithEvents cmdGraphicsOffsetInc As System.Windows.Forms.Button
    Public WithEvents BtnOffset As System.Windows.Forms.Button
    Public WithEvents pbxAutoKaraokeRunning As System.Windows.Forms.PictureBox
    Public WithEvents btnFadeAndStop As System.Windows.Forms.Button
    Public WithEvents lblKey As System.Windows.Forms.Label
    Public WithEvents LblPitch1 As System.Windows.Forms.Label
    Public WithEvents PitchUp1 As System.Windows.Forms.Button
    Public WithEvents PitchDn1 As System.Windows.Forms.Button
    Public WithEvents picTempoSlider As System.Windows.Forms.PictureBox
    Public WithEvents picTrackVolume1 As System.Windows.Forms.PictureBox
    Public WithEvents Meter_VU As ProgBar.ProgBarPlus
    Public WithEvents cmdTools As System.Windows.Forms.Button
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents cmsMPX As System.Windows.Forms.ContextMenuStrip
    Public WithEvents rdoAudioStreamA As System.Windows.Forms.RadioButton
    Public WithEvents rdoAudioStreamB As System.Windows.Forms.RadioButton
    Public WithEvents imgAudioTrack As System.Windows.Forms.ImageList
    Public WithEvents pbxGrip As System.Windows.Forms.PictureBox
    Public WithEvents FontDialog2 As System.Windows.Forms.FontDialog
    Public WithEvents mnuMasterSongbookTSV As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMakeMasterTSV As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuIncludeTracksToBeRetrieved As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsOutputScreenLanguage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSearchOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRemoveSingerFromRotation As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is an ActiveX control, so it must be created and used on the single-threaded-apartment
    ''' UI thread. Calls from worker threads have to go through Invoke.
    ''' </summary>
    Public WithEvents MediaPlayer As AxWMPLib.AxWindowsMediaPlayer
    ''' <summary>
    ''' Unlike most controls on this form, these columns are Private, so only this class can reach
    ''' them.
    ''' </summary>
    Private WithEvents IndexCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents ArtistCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents TitleCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents GenreCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents FileCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents DateCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents FilePath As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents MediaType As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents DiskID As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents EditStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Rotation_Col_Singer As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Rotation_Col_Song As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents _case As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents slstMediaType As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents InQue As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Track_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents mnuItemStartupLoadOptions As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuItemAlwaysLoadLastShow As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuItemAskToLoadLastShow As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuItemAlwaysStartNewShow As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Windows Forms timer; Tick runs on the UI thread.
    ''' </summary>
    Public WithEvents tmrFade As System.Windows.Forms.Timer
    Public WithEvents MnuEndSilenceDetectionTime As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEndSilenceDetectionTime30 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEndSilenceDetectionTime25 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEndSilenceDetectionTime20 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEndSilenceDetectionTime15 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEndSilenceDetectionTime10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEndSilenceDetectionTime5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents EndFadeSilenceDetectorLevel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevel10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevel9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevel8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevel7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevel6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevel5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevel4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevel3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevel2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevel1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsItemEndFadeSilenceDetectorLevelOff As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBGMEndFadeDelayTime As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBGMEndFadeDelayTime2000 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBGMEndFadeDelayTime1500 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBGMEndFadeDelayTime1000 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBGMEndFadeDelayTime500 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBGMEndFadeDelayTime0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBGMEndFadeDelayTimeN500 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBGMEndFadeDelayTimeN1000 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBGMEndFadeDelayTimeN1500 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBGMEndFadeDelayTimeN2000 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuKCPSeachOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuKCPNoLyrics As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuKCPNoTriviaTracks As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents ClmCase As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents FileName As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents SrchMediaType As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents SearchDiskID As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents mnuAriaBlue As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Title1 As System.Windows.Forms.Label
    Public WithEvents lblAutoKaraokeRunning As System.Windows.Forms.Label
    Public WithEvents img_Kdeck_Transport As System.Windows.Forms.ImageList
    Public WithEvents imgMinMaxExitBorders As System.Windows.Forms.ImageList

#Region "CaseScanner"
    ''' <summary>
    ''' The WithEvents rule described for _wsks applies: only the instance currently held raises
    ''' events into this form.
    ''' </summary>
    Private WithEvents oCaseScanner As CaseScanner.Scanner
#End Region

    ''' <summary>
    ''' The same WithEvents rule covers oRotation, oCloud_Log and oSearchDB: only the instance each
    ''' field currently holds raises events here.
    ''' </summary>
    Private WithEvents oRotation As Rotation._Rotation
    Private WithEvents oCloud_Log As Cloud_Log
    Private WithEvents oSearchDB As _SearchDB.SearchDB

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' This is the index of the window style in GetWindowLong and SetWindowLong. Style values read
    ''' through it are 32 bits, so an Integer holds them.
    ''' </summary>
    Private Const GWL_STYLE As Integer = (-16)
    ''' <summary>
    ''' &amp;HC00000 is WS_BORDER (&amp;H800000) Or WS_DLGFRAME (&amp;H400000). Clearing it from the
    ''' style removes the title bar and the thin border together.
    ''' </summary>
    Private Const WS_CAPTION As Integer = &HC00000

    Private Const SWP_NOSIZE As Integer = &H1
    Private Const SWP_NOMOVE As Integer = &H2
    Private Const SWP_NOZORDER As Integer = &H4
    ''' <summary>
    ''' The S suffix makes this literal a Short; it widens to the Integer 16 with no change in
    ''' value.
    ''' </summary>
    Private Const SWP_NOACTIVATE As Integer = &H10S
    Private Const SWP_FRAMECHANGED As Integer = &H20
    ''' <summary>
    ''' The combined value is 1 Or 2 Or 4 Or &amp;H10 Or &amp;H20 = &amp;H37 (55). With these flags
    ''' SetWindowPos keeps the window's position, size, Z order and activation, and only makes
    ''' Windows recompute the frame. Without SWP_FRAMECHANGED, a style change made through
    ''' SetWindowLong can leave the old caption area drawn until the next resize.
    ''' </summary>
    Private Const SWP_REFRESH As Integer = SWP_NOSIZE Or _
                                           SWP_NOMOVE Or _
                                           SWP_NOZORDER Or _
                                           SWP_NOACTIVATE Or _
                                           SWP_FRAMECHANGED
    ''' <summary>
    ''' Auto binds to the wide-character export on Windows NT-based systems.
    ''' </summary>
    Private Declare Auto Function GetWindowLong Lib "user32" _
                                            (ByVal hWnd As IntPtr, _
                                             ByVal nIndex As Integer) As Integer

    ''' <summary>
    ''' Writing the style alone does not redraw the frame, which is why SetWindowPos with
    ''' SWP_REFRESH has to follow it. The return value is the previous value at that index.
    ''' </summary>
    Private Declare Auto Function SetWindowLong Lib "user32" _
                                            (ByVal hWnd As IntPtr, _
                                             ByVal nIndex As Integer, _
                                             ByVal dwNewLong As Integer) As Integer

    ''' <summary>
    ''' With SWP_REFRESH the x, y, cx, cy and hWndInsertAfter arguments are ignored, so zeros can be
    ''' passed for them.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32.dll" _
                                            (ByVal hWnd As IntPtr, _
                                             ByVal hWndInsertAfter As IntPtr, _
                                             ByVal x As Integer, _
                                             ByVal y As Integer, _
                                             ByVal cx As Integer, _
                                             ByVal cy As Integer, _
                                             ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' The ANSI export is used, so the text is converted to the system code page. Characters that
    ''' code page cannot represent do not appear in the title.
    ''' </summary>
    Private Declare Function SetWindowText Lib "user32" Alias "SetWindowTextA" (ByVal hwnd As Long, ByVal lpString As String) As Long
    ''' <summary>
    ''' This hides the caret only if the given window owns it. Hiding is cumulative: each call needs
    ''' its own ShowCaret before the caret is seen again.
    ''' </summary>
    Private Declare Function HideCaret Lib "user32.dll" (ByVal hwnd As System.IntPtr) As Integer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "GDI INTERFACE"
#End Region

#End Region


#Region "Declarations"

    Dim GripDrag As Boolean
    Dim InitialSizeX As Integer
    Dim InitialSizeY As Integer
    ''' <summary>
    ''' UnicodeEncoding is UTF-16, little-endian by default, with two bytes for each character in
    ''' the Basic Multilingual Plane: "AB" becomes 4 bytes. The field is Nothing until assigned.
    ''' </summary>
    Dim ascii As System.Text.UnicodeEncoding
    ''' <summary>
    ''' These are button state ids 0 to 2 and must stay distinct.
    ''' </summary>
    Const ButtonGray = 0
    Const ButtonBlue = 1
    Const ButtonRed = 2
    ''' <summary>
    ''' These are list ids 1 to 6 and must stay distinct; 0 matches none of them. A Const without As
    ''' takes Integer from its literal.
    ''' </summary>
    Const CasesList_Active = 1
    Const MainList_Active = 2
    Const SingerList_Active = 3
    Const SearchList_Active = 4
    Const BGM_List_Active = 5
    Const SearchBox_Active = 6
    Dim CaseScrollTimer As Integer
    Dim iLastVolume As Integer
    Dim LastLoadIndex As Integer

    Dim bLoadLastCase As Boolean
    ''' <summary>
    ''' Like DownloadQueue_DT, this is Nothing until assigned and safe for concurrent reads only.
    ''' </summary>
    Dim ds As DataSet
    Dim objMP3 As id3v1
    Public bCDG As Boolean
    Public SystemStart As Boolean
    ''' <summary>
    ''' These are selectors 0 to 6; each value must stay distinct from the others.
    ''' </summary>
    Const Clear_All = 0
    Const Clear_Only_Case = 1
    Const Clear_Only_Singer = 2
    Const Clear_Only_Search = 3
    Const Clear_Case = 4
    Const Clear_Singer = 5
    Const Clear_Search = 6
    Dim moveStartX As Integer
    Dim moveStartY As Integer
    Dim moveEndX As Integer
    Dim moveEndY As Integer
    Dim GraphicsOffset As Single
    Dim Kar_VolScroll As Boolean
    Dim BGM_VolScroll As Boolean
    Dim FirstTimeFade As Boolean
    Dim CancelCaseLoad As Boolean
    Dim CancelSearch As Boolean
    Dim lLastPossition As Long
    ''' <summary>
    ''' String fields start as Nothing. VB's = treats Nothing as equal to "", but calling a member
    ''' such as Length on Nothing throws NullReferenceException.
    ''' </summary>
    Public LastCase As String
    Dim bPaused As Boolean
    Dim RemoveTrack As Boolean
    Dim RotateTrack As Boolean
    Dim iDeckSellected As Integer
    Dim sLoadedFile As String
    Dim sDjdFileLoaded As String
    Dim iBeatLoop As Integer
    Dim bBreak As Boolean
    Dim bPlaying As Boolean
    Dim IndexCtr As Integer

    Dim LastShow As String
    Dim RecCounter As Integer
    Dim CaseName As String
    Dim iFontsize As Integer
    Dim SingerIndex As Integer
    Dim RotateIndex As Integer
    Dim SearchPlayerStatus As Boolean
    Dim bAutoStart As Boolean
    Public iList As Integer
    Dim bDoneAutoFadeUP As Boolean
    Dim bDoneAutoFadeDown As Boolean
    Dim LoadingSingers As Boolean
    Dim PlayNow As Boolean
    Dim OsXP As Boolean
    Dim bDeck1Stopped As Boolean
    Dim bMissingFilesInCase As Boolean
    Dim bStop As Boolean
    Dim SingerEditActive As Boolean
    Public SingerListDragStart As Boolean
    Public SearchListDragStart As Boolean
    Public CaseListDragStart As Boolean
    Public BGMListStartDrag As Boolean

    Public iAutoPlayTimer As Integer
    Dim bFirstFade As Boolean
    Dim bNewCase As Boolean
    Dim bAutoCytevelSong As Boolean
    Dim KaraokeCuePoint As Single
    Dim bIsVideo As Boolean
    Dim VideoFormat As String
    Dim VideoHiden As Boolean = True
    Dim bCTRL As Boolean
    Dim bShift As Boolean
    Dim m_idVST As Integer
    Dim bCaseSaveing As Boolean
    Dim StartUpTime As String
    Dim SeekFwd As Boolean
    Dim SeekRew As Boolean
    Dim bBendUp As Boolean
    Dim bBendDn As Boolean
    Dim bLoadTag_A As Boolean
    Dim PlayerProgMove As Boolean
    Public iListClick As Integer
    Dim BGM_Next_Track As Integer
    Dim LastBGM_Volume As Integer
#Region "DownloadEngine Settings"


    Dim LockerCatalogueDownloadInProgress As Boolean
    Dim TrackDownloadInProgress As Boolean
    Dim Select_A_TrackCatalogueDownloadInProgress As Boolean
    Dim LockerUpdated As Boolean
    Dim LoadingCase As Boolean
    Dim StartScan As Boolean
    Dim StartSelect_A_TrackDownload As Boolean
    Dim Select_A_TrackUpdated As Boolean
    Dim ActiveList As Integer
    ''' <summary>
    ''' This stays Nothing until a table is created. A DataTable is safe for concurrent reads only,
    ''' so writes from a worker thread and the UI thread at the same time need a lock.
    ''' </summary>
    Dim DownloadQueue_DT As DataTable
    Dim SingerListMouseIsDown As Boolean
    Dim SearchListMouseIsDown As Boolean
    Dim CaseListMouseIsDown As Boolean
    Dim BGMListMouseIsDown As Boolean
    Dim KjPlayerPercent As Single
    ''' <summary>
    ''' This is an Integer while KjPlayerPercent is a Single. A fractional value converted into it
    ''' rounds to the nearest whole number, with halves going to even: 42.5 becomes 42 and 43.5
    ''' becomes 44.
    ''' </summary>
    Dim BgmPlayerPercent As Integer
    Dim LoadMPX As Boolean

#End Region
    Dim Path As String
    Dim ScreenTwoAtStartup As Boolean
    Dim DoUpdatePossition As Boolean

    Public DisableCloud As Boolean
    Dim ShowName As String
    Dim FadeToStopFlg As Boolean
    Public LoadingBarPercent As Integer
    Public LoadingBarText As String
    Public DoLoadSingersIntoRotation As Boolean
    Private DoingLoadSingersIntoRotation As Boolean

    Public DoUpdateSingers As Boolean
    ''' <summary>
    ''' Declared As Object, so it starts as Nothing rather than False. A Boolean test on it converts
    ''' Nothing to False at run time, and any other stored value is converted on every test.
    ''' </summary>
    Private DoingUpdateSingers As Object

    Public DoUpdateRotationList As Boolean
    Public DoingUpdateRotationList As Boolean

    Private DoCloudLog As Boolean
    Public DoSendRotationChangeToClients As Boolean
    Private DoReindexRotationDataTable As Boolean
    Private DoRemoveS_A_T As Boolean
    Public SessionClosing As Boolean
    Private DoUpdateHD_PlusButtons As Boolean
    Private DoGetSilenceAndBPM_Detection As Boolean
    Private DoLoadOrBuildNewSearchDB As Boolean
    Private DoUpdate_S_A_T_SearchDB As Boolean

    Public DoResize As Boolean
    Private doMe_Maximized As Boolean
    Private DoLoadNextBackgroundSong As Boolean

    Dim PlayButtonColourDefault As Color
    Dim PlayButtonColourM_Down As Color
    Dim PlayButtonColourM_Over As Color
    Dim PlayButtonColourFlash As Color
    Dim CueButtonForeColourDefault As Color
    Dim CueButtonBackColourDefault As Color
    Dim CueButtonBackColourM_Down As Color
    Dim CueButtonBackColourM_Over As Color

    Dim MoveNextSingerWithSongToTopOfRotation As Boolean

    Dim UpdateDatabase As Integer
    Public CaseEdit As String
    Public LoadLastShow As Boolean
    Dim TicksPerSecond As Single
    Dim SynqPluginPath As String

    Dim Do_Close_Me As Boolean
    Dim Do_Show_RemoteConnections As Boolean

    Dim SplashIsVisiable As Boolean

    Public _DraggingFileName As String

    ''' <summary>
    ''' An ArrayList holds Object, so items need a conversion when read back. The field is Nothing
    ''' until a list is created.
    ''' </summary>
    Dim Cases_List As System.Collections.ArrayList

    Public SingerHistoryData As FrmHistoryDB.SH1
    Public NewSingerHistoryData As FrmHistoryDB.SH2

    Dim tagFont As Font
    Dim StartFaderMove As Integer
    Dim PlxCoachStartValue As Integer
    Dim PlxCoachValue As Integer
    'Variable to hold our data
    Private SourceTable As DataTable
#End Region

End Class
