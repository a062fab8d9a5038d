' Shows the trial-status dialog. On load it reports the remaining trial days or that the trial has
' expired, and enables the purchase and subscription buttons only when a connection is found. It
' also fills the two subscription buttons with monthly prices read from a tab-separated file,
' which is downloaded once per session unless a fetch fails. The button handlers open a purchase
' link, hand over to licence registration, or open the modal KaraokeCloudProForm1 in one of two
' subscription modes. Globals such as InternetAvaliable, GetSubscriptionPriceOnce and DoExit, and
' the splash screen, carry state between this form and the rest of the program.
Imports System.IO
Imports System.Text


Public Class Demo_Select

    ''' <summary>
    ''' These price texts stay empty if no matching line is read, and an empty price leaves its
    ''' button unchanged.
    ''' </summary>
    Dim Karaoke_Cloud_Pro_Sub_Price As String = ""
    Dim Cytevel_Only_Sub_Price As String = ""

    Private Sub Demo_Select_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The connection is checked before GetSubscriptionPricing, which relies on
        ' InternetAvaliable to decide whether to download.
        InternetAvaliable = IsConnectionAvailable()

        GetSubscriptionPricing()

        ' Days left are 14 minus Config.Counter. A counter of 10 gives 4 days and the demo button,
        ' while a counter of 14 or more gives the expired message and an Exit button.
        If (14 - Config.Counter) > 0 Then
            lblMessage.Text = "Cytevel is running as a free trial, there are " & (14 - Config.Counter) & " days left until the trial period expires."
            Me.cmdClose.Text = "Use Cytevel Demo"
        Else
            lblMessage.Text = "The trial period has expired, to run Cytevel you must now enter a licence code and registration details or purchase a licence."
            Me.cmdClose.Text = "Exit"
        End If

        If InternetAvaliable Then
            cmdPurchase.Enabled = True
            btnCytevelSubscription.Enabled = True
            btnCloudPorSub.Enabled = True
        Else
            cmdPurchase.Enabled = False
            btnCytevelSubscription.Enabled = False
            btnCloudPorSub.Enabled = False
        End If

    End Sub

    Private Sub GetSubscriptionPricing()

        ' The pricing file is read even when offline if an earlier download left a copy here.
        Dim strPricingFile As String = UserPath & "\" & My.Application.Info.Title & "\Subscription_Pricing.txt"

        If InternetAvaliable Then
            ' The flag is set before the download so later loads skip the server. It is cleared
            ' again when the server path is unreachable or no file exists, so the next load
            ' retries.
            If GetSubscriptionPriceOnce = False Then
                GetSubscriptionPriceOnce = True
                If FrmMain.WebPathExists(My.Settings.SubscriptionPricingCheckURL) Then

                    ' The old copy is deleted first because DownloadFile without the overwrite
                    ' argument throws if the target file already exists.
                    If File_Exists(strPricingFile, False) Then
                        Kill(strPricingFile)
                    End If

                    If VerboseLog Then
                        FrmMain.LogConsole(">> Getting Subscription Price from server, Download Start " & TimeOfDay)
                        FrmMain.LogFile(">> Getting Subscription Price from server, Download Start " & TimeOfDay)
                    End If

                    My.Computer.Network.DownloadFile(My.Settings.SubscriptionPricingURL, strPricingFile)

                    If VerboseLog Then
                        FrmMain.LogConsole(">> Getting Subscription Price from server, Download End " & TimeOfDay)
                        FrmMain.LogFile(">> Getting Subscription Price from server, Download End " & TimeOfDay)
                    End If
                Else
                    GetSubscriptionPriceOnce = False
                End If
            End If
        End If

        If File_Exists(strPricingFile, False) Then

            If VerboseLog Then
                FrmMain.LogConsole(">> Reading Subscription Price File " & TimeOfDay)
                FrmMain.LogFile(">> Reading Subscription Price File " & TimeOfDay)
            End If

            Dim objReader As New StreamReader(strPricingFile, System.Text.Encoding.UTF7)
            Dim strParse() As String

            Do While objReader.Peek() <> -1
                Dim strLine As String = objReader.ReadLine()
                ' Each line is split on tabs: the first field names the plan, matched as a
                ' case-insensitive substring, and the second holds the price text. A line without
                ' a tab throws on strParse(1), and the empty Catch skips it.
                strParse = strLine.Split(vbTab)

                Try
                    ' For example, a line whose first field contains KC, then a tab, then 4.99
                    ' sets the cloud price to 4.99, which later adds 4.99-a-month. on a new line
                    ' of that button.
                    If InStr(strParse(0).ToString, "Karaoke Cloud Pro", CompareMethod.Text) Or InStr(strParse(0).ToString, "KC", CompareMethod.Text) Then
                        Karaoke_Cloud_Pro_Sub_Price = strParse(1).ToString
                    ElseIf InStr(strParse(0).ToString, "Cytevel Only", CompareMethod.Text) Or InStr(strParse(0).ToString, "KC", CompareMethod.Text) Then
                        Cytevel_Only_Sub_Price = strParse(1).ToString
                    End If

                Catch

                End Try

            Loop

            objReader.Close()

        Else
            GetSubscriptionPriceOnce = False
        End If

        ' A price of disabled, in any letter case, hides its button; any other non-empty price is
        ' appended to the button's existing text.
        If Cytevel_Only_Sub_Price <> "" Then
            If Cytevel_Only_Sub_Price.ToLower = "disabled" Then
                btnCytevelSubscription.Visible = False
            Else
                btnCytevelSubscription.Visible = True
                btnCytevelSubscription.Text = btnCytevelSubscription.Text & vbCr & Cytevel_Only_Sub_Price & "-a-month."
            End If
        End If

        If Karaoke_Cloud_Pro_Sub_Price <> "" Then
            If Karaoke_Cloud_Pro_Sub_Price.ToLower = "disabled" Then
                btnCloudPorSub.Visible = False
            Else
                btnCloudPorSub.Visible = True
                btnCloudPorSub.Text = btnCloudPorSub.Text & vbCr & Karaoke_Cloud_Pro_Sub_Price & "-a-month."
            End If
        End If

        ' When only one button stays visible it is centred. For example, a form 500 wide and a
        ' button 180 wide gives Left = 250 - 90 = 160. Otherwise both buttons return to fixed
        ' side-by-side positions.
        If btnCytevelSubscription.Visible = False Then
            btnCloudPorSub.Left = (Me.Width / 2) - (btnCloudPorSub.Width / 2)
        Else
            btnCloudPorSub.Left = 229
        End If

        If btnCloudPorSub.Visible = False Then
            btnCytevelSubscription.Left = (Me.Width / 2) - (btnCytevelSubscription.Width / 2)
        Else
            btnCytevelSubscription.Left = 30
        End If

        ' The form is shortened when neither subscription button is shown.
        If btnCloudPorSub.Visible = False And btnCytevelSubscription.Visible = False Then
            Me.Height = 181
        Else
            Me.Height = 264
        End If

    End Sub

    Private Sub cmdPurchase_Click(sender As System.Object, e As System.EventArgs) Handles cmdPurchase.Click
        ' The link chosen by My_Location is opened with the system's default handler, and then the
        ' dialog closes.
        If My_Location = "UK" Then
            System.Diagnostics.Process.Start(UK_PurchaseLink)
        Else
            System.Diagnostics.Process.Start(US_PurchaseLink)
        End If

        Me.Close()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdEnterLicence_Click(sender As System.Object, e As System.EventArgs) Handles cmdEnterLicence.Click
        ' The form is hidden and pending messages are processed so the dialog leaves the screen
        ' before RegisterCytevel runs.
        Me.Hide()
        Application.DoEvents()
        Me.Close()
        ' Registration starts only after this dialog is closed.
        FrmMain.RegisterCytevel()
    End Sub

    Private Sub lblMessage_Click(sender As System.Object, e As System.EventArgs) Handles lblMessage.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles btnCloudPorSub.Click

        CloudProLogin = True
        ' The enable checkbox is hidden and enabling is forced so the cloud form opens ready for
        ' login. Visible is set False because ShowDialog throws on a form that is already visible.
        KaraokeCloudProForm1.ForceEnable = True
        KaraokeCloudProForm1.cbxEnable.Visible = False
        KaraokeCloudProForm1.Visible = False

        Me.Hide()
        SplashScreen1.Hide()
        ' The call is modal and owned by this form, so execution resumes here only when the cloud
        ' form closes.
        KaraokeCloudProForm1.ShowDialog(Me)

        ' DoExit decides whether the splash screen returns or is closed.
        If DoExit = False Then
            SplashScreen1.Show()
        Else
            SplashScreen1.Close()
        End If

        Me.Close()

    End Sub

    Private Sub btnCytevelSubscription_Click(sender As Object, e As System.EventArgs) Handles btnCytevelSubscription.Click
        CytevelSubscriptionMode = True
        ' StartMask stays True only while the modal dialog is open and is cleared right after it
        ' returns.
        KaraokeCloudProForm1.StartMask = True

        KaraokeCloudProForm1.ForceEnable = True
        KaraokeCloudProForm1.cbxEnable.Visible = False

        KaraokeCloudProForm1.btnSignUp.Visible = True

        KaraokeCloudProForm1.Visible = False

        Me.Hide()
        SplashScreen1.Hide()
        KaraokeCloudProForm1.ShowDialog(Me)
        ' Unlike the cloud login path, this path always shows the splash screen again without
        ' checking DoExit.
        SplashScreen1.Show()
        KaraokeCloudProForm1.BringToFront()
        KaraokeCloudProForm1.StartMask = False

        Me.Close()
        ' After the dialog the checkbox is restored, while the case-update and save controls are
        ' left disabled.
        KaraokeCloudProForm1.cbxEnable.Visible = True
        KaraokeCloudProForm1.btnSignUp.Visible = True

        KaraokeCloudProForm1.BtnUpdateCaseNow.Enabled = False
        KaraokeCloudProForm1.cbxAutoUpdateCase.Enabled = False
        KaraokeCloudProForm1.btnSaveTo.Enabled = False

    End Sub

    Private Sub Demo_Select_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown

    End Sub
End Class
