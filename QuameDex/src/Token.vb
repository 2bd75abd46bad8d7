''' <summary>
''' Serializable name and value pair with a Persist flag that defaults to True; the parameterless
''' constructor leaves Name and Value Nothing.
''' </summary>
<Serializable()>
Public Class Token
    Public Name As String
    Public Value As String
    Public Persist As Boolean = True

    Public Sub New()

    End Sub

    Public Sub New(ByVal TokenName As String, ByVal TokenValue As String, ByVal TokenPersist As Boolean)
        Me.Name = TokenName
        Me.Value = TokenValue
        Me.Persist = TokenPersist
    End Sub
End Class
