Public Class InputProperties

    Private m_Initialized As Boolean = False
    Private m_Input As GUIInput

    ' The project's commands and macros in the order their combos list them, after the "None" and
    ' separator rows: combo index i is list index i - 2.
    Private m_Commands As New List(Of QuameDex.SystemCommand)
    Private m_Macros As New List(Of QuameDex.SystemMacro)

    Public Property Input() As GUIInput
        Get
            Return m_Input
        End Get
        Set(ByVal value As GUIInput)
            ' The dialog edits a clone, so Cancel leaves the caller's input unchanged and the
            ' caller reads Input back after OK. Passing Nothing throws on the Clone call.
            ' The clone keeps the project's own commands and macros.
            m_Input = value.Clone
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub InputProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTheme()
    End Sub

    Private Sub LoadTheme()
        ' Filling the controls raises their change events. Every handler returns while this is
        ' False, so loading never writes back into Input through them.
        m_Initialized = False

        cboTheme.Items.Clear()
        For Each themeItem As Theme In CommonCode.currentProject.ThemeList
            ' Only input themes are listed; if the input has no theme or its theme is not listed,
            ' nothing is selected.
            If themeItem.Type = "input" Then
                cboTheme.Items.Add(themeItem.Name)
                If Input.Theme IsNot Nothing AndAlso themeItem.Name = Input.Theme.Name Then
                    cboTheme.SelectedItem = themeItem.Name
                End If
            End If
        Next

        txtText.Text = Input.Text
        txtJoin.Text = Input.Join.ToString()
        txtSerialJoin.Text = Input.SerialJoin.ToString()
        chkPassword.Checked = Input.Password
        chkAutoFocus.Checked = Input.AutoFocus

        ' A format that is not one of the listed keyboards leaves the combo empty.
        If cboFormat.Items.Contains(Input.Format) Then
            cboFormat.SelectedItem = Input.Format
        Else
            cboFormat.SelectedIndex = -1
        End If

        LoadActions()

        m_Initialized = True
    End Sub

    ''' <summary>
    ''' Fills the four action combos with "None", a separator and the project's commands (as
    ''' "System: Command", by system then command name) or macros (by name), and selects the
    ''' input's current ones.
    ''' </summary>
    Private Sub LoadActions()
        Dim proj As Project = CommonCode.currentProject
        Dim commandCombos() As ComboBox = {cboCommand, cboCommandChange}
        Dim macroCombos() As ComboBox = {cboMacro, cboMacroChange}

        For Each combo As ComboBox In New ComboBox() {cboCommand, cboCommandChange, cboMacro, cboMacroChange}
            combo.Items.Clear()
            combo.Items.Add("None")
            combo.Items.Add("----------------")
        Next

        ' GetRange copies the lists, so sorting here leaves the project's own order alone.
        m_Commands.Clear()
        Dim sortedSystems As List(Of QuameDex.JSONSystem) = proj.SystemList.GetRange(0, proj.SystemList.Count)
        sortedSystems.Sort()
        For Each sysItem As QuameDex.JSONSystem In sortedSystems
            Dim sortedCommands As List(Of QuameDex.SystemCommand) = sysItem.Commands.GetRange(0, sysItem.Commands.Count)
            sortedCommands.Sort()
            For Each cmd As QuameDex.SystemCommand In sortedCommands
                m_Commands.Add(cmd)
                For Each combo As ComboBox In commandCombos
                    combo.Items.Add(sysItem.Name & ": " & cmd.Name)
                Next
            Next
        Next

        m_Macros.Clear()
        Dim sortedMacros As List(Of QuameDex.SystemMacro) = proj.MacroList.GetRange(0, proj.MacroList.Count)
        sortedMacros.Sort()
        For Each macro As QuameDex.SystemMacro In sortedMacros
            m_Macros.Add(macro)
            For Each combo As ComboBox In macroCombos
                combo.Items.Add(macro.Name)
            Next
        Next

        ' Row 0 ("None") for no command or macro, or one the project no longer has.
        Dim row = Function(index As Integer) If(index < 0, 0, index + 2)
        cboCommand.SelectedIndex = row(m_Commands.IndexOf(Input.Command))
        cboCommandChange.SelectedIndex = row(m_Commands.IndexOf(Input.CommandChange))
        cboMacro.SelectedIndex = row(m_Macros.IndexOf(Input.Macro))
        cboMacroChange.SelectedIndex = row(m_Macros.IndexOf(Input.MacroChange))
    End Sub

    Private Sub Obj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtText.TextChanged, txtJoin.TextChanged, txtSerialJoin.TextChanged
        If m_Initialized = False Then Return
        Dim box As TextBox = CType(sender, TextBox)
        If box Is txtText Then
            Input.Text = txtText.Text
            Return
        End If

        ' An emptied join box becomes a selected "0", so the next digit typed replaces it. Setting
        ' Text re-raises this event, and that nested call stores the 0.
        If box.Text = "" Then
            box.Text = "0"
            box.SelectionStart = 0
            box.SelectionLength = 1
            Return
        End If
        ' Text that is not a whole number in Integer range, e.g. pasted letters, is not stored;
        ' the join keeps its last valid value.
        Dim join As Integer
        If Not Integer.TryParse(box.Text, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, join) Then Return
        If box Is txtJoin Then
            Input.Join = join
        Else
            Input.SerialJoin = join
        End If
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJoin.KeyPress, txtSerialJoin.KeyPress
        ' Only digits are typed in; control characters (backspace, Ctrl+C/V/X/A) are let through.
        If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub cboTheme_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTheme.SelectedIndexChanged
        If m_Initialized = False Then Return
        If cboTheme.SelectedIndex < 0 Then Return
        Input.Theme = CommonCode.currentProject.GetTheme(cboTheme.SelectedItem)
    End Sub

    Private Sub cboFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormat.SelectedIndexChanged
        If m_Initialized = False Then Return
        If cboFormat.SelectedIndex < 0 Then Return
        Input.Format = cboFormat.SelectedItem.ToString()
    End Sub

    Private Sub chkPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPassword.CheckedChanged
        If m_Initialized = False Then Return
        Input.Password = chkPassword.Checked
    End Sub

    Private Sub chkAutoFocus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoFocus.CheckedChanged
        If m_Initialized = False Then Return
        Input.AutoFocus = chkAutoFocus.Checked
    End Sub

    Private Sub cboCommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCommand.SelectedIndexChanged, cboCommandChange.SelectedIndexChanged
        If m_Initialized = False Then Return
        Dim combo As ComboBox = CType(sender, ComboBox)
        ' Index 1 is the separator row. Choosing it jumps back to "None", which raises this
        ' handler again and clears the command.
        If combo.SelectedIndex = 1 Then
            combo.SelectedIndex = 0
            Return
        End If
        Dim cmd As QuameDex.SystemCommand = Nothing
        If combo.SelectedIndex >= 2 Then cmd = m_Commands(combo.SelectedIndex - 2)
        If combo Is cboCommand Then
            Input.Command = cmd
        Else
            Input.CommandChange = cmd
        End If
    End Sub

    Private Sub cboMacro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMacro.SelectedIndexChanged, cboMacroChange.SelectedIndexChanged
        If m_Initialized = False Then Return
        Dim combo As ComboBox = CType(sender, ComboBox)
        If combo.SelectedIndex = 1 Then
            combo.SelectedIndex = 0
            Return
        End If
        Dim macro As QuameDex.SystemMacro = Nothing
        If combo.SelectedIndex >= 2 Then macro = m_Macros(combo.SelectedIndex - 2)
        If combo Is cboMacro Then
            Input.Macro = macro
        Else
            Input.MacroChange = macro
        End If
    End Sub
End Class
