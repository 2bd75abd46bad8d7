' Extends the application object with the running assembly's folder and empty startup and shutdown
' handlers.
Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Computed once when the application object is created, so it does not follow later
        ''' working-directory changes.
        ''' </summary>
        Public appDir As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location)

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup

        End Sub

        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown

        End Sub
    End Class
End Namespace
