''' <summary>
''' Records a page's theme as clones before and after a change, then sets the page back to either
''' one on undo or redo and refreshes it.
''' </summary>
Friend Class CommandChangePageTheme
    Inherits CommandBase


    Dim themeBefore As Theme
    Dim themeAfter As Theme

    Public Sub New(ByVal page As Page)
        'remember state before change was made
        If page.Theme IsNot Nothing Then
            themeBefore = page.Theme.Clone
        End If
    End Sub

    Public Sub NewState(ByVal page As Page)
        'capture ending state so we can undo back and forth
        If page.Theme IsNot Nothing Then
            themeAfter = page.Theme.Clone
        End If
    End Sub


    Public Overrides Sub Undo(ByVal page As Page)
		ChangeTheme(page, themeBefore)
		page.UpdateUI()
	End Sub

	Public Overrides Sub Redo(ByVal page As Page)
		ChangeTheme(page, themeAfter)
		page.UpdateUI()
	End Sub

	''' <summary>
	''' A null stored theme, from a page that had none when captured, clears the page theme.
	''' </summary>
	Private Shared Sub ChangeTheme(ByVal page As Page, ByRef theme As Theme)
		If theme IsNot Nothing Then
			page.Theme = theme
		Else
			page.Theme = Nothing
		End If
	End Sub
End Class
