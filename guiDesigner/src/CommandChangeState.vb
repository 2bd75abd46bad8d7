' Snapshots a page's selected objects as ID-keeping clones before and after an edit, and on undo
' or redo swaps each matching object in the page order for its stored clone. The constructor
' captures the before list and NewState the after list, so Redo needs NewState to have been
' called.
Imports System.Windows.Media

Friend Class CommandChangeState
	Inherits CommandBase

	Dim listBefore As List(Of GUIObject)
	Dim listAfter As List(Of GUIObject)

	Public Sub New(ByVal page As Page)
		FillList(page.Order, listBefore)
	End Sub

	Public Sub NewState(ByVal page As Page)
		FillList(page.Order, listAfter)
	End Sub


	Public Overrides Sub Undo(ByVal page As Page)
		'First deselect everything
		page.SelectAll(False)
		ReplaceObjects(page.Order, listBefore)
		page.UpdateUI()
	End Sub

	Public Overrides Sub Redo(ByVal page As Page)
		'First deselect everything
		page.SelectAll(False)
		ReplaceObjects(page.Order, listAfter)
		page.WPF.InvalidateArrange()
	End Sub


	Private Shared Sub ReplaceObjects(ByVal graphicsList As VisualCollection, ByVal list As List(Of GUIObject))
		' Matching by ID puts each clone at the original object's position, keeping z-order;
		' objects not in the list stay.
		For n As Integer = 0 To graphicsList.Count - 1
			Dim target As GUIObject = Nothing
			For Each selectedGo As GUIObject In list
				If selectedGo.ID = CType(graphicsList.Item(n), GUIObject).ID Then
					target = selectedGo
					Exit For
				End If
			Next

			If Not target Is Nothing Then
				graphicsList.RemoveAt(n)
                graphicsList.Insert(n, target)
				target.UpdateAdornerLayerManually()
                target.ObjSelected = False
                target.ObjSelected = True

            End If
        Next
	End Sub

	''' <summary>
	''' ByRef so the new list replaces the caller's field.
	''' </summary>
	Private Shared Sub FillList(ByVal graphicsList As VisualCollection, ByRef listToFill As List(Of GUIObject))
		listToFill = New List(Of GUIObject)

		For Each go As GUIObject In graphicsList
			If go.ObjSelected Then
				Dim NewObjectClone As GUIObject
                NewObjectClone = go.Clone
                NewObjectClone.ID = go.ID
                listToFill.Add(NewObjectClone)
			End If
		Next
	End Sub
End Class
