''' <summary>
''' Label object. Nothing here creates one; the resizing adorner shows its handles as locked.
''' </summary>
Public Class GUILabel
    Inherits GUIObject
End Class
