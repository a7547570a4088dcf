Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The sign-in comes before the main window; Cancel ends the program.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim f As New Login
            If f.ShowDialog() <> DialogResult.OK Then e.Cancel = True
            f.Dispose()
        End Sub

        ''' <summary>
        ''' The user settings, the printer among them, are kept when the program ends.
        ''' </summary>
        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown
            If SaveMySettingsOnExit Then My.Settings.Save()
        End Sub
    End Class
End Namespace
