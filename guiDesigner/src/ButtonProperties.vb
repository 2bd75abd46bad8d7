' Dialog that edits one GUI button on a page and shows a live preview of it. Setting Button stores
' a clone, so every change lands on that copy, and the caller reads Button back once the dialog
' returns OK. Button and Page must both be assigned before the form loads, because Load and
' LoadTheme read them at once. LoadTheme is the single refresh path: it rebuilds every control and
' the preview from the button, and nearly every handler changes the button and then calls it.
' While LoadTheme runs, m_Initialized is False, so change events raised by its own control updates
' are ignored.
Imports QuameDex
Imports System.IO
Imports System.Xml

Public Class ButtonProperties
    ''' <summary>
    ''' The working copy being edited, which is a clone of what the caller assigned; it is read back
    ''' through the Button property.
    ''' </summary>
    Private m_Button As GUIButton
    ''' <summary>
    ''' A second clone drawn only in the preview; it is rebuilt on every LoadTheme, so its position
    ''' and join edits never reach m_Button.
    ''' </summary>
    Private m_PreviewButton As GUIButton
    ''' <summary>
    ''' Selects which of the button's two per-state values the editors show and write: False is the
    ''' inactive state and True is the active state.
    ''' </summary>
    Private m_ButtonState As Boolean

    ''' <summary>
    ''' Stays False while LoadTheme fills the controls, so handlers that check it skip programmatic
    ''' changes and do not recurse back into LoadTheme.
    ''' </summary>
    Private m_Initialized As Boolean = False
    ''' <summary>
    ''' The page that owns the button; LoadTheme uses its name to keep this page out of the
    ''' page-flip list.
    ''' </summary>
    Private m_Page As Page

    Property Button As GUIButton
        Get
            Return (m_Button)
        End Get
        Set(value As GUIButton)
            ' Cloning means Cancel needs no undo: the caller's original button is never touched.
            m_Button = value.Clone()
        End Set
    End Property

    Property Page As Page
        Get
            Return (m_Page)
        End Get
        Set(value As Page)
            m_Page = value
        End Set
    End Property

    ''' <summary>
    ''' PreviewWPF is a shared WPF element, and a WPF element can have only one parent, so it is
    ''' detached from this Viewbox to let the next dialog reuse it.
    ''' </summary>
    Private Sub ButtonProperties_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clear Preview
        CType(PreviewHost.Child, System.Windows.Controls.Viewbox).Child = Nothing

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ButtonProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CommonCode.PreviewWPF.Background = System.Windows.Media.Brushes.Transparent
        ' Sizes the shared canvas to the host so the Viewbox stretch maps it 1:1 and the centering
        ' in LoadTheme matches what is shown.
        CommonCode.PreviewWPF.Width = PreviewHost.Width
        CommonCode.PreviewWPF.Height = PreviewHost.Height
        Dim previewBox As New System.Windows.Controls.Viewbox()
        previewBox.Stretch = System.Windows.Media.Stretch.Fill
        previewBox.SnapsToDevicePixels = True
        previewBox.Child = CommonCode.PreviewWPF

        PreviewHost.Child = previewBox

        ' The dialog always opens on the inactive state.
        m_ButtonState = False

        ' Reopens on the tab the user last chose, which tabMain_SelectedIndexChanged saves.
        If My.Settings.ButtonPropsTab = "Actions" Then
            tabMain.SelectedTab = tabActions
        End If

        LoadTheme()
    End Sub

    Private Sub LoadTheme()
        m_Initialized = False

        ' Load Theme List
        cboTheme.Items.Clear()
        cboTheme.Sorted = True
        ' Only themes whose type is "button" are listed, and the button's current theme is
        ' preselected by name.
        For Each themeItem As Theme In CommonCode.currentProject.ThemeList
            If themeItem.Type = "button" Then
                cboTheme.Items.Add(themeItem.Name)
                ' Must select item from list before event handlers are set or it will fire off
                '   code that should only occur when the user changes selection, after all
                '   controls have been properly set for the selected element (this code can always
                '   be called in-code by calling LoadTheme directly if needed)
                If Not Button.Theme Is Nothing AndAlso themeItem.Name = Button.Theme.Name Then
                    cboTheme.SelectedItem = themeItem.Name
                End If
            End If
        Next

        ' Load list in combo box
        cboPageFlip.Items.Clear()
        ' Order matters here: index 0 is None, 1 is Return and 2 is a separator, and
        ' cboPageFlip_SelectedIndexChanged depends on these positions.
        cboPageFlip.Sorted = False
        cboPageFlip.Items.Insert(0, "None")
        cboPageFlip.SelectedIndex = 0

        cboPageFlip.Items.Insert(1, "Return")
        cboPageFlip.Items.Insert(2, "----------------")

        ' Sort pages (copy to a new list and sort)
        Dim sortedPages As List(Of Page) = CommonCode.currentProject.PageList.GetRange(0, CommonCode.currentProject.PageList.Count)
        sortedPages.Sort()

        For Each pageitem As Page In sortedPages
            ' Skips the current page and any name that is already listed, so a page cannot flip to
            ' itself and duplicate names show once.
            If pageitem.Name <> Page.Name And Not cboPageFlip.Items.Contains(pageitem.Name) Then
                cboPageFlip.Items.Add(pageitem.Name)
                If pageitem.Name = Button.Flip Then
                    cboPageFlip.SelectedItem = pageitem.Name
                End If
            End If
        Next
        ' Return is not a page name, so it is selected by its fixed position.
        If Button.Flip = "Return" Then
            cboPageFlip.SelectedIndex = 1
        End If

        ' Load Basic Actions 
        ' must query am AFTER selecting an item in list
        '    or it will wipe out the selected action!
        cboCmdPress.Items.Clear()
        ' Index 0 None and index 1 separator both mean no command in
        ' cboCmdPress_SelectedIndexChanged; cboMacroPress uses the same layout.
        cboCmdPress.Items.Insert(0, "None")
        cboCmdPress.Items.Insert(1, "----------------")
        cboCmdPress.SelectedIndex = 0
        cboCmdPress.Sorted = False

        cboMacroPress.Items.Clear()
        cboMacroPress.Items.Insert(0, "None")
        cboMacroPress.Items.Insert(1, "----------------")
        cboMacroPress.SelectedIndex = 0
        cboMacroPress.Sorted = False

        ' Load combo with systems, processors and commands
        Dim sortedSystemList As List(Of JSONSystem) = CommonCode.currentProject.SystemList.GetRange(0, CommonCode.currentProject.SystemList.Count)
        sortedSystemList.Sort()
        For Each sysItem As JSONSystem In sortedSystemList
            ' Each item reads "System: Command". Matching below compares only the command name, so
            ' if two systems share a command name, the one later in sorted order ends up selected.
            Dim syscommands As List(Of QuameDex.SystemCommand) = sysItem.Commands.GetRange(0, sysItem.Commands.Count)
            syscommands.Sort()

            For Each syscommand As QuameDex.SystemCommand In syscommands
                cboCmdPress.Items.Add(sysItem.Name & ": " & syscommand.Name)
                If Not Button.CommandPress Is Nothing AndAlso syscommand.Name = Button.CommandPress.Name Then
                    cboCmdPress.SelectedItem = sysItem.Name & ": " & syscommand.Name
                End If
            Next
        Next


        ' If item was deleted . . .
        If cboCmdPress.SelectedIndex = 0 Then
            ' If the saved command is no longer in any system, nothing was selected and the list
            ' still shows None, so the stale reference is dropped.
            Button.CommandPress = Nothing
        End If

        ' Load combo with macros
        Dim sortedMacros As List(Of QuameDex.SystemMacro) = CommonCode.currentProject.MacroList.GetRange(0, CommonCode.currentProject.MacroList.Count)
        sortedMacros.Sort()
        For Each macro As QuameDex.SystemMacro In sortedMacros
            cboMacroPress.Items.Add(macro.Name)
            If Not Button.MacroPress Is Nothing AndAlso macro.Name = Button.MacroPress.Name Then
                cboMacroPress.SelectedItem = macro.Name
            End If
        Next

        ' Same rule for macros: a macro that no longer exists in the project is cleared.
        If cboMacroPress.SelectedIndex = 0 Then
            Button.MacroPress = Nothing
        End If

        ' Load textbox options
        txtScript.Text = Button.Script
        txtRepeatDelay.Text = Button.RepeatDelay
        ' A repeat delay only matters when the press does something. Because VB compares a Nothing
        ' string as equal to "", an empty script also counts as having no action here.
        If Button.CommandPress Is Nothing And Button.MacroPress Is Nothing And Button.Script = Nothing Then
            txtRepeatDelay.Enabled = False
        Else
            txtRepeatDelay.Enabled = True
        End If

        ' Select proper view
        If Button.Actions.Count > 0 Then
            ' Show advanced actions
            radBasic.Checked = False
            radAdvanced.Checked = True
        Else
            radBasic.Checked = True
            radAdvanced.Checked = False
        End If

        ' Load Simple options
        txtJoin.Text = Button.Join
        ' Per-state fields read the value for m_ButtonState, so switching radActive reloads these
        ' boxes with the other state's values.
        txtText.Text = Button.Text(m_ButtonState)
        txtX.Text = Button.X
        txtY.Text = Button.Y
        txtW.Text = Button.Width
        txtH.Text = Button.Height
        txtSerialJoin.Text = Button.SerialJoin(m_ButtonState)
        txtImage.Text = Button.OverlayImagePath(m_ButtonState)
        txtImgX.Text = Button.OverlayImageX(m_ButtonState)
        txtImgY.Text = Button.OverlayImageY(m_ButtonState)
        txtImgW.Text = Button.OverlayImageWidth(m_ButtonState)
        txtImgH.Text = Button.OverlayImageHeight(m_ButtonState)

        ' Load URL options
        txtURL.Text = Button.URL
        chkSyncStates.Checked = Button.SyncStates

        ' Load State details
        If m_ButtonState Then
            radActive.Checked = True
            radInactive.Checked = False
        Else
            radActive.Checked = False
            radInactive.Checked = True
        End If

        'Simulate
        If Button.Sim = 0 Then
            chkSim.Checked = False
            radSimMomentary.Enabled = False
            radSimToggle.Enabled = False
        ElseIf Button.Sim = 1 Then
            chkSim.Checked = True
            radSimMomentary.Checked = True
            radSimToggle.Checked = False
            radSimMomentary.Enabled = True
            radSimToggle.Enabled = True
        ElseIf Button.Sim = 2 Then
            chkSim.Checked = True
            radSimMomentary.Checked = False
            radSimToggle.Checked = True
            radSimMomentary.Enabled = True
            radSimToggle.Enabled = True
        End If

        ' Toggle simulation needs a join, so it is disabled whenever the join is 0, even if Sim is
        ' already 2.
        If Button.Join = 0 Then
            radSimToggle.Enabled = False
            radSimToggle.Text = "Toggle (join > 0)"
        Else
            radSimToggle.Text = "Toggle"
        End If

        ' Cache configured theme in XML
        Dim doc As New XmlDocument
        Dim eleResultImgHover As XmlElement, eleResultImg As XmlElement

        eleResultImg = doc.CreateElement("img")
        eleResultImg.SetAttribute("x", Button.OverlayImageX(False))
        eleResultImg.SetAttribute("y", Button.OverlayImageY(False))
        eleResultImg.SetAttribute("w", Button.OverlayImageWidth(False))
        eleResultImg.SetAttribute("h", Button.OverlayImageHeight(False))
        eleResultImg.InnerText = Button.OverlayImagePath(False)
        eleResultImgHover = doc.CreateElement("img")
        eleResultImgHover.SetAttribute("x", Button.OverlayImageX(True))
        eleResultImgHover.SetAttribute("y", Button.OverlayImageY(True))
        eleResultImgHover.SetAttribute("w", Button.OverlayImageWidth(True))
        eleResultImgHover.SetAttribute("h", Button.OverlayImageHeight(True))
        eleResultImgHover.InnerText = Button.OverlayImagePath(True)


        ' Centers the preview copy in the host. For example, a 300-wide host and a 100-wide button
        ' give X = 150 - 50 = 100. Join is zeroed on this copy only.
        m_PreviewButton = Button.Clone()
        m_PreviewButton.X = (PreviewHost.Width / 2) - (Button.Width / 2)
        m_PreviewButton.Y = (PreviewHost.Height / 2) - (Button.Height / 2)
        m_PreviewButton.Join = 0

        ' When there is no override, the inactive state's theme values are shown as the default;
        ' a button with no theme shows the black, centred text it is drawn with.
        picTextColor.BackColor = If(Button.OverrideFontColor, If(Button.Theme?.ButtonInactive.FontColor, Color.Black))
        txtOverrideFontSize.Text = Button.OverrideFontSize

        ' Alignment uses the same fallback chain as the color, ending at centered when there is no
        ' override and no theme.
        alignTool.SelectedAlignmentH = If(Button.OverrideFontAlignmentH, If(Button.Theme?.ButtonInactive.TextAlignH, System.Windows.HorizontalAlignment.Center))
        alignTool.SelectedAlignmentV = If(Button.OverrideFontAlignmentV, If(Button.Theme?.ButtonInactive.TextAlignV, System.Windows.VerticalAlignment.Center))

        If m_ButtonState = False Then
            m_PreviewButton.State = False
        Else
            m_PreviewButton.State = True
        End If

        m_PreviewButton.DrawJoins = False

        ' The shared canvas holds only this preview button; the list is cleared so that buttons
        ' left from an earlier dialog or refresh are not drawn.
        CommonCode.PreviewWPF.GraphicsList.Clear()
        CommonCode.PreviewWPF.GraphicsList.Add(m_PreviewButton)
        m_PreviewButton.RedrawButton()
        CommonCode.PreviewWPF.InvalidateArrange()

        ' Handlers respond to user changes only from this point on.
        m_Initialized = True
    End Sub

    ''' <summary>
    ''' Both branches reload, because every per-state text box and the preview must switch to the
    ''' newly chosen state.
    ''' </summary>
    Private Sub radActive_CheckedChanged(sender As Object, e As EventArgs) Handles radActive.CheckedChanged
        If Not m_Initialized Then Exit Sub
        If radActive.Checked Then
            m_ButtonState = True
            LoadTheme()
        Else
            m_ButtonState = False
            LoadTheme()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all text boxes. It dispatches on the sender's control name through late
    ''' binding, so renaming a control silently drops it from the Select Case below.
    ''' </summary>
    Private Sub Obj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtText.TextChanged, txtX.TextChanged, txtY.TextChanged, txtW.TextChanged, txtH.TextChanged, txtImgX.TextChanged, _
        txtImgY.TextChanged, txtImgW.TextChanged, txtImgH.TextChanged, txtJoin.TextChanged, _
        txtSerialJoin.TextChanged, txtURL.TextChanged, txtScript.TextChanged, txtRepeatDelay.TextChanged, txtOverrideFontSize.TextChanged

        If Not m_Initialized Then Exit Sub

        If sender.name = "txtImgX" OrElse sender.name = "txtImgY" OrElse sender.name = "txtImgW" OrElse sender.name = "txtImgH" OrElse sender.name = "txtX" OrElse
            sender.name = "txtY" OrElse sender.name = "txtW" OrElse sender.name = "txtH" OrElse sender.name = "txtJoin" OrElse sender.name = "txtSerialJoin" OrElse
            sender.name = "txtRepeatDelay" OrElse sender.name = "txtOverrideFontSize" Then
            ' An emptied numeric box is refilled with "0", and that 0 is selected so the next
            ' digit typed replaces it instead of being appended.
            If sender.Text = "" Then
                sender.Text = "0"
                sender.SelectionStart = 0
                sender.SelectionLength = 1
            End If
            ' A lone "-" is the start of a negative number and cannot convert, so the button is
            ' left unchanged until a digit follows.
            If sender.Text = "-" Then Exit Sub
        End If

        Select Case sender.name
            Case "txtText"
                ' Text, overlay image values and serial join are per state; with chkSyncStates
                ' checked, each edit is written to both states.
                Button.Text(m_ButtonState) = sender.Text
                If chkSyncStates.Checked Then
                    Button.Text(Not m_ButtonState) = sender.Text
                End If

            Case "txtImgX"
                Button.OverlayImageX(m_ButtonState) = sender.Text
                If chkSyncStates.Checked Then
                    Button.OverlayImageX(Not m_ButtonState) = sender.Text
                End If


            Case "txtImgY"
                Button.OverlayImageY(m_ButtonState) = sender.Text
                If chkSyncStates.Checked Then
                    Button.OverlayImageY(Not m_ButtonState) = sender.Text
                End If

            Case "txtImgW"
                Button.OverlayImageWidth(m_ButtonState) = sender.Text
                If chkSyncStates.Checked Then
                    Button.OverlayImageWidth(Not m_ButtonState) = sender.Text
                End If

            Case "txtImgH"
                Button.OverlayImageHeight(m_ButtonState) = sender.Text
                If chkSyncStates.Checked Then
                    Button.OverlayImageHeight(Not m_ButtonState) = sender.Text
                End If

            Case "txtURL"
                Button.URL = sender.Text

            Case "txtScript"
                Button.Script = sender.Text
            Case "txtOverrideFontSize"
                Button.OverrideFontSize = sender.Text

            Case "txtX"
                ' Position, size, join, URL, script, font size and repeat delay have one value
                ' shared by both states. The text converts implicitly to each property's type.
                Button.X = sender.Text
            Case "txtY"
                Button.Y = sender.Text
            Case "txtW"
                Button.Width = sender.Text
            Case "txtH"
                Button.Height = sender.Text

            Case "txtJoin"
                Button.Join = sender.Text
            Case "txtSerialJoin"
                Button.SerialJoin(m_ButtonState) = sender.Text
                If chkSyncStates.Checked Then
                    Button.SerialJoin(Not m_ButtonState) = sender.Text
                End If

            Case "txtRepeatDelay"
                Button.RepeatDelay = sender.Text

        End Select

        ' The reload refreshes the preview; it does not loop because m_Initialized is False while
        ' it runs.
        LoadTheme()
    End Sub

    Private Sub btnImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImage.Click
        ' The file dialog starts in the project's image folder, where SetOverlayImage can use
        ' files as they are without copying.
        dlgFile.InitialDirectory = CommonCode.currentProject.ImagePath.FullName
        If (dlgFile.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            SetOverlayImage(dlgFile.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Makes sure the image sits inside the project's image folder, stores its path relative to
    ''' that folder for the current state, and sets the overlay size to the image's pixel size.
    ''' Overwrite lets a file of the same name already in the folder be used instead of aborting.
    ''' </summary>
    Private Sub SetOverlayImage(filename As String, Optional Overwrite As Boolean = False)
        Dim reldir As String
        Dim fi As New FileInfo(filename)

        Dim img As Image

        If CommonCode.IsInFolder(fi.DirectoryName, CommonCode.currentProject.ImagePath.FullName) = False Then
            ' If image is not in project path, copy file and refresh fileinfo object
            If Not Directory.Exists(CommonCode.currentProject.ImagePath.FullName) Then Directory.CreateDirectory(CommonCode.currentProject.ImagePath.FullName)

            ' A file outside the project is copied in under its own name. fi is then pointed at
            ' the copy so the relative path below is worked out from the project folder.
            If Not File.Exists(CommonCode.currentProject.ImagePath.FullName & "\" & fi.Name) Then
                File.Copy(fi.FullName, CommonCode.currentProject.ImagePath.FullName & "\" & fi.Name, False)
                fi = New FileInfo(CommonCode.currentProject.ImagePath.FullName & "\" & fi.Name)
            Else
                ' On a name clash without Overwrite, the user is told and nothing on the button
                ' changes. With Overwrite, the existing project file is used and the source is not
                ' copied.
                If Overwrite = False Then
                    MsgBox("A file named '" & fi.Name & "' already exists in the current project's asset folder.")
                    Exit Sub
                Else
                    ' Just refresh file object to get updated size and date
                    fi = New FileInfo(CommonCode.currentProject.ImagePath.FullName & "\" & fi.Name)
                End If
            End If

            ' Look for retina image and copy it to the asset folder too
            Dim strRetinaFile As String = Path.GetDirectoryName(filename) + Path.DirectorySeparatorChar + Path.GetFileNameWithoutExtension(filename) + "@2x" + Path.GetExtension(filename)
            Dim strNewRetinaFileLocation As String = CommonCode.currentProject.ImagePath.FullName + Path.DirectorySeparatorChar + Path.GetFileNameWithoutExtension(fi.Name) + "@2x" + Path.GetExtension(fi.Name)
            If Not File.Exists(strNewRetinaFileLocation) And File.Exists(strRetinaFile) Then
                File.Copy(strRetinaFile, strNewRetinaFileLocation, False)
            End If

        End If

        ' If image is already in project path, set item in project to relative path
        reldir = fi.DirectoryName.Remove(0, CommonCode.currentProject.ImagePath.FullName.Length)

        If reldir = "" Then
            Button.OverlayImagePath(m_ButtonState) = fi.Name
        Else
            reldir = reldir.Substring(1)
            Button.OverlayImagePath(m_ButtonState) = reldir & "\" & fi.Name
        End If

        ' Calculate overlay image rect from image
        img = Image.FromFile(CommonCode.currentProject.ImagePath.FullName & "\" & Button.OverlayImagePath(m_ButtonState))
        Button.OverlayImageWidth(m_ButtonState) = img.Width
        Button.OverlayImageHeight(m_ButtonState) = img.Height

        If chkSyncStates.Checked Then
            Button.OverlayImagePath(Not m_ButtonState) = Button.OverlayImagePath(m_ButtonState)
            Button.OverlayImageWidth(Not m_ButtonState) = img.Width
            Button.OverlayImageHeight(Not m_ButtonState) = img.Height
        End If
        img.Dispose()

        LoadTheme()
    End Sub

    Private Sub cboTheme_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTheme.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        ' The chosen name is resolved to the project's theme object, and the reload then redraws
        ' the preview with it.
        Button.Theme = CommonCode.currentProject.GetTheme(cboTheme.SelectedItem)
        LoadTheme()
    End Sub

    Private Sub cboPageFlip_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPageFlip.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        ' Index 2 is the separator, so choosing it snaps back to None and leaves Button.Flip
        ' unchanged.
        If cboPageFlip.SelectedIndex <> 2 Then
            Button.Flip = cboPageFlip.SelectedItem
        Else
            cboPageFlip.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Non-negative fields accept only digits and backspace. Any other key is marked handled so it
    ''' never reaches the box.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtJoin.KeyPress, txtW.KeyPress, txtH.KeyPress, txtImgW.KeyPress, txtImgH.KeyPress, txtSerialJoin.KeyPress, txtRepeatDelay.KeyPress
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "DEL" Then
                ' Add additional characters supported by this control here
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Signed fields also accept a minus sign, but only at the caret start, and not a second one
    ''' unless a selection would replace the existing sign.
    ''' </summary>
    Private Sub NegativeNumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtX.KeyPress, txtY.KeyPress, txtImgX.KeyPress, txtImgY.KeyPress, txtOverrideFontSize.KeyPress
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "-" AndAlso e.KeyChar <> "DEL" Then
                ' Add additional characters supported by this control here
                e.Handled = True
            End If
            If e.KeyChar = "-" And sender.SelectionStart <> 0 Then
                e.Handled = True
            End If
            If e.KeyChar = "-" AndAlso sender.SelectionLength = 0 AndAlso sender.Text.StartsWith("-") Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Turning sync on copies the current state's per-state values onto the other state so both
    ''' start out equal. Turning it off only clears the flag.
    ''' </summary>
    Private Sub chkSyncStates_CheckedChanged(sender As Object, e As EventArgs) Handles chkSyncStates.CheckedChanged
        If chkSyncStates.Checked Then
            Button.Text(Not m_ButtonState) = Button.Text(m_ButtonState)
            Button.SerialJoin(Not m_ButtonState) = Button.SerialJoin(m_ButtonState)
            Button.OverlayImagePath(Not m_ButtonState) = Button.OverlayImagePath(m_ButtonState)
            Button.OverlayImageX(Not m_ButtonState) = Button.OverlayImageX(m_ButtonState)
            Button.OverlayImageY(Not m_ButtonState) = Button.OverlayImageY(m_ButtonState)
            Button.OverlayImageHeight(Not m_ButtonState) = Button.OverlayImageHeight(m_ButtonState)
            Button.OverlayImageWidth(Not m_ButtonState) = Button.OverlayImageWidth(m_ButtonState)
        End If
        Button.SyncStates = chkSyncStates.Checked
        LoadTheme()
    End Sub

    Private Sub btnOverlay_Click(sender As Object, e As EventArgs) Handles btnOverlay.Click
        Dim frm As New OverlayBrowser

        ' Restores the overlay browser's last size and position, and saves them again after it
        ' closes whatever the result.
        If My.Settings.OverlayBrowser <> Nothing Then frm.Size = My.Settings.OverlayBrowser
        If My.Settings.OverlayPos <> Nothing Then frm.Location = My.Settings.OverlayPos

        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Save new image
            If frm.SelectedImage <> "" Then SetOverlayImage(frm.SelectedImage, True)
        End If

        My.Settings.OverlayPos = frm.Location
        My.Settings.OverlayBrowser = frm.Size
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Clearing follows the same sync rule as the other per-state fields.
        Button.OverlayImagePath(m_ButtonState) = ""
        If chkSyncStates.Checked Then
            Button.OverlayImagePath(Not m_ButtonState) = ""
        End If
        LoadTheme()
    End Sub

    ''' <summary>
    ''' The Sim code is derived from the checkbox plus whichever radio is checked, and the reload
    ''' then enables or disables the radios to match.
    ''' </summary>
    Private Sub chkSim_CheckedChanged(sender As Object, e As EventArgs) Handles chkSim.CheckedChanged
        If m_Initialized Then
            If chkSim.Checked = False Then
                Button.Sim = 0 ' Simulate Disabled
            Else
                If radSimToggle.Checked = True Then
                    Button.Sim = 2 ' Simulate Toggle
                Else
                    Button.Sim = 1  ' Simulate Momentary
                End If
            End If
            LoadTheme()
        End If
    End Sub

    ''' <summary>
    ''' The mode radios only change Sim while they are enabled. With chkSim unchecked they are
    ''' disabled and Sim stays 0.
    ''' </summary>
    Private Sub radSimToggle_CheckedChanged(sender As Object, e As EventArgs) Handles radSimToggle.CheckedChanged
        If m_Initialized AndAlso radSimToggle.Checked = True Then
            Button.Sim = 2
        End If
    End Sub

    Private Sub radSimMomentary_CheckedChanged(sender As Object, e As EventArgs) Handles radSimMomentary.CheckedChanged
        If m_Initialized AndAlso radSimMomentary.Checked = True Then
            Button.Sim = 1
        End If
    End Sub

    Private Sub cboCmdPress_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCmdPress.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        If cboCmdPress.SelectedIndex = 0 Or cboCmdPress.SelectedIndex = 1 Then
            Button.CommandPress = Nothing
        Else
            ' Takes the command name after the last ": ". For example, "Projector: Power On" has
            ' its last colon at index 9, so the substring starts at 11 and gives "Power On".
            Button.CommandPress = CommonCode.currentProject.GetCommand(cboCmdPress.SelectedItem.ToString().Substring(cboCmdPress.SelectedItem.ToString().LastIndexOf(":") + 2))
        End If
        LoadTheme()
    End Sub

    Private Sub cboMacroPress_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMacroPress.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        If cboMacroPress.SelectedIndex = 0 Or cboMacroPress.SelectedIndex = 1 Then
            Button.MacroPress = Nothing
        Else
            Button.MacroPress = CommonCode.currentProject.GetMacro(cboMacroPress.SelectedItem.ToString())
        End If
        LoadTheme()
    End Sub

    ''' <summary>
    ''' Keeps the shared canvas sized to the host. The reload re-centers the preview button, and it
    ''' is skipped while no button has been assigned.
    ''' </summary>
    Private Sub ButtonProperties_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        CommonCode.PreviewWPF.Width = PreviewHost.Width
        CommonCode.PreviewWPF.Height = PreviewHost.Height
        If Not Button Is Nothing Then LoadTheme()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(CommonCode.WikiPrefix + "software/gui-designer/gui-linking")
    End Sub

    Private Sub radBasic_CheckedChanged(sender As Object, e As EventArgs) Handles radBasic.CheckedChanged
        grpBasic.Enabled = radBasic.Checked
        btnAdvanced.Enabled = Not radBasic.Checked
    End Sub

    Private Sub btnAdvanced_Click(sender As Object, e As EventArgs) Handles btnAdvanced.Click
        Dim frmActions As New frmAdvancedActions

        ' A button still using the single command or macro is converted into one action holding
        ' one press with the same command, macro and repeat delay, so the advanced editor starts
        ' from what the basic fields showed.
        If Button.Actions.Count = 0 And (Not Button.CommandPress Is Nothing Or Not Button.MacroPress Is Nothing) Then
            ' Add actions list to convert legacy command and macro actions
            Dim legacyAction As New QuameDex.Action
            Dim Press As New ActionPress With {
                .Repeat = Button.RepeatDelay
            }
            Press.Command = Button.CommandPress
            Press.Macro = Button.MacroPress
            legacyAction.PressActions.Add(Press)
            Button.Actions.Add(legacyAction)
        End If
        frmActions.Actions = Button.Actions

        If frmActions.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' After OK the advanced actions take over, so the single command and macro are cleared
            ' and the reload switches to the advanced view.
            Button.Actions = frmActions.Actions
            Button.CommandPress = Nothing
            Button.MacroPress = Nothing
            LoadTheme()
        End If
    End Sub

    ''' <summary>
    ''' Remembers the last tab so ButtonProperties_Load can reopen on it.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabMain.SelectedIndexChanged
        If tabMain.SelectedTab Is tabActions Then
            My.Settings.ButtonPropsTab = "Actions"
        Else
            My.Settings.ButtonPropsTab = "Design"
        End If
    End Sub

    Private Sub btnTags_Click(sender As Object, e As EventArgs) Handles btnTags.Click
        ' Show "Tag" toolbox
        frmMain.dockMan.SetDockVisibility(CommonCode.FormTags, False)
        frmMain.dockMan.SetDockVisibility(CommonCode.FormTags, True)
        CommonCode.FormTags.Focus()
        Me.Close()
    End Sub

    Private Sub picTextColor_Click(sender As Object, e As EventArgs) Handles picTextColor.Click
        dlgColor.Color = picTextColor.BackColor
        ' Custom colors are shared through CommonCode and saved after OK so they carry over to
        ' other color dialogs.
        dlgColor.CustomColors = CommonCode.GetCustomColors()

        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            picTextColor.BackColor = dlgColor.Color
            Button.OverrideFontColor = dlgColor.Color
            CommonCode.SaveCustomColors(dlgColor.CustomColors)
            LoadTheme()
        End If
    End Sub

    ''' <summary>
    ''' Any choice from the tool is stored as an explicit override, even when it matches the theme's
    ''' default.
    ''' </summary>
    Private Sub alignTool_SelectionChanged(hAlign As System.Windows.HorizontalAlignment, vAlign As System.Windows.VerticalAlignment) Handles alignTool.SelectionChanged
        If Not m_Initialized Then Exit Sub
        Button.OverrideFontAlignmentH = CType(hAlign, System.Windows.HorizontalAlignment?)
        Button.OverrideFontAlignmentV = CType(vAlign, System.Windows.VerticalAlignment?)
        lblAlignmentVal.Text = vAlign.ToString & " " & hAlign.ToString
        LoadTheme()
    End Sub

    Private Sub btnResetThemeOverrides_Click(sender As Object, e As EventArgs) Handles btnResetThemeOverrides.Click
        ' Font size 0 and Nothing for color and alignment mean no override, so the reload shows
        ' the theme's inactive values again.
        Button.OverrideFontSize = 0
        Button.OverrideFontColor = Nothing
        Button.OverrideFontAlignmentH = Nothing
        Button.OverrideFontAlignmentV = Nothing
        LoadTheme()
    End Sub


    Private Sub btnClearOverrideFontColor_Click(sender As Object, e As EventArgs) Handles btnClearOverrideFontColor.Click
        ' Clears only the color override; after the reload the swatch shows the theme's inactive
        ' color, or black when there is no theme.
        Button.OverrideFontColor = Nothing
        LoadTheme()
    End Sub

End Class
