Namespace My

    Partial Friend NotInheritable Class MySettings

        ' The outside addresses are application settings (Cytevel.exe.config's applicationSettings can change
        ' each). CYTEVEL_HOST_URL, e.g. http://127.0.0.1:18760, sends every one of them to that host for a run
        ' or test, keeping each address's path and query.
        Private Sub MySettings_SettingsLoaded(sender As Object, e As System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            Dim HostURL As String = Environment.GetEnvironmentVariable("CYTEVEL_HOST_URL")
            If String.IsNullOrEmpty(HostURL) Then Exit Sub
            For Each Value As System.Configuration.SettingsPropertyValue In PropertyValues
                If CStr(Value.PropertyValue) Like "http*://*" Then Value.PropertyValue = HostURL.TrimEnd("/"c) & New Uri(CStr(Value.PropertyValue)).PathAndQuery
            Next
        End Sub

    End Class

End Namespace
