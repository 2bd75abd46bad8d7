Imports System.Windows.Media

''' <summary>
''' Undo command for the z-order moves: the IDs of page.Order's objects in drawing order, before
''' and after.
''' </summary>
Friend Class CommandChangeOrder
    Inherits CommandBase

    Private orderBefore As List(Of String)
    Private orderAfter As List(Of String)

    Public Sub New(ByVal page As Page)
        orderBefore = GetOrder(page.Order)
    End Sub

    Public Sub NewState(ByVal page As Page)
        orderAfter = GetOrder(page.Order)
    End Sub

    Public Overrides Sub Undo(ByVal page As Page)
        SetOrder(page.Order, orderBefore)
        page.UpdateUI()
    End Sub

    Public Overrides Sub Redo(ByVal page As Page)
        SetOrder(page.Order, orderAfter)
        page.UpdateUI()
    End Sub

    Private Shared Function GetOrder(ByVal graphicsList As VisualCollection) As List(Of String)
        Dim ids As New List(Of String)
        For Each obj As Object In graphicsList
            If TypeOf obj Is GUIObject Then ids.Add(CType(obj, GUIObject).ID)
        Next
        Return ids
    End Function

    ''' <summary>
    ''' Puts the objects whose IDs are listed back in the listed order, at the places the listed
    ''' objects take now; anything else in the collection keeps its place.
    ''' </summary>
    Private Shared Sub SetOrder(ByVal graphicsList As VisualCollection, ByVal ids As List(Of String))
        Dim slots As New List(Of Integer)
        Dim objects As New Dictionary(Of String, GUIObject)
        For n As Integer = 0 To graphicsList.Count - 1
            Dim go As GUIObject = TryCast(graphicsList(n), GUIObject)
            If go IsNot Nothing AndAlso ids.Contains(go.ID) Then
                slots.Add(n)
                objects(go.ID) = go
            End If
        Next

        Dim k As Integer = 0
        For Each id As String In ids
            If objects.ContainsKey(id) Then
                Dim go As GUIObject = objects(id)
                Dim index As Integer = graphicsList.IndexOf(go)
                If index <> slots(k) Then
                    graphicsList.RemoveAt(index)
                    graphicsList.Insert(slots(k), go)
                End If
                System.Windows.Controls.Panel.SetZIndex(go, slots(k))
                k += 1
            End If
        Next
    End Sub
End Class
