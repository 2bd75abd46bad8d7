''' <summary>
''' Find/replace dialog whose OK button is enabled only while the Find text is usable: with the
''' regex option on, the text must parse as a .NET pattern. The regex option is saved to application
''' settings and restored on load. Changing the option re-runs validation. A select-all box copies
''' its state to the field checkboxes.
''' </summary>
Public Class frmSearchReplace

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cboFind_TextChanged(sender As System.Object, e As System.EventArgs) Handles cboFind.TextChanged
        Try
            If chkRegex.Checked() Then
                ' Building the Regex is the check itself: an invalid pattern throws, and the Catch
                ' disables OK.
                Dim r As _
                    New System.Text.RegularExpressions.Regex(cboFind.Text)
            End If
            lblMsg.Text = ""
            OK_Button.Enabled = True
        Catch ex As Exception
            OK_Button.Enabled = False
            lblMsg.Text = "Invalid regular expression in Find string."
        End Try
    End Sub

    Private Sub chkRegex_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRegex.CheckedChanged
        My.Settings.SearchRegex = chkRegex.Checked()
        ' Toggling regex can make the current Find text valid or invalid, so validate again; the
        ' handler ignores its arguments.
        Me.cboFind_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub chkSelectAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        For Each chk As CheckBox In New CheckBox() {chkSystemName, chkFolders, chkCommandName, chkCommandValue, chkFeedbackName, chkFeedbackRegex, chkMacroName}
            chk.Checked = chkSelectAll.Checked
        Next
    End Sub

    Private Sub frmSearchReplace_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Setting Checked raises CheckedChanged only when the value actually changes.
        Me.chkRegex.Checked() = My.Settings.SearchRegex
    End Sub

End Class
