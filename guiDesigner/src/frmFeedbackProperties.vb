' Edits one SystemFeedback in a dialog. The caller sets theFeedback and calls Initialize, which
' fills the controls and lists the feedback's data elements as tree nodes. Selecting a node fills
' the property grid propsFB with that element's fields. Grid edits, the add, move, delete and
' duplicate actions, and the checkbox all write straight into theFeedback and its elements. The
' name, pattern and list join text are shown here but not written back by this form. Load builds
' the command and macro choice lists that match elements offer, and tree node order is kept equal
' to DataElements order so one index serves both.
Imports System.ComponentModel
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Collections
Imports PropertyGridEx
Imports System.Text.RegularExpressions
Imports QuameDex
Imports Syncfusion.Windows.Forms.Tools

Public Class frmFeedbackProperties
    Dim rowIndexFromMouseDown As Integer
    Dim rowIndexOfItemUnderMouseToDrop As Integer
    Dim dragBoxFromMouseDown As Rectangle
    ''' <summary>
    ''' Must be set before Initialize is called; elements are edited in place through it, so changes
    ''' are not undone by Cancel.
    ''' </summary>
    Public theFeedback As SystemFeedback
    ''' <summary>
    ''' Built in Load as "None" followed by "System: Command" strings; the same "name: name" shape
    ''' is parsed back when a command is chosen.
    ''' </summary>
    Dim cmdList As List(Of String)
    ''' <summary>
    ''' Built in Load as "None" followed by the sorted macro names, offered as choices for a match
    ''' element's Send Macro property.
    ''' </summary>
    Dim macroList As List(Of String)

    ''' <summary>
    ''' Name held when Initialize runs, so the uniqueness check still looks up the edited feedback
    ''' while txtName is being changed.
    ''' </summary>
    Private originalName As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A system must be picked before the dialog can close with OK; otherwise it stays open
        ' after the message.
        If (cboSystem.SelectedIndex = -1) Then
            MsgBox("Please select a system for the feedback item to belong to first.")
            Return
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does nothing when theFeedback is Nothing; otherwise it fills the system list and text
    ''' fields, rebuilds the tree and leaves the grid empty and disabled until a node is selected.
    ''' </summary>
    Public Sub Initialize()
        If IsNothing(theFeedback) = False Then
            originalName = theFeedback.Name
            cboSystem.Items.Clear()
            For Each sys As JSONSystem In currentProject.SystemList
                cboSystem.Items.Add(sys)
            Next
            If Not (theFeedback.System Is Nothing) Then
                ' Selects the project's system object found from the feedback's stored System
                ' value, so the combo shows the same instance it was filled with.
                cboSystem.SelectedItem = currentProject.GetSystem(theFeedback.System)
            End If
            txtName.Text = theFeedback.Name
            ' Selecting the whole name lets the first keystroke replace it once Shown puts focus
            ' in the box.
            txtName.SelectionStart = 0
            txtName.SelectionLength = txtName.Text.Length
            txtRegex.Text = theFeedback.Value
            txtListJoin.Text = theFeedback.List
            chkReadOnly.Checked = theFeedback.Hidden
            UpdateTree()
            propsFB.Item.Clear()
            propsFB.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every node from DataElements in list order, which is what keeps node indexes equal
    ''' to list indexes. Capture elements get left image 0 and match elements left image 1. Elements
    ''' of any other type get no node.
    ''' </summary>
    Private Sub UpdateTree()
        treeFeedback.Nodes.Clear()
        For Each element As Object In theFeedback.DataElements
            Dim newNode As TreeNodeAdv = Nothing
            If TypeOf (element) Is SystemFeedbackElement Then
                newNode = New TreeNodeAdv(element.ToString)
                newNode.Tag = element
                newNode.LeftImageIndices = New Integer() {0}
                SetNodeTargetImage(newNode, element.TargetType)
            ElseIf TypeOf (element) Is SystemFeedbackMatchElement Then
                newNode = New TreeNodeAdv(element.ToString)
                newNode.Tag = element
                newNode.LeftImageIndices = New Integer() {1}
                SetNodeTargetImage(newNode, element.TargetType)
            End If

            If Not (newNode Is Nothing) Then
                treeFeedback.Nodes.Add(newNode)
            End If
        Next
    End Sub

    Private Sub txtName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtName.TextChanged
        ' OK stays disabled while the check rejects the typed name. The edited feedback is found
        ' by its name from Initialize, not by the current text.
        If currentProject.CheckSystemManagerName(txtName.Text, GetType(SystemFeedback), currentProject.GetFeedback(originalName)) Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub
    Private Sub txtName_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        ' CheckKeyPress decides which characters are blocked; a True result marks the key handled
        ' so it never reaches the box.
        e.Handled = CheckKeyPress(e.KeyChar, True, True, False)
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click, mnuDelete.Click
        If (treeFeedback.SelectedNodes.Count() = 0) Then Return

        If (MsgBox("Are you sure you want to delete the selected feeback processing item?", MsgBoxStyle.YesNo, "Delete Selected?") = MsgBoxResult.Yes) Then
            ' Only the one SelectedNode is removed, and its Tag object is taken out of
            ' DataElements, so tree and list shrink at the same position.
            Dim theObject = treeFeedback.SelectedNode.Tag
            treeFeedback.Nodes.Remove(treeFeedback.SelectedNode)
            theFeedback.DataElements.Remove(theObject)
            treeFeedback.SelectedNode = Nothing
            propsFB.Item.Clear()
            propsFB.Tag = Nothing
            propsFB.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch for the selected element. Property labels double as keys in
    ''' PropertyValueChanged and GetPropertyIndex, so renaming a label here means changing it there
    ''' too. Leading spaces in category names change where the categories sort in the grid.
    ''' </summary>
    Private Sub treeFeedback_AfterSelect(sender As Object, e As System.EventArgs) Handles treeFeedback.AfterSelect
        If (Not (treeFeedback.SelectedNode Is Nothing)) Then
            propsFB.Enabled = True
            If (TypeOf (treeFeedback.SelectedNode.Tag) Is SystemFeedbackElement) Then
                Dim element As SystemFeedbackElement = treeFeedback.SelectedNode.Tag
                With propsFB
                    .Item.Clear()
                    ' IIf evaluates both branches, and comparing to Nothing treats an empty string
                    ' like Nothing, so empty and missing values both show as "".
                    .Item.Add("Name", IIf(element.Name <> Nothing, element.Name, ""), False, " Capture Group", "Give the group a name. If setting a token, this will also be the name of the token.", True)
                    .Item.Add("Capture index", element.CaptureIndex, False, " Capture Group", "Choose which capture group index this feedback item will use.", True)
                    .Item.Add("Data type", SystemFeedbackElement.GetDataTypeEnum(element.DataType), False, " Capture Group", "The data type of the value being captured.", True)
                    .Item.Add("Target type", SystemFeedbackElement.GetTargetTypeEnum(element.TargetType), False, " Capture Group", "The type of object the captured value/token is to be assigned to.", True)
                    ' Target type "#" shows the same Join field under the label Tag. Any other
                    ' type shows it as Join.
                    If element.TargetType = "#" Then
                        .Item.Add("Tag", IIf(element.Join <> Nothing, element.Join, ""), False, "  Capture Group", "The tag to assign the value/token to.", True)
                    Else
                        .Item.Add("Join", IIf(element.Join <> Nothing, element.Join, ""), False, "  Capture Group", "The join number to assign the value/token to.", True)
                    End If
                    .Item.Add("Token type", element.TokenType, False, " Capture Group", "Assign the captured value as a token, value or both.", True)
                    .Item.Add("Transform", IIf(element.Transform <> Nothing, element.Transform, ""), False, "Analog Properties", "Use math expressions to transform the captured value/token before assigning.", True)
                    .Item.Add("Min value", IIf(element.MinValue <> Nothing, element.MinValue, ""), False, "Analog Properties", "The minimum value used to scale the captured value/token.", True)
                    .Item.Add("Max value", IIf(element.MaxValue <> Nothing, element.MaxValue, ""), False, "Analog Properties", "The maximum value used to scale the captured value/token.", True)
                    .Item.Add("Hex data", element.Hex, False, "Analog Properties", "Convert the captured data from a hex format to decimal. Hex Byte converts raw hex byte values, whilst Hex String mode converts ascii representation of hex to a decimal value. Use Non-Hex if you are not capturing hex data for conversion.", True)
                    .Item.Add("Off value", IIf(element.OffValue <> Nothing, element.OffValue, ""), False, "Digital Properties", "The value of the capture to represent a digital off. If left blank, the digital join will be set to off unless the capture matches the On Value.", True)
                    .Item.Add("On value", IIf(element.OnValue <> Nothing, element.OnValue, ""), False, "Digital Properties", "The value of the capture to represent a digital on. If left blank, the raw captured value will be converted to boolean to determine the digital join state.", True)
                    ' List index is offered only when the list join box holds a number above zero;
                    ' with the default "0" the property is absent.
                    If Val(txtListJoin.Text) > 0 Then
                        .Item.Add("List index", IIf(element.ListIndex <> Nothing, element.ListIndex, ""), False, " List Item", "The value of the list index to assign the captured value/token to. Math expressions can be used here.", True)
                    End If
                    .Refresh()

                    ' Target type "e" hides the Join row and forces the element's TokenType to
                    ' Token, changing the element itself just by selecting it.
                    If element.TargetType = "e" Then
                        propsFB.Item(GetPropertyIndex("Join")).Visible = False
                        element.TokenType = SystemFeedbackElement.TokenTypes.Token
                        propsFB.Item(GetPropertyIndex("Token type")).Value = SystemFeedbackElement.TokenTypes.Token
                        propsFB.Item(GetPropertyIndex("Token type")).IsReadOnly = True
                    End If
                    ' Data type "a" shows only the Analog Properties rows, "d" only the Digital
                    ' ones, and any other type hides both.
                    If element.DataType = "a" Then
                        ToggleCategory("Analog Properties", True)
                        ToggleCategory("Digital Properties", False)
                    ElseIf element.DataType = "d" Then
                        ToggleCategory("Digital Properties", True)
                        ToggleCategory("Analog Properties", False)
                    Else
                        ToggleCategory("Digital Properties", False)
                        ToggleCategory("Analog Properties", False)
                    End If

                    ' The grid's Tag remembers which element later edits apply to; it is cleared
                    ' whenever the grid is emptied.
                    propsFB.Tag = element
                End With
            ElseIf (TypeOf (treeFeedback.SelectedNode.Tag) Is SystemFeedbackMatchElement) Then
                Dim element As SystemFeedbackMatchElement = treeFeedback.SelectedNode.Tag
                With propsFB
                    .Item.Clear()
                    .Item.Add("Target type", SystemFeedbackMatchElement.GetTargetTypeEnum(element.TargetType), False, " Match Properties", "The type of object the value/token is to be assigned to.", True)
                    If element.TargetType = "#" Then
                        .Item.Add("Tag", IIf(element.Join <> Nothing, element.Join, ""), False, " Match Properties", "The tag to assign the value/token to.", True)
                    Else
                        .Item.Add("Join", IIf(element.Join <> Nothing, element.Join, ""), False, " Match Properties", "The join number to assign the value/token to.", True)
                    End If
                    .Item.Add("Assign token", element.Token, False, " Match Properties", "Assign the captured value as a token or value.", True)
                    .Item.Add("Value", IIf(element.Value <> Nothing, element.Value, ""), False, " Match Properties", "Enter a static value or use math expressions and group values to transform the captured value/token before assigning. To enter values of other groups in this feedback capture, use $groupname$ format.", True)
                    .Item.Add("Token name", IIf(element.TokenName <> Nothing, element.TokenName, ""), False, " Match Properties", "The name of the token to set on the target.", True)

                    ' Token name was the last row added, so Count - 1 addresses it; it stays
                    ' hidden while the element does not assign a token.
                    If (element.Token = False) Then
                        .Item.Item(.Item.Count - 1).Visible = False
                    End If

                    If (Not (element.Command Is Nothing)) Then
                        ' The shown text matches an entry of cmdList only because both use
                        ' "System: Name".
                        .Item.Add("Send Command", element.Command.System & ": " & element.Command.Name, False, " Match Properties", "The command to fire when a match is found.", True)
                    Else
                        .Item.Add("Send Command", "", False, " Match Properties", "The command to fire when a match is found.", True)
                    End If
                    .Item.Item(.Item.Count - 1).Choices = New CustomChoices(cmdList.ToArray, False)

                    If (Not (element.Macro Is Nothing)) Then
                        .Item.Add("Send Macro", element.Macro, False, " Match Properties", "The macro to fire when a match is found.", True)
                    Else
                        .Item.Add("Send Macro", "", False, " Match Properties", "The macro to fire when a match is found.", True)
                    End If
                    .Item.Item(.Item.Count - 1).Choices = New CustomChoices(macroList.ToArray, False)
                    ' Same as for capture elements: target "e" hides Join, forces Token to True,
                    ' locks it, and shows Token name.
                    If element.TargetType = "e" Then
                        propsFB.Item(GetPropertyIndex("Join")).Visible = False
                        element.Token = True
                        propsFB.Item(GetPropertyIndex("Assign token")).Value = True
                        propsFB.Item(GetPropertyIndex("Assign token")).IsReadOnly = True
                        propsFB.Item(GetPropertyIndex("Token name")).Visible = True
                    End If
                    .Refresh()

                    propsFB.Tag = element
                End With
            End If
        End If
    End Sub

    Private Sub treeFeedback_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles treeFeedback.MouseUp
        Dim theNode As TreeNodeAdv = treeFeedback.GetNodeAtPoint(e.Location)
        ' GetNodeAtPoint gives Nothing over empty space, and TypeOf on Nothing is False, so this
        ' clears the selection and empties the grid when the click misses every node.
        If TypeOf (theNode) IsNot TreeNodeAdv Then
            treeFeedback.SelectedNode = Nothing
            propsFB.Item.Clear()
            propsFB.Tag = Nothing
            propsFB.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies each changed grid value into the element held in propsFB.Tag, keyed by the row label,
    ''' then refreshes the grid and renames the tree node from the element's ToString.
    ''' </summary>
    Private Sub propsFB_PropertyValueChanged(sender As Object, e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles propsFB.PropertyValueChanged
        If (TypeOf (propsFB.Tag) Is SystemFeedbackElement) Then
            Dim element As SystemFeedbackElement = propsFB.Tag
            Select Case e.ChangedItem.Label
                Case "Data type"
                    ' The grid holds the enum form; GetDataTypeChar turns it back into the stored
                    ' character before the category toggling tests it.
                    element.DataType = SystemFeedbackElement.GetDataTypeChar(e.ChangedItem.Value)
                    If element.DataType = "a" Then
                        ToggleCategory("Analog Properties", True)
                        ToggleCategory("Digital Properties", False)
                    ElseIf element.DataType = "d" Then
                        ToggleCategory("Digital Properties", True)
                        ToggleCategory("Analog Properties", False)
                    Else
                        ToggleCategory("Digital Properties", False)
                        ToggleCategory("Analog Properties", False)
                    End If

                Case "Join"
                    element.Join = e.ChangedItem.Value
                Case "Tag"
                    element.Join = e.ChangedItem.Value
                Case "Target type"
                    element.TargetType = SystemFeedbackElement.GetTargetTypeChar(e.ChangedItem.Value)
                    SetNodeTargetImage(treeFeedback.SelectedNode, element.TargetType)
                    ' GetPropertyIndex yields 0 when no row matches, so 0 means "not found" here.
                    ' That is safe because the Join or Tag row is never first: for a capture
                    ' element it sits at index 4, after Name, Capture index, Data type and Target
                    ' type.
                    Dim theIndex As Integer = GetPropertyIndex("Join")
                    If theIndex = 0 Then theIndex = GetPropertyIndex("Tag")

                    ' The row is reset to Join first and renamed to Tag only for "#", so switching
                    ' between "#" and other types keeps one row and one stored Join value.
                    propsFB.Item(theIndex).Name = "Join"
                    propsFB.Item(theIndex).Description = "The join number to assign the value/token to."
                    ' Choosing "e" hides the row and locks Token type to Token; leaving "e"
                    ' unlocks Token type but keeps whatever value it had.
                    If element.TargetType = "e" Then
                        propsFB.Item(theIndex).Visible = False
                        element.TokenType = SystemFeedbackElement.TokenTypes.Token
                        propsFB.Item(GetPropertyIndex("Token type")).Value = SystemFeedbackElement.TokenTypes.Token
                        propsFB.Item(GetPropertyIndex("Token type")).IsReadOnly = True
                    ElseIf element.TargetType = "#" Then
                        propsFB.Item(theIndex).Name = "Tag"
                        propsFB.Item(theIndex).Description = "The tag to assign the value/token to."
                        propsFB.Item(theIndex).Visible = True
                        propsFB.Item(GetPropertyIndex("Token type")).IsReadOnly = False
                    Else
                        propsFB.Item(theIndex).Visible = True
                        propsFB.Item(GetPropertyIndex("Token type")).IsReadOnly = False
                    End If
                Case "Min value"
                    element.MinValue = e.ChangedItem.Value
                Case "Max value"
                    element.MaxValue = e.ChangedItem.Value
                Case "Transform"
                    element.Transform = e.ChangedItem.Value
                Case "Capture index"
                    ' Only values above zero are stored. For example, entering 0 writes e.OldValue
                    ' back into the row, so the element keeps its previous index.
                    If e.ChangedItem.Value > 0 Then
                        element.CaptureIndex = e.ChangedItem.Value
                    Else
                        propsFB.Item(GetPropertyIndex("Capture index")).Value = e.OldValue
                    End If

                Case "Off value"
                    element.OffValue = e.ChangedItem.Value
                Case "On value"
                    element.OnValue = e.ChangedItem.Value
                Case "Name"
                    element.Name = e.ChangedItem.Value
                Case "Hex data"
                    element.Hex = e.ChangedItem.Value
                Case "Token type"
                    element.TokenType = e.ChangedItem.Value
                Case "List index"
                    element.ListIndex = e.ChangedItem.Value
            End Select

            propsFB.Refresh()
            ' ToString reflects the element's fields, so the node label is refreshed after every
            ' change.
            treeFeedback.SelectedNode.Text = element.ToString
        ElseIf (TypeOf (propsFB.Tag) Is SystemFeedbackMatchElement) Then
            Dim element As SystemFeedbackMatchElement = propsFB.Tag
            Select Case e.ChangedItem.Label
                Case "Join"
                    element.Join = e.ChangedItem.Value
                Case "Tag"
                    element.Join = e.ChangedItem.Value
                Case "Target type"
                    ' Match elements are converted with SystemFeedbackElement's converter, the
                    ' same one capture elements use.
                    element.TargetType = SystemFeedbackElement.GetTargetTypeChar(e.ChangedItem.Value)
                    SetNodeTargetImage(treeFeedback.SelectedNode, element.TargetType)
                    ' For a match element Target type is row 0 and Join or Tag is row 1, so a 0
                    ' result again means the Join label was not found.
                    Dim theIndex As Integer = GetPropertyIndex("Join")
                    If theIndex = 0 Then theIndex = GetPropertyIndex("Tag")

                    propsFB.Item(theIndex).Name = "Join"
                    propsFB.Item(theIndex).Description = "The join number to assign the value/token to."
                    If element.TargetType = "e" Then
                        propsFB.Item(theIndex).Visible = False
                        element.Token = True
                        propsFB.Item(GetPropertyIndex("Assign token")).Value = True
                        propsFB.Item(GetPropertyIndex("Assign token")).IsReadOnly = True
                        propsFB.Item(GetPropertyIndex("Token name")).Visible = True
                    ElseIf element.TargetType = "#" Then
                        propsFB.Item(theIndex).Name = "Tag"
                        propsFB.Item(theIndex).Description = "The tag to assign the value/token to."
                        propsFB.Item(theIndex).Visible = True
                        propsFB.Item(GetPropertyIndex("Assign token")).IsReadOnly = False
                    Else
                        propsFB.Item(theIndex).Visible = True
                        propsFB.Item(GetPropertyIndex("Assign token")).IsReadOnly = False
                    End If
                Case "Value"
                    element.Value = e.ChangedItem.Value
                Case "Token name"
                    element.TokenName = e.ChangedItem.Value
                Case "Assign token"
                    ' Token name is shown only while a token is assigned, the same rule used when
                    ' the grid was built.
                    If (e.ChangedItem.Value = False) Then
                        propsFB.Item(GetPropertyIndex("Token name")).Visible = False
                    Else
                        propsFB.Item(GetPropertyIndex("Token name")).Visible = True
                    End If
                    element.Token = e.ChangedItem.Value
                Case "Send Command"
                    If (e.ChangedItem.Value = "None") Then
                        element.Command = Nothing
                    Else
                        ' Strips the "System: " prefix by skipping the colon and the space after
                        ' it. For example, "Projector: Power On" has its colon at index 9, so
                        ' Substring(11) passes "Power On" to GetCommand.
                        element.Command = currentProject.GetCommand(e.ChangedItem.Value.Substring(e.ChangedItem.Value.IndexOf(":") + 2))
                    End If
                Case "Send Macro"
                    If (e.ChangedItem.Value = "None") Then
                        element.Macro = Nothing
                    Else
                        element.Macro = e.ChangedItem.Value
                    End If

            End Select

            propsFB.Refresh()
            ' Unlike the capture branch, the node is checked first, so a change arriving after the
            ' selection was cleared does not fail here.
            If (Not (treeFeedback.SelectedNode Is Nothing)) Then
                treeFeedback.SelectedNode.Text = element.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Right-hand icon per target type character: "s" 2, "a" 1, "l" 3, "e" 4, "#" 5, and any other
    ''' character, such as the "d" new captures get, uses 0.
    ''' </summary>
    Private Sub SetNodeTargetImage(theNode As TreeNodeAdv, targettype As Char)
        Select Case (targettype)
            Case "s"
                theNode.RightImageIndices = New Integer() {2}
            Case "a"
                theNode.RightImageIndices = New Integer() {1}
            Case "l"
                theNode.RightImageIndices = New Integer() {3}
            Case "e"
                theNode.RightImageIndices = New Integer() {4}
            Case "#"
                theNode.RightImageIndices = New Integer() {5}
            Case Else
                theNode.RightImageIndices = New Integer() {0}
        End Select
    End Sub

    ''' <summary>
    ''' Returns the zero-based position of the first row whose Name matches. With no match the loop
    ''' ends without Return, so the function yields Integer's default 0, which callers cannot tell
    ''' apart from a real first row.
    ''' </summary>
    Private Function GetPropertyIndex(propertyName As String) As Integer
        Dim cnt As Integer = 0
        For Each prop As CustomProperty In propsFB.Item
            If prop.Name = propertyName Then
                Return cnt
            End If

            cnt += 1
        Next
    End Function

    ''' <summary>
    ''' Sets Visible on every row in the category and refreshes the grid so the change shows at
    ''' once.
    ''' </summary>
    Private Sub ToggleCategory(categoryName As String, visibility As Boolean)
        For Each prop As CustomProperty In propsFB.Item
            If prop.Category = categoryName Then
                prop.Visible = visibility
            End If
        Next
        propsFB.Refresh()
    End Sub

    Private Sub txtListJoin_TextChanged(sender As Object, e As System.EventArgs) Handles txtListJoin.TextChanged
        ' An emptied list join box is refilled with "0" and that digit is selected, so the next
        ' digit typed replaces it instead of being appended.
        If (sender.Text = "") Then
            sender.Text = "0"
            sender.SelectionStart = 0
            sender.SelectionLength = 1
        End If
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtListJoin.KeyPress
        ' Blocks every key outside 0 to 9 except Backspace, keeping the list join box numeric for
        ' Val.
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> Chr(Keys.Back) AndAlso e.KeyChar <> "DEL" Then e.Handled = True
        End If
    End Sub

    Private Sub treeFeedback_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles treeFeedback.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Dim theNode As TreeNodeAdv = treeFeedback.GetNodeAtPoint(e.Location)
            If TypeOf (theNode) IsNot TreeNodeAdv Then
                treeFeedback.SelectedNode = Nothing
                propsFB.Item.Clear()
                propsFB.Tag = Nothing
                propsFB.Enabled = False
            Else
                ' The menu is attached only while it is shown over a node and then detached, so
                ' right-clicks on empty space show no menu.
                treeFeedback.ContextMenuStrip = cmnuFBItem
                cmnuFBItem.Show(treeFeedback, e.Location)
                treeFeedback.ContextMenuStrip = Nothing
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the feedback-parsing help page under WikiPrefix with the system's default handler.
        System.Diagnostics.Process.Start(WikiPrefix & "software/gui-designer/system-manager/feedback-parsing")
    End Sub

    Private Sub btnAddCapture_Click(sender As System.Object, e As System.EventArgs) Handles btnAddCapture.Click
        ' New captures start with target type "d", data type "d" and join 1. UpdateTree rebuilds
        ' all nodes, so the current tree selection is lost while the grid still shows the last
        ' element.
        Dim newElement As New SystemFeedbackElement
        newElement.TargetType = "d"
        newElement.DataType = "d"
        newElement.Join = 1
        theFeedback.DataElements.Add(newElement)
        UpdateTree()
    End Sub

    Private Sub btnAddMatch_Click(sender As System.Object, e As System.EventArgs) Handles btnAddMatch.Click
        Dim newElement As New SystemFeedbackMatchElement
        theFeedback.DataElements.Add(newElement)
        UpdateTree()
    End Sub

    Private Sub btnMoveUp_Click(sender As System.Object, e As System.EventArgs) Handles btnMoveUp.Click, mnuMoveUp.Click
        If IsNothing(treeFeedback.SelectedNode) Then Return
        ' DataElements and the tree are changed at the same index in the same order, so both move
        ' together. For example, index 2 is removed from both and reinserted at 1.
        Dim index As Integer = treeFeedback.SelectedNode.Index
        If index > 0 Then
            Dim selNode As TreeNodeAdv = treeFeedback.SelectedNode
            theFeedback.DataElements.RemoveAt(index)
            treeFeedback.Nodes.RemoveAt(index)
            theFeedback.DataElements.Insert(index - 1, selNode.Tag)
            treeFeedback.Nodes.Insert(index - 1, selNode)
            treeFeedback.SelectedNode = selNode
        End If
    End Sub

    Private Sub btnMoveDown_Click(sender As System.Object, e As System.EventArgs) Handles btnMoveDown.Click, mnuMoveDown.Click
        If IsNothing(treeFeedback.SelectedNode) Then Return
        Dim index As Integer = treeFeedback.SelectedNode.Index
        ' The last node cannot move down. Otherwise this mirrors move up, reinserting at index + 1
        ' in both collections.
        If index < treeFeedback.Nodes.Count - 1 Then
            Dim selNode As TreeNodeAdv = treeFeedback.SelectedNode
            theFeedback.DataElements.RemoveAt(index)
            treeFeedback.Nodes.RemoveAt(index)
            theFeedback.DataElements.Insert(index + 1, selNode.Tag)
            treeFeedback.Nodes.Insert(index + 1, selNode)
            treeFeedback.SelectedNode = selNode
        End If
    End Sub

    Private Sub frmFeedbackProperties_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        txtName.Focus()
    End Sub

    Private Sub mnuDuplicate_Click(sender As System.Object, e As System.EventArgs) Handles mnuDuplicate.Click
        If IsNothing(treeFeedback.SelectedNode) Then Return
        Dim index As Integer = treeFeedback.SelectedNode.Index
        theFeedback.DataElements.Item(index).Clone()
        ' The copy is appended at the end of DataElements and the tree, not next to the source.
        ' The cloned node is retagged with the cloned element so edits do not reach the original.
        Dim newItem As Object = theFeedback.DataElements.Item(index).Clone
        theFeedback.DataElements.Add(newItem)
        Dim newNode As TreeNodeAdv = treeFeedback.SelectedNode.Clone
        newNode.Tag = newItem
        treeFeedback.Nodes.Add(newNode)
        treeFeedback.SelectedNode = newNode
    End Sub

    Private Sub chkReadOnly_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkReadOnly.CheckedChanged
        ' Written straight into theFeedback on each change, so Cancel does not restore the earlier
        ' Hidden value.
        theFeedback.Hidden = chkReadOnly.Checked
    End Sub

    Private Sub frmFeedbackProperties_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        cmdList = New List(Of String)
        cmdList.Add("None")
        ' GetRange makes a separate list, so sorting here does not reorder the project's
        ' SystemList; the same holds for each command list and the macro list.
        Dim sysList As List(Of JSONSystem) = currentProject.SystemList.GetRange(0, currentProject.SystemList.Count)
        sysList.Sort()

        For Each sys As JSONSystem In sysList
            Dim cmds As List(Of SystemCommand) = sys.Commands.GetRange(0, sys.Commands.Count)
            cmds.Sort()
            For Each cmd As SystemCommand In cmds
                ' Entries are grouped by sorted system and sorted by command within each system,
                ' all after the leading "None".
                cmdList.Add(sys.Name & ": " & cmd.Name)
            Next
        Next

        macroList = New List(Of String)
        macroList.Add("None")
        Dim macros As List(Of SystemMacro) = currentProject.MacroList.GetRange(0, currentProject.MacroList.Count)
        macros.Sort()

        For Each macro As SystemMacro In macros
            macroList.Add(macro.Name)
        Next

    End Sub
End Class
