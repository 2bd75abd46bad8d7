''' <summary>
''' Friend form class for library command properties; its body here declares no members.
''' </summary>
Friend Class frmLibraryCommandProperties

End Class
