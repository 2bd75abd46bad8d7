Imports System.Windows.Media


Friend Class CommandChangeObject
	Inherits CommandBase

	Dim oldObjectClone As GUIObject
	Dim newObjectClone As GUIObject

	''' <summary>
	''' Only the before-state is captured here; NewState must be called once the change is done so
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
		SwapObject(page.Order, Me.newObjectClone, Me.oldObjectClone)
		page.UpdateUI()
	End Sub

	Public Overrides Sub Redo(ByVal page As Page)
		page.SelectAll(False)
		SwapObject(page.Order, Me.oldObjectClone, Me.newObjectClone)
		page.UpdateUI()
	End Sub

	''' <summary>
	''' The target is located by ID rather than by reference, because the page holds whichever clone
	''' was last swapped in.
	''' </summary>
	Public Sub SwapObject(ByVal graphicsList As VisualCollection, ByVal previousObject As GUIObject, ByVal wantedObject As GUIObject)
		Dim index As Integer = -1
		For Each GenObj As GUIObject In graphicsList
			If GenObj.ID = previousObject.ID Then
				index = graphicsList.IndexOf(GenObj)
				Exit For
			End If
		Next
		If index >= 0 Then
			graphicsList.RemoveAt(index)
			' Reinserting at the removed index keeps the object's stacking position.
			graphicsList.Insert(index, wantedObject)
			'here we fix the problem when an image is resized on undo or redo
			wantedObject.UpdateAdornerLayerManually()
			' Clearing first makes setting True register as a change even when the clone was
			' already marked selected.
			wantedObject.ObjSelected = False
			wantedObject.ObjSelected = True
		Else
			Trace.WriteLine("Swap Object failed in CommandChangeObject Undo/Redo")
		End If
	End Sub
End Class
