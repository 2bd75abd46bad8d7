Option Explicit On

Partial Public Class SliderProperties
    Inherits System.Windows.Forms.Form

    Public Property Slider As GUISlider
        Get
            Return m_Slider
        End Get
        Set(ByVal value As GUISlider)
            ' Store a clone so edits in the dialog never touch the caller's slider. Cancel then
            ' leaves the original unchanged, and the caller reads the edited copy back only after
            ' OK. Assigning Nothing throws at Clone.
            m_Slider = DirectCast(value.Clone(), GUISlider)
        End Set
    End Property

    Private Sub SliderProperties_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Detach the shared preview element on closing so the next dialog can host it, since a WPF
        ' element can have only one parent.
        PreviewHost.Child = Nothing
    End Sub
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' ShowDialog returns this result, which tells the caller to keep the edited copy.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The caller discards the copy on Cancel.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub SliderProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CommonCode.PreviewWPF.Background = System.Windows.Media.Brushes.Transparent
        PreviewHost.Child = CommonCode.PreviewWPF
        LoadTheme()

    End Sub
    Private Sub SliderProperties_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Resize can fire before a slider has been assigned, so the preview is redrawn only once
        ' one exists.
        If Slider IsNot Nothing Then
            LoadTheme()
        End If
    End Sub


End Class
