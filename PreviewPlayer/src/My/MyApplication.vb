' Catches any exception the application leaves unhandled and shows its full text in a message box.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MessageBox.Show("Application crashed due to the following unhandled exception. " & e.Exception.ToString())
        End Sub

    End Class

End Namespace
