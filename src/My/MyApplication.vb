' When the app is launched again, the running instance comes to the front and frmMain handles the
' new command line.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            e.BringToForeground = True
            My.Forms.frmMain.HandleCommandLine(e.CommandLine.ToArray())
        End Sub

    End Class

End Namespace
