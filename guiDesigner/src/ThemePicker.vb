' Dialog that lets the user pick a theme from a tree and reports it through SelectedTheme. The OK
' and Cancel buttons set DialogResult so the caller can tell whether to use the choice.
Option Explicit On

Public Class ThemePicker

    Public Property SelectedTheme() As String
        Get
            Return m_SelectedTheme
        End Get
        Set(ByVal value As String)
            m_SelectedTheme = value
        End Set
    End Property
    Private m_SelectedTheme As String

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub treeThemes_AfterSelect(sender As Object, e As Windows.Forms.TreeViewEventArgs) Handles treeThemes.AfterSelect
        ' Only second-level nodes count as themes; picking a top-level node leaves the previous
        ' selection unchanged.
        If sender.SelectedNode.Level = 1 Then
            Me.SelectedTheme = sender.SelectedNode.Text
        End If
    End Sub
End Class
