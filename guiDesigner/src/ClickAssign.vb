''' <summary>
''' A dialog that keeps its txtJoin box to digits only and never empty, enables the box unless
''' radCustom is checked, and closes with an OK result from the OK button.
''' </summary>
Public Class ClickAssign

	Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

	Private Sub NumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtJoin.KeyPress
		'only allows us to enter numbers (no letters)
		If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
			If e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "DEL" Then
				e.Handled = True 'no other characters allowed
			End If
		End If
	End Sub

	Private Sub txtJoin_TextChanged(sender As Object, e As System.EventArgs) Handles txtJoin.TextChanged
		'enforce at least one digit in the text
		If sender.Text = "" Then
			' Replacing empty text with 0 and selecting it lets the next typed digit overwrite it.
			sender.Text = "0"
			sender.SelectionStart = 0
			sender.SelectionLength = 1
		End If
	End Sub

	Private Sub ClickAssign_Load(sender As Object, e As System.EventArgs) Handles Me.Shown
		txtJoin.Focus()
	End Sub

	''' <summary>
	''' Runs for all three radio buttons, so the box state follows whichever one is checked.
	''' </summary>
	Private Sub radCustom_CheckedChanged(sender As Object, e As EventArgs) Handles radIncrement.CheckedChanged, radStatic.CheckedChanged, radCustom.CheckedChanged
		If radCustom.Checked Then
			txtJoin.Enabled = False
		Else
			txtJoin.Enabled = True
		End If

		txtJoin.Focus()
	End Sub
End Class
