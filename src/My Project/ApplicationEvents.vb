Namespace My
    Partial Friend Class MyApplication
        ' Before FrmMain opens: the command line (/isDebug) takes effect, then the login gets the
        ' key that every screen sends; cancelling the login ends the program.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            DB.ExecCommandArgs(e.CommandLine)
            If New FrmLogin().ShowDialog() <> DialogResult.OK Then e.Cancel = True
        End Sub
    End Class
End Namespace
