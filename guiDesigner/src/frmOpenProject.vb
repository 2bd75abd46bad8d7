''' <summary>
''' Shows project-loading progress. UpdateProgress re-invokes itself on the UI thread when called
''' from another thread, then rounds progress with CInt for the bar, sets the message and repaints.
''' </summary>
Public Class frmOpenProject

    Private Delegate Sub dlgUpdateProgress(progress As Double, msg As String)
    Public Sub UpdateProgress(progress As Double, msg As String)
        If Me.InvokeRequired Then
            Dim d As New dlgUpdateProgress(AddressOf UpdateProgress)
            Me.Invoke(d, New Object() {progress, msg})
        Else
            Me.ProgressBar1.Value = CInt(progress)
            Me.lblLoadingPage.Text = msg
            Me.Refresh()
        End If
    End Sub
End Class
