''' <summary>
''' Declares a class with no members, visible only within its assembly.
''' </summary>
Friend Class frmSystemLibrary

End Class
