' Edits a SystemMacro's name and its ordered list of delayed commands in a grid. Reset loads the
' Macro field, one row per command, and the buttons delete or reorder rows. OK is enabled only
' while the project accepts the typed name. Macro should be set before Reset runs. Closing sets
' DialogResult to OK or Cancel, and nothing in this form writes grid edits back to Macro.
Imports QuameDex

Public Class frmMacroProperties

    Public Macro As SystemMacro

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtName.TextChanged
        ' The name check is given the SystemMacro type and the macro being edited, and its result
        ' directly enables or disables OK.
        If (currentProject.CheckSystemManagerName(txtName.Text, GetType(SystemMacro), Macro)) Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    Public Sub Reset()
        gridCommands.Rows.Clear()
        ' The name is cleared first, so a Nothing Macro leaves an empty name and an empty grid.
        txtName.Text = ""

        If Macro IsNot Nothing Then
            txtName.Text = Macro.Name

            ' Delays(i) is read with the same index as Commands(i), so Delays needs at least as
            ' many entries as Commands.
            For i As Integer = 0 To Macro.Commands.Count - 1

                Dim myrow As DataGridViewRow = gridCommands.Rows(gridCommands.Rows.Add())
                myrow.Cells(0).Value = Macro.Delays(i)
                ' Each row gets its own combo cell from the project, and its value is the text
                ' "System: Name".
                Dim commandCell As DataGridViewComboBoxCell = currentProject.GetCommandsData()
                commandCell.Value = Macro.Commands(i).System & ": " & Macro.Commands(i).Name
                myrow.Cells(1) = commandCell

            Next
        End If

    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click

        If gridCommands.SelectedCells.Count = 0 Then Exit Sub
        Dim cIndex As Integer = gridCommands.SelectedCells(0).RowIndex
        ' The uncommitted new row at the bottom of the grid cannot be removed.
        If Not gridCommands.Rows(cIndex).IsNewRow Then
            gridCommands.Rows.RemoveAt(cIndex)
        End If

    End Sub

    Private Sub btnMoveUp_Click(sender As System.Object, e As System.EventArgs) Handles btnMoveUp.Click
        If gridCommands.SelectedCells.Count = 0 Then Exit Sub
        Dim cIndex As Integer = gridCommands.SelectedCells(0).RowIndex
        If gridCommands.Rows(cIndex).IsNewRow Then Exit Sub
        If cIndex > 0 Then
            Dim row As DataGridViewRow = gridCommands.CurrentRow
            gridCommands.Rows.Remove(row)
            gridCommands.Rows.Insert(cIndex - 1, row)
            ' Reselecting the moved row lets repeated clicks keep moving the same row.
            row.Cells(0).Selected = True
        End If
    End Sub

    Private Sub btnMoveDown_Click(sender As System.Object, e As System.EventArgs) Handles btnMoveDown.Click
        If gridCommands.SelectedCells.Count = 0 Then Exit Sub
        Dim cIndex As Integer = gridCommands.SelectedCells(0).RowIndex
        If gridCommands.Rows(cIndex).IsNewRow Then Exit Sub
        ' Rows.Count includes the new row, so the last real row is at Count - 2. With 3 real rows
        ' Count is 4, so only rows 0 and 1 can move down.
        If cIndex < gridCommands.Rows.Count - 2 Then
            Dim row As DataGridViewRow = gridCommands.CurrentRow
            gridCommands.Rows.Remove(row)
            gridCommands.Rows.Insert(cIndex + 1, row)
            row.Cells(0).Selected = True
        End If
    End Sub

    Private Sub gridCommands_DefaultValuesNeeded(sender As System.Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles gridCommands.DefaultValuesNeeded
        ' A row added by the user gets the same kind of combo cell that Reset builds.
        e.Row.Cells(1) = currentProject.GetCommandsData()
    End Sub

    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click
        Reset()
    End Sub

    Private Sub frmMacroProperties_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(WikiPrefix & "software/gui-designer/system-manager/macros")
    End Sub
End Class
