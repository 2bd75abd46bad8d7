''' <summary>
''' Each class copies any enumerable into a List(Of GUIObject) snapshot when it is constructed. The
''' snapshot is then enumerated in reversed or original order, unaffected by later changes to the
''' source.
''' </summary>
Friend Class ReverseIterator : Implements IEnumerable

    Dim items As New List(Of GUIObject)
    Public Sub New(ByVal collection As IEnumerable)

        Dim temp As Object
        For Each temp In collection
            ' Inserting at the front reverses the order, so a source of A, B, C enumerates as C,
            ' B, A.
            items.Insert(0, temp)
        Next

    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return items.GetEnumerator
    End Function

End Class

Friend Class ForwardIterator : Implements IEnumerable

    Dim items As New List(Of GUIObject)
    Public Sub New(ByVal collection As IEnumerable)

        Dim temp As Object
        For Each temp In collection
            items.Add(temp)
        Next

    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return items.GetEnumerator
    End Function

End Class
