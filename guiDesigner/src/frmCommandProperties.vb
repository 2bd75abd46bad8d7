''' <summary>
''' Edits one SystemCommand in a dialog. The caller sets theCommand and then calls Initialize, which
''' fills the controls from the command and from currentProject's system and macro lists. Each edit
''' to the name, value, script or system re-runs CheckCommand, which decides whether OK is enabled.
''' The stop-macro checkbox and combo write straight into theCommand as they change, while nothing
''' in this class copies the text boxes back. The initialized flag stops the stop-macro combo from
''' writing while Initialize is still filling it.
''' </summary>
Public Class frmCommandProperties
    Public theCommand As QuameDex.SystemCommand
    Dim initialized As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Public Sub Initialize()
        ' Cleared first so that building cboStopMacro below does not overwrite StopMacroName
        ' through its SelectedIndexChanged handler.
        initialized = False

        'Load list from current project
        If Not theCommand Is Nothing Then
            cboSystem.Items.Clear()

            For Each sys As QuameDex.JSONSystem In currentProject.SystemList
                cboSystem.Items.Add(sys)
            Next
            If Not theCommand Is Nothing Then
                cboSystem.SelectedItem = currentProject.GetSystem(theCommand.System)
            End If

            txtName.Text = theCommand.Name
            txtValue.Text = theCommand.Value
            txtScript.Text = theCommand.Script

            chkScript.Checked = False
            If theCommand.Script <> "" Then
                chkScript.Checked = theCommand.ScriptExecutesCommand
            End If

            If Not (theCommand.Target = "") Then
                ' The first character of Target encodes the join type and the rest is the join
                ' number: "a12" selects index 1 with join number "12", "s" gives 2, "l" gives 3,
                ' and any other letter gives 0.
                Select Case theCommand.Target.Substring(0, 1)
                    Case "a"
                        cboJoinType.SelectedIndex = 1
                    Case "s"
                        cboJoinType.SelectedIndex = 2
                    Case "l"
                        cboJoinType.SelectedIndex = 3
                    Case Else
                        cboJoinType.SelectedIndex = 0
                End Select
                ' A one-character Target gives an empty join number, which
                ' txtJoinNumber_TextChanged replaces with "1" whenever the box text actually
                ' changes.
                txtJoinNumber.Text = theCommand.Target.Substring(1)
                txtTargetValue.Text = theCommand.TargetValue
                chkEnable.Checked = True
            Else
                chkEnable.Checked = False
            End If

            If theCommand.Hidden Then
                ' Hidden is shown and edited through the Readonly checkbox.
                chkReadonly.Checked = True
            Else
                chkReadonly.Checked = False
            End If

            If theCommand.StopMacro Then
                chkStopMacro.Checked = True
            Else
                chkStopMacro.Checked = False
            End If
            cboStopMacro.Items.Clear()
            ' Index 0 is a sentinel that stands for an empty StopMacroName, meaning all macros.
            cboStopMacro.Items.Add("STOP ALL MACROS")
            ' GetRange copies the list, so sorting orders the combo without reordering the
            ' project's MacroList; Sort uses SystemMacro's default comparison.
            Dim tmpList As List(Of QuameDex.SystemMacro) = currentProject.MacroList.GetRange(0, currentProject.MacroList.Count)
            tmpList.Sort()
            For Each mcr As QuameDex.SystemMacro In tmpList
                cboStopMacro.Items.Add(mcr.Name)
            Next
            If theCommand.StopMacro Then
                If theCommand.StopMacroName = "" Then
                    cboStopMacro.SelectedIndex = 0
                Else
                    Try
                        cboStopMacro.SelectedItem = theCommand.StopMacroName
                        ' A saved name missing from the combo leaves SelectedIndex at -1, so the
                        ' stop-macro setting is dropped; unchecking the box also disables
                        ' grpStopMacro through its handler.
                        If cboStopMacro.SelectedIndex < 0 Then
                            theCommand.StopMacroName = ""
                            theCommand.StopMacro = False
                            chkStopMacro.Checked = False
                        End If
                    Catch ex As Exception
                        ' This path clears the command's fields but leaves chkStopMacro checked.
                        theCommand.StopMacroName = ""
                        theCommand.StopMacro = False
                    End Try

                End If
            End If
        End If

        initialized = True
    End Sub

    Private Sub CheckCommand()
        ' OK needs a selected system, a value or a script, and a non-blank trimmed name; And/Or
        ' are not short-circuit, so every operand is evaluated.
        If ((Not (cboSystem.SelectedItem Is Nothing)) And ((Not (Me.txtValue.Text = "")) Or (Not (Me.txtScript.Text = ""))) And (Not (Me.txtName.Text.Trim = ""))) Then
            ' The project's name check gets the command itself along with the name and type.
            If currentProject.CheckSystemManagerName(Me.txtName.Text.Trim, GetType(QuameDex.SystemCommand), theCommand) Then
                OK_Button.Enabled = True
            Else
                OK_Button.Enabled = False
            End If
        Else
            OK_Button.Enabled = False
        End If
    End Sub
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        CheckCommand()
    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
        CheckCommand()
    End Sub
    Private Sub txtScript_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtScript.TextChanged
        CheckCommand()
    End Sub
    Private Sub cboSystem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSystem.SelectedIndexChanged
        CheckCommand()
    End Sub

    Private Sub txtJoinNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJoinNumber.TextChanged
        ' An emptied join number becomes "1", selected so that the next digit typed replaces it.
        If sender.Text = "" Then
            sender.Text = "1"
            sender.SelectionStart = 0
            sender.SelectionLength = 1
        End If
    End Sub

    Private Sub Numeric_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJoinNumber.KeyPress
        ' Keys that MakeAlphaNumeric reduces to an empty string are swallowed, except backspace.
        If (MakeAlphaNumeric(e.KeyChar) = "") Then
            If Not e.KeyChar = ControlChars.Back And Not e.KeyChar = "DEL" Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub chkEnable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnable.CheckedChanged
        grpTarget.Enabled = chkEnable.Checked
    End Sub

    Private Sub txtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtName.KeyPress
        ' CheckKeyPress returns whether the key should be suppressed in the name.
        e.Handled = CheckKeyPress(e.KeyChar, True, True, False)
    End Sub

    Private Sub frmCommandProperties_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.txtName.Focus()
    End Sub

    Private Sub cboStopMacro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStopMacro.SelectedIndexChanged
        If initialized Then
            ' The sentinel entry maps back to an empty StopMacroName.
            If cboStopMacro.SelectedItem = "STOP ALL MACROS" Then
                theCommand.StopMacroName = ""
            Else
                theCommand.StopMacroName = cboStopMacro.SelectedItem
            End If
        End If
    End Sub

    Private Sub chkStopMacro_CheckedChanged(sender As Object, e As EventArgs) Handles chkStopMacro.CheckedChanged
        grpStopMacro.Enabled = chkStopMacro.Checked
        ' Runs even during Initialize, so the command's StopMacro always follows the checkbox.
        theCommand.StopMacro = chkStopMacro.Checked
    End Sub
End Class
