''' <summary>
''' Keeps clones of one object from before and after a drop, each carrying the original ID, so Undo
''' and Redo can swap one clone for the other in the page's visual collection. The constructor takes
''' the before state and NewState takes the after state.
''' </summary>
Friend Class CommandDrop
    Inherits CommandBase

    Private oldObjectClone As GUIObject
    Private newObjectClone As GUIObject

    Public Sub New(ByVal oldObject As GUIObject)
        Dim clone As GUIObject = oldObject.Clone
        ' The ID is copied onto the clone because SwapObject finds objects by ID alone.
        clone.ID = oldObject.ID
        oldObjectClone = clone
    End Sub

    Public Sub NewState(ByVal newObject As GUIObject)
        Dim clone As GUIObject = newObject.Clone
        clone.ID = newObject.ID
        newObjectClone = clone
    End Sub

    Public Overrides Sub Undo(ByVal page As Page)
        page.SelectAll(False)
        SwapObject(page.Order, newObjectClone, oldObjectClone)
        page.UpdateUI()
    End Sub

    Public Overrides Sub Redo(ByVal page As Page)
        page.SelectAll(False)
        SwapObject(page.Order, oldObjectClone, newObjectClone)
        page.UpdateUI()
    End Sub

    Public Sub SwapObject(ByVal graphicsList As System.Windows.Media.VisualCollection, ByVal previousObject As GUIObject, ByVal wantedObject As GUIObject)
        Dim index As Integer = -1
        For Each obj As GUIObject In graphicsList
            If obj.ID = previousObject.ID Then
                index = graphicsList.IndexOf(obj)
                Exit For
            End If
        Next
        If index >= 0 Then
            graphicsList.RemoveAt(index)
            ' Inserting at the same index keeps the object's place in the drawing order.
            graphicsList.Insert(index, wantedObject)
            wantedObject.UpdateAdornerLayerManually()
            ' Setting False first means the True that follows is always a change of value.
            wantedObject.ObjSelected = False
            wantedObject.ObjSelected = True
        Else
            Trace.WriteLine("Swap Object failed in CommandDrop Undo/Redo")
        End If
    End Sub
End Class
