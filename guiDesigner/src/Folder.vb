''' <summary>
''' A serializable folder holding a name and an open flag; its Project link is not serialized.
''' </summary>
<Serializable> Public Class Folder
    Public Name As String
    <NonSerialized> Public Project As Project
    Public Open As Boolean
    Public Sub New(Optional FolderName As String = "New Folder") 'Konstruktor der Klasse
        Name = FolderName
    End Sub
End Class
