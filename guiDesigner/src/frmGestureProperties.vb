' Edits the gesture list of either one GUI object or one page, using a tree of gestures and their
' actions next to a property grid. ChangeObject must run first. It picks the target, keeps a
' cloned baseline of its gestures for undo, builds the sorted choice lists the grid offers, and
' fills the tree. The Gestures property sends every edit to the page's or the object's own list,
' and the tree's top-level order matches that list, so node indexes also serve as list indexes.
' Selecting a node loads its Gesture or GestureAction into the grid, grid edits are written
' straight back to that instance, and structural edits record a project snapshot.
Imports QuameDex
Imports PropertyGridEx
Imports Syncfusion.Windows.Forms.Tools
Imports Microsoft.VisualBasic.CompilerServices

Public Class frmGestureProperties
    ''' <summary>
    ''' Target while EditingPage is False; ChangeObject sets it to Nothing while a page is being
    ''' edited.
    ''' </summary>
    Public theObject As GUIObject
    ''' <summary>
    ''' Target while EditingPage is True; ChangeObject sets it to Nothing while an object is being
    ''' edited.
    ''' </summary>
    Public thePage As Page
    Public EditingPage As Boolean = False ' Controls whether we are editing page or object gestures
    Public ChangesMade As Boolean = False
    ''' <summary>
    ''' Baseline for btnUndo_Click, taken from the Gestures of a clone of the target rather than
    ''' from the target's own list, and refilled on every ChangeObject call.
    ''' </summary>
    Public oldGestures As New List(Of Gesture)

    ''' <summary>
    ''' Display strings offered as grid choices. Each list starts with "None", which
    ''' PropertyValueChanged turns back into Nothing. All three are rebuilt on each ChangeObject
    ''' call that has a target.
    ''' </summary>
    Private cmdList As List(Of String)
    Private macroList As List(Of String)
    Private pageList As List(Of String)

    ''' <summary>
    ''' Lets the owner refresh a page's node after its gestures change; objects refresh through
    ''' UpdateUI instead.
    ''' </summary>
    Public Event UpdatePageNode(thePage As Page)

    ''' <summary>
    ''' Displays the Gesture properties for the assigned object or page
    ''' </summary>
    Public Sub ChangeObject(Optional guiObj As GUIObject = Nothing, Optional pageObj As Page = Nothing)
        ' Drop the previous target's baseline before recording the new one.
        oldGestures.Clear()

        If guiObj IsNot Nothing Then
            EditingPage = False
            Me.theObject = guiObj
            Me.thePage = Nothing
            oldGestures.AddRange(guiObj.Clone().Gestures)
            ' Keeps the text starting three characters past the first period of ToString. With no
            ' period, IndexOf gives -1 and the first three characters are dropped, so ToString
            ' must be at least that long.
            lblGestureObject.Text = guiObj.ToString.Substring(guiObj.ToString.IndexOf(".") + 4)
            panelTree.Enabled = True
            panelProps.Enabled = True
        ElseIf pageObj IsNot Nothing Then
            EditingPage = True
            Me.theObject = Nothing
            Me.thePage = pageObj
            ' A page with no gestures leaves the baseline empty, so undoing later empties its
            ' list.
            If thePage.Gestures.Count <> 0 Then
                oldGestures.AddRange(pageObj.Clone().Gestures)
            End If
            If TypeOf pageObj Is Subpage Then
                lblGestureObject.Text = pageObj.Name & " (Subpage)"
            Else
                lblGestureObject.Text = pageObj.Name & " (" & pageObj.Orientation & ")"
            End If
            panelTree.Enabled = True
            panelProps.Enabled = True
        Else
            ' No target given: the panels are disabled and the grid and tree are emptied, while
            ' the choice lists keep their previous contents.
            lblGestureObject.Text = "No object selected"
            panelTree.Enabled = False
            panelProps.Enabled = False
            propsGesture.Tag = Nothing
            propsGesture.Enabled = False
            propsGesture.Item.Clear()
            propsGesture.Refresh()
            treeGestures.Nodes.Clear()
            Exit Sub
        End If

        ' Unbind the grid so nothing from the previous target stays editable until a node is
        ' selected.
        propsGesture.Tag = Nothing
        propsGesture.Enabled = False
        propsGesture.Refresh()

        cmdList = New List(Of String)

        ' GetRange returns a separate list, so sorting it leaves the project's own SystemList
        ' order untouched. The order comes from the element type's own comparison.
        Dim SortedSystemList As List(Of JSONSystem) = currentProject.SystemList.GetRange(0, currentProject.SystemList.Count)
        SortedSystemList.Sort()
        cmdList.Add("None")

        For Each system As JSONSystem In SortedSystemList
            ' Entries read "System: Command", the same form AfterSelect shows for the current
            ' command and PropertyValueChanged splits at the first colon.
            Dim cmdSortList = system.Commands.GetRange(0, system.Commands.Count)
            cmdSortList.Sort()
            For Each cmd As SystemCommand In cmdSortList
                cmdList.Add(system.Name & ": " & cmd.Name)
            Next
        Next

        macroList = New List(Of String)
        Dim SortedMacroList As List(Of SystemMacro) = currentProject.MacroList.GetRange(0, currentProject.MacroList.Count)
        SortedMacroList.Sort()
        macroList.Add("None")
        For Each sMacro As SystemMacro In SortedMacroList
            macroList.Add(sMacro.Name)
        Next

        pageList = New List(Of String)
        ' Same copy-then-sort pattern, so the project's PageList is not reordered.
        Dim SortedPageList As List(Of Page) = currentProject.PageList.GetRange(0, currentProject.PageList.Count)
        SortedPageList.Sort()
        pageList.Add("None")
        ' "Return" has no page behind it; PropertyValueChanged stores it in PageFlip as literal
        ' text.
        pageList.Add("Return")
        For Each sPage As Page In SortedPageList
            ' Only pages whose Orientation is exactly "portrait" are offered; the comparison is
            ' case-sensitive.
            If sPage.Orientation = "portrait" Then pageList.Add(sPage.Name)
        Next

        RefreshList()
    End Sub
    ''' <summary>
    ''' Reads the page's list while EditingPage is True and thePage is set, otherwise the object's
    ''' list, and Nothing when there is no target. RefreshList checks for Nothing; the edit handlers
    ''' call list methods on the result directly, so they need a target.
    ''' </summary>
    Public Property Gestures As List(Of Gesture)
        Get
            If EditingPage = True AndAlso thePage IsNot Nothing Then
                Return thePage.Gestures
            ElseIf theObject IsNot Nothing Then
                Return theObject.Gestures
            Else
                Return Nothing
            End If
        End Get
        Set(value As List(Of Gesture))
            ' The setter looks only at EditingPage, so the matching target field has to be
            ' non-null.
            If EditingPage = True Then thePage.Gestures = value Else theObject.Gestures = value
        End Set
    End Property

    Private Sub frmGestureProperties_Load(sender As Object, e As EventArgs) Handles Me.Load
        RefreshList()
    End Sub
    ''' <summary>
    ''' Rebuilds the tree from Gestures. Each gesture becomes one top-level node with image 0 and
    ''' the Gesture as Tag, and each action one child with image 1 and the GestureAction as Tag.
    ''' Handlers depend on this shape: Level 1 is a gesture, Level 2 an action, and a top-level
    ''' node's Index equals its gesture's position in Gestures.
    ''' </summary>
    Public Sub RefreshList()
        treeGestures.Nodes.Clear()

        If Gestures IsNot Nothing Then
            For Each gesture As Gesture In Gestures
                ' Add stack node
                Dim stackNode As New TreeNodeAdv(gesture.ToString)
                stackNode.LeftImageIndices = {0}
                stackNode.Tag = gesture

                ' Add actions as child nodes
                For Each action As GestureAction In gesture.ActionList
                    Dim actionNode As New TreeNodeAdv(action.ToString)
                    actionNode.LeftImageIndices = {1}
                    actionNode.Tag = action
                    stackNode.Nodes.Add(actionNode)
                Next

                stackNode.Expand()
                treeGestures.Nodes.Add(stackNode)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Appends a gesture that starts with one default action. A matching node goes at the end of
    ''' the tree instead of a full rebuild, which keeps the top-level node order equal to the
    ''' Gestures order.
    ''' </summary>
    Private Sub btnAddGesture_Click(sender As Object, e As EventArgs) Handles btnAddGesture.Click
        ' Add an empty gesture to the obj gesture list
        Dim gesture As New Gesture
        Dim action As New GestureAction
        gesture.ActionList.Add(action)
        Gestures.Add(gesture)

        ' Layout is suspended so adding, expanding and selecting the node is laid out once at
        ' ResumeLayout.
        treeGestures.SuspendLayout()

        ' Add stack node
        Dim stackNode As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(gesture.ToString)
        stackNode.Tag = gesture
        stackNode.LeftImageIndices = {0}

        ' Add the action as a child node
        Dim actionNode As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(action.ToString)
        actionNode.LeftImageIndices = {1}
        actionNode.Tag = action
        stackNode.Nodes.Add(actionNode)

        stackNode.Expand()
        treeGestures.Nodes.Add(stackNode)

        ' Select the new node
        treeGestures.SelectedNode = stackNode
        treeGestures.EnsureVisible(stackNode)
        treeGestures.Refresh()

        treeGestures.ResumeLayout()

        ' Refresh the page node or object display before the snapshot is recorded.
        UpdateObject()

        currentProject.SaveSnapshot("Added New Gesture")
    End Sub

    ''' <summary>
    ''' Pushes gesture changes to the target's display: a page through the UpdatePageNode event, an
    ''' object through its own UpdateUI.
    ''' </summary>
    Private Sub UpdateObject()
        If EditingPage And thePage IsNot Nothing Then
            RaiseEvent UpdatePageNode(thePage)
        ElseIf Not EditingPage And theObject IsNot Nothing Then
            theObject.UpdateUI()
        End If
    End Sub
    
    Private Sub btnAddAction_Click(sender As Object, e As EventArgs) Handles btnAddAction.Click
        If treeGestures.SelectedNode Is Nothing Then Exit Sub

        ' Start a new action
        Dim action As New GestureAction

        Dim nodeToAddTo As TreeNodeAdv = Nothing
        Dim objToAddTo As Gesture = Nothing
        ' Level 2 is an action node, and its parent's Index locates the gesture in Gestures.
        ' Example: an action under the third gesture has Parent.Index 2, so it is added to
        ' Gestures(2).
        If treeGestures.SelectedNode.Level = 2 Then ' An action is selected, add to its gesture
            objToAddTo = Gestures(treeGestures.SelectedNode.Parent.Index)
            objToAddTo.ActionList.Add(action)
            nodeToAddTo = treeGestures.SelectedNode.Parent

        Else ' A gesture is selected
            objToAddTo = Gestures(treeGestures.SelectedNode.Index)
            objToAddTo.ActionList.Add(action)
            nodeToAddTo = treeGestures.SelectedNode

        End If

        ' Relabel the gesture node from its ToString now that its action list has changed.
        nodeToAddTo.Text = objToAddTo.ToString

        ' Add child node
        Dim childNode As New TreeNodeAdv(action.ToString)
        childNode.LeftImageIndices = {1}
        childNode.Tag = action
        nodeToAddTo.Nodes.Add(childNode)

        treeGestures.SelectedNode = childNode
        treeGestures.EnsureVisible(childNode)
        nodeToAddTo.Expand()
        treeGestures.Refresh()

        ' Unlike adding a gesture, this path records the snapshot without calling UpdateObject.
        currentProject.SaveSnapshot("Added New Gesture Action")
    End Sub
    ''' <summary>
    ''' Moves the selection up one slot. The item is removed from the model list and from the tree
    ''' at the same index, then both are reinserted one slot earlier, so model and tree stay
    ''' aligned. Example: a selected index of 2 is removed and reinserted at 1; index 0 does
    ''' nothing.
    ''' </summary>
    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click, mnuMoveUp.Click
        If treeGestures.SelectedNode Is Nothing Then Exit Sub

        If treeGestures.SelectedNode.Level = 1 Then
            ' Moving a gesture stack in the main list
            Dim selectedIndex As Integer = treeGestures.SelectedNode.Index

            If selectedIndex > 0 Then
                Dim nodeToMove As TreeNodeAdv = treeGestures.SelectedNode

                Gestures.RemoveAt(selectedIndex)
                treeGestures.Nodes.RemoveAt(selectedIndex)

                ' The node's Tag is the gesture just removed, so the same instance goes back into
                ' the list.
                Gestures.Insert(selectedIndex - 1, nodeToMove.Tag)
                treeGestures.Nodes.Insert(selectedIndex - 1, nodeToMove)

                treeGestures.SelectedNode = nodeToMove

                currentProject.SaveSnapshot("Changed Gesture Order")
            End If

        Else
            ' Moving an action within a gesture
            Dim selectedIndex As Integer = treeGestures.SelectedNode.Index

            If selectedIndex > 0 Then
                Dim nodeToMove As TreeNodeAdv = treeGestures.SelectedNode
                ' An action's parent node carries the owning Gesture as its Tag.
                Dim objToChange As Gesture = treeGestures.SelectedNode.Parent.Tag

                objToChange.ActionList.RemoveAt(selectedIndex)
                treeGestures.SelectedNode.Parent.Nodes.RemoveAt(selectedIndex)

                objToChange.ActionList.Insert(selectedIndex - 1, nodeToMove.Tag)
                treeGestures.SelectedNode.Parent.Nodes.Insert(selectedIndex - 1, nodeToMove)

                treeGestures.SelectedNode = nodeToMove

                currentProject.SaveSnapshot("Changed Gesture Action Order")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of btnMoveUp_Click. The last item (Index = Count - 1) stays where it is; any other
    ''' item is removed and reinserted one slot later in both lists. Example: with 4 gestures, index
    ''' 1 moves to 2, and index 3 does nothing.
    ''' </summary>
    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click, mnuMoveDown.Click
        If treeGestures.SelectedNode Is Nothing Then Exit Sub

        If treeGestures.SelectedNode.Level = 1 Then
            ' Moving a gesture stack in the main list
            Dim selectedIndex As Integer = treeGestures.SelectedNode.Index
            If selectedIndex < Me.treeGestures.Nodes.Count - 1 Then
                Dim nodeToMove As TreeNodeAdv = treeGestures.SelectedNode

                Gestures.RemoveAt(selectedIndex)
                treeGestures.Nodes.RemoveAt(selectedIndex)

                Gestures.Insert(selectedIndex + 1, nodeToMove.Tag)
                treeGestures.Nodes.Insert(selectedIndex + 1, nodeToMove)

                treeGestures.SelectedNode = nodeToMove

                currentProject.SaveSnapshot("Changed Gesture Order")
            End If

        Else
            ' Moving an action within a gesture
            Dim selectedIndex As Integer = treeGestures.SelectedNode.Index
            ' For actions the bound is the number of sibling nodes under the same gesture.
            If selectedIndex < treeGestures.SelectedNode.Parent.Nodes.Count - 1 Then
                Dim nodeToMove As TreeNodeAdv = treeGestures.SelectedNode
                Dim objToChange As Gesture = treeGestures.SelectedNode.Parent.Tag

                objToChange.ActionList.RemoveAt(selectedIndex)
                treeGestures.SelectedNode.Parent.Nodes.RemoveAt(selectedIndex)

                objToChange.ActionList.Insert(selectedIndex + 1, nodeToMove.Tag)
                treeGestures.SelectedNode.Parent.Nodes.Insert(selectedIndex + 1, nodeToMove)

                treeGestures.SelectedNode = nodeToMove

                currentProject.SaveSnapshot("Changed Gesture Action Order")
            End If
        End If
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click, mnuDelete.Click
        If treeGestures.SelectedNode Is Nothing Then Exit Sub

        If treeGestures.SelectedNode.Level = 1 Then
            ' Removing a gesture stack within the main list
            If MsgBox("Are you sure you want to delete the Gesture and all its Actions?", MsgBoxStyle.YesNo, "Delete Gesture?") = MsgBoxResult.Yes Then
                Dim objForDeletion As Gesture = treeGestures.SelectedNode.Tag
                ' Remove matches by reference, so exactly the instance behind the selected node is
                ' deleted.
                Gestures.Remove(objForDeletion)
                objForDeletion = Nothing
                treeGestures.SelectedNode.Remove()
                ' Deleting a gesture refreshes the page or object display; deleting an action
                ' below only records a snapshot.
                UpdateObject()
                currentProject.SaveSnapshot("Deleted Gesture")
            End If
        Else
            ' Removing one action from within a gesture item
            If MsgBox("Are you sure you want to delete the selected Action?", MsgBoxStyle.YesNo, "Delete Action?") = MsgBoxResult.Yes Then
                Dim objToChange As Gesture = treeGestures.SelectedNode.Parent.Tag
                Dim objForDeletion As GestureAction = treeGestures.SelectedNode.Tag
                ' The action is removed from the Gesture held in the parent node's Tag, not looked
                ' up through Gestures.
                objToChange.ActionList.Remove(objForDeletion)
                objForDeletion = Nothing
                treeGestures.SelectedNode.Remove()
                currentProject.SaveSnapshot("Deleted Gesture Action")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the node just selected: action fields for an action node, gesture
    ''' fields for a gesture node, otherwise the grid is cleared and disabled. Tag is assigned after
    ''' the items are built, and PropertyValueChanged uses it to decide which object receives edits.
    ''' </summary>
    Private Sub treeGestures_AfterSelect(sender As Object, e As EventArgs) Handles treeGestures.AfterSelect
        If treeGestures.SelectedNode Is Nothing Then Exit Sub

        propsGesture.Enabled = True

        If TypeOf treeGestures.SelectedNode.Tag Is GestureAction Then
            ' An gesture action is being edited
            Dim action As GestureAction = treeGestures.SelectedNode.Tag
            With propsGesture

                .Item.Clear()

                ' The labels given here are the keys PropertyValueChanged switches on, so renaming
                ' one means renaming its Case there as well.
                .Item.Add("Phase", action.Phase, False, " Action", "Select the phase for when the action will trigger. The change phase is only triggered on continuous gestures such as PinchZoom and Rotate.", True)
                .Item.Add("Delay", action.Delay, False, " Action", "Enter the start delay in milliseconds (1000 = 1 second). This delays the action from triggering.", True)

                ' "selection of page to flip to"
                If action.PageFlip <> "" Then
                    .Item.Add("Page flip", action.PageFlip, False, " Action", "Select the page to flip to when the action is triggered.", True)
                Else
                    .Item.Add("Page flip", "None", False, " Action", "Select the page to flip to when the action is triggered.", True)
                End If
                ' Choices attach to the most recently added item, so each Choices line has to come
                ' right after its Add.
                .Item(.Item.Count - 1).Choices = New CustomChoices(pageList.ToArray, False)


                If action.Command IsNot Nothing Then
                    ' Shown as "System: Name" so the current command matches an entry in cmdList.
                    .Item.Add("Command", action.Command.System & ": " & action.Command.Name, False, " Action", "Select the command to send when the action is triggered.", True)
                Else
                    .Item.Add("Command", "None", False, " Action", "Select the command to send when the action is triggered.", True)
                End If
                .Item(.Item.Count - 1).Choices = New CustomChoices(cmdList.ToArray, False)


                If action.Macro IsNot Nothing Then
                    .Item.Add("Macro", action.Macro.Name, False, " Action", "Select the macro to send when the action is triggered.", True)
                Else
                    .Item.Add("Macro", "None", False, " Action", "Select the macro to send when the action is triggered.", True)
                End If
                .Item(.Item.Count - 1).Choices = New CustomChoices(macroList.ToArray, False)

                ' In VB, Nothing compares equal to an empty string, so a missing script and an
                ' empty one both show as "".
                .Item.Add("Script", IIf(action.Script <> Nothing, action.Script, ""), False, " Action", "Enter the JavaScript code to execute.", True)


                ' The checkbox state is derived from the stored fields; there is no separate flag
                ' on the action for it.
                .Item.Add("Assign join value?", IIf(action.Join <> Nothing, True, False), False, " Action", "If you want to set a join value when this action triggers, check this box.", True)
                .Item.Add("Join type", action.JoinType, False, "Join", "Select the join type to set the value of.", True)
                .Item.Add("Join number", action.Join, False, "Join", "Enter the join number to set the value of. The join will be given the value as defined in the value property.", True)

                .Item.Add("Assign Token?", IIf(action.Token <> Nothing, True, False), False, " Action", "If you want to set a token value when this action triggers, check this box.", True)
                .Item.Add("Token name", IIf(action.Token <> Nothing, action.Token, ""), False, "Token", "Enter the token name to set the value of. The token will be given the value as defined in the value property.", True)
                .Item.Add("Token target type", action.TokenTarget, False, "Token", "Select the target type to set the token on.", True)
                .Item.Add("Token target join", action.TokenTargetJoin, False, "Token", "Enter the target join number to set the token on.", True)
                ' Target join is hidden when the token applies to All targets;
                ' PropertyValueChanged applies the same rule on change.
                If action.TokenTarget = GestureAction.TargetTypesEnum.All Then .Item(.Item.Count - 1).Visible = False


                .Item.Add("Value", IIf(action.Value <> Nothing, action.Value, ""), False, " Action", "Enter the value to assign to the join and/or token. You can enter math expressions within double curly braces {{ }}.", True)

                .Item.Add("Assign transition?", IIf(action.Transition <> "", True, False), False, " Action", "If you want to assign a transition to any page flip or subpage visibility change when this action triggers, check this box.", True)
                .Item.Add("Transition type", IIf(action.Transition <> Nothing, action.Transition, ""), False, "Transition", "Select the transition type to assign to the page flip and/or subpage change.", True)
                .Item(.Item.Count - 1).Choices = New CustomChoices(TransitionTypes, False)
                .Item.Add("Transition subtype", IIf(action.TransitionSubtype <> Nothing, action.TransitionSubtype, ""), False, "Transition", "Select the transition type to assign to the page flip and/or subpage change.", True)
                .Item(.Item.Count - 1).Choices = New CustomChoices(TransitionSubtypes, False)
                .Item.Add("Transition time", action.TransitionTime, False, "Transition", "Enter the transition time in seconds (0.5 = half a second).", True)
                ' The two easing flags are mapped to one of four strings; PropertyValueChanged
                ' maps them back.
                If action.TransitionEaseIn = True And action.TransitionEaseOut = True Then
                    .Item.Add("Transition easing", "Ease Both", False, "Transition", "Apply any easing to the transition.", True)
                ElseIf action.TransitionEaseIn Then
                    .Item.Add("Transition easing", "Ease In", False, "Transition", "Apply any easing to the transition.", True)
                ElseIf action.TransitionEaseOut Then
                    .Item.Add("Transition easing", "Ease Out", False, "Transition", "Apply any easing to the transition.", True)
                Else
                    .Item.Add("Transition easing", "None", False, "Transition", "Apply any easing to the transition.", True)
                End If
                .Item(.Item.Count - 1).Choices = New CustomChoices(TransitionEasing, False)


                ' Categories are hidden when their fields hold the values the Assign toggles reset
                ' them to, so an unassigned join, token or transition shows only its checkbox.
                If action.Join = 0 Then ToggleCategory("Join", False)

                If action.Token = "" Then
                    ToggleCategory("Token", False)
                End If

                If action.Transition = "" Then
                    ToggleCategory("Transition", False)
                End If

                .Refresh()
            End With

            propsGesture.Tag = action

        ElseIf TypeOf treeGestures.SelectedNode.Tag Is Gesture Then
            ' An gesture is being edited
            Dim selectedGesture As Gesture = treeGestures.SelectedNode.Tag
            With propsGesture

                .Item.Clear()

                .Item.Add("Name", IIf(selectedGesture.Name <> Nothing, selectedGesture.Name, ""), False, " Gesture", "Give the gesture a name for your reference.", True)
                .Item.Add("Gesture type", selectedGesture.GestureType, False, " Gesture", "Select the type of gesture to create.", True)
                .Item.Add("Swipe direction", selectedGesture.GestureDirection, False, " Gesture", "Select the direction for the swipe gesture.", True)
                ' Swipe direction is shown only for Swipe gestures.
                If selectedGesture.GestureType <> Gesture.GestureTypeEnum.Swipe Then .Item(.Item.Count - 1).Visible = False
                .Item.Add("Finger touches", selectedGesture.Touches, False, " Gesture", "Enter the number of finger touches required to trigger this gesture. Used for multi-touch gestures. Minimum is 1", True)
                .Item.Add("Screen taps", selectedGesture.Taps, False, " Gesture", "Enter the number of screen taps required to trigger this gesture. Used for double-tap and triple-tap gestures. Minimum is 1", True)
                ' Finger touches and Screen taps were the last two items added, so Count - 2 and
                ' Count - 1 address them. Both are hidden for pinch and rotate types, and Swipe
                ' hides only Screen taps.
                If selectedGesture.GestureType = Gesture.GestureTypeEnum.PinchZoomIn Or selectedGesture.GestureType = Gesture.GestureTypeEnum.PinchZoomOut Or selectedGesture.GestureType = Gesture.GestureTypeEnum.Rotate Then
                    .Item(.Item.Count - 2).Visible = False
                    .Item(.Item.Count - 1).Visible = False
                End If
                If selectedGesture.GestureType = Gesture.GestureTypeEnum.Swipe Then .Item(.Item.Count - 1).Visible = False

                .Refresh()
            End With

            propsGesture.Tag = selectedGesture

        Else
            ' Nothing is selected-> clear data in the the property grid
            propsGesture.Item.Clear()
            propsGesture.Tag = Nothing
            propsGesture.Enabled = False
            propsGesture.Refresh()
        End If

    End Sub
    Private Sub treeGestures_MouseUp(sender As Object, e As MouseEventArgs) Handles treeGestures.MouseUp
        ' GetNodeAtPoint gives Nothing over empty space. TypeOf ... IsNot is True for Nothing, so
        ' clicking empty space clears the selection and the grid.
        Dim ClickedNode As TreeNodeAdv = treeGestures.GetNodeAtPoint(e.Location)
        If TypeOf ClickedNode IsNot TreeNodeAdv Then
            treeGestures.SelectedNode = Nothing
            propsGesture.Item.Clear()
            propsGesture.Tag = Nothing
            propsGesture.Enabled = False
        End If
    End Sub
    Private Sub treeGestures_MouseClick(sender As Object, e As MouseEventArgs) Handles treeGestures.MouseClick
        ' Right-clicking empty space clears the grid; right-clicking a gesture node opens the
        ' gesture menu at the pointer.
        If (e.Button = MouseButtons.Right) Then
            Dim ClickedNode As TreeNodeAdv = treeGestures.GetNodeAtPoint(e.Location)
            If TypeOf ClickedNode IsNot TreeNodeAdv Then
                treeGestures.SelectedNode = Nothing
                propsGesture.Item.Clear()
                propsGesture.Tag = Nothing
                propsGesture.Enabled = False
            Else
                If ClickedNode.Level = 1 Then
                    ' The menu is attached only around Show, so right-clicks on action nodes get
                    ' no menu.
                    treeGestures.ContextMenuStrip = cmnuGesture
                    cmnuGesture.Show(treeGestures, e.Location)
                    treeGestures.ContextMenuStrip = Nothing
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes the edited grid value into whichever object propsGesture.Tag holds, choosing the
    ''' field by the item's label, then relabels the selected node. Values arrive as Object, and the
    ''' assignments depend on VB's implicit conversion to each field's type.
    ''' </summary>
    Private Sub propsGesture_PropertyValueChanged(ByVal sender As Object, ByVal e As PropertyValueChangedEventArgs) Handles propsGesture.PropertyValueChanged
        'Note: data type does not change between these properties and the code will work for all the standard variable types.

        If TypeOf propsGesture.Tag Is Gesture Then

            Dim theObjectGestures As Gesture = propsGesture.Tag
            Select Case e.ChangedItem.Label
                Case "Name"
                    theObjectGestures.Name = e.ChangedItem.Value
                Case "Gesture type"
                    ' Visibility follows the same rules as AfterSelect, except that Drag also
                    ' hides Screen taps here.
                    If e.ChangedItem.Value = Gesture.GestureTypeEnum.Swipe Then
                        propsGesture.Item(GetPropertyIndex("Swipe direction")).Visible = True
                    Else
                        propsGesture.Item(GetPropertyIndex("Swipe direction")).Visible = False
                    End If

                    If e.ChangedItem.Value = Gesture.GestureTypeEnum.PinchZoomIn Or e.ChangedItem.Value = Gesture.GestureTypeEnum.PinchZoomOut Or e.ChangedItem.Value = Gesture.GestureTypeEnum.Rotate Then
                        propsGesture.Item(GetPropertyIndex("Finger touches")).Visible = False
                        propsGesture.Item(GetPropertyIndex("Screen taps")).Visible = False
                    Else
                        If e.ChangedItem.Value = Gesture.GestureTypeEnum.Swipe Or e.ChangedItem.Value = Gesture.GestureTypeEnum.Drag Then
                            propsGesture.Item(GetPropertyIndex("Screen taps")).Visible = False
                        Else
                            propsGesture.Item(GetPropertyIndex("Screen taps")).Visible = True
                        End If
                        propsGesture.Item(GetPropertyIndex("Finger touches")).Visible = True
                    End If
                    ' The grid is refreshed for the visibility changes before the new type is
                    ' stored.
                    propsGesture.Refresh()
                    theObjectGestures.GestureType = e.ChangedItem.Value
                Case "Swipe direction"
                    theObjectGestures.GestureDirection = e.ChangedItem.Value
                Case "Finger touches"
                    theObjectGestures.Touches = e.ChangedItem.Value
                Case "Screen taps"
                    theObjectGestures.Taps = e.ChangedItem.Value
            End Select
            ' Gesture ToString may now differ, so the node text is taken from it again.
            treeGestures.SelectedNode.Text = theObjectGestures.ToString
        Else
            ' Any Tag that is not a Gesture is treated as an action; the Tag is Nothing only while
            ' the grid is disabled.
            Dim theObjectGestureAction As GestureAction = propsGesture.Tag

            Select Case e.ChangedItem.Label
                Case "Assign join value?"

                    ToggleCategory("Join", e.ChangedItem.Value)
                    If Not e.ChangedItem.Value Then
                        ' These reset values are the ones AfterSelect tests, so the Join category
                        ' stays hidden the next time this action is selected.
                        theObjectGestureAction.Join = 0
                        theObjectGestureAction.JoinType = GestureAction.DataTypesEnum.Digital
                    End If
                Case "Assign Token?"

                    ToggleCategory("Token", e.ChangedItem.Value)
                    If Not e.ChangedItem.Value Then
                        ' Resetting Token to Nothing makes AfterSelect's Token = "" test true, so
                        ' the Token category starts hidden next time.
                        theObjectGestureAction.Token = Nothing
                        theObjectGestureAction.TokenTarget = GestureAction.TargetTypesEnum.EntirePanel
                        theObjectGestureAction.TokenTargetJoin = 0
                    End If
                Case "Assign transition?"
                    ToggleCategory("Transition", e.ChangedItem.Value)
                    If Not e.ChangedItem.Value Then
                        ' Clearing Transition hides the Transition category on the next selection,
                        ' and the subtype, easing and time (0.5) return to their defaults.
                        theObjectGestureAction.Transition = Nothing
                        theObjectGestureAction.TransitionSubtype = Nothing
                        theObjectGestureAction.TransitionEaseIn = False
                        theObjectGestureAction.TransitionEaseOut = False
                        theObjectGestureAction.TransitionTime = 0.5
                    End If
                Case "Phase"
                    theObjectGestureAction.Phase = e.ChangedItem.Value
                Case "Delay"
                    theObjectGestureAction.Delay = e.ChangedItem.Value

                Case "Command"
                    If e.ChangedItem.Value = "None" Then
                        theObjectGestureAction.Command = Nothing
                    Else
                        ' Strips the system prefix by splitting at the first colon. For "Lights:
                        ' On", IndexOf(":") is 6, so Substring(8) passes only "On" to GetCommand.
                        theObjectGestureAction.Command = currentProject.GetCommand(e.ChangedItem.Value.Substring(e.ChangedItem.Value.IndexOf(":") + 2))
                    End If
                Case "Macro"
                    If e.ChangedItem.Value = "None" Then
                        theObjectGestureAction.Macro = Nothing
                    Else
                        ' Macros are found by display name, which is the same string macroList was
                        ' built from.
                        theObjectGestureAction.Macro = currentProject.GetMacro(e.ChangedItem.Value)
                    End If
                Case "Script"
                    theObjectGestureAction.Script = e.ChangedItem.Value
                Case "Page flip"
                    ' "None" becomes Nothing, while "Return" or a page name is stored as text.
                    If e.ChangedItem.Value = "None" Then
                        theObjectGestureAction.PageFlip = Nothing
                    Else
                        theObjectGestureAction.PageFlip = e.ChangedItem.Value
                    End If

                Case "Join type"
                    theObjectGestureAction.JoinType = e.ChangedItem.Value
                Case "Join number"
                    theObjectGestureAction.Join = e.ChangedItem.Value
                Case "Token name"
                    theObjectGestureAction.Token = e.ChangedItem.Value
                Case "Token target type"
                    theObjectGestureAction.TokenTarget = e.ChangedItem.Value

                    ' Target join matters only when a single target type is chosen, so it is
                    ' hidden for All.
                    If theObjectGestureAction.TokenTarget = GestureAction.TargetTypesEnum.All Then
                        propsGesture.Item(GetPropertyIndex("Token target join")).Visible = False
                    Else
                        propsGesture.Item(GetPropertyIndex("Token target join")).Visible = True
                    End If
                Case "Token target join"
                    theObjectGestureAction.TokenTargetJoin = e.ChangedItem.Value


                Case "Value"
                    theObjectGestureAction.Value = e.ChangedItem.Value

                Case "Transition type"
                    theObjectGestureAction.Transition = e.ChangedItem.Value
                Case "Transition subtype"
                    theObjectGestureAction.TransitionSubtype = e.ChangedItem.Value
                Case "Transition time"
                    theObjectGestureAction.TransitionTime = e.ChangedItem.Value
                Case "Transition easing"
                    ' Any string other than the four known ones leaves both easing flags
                    ' unchanged.
                    Select Case e.ChangedItem.Value
                        Case "None"
                            theObjectGestureAction.TransitionEaseIn = False
                            theObjectGestureAction.TransitionEaseOut = False
                        Case "Ease In"
                            theObjectGestureAction.TransitionEaseIn = True
                            theObjectGestureAction.TransitionEaseOut = False
                        Case "Ease Out"
                            theObjectGestureAction.TransitionEaseIn = False
                            theObjectGestureAction.TransitionEaseOut = True
                        Case "Ease Both"
                            theObjectGestureAction.TransitionEaseIn = True
                            theObjectGestureAction.TransitionEaseOut = True
                    End Select

            End Select

            treeGestures.SelectedNode.Text = theObjectGestureAction.ToString
        End If
    End Sub

    ''' <summary>
    ''' Returns the position of the first item whose Name matches. With no match, the function ends
    ''' without Return and yields 0, which addresses the first item.
    ''' </summary>
    Private Function GetPropertyIndex(propertyName As String) As Integer
        Dim i As Integer = 0
        For Each prop As PropertyGridEx.CustomProperty In propsGesture.Item
            If prop.Name = propertyName Then
                Return i
            End If
            i += 1
        Next
    End Function
    ''' <summary>
    ''' Shows or hides every item whose Category matches the name exactly, then refreshes the grid
    ''' once.
    ''' </summary>
    Private Sub ToggleCategory(categoryName As String, visibility As Boolean)
        For Each prop As PropertyGridEx.CustomProperty In propsGesture.Item
            If prop.Category = categoryName Then
                prop.Visible = visibility
            End If
        Next
        propsGesture.Refresh()
    End Sub


    ''' <summary>
    ''' Each baseline gesture is cloned again, so oldGestures itself is never placed in the live
    ''' list and undo can be repeated. RefreshList then rebuilds the tree from the restored
    ''' gestures.
    ''' </summary>
    Private Sub btnUndo_Click(sender As Object, e As EventArgs) Handles btnUndo.Click
        If MsgBox("Are you sure you want to undo all gesture changes to the selected object?", MsgBoxStyle.YesNo, "Undo all gesture changes?") = MsgBoxResult.Yes Then
            ' Clear and Add refill the list instance the page or object already holds with copies
            ' of the baseline, instead of assigning a new list through the Gestures setter.
            Gestures.Clear()
            For Each oldGesture As Gesture In oldGestures
                Gestures.Add(oldGesture.Clone())
            Next
            RefreshList()

            If EditingPage And thePage IsNot Nothing Then
                ' Only page targets are notified here; object targets get no UpdateUI call on
                ' undo.
                RaiseEvent UpdatePageNode(thePage)
            End If

            currentProject.SaveSnapshot("Cancelled Gesture Changes")
        End If
    End Sub

    Private Sub mnuDuplicate_Click(sender As Object, e As EventArgs) Handles mnuDuplicate.Click
        ' Duplicates the selected gesture and adds a copy to the treeview with the same properties
        If treeGestures.SelectedNode Is Nothing Then Exit Sub

        ' SelectedNode.Index is used as a Gestures position; the context menu that holds this item
        ' opens only over top-level nodes.
        Dim selectedIndex As Integer = treeGestures.SelectedNode.Index
        Dim objToDuplicate As Gesture = Gestures(selectedIndex)
        Dim objDuplicate As Gesture = objToDuplicate.Clone()

        ' Add the new stack to the external list
        Gestures.Add(objDuplicate)

        ' Refresh nodes, assign cloned objects
        Dim nodeDuplicate As TreeNodeAdv = treeGestures.SelectedNode.Clone()
        ' The copied node and its children are retagged with the cloned gesture and its actions,
        ' matching each child's Index to its ActionList position, so editing the copy never
        ' changes the original.
        nodeDuplicate.Tag = objDuplicate
        For Each subNode As TreeNodeAdv In nodeDuplicate.Nodes
            subNode.Tag = objDuplicate.ActionList(subNode.Index)
        Next
        ' The node is appended at the end, matching Gestures.Add above, so tree and list order
        ' stay aligned.
        treeGestures.Nodes.Add(nodeDuplicate)
        nodeDuplicate.Expand()
        treeGestures.SelectedNode = nodeDuplicate
        treeGestures.EnsureVisible(nodeDuplicate)

        currentProject.SaveSnapshot("Added New Gesture")

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the gesture manager help page, whose address is built by appending a fixed path to
        ' WikiPrefix.
        Process.Start(WikiPrefix & "software/gui-designer/gesture-manager")
    End Sub
End Class
