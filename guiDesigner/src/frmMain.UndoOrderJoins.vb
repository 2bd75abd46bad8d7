' Menu, drag-and-drop and tree handlers on the main form cover five jobs: building a sample
' subpage for a theme, copying themes into the current project, finding and selecting theme nodes,
' running undo and depth-order commands on the active page, and zeroing join numbers on pages and
' subpages. The theme handlers read the treeThemes category nodes and write into currentProject,
' then refresh treeThemes or treeProjects. The depth-order handlers capture the page state before
' and after the moves and push both as one command onto the page's history. The join-clearing
' menus pass each object of the chosen pages to a ClearAll*Joins helper, redraw the open views and
' save a project snapshot.
Imports Syncfusion.Windows.Forms.Tools

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub mnuThemeGenerateLibrary_Click(sender As Object, e As EventArgs) Handles mnuThemeGenerateLibrary.Click
        ' Only theme nodes at level 1 qualify, and their parent's text names the category that
        ' picks which sample control is built.
        If treeThemes.SelectedNode Is Nothing Then Exit Sub

        Dim selNode As TreeNode = treeThemes.SelectedNode
        Dim newSubpage As Subpage = Nothing

        If selNode.Level <> 1 Then Exit Sub

        ' The subpage is named "theme_" plus the theme name, so a button theme "Blue" yields
        ' subpage "theme_Blue", sized to the theme's own width and height with one control filling
        ' it.
        Select Case selNode.Parent.Text
            Case "Buttons"
                Dim selTheme As Theme = currentProject.GetTheme(selNode.Text)
                newSubpage = currentProject.AddSubpage("theme_" & selNode.Text, selTheme.ThemeWidth, selTheme.ThemeHeight, False, False)
                newSubpage.AddButton(New GUIButton(0, 0, selTheme.ThemeWidth, selTheme.ThemeHeight, 0, "Text", "Text", Nothing, Nothing, selTheme, "", ""), True)
            Case "Gauges & Sliders"
                Dim selTheme As Theme = currentProject.GetTheme(selNode.Text)
                newSubpage = currentProject.AddSubpage("theme_" & selNode.Text, selTheme.ThemeWidth, selTheme.ThemeHeight, False, False)
                newSubpage.AddSlider(New GUISlider(0, 0, selTheme.ThemeWidth, selTheme.ThemeHeight, 0, 0, selTheme, Nothing, Nothing), True)
            Case "Text"
                Dim selTheme As Theme = currentProject.GetTheme(selNode.Text)
                ' Text and input themes get a fixed 300 by 200 subpage; the input field is 300 by
                ' 50 inside it.
                newSubpage = currentProject.AddSubpage("theme_" & selNode.Text, 300, 200, False, False)
                newSubpage.AddTextObject(New GUIText(0, 0, 300, 200, "Text", 0, selTheme), True)
            Case "Input Fields"
                Dim selTheme As Theme = currentProject.GetTheme(selNode.Text)
                newSubpage = currentProject.AddSubpage("theme_" & selNode.Text, 300, 200, False, False)
                newSubpage.AddInput(New GUIInput(0, 0, 300, 50, "Text", 0, 0, selTheme), True)
            Case "Backgrounds"
                Dim selTheme As Theme = currentProject.GetTheme(selNode.Text)
                newSubpage = currentProject.AddSubpage("theme_" & selNode.Text, selTheme.ThemeWidth, selTheme.ThemeHeight, False, False)
                ' Background themes are shown by applying the theme to the subpage itself rather
                ' than adding a control.
                newSubpage.Theme = selTheme
        End Select

        ' Stays Nothing for any category not listed above, so no tree node is added.
        If newSubpage IsNot Nothing Then
            ' The new subpage is placed under the project node found by FullName; image index 5 is
            ' used for the open, closed and childless states alike.
            Dim projectNode As TreeNodeAdv = FindNodeByName(currentProject.FullName, Nothing)
            Dim tn As New TreeNodeAdv(newSubpage.Name)
            tn.Tag = "subpage"
            tn.OpenImgIndex = 5
            tn.ClosedImgIndex = 5
            tn.NoChildrenImgIndex = 5
            projectNode.Nodes.Add(tn)
            ' Sorting by text after the add keeps the new node in alphabetical order before it is
            ' selected and scrolled into view.
            treeProjects.Root.SortType = TreeNodeAdvSortType.Text
            treeProjects.EnsureVisibleSelectedNode = True
            treeProjects.SelectedNode = tn

        End If

    End Sub

    Private Sub treeThemes_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeThemes.DragEnter
        ' Without an open project there is nowhere to paste, so every drag is refused here;
        ' WinForms only raises DragDrop when the effect is not None, which is what lets the drop
        ' handler use currentProject freely.
        If currentProject Is Nothing Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        If e.Data.GetDataPresent(GetType(TreeNodeAdv)) Then
            Dim tn As TreeNodeAdv = CType(e.Data.GetData(GetType(TreeNodeAdv)), TreeNodeAdv)
            ' Category nodes dragged from another tree are accepted as copies, except the "Groups"
            ' node, which has no themes behind it.
            If tn.Text = "Groups" Then
                e.Effect = DragDropEffects.None
            Else
                e.Effect = DragDropEffects.Copy
            End If
        ElseIf e.Data.GetDataPresent(GetType(Theme)) Then
            Dim theTheme As Theme = CType(e.Data.GetData(GetType(Theme)), Theme)
            ' A theme dragged from the current project is refused, since pasting it would only
            ' copy it into the project it already belongs to.
            If theTheme.Project IsNot currentProject Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        ElseIf e.Data.GetDataPresent(GetType(Project)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub treeThemes_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeThemes.DragDrop
        If e.Data.GetDataPresent(GetType(TreeNodeAdv)) Then
            Dim tnDragged As TreeNodeAdv = CType(e.Data.GetData(GetType(TreeNodeAdv)), TreeNodeAdv)
            If tnDragged.Text = "Groups" Then Exit Sub
            ' The dragged category node's Tag is read as the Project that owns the themes.
            Dim sourceProject As Project = tnDragged.Tag

            Dim theThemeType As String = ""
            Dim destNode As New TreeNode
            ' Each category's text maps to a type string and to a fixed position in
            ' treeThemes.Nodes, so this relies on the root order being Backgrounds, Buttons,
            ' Gauges & Sliders, Input Fields, Text.
            Select Case tnDragged.Text
                Case "Backgrounds"
                    theThemeType = "background"
                    destNode = treeThemes.Nodes(0)
                Case "Buttons"
                    theThemeType = "button"
                    destNode = treeThemes.Nodes(1)
                Case "Gauges & Sliders"
                    theThemeType = "gauge"
                    destNode = treeThemes.Nodes(2)
                Case "Input Fields"
                    theThemeType = "input"
                    destNode = treeThemes.Nodes(3)
                Case "Text"
                    theThemeType = "text"
                    destNode = treeThemes.Nodes(4)
            End Select
            ' Only themes whose Type matches the dragged category are pasted, one by one.
            For Each th As Theme In sourceProject.ThemeList
                If th.Type = theThemeType Then
                    currentProject.PasteTheme(th, True, False)
                End If
            Next
            ' The tree is rebuilt before destNode is selected and expanded.
            UpdateThemeTree()
            treeThemes.SelectedNode = destNode

            ' ... then, expand and show dropped node.
            destNode.Expand()
            destNode.EnsureVisible()

            ' ... also focus the treeview just in case they are going to edit text...
            treeThemes.Focus()

        ElseIf e.Data.GetDataPresent(GetType(Theme)) Then
            Dim theTheme As Theme = CType(e.Data.GetData(GetType(Theme)), Theme)
            ' PasteTheme returns the theme it added to the current project, and that new theme's
            ' node is the one selected.
            Dim newTheme As Theme = currentProject.PasteTheme(theTheme, True, False)
            SelectThemeNode(newTheme)
        ElseIf e.Data.GetDataPresent(GetType(Project)) Then
            Dim thePROJ As Project = e.Data.GetData(GetType(Project))
            ' A whole dropped project pastes every one of its themes, whatever the type.
            For Each theTheme As Theme In thePROJ.ThemeList
                currentProject.PasteTheme(theTheme, True, False)
            Next
        End If
    End Sub

    Public Sub SelectThemeNode(theTheme As Theme)
        ' Nothing is selected when no node's text matches the theme name.
        Dim node As TreeNode = FindThemeNode(theTheme.Name)
        If node IsNot Nothing Then
            treeThemes.SelectedNode = node
            node.EnsureVisible()
            treeThemes.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Searches depth-first and pre-order from parentNode, or from the tree roots when it is
    ''' omitted, so the first match in tree order wins; a category node such as "Text" is checked
    ''' before the themes under it.
    ''' </summary>
    Public Function FindThemeNode(ByVal themeName As String, Optional ByVal parentNode As TreeNode = Nothing) As TreeNode
        ' Get the collection of child nodes ...
        Dim tnCol As TreeNodeCollection
        If parentNode IsNot Nothing Then
            tnCol = parentNode.Nodes
        Else
            tnCol = treeThemes.Nodes
        End If

        ' Search each child node ...
        For Each nd As TreeNode In tnCol
            If nd.Text = themeName Then
                Return nd
            End If
            Dim nextLevel As TreeNode = FindThemeNode(themeName, nd)
            If nextLevel IsNot Nothing Then
                Return nextLevel
            End If
        Next
        Return Nothing
    End Function

    Private Sub mnuEditUndo_Click(sender As Object, e As EventArgs) Handles mnuEditUndo.Click
        ' While bUndoProject is set, undo and redo from the menu do nothing.
        If bUndoProject Then Exit Sub
        currentProject.ActivePage.Undo()
    End Sub

    Private Sub mnuEditRedo_Click(sender As Object, e As EventArgs) Handles mnuEditRedo.Click
        If bUndoProject Then Exit Sub
        currentProject.ActivePage.Redo()
    End Sub

    ''' <summary>
    ''' Asks first, then clears the undo history of each page in PageList.
    ''' </summary>
    Private Sub mnuClearUndo_Click(sender As Object, e As EventArgs) Handles mnuClearUndo.Click
        If MsgBox("This will clear all undo history for the current project." & Environment.NewLine & "Are you sure?", MsgBoxStyle.YesNo, "Clear Undo Memory") = MsgBoxResult.No Then Exit Sub

        For Each pg In currentProject.PageList
            pg.ClearUndo()
        Next
    End Sub

    Private Sub mnuDisableUndo_Click(sender As Object, e As EventArgs) Handles mnuDisableUndo.Click

        ' The flag is saved in user settings and the menu check mark mirrors it.
        My.Settings.DisableUndo = Not My.Settings.DisableUndo
        mnuDisableUndo.Checked = My.Settings.DisableUndo

        If My.Settings.DisableUndo Then
            If MsgBox("Warning: Disabling undo will clear your previous undo history and make any changes permanent with no undo possible in future.") Then

            End If

        End If

    End Sub

    Private Sub mnuMoveToBack_Click(sender As Object, e As EventArgs) Handles mnuMoveToBack.Click, mnuDepthBack.Click
        Dim anySelected As Boolean

        ' The command records the page's order as it was before any move; NewState later records
        ' the result, so one undo reverts every object moved by this click.
        Dim cmd As New CommandChangeOrder(currentProject.ActivePage)
        ' Selected objects are moved one at a time in iterator order, and that order decides where
        ' several selected objects end up relative to each other.
        For Each obj In New ReverseIterator(currentProject.ActivePage.Order)
            If obj.ObjSelected Then
                anySelected = True
                currentProject.ActivePage.MoveToBack(obj, False)
            End If
        Next
        ' Nothing is added to history when no object was selected, so empty clicks leave no undo
        ' entries.
        If anySelected Then
            cmd.NewState(currentProject.ActivePage)
            currentProject.ActivePage.AddCommandToHistory(cmd, "Move To Back")
            Refresh()
        End If
    End Sub

    Private Sub mnuMoveToFront_Click(sender As Object, e As EventArgs) Handles mnuMoveToFront.Click, mnuDepthFront.Click
        Dim anySelected As Boolean

        Dim cmd As New CommandChangeOrder(currentProject.ActivePage)
        ' Move-to-front walks the order forward, the opposite direction to move-to-back, and
        ' handles the same selection in the same way.
        For Each obj In New ForwardIterator(currentProject.ActivePage.Order)
            If obj.ObjSelected Then
                anySelected = True
                currentProject.ActivePage.MoveToFront(obj, False)
            End If
        Next
        If anySelected Then
            cmd.NewState(currentProject.ActivePage)
            currentProject.ActivePage.AddCommandToHistory(cmd, "Move To Front")
            Refresh()
        End If
    End Sub

    Private Sub mnuMoveBackward_Click(sender As Object, e As EventArgs) Handles mnuMoveBackward.Click, mnuDepthBackward.Click
        Dim anySelected As Boolean

        Dim cmd As New CommandChangeOrder(currentProject.ActivePage)
        ' One step backward per selected object, walked in reverse like move-to-back.
        For Each obj In New ReverseIterator(currentProject.ActivePage.Order)
            If obj.ObjSelected Then
                anySelected = True
                currentProject.ActivePage.MoveBack(obj, False)
            End If
        Next
        If anySelected Then
            cmd.NewState(currentProject.ActivePage)
            currentProject.ActivePage.AddCommandToHistory(cmd, "Move Backward")
            Refresh()
        End If
    End Sub

    Private Sub mnuMoveForward_Click(sender As Object, e As EventArgs) Handles mnuMoveForward.Click, mnuDepthForward.Click
        Dim anySelected As Boolean

        Dim cmd As New CommandChangeOrder(currentProject.ActivePage)
        ' One step forward per selected object, walked forward like move-to-front.
        For Each obj In New ForwardIterator(currentProject.ActivePage.Order)
            If obj.ObjSelected Then
                anySelected = True
                currentProject.ActivePage.MoveForward(obj, False)
            End If
        Next
        If anySelected Then
            cmd.NewState(currentProject.ActivePage)
            currentProject.ActivePage.AddCommandToHistory(cmd, "Move Forward")
            Refresh()
        End If
    End Sub

    Private Sub mnuDisplayJoins_Click(sender As Object, e As EventArgs) Handles mnuDisplayJoins.Click
        ' The new state is saved to settings, and every visible page of every open project is
        ' redrawn so join display changes at once.
        mnuDisplayJoins.Checked = Not mnuDisplayJoins.Checked
        My.Settings.DisplayJoins = mnuDisplayJoins.Checked

        For Each OpenProject As Project In projectArray
            OpenProject.RedrawVisiblePages()
        Next
    End Sub

    ''' <summary>
    ''' aObj is typed Object, so these member accesses are late-bound and resolved at run time; Join
    ''' is zeroed for every object, and the TypeOf checks add the extra join properties of each
    ''' control type.
    ''' </summary>
    Private Sub ClearAllJoins(ByVal aObj As Object)
        aObj.Join = 0
        If TypeOf aObj Is GUIButton Then
            ' A button has two serial joins, picked by the Boolean index, and both are cleared.
            aObj.SerialJoin(False) = 0
            aObj.SerialJoin(True) = 0
        End If
        If TypeOf aObj Is GUISlider Then
            aObj.PressJoin = 0
        End If
        If TypeOf aObj Is GUIInput Then
            aObj.SerialJoin = 0
        End If
        If TypeOf aObj Is GUIVideoWindow Then
            aObj.JoinPlayPause = 0
            aObj.JoinStop = 0
        End If
        If TypeOf aObj Is GUIWebpage Then
            aObj.JoinBack = 0
            aObj.JoinForward = 0
            aObj.JoinRefresh = 0
            aObj.JoinStop = 0
            aObj.JoinTitle = 0
        End If
    End Sub

    Private Sub ClearAllDigitalJoins(ByVal aObj As Object)
        ' Of the objects on the page, only buttons and subpage objects have their main Join
        ' treated as digital; sliders give up only their press join here, because their Join is
        ' cleared with the analog joins.
        If TypeOf aObj Is GUIButton Or TypeOf aObj Is GUISubpage Then
            aObj.Join = 0
        End If
        If TypeOf aObj Is GUISlider Then
            aObj.PressJoin = 0
        End If
        If TypeOf aObj Is GUIVideoWindow Then
            aObj.JoinPlayPause = 0
            aObj.JoinStop = 0
        End If
        If TypeOf aObj Is GUIWebpage Then
            aObj.JoinBack = 0
            aObj.JoinForward = 0
            aObj.JoinRefresh = 0
            aObj.JoinStop = 0
        End If
    End Sub

    Private Sub ClearAllAnalogJoins(ByVal aObj As Object)
        If TypeOf aObj Is GUIGauge Then
            aObj.Join = 0
        End If
        If TypeOf aObj Is GUISlider Then
            aObj.Join = 0
        End If
    End Sub

    Private Sub ClearAllSerialJoins(ByVal aObj As Object)
        ' For buttons the serial joins are indexed properties, while for text, video and webpage
        ' objects the serial value is held in Join; webpage titles are cleared here too.
        If TypeOf aObj Is GUIButton Then
            aObj.SerialJoin(False) = 0 : aObj.SerialJoin(True) = 0
        ElseIf TypeOf aObj Is GUIText Then
            aObj.Join = 0
        End If
        If TypeOf aObj Is GUIVideoWindow Then
            aObj.Join = 0
        End If
        If TypeOf aObj Is GUIWebpage Then
            aObj.Join = 0
            aObj.JoinTitle = 0
        End If
    End Sub

    Private Sub ClearAllListJoins(ByVal aObj As Object)
        If TypeOf aObj Is GUIList Then
            aObj.Join = 0
        End If
    End Sub

    Private Sub mnuClearAllJoins_Click(sender As Object, e As EventArgs) Handles mnuClearAllJoins.Click
        Dim frmClearJoinsDlg As frmClearJoins = New frmClearJoins
        If frmClearJoinsDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Page scope works on the form that is active now; otherwise every subpage and then
            ' every page of the project is cleared.
            If frmClearJoinsDlg.radPage.Checked Then
                ' Assumes the active MDI child is a PageForm. With no child open, nothing is
                ' cleared.
                Dim theFrm As PageForm = ActiveMdiChild
                If theFrm Is Nothing Then Exit Sub
                For Each obj In theFrm.OwnerPage.Order
                    ClearAllJoins(obj)
                Next
                ' UpdateUI is called with True for the active page; in project scope only open
                ' subpages and pages are redrawn.
                theFrm.OwnerPage.UpdateUI(True)
                ' A single snapshot covers all the clearing, so one undo brings back every join.
                currentProject.SaveSnapshot("Clear All Page Joins")
            Else
                For Each sp As Subpage In currentProject.SubpageList
                    For Each obj In sp.Order
                        ClearAllJoins(obj)
                    Next
                    If sp.IsOpen Then sp.UpdateUI()
                Next

                For Each pg As Page In currentProject.PageList
                    For Each obj In pg.Order
                        ClearAllJoins(obj)
                    Next
                    If pg.IsOpen Then pg.UpdateUI()
                Next

                currentProject.SaveSnapshot("Clear All Joins")
            End If
        End If
    End Sub

    Private Sub mnuClearDigitalJoins_Click(sender As Object, e As EventArgs) Handles mnuClearDigitalJoins.Click
        Dim frmClearJoinsDlg As frmClearJoins = New frmClearJoins
        If frmClearJoinsDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If frmClearJoinsDlg.radPage.Checked Then
                Dim theFrm As PageForm = ActiveMdiChild
                ' With no active child form the handler exits before the snapshot, so no empty
                ' undo entry is saved.
                If theFrm Is Nothing Then Exit Sub
                For Each obj In theFrm.OwnerPage.Order
                    ClearAllDigitalJoins(obj)
                Next
                theFrm.OwnerPage.UpdateUI(True)
            Else
                For Each sp As Subpage In currentProject.SubpageList
                    For Each obj In sp.Order
                        ClearAllDigitalJoins(obj)
                    Next
                    If sp.IsOpen Then sp.UpdateUI()
                Next

                For Each pg As Page In currentProject.PageList
                    For Each obj In pg.Order
                        ClearAllDigitalJoins(obj)
                    Next
                    If pg.IsOpen Then pg.UpdateUI()
                Next
            End If
            ' The snapshot is taken after either scope has finished clearing its digital joins.
            currentProject.SaveSnapshot("Clear Digital Joins")
        End If
    End Sub

End Class
