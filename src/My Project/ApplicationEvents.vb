Namespace My

    ' Startup loads what the settings window reads before it opens; UnhandledException shows the
    ' error dialog, and the program goes on when the user ignores the error.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            LoadSettings()
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim frm As New frmErreur(e.Exception.ToString, False)
            If frm.ShowDialog() = DialogResult.Ignore Then e.ExitApplication = False
        End Sub

    End Class

End Namespace
