' Stops the application at startup unless it was started with command-line arguments.
Namespace My
    Partial Friend Class MyApplication
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Command() returns all arguments as one string. When it is empty, a warning is shown
            ' and e.Cancel ends startup before the main form opens.
            If String.IsNullOrEmpty(Command()) Then
                MsgBox("起動できません！＠dreamから起動してください", MsgBoxStyle.Exclamation, "＠dream")
                e.Cancel = True
            End If
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
        End Sub

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        End Sub
    End Class
End Namespace
