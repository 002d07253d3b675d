' Opened with a path and the /addmovieinfo switch, the app shows only the movie-info dialog for
' that path, then cancels normal startup.
Namespace My
Partial Friend Class MyApplication

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        ' With too few arguments this throws, and startup then continues.
        Try
            If e.CommandLine(1) = "/addmovieinfo" Then
                My.Forms.frmGetMovieInfo.TextBox1.Text = e.CommandLine(0)
                My.Forms.frmGetMovieInfo.ShowDialog()
                e.Cancel = True
            End If
        Catch
        End Try
    End Sub
End Class
End Namespace
