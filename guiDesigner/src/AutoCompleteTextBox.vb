''' <summary>
''' Text box of comma-separated entries. While the user types an entry, the Values that start
''' with it are offered in a list under the caret; Up/Down choose, Enter or Tab or a click takes
''' the choice, Escape closes the list.
''' </summary>
Public Class AutoCompleteTextBox
    Inherits TextBox

    Private WithEvents m_ListBox As New ListBox
    Private m_Values As String()

    Public Sub New()
        m_ListBox.Visible = False
        m_ListBox.IntegralHeight = True
    End Sub

    Public Property Values As String()
        Get
            Return m_Values
        End Get
        Set(value As String())
            m_Values = value
        End Set
    End Property

    ''' <summary>
    ''' Hides the suggestion list, unless a click on it has just moved the focus there.
    ''' </summary>
    Public Sub ResetListBox()
        If m_ListBox.Focused OrElse (MouseButtons <> MouseButtons.None AndAlso m_ListBox.Visible AndAlso m_ListBox.ClientRectangle.Contains(m_ListBox.PointToClient(MousePosition))) Then Exit Sub
        m_ListBox.Visible = False
        m_ListBox.Items.Clear()
    End Sub

    ''' <summary>
    ''' Start of the entry the caret is in: just after the comma (and spaces) before the caret.
    ''' </summary>
    Private Function EntryStart() As Integer
        Dim start As Integer = Text.LastIndexOf(","c, Math.Max(SelectionStart - 1, 0)) + 1
        If SelectionStart = 0 Then start = 0
        While start < SelectionStart AndAlso Char.IsWhiteSpace(Text(start))
            start += 1
        End While
        Return start
    End Function

    Private Sub ShowSuggestions()
        m_ListBox.Items.Clear()
        Dim entry As String = Text.Substring(EntryStart(), SelectionStart - EntryStart())
        If entry <> "" AndAlso m_Values IsNot Nothing Then
            For Each value As String In m_Values
                If value.StartsWith(entry, StringComparison.OrdinalIgnoreCase) AndAlso value <> entry Then m_ListBox.Items.Add(value)
            Next
        End If
        If m_ListBox.Items.Count = 0 OrElse Parent Is Nothing Then
            m_ListBox.Visible = False
            Exit Sub
        End If

        If m_ListBox.Parent IsNot Parent Then Parent.Controls.Add(m_ListBox)
        Dim caret As Point = GetPositionFromCharIndex(Math.Max(SelectionStart - 1, 0))
        m_ListBox.Font = Font
        m_ListBox.Height = m_ListBox.ItemHeight * Math.Min(m_ListBox.Items.Count, 8) + 4
        m_ListBox.Width = Math.Max(Width \ 2, 100)
        m_ListBox.Left = Left + Math.Min(caret.X, Math.Max(Width - m_ListBox.Width, 0))
        m_ListBox.Top = Top + caret.Y + Font.Height + 2
        m_ListBox.SelectedIndex = 0
        m_ListBox.Visible = True
        m_ListBox.BringToFront()
    End Sub

    ''' <summary>
    ''' Replaces the entry being typed with the chosen value.
    ''' </summary>
    Private Sub TakeSuggestion()
        If m_ListBox.SelectedItem Is Nothing Then Exit Sub
        Dim start As Integer = EntryStart()
        Dim value As String = m_ListBox.SelectedItem.ToString
        Text = Text.Substring(0, start) & value & Text.Substring(SelectionStart)
        SelectionStart = start + value.Length
        m_ListBox.Visible = False
        m_ListBox.Items.Clear()
        Focus()
    End Sub

    Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
        ' Tab reaches OnKeyDown while suggestions are shown.
        If keyData = Keys.Tab AndAlso m_ListBox.Visible Then Return True
        Return MyBase.IsInputKey(keyData)
    End Function

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        If m_ListBox.Visible Then
            Select Case e.KeyCode
                Case Keys.Down
                    If m_ListBox.SelectedIndex < m_ListBox.Items.Count - 1 Then m_ListBox.SelectedIndex += 1
                    e.Handled = True
                Case Keys.Up
                    If m_ListBox.SelectedIndex > 0 Then m_ListBox.SelectedIndex -= 1
                    e.Handled = True
                Case Keys.Enter, Keys.Tab
                    TakeSuggestion()
                    e.Handled = True
                    e.SuppressKeyPress = True
                Case Keys.Escape
                    ResetListBox()
                    e.Handled = True
            End Select
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
        MyBase.OnKeyUp(e)
        Select Case e.KeyCode
            Case Keys.Down, Keys.Up, Keys.Enter, Keys.Tab, Keys.Escape
            Case Else
                ShowSuggestions()
        End Select
    End Sub

    Private Sub m_ListBox_Click(sender As Object, e As EventArgs) Handles m_ListBox.Click
        TakeSuggestion()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then m_ListBox.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
