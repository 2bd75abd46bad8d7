Imports QuameDex
Imports System.Text.RegularExpressions

''' <summary>
''' Tree of the current project's systems (with their commands and feedback, grouped by folder) and
''' macros. Commands and macros are dragged from here onto buttons and sliders.
''' </summary>
Public Class frmSystemManager

    Public Sub New()
        InitializeComponent()
        ' Index 0 stays blank, so nodes without a system icon show none. SystemsModule adds the
        ' system icons after it.
        imagesTree.Images.Add(New Bitmap(16, 16))
    End Sub

#Region "Tree"
    Public Sub UpdateCommandTree()
        ' The expanded nodes are opened again after the rebuild.
        Dim expanded As New List(Of String)
        For Each n As TreeNode In AllNodes(treeSystems.Nodes)
            If n.IsExpanded Then expanded.Add(n.FullPath)
        Next

        treeSystems.BeginUpdate()
        treeSystems.Nodes.Clear()
        If currentProject IsNot Nothing Then
            For Each sys As JSONSystem In currentProject.SystemList
                Dim sysNode As TreeNode = treeSystems.Nodes.Add(sys.Name)
                sysNode.Tag = sys
                If ImageListIndex.ContainsKey(sys.ID) Then
                    sysNode.ImageIndex = ImageListIndex(sys.ID)
                    sysNode.SelectedImageIndex = sysNode.ImageIndex
                End If

                Dim commands As List(Of SystemCommand) = sys.Commands.GetRange(0, sys.Commands.Count)
                commands.Sort()
                Dim cmdNode As TreeNode = sysNode.Nodes.Add("Commands")
                For Each cmd As SystemCommand In commands
                    FolderNode(cmdNode, cmd.FolderName).Nodes.Add(ItemNode(cmd.Name, cmd))
                Next

                Dim feedback As List(Of SystemFeedback) = sys.Feedback.GetRange(0, sys.Feedback.Count)
                feedback.Sort()
                Dim fbNode As TreeNode = sysNode.Nodes.Add("Feedback")
                For Each fb As SystemFeedback In feedback
                    FolderNode(fbNode, fb.FolderName).Nodes.Add(ItemNode(fb.Name, fb))
                Next
            Next

            Dim macros As List(Of SystemMacro) = currentProject.MacroList.GetRange(0, currentProject.MacroList.Count)
            macros.Sort()
            Dim macroNode As TreeNode = treeSystems.Nodes.Add("Macros")
            For Each m As SystemMacro In macros
                macroNode.Nodes.Add(ItemNode(m.Name, m))
            Next
        End If

        For Each n As TreeNode In AllNodes(treeSystems.Nodes)
            If expanded.Contains(n.FullPath) Then n.Expand()
        Next
        treeSystems.EndUpdate()
    End Sub

    Private Function ItemNode(text As String, item As Object) As TreeNode
        Dim n As New TreeNode(text)
        n.Tag = item
        Return n
    End Function

    ''' <summary>
    ''' The node an item goes under: the group itself, or the folder node of that name in it.
    ''' </summary>
    Private Function FolderNode(groupNode As TreeNode, folderName As String) As TreeNode
        If folderName = "" Then Return groupNode
        For Each n As TreeNode In groupNode.Nodes
            If n.Tag Is Nothing AndAlso n.Text = folderName Then Return n
        Next
        Return groupNode.Nodes.Add(folderName)
    End Function

    Private Function AllNodes(nodes As TreeNodeCollection) As List(Of TreeNode)
        Dim result As New List(Of TreeNode)
        For Each n As TreeNode In nodes
            result.Add(n)
            result.AddRange(AllNodes(n.Nodes))
        Next
        Return result
    End Function

    ''' <summary>
    ''' The system the selected node belongs to, or the first system when none is selected.
    ''' </summary>
    Private Function SelectedSystem() As JSONSystem
        Dim n As TreeNode = treeSystems.SelectedNode
        While n IsNot Nothing
            If TypeOf n.Tag Is JSONSystem Then Return n.Tag
            n = n.Parent
        End While
        If currentProject.SystemList.Count > 0 Then Return currentProject.SystemList(0)
        Return Nothing
    End Function

    Private Sub Changed(snapshotName As String)
        currentProject.SaveSnapshot(snapshotName)
        UpdateCommandTree()
    End Sub

    Private Sub treeSystems_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles treeSystems.ItemDrag
        Dim item As Object = CType(e.Item, TreeNode).Tag
        If TypeOf item Is SystemCommand OrElse TypeOf item Is SystemMacro Then
            treeSystems.DoDragDrop(item, DragDropEffects.Link)
        End If
    End Sub

    Private Sub treeSystems_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles treeSystems.NodeMouseDoubleClick
        If e.Node.Tag IsNot Nothing Then EditItem(e.Node.Tag)
    End Sub

    Private Sub treeSystems_KeyDown(sender As Object, e As KeyEventArgs) Handles treeSystems.KeyDown
        If e.KeyCode = Keys.Delete Then btnDelete.PerformClick()
        If e.KeyCode = Keys.Enter Then btnEdit.PerformClick()
    End Sub
#End Region

#Region "Add, edit, delete"
    Private Sub mnuAddSystem_Click(sender As Object, e As EventArgs) Handles mnuAddSystem.Click
        If currentProject Is Nothing Then Return
        Dim newSystem As JSONSystem = EditSystem(New JSONSystem, New JSONSystem)
        If newSystem IsNot Nothing Then
            currentProject.SystemList.Add(newSystem)
            Changed("Add New System")
        End If
    End Sub

    Private Sub mnuAddCommand_Click(sender As Object, e As EventArgs) Handles mnuAddCommand.Click
        If currentProject Is Nothing Then Return
        Dim sys As JSONSystem = SelectedSystem()
        If sys Is Nothing Then
            MsgBox("Please add a system first.")
            Return
        End If
        Dim cmd As New SystemCommand
        cmd.System = sys.Name
        If EditCommand(cmd) Then Changed("Add New Command")
    End Sub

    Private Sub mnuAddFeedback_Click(sender As Object, e As EventArgs) Handles mnuAddFeedback.Click
        If currentProject Is Nothing Then Return
        Dim sys As JSONSystem = SelectedSystem()
        If sys Is Nothing Then
            MsgBox("Please add a system first.")
            Return
        End If
        Dim fb As New SystemFeedback
        fb.System = sys.Name
        If EditFeedback(fb) Then Changed("Add New Feedback")
    End Sub

    Private Sub mnuAddMacro_Click(sender As Object, e As EventArgs) Handles mnuAddMacro.Click
        If currentProject Is Nothing Then Return
        Dim m As New SystemMacro
        If EditMacroForm(m) Then
            currentProject.MacroList.Add(m)
            Changed("Add New Macro")
        End If
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        If treeSystems.SelectedNode IsNot Nothing AndAlso treeSystems.SelectedNode.Tag IsNot Nothing Then EditItem(treeSystems.SelectedNode.Tag)
    End Sub

    Private Sub EditItem(item As Object)
        If TypeOf item Is JSONSystem Then
            Dim original As JSONSystem = item
            Dim edited As JSONSystem = EditSystem(original, original.Clone())
            If edited Is Nothing Then Return
            ' The edited system is a new object of the chosen type; it keeps the original's
            ' commands, feedback and folders, which follow a change of name.
            edited.Commands = original.Commands
            edited.Feedback = original.Feedback
            edited.Folders = original.Folders
            For Each cmd As SystemCommand In edited.Commands
                cmd.System = edited.Name
            Next
            For Each fb As SystemFeedback In edited.Feedback
                fb.System = edited.Name
            Next
            For Each folder As SystemFolder In edited.Folders
                folder.System = edited.Name
            Next
            currentProject.SystemList(currentProject.SystemList.IndexOf(original)) = edited
            Changed("Edit System")
        ElseIf TypeOf item Is SystemCommand Then
            If EditCommand(item) Then Changed("Edit Command")
        ElseIf TypeOf item Is SystemFeedback Then
            If EditFeedback(item) Then Changed("Edit Feedback")
        ElseIf TypeOf item Is SystemMacro Then
            If EditMacroForm(item) Then Changed("Edit Macro")
        End If
    End Sub

    ''' <summary>
    ''' Shows the system properties for a copy of the system. Returns the edited system, or
    ''' Nothing when cancelled.
    ''' </summary>
    Private Function EditSystem(original As JSONSystem, copy As JSONSystem) As JSONSystem
        With FormSystemProperties
            .theOriginalSystem = original
            .theSystem = copy
            .Initialize()
            If .cboProtocol.SelectedIndex = -1 AndAlso .cboProtocol.Items.Count > 0 Then .cboProtocol.SelectedIndex = 0
            If .ShowDialog() = DialogResult.OK Then Return .theSystem
        End With
        Return Nothing
    End Function

    Private Function EditCommand(cmd As SystemCommand) As Boolean
        ' The form writes the stop macro choice straight into the command, so it is put back on
        ' cancel.
        Dim stopMacro As Boolean = cmd.StopMacro
        Dim stopMacroName As String = cmd.StopMacroName
        With FormCommandProperties
            .theCommand = cmd
            .Initialize()
            If .ShowDialog() <> DialogResult.OK Then
                cmd.StopMacro = stopMacro
                cmd.StopMacroName = stopMacroName
                Return False
            End If
            cmd.Name = .txtName.Text.Trim
            cmd.Value = .txtValue.Text
            cmd.Script = .txtScript.Text
            cmd.ScriptExecutesCommand = .chkScript.Checked
            If .chkEnable.Checked Then
                cmd.Target = "dasl".Chars(Math.Max(0, .cboJoinType.SelectedIndex)) & .txtJoinNumber.Text
                cmd.TargetValue = .txtTargetValue.Text
            Else
                cmd.Target = ""
                cmd.TargetValue = ""
            End If
            cmd.Hidden = .chkReadonly.Checked
            Dim sys As JSONSystem = .cboSystem.SelectedItem
            If Not sys.Commands.Contains(cmd) Then
                ' New, or moved to another system: it leaves the old system and its folder.
                Dim oldSystem As JSONSystem = currentProject.GetSystem(cmd.System)
                If oldSystem IsNot Nothing Then
                    oldSystem.Commands.Remove(cmd)
                    For Each folder As SystemFolder In oldSystem.Folders
                        folder.Commands.Remove(cmd)
                    Next
                End If
                cmd.FolderName = Nothing
                sys.Commands.Add(cmd)
            End If
            cmd.System = sys.Name
        End With
        Return True
    End Function

    Private Function EditFeedback(fb As SystemFeedback) As Boolean
        With FormFeedbackProperties
            .theFeedback = fb
            .Initialize()
            If .ShowDialog() <> DialogResult.OK Then Return False
            fb.Name = .txtName.Text
            fb.Value = .txtRegex.Text
            fb.List = Val(.txtListJoin.Text)
            Dim sys As JSONSystem = .cboSystem.SelectedItem
            If Not sys.Feedback.Contains(fb) Then
                Dim oldSystem As JSONSystem = currentProject.GetSystem(fb.System)
                If oldSystem IsNot Nothing Then
                    oldSystem.Feedback.Remove(fb)
                    For Each folder As SystemFolder In oldSystem.Folders
                        folder.Feedback.Remove(fb)
                    Next
                End If
                fb.FolderName = Nothing
                sys.Feedback.Add(fb)
            End If
            fb.System = sys.Name
        End With
        Return True
    End Function

    Private Function EditMacroForm(m As SystemMacro) As Boolean
        Using form As New frmMacroProperties
            form.Macro = m
            form.Reset()
            If form.ShowDialog() <> DialogResult.OK Then Return False
            m.Name = form.txtName.Text
            Dim commands As New List(Of SystemCommand)
            Dim delays As New List(Of Integer)
            For Each row As DataGridViewRow In form.gridCommands.Rows
                If row.IsNewRow OrElse row.Cells(1).Value Is Nothing Then Continue For
                ' The grid holds "System: Command" text.
                Dim cmd As SystemCommand = FindCommand(row.Cells(1).Value.ToString)
                If cmd Is Nothing Then Continue For
                commands.Add(cmd)
                delays.Add(CInt(Val(row.Cells(0).Value)))
            Next
            m.Commands = commands
            m.Delays = delays
        End Using
        Return True
    End Function

    Private Function FindCommand(systemAndName As String) As SystemCommand
        For Each sys As JSONSystem In currentProject.SystemList
            For Each cmd As SystemCommand In sys.Commands
                If sys.Name & ": " & cmd.Name = systemAndName Then Return cmd
            Next
        Next
        Return Nothing
    End Function

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If treeSystems.SelectedNode Is Nothing Then Return
        Dim item As Object = treeSystems.SelectedNode.Tag
        If item Is Nothing Then Return
        If MsgBox("Are you sure you want to delete '" & treeSystems.SelectedNode.Text & "'?", MsgBoxStyle.YesNo, "Delete Selected?") <> MsgBoxResult.Yes Then Return

        If TypeOf item Is JSONSystem Then
            currentProject.SystemList.Remove(item)
            Changed("Delete System")
        ElseIf TypeOf item Is SystemCommand Then
            Dim sys As JSONSystem = currentProject.GetSystem(item.System)
            sys.Commands.Remove(item)
            For Each folder As SystemFolder In sys.Folders
                folder.Commands.Remove(item)
            Next
            Changed("Delete Command")
        ElseIf TypeOf item Is SystemFeedback Then
            Dim sys As JSONSystem = currentProject.GetSystem(item.System)
            sys.Feedback.Remove(item)
            For Each folder As SystemFolder In sys.Folders
                folder.Feedback.Remove(item)
            Next
            Changed("Delete Feedback")
        ElseIf TypeOf item Is SystemMacro Then
            currentProject.MacroList.Remove(item)
            Changed("Delete Macro")
        End If
    End Sub
#End Region

#Region "Calls from plugins"
    ' With replace set, an item of the same name is replaced; without it, the new item is
    ' refused with a message.

    Public Sub AddSystem(newSystem As JSONSystem, Optional replace As Boolean = False)
        Dim existing As JSONSystem = currentProject.GetSystem(newSystem.Name)
        If existing IsNot Nothing Then
            If Not replace Then
                MsgBox("A system named '" & newSystem.Name & "' already exists.")
                Return
            End If
            currentProject.SystemList(currentProject.SystemList.IndexOf(existing)) = newSystem
        Else
            currentProject.SystemList.Add(newSystem)
        End If
        For Each cmd As SystemCommand In newSystem.Commands
            cmd.System = newSystem.Name
        Next
        For Each fb As SystemFeedback In newSystem.Feedback
            fb.System = newSystem.Name
        Next
        Changed("Add New System")
    End Sub

    ''' <summary>
    ''' Adds the system's commands and feedback to the system of the same name (replacing those
    ''' of the same name), or adds the whole system when there is none.
    ''' </summary>
    Public Sub AppendSystem(newSystem As JSONSystem)
        If currentProject.GetSystem(newSystem.Name) Is Nothing Then
            AddSystem(newSystem)
            Return
        End If
        For Each cmd As SystemCommand In newSystem.Commands
            cmd.System = newSystem.Name
            PutCommand(cmd, True)
        Next
        For Each fb As SystemFeedback In newSystem.Feedback
            fb.System = newSystem.Name
            PutFeedback(fb, True)
        Next
        Changed("Add New System")
    End Sub

    Public Sub AddCommand(newCommand As SystemCommand, Optional replace As Boolean = False)
        If PutCommand(newCommand, replace) Then Changed("Add New Command")
    End Sub

    Public Sub AddFeedback(newFeedback As SystemFeedback, Optional replace As Boolean = False)
        If PutFeedback(newFeedback, replace) Then Changed("Add New Feedback")
    End Sub

    Public Sub AddMacro(newMacro As SystemMacro, Optional replace As Boolean = False)
        If PutMacro(newMacro, replace) Then Changed("Add New Macro")
    End Sub

    Public Sub AddMacros(newMacros As List(Of SystemMacro), Optional replace As Boolean = False)
        For Each m As SystemMacro In newMacros
            PutMacro(m, replace)
        Next
        Changed("Add New Macro")
    End Sub

    ''' <summary>
    ''' Finds the macro by its current name and gives it the new macro's name, commands and
    ''' delays, so objects using it keep it. A name that is not found adds the new macro.
    ''' </summary>
    Public Sub EditMacro(existingMacro As String, newMacro As SystemMacro)
        Dim m As SystemMacro = currentProject.GetMacro(existingMacro)
        If m Is Nothing Then
            currentProject.MacroList.Add(newMacro)
        Else
            m.Name = newMacro.Name
            m.Commands = newMacro.Commands
            m.Delays = newMacro.Delays
        End If
        Changed("Edit Macro")
    End Sub

    Private Function PutCommand(cmd As SystemCommand, replace As Boolean) As Boolean
        Dim sys As JSONSystem = currentProject.GetSystem(cmd.System)
        If sys Is Nothing Then
            MsgBox("The command '" & cmd.Name & "' belongs to the system '" & cmd.System & "', which is not in the project.")
            Return False
        End If
        Dim existing As SystemCommand = currentProject.GetCommand(cmd.Name)
        If existing IsNot Nothing Then
            If Not replace Then
                MsgBox("A command named '" & cmd.Name & "' already exists.")
                Return False
            End If
            Dim oldSystem As JSONSystem = currentProject.GetSystem(existing.System)
            oldSystem.Commands.Remove(existing)
            For Each folder As SystemFolder In oldSystem.Folders
                folder.Commands.Remove(existing)
            Next
        End If
        sys.Commands.Add(cmd)
        If cmd.FolderName <> "" Then GetFolder(sys, cmd.FolderName).Commands.Add(cmd)
        Return True
    End Function

    Private Function PutFeedback(fb As SystemFeedback, replace As Boolean) As Boolean
        Dim sys As JSONSystem = currentProject.GetSystem(fb.System)
        If sys Is Nothing Then
            MsgBox("The feedback '" & fb.Name & "' belongs to the system '" & fb.System & "', which is not in the project.")
            Return False
        End If
        Dim existing As SystemFeedback = currentProject.GetFeedback(fb.Name)
        If existing IsNot Nothing Then
            If Not replace Then
                MsgBox("A feedback item named '" & fb.Name & "' already exists.")
                Return False
            End If
            Dim oldSystem As JSONSystem = currentProject.GetSystem(existing.System)
            oldSystem.Feedback.Remove(existing)
            For Each folder As SystemFolder In oldSystem.Folders
                folder.Feedback.Remove(existing)
            Next
        End If
        sys.Feedback.Add(fb)
        If fb.FolderName <> "" Then GetFolder(sys, fb.FolderName).Feedback.Add(fb)
        Return True
    End Function

    Private Function PutMacro(m As SystemMacro, replace As Boolean) As Boolean
        Dim existing As SystemMacro = currentProject.GetMacro(m.Name)
        If existing IsNot Nothing Then
            If Not replace Then
                MsgBox("A macro named '" & m.Name & "' already exists.")
                Return False
            End If
            currentProject.MacroList(currentProject.MacroList.IndexOf(existing)) = m
        Else
            currentProject.MacroList.Add(m)
        End If
        Return True
    End Function

    Private Function GetFolder(sys As JSONSystem, folderName As String) As SystemFolder
        For Each folder As SystemFolder In sys.Folders
            If folder.Name = folderName Then Return folder
        Next
        Dim newFolder As New SystemFolder
        newFolder.Name = folderName
        newFolder.System = sys.Name
        sys.Folders.Add(newFolder)
        Return newFolder
    End Function
#End Region

#Region "Find and replace"
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        If currentProject Is Nothing Then Return
        With FormSearchReplace
            .cboFind.Items.Clear()
            For Each s As String In My.Settings.RecentFinds
                .cboFind.Items.Add(s)
            Next
            .cboReplace.Items.Clear()
            For Each s As String In My.Settings.RecentReplaces
                .cboReplace.Items.Add(s)
            Next
            If .ShowDialog() <> DialogResult.OK OrElse .cboFind.Text = "" Then Return
            Dim find As String = .cboFind.Text
            Dim replaceWith As String = .cboReplace.Text
            AddRecent(My.Settings.RecentFinds, find)
            AddRecent(My.Settings.RecentReplaces, replaceWith)

            Dim count As Integer = 0
            Dim useRegex As Boolean = .chkRegex.Checked
            ' Returns the text with every match replaced, counting the texts that changed.
            Dim replaceIn = Function(text As String) As String
                                If text Is Nothing Then Return text
                                Dim result As String
                                If useRegex Then
                                    result = Regex.Replace(text, find, replaceWith)
                                Else
                                    result = text.Replace(find, replaceWith)
                                End If
                                If result <> text Then count += 1
                                Return result
                            End Function

            For Each sys As JSONSystem In currentProject.SystemList
                If .chkSystemName.Checked Then
                    sys.Name = replaceIn(sys.Name)
                    For Each cmd As SystemCommand In sys.Commands
                        cmd.System = sys.Name
                    Next
                    For Each fb As SystemFeedback In sys.Feedback
                        fb.System = sys.Name
                    Next
                    For Each folder As SystemFolder In sys.Folders
                        folder.System = sys.Name
                    Next
                End If
                If .chkFolders.Checked Then
                    For Each folder As SystemFolder In sys.Folders
                        folder.Name = replaceIn(folder.Name)
                        For Each cmd As SystemCommand In folder.Commands
                            cmd.FolderName = folder.Name
                        Next
                        For Each fb As SystemFeedback In folder.Feedback
                            fb.FolderName = folder.Name
                        Next
                    Next
                End If
                For Each cmd As SystemCommand In sys.Commands
                    If .chkCommandName.Checked Then cmd.Name = replaceIn(cmd.Name)
                    If .chkCommandValue.Checked Then cmd.Value = replaceIn(cmd.Value)
                Next
                For Each fb As SystemFeedback In sys.Feedback
                    If .chkFeedbackName.Checked Then fb.Name = replaceIn(fb.Name)
                    If .chkFeedbackRegex.Checked Then fb.Value = replaceIn(fb.Value)
                Next
            Next
            If .chkMacroName.Checked Then
                For Each m As SystemMacro In currentProject.MacroList
                    m.Name = replaceIn(m.Name)
                Next
            End If

            If count > 0 Then Changed("Find & Replace")
            MsgBox(count & " item(s) changed.")
        End With
    End Sub

    Private Sub AddRecent(list As Specialized.StringCollection, text As String)
        list.Remove(text)
        list.Insert(0, text)
    End Sub
#End Region

End Class
