Imports System.Windows.Media

Friend Class CommandApplyTheme
	Inherits CommandBase

	Dim oldObjectClone As GUIObject
	Dim newObjectClone As GUIObject

	''' <summary>
	''' Only the before-state is captured here; NewState must be called once the theme is applied so
	''' both states exist.
	''' </summary>
	Public Sub New(ByVal oldObject As GUIObject)
		'remember state before change was made
		Dim oldClone As GUIObject = oldObject.Clone
		oldClone.ID = oldObject.ID
		oldObjectClone = oldClone
	End Sub

	Public Sub NewState(ByVal newObject As GUIObject)
		'capture ending state so we can undo back and forth
		Dim newClone As GUIObject = newObject.Clone
		newClone.ID = newObject.ID
		newObjectClone = newClone
	End Sub

	Public Overrides Sub Undo(ByVal page As Page)
		page.SelectAll(False)
		' The live object is found by the newer clone's ID; both clones share the original ID.
		SwapObject(page.Order, Me.newObjectClone, Me.oldObjectClone)
		page.UpdateUI()
	End Sub

	Public Overrides Sub Redo(ByVal page As Page)
		page.SelectAll(False)
		SwapObject(page.Order, Me.oldObjectClone, Me.newObjectClone)
		page.UpdateUI()
	End Sub

	Public Sub SwapObject(ByVal graphicsList As VisualCollection, ByVal previousObject As GUIObject, ByVal wantedObject As GUIObject)
		Dim index As Integer = -1
		For Each GenObj As GUIObject In graphicsList
			If GenObj.ID = previousObject.ID Then
				index = graphicsList.IndexOf(GenObj)
				Exit For
			End If
		Next

		' If no object with that ID is on the page, the page is left unchanged apart from a trace
		' line.
		If index >= 0 Then
			graphicsList.RemoveAt(index)
			' Reinserting at the removed index keeps the object's stacking position.
			graphicsList.Insert(index, wantedObject)
			'here we fix the problem when an image is resized on undo or redo
			wantedObject.UpdateAdornerLayerManually()
			'first set the selected to false to trigger the change event
			wantedObject.ObjSelected = False
			'now we are ready to select the object
			wantedObject.ObjSelected = True
		Else
			Trace.WriteLine("Swap Object failed in CommandApplyTheme Undo/Redo")
		End If
	End Sub

End Class
