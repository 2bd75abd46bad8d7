' Lets the user build and edit button actions in a two-level tree beside a property grid. On load
' it builds sorted choice lists of project commands and macros, then fills the tree from Actions.
' Selecting an action node loads its fields into the grid and keeps the object in the grid's Tag,
' and each grid edit is written back to that object and to its node text. The add, delete and move
' handlers change Actions and the tree together so that a group node's index matches its group's
' position in Actions, which several handlers rely on. Every edit lands on the live objects as it
' is made, and OK and Cancel only set DialogResult.
Imports QuameDex
Imports PropertyGridEx

''' <summary>
''' This dialog edits the caller's Actions list. Each top-level node is a QuameDex.Action group, and
''' its children are that group's ActionPress and ActionRelease objects, with each node's Tag
''' holding its object.
''' </summary>
Public Class frmAdvancedActions
    ''' <summary>
    ''' Value type of the grid's "Action" item, so the grid can offer press or release as a choice;
    ''' changing it converts the selected object between ActionPress and ActionRelease.
    ''' </summary>
    Public Enum ActionTypesEnum
        OnPress
        OnRelease
    End Enum
    ''' <summary>
    ''' The list being edited. List is a reference type, so if the caller assigns its own list,
    ''' edits go straight into it with no copy kept for undo.
    ''' </summary>
    Public Actions As New List(Of QuameDex.Action)
    ''' <summary>
    ''' Choice lists for the grid's Command and Macro items, built once in Load. Entry 0 is "None",
    ''' which the change handler treats as clearing the reference.
    ''' </summary>
    Dim cmdList, macroList As List(Of String)

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only sets the result. Changes already written into Actions and its objects stay in place.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The choice lists must exist before any node can be selected, because AfterSelect hands them
    ''' to the grid as Choices.
    ''' </summary>
    Private Sub frmAdvancedActions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Build command lists
        cmdList = New List(Of String)
        cmdList.Add("None")
        ' GetRange makes a new list, so sorting it does not reorder the project's own SystemList.
        ' Sort uses the element type's default comparison.
        Dim tmp As List(Of JSONSystem) = CommonCode.currentProject.SystemList.GetRange(0, CommonCode.currentProject.SystemList.Count)
        tmp.Sort()
        For Each s As JSONSystem In tmp
            Dim commandsSorted As List(Of SystemCommand) = s.Commands.GetRange(0, s.Commands.Count)
            commandsSorted.Sort()
            For Each cmd As SystemCommand In commandsSorted
                ' Entries read like "Lights: Power On", and the Command handler parses the name
                ' back out of this same format.
                cmdList.Add(s.Name & ": " & cmd.Name)
            Next
        Next
        macroList = New List(Of String)
        macroList.Add("None")
        ' Sorted on a copy for the same reason as the system list, so the project's MacroList
        ' order is left as it is.
        Dim sortedMacros As List(Of SystemMacro) = CommonCode.currentProject.MacroList.GetRange(0, CommonCode.currentProject.MacroList.Count)
        sortedMacros.Sort()
        For Each m As SystemMacro In sortedMacros
            macroList.Add(m.Name)
        Next

        ' Get the actions defined so far and populate the tree
        updateTree()
    End Sub

    ''' <summary>
    ''' Discards every node and rebuilds from Actions. Group nodes follow Actions order, and within
    ''' a group all press nodes come before all release nodes.
    ''' </summary>
    Private Sub updateTree()
        treeActions.Nodes.Clear()
        For Each actionGroup As QuameDex.Action In Actions
            Dim treeActionGroup As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(actionGroup.ToString)
            ' Image 0 marks a group node and image 1 marks an action node, in this method and in
            ' every handler that creates nodes.
            treeActionGroup.LeftImageIndices = New Integer() {0} ' 16x16_actiongroup.png
            treeActionGroup.Tag = actionGroup

            For Each action As ActionPress In actionGroup.PressActions
                Dim treeAction As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(action.ToString)
                treeAction.LeftImageIndices = New Integer() {1} ' 16x16_action.png
                treeAction.Tag = action
                treeActionGroup.Nodes.Add(treeAction)
            Next
            For Each action As ActionRelease In actionGroup.ReleaseActions
                Dim treeAction As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(action.ToString)
                treeAction.LeftImageIndices = New Integer() {1} ' 16x16_action.png
                treeAction.Tag = action
                treeActionGroup.Nodes.Add(treeAction)
            Next
            treeActions.Nodes.Add(treeActionGroup)
        Next
    End Sub

    ''' <summary>
    ''' Appends a new group to the end of both Actions and the tree, which keeps the group node's
    ''' index equal to its position in the list.
    ''' </summary>
    Private Sub btnAddActionGroup_Click(sender As Object, e As EventArgs) Handles btnAddActionGroup.Click
        Dim action As New QuameDex.Action
        ' add first action by default
        Dim actionPress As New ActionPress
        ' A new group starts with one ActionPress, so it is never created empty.
        action.PressActions.Add(actionPress)
        Actions.Add(action)

        ' Layout is suspended while the group and child nodes are built and added, then resumed at
        ' the end.
        treeActions.SuspendLayout()
        Dim treeActionGroup As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(action.ToString)
        treeActionGroup.Tag = action
        treeActionGroup.LeftImageIndices = New Integer() {0} ' 16x16_actiongroup.png
        Dim treeAction As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(actionPress.ToString)
        treeAction.LeftImageIndices = New Integer() {1} ' 16x16_action.png
        treeAction.Tag = actionPress
        treeActionGroup.Nodes.Add(treeAction)
        treeActionGroup.Expand()
        treeActions.Nodes.Add(treeActionGroup)

        ' Selecting the group fires AfterSelect, which clears and disables the grid because a
        ' group's Tag is not an action.
        treeActions.SelectedNode = treeActionGroup
        treeActions.EnsureVisible(treeActionGroup)
        treeActions.Refresh()
        treeActions.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Adds a new ActionPress to the selected group, or to the parent group when an action node is
    ''' selected.
    ''' </summary>
    Private Sub btnAddAction_Click(sender As Object, e As EventArgs) Handles btnAddAction.Click
        If treeActions.SelectedNode Is Nothing Then Exit Sub

        Dim actionGroupNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim newAction As New ActionPress
        Dim treeAction As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim actionGroup As QuameDex.Action
        ' Action nodes sit at Level 2 and group nodes at Level 1, so an action's group is found
        ' through its parent node.
        If Me.treeActions.SelectedNode.Level = 2 Then
            ' The group is looked up by node index in Actions, which only works while tree order
            ' and list order match.
            actionGroup = Actions(treeActions.SelectedNode.Parent.Index)
            actionGroup.PressActions.Add(newAction)
            actionGroupNode = treeActions.SelectedNode.Parent
        Else
            actionGroup = Actions(treeActions.SelectedNode.Index)
            actionGroup.PressActions.Add(newAction)
            actionGroupNode = treeActions.SelectedNode
        End If

        ' The group's text is refreshed from its ToString after its contents change.
        actionGroupNode.Text = actionGroup.ToString

        treeAction = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(newAction.ToString)
        treeAction.LeftImageIndices = New Integer() {1} ' 16x16_action.png
        treeAction.Tag = newAction
        ' The new node is appended as the last child of the group node, after any existing press
        ' and release nodes.
        actionGroupNode.Nodes.Add(treeAction)

        ' Selecting the new node fires AfterSelect, so its fields show in the grid at once.
        treeActions.SelectedNode = treeAction
        treeActions.EnsureVisible(treeAction)
        actionGroupNode.Expand()
        treeActions.Refresh()
    End Sub

    ''' <summary>
    ''' Loads the selected action into the grid. The Tag type decides which set of items is shown,
    ''' and group nodes get an empty, disabled grid.
    ''' </summary>
    Private Sub treeActions_AfterSelect(sender As Object, e As EventArgs) Handles treeActions.AfterSelect
        If treeActions.SelectedNode Is Nothing Then Exit Sub
        Me.propsAction.Enabled = True
        If TypeOf (treeActions.SelectedNode.Tag) Is ActionPress Then
            Dim action As ActionPress = treeActions.SelectedNode.Tag
            With propsAction
                ' Show the properties of the action in the property grid for editing
                .Item.Clear()
                ' The enum value shows as OnPress. Changing it is handled in PropertyValueChanged
                ' as a conversion to ActionRelease.
                .Item.Add("Action", ActionTypesEnum.OnPress, False, " Action", "Select the action type for when the action will trigger.", True)
                ' Built as "System: Name", the same format as cmdList entries, so the current
                ' command matches one of the choices.
                If action.Command IsNot Nothing Then
                    .Item.Add("Command", action.Command.System & ": " & action.Command.Name, False, " Action", "Select the command to send when the action is triggered.", True)
                Else
                    .Item.Add("Command", "", False, " Action", "Select the command to send when the action is triggered.", True)
                End If
                ' Choices attach to the last added item, so this line must follow the Command Add
                ' directly.
                .Item(.Item.Count - 1).Choices = New CustomChoices(cmdList.ToArray, False)
                If action.Macro IsNot Nothing Then
                    .Item.Add("Macro", action.Macro.Name, False, " Action", "Select the macro to send when the action is triggered.", True)
                Else
                    .Item.Add("Macro", "", False, " Action", "Select the macro to send when the action is triggered.", True)
                End If
                .Item(.Item.Count - 1).Choices = New CustomChoices(macroList.ToArray, False)
                ' In VB, comparing a string to Nothing treats Nothing as empty, so a null script
                ' and an empty script both show as "".
                .Item.Add("Script", IIf(action.Script <> Nothing, action.Script, ""), False, " Action", "Enter the JavaScript code to be executed when the action is triggered.", True)
                ' Delays are kept in milliseconds, so 1000 means one second, as the item
                ' descriptions state.
                .Item.Add("Repeat delay", action.Repeat, False, " Action", "Enter the repeat delay in milliseconds (1000 = 1 second). This is how often the action will trigger whilst a button is held down.", True)
                .Item.Add("Start delay", action.Delay, False, " Action", "Enter the start delay in milliseconds (1000 = 1 second). This defines the delay before the action is triggered after the button is pressed or released.", True)
                .Item.Add("Hold delay", action.HoldDelay, False, " Action", "Enter the hold delay in milliseconds (1000 = 1 second). This is how long button must be held for before the action is triggered. Any start delay begins after this hold delay.", True)
                .Refresh()
            End With
            ' The grid's Tag holds the object being edited. PropertyValueChanged reads it to know
            ' which object to update.
            propsAction.Tag = action
        ElseIf TypeOf (treeActions.SelectedNode.Tag) Is ActionRelease Then
            Dim action As ActionRelease = treeActions.SelectedNode.Tag
            With propsAction
                ' Show the properties of the action in the property grid for editing
                .Item.Clear()
                .Item.Add("Action", ActionTypesEnum.OnRelease, False, " Action", "Select the action type for when the action will trigger.", True)
                If action.Command IsNot Nothing Then
                    .Item.Add("Command", action.Command.System & ": " & action.Command.Name, False, " Action", "Select the command to send when the action is triggered.", True)
                Else
                    .Item.Add("Command", "", False, " Action", "Select the command to send when the action is triggered.", True)
                End If
                .Item(.Item.Count - 1).Choices = New CustomChoices(cmdList.ToArray, False)
                If action.Macro IsNot Nothing Then
                    .Item.Add("Macro", action.Macro.Name, False, " Action", "Select the macro to send when the action is triggered.", True)
                Else
                    .Item.Add("Macro", "", False, " Action", "Select the macro to send when the action is triggered.", True)
                End If
                .Item(.Item.Count - 1).Choices = New CustomChoices(macroList.ToArray, False)
                ' Same test as the press branch, so a null or empty script shows as "".
                .Item.Add("Script", IIf(action.Script <> Nothing, action.Script, ""), False, " Action", "Enter the JavaScript code to be executed when the action is triggered.", True)
                ' A release action has no repeat or hold delay. These items are still added, with
                ' 0 and hidden, so every action has the same set of items and a later type switch
                ' can find and show them through GetPropertyIndex.
                .Item.Add("Repeat delay", 0, False, " Action", "Enter the repeat delay in milliseconds (1000 = 1 second). This is how often the action will trigger whilst a button is held down.", True)
                .Item(.Item.Count - 1).Visible = False
                .Item.Add("Start delay", action.Delay, False, " Action", "Enter the start delay in milliseconds (1000 = 1 second). This defines the delay before the action is triggered after the button is pressed or released.", True)
                .Item.Add("Hold delay", 0, False, " Action", "Enter the hold delay in milliseconds (1000 = 1 second). This is how long button must be held for before the action is triggered. Any start delay begins after this hold delay.", True)
                .Item(.Item.Count - 1).Visible = False
                .Refresh()
            End With
            propsAction.Tag = action
        Else
            ' The selected node is a group. The grid is cleared and its Tag reset so no later edit
            ' reaches a stale object.
            propsAction.Item.Clear()
            propsAction.Tag = Nothing
            propsAction.Enabled = False
            propsAction.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Clicking empty tree space clears the selection and the grid.
    ''' </summary>
    Private Sub treeActions_MouseUp(sender As Object, e As MouseEventArgs) Handles treeActions.MouseUp
        Dim clickedNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = treeActions.GetNodeAtPoint(e.Location)
        ' GetNodeAtPoint gives Nothing over empty space, and TypeOf Nothing Is any type is False,
        ' so this branch runs exactly when no node was hit.
        If Not TypeOf clickedNode Is Syncfusion.Windows.Forms.Tools.TreeNodeAdv Then
            treeActions.SelectedNode = Nothing
            Me.propsAction.Item.Clear()
            Me.propsAction.Tag = Nothing
            Me.propsAction.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes one changed grid item back to the object in propsAction.Tag. It matches on the item
    ''' label, which equals the name given in AfterSelect.
    ''' </summary>
    Private Sub propsAction_PropertyValueChanged(sender As Object, e As PropertyValueChangedEventArgs) Handles propsAction.PropertyValueChanged
        Select Case e.ChangedItem.Label
            Case "Action"
                If TypeOf propsAction.Tag Is ActionPress Then
                    Dim action As ActionPress = propsAction.Tag
                    ' convert to ActionRelease
                    Dim actionRelease As New ActionRelease()
                    actionRelease.Command = action.Command
                    actionRelease.Macro = action.Macro
                    actionRelease.Script = action.Script
                    actionRelease.Delay = action.Delay
                    ' Toggle repeat and hold delay visibility
                    propsAction.Item(GetPropertyIndex("Repeat delay")).Visible = False
                    propsAction.Item(GetPropertyIndex("Hold delay")).Visible = False
                    ' Move the action from the press actions to the release actions
                    CType(treeActions.SelectedNode.Parent.Tag, QuameDex.Action).PressActions.Remove(action)
                    CType(treeActions.SelectedNode.Parent.Tag, QuameDex.Action).ReleaseActions.Add(actionRelease)
                    treeActions.SelectedNode.Parent.Text = CType(treeActions.SelectedNode.Parent.Tag, QuameDex.Action).ToString
                    ' Update the currently loaded node and the treeview, and send a refresh to the propertygrid
                    Me.propsAction.Tag = actionRelease
                    treeActions.SelectedNode.Tag = actionRelease
                    propsAction.Refresh()
                    treeActions.SelectedNode.Text = actionRelease.ToString
                ElseIf TypeOf propsAction.Tag Is ActionRelease Then
                    Dim action As ActionRelease = propsAction.Tag
                    ' convert to ActionPress
                    Dim actionPress As New ActionPress()
                    actionPress.Command = action.Command
                    actionPress.Macro = action.Macro
                    actionPress.Script = action.Script
                    actionPress.Delay = action.Delay
                    ' Toggle repeat and hold delay visibility
                    propsAction.Item(GetPropertyIndex("Repeat delay")).Visible = True
                    propsAction.Item(GetPropertyIndex("Hold delay")).Visible = True
                    ' Move the action from the release actions to the press actions
                    CType(treeActions.SelectedNode.Parent.Tag, QuameDex.Action).ReleaseActions.Remove(action)
                    CType(treeActions.SelectedNode.Parent.Tag, QuameDex.Action).PressActions.Add(actionPress)
                    treeActions.SelectedNode.Parent.Text = CType(treeActions.SelectedNode.Parent.Tag, QuameDex.Action).ToString
                    ' Update the currently loaded node and the treeview, and send a refresh to the propertygrid
                    Me.propsAction.Tag = actionPress
                    treeActions.SelectedNode.Tag = actionPress
                    propsAction.Refresh()
                    treeActions.SelectedNode.Text = actionPress.ToString
                End If
            Case "Script"
                If TypeOf propsAction.Tag Is ActionPress Then
                    ' Press Action
                    Dim action As ActionPress = propsAction.Tag
                    ' The grid value is assigned with implicit conversion, and the same holds for
                    ' the delay items below.
                    action.Script = e.ChangedItem.Value
                Else
                    ' Release Action
                    Dim action As ActionRelease = propsAction.Tag
                    action.Script = e.ChangedItem.Value
                End If
            Case "Repeat delay"
                ' Cast straight to ActionPress because this item is visible only while a press
                ' action is loaded.
                Dim action As ActionPress = propsAction.Tag
                action.Repeat = e.ChangedItem.Value
            Case "Start delay"
                If TypeOf propsAction.Tag Is ActionPress Then
                    ' Press Action
                    Dim action As ActionPress = propsAction.Tag
                    action.Delay = e.ChangedItem.Value
                Else
                    ' Release Action
                    Dim action As ActionRelease = propsAction.Tag
                    action.Delay = e.ChangedItem.Value
                End If
            Case "Hold delay"
                ' Cast straight to ActionPress, like Repeat delay, because this item is hidden for
                ' release actions.
                Dim action As ActionPress = propsAction.Tag
                action.HoldDelay = e.ChangedItem.Value
            Case "Command"
                Dim action As ActionRelease
                ' "None" is entry 0 of cmdList, and picking it removes the command reference.
                If e.ChangedItem.Value = "None" Then
                    ' Clear command
                    If TypeOf propsAction.Tag Is ActionPress Then
                        action = propsAction.Tag
                        action.Command = Nothing
                    Else
                        action = propsAction.Tag
                        action.Command = Nothing
                    End If
                Else
                    ' Set command
                    If TypeOf propsAction.Tag Is ActionPress Then
                        action = propsAction.Tag
                        ' The name starts two characters after the first colon. For "Lights: Power
                        ' On", IndexOf gives 6, and Substring(8) gives "Power On", which is passed
                        ' to GetCommand without the system part.
                        action.Command = CommonCode.currentProject.GetCommand(e.ChangedItem.Value.Substring(e.ChangedItem.Value.IndexOf(":") + 2))
                    Else
                        action = propsAction.Tag
                        action.Command = CommonCode.currentProject.GetCommand(e.ChangedItem.Value.Substring(e.ChangedItem.Value.IndexOf(":") + 2))
                    End If
                End If
                ' The node text is refreshed from the updated object after the command changes.
                treeActions.SelectedNode.Text = action.ToString
            Case "Macro"
                Dim action As ActionRelease
                ' "None" is entry 0 of macroList, and picking it removes the macro reference.
                If e.ChangedItem.Value = "None" Then
                    ' Clear macro
                    If TypeOf propsAction.Tag Is ActionPress Then
                        action = propsAction.Tag
                        action.Macro = Nothing
                    Else
                        action = propsAction.Tag
                        action.Macro = Nothing
                    End If
                Else
                    If TypeOf propsAction.Tag Is ActionPress Then
                        action = propsAction.Tag
                        ' macroList entries are bare macro names, so the value is passed to
                        ' GetMacro unchanged.
                        action.Macro = CommonCode.currentProject.GetMacro(e.ChangedItem.Value)
                    Else
                        action = propsAction.Tag
                        action.Macro = CommonCode.currentProject.GetMacro(e.ChangedItem.Value)
                    End If
                End If
                treeActions.SelectedNode.Text = action.ToString
        End Select
    End Sub

    ''' <summary>
    ''' Finds an item's position in the grid by its Name with a linear scan. If nothing matches, the
    ''' loop ends without a Return and the function gives 0, the Integer default.
    ''' </summary>
    Private Function GetPropertyIndex(ByVal propertyName As String) As Integer
        Dim i As Int32 = 0
        For Each p As CustomProperty In propsAction.Item
            If p.Name = propertyName Then
                Return i
            End If
            i += 1
        Next
    End Function

    ''' <summary>
    ''' Asks for confirmation, then removes the selected group or action from both the data and the
    ''' tree.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If treeActions.SelectedNode Is Nothing Then Exit Sub
        If treeActions.SelectedNode.Level = 1 Then
            If MsgBox("Are you sure you want to delete the Action Group and all its Actions?", vbYesNo, "Delete Action Group?") = vbYes Then
                Dim actionGroup As QuameDex.Action = treeActions.SelectedNode.Tag
                ' Removing a group from Actions and its node from the tree together keeps indexes
                ' aligned for the index-based lookups in the other handlers.
                Actions.Remove(actionGroup)
                actionGroup = Nothing
                treeActions.SelectedNode.Remove()
            End If
        Else
            If MsgBox("Are you sure you want to delete the selected Action?", vbYesNo, "Delete Action?") = vbYes Then
                ' An action's owning group comes from the parent node's Tag. The Tag type decides
                ' whether to remove it from PressActions or ReleaseActions.
                Dim actionGroup As QuameDex.Action = treeActions.SelectedNode.Parent.Tag
                If TypeOf (treeActions.SelectedNode.Tag) Is ActionPress Then
                    Dim actionToDelete As ActionPress = treeActions.SelectedNode.Tag
                    actionGroup.PressActions.Remove(actionToDelete)
                    actionToDelete = Nothing
                Else
                    Dim actionToDelete As ActionRelease = treeActions.SelectedNode.Tag
                    actionGroup.ReleaseActions.Remove(actionToDelete)
                    actionToDelete = Nothing
                End If
                treeActions.SelectedNode.Remove()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected group or action up one place in both the data and the tree. The first
    ''' item in its list stays where it is.
    ''' </summary>
    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click
        If treeActions.SelectedNode Is Nothing Then Exit Sub
        If treeActions.SelectedNode.Level = 1 Then
            ' ActionGroupnode need to move both nodes
            Dim actionGroupIndex As Integer = treeActions.SelectedNode.Index
            If actionGroupIndex > 0 Then
                ' proceed
                Dim actionGroupNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = treeActions.SelectedNode

                ' Remove, then insert one index lower. A group at index 2 ends at index 1, and the
                ' group that was at 1 shifts to 2, in Actions and in Nodes alike.
                Actions.RemoveAt(actionGroupIndex)
                treeActions.Nodes.RemoveAt(actionGroupIndex)

                Actions.Insert(actionGroupIndex - 1, actionGroupNode.Tag)
                treeActions.Nodes.Insert(actionGroupIndex - 1, actionGroupNode)
                ' Removing the node clears the selection, so it is selected again to keep the same
                ' node active.
                treeActions.SelectedNode = actionGroupNode
            End If
        Else
            ' ActionNode need to move both nodes
            Dim actionIndex As Integer = treeActions.SelectedNode.Index
            If actionIndex > 0 Then
                Dim actionGroup As QuameDex.Action
                Dim actionNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = treeActions.SelectedNode
                actionGroup = treeActions.SelectedNode.Parent.Tag
                If TypeOf (treeActions.SelectedNode.Tag) Is ActionPress Then
                    ' Move the ActionPress
                    Dim actionPositionIndex As Integer = actionGroup.PressActions.IndexOf(actionNode.Tag)
                    If actionPositionIndex > 0 Then
                        actionGroup.PressActions.RemoveAt(actionPositionIndex)
                        actionGroup.PressActions.Insert(actionPositionIndex - 1, actionNode.Tag)
                    End If
                    ' The node is moved among all of its siblings by node index, whatever happened
                    ' in the list.
                    treeActions.SelectedNode.Parent.Nodes.RemoveAt(actionIndex)
                    treeActions.SelectedNode.Parent.Nodes.Insert(actionIndex - 1, actionNode)
                    treeActions.SelectedNode = actionNode
                Else
                    ' Move the ActionRelease
                    Dim actionPositionIndex As Integer = actionGroup.ReleaseActions.IndexOf(actionNode.Tag)
                    If actionPositionIndex > 0 Then
                        actionGroup.ReleaseActions.RemoveAt(actionPositionIndex)
                        actionGroup.ReleaseActions.Insert(actionPositionIndex - 1, actionNode.Tag)
                    End If
                    treeActions.SelectedNode.Parent.Nodes.RemoveAt(actionIndex)
                    treeActions.SelectedNode.Parent.Nodes.Insert(actionIndex - 1, actionNode)
                    treeActions.SelectedNode = actionNode
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of btnMoveUp_Click. It moves one place down and stops at the last item.
    ''' </summary>
    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        If treeActions.SelectedNode Is Nothing Then Exit Sub
        If treeActions.SelectedNode.Level = 1 Then
            ' ActionGroupnode need to move both nodes
            Dim actionGroupIndex As Integer = treeActions.SelectedNode.Index
            ' The last group (index Count - 1) cannot move down, so nothing changes for it.
            If actionGroupIndex < treeActions.Nodes.Count - 1 Then
                ' proceed
                Dim actionGroupNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = treeActions.SelectedNode

                Actions.RemoveAt(actionGroupIndex)
                treeActions.Nodes.RemoveAt(actionGroupIndex)

                ' A group at index 1 of 3 is removed and reinserted at 2 in both Actions and
                ' Nodes.
                Actions.Insert(actionGroupIndex + 1, actionGroupNode.Tag)
                treeActions.Nodes.Insert(actionGroupIndex + 1, actionGroupNode)
                treeActions.SelectedNode = actionGroupNode
            End If
        Else
            ' ActionNode need to move both nodes
            Dim actionIndex As Integer = treeActions.SelectedNode.Index
            If actionIndex < treeActions.SelectedNode.Parent.Nodes.Count - 1 Then
                Dim actionGroup As QuameDex.Action
                Dim actionNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = treeActions.SelectedNode
                actionGroup = treeActions.SelectedNode.Parent.Tag
                If TypeOf (treeActions.SelectedNode.Tag) Is ActionPress Then
                    ' Move the ActionPress
                    Dim actionPositionIndex As Integer = actionGroup.PressActions.IndexOf(actionNode.Tag)
                    If actionPositionIndex < actionGroup.PressActions.Count - 1 Then
                        actionGroup.PressActions.RemoveAt(actionPositionIndex)
                        actionGroup.PressActions.Insert(actionPositionIndex + 1, actionNode.Tag)
                    End If
                    ' The node moves one place down among all siblings, after the list step above.
                    treeActions.SelectedNode.Parent.Nodes.RemoveAt(actionIndex)
                    treeActions.SelectedNode.Parent.Nodes.Insert(actionIndex + 1, actionNode)
                    treeActions.SelectedNode = actionNode
                Else
                    ' Move the ActionRelease
                    Dim actionPositionIndex As Integer = actionGroup.ReleaseActions.IndexOf(actionNode.Tag)
                    If actionPositionIndex < actionGroup.ReleaseActions.Count - 1 Then
                        actionGroup.ReleaseActions.RemoveAt(actionPositionIndex)
                        actionGroup.ReleaseActions.Insert(actionPositionIndex + 1, actionNode.Tag)
                    End If
                    treeActions.SelectedNode.Parent.Nodes.RemoveAt(actionIndex)
                    treeActions.SelectedNode.Parent.Nodes.Insert(actionIndex + 1, actionNode)
                    treeActions.SelectedNode = actionNode
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a process on the help page address built from CommonCode.WikiPrefix, which the shell
    ''' opens with its default handler.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(CommonCode.WikiPrefix & "software/gui-designer/advanced-button-actions")
    End Sub
End Class
