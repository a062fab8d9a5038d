Imports System.IO
Imports System.Reflection

''' <summary>
''' Display and settings through FrmMain's controls as the program joins them: the configuration
''' kept in KJ.xml, the font menu, and the second screen (Form3) with its ticker and next-up list.
''' </summary>
Public Class DisplayTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "CytevelDisplay_" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Main, Screen2 and ConfigForm are the My.Forms default instances, the same objects the
    ''' program reaches through FrmMain, Form3 and frmConfig, so state on them carries from one test
    ''' to the next; the constructor and Dispose put back what these tests depend on.
    ''' </summary>
    Private ReadOnly Main As FrmMain = Global.Cytevel.My.MyProject.Forms.FrmMain
    Private ReadOnly Screen2 As Form3 = Global.Cytevel.My.MyProject.Forms.Form3
    Private ReadOnly ConfigForm As frmConfig = Global.Cytevel.My.MyProject.Forms.frmConfig

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Set before KJ.xml is copied and read, so the copy below sits in the folder the
        ' configuration is then loaded from.
        GetUserPath.UserPath = Folder
        ' Settings as a first start has them: the defaults shipped beside the program.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "KJ.xml"), Path.Combine(Folder, "KJ.xml"))
        ' A fresh Conf before reading, so no value left by an earlier test survives in a field the
        ' XML does not set.
        ModData.Config = New ModData.Conf
        XMLConfig.GetConfigXMLData()
        ModData.Init_UI_Message()
        ' Forced after loading, so whatever the shipped KJ.xml holds for these, each test starts
        ' with load warnings off, pausing on load, the plain rotation and Screen2 in a window.
        With ModData.Config
            .DisableLoadWarning = True
            .PauseOnLoadSinger = True
            .FixedRotationMode = False
            .RemoveSinger = False
            .RemoteEnabled = False
            .PerformerMode = False
            .ShowTrack = False
            .Rotation_ShowQueuedOnly = False
            .MaxSingers = 6
            .Screen2InWindow = True
        End With
        ' Cleared so nothing from an earlier test feeds the ticker; the ticker test sets it itself
        ' before making the text wrap round.
        ModData.LastTickerMessage = ""
        ' GetDb rebuilds the shared rotation table, and the singer grid is emptied with it, so the
        ' table and the list start out together.
        Dim Db As New Rotation._Rotation
        Db.GetDb()
        Main.SingerList.Rows.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Unchecking hides Form3 and stopping the timer keeps it from ticking into later tests;
        ' the sound is closed before the folder with the MP3s is deleted.
        Main.ChkScreen2.Checked = False
        Main.TickerTimer.Enabled = False
        Main.AudioDjStudio1.CloseSound(0)
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Windows Forms raises Click and Tick from protected OnClick/OnTick methods taking EventArgs,
    ''' so these are found by reflection across public and non-public members with that exact
    ''' parameter list and invoked as a real click or tick would be; a name with no such method
    ''' leaves GetMethod returning Nothing and the call throws.
    ''' </summary>
    Private Shared Sub Raise(ByVal Target As Object, ByVal Method As String)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {GetType(EventArgs)}, Nothing).Invoke(Target, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' A one-second MP3 (128 kbit/s frames of silence) the stand-in engine can load.
    ''' </summary>
    Private Function MakeMp3(ByVal Name As String) As String
        Dim FileName As String = Path.Combine(Folder, Name & ".mp3")
        Using Stream As New FileStream(FileName, FileMode.Create)
            For Frame As Integer = 1 To 40
                ' Dim Data(416) gives 417 bytes, newly zeroed for each frame, so the file is 40 ×
                ' 417 = 16,680 bytes with the same four header bytes starting each frame.
                Dim Data(416) As Byte
                Data(0) = &HFF : Data(1) = &HFB : Data(2) = &H90 : Data(3) = &H0
                Stream.Write(Data, 0, Data.Length)
            Next
        End Using
        Return FileName
    End Function

    ''' <summary>
    ''' Positions follow argument order starting at 1: Queue("Ann", "Bob") gives Ann 1 and Bob 2,
    ''' each with one record pointing at their own MP3, and the grid is then filled from the
    ''' database.
    ''' </summary>
    Private Sub Queue(ByVal ParamArray Singers As String())
        Dim Db As New Rotation._Rotation
        For i As Integer = 0 To Singers.Length - 1
            Db.NewSinger(Singers(i), i + 1)
            Db.AddRecord(Singers(i), "Artist - Song", MakeMp3(Singers(i)), "0.00", "Case", "A", "", "0", "0", "", "", "True")
        Next
        Main.LoadSingersIntoRotation()
    End Sub

    <Fact>
    Public Sub ConfigOk_KeepsTheChangesInKJxmlForTheNextStart()
        ConfigForm.txtBtmTicker.Text = "Rock & Roll tonight"
        ConfigForm.chKTickerEnable.Checked = True
        ConfigForm.chkToolTip.Checked = False

        ' Re-reading into a new Conf proves the values reached KJ.xml, not only memory; the '&'
        ' also checks that the text survives XML escaping.
        Raise(ConfigForm.cmdOk, "OnClick")

        ModData.Config = New ModData.Conf
        XMLConfig.GetConfigXMLData()
        Assert.Equal("Rock & Roll tonight", ModData.Config.TickerBtm)
        Assert.True(ModData.Config.TickerEnable)
        Assert.False(ModData.Config.ToolTip)
    End Sub

    <Fact>
    Public Sub Screen2_ShowsTheTickerAndScrollsItRoundWithTheSingersUpToDate()
        ModData.Config.TickerEnable = True
        ModData.Config.TickerBtm = "Welcome & enjoy"
        Queue("Ann", "Bob")

        Main.ChkScreen2.Checked = True

        Assert.True(Screen2.Visible)
        Assert.Same(Main.AudioDjStudio1, Screen2.audioDjStudio1)
        ' The configured single '&' comes back doubled, the form that shows a literal ampersand in
        ' a Windows Forms label using mnemonics.
        Assert.Equal("Welcome && enjoy", Screen2.txtBtmTicker.Text)
        Assert.True(Main.TickerTimer.Enabled)
        Dim Left As Integer = Screen2.txtBtmTicker.Left
        Raise(Main.TickerTimer, "OnTick")
        ' One tick moves the ticker 2 pixels left, e.g. from 640 to 638.
        Assert.Equal(Left - 2, Screen2.txtBtmTicker.Left)

        ModData.LastTickerMessage = "Next up: {SingerList}"
        ' Putting the text a full width past the left edge makes the next tick wrap it: the text
        ' is rebuilt from LastTickerMessage with {SingerList} replaced by the names joined with a
        ' comma and three spaces, and Left goes back to the screen's right edge.
        Screen2.txtBtmTicker.Left = -Screen2.txtBtmTicker.Width
        Raise(Main.TickerTimer, "OnTick")
        Assert.Equal("Next up: Ann,   Bob", Screen2.txtBtmTicker.Text)
        Assert.Equal(Screen2.Width, Screen2.txtBtmTicker.Left)

        Main.ChkScreen2.Checked = False
        Assert.False(Screen2.Visible)
    End Sub

    <Fact>
    Public Sub FontItems_ChangeTheListsAtOnceAndAreKept()
        Raise(Main.mnuFont14, "OnClick")
        Raise(Main.BoldToolStripMenuItem, "OnClick")

        ' The size is the menu's 14 times FontCorrection, and re-reading KJ.xml shows the size and
        ' bold were written as soon as the items were clicked.
        Assert.Equal(14 * ModData.FontCorrection, Main.SingerList.Font.Size)
        Assert.True(Main.SingerList.Font.Bold)
        Assert.True(Main.mnuFont14.Checked)
        Assert.False(Main.mnuFont8.Checked)
        ModData.Config = New ModData.Conf
        XMLConfig.GetConfigXMLData()
        Assert.Equal(14, ModData.Config.FontSize)
        Assert.True(ModData.Config.FontBold)
    End Sub

    <Fact>
    Public Sub Screen2_NextUpFollowsTheRotation()
        Queue("Ann", "Bob", "Cat")

        Main.ChkScreen2.Checked = True
        Assert.Equal("Ann", Screen2._lblSinger_No_0.Text)
        Assert.Equal("Bob", Screen2._lblSinger_No_1.Text)

        ' Ann had a track, so loading her sends her to the end; the next-up labels then read Bob,
        ' Cat, Ann.
        Main.LoadNextSinger()
        ' As the screen timer does once the rotation has changed.
        Main.UpdateSingers()

        Assert.Equal("Bob", Screen2._lblSinger_No_0.Text)
        Assert.Equal("Cat", Screen2._lblSinger_No_1.Text)
        Assert.Equal("Ann", Screen2._lblSinger_No_2.Text)
    End Sub

    <Fact>
    Public Sub TickerDialog_OnAFreshUser_SavesAMessageAndATransparentSlideThatScreen2StartsWith()
        ' As the start-up's text size sets it; the dialogs size their fonts by it.
        ModData.FontCorrection = 1
        Dim Picture As String = Path.Combine(Folder, "Stage.png")
        Using Image As New Drawing.Bitmap(4, 4)
            Image.Save(Picture, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim Dialog As New frmBackgroundImageAndTicker
        ' The dialog's folder under the user's Documents, here one that does not exist yet.
        Dim Slides As String = Path.Combine(Folder, "ALTAVO Cytevel")
        ' The private Slidepath is redirected by reflection so the dialog works in a folder under
        ' the temporary one that it has to create itself.
        GetType(frmBackgroundImageAndTicker).GetField("Slidepath", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Dialog, Slides)
        Dim Shown As String = ""
        ' A Windows Forms timer ticks on this thread while a modal dialog runs its own message
        ' loop, so every 200 ms it answers the one open dialog it finds: the message box gets
        ' "Happy hour", the background dialog the 4×4 picture, and any message box, matched by
        ' type name, is closed with its caption kept in Shown.
        Dim Dismiss As New Timer With {.Interval = 200}
        AddHandler Dismiss.Tick, Sub()
                                     For Each Open As Form In Application.OpenForms
                                         If TypeOf Open Is frmMessage AndAlso Open.Visible Then
                                             DirectCast(Open, frmMessage).txtMessage.Text = "Happy hour"
                                             DirectCast(Open, frmMessage).OK_Button.PerformClick()
                                             Exit For
                                         ElseIf TypeOf Open Is frmBackground AndAlso Open.Visible Then
                                             DirectCast(Open, frmBackground).ImageFile = Picture
                                             DirectCast(Open, frmBackground).OK_Button.PerformClick()
                                             Exit For
                                         ElseIf Open.GetType.Name = "MessageBoxForm" AndAlso Open.Visible Then
                                             Shown = Open.Text
                                             Open.Close()
                                             Exit For
                                         End If
                                     Next
                                 End Sub
        Dismiss.Start()
        Dialog.Show()
        Raise(Dialog.tsmiAddMessage, "OnClick")
        Raise(Dialog.mnuAddImage, "OnClick")
        Raise(Dialog.Timer1, "OnTick")
        Dialog.dgvBackgrounds.CurrentCell = Dialog.dgvBackgrounds.Rows(0).Cells(0)
        Raise(Dialog.mnuSetAsDefault, "OnClick")
        ' Stopped before the dialog is disposed, so a late tick does not reach forms being torn
        ' down.
        Dismiss.Stop()
        Dialog.Dispose()
        ' A new Form3 rather than the default instance stands for the next start: its background 4
        ' pixels wide and its transparent ticker show it picked up the slide set as default.
        Dim NextStart As New Form3
        NextStart.Show()
        Assert.Equal(4, NextStart.BackgroundImage.Width)
        Assert.Equal(Drawing.Color.Transparent, NextStart.txtBtmTicker.BackColor)
        NextStart.Dispose()

        ' Shown still empty means no message box came up through any of the steps.
        Assert.Equal("", Shown)
        Dim Saved As String = File.ReadAllText(Path.Combine(Slides, "Ticker_Backgrounds.xml"))
        Assert.Contains("<MessageString>Happy hour</MessageString>", Saved)
        Assert.Contains("<TickerRibbonColor>Transparent</TickerRibbonColor>", Saved)
    End Sub

End Class
