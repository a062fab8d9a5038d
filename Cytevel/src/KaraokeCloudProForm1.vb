''' <summary>
''' Cloud login and settings. The settings live in KaraokeCloudProAPI.Subscription and are kept in
''' CB.CBS (GetSubscription/SaveSubscription). LogedIn and SubscriptionOK tell the search whether
''' cloud tracks may be listed. ForceEnable turns the cloud on whatever cbxEnable last held;
''' StartMask is set by callers that open the form as part of signing up.
''' </summary>
Public Class KaraokeCloudProForm1
    Public ForceEnable As Boolean
    Public StartMask As Boolean
    Public LogedIn As Boolean
    Public SubscriptionOK As Boolean

    Private WithEvents oCaseBuilder As CaseBuilder
    Private Loading As Boolean

    Private Sub KaraokeCloudProForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The boxes are filled without saving the file back.
        Loading = True
        GetSubscription()
        txtUserName.Text = Subscription.User
        txtPassword.Text = Subscription.Password
        cbxEnable.Checked = (Subscription.Enabled = "True") Or ForceEnable
        cbxAutoUpdateCase.Checked = (Subscription.AutoUpdateCase = "True")
        lblSaveTo.Text = Subscription.SaveTo
        DownloadPath = Subscription.SaveTo & "\"
        Loading = False
        If LogedIn Then
            lblStatus.Text = "Logged in as " & UserName & "."
        Else
            lblStatus.Text = "Not logged in."
        End If
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        UserName = txtUserName.Text.Trim
        Password = txtPassword.Text
        Me.Cursor = Cursors.WaitCursor
        Session_ID = StartSession()
        ' StartSession answers "F:..." when the service cannot be reached and the service answers
        ' "Error:- ..." when it refuses the user; anything else is the session.
        LogedIn = Not (Session_ID = "" OrElse Session_ID.StartsWith("F:") OrElse Session_ID.StartsWith("Error"))
        SubscriptionOK = False
        If LogedIn Then
            Subscription.User = UserName
            Subscription.Password = Password
            GetSubscriptionEnd()
            SaveSettings()
            If SubscriptionOK Then
                lblStatus.Text = "Logged in as " & UserName & ", subscribed until " & Subscription.ExpireDay & "/" & Subscription.ExpireMonth & "/" & Subscription.ExpireYear & "."
            Else
                lblStatus.Text = "Logged in as " & UserName & ", no current subscription."
            End If
        Else
            Session_ID = ""
            lblStatus.Text = "Log in failed."
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' sub_ends answers the date the user's subscription runs to; any answer that is not a date
    ''' (FetchSubscriptionEnd gives "False" on an error) means no subscription.
    ''' </summary>
    Private Sub GetSubscriptionEnd()
        Dim oUser As New User_API
        Dim EndDate As Date
        oUser.UserName = UserName
        oUser.UserPassword = Password
        If Date.TryParse(oUser.FetchSubscriptionEnd.Trim, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, EndDate) Then
            Subscription.ExpireYear = EndDate.ToString("yyyy")
            Subscription.ExpireMonth = EndDate.ToString("MM")
            Subscription.ExpireDay = EndDate.ToString("dd")
            SubscriptionOK = (EndDate >= Today)
        End If
    End Sub

    Private Sub SaveSettings()
        Subscription.Enabled = (cbxEnable.Checked Or ForceEnable).ToString
        Subscription.AutoUpdateCase = cbxAutoUpdateCase.Checked.ToString
        Subscription.SaveTo = lblSaveTo.Text
        SaveSubscription()
    End Sub

    Private Sub cbxEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEnable.CheckedChanged, cbxAutoUpdateCase.CheckedChanged
        If Not Loading Then SaveSettings()
    End Sub

    Private Sub btnSaveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTo.Click
        FolderBrowserDialog1.SelectedPath = lblSaveTo.Text
        If FolderBrowserDialog1.ShowDialog(Me) = DialogResult.OK Then
            lblSaveTo.Text = FolderBrowserDialog1.SelectedPath
            DownloadPath = lblSaveTo.Text & "\"
            SaveSettings()
        End If
    End Sub

    Private Sub BtnUpdateCaseNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdateCaseNow.Click
        ' BuildCase downloads and waits, so it runs off the window's thread and reports back
        ' through its events.
        BtnUpdateCaseNow.Enabled = False
        oCaseBuilder = New CaseBuilder
        Dim Builder As New Threading.Thread(AddressOf oCaseBuilder.BuildCase)
        Builder.IsBackground = True
        Builder.Start()
    End Sub

    Private Sub oCaseBuilder_ProgressChanged(ByVal StageNumber As Integer) Handles oCaseBuilder.ProgressChanged
        ' Stages 0 to 3: downloading, downloaded, unzipped, reading the catalogue.
        lblStatus.Text = "Updating case, stage " & StageNumber + 1 & " of 4."
    End Sub

    Private Sub oCaseBuilder_CaseBuildEnded(ByVal Complete As Boolean) Handles oCaseBuilder.CaseBuildEnded
        BtnUpdateCaseNow.Enabled = True
        If Complete Then
            lblStatus.Text = "Case updated."
            FrmMain.LoadCasesTree()
            FrmMain.RebuildSearchDB()
        Else
            lblStatus.Text = "Case update failed."
        End If
    End Sub

    Private Sub btnSignUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignUp.Click
        If CytevelSubscriptionMode Then
            frmWebBrowser.URL = CytevelSubsSignup_Link
        Else
            frmWebBrowser.URL = CloudPro_Link
        End If
        frmWebBrowser.ShowDialog(Me)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
