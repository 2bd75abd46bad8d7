''' <summary>
''' Dialog that shows the public Tokens list in a grid, one row per token with name, value and
''' persist columns, and lets the user add, delete and reorder rows before closing with OK or
''' Cancel. Load fills the grid from Tokens once; the button handlers change only grid rows, never
''' Tokens itself.
''' </summary>
Public Class frmTokenProperties
    Public Tokens As New List(Of QuameDex.Token)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAddToken_Click(sender As Object, e As EventArgs) Handles btnAddToken.Click
        gridTokens.Rows.Add("new token", 0)
    End Sub

    Public Sub UpdateGrid()
        ' Clearing first lets repeated calls rebuild the grid without duplicating rows.
        gridTokens.Rows.Clear()
        For Each tok As QuameDex.Token In Tokens
            gridTokens.Rows.Add(tok.Name, tok.Value, tok.Persist)
        Next
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If gridTokens.SelectedCells.Count = 0 Then Exit Sub
        ' Only the row of the first selected cell is removed, even when several rows are selected.
        Dim r = gridTokens.SelectedCells(0).RowIndex
        If MsgBox("Are you sure you want to delete the selected token?", MsgBoxStyle.YesNo, "Delete token?") = MsgBoxResult.Yes Then gridTokens.Rows.RemoveAt(r)
    End Sub

    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click
        If gridTokens.SelectedCells.Count = 0 Then Exit Sub
        Dim currentRow = gridTokens.SelectedCells(0).RowIndex
        ' The top row has nowhere to go, so it stays put.
        If currentRow <= 0 Then Exit Sub
        Dim rowToInsert = gridTokens.Rows(currentRow)
        ' A row must be removed before it can be reinserted; for example, moving row 3 up puts it
        ' at index 2 and shifts the old row 2 to 3.
        gridTokens.Rows.RemoveAt(currentRow)
        gridTokens.Rows.Insert(currentRow - 1, rowToInsert)
        ' Reselecting the moved row lets repeated clicks keep moving it.
        rowToInsert.Cells(0).Selected = True
    End Sub

    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        If gridTokens.SelectedCells.Count = 0 Then Exit Sub
        Dim currentRow = gridTokens.SelectedCells(0).RowIndex
        If currentRow >= gridTokens.Rows.Count - 1 Then Exit Sub
        Dim rowToInsert = gridTokens.Rows(currentRow)
        gridTokens.Rows.RemoveAt(currentRow)
        gridTokens.Rows.Insert(currentRow + 1, rowToInsert)
        rowToInsert.Cells(0).Selected = True
    End Sub

    Private Sub frmTokenProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UpdateGrid()
    End Sub
End Class
