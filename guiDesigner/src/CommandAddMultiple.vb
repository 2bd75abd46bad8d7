Imports System.Windows.Controls

Friend Class CommandAddMultiple
	Inherits CommandBase

	Private cloneList As New List(Of GUIObject)
	Private indexes As New List(Of Integer)

	Public Sub New(ByVal page As Page)
		Dim newClone As GUIObject

		' One z-index is recorded per clone, in the same order as cloneList; Redo pairs them by
		' position.
		For Each go As GUIObject In page.GetSelectedArray
			newClone = go.Clone
			newClone.ID = go.ID
			cloneList.Add(newClone)
			'Fill indexes list with current z-indexes
			indexes.Add(Panel.GetZIndex(go))
		Next
	End Sub

	Public Overrides Sub Redo(ByVal page As Page)
		Dim count As Integer = 0
		page.SelectAll(False)

		For Each go As GUIObject In cloneList
			Dim index As Integer = indexes(count)
			' An index equal to Count appends; any index outside 0 to Count falls back to
			' appending at the end.
			If index >= 0 AndAlso index <= page.Order.Count Then
				page.Order.Insert(index, go)
				Panel.SetZIndex(go, index)
				If TypeOf go Is GUISubpage Then page.SubpageReferenceChanged(go, True)
				'here we fix the problem when an image is resized on undo or redo
				go.UpdateAdornerLayerManually()
				go.ObjSelected = True
			Else
				page.Order.Add(go)
				Trace.WriteLine("CommandAddMultiple.Redo - incorrect index")
			End If
			count += 1
		Next

		page.UpdateUI()
	End Sub

	Public Overrides Sub Undo(ByVal page As Page)
		Dim c As Integer = page.Order.Count
		'Loop from top to bottom, delete objects in page.Order that are in the clone list
		For n As Integer = c - 1 To 0 Step -1
			Dim InList As Boolean = False
			Dim go As GUIObject = CType(page.Order.Item(n), GUIObject)
			For Each go2 As GUIObject In cloneList
				If go2.ID = go.ID Then
					InList = True
					Exit For
				End If
			Next

			If InList Then
				page.Order.RemoveAt(n)
				If TypeOf go Is GUISubpage Then page.SubpageReferenceChanged(go, False)
			End If
		Next
	End Sub
End Class
