Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports Syncfusion.Windows.Forms.Tools

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Projects"

    ''' <summary>
    ''' Opens a .gui file, or an .enc file written by an encrypted save. A project already open is
    ''' only selected. With ShowErrors False a failure is thrown to the caller instead of shown.
    ''' </summary>
    ''' <summary>
    ''' The document of a project file; an .enc file is decrypted first.
    ''' </summary>
    Private Function LoadProjectXml(ByVal fileName As String) As XmlDocument
        Dim xml As New XmlDocument
        If fileName.ToLower.EndsWith(".enc") Then
            ' The zero padding of the cipher comes back as trailing NULs.
            xml.LoadXml(decryptStringAES(File.ReadAllBytes(fileName), AESKey, AESIV).TrimEnd(ChrW(0)))
        Else
            xml.Load(fileName)
        End If
        Return xml
    End Function

    Public Sub OpenProject(ByVal fileName As String, Optional ByVal ShowErrors As Boolean = True)
        Dim fi As New FileInfo(fileName)
        For Each proj As Project In projectArray
            If proj.FullName = fi.FullName Then
                currentProject = proj
                treeProjects.SelectedNode = FindNodeByName(proj.FullName, Nothing)
                ProjectSelected(True)
                Exit Sub
            End If
        Next

        Dim previousProject As Project = currentProject
        Try
            Dim newProj As New Project(LoadProjectXml(fi.FullName), fi)
            ' The loader has shown its own message when it stopped part way.
            If Not newProj.Opened Then
                currentProject = previousProject
                Exit Sub
            End If
            newProj.Encrypted = (fi.Extension.ToLower = ".enc")
            ' Loading takes the first undo snapshot, which marks the project changed; it isn't.
            newProj.Saved = True
            AddProject(newProj)
        Catch ex As Exception
            currentProject = previousProject
            If Not ShowErrors Then Throw
            MsgBox("The file was not a valid GUI file.")
            WriteToLog(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Makes a loaded project current, shows it in the tree and puts it at the top of the recent
    ''' list.
    ''' </summary>
    Private Sub AddProject(ByVal proj As Project)
        projectArray.Add(proj)
        currentProject = proj
        Dim node As TreeNodeAdv = BuildProjectNode(proj)
        node.Expand()
        treeProjects.SelectedNode = node
        My.Settings.RecentProjects.Remove(proj.FullName)
        My.Settings.RecentProjects.Insert(0, proj.FullName)
        UpdateRecentList()
        ProjectSelected(True)
        timerNodeSort.Start()
    End Sub

    ''' <summary>
    ''' Asks about unsaved changes. False when the user cancels.
    ''' </summary>
    Private Function AskSave(ByVal proj As Project) As Boolean
        If proj.Saved Then Return True
        Select Case MsgBox("Do you want to save the changes made to '" & proj.Name & "'?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, AppName)
            Case MsgBoxResult.Yes
                Return proj.Save()
            Case MsgBoxResult.No
                Return True
        End Select
        Return False
    End Function

    Public Function GetProject(ByVal projectName As String) As Project
        For Each proj As Project In projectArray
            If proj.Name.ToLower = projectName.ToLower Then Return proj
        Next
        Return Nothing
    End Function

    Public Sub UpdateRecentList()
        For i As Integer = mnuRecentProjects.MenuItems.Count - 1 To 0 Step -1
            If mnuRecentProjects.MenuItems(i) IsNot mnuClearSeparator AndAlso mnuRecentProjects.MenuItems(i) IsNot mnuClearRecentList Then mnuRecentProjects.MenuItems.RemoveAt(i)
        Next
        Dim index As Integer = 0
        For Each recentFile As String In My.Settings.RecentProjects
            mnuRecentProjects.MenuItems.Add(index, New MenuItem(recentFile, AddressOf RecentProject_Click))
            index += 1
        Next
    End Sub

    Private Sub RecentProject_Click(sender As Object, e As EventArgs)
        OpenProject(CType(sender, MenuItem).Text)
    End Sub

    Private Sub mnuClearRecentList_Click(sender As Object, e As EventArgs) Handles mnuClearRecentList.Click
        My.Settings.RecentProjects.Clear()
        UpdateRecentList()
    End Sub

    Private Sub btnNewProject_Click(sender As Object, e As EventArgs) Handles btnNewProject.Click, mnuNewProject.Click
        If dlgSaveProject.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim fi As New FileInfo(dlgSaveProject.FileName)
        Dim xml As New XmlDocument
        xml.LoadXml("<gui><properties><project/><size autoposition=""scale""><portrait width=""768"" height=""1024""/><landscape width=""1024"" height=""768""/></size></properties></gui>")
        xml.SelectSingleNode("//project").InnerText = Path.GetFileNameWithoutExtension(fi.Name)

        Dim previousProject As Project = currentProject
        Dim newProj As New Project(xml, fi)
        If Not newProj.Opened OrElse Not EditProjectProperties(newProj) Then
            currentProject = previousProject
            Exit Sub
        End If
        newProj.AddPage("Main", True, False)
        newProj.Save()
        AddProject(newProj)
    End Sub

    Private Sub btnOpenProject_Click(sender As Object, e As EventArgs) Handles btnOpenProject.Click, mnuOpenProject.Click
        If dlgOpenProject.ShowDialog(Me) = DialogResult.OK Then OpenProject(dlgOpenProject.FileName)
    End Sub

    Private Sub btnSaveProject_Click(sender As Object, e As EventArgs) Handles btnSaveProject.Click, mnuSaveProject.Click
        currentProject.Save()
        Text = currentProject.GetAppTitle()
    End Sub

    ''' <summary>
    ''' Save writes a copy (with its assets) to the new place; the open project keeps its file.
    ''' </summary>
    Private Sub btnSaveProjectAs_Click(sender As Object, e As EventArgs) Handles btnSaveProjectAs.Click, mnuSaveProjectAs.Click
        dlgSaveProject.FileName = currentProject.FileName
        If dlgSaveProject.ShowDialog(Me) = DialogResult.OK Then currentProject.Save(dlgSaveProject.FileName)
    End Sub

    Private Sub mnuCloseProject_Click(sender As Object, e As EventArgs) Handles mnuCloseProject.Click, mnuFileCloseProject.Click
        Dim proj As Project = currentProject
        If proj Is Nothing OrElse Not AskSave(proj) Then Exit Sub
        proj.ClosePages()
        projectArray.Remove(proj)
        FindNodeByName(proj.FullName, Nothing).Remove()
        currentProject = If(projectArray.Count > 0, projectArray(0), Nothing)
        If currentProject IsNot Nothing Then treeProjects.SelectedNode = FindNodeByName(currentProject.FullName, Nothing)
        ProjectSelected(currentProject IsNot Nothing)
        If Not ProjectPagesOpen() Then PageSelected(False)
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        For Each proj As Project In projectArray
            If Not AskSave(proj) Then
                e.Cancel = True
                Exit Sub
            End If
        Next

        ' The load code reads the position as percentages of the screen.
        Dim normalBounds As Rectangle = If(WindowState = FormWindowState.Normal, Bounds, RestoreBounds)
        My.Settings.WindowPos = New Point(CInt(normalBounds.X * 100 / My.Computer.Screen.Bounds.Width), CInt(normalBounds.Y * 100 / My.Computer.Screen.Bounds.Height))
        My.Settings.WindowSize = normalBounds.Size
        My.Settings.WindowState = WindowState

        ' Gives back the dragging option that the load switched off.
        Try
            If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length = 1 And My.Settings.HideContentsDragging And My.Settings.DrawWindowsLoadState = 1 Then
                SystemParametersInfo(SPI_SETDRAGFULLWINDOWS, 1, Nothing, SPIF_SENDWININICHANGE)
            End If
        Catch ex As Exception
            WriteToLog("Error ocurred trying to restore window dragging contents", True)
        End Try

        DisposePlugins()
    End Sub

    ''' <summary>
    ''' Fills the dialog from the project and writes its results back on OK.
    ''' </summary>
    Private Function EditProjectProperties(ByVal proj As Project) As Boolean
        Dim dlg As New ProjectProperties
        dlg.theProject = proj
        dlg.txtName.Text = proj.Name
        dlg.txtDesigner.Text = proj.Designer
        dlg.txtPortraitW.Text = proj.Width("portrait")
        dlg.txtPortraitH.Text = proj.Height("portrait")
        dlg.txtLandscapeW.Text = proj.Width("landscape")
        dlg.txtLandscapeH.Text = proj.Height("landscape")
        dlg.txtImageDir.Text = proj.ImagePathRelative()
        If dlg.txtImageDir.Text = "" Then
            dlg.txtImageDir.Enabled = False
            dlg.txtImageDir.Text = "same location as project file."
        End If
        dlg.chkDebugMode.Checked = (proj.DebugMode <> 0)
        dlg.cboPositioning.SelectedIndex = proj.ScreenPositioning
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Return False

        If dlg.txtName.Text.Trim <> proj.Name AndAlso Not proj.Rename(dlg.txtName.Text) Then
            MsgBox("A project with the same name is already open.")
        End If
        proj.Designer = dlg.txtDesigner.Text
        proj.Width("portrait") = dlg.txtPortraitW.Text
        proj.Height("portrait") = dlg.txtPortraitH.Text
        proj.Width("landscape") = dlg.txtLandscapeW.Text
        proj.Height("landscape") = dlg.txtLandscapeH.Text
        For Each pg As Page In proj.PageList
            pg.Width = proj(pg.Orientation)
            pg.Height = proj.Height(pg.Orientation)
            If pg.IsOpen Then pg.UpdateUI()
        Next
        proj.DebugMode = dlg.chkDebugMode.Checked
        proj.ScreenPositioning = dlg.cboPositioning.SelectedIndex
        proj.SaveSnapshot("Project Properties")
        Dim node As TreeNodeAdv = FindNodeByName(proj.FullName, Nothing)
        If node IsNot Nothing Then node.Text = proj.Name
        Return True
    End Function

    Private Sub mnuProjectProperties_Click(sender As Object, e As EventArgs) Handles mnuProjectProperties.Click, mnuProperties.Click
        EditProjectProperties(currentProject)
    End Sub

    Private Sub mnuProjectClosePages_Click(sender As Object, e As EventArgs) Handles mnuProjectClosePages.Click
        currentProject.ClosePages()
        If Not ProjectPagesOpen() Then PageSelected(False)
    End Sub

    Private Sub mnuHideContents_Click(sender As Object, e As EventArgs) Handles mnuHideContents.Click
        mnuHideContents.Checked = Not mnuHideContents.Checked
        My.Settings.HideContentsDragging = mnuHideContents.Checked
        ' Applied at once the way the load applies it, so closing restores the same state.
        Try
            If mnuHideContents.Checked Then
                Dim iCanDrag As Integer
                SystemParametersInfo(SPI_GETDRAGFULLWINDOWS, 0, iCanDrag, 0)
                My.Settings.DrawWindowsLoadState = iCanDrag
                If iCanDrag = 1 Then SystemParametersInfo(SPI_SETDRAGFULLWINDOWS, 0, Nothing, SPIF_SENDWININICHANGE)
            ElseIf My.Settings.DrawWindowsLoadState = 1 Then
                SystemParametersInfo(SPI_SETDRAGFULLWINDOWS, 1, Nothing, SPIF_SENDWININICHANGE)
            End If
        Catch ex As Exception
            WriteToLog("Error ocurred trying to setup window dragging contents", True)
        End Try
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        For Each proj As Project In projectArray
            proj.RedrawVisiblePages()
        Next
    End Sub

#End Region

#Region "Enabling"

    Public Sub ProjectSelected(ByVal bSelected As Boolean)
        For Each btn As ToolStripItem In New ToolStripItem() {btnSaveProject, btnSaveProjectAs, btnLaunchPad, btnNewPage, btnNewSubpage, btnProjectsNewPage, btnProjectsNewSubpage, btnProjectsNewFolder, btnProjectsSort, btnProjectsExpand, btnProjectsCollapse, btnSoundManager, btnScriptManager, btnNewTheme, btnImportThemes, btnClearThemes, btnAutoButtonThemes}
            btn.Enabled = bSelected
        Next
        For Each mnu As MenuItem In New MenuItem() {mnuSaveProject, mnuSaveProjectAs, mnuExport, mnuFileCloseProject, mnuManageDevices, mnuDisableUndo, mnuProperties, mnuClearJoins, mnuScriptManager, mnuNewTheme, mnuImportThemes, mnuClearThemes}
            mnu.Enabled = bSelected
        Next
        Text = If(bSelected, currentProject.GetAppTitle(), AppName)
        UpdateThemeTree()
        FormSystemManager.UpdateCommandTree()
        FormSoundManager.UpdateList()
        For Each plg In PluginList
            plg.ProjectSelected(bSelected)
        Next
    End Sub

    ''' <summary>
    ''' A page editor is open: the design and click-assign tools can be used.
    ''' </summary>
    Public Sub PageSelected(ByVal bSelected As Boolean)
        bPageSelected = bSelected
        For Each btn As ToolStripItem In New ToolStripItem() {btnSelectTool, btnArrowTool, btnZoomTool, btnButtonTool, btnButtonToolThemes, btnGaugeTool, btnGaugeToolThemes, btnSliderTool, btnSliderToolThemes, btnImageTool, btnTextTool, btnTextToolThemes, btnInputTool, btnInputToolThemes, btnListTool, btnWebpageTool, btnVideoTool, btnAssignDigital, btnAssignAnalog, btnAssignSerial, btnAssignText, btnAssignTheme, btnAssignOverlayImage}
            btn.Enabled = bSelected
        Next
        mnuZoom.Enabled = bSelected
        mnuSelectAll.Enabled = bSelected
        mnuDeselectAll.Enabled = bSelected
        If Not bSelected Then
            ObjectSelected(False)
            MultipleObjectsSelected(False)
            ' Undo and redo step the active page's history; with no page there is none.
            mnuEditUndo.Enabled = False
            mnuEditRedo.Enabled = False
        End If
    End Sub

    Public Sub ObjectSelected(ByVal bSelected As Boolean)
        btnPageAlignMiddleV.Enabled = bSelected
        btnPageAlignMiddleH.Enabled = bSelected
        btnDepth.Enabled = bSelected
        mnuMoveToFront.Enabled = bSelected
        mnuMoveForward.Enabled = bSelected
        mnuMoveBackward.Enabled = bSelected
        mnuMoveToBack.Enabled = bSelected
    End Sub

    Public Sub MultipleObjectsSelected(ByVal bSelected As Boolean)
        For Each btn As ToolStripItem In New ToolStripItem() {btnAlignTop, btnAlignMiddleV, btnAlignBottom, btnAlignLeft, btnAlignMiddleH, btnAlignRight, btnDistributeV, btnDistributeH}
            btn.Enabled = bSelected
        Next
    End Sub

    ''' <summary>
    ''' True while any page or subpage of an open project shows its editor.
    ''' </summary>
    Public Function ProjectPagesOpen() As Boolean
        For Each proj As Project In projectArray
            For Each pg As Page In proj.PageList
                If pg.IsOpen Then Return True
            Next
            For Each sp As Subpage In proj.SubpageList
                If sp.IsOpen Then Return True
            Next
        Next
        Return False
    End Function

    Public Sub OpenPage(ByVal thePage As Page)
        currentProject = thePage.GetProject()
        If thePage.Form Is Nothing Then
            If TypeOf thePage Is Subpage Then
                currentProject.CreateSubpageForm(thePage.Name, CType(thePage, Subpage))
            Else
                currentProject.CreatePageForm(thePage.Name, thePage.Orientation, thePage)
            End If
        End If
        thePage.ShowPage()
        PageSelected(True)
    End Sub

#End Region

#Region "Project tree"

    ''' <summary>
    ''' First node under parent (the current project's node when Nothing) whose text is text.
    ''' </summary>
    Public Function FindNode(ByVal text As String, ByVal parent As TreeNodeAdv) As TreeNodeAdv
        If parent Is Nothing Then parent = CurrentProjectNode()
        For Each n As TreeNodeAdv In parent.Nodes
            If n.Text = text Then Return n
            Dim found As TreeNodeAdv = FindNode(text, n)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' First node under parent (the whole tree when Nothing) whose Tag is name: a project's full
    ''' file name, or the subpage name of a subpage reference.
    ''' </summary>
    Public Function FindNodeByName(ByVal name As String, ByVal parent As TreeNodeAdv) As TreeNodeAdv
        If parent Is Nothing Then parent = treeProjects.Root
        For Each n As TreeNodeAdv In parent.Nodes
            If Equals(n.Tag, name) Then Return n
            Dim found As TreeNodeAdv = FindNodeByName(name, n)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Every node under parent (the current project's node when Nothing) whose Tag is name.
    ''' </summary>
    Public Function FindNodesByName(ByVal name As String, ByVal parent As TreeNodeAdv) As List(Of TreeNodeAdv)
        If parent Is Nothing Then parent = CurrentProjectNode()
        Dim found As New List(Of TreeNodeAdv)
        For Each n As TreeNodeAdv In parent.Nodes
            If Equals(n.Tag, name) Then found.Add(n)
            found.AddRange(FindNodesByName(name, n))
        Next
        Return found
    End Function

    Private Function CurrentProjectNode() As TreeNodeAdv
        Dim node As TreeNodeAdv = Nothing
        If currentProject IsNot Nothing Then node = FindNodeByName(currentProject.FullName, Nothing)
        Return If(node, treeProjects.Root)
    End Function

    Public Sub UpdateProjectTree()
        For Each proj As Project In projectArray
            BuildProjectNode(proj).Expand()
        Next
        timerNodeSort.Start()
    End Sub

    ''' <summary>
    ''' (Re)fills a project's node: folders, pages with their portrait and landscape nodes and the
    ''' subpage references on each, and subpages. Pages and subpages sit in their folder's node.
    ''' </summary>
    Private Function BuildProjectNode(ByVal proj As Project) As TreeNodeAdv
        Dim projNode As TreeNodeAdv = FindNodeByName(proj.FullName, Nothing)
        If projNode Is Nothing Then
            projNode = NewNode(proj.Name, proj.FullName, 0, 1)
            treeProjects.Nodes.Add(projNode)
        End If
        projNode.Text = proj.Name
        projNode.Nodes.Clear()
        For Each fld As Folder In proj.FolderList
            projNode.Nodes.Add(NewNode(fld.Name, "folder", 8, 9))
        Next
        For Each pg As Page In proj.PageList
            If pg.Orientation <> "portrait" Then Continue For
            Dim lsPage As Page = proj.GetPage(pg.Name, "landscape")
            Dim pgNode As TreeNodeAdv = NewNode(pg.Name, "page", If(pg.StartUp, 7, 2))
            If pg.Join <> 0 Then pgNode.HelpText = "Join: " & pg.Join
            pgNode.RightImageIndices = NodeIcons(True, pg, lsPage)
            For Each op As Page In New Page() {pg, lsPage}
                Dim opNode As TreeNodeAdv = NewNode(op.Orientation, op.Orientation, If(op Is pg, 3, 4))
                opNode.RightImageIndices = NodeIcons(False, op)
                For Each sgo As GUISubpage In op.SubpageList
                    Dim refNode As New TreeNodeAdv(sgo.Subpage.Name)
                    ShowReference(refNode, sgo)
                    opNode.Nodes.Add(refNode)
                Next
                pgNode.Nodes.Add(opNode)
            Next
            FolderNode(projNode, pg.Folder).Nodes.Add(pgNode)
        Next
        For Each sp As Subpage In proj.SubpageList
            Dim spNode As TreeNodeAdv = NewNode(sp.Name, "subpage", 5)
            spNode.RightImageIndices = NodeIcons(True, sp)
            FolderNode(projNode, sp.Folder).Nodes.Add(spNode)
        Next
        Return projNode
    End Function

    Private Function NewNode(ByVal text As String, ByVal tag As String, ByVal closedImg As Integer, Optional ByVal openImg As Integer = -1) As TreeNodeAdv
        Dim node As New TreeNodeAdv(text)
        node.Tag = tag
        node.ClosedImgIndex = closedImg
        node.NoChildrenImgIndex = closedImg
        node.OpenImgIndex = If(openImg < 0, closedImg, openImg)
        Return node
    End Function

    ''' <summary>
    ''' A subpage reference node shows its place and join; a hidden one has its own icon.
    ''' </summary>
    Friend Sub ShowReference(ByVal node As TreeNodeAdv, ByVal sgo As GUISubpage)
        node.Text = sgo.Subpage.Name & " (join:" & sgo.Join & ", left:" & sgo.X & ", top:" & sgo.Y & ")"
        node.Tag = sgo.Subpage.Name
        node.OpenImgIndex = If(sgo.Visible, 5, 6)
        node.ClosedImgIndex = node.OpenImgIndex
        node.NoChildrenImgIndex = node.OpenImgIndex
    End Sub

    ''' <summary>
    ''' Right-hand icons: 0 timers, 1 gestures, 2 tags.
    ''' </summary>
    Private Function NodeIcons(ByVal withTags As Boolean, ByVal ParamArray pages() As Page) As Integer()
        Dim icons As New List(Of Integer)
        If pages.Any(Function(p) p.Timers.Count > 0) Then icons.Add(0)
        If pages.Any(Function(p) p.Gestures.Count > 0) Then icons.Add(1)
        If withTags AndAlso pages.Any(Function(p) p.Tags <> "") Then icons.Add(2)
        Return icons.ToArray
    End Function

    Private Function FolderNode(ByVal projNode As TreeNodeAdv, ByVal folderName As String) As TreeNodeAdv
        For Each n As TreeNodeAdv In projNode.Nodes
            If Equals(n.Tag, "folder") AndAlso n.Text = folderName Then Return n
        Next
        Return projNode
    End Function

    ''' <summary>
    ''' The project a node belongs to: the one whose full name tags the node or an ancestor.
    ''' </summary>
    Private Function NodeProject(ByVal node As TreeNodeAdv) As Project
        While node IsNot Nothing
            For Each proj As Project In projectArray
                If Equals(node.Tag, proj.FullName) Then Return proj
            Next
            node = node.Parent
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' project, folder, page, portrait, landscape, subpage or reference (a subpage placed on a page).
    ''' </summary>
    Private Function NodeKind(ByVal node As TreeNodeAdv) As String
        If node.Parent IsNot Nothing AndAlso (Equals(node.Parent.Tag, "portrait") Or Equals(node.Parent.Tag, "landscape")) Then Return "reference"
        Select Case CStr(node.Tag)
            Case "folder", "page", "portrait", "landscape", "subpage"
                Return CStr(node.Tag)
        End Select
        Return "project"
    End Function

    ''' <summary>
    ''' The page or subpage a node stands for; a reference stands for its subpage.
    ''' </summary>
    Private Function NodePage(ByVal node As TreeNodeAdv) As Page
        Dim proj As Project = NodeProject(node)
        Select Case NodeKind(node)
            Case "page"
                Return proj.GetPage(node.Text, "portrait")
            Case "portrait", "landscape"
                Return proj.GetPage(node.Parent.Text, node.Text)
            Case "subpage"
                Return proj.GetSubpage(node.Text)
            Case "reference"
                Return proj.GetSubpage(node.Tag)
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The subpage reference a reference node stands for.
    ''' </summary>
    Private Function NodeReference(ByVal node As TreeNodeAdv) As GUISubpage
        Return NodePage(node.Parent).GetSubpage(node.Tag)
    End Function

    Private Sub treeProjects_MouseClick(sender As Object, e As MouseEventArgs) Handles treeProjects.MouseClick
        Dim node As TreeNodeAdv = treeProjects.GetNodeAtPoint(e.Location)
        If node Is Nothing OrElse NodeProject(node) Is Nothing Then Exit Sub
        treeProjects.SelectedNode = node
        If currentProject IsNot NodeProject(node) Then
            currentProject = NodeProject(node)
            ProjectSelected(True)
        End If
        If e.Button <> MouseButtons.Right Then Exit Sub

        Dim copied As Boolean = (m_CopiedPagePortrait IsNot Nothing Or m_CopiedSubPage IsNot Nothing)
        mnuPaste.Enabled = copied
        mnuFolderPaste.Enabled = copied
        mnuPasteSubpageRef.Enabled = (m_CopiedSubPageRef IsNot Nothing AndAlso m_CopiedProject Is currentProject)
        Select Case NodeKind(node)
            Case "project"
                cmnuProjectNode.Show(treeProjects, e.Location)
            Case "folder"
                cmnuFolderNode.Show(treeProjects, e.Location)
            Case "page"
                cmnuPageNode.Show(treeProjects, e.Location)
            Case "portrait", "landscape"
                cmnuPageOrientation.Show(treeProjects, e.Location)
            Case "subpage"
                cmnuSubpageNode.Show(treeProjects, e.Location)
            Case "reference"
                mnuSubpageVisible.Checked = NodeReference(node).Visible
                cmnuSubpageReferenceNode.Show(treeProjects, e.Location)
        End Select
    End Sub

    Private Sub treeProjects_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles treeProjects.MouseDoubleClick
        Dim node As TreeNodeAdv = treeProjects.GetNodeAtPoint(e.Location)
        If node Is Nothing OrElse NodeProject(node) Is Nothing OrElse e.Button <> MouseButtons.Left Then Exit Sub
        Dim thePage As Page = NodePage(node)
        If thePage IsNot Nothing Then OpenPage(thePage)
    End Sub

    Private Sub treeProjects_MouseMove(sender As Object, e As MouseEventArgs) Handles treeProjects.MouseMove
        ' A page's join shows in the status bar while the mouse is over its node.
        Dim node As TreeNodeAdv = treeProjects.GetNodeAtPoint(e.Location)
        If node IsNot Nothing AndAlso node.HelpText <> "" Then SetStatusInfo(node.Text & " - " & node.HelpText)
    End Sub

    Private Sub btnProjectsExpand_Click(sender As Object, e As EventArgs) Handles btnProjectsExpand.Click
        treeProjects.ExpandAll()
    End Sub

    Private Sub btnProjectsCollapse_Click(sender As Object, e As EventArgs) Handles btnProjectsCollapse.Click
        treeProjects.CollapseAll()
    End Sub

    Private Sub mnuProjectExpand_Click(sender As Object, e As EventArgs) Handles mnuProjectExpand.Click
        treeProjects.SelectedNode.ExpandAll()
    End Sub

    Private Sub mnuProjectCollapse_Click(sender As Object, e As EventArgs) Handles mnuProjectCollapse.Click
        treeProjects.SelectedNode.Collapse(False)
    End Sub

    ''' <summary>
    ''' Sorts once a change is done; while a node's name is edited it waits.
    ''' </summary>
    Private Sub timerNodeSort_Tick(sender As Object, e As EventArgs) Handles timerNodeSort.Tick
        If EditingTreeNode Then Exit Sub
        timerNodeSort.Stop()
        btnProjectsSort_Click(btnProjectsSort, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Started by DragOver on a new node: a node hovered for the interval opens.
    ''' </summary>
    Private Sub timerNodeExpand_Tick(sender As Object, e As EventArgs) Handles timerNodeExpand.Tick
        timerNodeExpand.Stop()
        If dragNodeOld IsNot Nothing Then dragNodeOld.Expand()
    End Sub

#End Region

#Region "Tree drag and drop"

    ''' <summary>
    ''' Pages and subpages can be dragged: into a folder or the project node, a subpage also onto a
    ''' page orientation or onto an open page.
    ''' </summary>
    Private Sub treeProjects_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles treeProjects.ItemDrag
        ' The item is the array of the nodes dragged.
        Dim node As TreeNodeAdv = CType(e.Item, TreeNodeAdv())(0)
        If NodeKind(node) = "page" Or NodeKind(node) = "subpage" Then
            treeProjects.DoDragDrop(node, DragDropEffects.Copy Or DragDropEffects.Move Or DragDropEffects.Link)
        End If
    End Sub

    Private Function CanDrop(ByVal dragged As TreeNodeAdv, ByVal target As TreeNodeAdv) As Boolean
        If dragged Is Nothing OrElse target Is Nothing OrElse NodeProject(dragged) IsNot NodeProject(target) Then Return False
        Select Case NodeKind(target)
            Case "project", "folder"
                Return (NodeKind(dragged) = "page" Or NodeKind(dragged) = "subpage") AndAlso target IsNot dragged.Parent
            Case "portrait", "landscape"
                Return NodeKind(dragged) = "subpage"
        End Select
        Return False
    End Function

    Private Sub treeProjects_DragOver(sender As Object, e As DragEventArgs) Handles treeProjects.DragOver
        Dim target As TreeNodeAdv = treeProjects.GetNodeAtPoint(treeProjects.PointToClient(New Point(e.X, e.Y)))
        If target IsNot dragNodeOld Then
            ' The node under the mouse is highlighted, and opens when hovered long enough.
            dragNodeOld = target
            timerNodeExpand.Stop()
            If target IsNot Nothing Then
                treeProjects.SelectedNode = target
                timerNodeExpand.Start()
            End If
        End If
        If CanDrop(TryCast(e.Data.GetData(GetType(TreeNodeAdv)), TreeNodeAdv), target) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub treeProjects_DragDrop(sender As Object, e As DragEventArgs) Handles treeProjects.DragDrop
        timerNodeExpand.Stop()
        dragNodeOld = Nothing
        Dim dragged As TreeNodeAdv = TryCast(e.Data.GetData(GetType(TreeNodeAdv)), TreeNodeAdv)
        Dim target As TreeNodeAdv = treeProjects.GetNodeAtPoint(treeProjects.PointToClient(New Point(e.X, e.Y)))
        If Not CanDrop(dragged, target) Then Exit Sub
        Dim proj As Project = NodeProject(target)

        If NodeKind(target) = "portrait" Or NodeKind(target) = "landscape" Then
            ' Places the subpage at the page's top left.
            Dim pg As Page = NodePage(target)
            If pg.GetSubpage(dragged.Text) IsNot Nothing Then Exit Sub
            Dim sgo As GUISubpage = pg.AddSubpage(proj.GetSubpage(dragged.Text), 0, 0, False)
            sgo.Visible = True
            pg.SubpageReferenceChanged(sgo, True)
            If pg.IsOpen Then pg.UpdateUI()
            proj.SaveSnapshot("Add Subpage To Page")
        Else
            ' Into a folder, or out of folders onto the project node.
            Dim folderName As String = If(NodeKind(target) = "folder", target.Text, "")
            If NodeKind(dragged) = "subpage" Then
                proj.GetSubpage(dragged.Text).Folder = folderName
            Else
                proj.GetPage(dragged.Text, "portrait").Folder = folderName
                proj.GetPage(dragged.Text, "landscape").Folder = folderName
            End If
            dragged.Remove()
            target.Nodes.Add(dragged)
            target.Expand()
            proj.SaveSnapshot("Move To Folder")
        End If
        timerNodeSort.Start()
    End Sub

#End Region

#Region "Pages and subpages"

    Private Sub btnNewPage_Click(sender As Object, e As EventArgs) Handles btnNewPage.Click, btnProjectsNewPage.Click
        Dim pages() As Page = currentProject.AddPage("Page" & latestPage)
        latestPage += 1
        AddToSelectedFolder(pages)
    End Sub

    Private Sub btnNewSubpage_Click(sender As Object, e As EventArgs) Handles btnNewSubpage.Click, btnProjectsNewSubpage.Click
        AddToSelectedFolder(currentProject.AddSubpage("Subpage" & (currentProject.SubpageList.Count + 1), 300, 200))
        currentProject.SaveSnapshot("Add Subpage")
    End Sub

    ''' <summary>
    ''' Puts new pages or a subpage into the selected folder and shows them in the tree.
    ''' </summary>
    Private Sub AddToSelectedFolder(ByVal ParamArray pages() As Page)
        Dim sel As TreeNodeAdv = treeProjects.SelectedNode
        If sel IsNot Nothing AndAlso NodeProject(sel) Is currentProject AndAlso NodeKind(sel) = "folder" Then
            For Each pg As Page In pages
                pg.Folder = sel.Text
            Next
        End If
        Dim projNode As TreeNodeAdv = BuildProjectNode(currentProject)
        treeProjects.EnsureVisibleSelectedNode = True
        treeProjects.SelectedNode = FindNode(pages(0).Name, projNode)
        timerNodeSort.Start()
    End Sub

    Private Sub mnuPageProperties_Click(sender As Object, e As EventArgs) Handles mnuPageProperties.Click, mnuPageOrientationProperties.Click
        Dim thePage As Page = NodePage(treeProjects.SelectedNode)
        Dim proj As Project = thePage.GetProject()
        Dim dlg As New PageProperties
        dlg.Page = thePage
        dlg.Reload()
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        If thePage.Name <> dlg.txtPageName.Text Then
            Dim pgNode As TreeNodeAdv = FindNode(thePage.Name, FindNodeByName(proj.FullName, Nothing))
            If Not proj.RenamePage(thePage.Name, dlg.txtPageName.Text) Then
                MsgBox("A page with the same name already exists in this project.")
                Exit Sub
            End If
            pgNode.Text = thePage.Name
        End If
        For Each pg As Page In New Page() {proj.GetPage(thePage.Name, "portrait"), proj.GetPage(thePage.Name, "landscape")}
            pg.Join = dlg.txtPageJoin.Text
            pg.Theme = proj.GetTheme(If(pg.Orientation = "portrait", dlg.cboPortraitTheme, dlg.cboLandscapeTheme).SelectedItem)
            pg.Transition = dlg.cboTransitions.SelectedItem
            pg.TransitionSubtype = dlg.cboSubType.SelectedItem
            Double.TryParse(dlg.txtTime.Text, NumberStyles.Float, CultureInfo.InvariantCulture, pg.TransitionTime)
            pg.TransitionEaseIn = dlg.chkEaseIn.Checked
            pg.TransitionEaseOut = dlg.chkEaseOut.Checked
            If pg.IsOpen Then pg.RedrawPageBackground()
        Next
        FindNode(thePage.Name, FindNodeByName(proj.FullName, Nothing)).HelpText = If(dlg.txtPageJoin.Text <> "0", "Join: " & dlg.txtPageJoin.Text, "")
        If dlg.chkStartPage.Checked Then
            proj.SetStartPage(thePage)
        ElseIf thePage.StartUp Then
            proj.SetStartPage(Nothing)
        End If
        proj.SaveSnapshot("Edit Page Properties")
    End Sub

    ''' <summary>
    ''' Edits a copy of the subpage and writes name, size, clip and theme back.
    ''' </summary>
    Private Sub mnuSubpageProperties_Click(sender As Object, e As EventArgs) Handles mnuSubpageProperties.Click
        Dim node As TreeNodeAdv = treeProjects.SelectedNode
        Dim sp As Subpage = NodePage(node)
        Dim proj As Project = sp.GetProject()
        Dim dlg As New SubpageProperties
        dlg.SubpageObject = sp
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        Dim edited As Subpage = dlg.SubpageObject
        If edited.Name <> sp.Name AndAlso Not RenameNode(node, edited.Name) Then Exit Sub
        sp.Width = edited.Width
        sp.Height = edited.Height
        sp.Clip = edited.Clip
        sp.Theme = proj.GetTheme(dlg.cboTheme.SelectedItem)
        sp.PageNeedsRedrawing = True
        If sp.IsOpen Then sp.UpdateUI()
        proj.RedrawPageForms(sp.Name)
        proj.SaveSnapshot("Edit Subpage Properties")
    End Sub

    ''' <summary>
    ''' The dialog edits a clone, which then takes the reference's place on the page.
    ''' </summary>
    Private Sub mnuSubpageReferenceProperties_Click(sender As Object, e As EventArgs) Handles mnuSubpageReferenceProperties.Click
        Dim node As TreeNodeAdv = treeProjects.SelectedNode
        Dim pg As Page = NodePage(node.Parent)
        Dim sgo As GUISubpage = NodeReference(node)
        Dim dlg As New SubpageReferenceProperties
        dlg.SubpageObject = sgo
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        Dim edited As GUISubpage = dlg.SubpageObject
        Dim index As Integer = pg.Order.IndexOf(sgo)
        pg.Order.RemoveAt(index)
        pg.Order.Insert(index, edited)
        System.Windows.Controls.Panel.SetZIndex(edited, System.Windows.Controls.Panel.GetZIndex(sgo))
        pg.SubpageList(pg.SubpageList.IndexOf(sgo)) = edited
        ShowReference(node, edited)
        If pg.IsOpen Then pg.UpdateUI()
        pg.GetProject().SaveSnapshot("Edit Subpage Reference")
    End Sub

    Private Sub mnuSubpageVisible_Click(sender As Object, e As EventArgs) Handles mnuSubpageVisible.Click
        Dim node As TreeNodeAdv = treeProjects.SelectedNode
        Dim pg As Page = NodePage(node.Parent)
        Dim sgo As GUISubpage = NodeReference(node)
        sgo.Visible = Not sgo.Visible
        ShowReference(node, sgo)
        If pg.IsOpen Then
            sgo.RedrawSubPage()
            pg.UpdateUI()
        End If
        pg.GetProject().SaveSnapshot("Subpage Visibility")
    End Sub

    Private Sub mnuSubpageOpen_Click(sender As Object, e As EventArgs) Handles mnuSubpageOpen.Click
        OpenPage(NodePage(treeProjects.SelectedNode))
    End Sub

    ''' <summary>
    ''' Timers of one page orientation or of a subpage, edited as the page editor edits them.
    ''' </summary>
    Private Sub mnuPageTimers_Click(sender As Object, e As EventArgs) Handles mnuPageTimers.Click, mnuSubpageTimers.Click
        Dim thePage As Page = NodePage(treeProjects.SelectedNode)
        Dim PT As New frmTimerProperties
        If TypeOf thePage Is Subpage Then
            PT.lblPageName.Text = "Subpage Name: " & thePage.Name
            PT.lblPageOrientation.Text = ""
        Else
            PT.lblPageName.Text = "Page Name: " & thePage.Name
            PT.lblPageOrientation.Text = "Page Orientation: " & StrConv(thePage.Orientation, VbStrConv.ProperCase)
        End If
        PT.Timers = thePage.Timers
        PT.UpdateGrid()
        If PT.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        thePage.Timers.Clear()
        For Each row As DataGridViewRow In PT.gridTimers.Rows
            Dim timerJoin As Integer
            ' Rows whose join is empty or not a whole number are skipped.
            If Not Integer.TryParse(CStr(row.Cells(0).Value), timerJoin) Then Continue For
            If timerJoin > 0 AndAlso Not row.Cells(3).Value.ToString() = "None" Then
                Dim pTmr As New PageTimer
                pTmr.Join = timerJoin
                pTmr.Interval = row.Cells(1).Value
                pTmr.RepeatCount = row.Cells(2).Value
                If row.Cells(3).Value.ToString().StartsWith("Macro:") Then
                    pTmr.Macro = currentProject.GetMacro(row.Cells(3).Value.ToString().Substring(7))
                Else
                    pTmr.Command = currentProject.GetCommand(row.Cells(3).Value.ToString().Substring(row.Cells(3).Value.ToString().IndexOf(":") + 2))
                End If
                thePage.Timers.Add(pTmr)
            End If
        Next
        UpdateTimersIcon(thePage)
        currentProject.Saved = False
    End Sub

    ''' <summary>
    ''' Renames the project, page, subpage or folder a node stands for, and the node. False, after
    ''' a message, when the name is taken.
    ''' </summary>
    Private Function RenameNode(ByVal node As TreeNodeAdv, ByVal newName As String) As Boolean
        Dim proj As Project = NodeProject(node)
        Dim oldName As String = node.Text
        Dim done As Boolean = False
        ' Page, subpage and folder names are made as AddPage and the loader make them.
        newName = If(NodeKind(node) = "project", newName.Trim, MakeAlphaNumeric(newName))
        Select Case NodeKind(node)
            Case "project"
                done = proj.Rename(newName)
            Case "page"
                done = proj.RenamePage(oldName, newName)
            Case "subpage"
                done = proj.RenameSubpage(oldName, newName)
                If done Then
                    For Each n As TreeNodeAdv In FindNodesByName(oldName, FindNodeByName(proj.FullName, Nothing))
                        n.Tag = newName
                        n.Text = newName & n.Text.Substring(oldName.Length)
                    Next
                End If
            Case "folder"
                done = proj.RenameFolder(oldName, newName)
                If done Then proj.GetFolder(oldName).Name = newName
        End Select
        If Not done Then
            MsgBox("The name '" & newName & "' cannot be used: it is empty or already taken.")
            Return False
        End If
        node.Text = newName
        timerNodeSort.Start()
        Return True
    End Function

    Private Sub mnuRename_Click(sender As Object, e As EventArgs) Handles mnuRenamePage.Click, mnuRenameSubpage.Click, mnuRenameProject.Click
        treeProjects.BeginEdit()
    End Sub

    ''' <summary>
    ''' Only projects, folders, pages and subpages are renamed in the tree.
    ''' </summary>
    Private Sub treeProjects_BeforeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles treeProjects.BeforeLabelEdit
        Select Case NodeKind(e.Node)
            Case "project", "folder", "page", "subpage"
                EditingTreeNode = True
                renamedNode = e.Node.Text
            Case Else
                e.CancelEdit = True
        End Select
    End Sub

    ''' <summary>
    ''' The edit itself never sets the text: RenameNode does, with the name the project took.
    ''' </summary>
    Private Sub treeProjects_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles treeProjects.AfterLabelEdit
        EditingTreeNode = False
        e.CancelEdit = True
        If e.Label IsNot Nothing AndAlso e.Label <> renamedNode Then RenameNode(e.Node, e.Label)
    End Sub

    Private Sub mnuDeletePage_Click(sender As Object, e As EventArgs) Handles mnuDeletePage.Click
        Dim node As TreeNodeAdv = treeProjects.SelectedNode
        If MsgBox("Are you sure you want to delete the page '" & node.Text & "'?", MsgBoxStyle.YesNo, "Delete Page?") = MsgBoxResult.Yes Then
            NodeProject(node).DeletePage(node.Text)
            node.Remove()
            If Not ProjectPagesOpen() Then PageSelected(False)
        End If
    End Sub

    Private Sub mnuDeleteSubpage_Click(sender As Object, e As EventArgs) Handles mnuDeleteSubpage.Click
        Dim node As TreeNodeAdv = treeProjects.SelectedNode
        If MsgBox("Are you sure you want to delete the subpage '" & node.Text & "' and every reference to it?", MsgBoxStyle.YesNo, "Delete Subpage?") = MsgBoxResult.Yes Then
            NodeProject(node).DeleteSubpage(node.Text)
            node.Remove()
            If Not ProjectPagesOpen() Then PageSelected(False)
        End If
    End Sub

#End Region

#Region "Copy and paste"

    Private Sub mnuCopyPage_Click(sender As Object, e As EventArgs) Handles mnuCopyPage.Click
        Dim proj As Project = NodeProject(treeProjects.SelectedNode)
        m_CopiedPagePortrait = proj.GetPage(treeProjects.SelectedNode.Text, "portrait")
        m_CopiedPageLandscape = proj.GetPage(treeProjects.SelectedNode.Text, "landscape")
        m_CopiedSubPage = Nothing
        m_CopiedProject = proj
    End Sub

    Private Sub mnuCopySubpage_Click(sender As Object, e As EventArgs) Handles mnuCopySubpage.Click
        m_CopiedSubPage = NodePage(treeProjects.SelectedNode)
        m_CopiedPagePortrait = Nothing
        m_CopiedPageLandscape = Nothing
        m_CopiedProject = NodeProject(treeProjects.SelectedNode)
    End Sub

    Private Sub mnuCopySubpageRef_Click(sender As Object, e As EventArgs) Handles mnuCopySubpageRef.Click
        m_CopiedSubPageRef = NodeReference(treeProjects.SelectedNode).Clone
        m_CopiedProject = NodeProject(treeProjects.SelectedNode)
    End Sub

    ''' <summary>
    ''' Pastes the copied page (both orientations) or subpage into the project, or into the
    ''' folder right-clicked, under a free name. From another project its themes come along.
    ''' </summary>
    Private Sub mnuPaste_Click(sender As Object, e As EventArgs) Handles mnuPaste.Click, mnuFolderPaste.Click
        Dim node As TreeNodeAdv = treeProjects.SelectedNode
        Dim proj As Project = NodeProject(node)
        If m_CopiedProject IsNot proj Then
            For Each th As Theme In m_CopiedProject.ThemeList
                proj.PasteTheme(th, True, True)
            Next
        End If
        Dim pasted() As Page
        If m_CopiedSubPage IsNot Nothing Then
            pasted = New Page() {proj.AddSubpage(m_CopiedSubPage.Name, m_CopiedSubPage.Width, m_CopiedSubPage.Height)}
            CopyPageContent(m_CopiedSubPage, pasted(0))
            proj.SaveSnapshot("Paste Subpage")
        Else
            pasted = proj.AddPage(m_CopiedPagePortrait.Name, False, False)
            CopyPageContent(m_CopiedPagePortrait, pasted(0))
            CopyPageContent(m_CopiedPageLandscape, pasted(1))
            proj.SaveSnapshot("Paste Page")
        End If
        For Each pg As Page In pasted
            If NodeKind(node) = "folder" Then pg.Folder = node.Text
        Next
        BuildProjectNode(proj)
        treeProjects.SelectedNode = FindNode(pasted(0).Name, FindNodeByName(proj.FullName, Nothing))
        timerNodeSort.Start()
    End Sub

    ''' <summary>
    ''' Gives dst the settings, timers, gestures and clones of the objects of src.
    ''' </summary>
    Private Sub CopyPageContent(ByVal src As Page, ByVal dst As Page)
        dst.Join = src.Join
        dst.Theme = src.Theme
        dst.Tags = src.Tags
        dst.Clip = src.Clip
        dst.Transition = src.Transition
        dst.TransitionSubtype = src.TransitionSubtype
        dst.TransitionTime = src.TransitionTime
        dst.TransitionEaseIn = src.TransitionEaseIn
        dst.TransitionEaseOut = src.TransitionEaseOut
        dst.Timers.AddRange(src.Timers)
        For Each g As QuameDex.Gesture In src.Gestures
            dst.Gestures.Add(g.Clone)
        Next
        For Each obj As GUIObject In src.Order
            Dim newObj As GUIObject = obj.Clone
            newObj.OwnerPage = dst
            dst.Order.Add(newObj)
            System.Windows.Controls.Panel.SetZIndex(newObj, dst.Order.Count - 1)
            If TypeOf newObj Is GUISubpage Then dst.SubpageList.Add(newObj)
        Next
    End Sub

    ''' <summary>
    ''' Places the copied subpage reference on the right-clicked page orientation, unless that page
    ''' holds the subpage already.
    ''' </summary>
    Private Sub mnuPasteSubpageRef_Click(sender As Object, e As EventArgs) Handles mnuPasteSubpageRef.Click
        Dim pg As Page = NodePage(treeProjects.SelectedNode)
        If pg.GetSubpage(m_CopiedSubPageRef.Subpage.Name) IsNot Nothing Then Exit Sub
        Dim sgo As GUISubpage = m_CopiedSubPageRef.Clone
        sgo.OwnerPage = pg
        pg.Order.Add(sgo)
        System.Windows.Controls.Panel.SetZIndex(sgo, pg.Order.Count - 1)
        pg.SubpageReferenceChanged(sgo, True)
        If pg.IsOpen Then pg.UpdateUI()
        pg.GetProject().SaveSnapshot("Paste Subpage Reference")
    End Sub

#End Region

End Class
