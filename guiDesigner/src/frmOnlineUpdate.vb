''' <summary>
''' Asks whether to install an online update. OK and Cancel set DialogResult before closing, so the
''' caller reads the choice from ShowDialog, and the notes link opens ReleaseNotesURL only when it
''' is non-empty.
''' </summary>
Public Class frmOnlineUpdate

    Public ReleaseNotesURL As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lblNotes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblNotes.LinkClicked
        If ReleaseNotesURL <> "" Then
            Process.Start(ReleaseNotesURL)
        End If
    End Sub
End Class
