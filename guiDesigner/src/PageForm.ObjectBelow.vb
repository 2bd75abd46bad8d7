' Forwards a menu click to the GUIObject stored in the item's Tag by raising a simulated
' right-button mouse-down event on it.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports CFPlugin

Partial Public Class PageForm
    Inherits System.Windows.Forms.Form

    Public Sub ObjectBelow_Click(sender As Object, e As System.EventArgs)
        Dim item As MenuItem = CType(sender, MenuItem)
        ' The timestamp is zero and the event is built on the current primary mouse device.
        Dim args As System.Windows.Input.MouseButtonEventArgs = New System.Windows.Input.MouseButtonEventArgs(System.Windows.Input.InputManager.Current.PrimaryMouseDevice, 0, System.Windows.Input.MouseButton.Right)
        args.RoutedEvent = System.Windows.Input.Mouse.MouseDownEvent
        ' CType throws if the Tag is not a GUIObject.
        Dim targetObject As GUIObject = CType(item.Tag, GUIObject)
        args.Source = targetObject
        targetObject.[RaiseEvent](args)
    End Sub
End Class
