''' <summary>
''' Shows cleanup progress; UpdateProgress may be called from worker threads because it re-invokes
''' itself synchronously on the UI thread.
''' </summary>
Public Class frmCleanupThemes

    Private Delegate Sub dlgUpdateProgress(ByVal progress As Double, ByVal msg As String)
    Public Sub UpdateProgress(ByVal progress As Double, ByVal msg As String)
        If Me.InvokeRequired Then
            Dim d As New dlgUpdateProgress(AddressOf UpdateProgress)
            Me.Invoke(d, New Object() {progress, msg})
        Else
            ' CInt rounds the value, and a value outside the bar's Minimum to Maximum range
            ' throws.
            Me.ProgressBar1.Value = CInt(progress)
            Me.lblProgress.Text = msg
            Me.Refresh()
        End If
    End Sub

End Class
