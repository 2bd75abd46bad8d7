' Handlers on the main designer window that remove a subpage reference from the project tree,
' align or distribute the selected objects of the active page form, select or deselect every
' object, show the about box and rebuild the theme tree. Every alignment path follows the same
' order: build a CommandChangeState from the page before moving anything, move the objects, call
' NewState, add the command to the page's history under a label, then call UpdateAll. The theme
' tree has five fixed top-level nodes, indexed 0 to 4 by theme type. The new-theme menu items
' select one of these nodes and then click btnNewTheme.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects the selected node to sit two levels below its page: the grandparent's text and the
    ''' parent's text together locate the Page, and the node's Tag is the subpage reference name.
    ''' </summary>
    Private Sub mnuDeleteSubpageReference_Click(sender As Object, e As EventArgs) Handles mnuDeleteSubpageReference.Click
        If MsgBox("Are you sure you want to delete the subpage reference '" & treeProjects.SelectedNode.Tag & "' from this page?", MsgBoxStyle.YesNo, "Delete Page?") = MsgBoxResult.Yes Then
            Dim pg As Page
            Dim node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = treeProjects.SelectedNode
            pg = currentProject.GetPage(node.Parent.Parent.Text, node.Parent.Text)
            ' The node object stays in the local variable after it leaves the tree, so its Tag can
            ' still be read on the next line.
            node.Remove()
            pg.DeleteSubpage(pg.GetSubpage(node.Tag))
            ' The redraw happens only when the page has an open form.
            If pg.IsOpen Then
                pg.Form.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sort comparers used by the distribute branches. They order objects by ascending Y or X, so
    ''' objects keep their on-page order while they are respaced.
    ''' </summary>
    Private Function DistributionComparerV(a As GUIObject, b As GUIObject) As Integer
        Return a.Y.CompareTo(b.Y)
    End Function

    Private Function DistributionComparerH(a As GUIObject, b As GUIObject) As Integer
        Return a.X.CompareTo(b.X)
    End Function

    ''' <summary>
    ''' Chooses the action by sender. With more than one object selected, it distributes, centres
    ''' the group on the page, or aligns to the last-clicked object. Otherwise only the two
    ''' page-centre buttons move anything, and they move just the last-clicked object. DirectCast
    ''' requires the active MDI child to be a PageForm.
    ''' </summary>
    Private Sub Align_Click(sender As Object, e As EventArgs) Handles btnDistributeV.Click, btnDistributeH.Click, btnPageAlignMiddleV.Click, btnPageAlignMiddleH.Click, btnAlignTop.Click, btnAlignRight.Click, btnAlignMiddleV.Click, btnAlignMiddleH.Click, btnAlignLeft.Click, btnAlignBottom.Click
        Dim frmPage As PageForm = DirectCast(ActiveMdiChild, PageForm)
        ' An empty page exits before any command is built, so nothing is added to the history.
        If frmPage.OwnerPage.Order.Count = 0 Then
            Exit Sub
        End If
        If frmPage.OwnerPage.GetSelectedCount > 1 Then
            If sender Is btnDistributeH Then
                ' A value of -1 means no minimum has been found yet. maxX starts at 0 because
                ' coordinates are compared upward from there.
                Dim minX As Integer = -1
                Dim maxX As Integer = 0
                Dim lst As New List(Of GUIObject)
                Dim cmd As New CommandChangeState(frmPage.OwnerPage)
                For Each ob As GUIObject In frmPage.OwnerPage.Order
                    ' Unselected and locked objects are left out entirely: they neither move nor
                    ' widen the span.
                    If ob.ObjSelected And Not ob.Locked Then
                        lst.Add(ob)
                        If (ob.X < minX) Or (minX = -1) Then
                            minX = ob.X
                        End If
                        If (ob.X > maxX) Then
                            maxX = ob.X
                        End If
                    End If
                Next
                lst.Sort(AddressOf DistributionComparerH)
                Dim i As Integer = 0
                ' Locked objects can leave fewer than two movable ones even when the selected
                ' count is above one. This check prevents dividing by zero.
                If lst.Count > 1 Then
                    For Each ob As GUIObject In lst
                        ' Spaces left edges evenly between the extremes. For example, X values 10,
                        ' 40 and 100 give a step of (100-10)/2 = 45, so the objects end up at 10,
                        ' 55 and 100.
                        ob.X = minX + i * ((maxX - minX) / (lst.Count - 1))
                        i += 1
                    Next
                End If
                ' The command was created before the moves, and NewState is called after them, so
                ' it holds both page states.
                cmd.NewState(frmPage.OwnerPage)
                frmPage.OwnerPage.AddCommandToHistory(cmd, "Distribute Objects Horizontally")
            ElseIf sender Is btnDistributeV Then
                Dim minY As Integer = -1
                Dim maxY As Integer = 0
                Dim lst As New List(Of GUIObject)
                Dim cmd As New CommandChangeState(frmPage.OwnerPage)
                For Each ob As GUIObject In frmPage.OwnerPage.Order
                    If ob.ObjSelected And Not ob.Locked Then
                        lst.Add(ob)
                        If (ob.Y < minY) Or (minY = -1) Then
                            minY = ob.Y
                        End If
                        If (ob.Y > maxY) Then
                            maxY = ob.Y
                        End If
                    End If
                Next
                lst.Sort(AddressOf DistributionComparerV)
                Dim i As Integer = 0
                If lst.Count > 1 Then
                    For Each ob As GUIObject In lst
                        ob.Y = minY + i * ((maxY - minY) / (lst.Count - 1))
                        i += 1
                    Next
                End If
                cmd.NewState(frmPage.OwnerPage)
                frmPage.OwnerPage.AddCommandToHistory(cmd, "Distribute Objects Vertically")
            ElseIf sender Is btnPageAlignMiddleH Then
                ' The maximum here uses the right edge (X plus Width), so minX to maxX is the
                ' group's bounding box rather than the spread of its left edges.
                Dim minX As Integer = -1
                Dim maxX As Integer = 0
                Dim lst As New List(Of GUIObject)
                Dim cmd As New CommandChangeState(frmPage.OwnerPage)
                For Each ob As GUIObject In frmPage.OwnerPage.Order
                    If ob.ObjSelected And Not ob.Locked Then
                        lst.Add(ob)
                        If (ob.X < minX) Or (minX = -1) Then
                            minX = ob.X
                        End If
                        If (ob.X + ob.Width > maxX) Then
                            maxX = ob.X + ob.Width
                        End If
                    End If
                Next

                ' Shifts the whole group by one offset, which keeps relative positions. For
                ' example, page width 800 with a box from 100 to 300 gives 400 - 100 - 100 = 200,
                ' moving the box to span 300 to 500, centred on 400.
                Dim offset As Integer = frmPage.OwnerPage.Width / 2 - (maxX - minX) / 2 - minX
                For Each ob As GUIObject In lst
                    ob.X += offset
                    ' ContainObject runs on each object after it moves, as in every other
                    ' alignment branch.
                    frmPage.OwnerPage.ContainObject(ob)
                Next
                cmd.NewState(frmPage.OwnerPage)
                frmPage.OwnerPage.AddCommandToHistory(cmd, "Align Group to Center")
            ElseIf sender Is btnPageAlignMiddleV Then
                Dim minY As Integer = -1
                Dim maxY As Integer = 0
                Dim lst As New List(Of GUIObject)
                Dim cmd As New CommandChangeState(frmPage.OwnerPage)
                For Each ob As GUIObject In frmPage.OwnerPage.Order
                    If ob.ObjSelected And Not ob.Locked Then
                        lst.Add(ob)
                        If (ob.Y < minY) Or (minY = -1) Then
                            minY = ob.Y
                        End If
                        If (ob.Y + ob.Height > maxY) Then
                            maxY = ob.Y + ob.Height
                        End If
                    End If
                Next

                ' Vertical counterpart of the horizontal centring, using Height and the bottom
                ' edge.
                Dim offset As Integer = frmPage.OwnerPage.Height / 2 - (maxY - minY) / 2 - minY
                For Each ob As GUIObject In lst
                    ob.Y += offset
                    frmPage.OwnerPage.ContainObject(ob)
                Next
                cmd.NewState(frmPage.OwnerPage)
                frmPage.OwnerPage.AddCommandToHistory(cmd, "Align Group to Center")
            Else
                ' The reference object is ObjectLastClicked. If it is selected, it goes through
                ' the loop too and receives its own edge, so it stays where it is. Without a
                ' last-clicked object the handler exits and no history entry is added.
                Dim cmd As New CommandChangeState(frmPage.OwnerPage)
                If frmPage.ObjectLastClicked Is Nothing Then
                    Exit Sub
                End If
                For Each ob As GUIObject In frmPage.OwnerPage.Order
                    If ob.ObjSelected And Not ob.Locked Then
                        If sender Is btnAlignTop Then
                            ob.Y = frmPage.ObjectLastClicked.Y
                            frmPage.OwnerPage.ContainObject(ob)
                        ElseIf sender Is btnAlignBottom Then
                            ' Matches bottom edges. For example, a reference at Y 50 with height
                            ' 100 and an object of height 30 give 50 + 100 - 30 = 120, so both
                            ' bottoms sit at 150.
                            ob.Y = frmPage.ObjectLastClicked.Y + frmPage.ObjectLastClicked.Height - ob.Height
                            frmPage.OwnerPage.ContainObject(ob)
                        ElseIf sender Is btnAlignRight Then
                            ob.X = frmPage.ObjectLastClicked.X + frmPage.ObjectLastClicked.Width - ob.Width
                            frmPage.OwnerPage.ContainObject(ob)
                        ElseIf sender Is btnAlignLeft Then
                            ob.X = frmPage.ObjectLastClicked.X
                            frmPage.OwnerPage.ContainObject(ob)
                        ElseIf sender Is btnAlignMiddleV Then
                            ' Matches vertical centres. With the same numbers, 50 + 50 - 15 = 85,
                            ' so both centres sit at 100.
                            ob.Y = frmPage.ObjectLastClicked.Y + frmPage.ObjectLastClicked.Height / 2 - ob.Height / 2
                            frmPage.OwnerPage.ContainObject(ob)
                        ElseIf sender Is btnAlignMiddleH Then
                            ob.X = frmPage.ObjectLastClicked.X + frmPage.ObjectLastClicked.Width / 2 - ob.Width / 2
                            frmPage.OwnerPage.ContainObject(ob)
                        End If
                    End If
                Next
                cmd.NewState(frmPage.OwnerPage)
                frmPage.OwnerPage.AddCommandToHistory(cmd, "Align Objects")
            End If
        Else
            ' Single-selection path. The command is built first, and an "Align Object" entry is
            ' added whenever a last-clicked object exists, even if the button was not a
            ' page-centre button and nothing moved.
            Dim cmd As New CommandChangeState(frmPage.OwnerPage)
            If frmPage.ObjectLastClicked Is Nothing Then
                Exit Sub
            End If
            If frmPage.ObjectLastClicked.ObjSelected And Not frmPage.ObjectLastClicked.Locked Then
                If sender Is btnPageAlignMiddleH Then
                    ' For example, page width 800 and object width 120 give 400 - 60 = 340.
                    frmPage.ObjectLastClicked.X = (frmPage.OwnerPage.Width / 2) - (frmPage.ObjectLastClicked.Width / 2)
                    frmPage.OwnerPage.ContainObject(frmPage.ObjectLastClicked)
                ElseIf sender Is btnPageAlignMiddleV Then
                    frmPage.ObjectLastClicked.Y = (frmPage.OwnerPage.Height / 2) - (frmPage.ObjectLastClicked.Height / 2)
                    frmPage.OwnerPage.ContainObject(frmPage.ObjectLastClicked)
                End If
            End If
            cmd.NewState(frmPage.OwnerPage)
            frmPage.OwnerPage.AddCommandToHistory(cmd, "Align Object")
        End If
        ' Runs on every path that did not exit early.
        frmPage.UpdateAll("")
    End Sub

    ''' <summary>
    ''' Selects everything on the active page and updates the selection-dependent UI. More than one
    ''' selected object sets both the multiple- and single-object states, exactly one sets only the
    ''' single state, and zero leaves both unchanged.
    ''' </summary>
    Private Sub mnuSelectAll_Click(sender As Object, e As EventArgs) Handles mnuSelectAll.Click
        If Not MdiChildren.Length = 0 Then
            If Not ActiveMdiChild Is Nothing Then
                Dim activePage As Page = DirectCast((DirectCast(ActiveMdiChild, PageForm)).OwnerPage, Page)
                activePage.SelectAll(True)
                If activePage.GetSelectedCount > 1 Then
                    MultipleObjectsSelected(True)
                    ObjectSelected(True)
                ElseIf activePage.GetSelectedCount <> 0 Then
                    ObjectSelected(True)
                End If
                activePage.Form.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears every selection and turns the object-selected state off, whether or not anything was
    ''' selected.
    ''' </summary>
    Private Sub mnuDeselectAll_Click(sender As Object, e As EventArgs) Handles mnuDeselectAll.Click
        If Not MdiChildren.Length = 0 Then
            If Not ActiveMdiChild Is Nothing Then
                Dim activePage As Page = DirectCast((DirectCast(ActiveMdiChild, PageForm)).OwnerPage, Page)
                activePage.SelectAll(False)
                ObjectSelected(False)
                activePage.Form.Refresh()
            End If
        End If
    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        Dim dlgAbout As New AboutBox
        dlgAbout.Text = "About " & AppName
        dlgAbout.LogoPictureBox.Image = imgAbout
        dlgAbout.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Child nodes are cleared before the project check, so the tree empties when no project is
    ''' loaded. Each theme goes under the category node matching its Type string, and a Type
    ''' matching none of the five cases gets no node.
    ''' </summary>
    Public Sub UpdateThemeTree()
        treeThemes.Nodes(0).Nodes.Clear()
        treeThemes.Nodes(1).Nodes.Clear()
        treeThemes.Nodes(2).Nodes.Clear()
        treeThemes.Nodes(3).Nodes.Clear()
        treeThemes.Nodes(4).Nodes.Clear()
        If currentProject Is Nothing Then
            Exit Sub
        End If
        ' The sort settings are applied before any node is added.
        If My.Settings.ThemeSort = True Then
            treeThemes.Sorted = True
            treeThemes.TreeViewNodeSorter = New NodeSorter
        Else
            treeThemes.Sorted = False
            treeThemes.TreeViewNodeSorter = Nothing
        End If
        ' With no theme list the new-theme button is disabled, which also leaves the new-theme
        ' menu items unable to create anything through it.
        If currentProject.ThemeList Is Nothing Then
            btnNewTheme.Enabled = False
        Else
            btnNewTheme.Enabled = True
            For Each tm As Theme In currentProject.ThemeList
                Select Case tm.Type
                    Case "background"
                        treeThemes.Nodes(0).Nodes.Add(tm.Name)
                    Case "button"
                        treeThemes.Nodes(1).Nodes.Add(tm.Name)
                    Case "gauge"
                        treeThemes.Nodes(2).Nodes.Add(tm.Name)
                    Case "input"
                        treeThemes.Nodes(3).Nodes.Add(tm.Name)
                    Case "text"
                        treeThemes.Nodes(4).Nodes.Add(tm.Name)
                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' Toggles the dock visibility of panelRight, which holds the theme manager.
    ''' </summary>
    Private Sub btnThemeManager_Click(sender As Object, e As EventArgs) Handles btnThemeManager.Click, mnuThemeManager.Click
        dockMan.SetDockVisibility(panelRight, Not dockMan.GetDockVisibility(panelRight))
    End Sub

    ''' <summary>
    ''' Each new-theme menu item selects its category node first, so btnNewTheme's handler runs with
    ''' that category selected: 0 background, 1 button, 2 gauge, 3 input, 4 text.
    ''' </summary>
    Private Sub mnuNewThemeBackground_Click(sender As Object, e As EventArgs) Handles mnuNewThemeBackground.Click
        treeThemes.SelectedNode = treeThemes.Nodes(0)
        btnNewTheme.PerformClick()
    End Sub

    Private Sub mnuNewThemeButton_Click(sender As Object, e As EventArgs) Handles mnuNewThemeButton.Click
        treeThemes.SelectedNode = treeThemes.Nodes(1)
        btnNewTheme.PerformClick()
    End Sub

    Private Sub mnuNewThemeGauge_Click(sender As Object, e As EventArgs) Handles mnuNewThemeGauge.Click
        treeThemes.SelectedNode = treeThemes.Nodes(2)
        btnNewTheme.PerformClick()
    End Sub

    Private Sub mnuNewThemeInputField_Click(sender As Object, e As EventArgs) Handles mnuNewThemeInputField.Click
        treeThemes.SelectedNode = treeThemes.Nodes(3)
        btnNewTheme.PerformClick()
    End Sub

    Private Sub mnuNewThemeText_Click(sender As Object, e As EventArgs) Handles mnuNewThemeText.Click
        treeThemes.SelectedNode = treeThemes.Nodes(4)
        btnNewTheme.PerformClick()
    End Sub
End Class
