' At startup, deletes a leftover sys.db file and treats any failure to delete it as the
' application already running, showing an error and exiting.
Namespace My
Partial Class MyApplication
    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        ' The relative path resolves against the current working directory, so the check depends
        ' on where the process was started.
        If IO.File.Exists("sys.db") Then
            Try
                IO.File.Delete("sys.db")
            Catch ex As Exception
                MessageBox.Show("既にアプリケーションが起動しています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If
    End Sub

    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance

    End Sub
End Class
End Namespace
