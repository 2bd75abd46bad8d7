Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Tools"

    ''' <summary>
    ''' Makes tool the current tool of the page editors and checks its button alone, on the design
    ''' and the click-assign toolbars.
    ''' </summary>
    Private Sub SetTool(ByVal tool As String, ByVal toolButton As ToolStripItem)
        CurrentTool = tool
        For Each item As ToolStripItem In toolDesign.Items.Cast(Of ToolStripItem).Concat(toolClickAssign.Items.Cast(Of ToolStripItem))
            If TypeOf item Is ToolStripButton Then CType(item, ToolStripButton).Checked = item Is toolButton
        Next
    End Sub

    ''' <summary>
    ''' The tool name is the button name without "btn" and "Tool" in lower case, the names PageForm
    ''' tests: btnButtonTool gives "button", btnAssignText gives "assigntext".
    ''' </summary>
    Private Sub Tool_Click(sender As Object, e As EventArgs) Handles btnSelectTool.Click, btnArrowTool.Click, btnZoomTool.Click, btnButtonTool.Click, btnGaugeTool.Click, btnSliderTool.Click, btnImageTool.Click, btnTextTool.Click, btnInputTool.Click, btnListTool.Click, btnWebpageTool.Click, btnVideoTool.Click, btnAssignText.Click
        Dim toolButton As ToolStripItem = CType(sender, ToolStripItem)
        SetTool(toolButton.Name.Substring(3).Replace("Tool", "").ToLower(), toolButton)
    End Sub

    Private Sub btnAssignJoin_Click(sender As Object, e As EventArgs) Handles btnAssignDigital.Click, btnAssignAnalog.Click, btnAssignSerial.Click
        Dim dlg As New ClickAssign
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        If dlg.radCustom.Checked Then
            ClickAssignType = "custom"
        ElseIf dlg.radStatic.Checked Then
            ClickAssignType = "static"
        Else
            ClickAssignType = "increment"
        End If
        ClickAssignValue = CInt(dlg.txtJoin.Text)
        Dim toolButton As ToolStripItem = CType(sender, ToolStripItem)
        SetTool(toolButton.Name.Substring(3).ToLower(), toolButton)
    End Sub

    Private Sub btnAssignTheme_Click(sender As Object, e As EventArgs) Handles btnAssignTheme.Click
        Dim picked As Theme = PickTheme()
        If picked Is Nothing Then Exit Sub
        ClickAssignTheme = picked
        SetTool("assigntheme", btnAssignTheme)
    End Sub

    ''' <summary>
    ''' Shows the theme picker over the project's themes, under the same categories as the theme
    ''' tree. Nothing when cancelled or when no theme was picked.
    ''' </summary>
    Public Function PickTheme() As Theme
        Dim picker As New ThemePicker
        For i As Integer = 0 To treeThemes.Nodes.Count - 1
            For Each node As TreeNode In treeThemes.Nodes(i).Nodes
                picker.treeThemes.Nodes(i).Nodes.Add(node.Text)
            Next
        Next
        If picker.ShowDialog(Me) <> DialogResult.OK OrElse picker.SelectedTheme Is Nothing Then Return Nothing
        Return currentProject.GetTheme(picker.SelectedTheme)
    End Function

    Private Sub btnAssignOverlayImage_Click(sender As Object, e As EventArgs) Handles btnAssignOverlayImage.Click
        ' The first button clicked with the tool becomes the template for the following ones.
        overlayButtonClone = Nothing
        If Not overlayButtonClickAssignMsg Then
            MsgBox("Click the button whose overlay image size and position you want to copy, then click each button to copy them to.")
            overlayButtonClickAssignMsg = True
        End If
        SetTool("assignoverlayimage", btnAssignOverlayImage)
    End Sub

    ''' <summary>
    ''' Lists the project's themes for the tool beside the drop-down (sliders take gauge themes).
    ''' The theme checked there is the one the page editor gives a new object of that kind.
    ''' </summary>
    Private Sub ToolThemes_DropDownOpening(sender As Object, e As EventArgs) Handles btnButtonToolThemes.DropDownOpening, btnGaugeToolThemes.DropDownOpening, btnSliderToolThemes.DropDownOpening, btnTextToolThemes.DropDownOpening, btnInputToolThemes.DropDownOpening
        Dim themesButton As ToolStripSplitButton = CType(sender, ToolStripSplitButton)
        Dim themeType As String = themesButton.Name.Substring(3).Replace("ToolThemes", "").ToLower().Replace("slider", "gauge")
        Dim checkedName As String = Nothing
        For Each item As ToolStripMenuItem In themesButton.DropDownItems
            If item.Checked Then checkedName = item.Text
        Next
        themesButton.DropDownItems.Clear()
        For Each t As Theme In currentProject.ThemeList
            If t.Type = themeType Then CType(themesButton.DropDownItems.Add(t.Name), ToolStripMenuItem).Checked = (t.Name = checkedName)
        Next
    End Sub

    Private Sub ToolThemes_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles btnButtonToolThemes.DropDownItemClicked, btnGaugeToolThemes.DropDownItemClicked, btnSliderToolThemes.DropDownItemClicked, btnTextToolThemes.DropDownItemClicked, btnInputToolThemes.DropDownItemClicked
        For Each item As ToolStripMenuItem In CType(sender, ToolStripSplitButton).DropDownItems
            item.Checked = item Is e.ClickedItem
        Next
    End Sub

#End Region

#Region "Theme Tree"

    ''' <summary>
    ''' The theme of the selected node, or Nothing when no theme node (level 1) is selected.
    ''' </summary>
    Private Function GetSelectedTheme() As Theme
        If treeThemes.SelectedNode Is Nothing OrElse treeThemes.SelectedNode.Level <> 1 Then Return Nothing
        Return currentProject.GetTheme(treeThemes.SelectedNode.Text)
    End Function

    ''' <summary>
    ''' The editor for a theme type; each takes the theme through its Theme property, edits a clone
    ''' and gives the clone back through the same property.
    ''' </summary>
    Private Function GetThemeEditor(ByVal themeType As String) As Object
        Select Case themeType
            Case "background" : Return New ThemeBackgroundForm
            Case "button" : Return New ThemeButtonForm
            Case "gauge" : Return New ThemeGaugeForm
            Case "input" : Return New ThemeInputForm
            Case Else : Return New ThemeTextForm
        End Select
    End Function

    Private Sub treeThemes_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles treeThemes.AfterSelect
        ' Category nodes cannot be copied or deleted.
        btnCopy.Enabled = (e.Node.Level = 1)
        btnDelete.Enabled = (e.Node.Level = 1)
    End Sub

    Private Sub treeThemes_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles treeThemes.ItemDrag
        ' A theme dropped on a page sets its background or makes or themes an object.
        Dim node As TreeNode = CType(e.Item, TreeNode)
        If node.Level <> 1 Then Exit Sub
        treeThemes.DoDragDrop(currentProject.GetTheme(node.Text), DragDropEffects.Copy Or DragDropEffects.Link)
    End Sub

    Private Sub treeThemes_MouseClick(sender As Object, e As MouseEventArgs) Handles treeThemes.MouseClick
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim node As TreeNode = treeThemes.GetNodeAt(e.Location)
        If node Is Nothing Then Exit Sub
        treeThemes.SelectedNode = node
        If node.Level = 0 Then
            cmnuThemeType.Show(treeThemes, e.Location)
        Else
            cmnuTheme.Show(treeThemes, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' A new theme takes the type of the selected category, or of the selected theme's category.
    ''' </summary>
    Private Sub btnNewTheme_Click(sender As Object, e As EventArgs) Handles btnNewTheme.Click
        Dim node As TreeNode = treeThemes.SelectedNode
        If node Is Nothing Then
            MsgBox("Select the kind of theme to create in the theme tree first.")
            Exit Sub
        End If
        If node.Level = 1 Then node = node.Parent
        Dim themeType As String = {"background", "button", "gauge", "input", "text"}(node.Index)

        ' Theme names are alphanumeric (the loader strips anything else) and unique in the project.
        Dim themeName As String = "newtheme"
        Dim addOnInt As Integer = 1
        While currentProject.GetTheme(themeName) IsNot Nothing
            themeName = "newtheme" & addOnInt
            addOnInt += 1
        End While
        Dim editor As Object = GetThemeEditor(themeType)
        editor.Theme = New Theme(currentProject, themeName, themeType)
        If editor.ShowDialog(Me) = DialogResult.OK Then
            Dim newTheme As Theme = editor.Theme
            If currentProject.AddTheme(newTheme) Then
                currentProject.SaveSnapshot("Add Theme")
                UpdateThemeTree()
                SelectThemeNode(newTheme)
            Else
                MsgBox("A theme named '" & newTheme.Name & "' already exists.")
            End If
        End If
        editor.Dispose()
    End Sub

    Private Sub mnuCreateNewTheme_Click(sender As Object, e As EventArgs) Handles mnuCreateNewTheme.Click
        ' The category node was selected by the right click.
        btnNewTheme.PerformClick()
    End Sub

    Private Sub mnuThemeProperties_Click(sender As Object, e As EventArgs) Handles mnuThemeProperties.Click
        Dim oldTheme As Theme = GetSelectedTheme()
        If oldTheme Is Nothing Then Exit Sub

        Dim editor As Object = GetThemeEditor(oldTheme.Type)
        editor.Theme = oldTheme
        If editor.ShowDialog(Me) = DialogResult.OK Then
            Dim newTheme As Theme = editor.Theme
            ' SetTheme finds the theme and its users by the old name, as the editor may rename it.
            currentProject.SetTheme(oldTheme.Name, newTheme)
            currentProject.SaveSnapshot("Edit Theme")
            UpdateThemeTree()
            SelectThemeNode(newTheme)
        End If
        editor.Dispose()
    End Sub

    Private Sub mnuRenameTheme_Click(sender As Object, e As EventArgs) Handles mnuRenameTheme.Click
        If GetSelectedTheme() IsNot Nothing Then treeThemes.SelectedNode.BeginEdit()
    End Sub

    ''' <summary>
    ''' The tree's label edit renames the theme. Category names stay; a name taken by another theme
    ''' keeps the old one.
    ''' </summary>
    Private Sub treeThemes_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles treeThemes.AfterLabelEdit
        If e.Node.Level = 0 Then
            e.CancelEdit = True
            Exit Sub
        End If
        If e.Label Is Nothing Then Exit Sub

        Dim newName As String = MakeAlphaNumeric(e.Label)
        If newName = e.Node.Text Then
            e.CancelEdit = True
        ElseIf currentProject.RenameTheme(e.Node.Text, newName) Then
            ' The label shows the name as stored, without the characters theme names may not hold.
            e.CancelEdit = True
            e.Node.Text = newName
        Else
            e.CancelEdit = True
            MsgBox("The theme could not be renamed to '" & newName & "'. The name is empty or another theme has it.")
        End If
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click, mnuCopyTheme.Click
        Dim theTheme As Theme = GetSelectedTheme()
        If theTheme Is Nothing Then Exit Sub
        ' The theme keeps its project, so pasting into another project also copies its images.
        m_CopiedTheme = theTheme
        btnPaste.Enabled = True
        mnuPasteTheme.Enabled = True
    End Sub

    Private Sub btnPaste_Click(sender As Object, e As EventArgs) Handles btnPaste.Click, mnuPasteTheme.Click
        If m_CopiedTheme Is Nothing OrElse currentProject Is Nothing Then Exit Sub
        ' PasteTheme gives the copy a free name and refreshes the theme tree.
        SelectThemeNode(currentProject.PasteTheme(m_CopiedTheme))
        currentProject.SaveSnapshot("Paste Theme")
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click, mnuDeleteTheme.Click
        Dim node As TreeNode = treeThemes.SelectedNode
        If GetSelectedTheme() Is Nothing Then Exit Sub
        ' DeleteTheme asks first when objects use the theme, and keeps it when the user declines.
        If currentProject.DeleteTheme(node.Text) Then
            node.Remove()
            currentProject.SaveSnapshot("Delete Theme")
        End If
    End Sub

    Private Sub mnuThemeSort_Click(sender As Object, e As EventArgs) Handles mnuThemeSort.Click
        My.Settings.ThemeSort = True
        mnuThemeSort.Checked = True
        mnuThemeSortDate.Checked = False
        UpdateThemeTree()
    End Sub

    ''' <summary>
    ''' Unsorted, the tree lists the themes in the order of the theme list, the order they were
    ''' added in.
    ''' </summary>
    Private Sub mnuThemeSortDate_Click(sender As Object, e As EventArgs) Handles mnuThemeSortDate.Click
        My.Settings.ThemeSort = False
        mnuThemeSort.Checked = False
        mnuThemeSortDate.Checked = True
        UpdateThemeTree()
    End Sub

#End Region

#Region "Theme Commands"

    ''' <summary>
    ''' Every theme of another project file is pasted into the current project with its images,
    ''' renamed where its name is taken.
    ''' </summary>
    Private Sub btnImportThemes_Click(sender As Object, e As EventArgs) Handles btnImportThemes.Click, mnuImportThemes.Click
        If dlgOpenProject.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        ' Loaded as a theme library: no progress window, and currentProject stays as it is.
        Dim importProject As New Project(LoadProjectXml(dlgOpenProject.FileName), New FileInfo(dlgOpenProject.FileName), True)
        For Each theTheme As Theme In importProject.ThemeList
            currentProject.PasteTheme(theTheme, True, False).LibraryProject = Nothing
        Next
        UpdateThemeTree()
        currentProject.SaveSnapshot("Import Themes")
    End Sub

    Private Sub btnClearThemes_Click(sender As Object, e As EventArgs) Handles btnClearThemes.Click, mnuClearThemes.Click
        Dim dlg As New frmClearThemes
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        ' With "unused only" DeleteTheme keeps every theme in use; with "all" it asks for each one.
        Dim themeNames As List(Of String) = currentProject.ThemeList.Select(Function(t) t.Name).ToList()
        FormCleanupThemes = New frmCleanupThemes
        FormCleanupThemes.Show(Me)
        For i As Integer = 0 To themeNames.Count - 1
            FormCleanupThemes.UpdateProgress(i / themeNames.Count * 100, "Checking theme: " & themeNames(i))
            currentProject.DeleteTheme(themeNames(i), dlg.radUnused.Checked)
        Next
        FormCleanupThemes.Close()

        UpdateThemeTree()
        currentProject.SaveSnapshot("Clear Themes")
    End Sub

    ''' <summary>
    ''' Makes a button theme of each pair of images named name_off and name_on in a folder: the off
    ''' image for state 0, the on image for state 1. The theme takes the name; names already used
    ''' are skipped. Images outside the project's image folder are copied into it.
    ''' </summary>
    Private Sub btnAutoButtonThemes_Click(sender As Object, e As EventArgs) Handles btnAutoButtonThemes.Click
        dlgFolderOpen.SelectedPath = currentProject.ImagePath.FullName
        If dlgFolderOpen.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        Dim pairs As New Dictionary(Of String, AutoButtonTheme)
        For Each imageFile As String In GetPatternedFiles(dlgFolderOpen.SelectedPath, "*.jpg", "*.bmp", "*.png", "*.gif", "*.jpeg")
            Dim imageName As String = Path.GetFileNameWithoutExtension(imageFile)
            Dim sep As Integer = imageName.LastIndexOf("_")
            If sep < 1 Then Continue For
            Dim state As String = imageName.Substring(sep + 1).ToLower()
            If state <> "off" And state <> "on" Then Continue For

            Dim abt As AutoButtonTheme = Nothing
            pairs.TryGetValue(imageName.Substring(0, sep), abt)
            If state = "off" Then abt.offImage = imageFile Else abt.onImage = imageFile
            pairs(imageName.Substring(0, sep)) = abt
        Next

        Dim created As Integer = 0
        For Each pair As KeyValuePair(Of String, AutoButtonTheme) In pairs
            Dim themeName As String = MakeAlphaNumeric(pair.Key)
            If pair.Value.offImage Is Nothing Or pair.Value.onImage Is Nothing Or themeName = "" Then Continue For
            If currentProject.GetTheme(themeName) IsNot Nothing Then Continue For
            Dim offPath As String = MakePathLocal(pair.Value.offImage)
            Dim onPath As String = MakePathLocal(pair.Value.onImage)
            If offPath Is Nothing Or onPath Is Nothing Then Continue For

            Dim newTheme As Theme = currentProject.AddTheme(currentProject, themeName, "button", "background-image: url(" & offPath & ");", False, False)
            newTheme.Update("background-image: url(" & onPath & ");", True)
            created += 1
        Next

        If created > 0 Then
            UpdateThemeTree()
            currentProject.SaveSnapshot("Create Button Themes")
        End If
        MsgBox(created & " button theme(s) created.")
    End Sub

    Private Sub btnThemeLibrary_Click(sender As Object, e As EventArgs) Handles btnThemeLibrary.Click, mnuThemeLibrary.Click
        dockMan.SetDockVisibility(FormThemeLibrary, Not dockMan.GetDockVisibility(FormThemeLibrary))
    End Sub

#End Region

End Class
