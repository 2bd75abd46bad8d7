' A dialog for editing one GUISlider: its properties, the themes of the slider and its two
' indicator states, actions for press, drag and release, value units, and indicator images. The
' Slider setter keeps a clone, and every handler edits that clone. LoadTheme refills all controls
' from Slider and draws a centred copy of it into the shared CommonCode.PreviewWPF element. Each
' change handler returns at once while m_Initialized is False, otherwise it writes the edited
' value to Slider and then calls LoadTheme, so the form and preview are always rebuilt from
' Slider. m_SliderState, set from the selected tab, picks which indicator state the preview shows.
Option Explicit On

Partial Public Class SliderProperties
    Inherits System.Windows.Forms.Form

    Public Property Slider As GUISlider
        Get
            Return m_Slider
        End Get
        Set(ByVal value As GUISlider)
            ' Clone is called on value, so value must not be Nothing; the getter hands back this
            ' same working copy, which the caller reads after the dialog closes.
            m_Slider = DirectCast(value.Clone(), GUISlider)
        End Set
    End Property

    Private Sub SliderProperties_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Detaching the shared preview element lets another host take it later, because a WPF
        ' element can have only one parent at a time.
        PreviewHost.Child = Nothing
    End Sub
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Setting DialogResult before Close lets the caller of ShowDialog tell OK from Cancel
        ' before reading Slider.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub SliderProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The shared preview element is made transparent and attached to PreviewHost before
        ' LoadTheme draws into it.
        CommonCode.PreviewWPF.Background = System.Windows.Media.Brushes.Transparent
        PreviewHost.Child = CommonCode.PreviewWPF
        LoadTheme()

    End Sub
    Private Sub SliderProperties_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' LoadTheme reads Slider's members, so a resize before Slider is set does nothing;
        ' otherwise the preview's centre is recomputed from PreviewHost's current size.
        If Slider IsNot Nothing Then
            LoadTheme()
        End If
    End Sub

    ''' <summary>
    ''' Fills every control from Slider and rebuilds the preview from a copy of it.
    ''' </summary>
    Private Sub LoadTheme()
        ' Kept False while the controls are refilled, so the change handlers fired by these
        ' assignments don't write back into Slider or re-enter LoadTheme.
        m_Initialized = False

        ' Sliders take gauge themes; the indicators take text themes, or "None" for an image only.
        cboTheme.Items.Clear()
        cboIndicatorThemeOff.Items.Clear()
        cboIndicatorThemeOn.Items.Clear()
        cboIndicatorThemeOff.Items.Add("None")
        cboIndicatorThemeOn.Items.Add("None")
        ' Index 0 ("None") stays selected when an indicator has no theme or its theme is not among
        ' the project's text themes.
        cboIndicatorThemeOff.SelectedIndex = 0
        cboIndicatorThemeOn.SelectedIndex = 0
        For Each themeItem As Theme In CommonCode.currentProject.ThemeList
            If themeItem.Type = "gauge" Then
                cboTheme.Items.Add(themeItem.Name)
                ' Themes are matched by Name, so a slider theme missing from ThemeList leaves
                ' cboTheme with nothing selected.
                If Slider.Theme IsNot Nothing AndAlso themeItem.Name = Slider.Theme.Name Then cboTheme.SelectedItem = themeItem.Name
            ElseIf themeItem.Type = "text" Then
                cboIndicatorThemeOff.Items.Add(themeItem.Name)
                cboIndicatorThemeOn.Items.Add(themeItem.Name)
                If Slider.IndicatorTheme(False) IsNot Nothing AndAlso themeItem.Name = Slider.IndicatorTheme(False).Name Then cboIndicatorThemeOff.SelectedItem = themeItem.Name
                If Slider.IndicatorTheme(True) IsNot Nothing AndAlso themeItem.Name = Slider.IndicatorTheme(True).Name Then cboIndicatorThemeOn.SelectedItem = themeItem.Name
            End If
        Next

        txtJoin.Text = Slider.Join
        txtPressJoin.Text = Slider.PressJoin
        txtX.Text = Slider.X
        txtY.Text = Slider.Y
        txtW.Text = Slider.Width
        txtH.Text = Slider.Height
        txtMin.Text = Slider.Min
        txtMax.Text = Slider.Max
        txtDecimals.Text = Slider.Decimals
        valPreview.Value = Slider.Value
        chkInvert.Checked = Slider.Invert
        chkSim.Checked = Slider.Sim

        ' Inactive indicator (state False)
        chkHidden.Checked = Slider.Hide(False)
        txtIndicatorImageOff.Text = Slider.IndicatorImagePath(False)
        txtOffsetXOff.Text = Slider.OffsetX(False)
        txtOffsetYOff.Text = Slider.OffsetY(False)
        txtWOff.Text = Slider.IndicatorW(False)
        txtHOff.Text = Slider.IndicatorH(False)
        txtIndicatorXOff.Text = Slider.IndicatorTextObj(False).X
        txtIndicatorYOff.Text = Slider.IndicatorTextObj(False).Y
        txtIndicatorWOff.Text = Slider.IndicatorTextObj(False).Width
        txtIndicatorHOff.Text = Slider.IndicatorTextObj(False).Height
        ' A hidden state's image and text groups are disabled, so values that are not used cannot
        ' be edited.
        grpIndicatorOffImage.Enabled = Not Slider.Hide(False)
        grpIndicatorOffText.Enabled = Not Slider.Hide(False)

        ' Active indicator (state True). A zoomed slider shows the inactive indicator enlarged
        ' instead, so its own image and text are not used then.
        chkHideActive.Checked = Slider.Hide(True)
        chkZoom.Checked = Slider.Zoom
        txtZoom.Text = Slider.ZoomAmount
        txtZoomOffsetX.Text = Slider.ZoomOffsetX
        txtZoomOffsetY.Text = Slider.ZoomOffsetY
        txtZoom.Enabled = Slider.Zoom
        txtZoomOffsetX.Enabled = Slider.Zoom
        txtZoomOffsetY.Enabled = Slider.Zoom
        txtIndicatorImageOn.Text = Slider.IndicatorImagePath(True)
        txtOffsetXOn.Text = Slider.OffsetX(True)
        txtOffsetYOn.Text = Slider.OffsetY(True)
        txtWOn.Text = Slider.IndicatorW(True)
        txtHOn.Text = Slider.IndicatorH(True)
        txtIndicatorXOn.Text = Slider.IndicatorTextObj(True).X
        txtIndicatorYOn.Text = Slider.IndicatorTextObj(True).Y
        txtIndicatorWOn.Text = Slider.IndicatorTextObj(True).Width
        txtIndicatorHOn.Text = Slider.IndicatorTextObj(True).Height
        grpIndicatorOnImage.Enabled = Not Slider.Hide(True) AndAlso Not Slider.Zoom
        grpIndicatorOnText.Enabled = Not Slider.Hide(True) AndAlso Not Slider.Zoom

        ' Commands and macros share one list per action; index 0 is "None" and index 1 the
        ' separator, both meaning no action.
        Dim actionItems As New List(Of String)
        ' GetRange(0, Count) gives a shallow copy of the list, so sorting it leaves the project's
        ' own order unchanged.
        Dim sortedSystemList As List(Of QuameDex.JSONSystem) = CommonCode.currentProject.SystemList.GetRange(0, CommonCode.currentProject.SystemList.Count)
        sortedSystemList.Sort()
        For Each sysItem As QuameDex.JSONSystem In sortedSystemList
            Dim sysCommands As List(Of QuameDex.SystemCommand) = sysItem.Commands.GetRange(0, sysItem.Commands.Count)
            sysCommands.Sort()
            For Each sysCommand As QuameDex.SystemCommand In sysCommands
                ' Each entry reads "System: Command". FillActionList rebuilds this form from
                ' cmd.System, and cboAction_SelectedIndexChanged splits it after the first colon.
                actionItems.Add(sysItem.Name & ": " & sysCommand.Name)
            Next
        Next
        Dim sortedMacros As List(Of QuameDex.SystemMacro) = CommonCode.currentProject.MacroList.GetRange(0, CommonCode.currentProject.MacroList.Count)
        sortedMacros.Sort()
        For Each macro As QuameDex.SystemMacro In sortedMacros
            actionItems.Add("Macro: " & macro.Name)
        Next
        ' The same list fills all three boxes, and each box receives its own items through
        ' AddRange.
        FillActionList(cboOnPress, actionItems, Slider.CommandPress, Slider.MacroPress)
        FillActionList(cboOnDrag, actionItems, Slider.CommandDrag, Slider.MacroDrag)
        FillActionList(cboOnRelease, actionItems, Slider.CommandRelease, Slider.MacroRelease)

        ' Units other than "hex" and "hexs" count as decimal, the loader's default.
        Select Case Slider.Units
            Case "hex" : radHex.Checked = True
            Case "hexs" : radHexString.Checked = True
            Case Else : radDec.Checked = True
        End Select

        ' The preview is a centred copy without joins. Hiding the other state's indicator shows
        ' the state of the selected tab.
        m_PreviewSlider = DirectCast(Slider.Clone(), GUISlider)
        ' Example: a 400x300 PreviewHost and a 200x40 slider give X = 200 - 100 = 100 and Y = 150
        ' - 20 = 130.
        m_PreviewSlider.X = (PreviewHost.Width / 2) - (Slider.Width / 2)
        m_PreviewSlider.Y = (PreviewHost.Height / 2) - (Slider.Height / 2)
        m_PreviewSlider.Join = 0
        m_PreviewSlider.PressJoin = 0
        ' With m_SliderState True (the On tab), Hide(False) is set, so only the active indicator
        ' is drawn; only the copy changes, not Slider.
        m_PreviewSlider.Hide(Not m_SliderState) = True
        m_PreviewSlider.DrawJoins = False

        ' The list is cleared first so that each rebuild shows exactly one preview copy, without
        ' earlier copies piling up.
        CommonCode.PreviewWPF.GraphicsList.Clear()
        CommonCode.PreviewWPF.GraphicsList.Add(m_PreviewSlider)
        m_PreviewSlider.RedrawSlider()
        CommonCode.PreviewWPF.InvalidateArrange()
        ' Only the field is released here; GraphicsList still holds the drawn copy.
        m_PreviewSlider = Nothing
        ' Set only after every control is filled, so the handlers react to the user again and not
        ' to these refills.
        m_Initialized = True
    End Sub

    ''' <summary>
    ''' Lists the actions in one command/macro box and selects the slider's own. A macro wins over
    ''' a command, as in the project loader; one no longer in the project shows "None".
    ''' </summary>
    Private Sub FillActionList(cbo As ComboBox, actionItems As List(Of String), cmd As QuameDex.SystemCommand, mac As QuameDex.SystemMacro)
        ' Example: a slider whose MacroPress is named "Startup" selects "Macro: Startup", even if
        ' it also has a command.
        Dim selected As String = "None"
        If mac IsNot Nothing Then
            selected = "Macro: " & mac.Name
        ElseIf cmd IsNot Nothing Then
            selected = cmd.System & ": " & cmd.Name
        End If
        cbo.Items.Clear()
        cbo.Items.Add("None")
        ' The separator sits at index 1, and cboAction_SelectedIndexChanged treats any index up to
        ' 1 as no action.
        cbo.Items.Add("----------------")
        cbo.Items.AddRange(actionItems.ToArray())
        If cbo.Items.Contains(selected) Then cbo.SelectedItem = selected Else cbo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Every accepted edit is written to Slider, then LoadTheme rebuilds the form and preview.
    ''' </summary>
    Private Sub Obj_TextChanged(sender As System.Object, e As System.EventArgs) Handles _
        txtX.TextChanged, txtY.TextChanged, txtW.TextChanged, txtH.TextChanged, txtJoin.TextChanged, txtPressJoin.TextChanged,
        txtMin.TextChanged, txtMax.TextChanged, txtDecimals.TextChanged, txtZoom.TextChanged, txtZoomOffsetX.TextChanged, txtZoomOffsetY.TextChanged,
        txtOffsetXOff.TextChanged, txtOffsetYOff.TextChanged, txtWOff.TextChanged, txtHOff.TextChanged,
        txtOffsetXOn.TextChanged, txtOffsetYOn.TextChanged, txtWOn.TextChanged, txtHOn.TextChanged,
        txtIndicatorXOff.TextChanged, txtIndicatorYOff.TextChanged, txtIndicatorWOff.TextChanged, txtIndicatorHOff.TextChanged,
        txtIndicatorXOn.TextChanged, txtIndicatorYOn.TextChanged, txtIndicatorWOn.TextChanged, txtIndicatorHOn.TextChanged, valPreview.Scroll

        If Not m_Initialized Then Exit Sub
        If TypeOf sender Is TextBox Then
            ' An emptied box becomes "0" with the 0 selected, so the next digit typed replaces it.
            ' That assignment raises TextChanged again, which saves 0 before this call goes on.
            If sender.Text = "" Then
                sender.Text = "0"
                sender.SelectionStart = 0
                sender.SelectionLength = 1
            End If
            ' A lone "-" is a negative number still being typed, so nothing is saved until a digit
            ' follows it.
            If sender.Text = "-" Then Exit Sub
        End If

        ' The Off boxes edit the inactive indicator (False), the On boxes the active one (True).
        Dim state As Boolean = sender.Name.EndsWith("On")
        ' sender is a late-bound Object, so Name and Text are resolved at run time; each case must
        ' match a control's Name exactly.
        Select Case sender.Name
            Case "txtX" : Slider.X = sender.Text
            Case "txtY" : Slider.Y = sender.Text
            Case "txtW" : Slider.Width = sender.Text
            Case "txtH" : Slider.Height = sender.Text
            Case "txtJoin" : Slider.Join = sender.Text
            Case "txtPressJoin" : Slider.PressJoin = sender.Text
            Case "txtMin" : Slider.Min = sender.Text
            Case "txtMax" : Slider.Max = sender.Text
            Case "txtDecimals" : Slider.Decimals = sender.Text
            Case "txtZoom" : Slider.ZoomAmount = sender.Text
            Case "txtZoomOffsetX" : Slider.ZoomOffsetX = sender.Text
            Case "txtZoomOffsetY" : Slider.ZoomOffsetY = sender.Text
            Case "txtOffsetXOff", "txtOffsetXOn" : Slider.OffsetX(state) = sender.Text
            Case "txtOffsetYOff", "txtOffsetYOn" : Slider.OffsetY(state) = sender.Text
            Case "txtWOff", "txtWOn" : Slider.IndicatorW(state) = sender.Text
            Case "txtHOff", "txtHOn" : Slider.IndicatorH(state) = sender.Text
            Case "txtIndicatorXOff", "txtIndicatorXOn" : Slider.IndicatorTextObj(state).X = sender.Text
            Case "txtIndicatorYOff", "txtIndicatorYOn" : Slider.IndicatorTextObj(state).Y = sender.Text
            Case "txtIndicatorWOff", "txtIndicatorWOn" : Slider.IndicatorTextObj(state).Width = sender.Text
            Case "txtIndicatorHOff", "txtIndicatorHOn" : Slider.IndicatorTextObj(state).Height = sender.Text
            ' valPreview is not a TextBox, so its Value is read directly.
            Case "valPreview" : Slider.Value = valPreview.Value
        End Select
        LoadTheme()
    End Sub

    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtH.KeyPress, txtJoin.KeyPress, txtPressJoin.KeyPress,
        txtDecimals.KeyPress, txtZoom.KeyPress, txtWOff.KeyPress, txtHOff.KeyPress, txtWOn.KeyPress, txtHOn.KeyPress,
        txtIndicatorWOff.KeyPress, txtIndicatorHOff.KeyPress, txtIndicatorWOn.KeyPress, txtIndicatorHOn.KeyPress
        ' Only the digits 0 to 9 and Backspace get through; any other key is swallowed by setting
        ' Handled. These boxes therefore never receive a minus sign.
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "DEL" Then e.Handled = True
        End If
    End Sub

    Private Sub NegativeNumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtX.KeyPress, txtY.KeyPress,
        txtMin.KeyPress, txtMax.KeyPress, txtZoomOffsetX.KeyPress, txtZoomOffsetY.KeyPress,
        txtOffsetXOff.KeyPress, txtOffsetYOff.KeyPress, txtOffsetXOn.KeyPress, txtOffsetYOn.KeyPress,
        txtIndicatorXOff.KeyPress, txtIndicatorYOff.KeyPress, txtIndicatorXOn.KeyPress, txtIndicatorYOn.KeyPress
        ' This uses the same digit filter, but also admits a minus sign, under the position rules
        ' that follow.
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "-" AndAlso e.KeyChar <> "DEL" Then e.Handled = True
            ' A minus anywhere other than position 0 is blocked, for example after typing "12".
            If e.KeyChar = "-" And sender.SelectionStart <> 0 Then e.Handled = True
            ' A second leading minus is blocked unless a selection is being replaced, so "--5"
            ' cannot be typed; typing "-" over the selected text still works.
            If e.KeyChar = "-" AndAlso sender.SelectionLength = 0 AndAlso sender.Text.StartsWith("-") Then e.Handled = True
        End If
    End Sub

    Private Sub cboTheme_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTheme.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        Slider.Theme = CommonCode.currentProject.GetTheme(cboTheme.SelectedItem)
        LoadTheme()
    End Sub

    Private Sub cboIndicatorTheme_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboIndicatorThemeOff.SelectedIndexChanged, cboIndicatorThemeOn.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        ' state is True only for the On box, matching the convention used throughout: Off is False
        ' and On is True.
        Dim state As Boolean = sender Is cboIndicatorThemeOn
        ' Index 0 is the "None" entry added in LoadTheme, so choosing it clears the theme instead
        ' of looking one up.
        If sender.SelectedIndex = 0 Then
            Slider.IndicatorTheme(state) = Nothing
        Else
            Slider.IndicatorTheme(state) = CommonCode.currentProject.GetTheme(sender.SelectedItem)
        End If
        LoadTheme()
    End Sub

    Private Sub cboAction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboOnPress.SelectedIndexChanged, cboOnDrag.SelectedIndexChanged, cboOnRelease.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        ' An action holds either a command or a macro, so choosing one clears the other.
        Dim cmd As QuameDex.SystemCommand = Nothing
        Dim mac As QuameDex.SystemMacro = Nothing
        ' Indexes 0 ("None") and 1 (the separator) leave both cmd and mac as Nothing, which clears
        ' the action.
        If sender.SelectedIndex > 1 Then
            Dim item As String = sender.SelectedItem.ToString()
            ' Example: for "Lights: Power On", IndexOf(":") is 6 and Substring(8) gives "Power
            ' On"; for "Macro: Startup", Substring(7) gives "Startup".
            If item.StartsWith("Macro: ") Then
                ' Substring(7) drops the "Macro: " prefix.
                mac = CommonCode.currentProject.GetMacro(item.Substring(7))
            Else
                ' The command is looked up by the text after "System: ".
                cmd = CommonCode.currentProject.GetCommand(item.Substring(item.IndexOf(":") + 2))
            End If
        End If
        ' Both fields of the chosen event are written together, so the kind that was not chosen is
        ' set to Nothing.
        Select Case sender.Name
            Case "cboOnPress"
                Slider.CommandPress = cmd
                Slider.MacroPress = mac
            Case "cboOnDrag"
                Slider.CommandDrag = cmd
                Slider.MacroDrag = mac
            Case "cboOnRelease"
                Slider.CommandRelease = cmd
                Slider.MacroRelease = mac
        End Select
        LoadTheme()
    End Sub

    Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) Handles chkHidden.CheckedChanged, chkHideActive.CheckedChanged, chkZoom.CheckedChanged, chkInvert.CheckedChanged, chkSim.CheckedChanged
        If Not m_Initialized Then Exit Sub
        Select Case sender.Name
            ' Hide and Zoom also change which groups LoadTheme enables when it runs next.
            Case "chkHidden" : Slider.Hide(False) = chkHidden.Checked
            Case "chkHideActive" : Slider.Hide(True) = chkHideActive.Checked
            Case "chkZoom" : Slider.Zoom = chkZoom.Checked
            Case "chkInvert" : Slider.Invert = chkInvert.Checked
            Case "chkSim" : Slider.Sim = chkSim.Checked
        End Select
        LoadTheme()
    End Sub

    ''' <summary>
    ''' Each radio change fires for both the unchecked and the checked button, so only the newly
    ''' checked one writes Units.
    ''' </summary>
    Private Sub radUnits_CheckedChanged(sender As Object, e As EventArgs) Handles radDec.CheckedChanged, radHex.CheckedChanged, radHexString.CheckedChanged
        If Not m_Initialized OrElse Not sender.Checked Then Exit Sub
        ' No LoadTheme follows here, so a change of units does not rebuild the form or the
        ' preview.
        Select Case sender.Name
            Case "radDec" : Slider.Units = "decimal"
            Case "radHex" : Slider.Units = "hex"
            Case "radHexString" : Slider.Units = "hexs"
        End Select
    End Sub

    Private Sub tabSlider_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabSlider.SelectedIndexChanged
        ' Switching tabs only changes which state the preview shows; Slider itself is not changed.
        m_SliderState = tabSlider.SelectedTab Is tabSliderOn
        ' Before the first LoadTheme, m_Initialized is False, so only the state is stored, and
        ' that first rebuild uses it.
        If m_Initialized Then LoadTheme()
    End Sub

    ''' <summary>
    ''' Sets the indicator image of the Off (False) or On (True) state. A file outside the project's
    ''' image folder is copied in first; its size becomes the indicator size.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowseOff.Click, btnBrowseOn.Click
        Dim state As Boolean = sender Is btnBrowseOn
        dlgFile.InitialDirectory = CommonCode.currentProject.ImagePath.FullName
        If dlgFile.ShowDialog() = DialogResult.OK Then
            ' imagePath is relative to the project's image folder, as the join with
            ' ImagePath.FullName below shows.
            Dim imagePath As String = CommonCode.MakePathLocal(dlgFile.FileName)
            ' Nothing when the user declined to overwrite a file of the same name.
            If imagePath Is Nothing Then Exit Sub
            Slider.IndicatorImagePath(state) = imagePath
            ' Using disposes the image so the file is not left open. Example: a 64x32 file sets
            ' IndicatorW to 64 and IndicatorH to 32.
            Using img As Image = Image.FromFile(CommonCode.currentProject.ImagePath.FullName & "\" & imagePath)
                Slider.IndicatorW(state) = img.Width
                Slider.IndicatorH(state) = img.Height
            End Using
            ' The rebuild shows the new path and size in the boxes and in the preview.
            LoadTheme()
        End If
    End Sub
End Class
