Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Start Up"

    ''' <summary>
    ''' The start-up, in this order: the user's folder and KJ.xml first (everything else reads
    ''' them), the settings files and the search table, then the trial gate, then the rotation,
    ''' the cloud log and the window itself. The splash shows while it runs.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemStart = True
        StartUpTime = Now.ToString
        SplashScreen1.Show()
        SplashIsVisiable = True
        Application.DoEvents()

        UserPath = GetUserDataPath()
        System.IO.Directory.CreateDirectory(UserPath & "\" & My.Application.Info.Title)
        ' A first start takes its settings and genre list from the defaults shipped beside the program.
        If Not File_Exists(UserPath & "\KJ.xml", False) Then System.IO.File.Copy(System.IO.Path.Combine(Get_App_Path(), "KJ.xml"), UserPath & "\KJ.xml")
        If Not File_Exists(UserPath & "\" & My.Application.Info.Title & "\ID3genre.txt", False) Then System.IO.File.Copy(System.IO.Path.Combine(Get_App_Path(), "ID3genre.txt"), UserPath & "\" & My.Application.Info.Title & "\ID3genre.txt")
        GetConfigXMLData()
        System.IO.Directory.CreateDirectory(MyDocumentsAppFolder)
        Init_UI_Message()
        GetLinksXMLData()
        GetColumnData()
        GetSearchOptions()
        FrmLargeSearch.LoadSearchHistory()
        SearchDatabase()
        LoadCasesTree()

        If Not TrialGate() Then
            DoExit = True
            SplashScreen1.Close()
            Close()
            Exit Sub
        End If

        Select Case Config.StartupShowOption
            Case 1
                LoadLastShow = True
            Case 2
                LoadLastShow = False
            Case Else
                ' There is nothing to ask about until a show has been saved (Close_me saves it).
                If File_Exists(UserPath & "\" & ApplicationName & "\Rotation.rdb", False) Then
                    SplashScreen1.Hide()
                    LoadLastShow = (MsgBox("Load the last show?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Yes)
                    SplashScreen1.Show()
                End If
        End Select
        OpenRotation()
        LoadSingersIntoRotation()

        oCloud_Log = New Cloud_Log
        oCloud_Log.InitCloudLog()
        oCloud_Log.GetCloudLogDb()

        ' UpdateTextSize also sets the font correction that LoadGraphics scales its fonts by, and
        ' LoadGraphics sets the deck to the last volume.
        UpdateTextSize()
        iLastVolume = Config.KaraokeVolume
        LoadGraphics()
        setListDrawDoubleBuffering(Config.DoubleBuffering)
        SetMenuColour()
        LoadAudioDevices()
        SetLastBGM_Volume(Fix(Config.FadeLevel / 2.55))
        chkAutoBGM_RemoveSilence.Checked = Config.BM_PlayerEndCut
        txtBtmTicker.Visible = Config.TickerEnable
        RefreshTicker()
        mnuRunAutoKaraokeAtStartup.Checked = Config.AutoKaraokeAtStartup
        mnuS_A_T_AutoDownload.Checked = Config.Select_A_TrackEnable
        mnuS_A_T_Hide.Checked = Config.Select_A_TrackHideCase
        mnuIncludeTracksToBeRetrieved.Checked = Config.MasterTSVIncAllCloud
        If Config.Select_A_TrackEnable Then mnuS_A_T_UpdateNow.PerformClick()
        If Config.AutoKaraokeAtStartup Then mnuAutoKaraokeRun.PerformClick()
        ' A saved Remote Enable starts the requests server (its Load) now; the window stays hidden.
        If Config.RemoteEnabled Then frmServer.Show() : frmServer.Hide()

        SplashScreen1.Close()
        SplashIsVisiable = False
        SystemStart = False
        ScreenTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Acts, on the window's thread, on the work other parts of the program flag for it.
    ''' </summary>
    Private Sub ScreenTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScreenTimer.Tick
        If DoLoadSingersIntoRotation And Not DoingLoadSingersIntoRotation Then LoadSingersIntoRotation()
        If DoReindexRotationDataTable Then ReindexRotationDataTable()
        If DoUpdateRotationList And Not DoingUpdateRotationList Then UpdateRotationList()
        If DoUpdateSingers And Not DoingUpdateSingers Then
            DoUpdateSingers = False
            UpdateSingers()
        End If
        If DoSendRotationChangeToClients Then
            DoSendRotationChangeToClients = False
            If Config.RemoteEnabled Then frmServer.SendRotationChange("Added", "", "", "", "", "")
        End If
        If DoLoadNextBackgroundSong Then LoadNextBackgroundSong()
        If DoCloudLog Then
            ' The counts sent are cleared before the log is saved, so a restart does not send them again.
            DoCloudLog = False
            oCloud_Log.UpdateCloudLogDb()
            oCloud_Log.UpdateServer()
            oCloud_Log.SaveCloudLogDb()
        End If
        If DoResize Then ResizeMe()
        If doMe_Maximized Then Me_Maximized()
        If Do_Close_Me Then Close_me()
    End Sub

    ''' <summary>
    ''' The trial: Config.Counter counts the days used and Config.AntiRollback the last day seen
    ''' (GetDays), both kept in the rollback file, so a clock set back counts no days. Without a
    ''' licence the licence server confirms, Demo_Select shows the days left; False when none are
    ''' left, and the program ends.
    ''' </summary>
    Public Function TrialGate() As Boolean
        LoadRollbackPath()
        System.IO.Directory.CreateDirectory(UserPath & RollbackPath)
        GetFromSecurity()
        Dim Today As Long = GetDays()
        If Config.AntiRollback = 0 Then
            Config.Installed = Now
            Config.AntiRollback = Today
        ElseIf Today > Config.AntiRollback Then
            Config.Counter += CShort(Today - Config.AntiRollback)
            Config.AntiRollback = Today
        End If
        WriteToSecurity()

        Try
            If Config.Code <> "" And Config.Code <> "0" AndAlso GetLicenceFromFtp(Config.Code) Then Return True
        Catch ex As Exception
            LogFile(">Licence check failed, " & ex.Message)
        End Try
        Demo_Select.ShowDialog()
        ' A licence entered from the dialog (RegisterCytevel) counts only once the server confirmed it.
        Return (14 - Config.Counter) > 0 Or security.LicenceData(security.Licence_Code) <> ""
    End Function

#End Region

End Class
