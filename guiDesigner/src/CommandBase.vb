''' <summary>
''' Abstract undo step that subclasses reverse or reapply on a given page.
''' </summary>
Public MustInherit Class CommandBase
	Public UndoName As String

	Public MustOverride Sub Undo(ByVal page As Page)
	Public MustOverride Sub Redo(ByVal page As Page)

End Class
