''' <summary>
''' Downloads one of two listed update installers to the desktop and can then pass it to the main
''' form for installation. Each download button starts the same background worker with the URL shown
''' in its path label, then disables all three buttons so a second download cannot start. The worker
''' stores the derived file name in Install. The completion handler runs after the worker finishes,
''' reads that name and asks whether to install now.
''' </summary>
Public Class frmUpdate
    ''' <summary>
    ''' Written on the worker thread in DoWork and read in RunWorkerCompleted, which the
    ''' BackgroundWorker raises only after DoWork has finished.
    ''' </summary>
    Dim Install As String

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub

    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.lblCurrentBuild.Text = "The Current Installed Build is " & System.Windows.Forms.Application.ProductVersion.ToString
        Me.Label1.Text = "Below are shown the available updates, Click on the button for any updates you wish to download onto your desktop for installation. You must close Cytevel before running the downloaded installer."
    End Sub

    Private Sub btnFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFull.Click
        bgwDownloadUpdate.WorkerSupportsCancellation = True
        ' The URL is wrapped in a one-element array, which DoWork unpacks by position.
        bgwDownloadUpdate.RunWorkerAsync(New Object() {lblFullReleasePath.Text})
        btnFull.Enabled = False
        BtnOK.Enabled = False
        btnBetaBugFix.Enabled = False
        lblFullVersion.Text = lblFullVersion.Text & ",   Downloading...."

    End Sub


    Private Sub bgwDownloadUpdate_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwDownloadUpdate.DoWork
        Dim arguments As Object() = DirectCast(e.Argument, Object())
        Dim DownloadPath As String = CStr(arguments(0)) ' Download the update from this website

        Install = GetFileName(DownloadPath)

        Dim DesktopPath As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        DesktopPath = DesktopPath & "\" & Install

        ' Deletes any desktop file that already has the same name, so the new download replaces
        ' it.
        If File_Exists(DesktopPath, False) Then FileSystem.Kill(DesktopPath)
        My.Computer.Network.DownloadFile(DownloadPath, DesktopPath)
    End Sub


    Private Sub bgwDownloadUpdate_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwDownloadUpdate.RunWorkerCompleted
        BtnOK.Enabled = True
        If e.Error IsNot Nothing Then
            ' Returns before the install prompt, leaving the form open with only OK enabled again.
            MsgBox("The download could not be completed." & vbCrLf & vbCrLf & e.Error.Message, MsgBoxStyle.Exclamation, "Download Failed")
            Exit Sub
        End If
        Dim Msg As MsgBoxResult = MsgBox("Install Downloaded File Now?" & vbCrLf & vbCrLf & "If you choose 'Yes' Cytevel will be automatically closed.", MsgBoxStyle.YesNo, "Download Complete")
        If Msg = MsgBoxResult.Yes Then
            FrmMain.InstallNow(Install)
        End If
        Me.Close()
    End Sub

    Private Sub btnBetaBugFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBetaBugFix.Click
        bgwDownloadUpdate.WorkerSupportsCancellation = True
        bgwDownloadUpdate.RunWorkerAsync(New Object() {lblBetaBugFixPath.Text})
        btnFull.Enabled = False
        BtnOK.Enabled = False
        btnBetaBugFix.Enabled = False
        lblBetaBugFixVersion.Text = lblBetaBugFixVersion.Text & ",   Downloading...."
    End Sub

    Private Sub lblCurrentBuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCurrentBuild.Click

    End Sub
End Class
