''' <summary>
''' A serializable Page variant whose constructor passes Nothing as the base's second argument, then
''' sets the given size, PageType False, Orientation Nothing and Clip True.
''' </summary>
<Serializable()> _
Public Class Subpage
    Inherits Page

    Public Sub New(ByVal pageName As String, ByRef parentProject As Project, ByVal theWidth As Integer, ByVal theHeight As Integer)
        MyBase.New(pageName, Nothing, parentProject)
        Width = theWidth
        Height = theHeight
        PageType = False
        Orientation = Nothing
        Clip = True
    End Sub

End Class
