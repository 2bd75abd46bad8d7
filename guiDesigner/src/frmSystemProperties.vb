''' <summary>
''' Declares a class visible only inside its own assembly, adding no members.
''' </summary>
Friend Class frmSystemProperties

End Class
