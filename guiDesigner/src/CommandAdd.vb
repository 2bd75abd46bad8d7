Imports Syncfusion.Windows.Forms.Tools

Friend Class CommandAdd
	Inherits CommandBase

	Private newObjectClone As GUIObject

	''' <summary>
	''' A Nothing object returns early and leaves newObjectClone unset.
	''' </summary>
	Public Sub New(ByVal newObject As GUIObject)
		If newObject Is Nothing Then Return

		'Create and remember clone of the added object,
		Dim newClone As GUIObject = newObject.Clone
		' The clone keeps the original ID so Undo can find the live object in page.Order by ID;
		' Redo adds this clone itself back.
		newClone.ID = newObject.ID
		newObjectClone = newClone
	End Sub

	Public Overrides Sub Undo(ByVal page As Page)
		Dim targetObject As GUIObject = Nothing
		For Each genObj As GUIObject In page.Order
			If genObj.ID = newObjectClone.ID Then
				targetObject = genObj
				Exit For
			End If
		Next

		If Not targetObject Is Nothing Then
			'Remove the object that was added,
			page.Order.Remove(targetObject)

			'Special cleanup for GUISubpage component
			If TypeOf targetObject Is GUISubpage Then
				Dim sgo As GUISubpage = CType(targetObject, GUISubpage)

				'remove the corresponding node from the project tree
				For Each fNode In frmMain.FindNodesByName(sgo.Subpage.Name, frmMain.FindNodeByName(currentProject.FullName, Nothing))
					' Only a reference node (level 4, deeper in a folder) under this page's orientation and name is removed, so a
					' same-named subpage on another page keeps its tree node.
					If fNode.Level >= 4 And fNode.Parent.Text = page.Orientation And fNode.Parent.Parent.Text = page.Name Then
						fNode.Remove()
						frmMain.treeProjects.Refresh()
					End If
				Next
				page.SubpageList.Remove(sgo)
			End If
		End If
	End Sub

	Public Overrides Sub Redo(ByVal page As Page)
		'Add the object that was originally added,

		'first deselect everything
		page.SelectAll(False)

		' Redo appends at the end of page.Order rather than at a recorded position.
		page.Order.Add(newObjectClone)

		'Special handling for GUISubpage component
		If TypeOf newObjectClone Is GUISubpage Then

			Dim sgo As GUISubpage = CType(newObjectClone, GUISubpage)
			' Tree path is project, then page name, then orientation; the subpage node is added
			' under the orientation node, the same place Undo removes it from.
			Dim tNode As TreeNodeAdv = frmMain.FindNode(page.Orientation, frmMain.FindNode(page.Name, frmMain.FindNodeByName(currentProject.FullName, Nothing)))
			Dim nodeText As String = sgo.Subpage.Name & " (join:" & sgo.Join & ", left:" & sgo.X & ", top:" & sgo.Y & ")"

			Dim subpageNode As New TreeNodeAdv(nodeText)
			subpageNode.Tag = sgo.Subpage.Name
			subpageNode.OpenImgIndex = 5
			subpageNode.ClosedImgIndex = 5
			subpageNode.NoChildrenImgIndex = 5
			tNode.Nodes.Add(subpageNode)
			frmMain.treeProjects.EnsureVisibleSelectedNode = True
			frmMain.treeProjects.SelectedNode = subpageNode
			page.SubpageList.Add(sgo)
		End If

		page.UpdateUI()

	End Sub
End Class
