''' <summary>
''' Edits a page's timers in a grid dialog. UpdateGrid fills gridTimers from the public Timers list
''' and builds the shared cboCmdMacro list of command and macro choices that each row's fourth cell
''' copies. So the caller must set Timers and call UpdateGrid before rows are added. Add, delete and
''' move change only the grid rows, never Timers. OK closes with DialogResult.OK only after every
''' row passes the join and command check.
''' </summary>
Public Class frmTimerProperties
    Public Timers As New List(Of PageTimer)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Check that all timers have join and command assigned
        For Each row As DataGridViewRow In gridTimers.Rows
            Dim canParse = True
            Try
                ' Throws when the cell is empty or not numeric, which leaves canParse False.
                Integer.Parse(row.Cells(0).Value)
            Catch ex As Exception
                canParse = False
            End Try

            ' AndAlso keeps the second Parse from running when the first one failed. A row is
            ' stopped here when its join is not a positive integer or its command is
            ' "None".
            If Not (canParse AndAlso Integer.Parse(row.Cells(0).Value) > 0) OrElse row.Cells(3).Value.ToString = "None" Then
                MsgBox("Not all timers have been defined completely. Each timer must have a join assigned above zero and a command or macro to fire.")
                Exit Sub
            End If
        Next

        ' Only reached when every row passed, so an empty grid passes at once.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAddTimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddTimer.Click
        ' Join starts at 0, so the OK check rejects a new row until a join above zero is entered.
        gridTimers.Rows.Add(0, 1000, 0)
        ' Copies whatever cboCmdMacro holds now, so a row added before UpdateGrid runs gets an
        ' empty choice list.
        CType(gridTimers.Rows(gridTimers.Rows.Count - 1).Cells(3), DataGridViewComboBoxCell).Items.AddRange(cboCmdMacro.Items)
        CType(gridTimers.Rows(gridTimers.Rows.Count - 1).Cells(3), DataGridViewComboBoxCell).Value = "None"
    End Sub

    Public Sub UpdateGrid()
        gridTimers.Rows.Clear()

        ' A fresh cell on each call keeps choices from piling up when UpdateGrid runs again.
        cboCmdMacro = New DataGridViewComboBoxCell
        cboCmdMacro.Items.Clear()
        ' With Sorted off, "None" stays first, above the command and macro entries.
        cboCmdMacro.Items.Insert(0, "None")
        cboCmdMacro.Sorted = False

        'Add commands
        Dim sysList = currentProject.SystemList.GetRange(0, currentProject.SystemList.Count)
        sysList.Sort()
        For Each sys In sysList
            Dim cmdList = sys.Commands.GetRange(0, sys.Commands.Count)
            cmdList.Sort()
            For Each cmd In cmdList
                ' The "System: Command" text must match the one built from a timer's command
                ' below, or that row shows no selection.
                cboCmdMacro.Items.Add(sys.Name & ": " & cmd.Name)
            Next
        Next

        ' This list is copied, so Sort leaves the project's own macro list in its order.
        Dim macroList = currentProject.MacroList.GetRange(0, currentProject.MacroList.Count)
        macroList.Sort()
        For Each mac In macroList
            cboCmdMacro.Items.Add("Macro: " & mac.Name)
        Next

        For Each tmr In Timers
            gridTimers.Rows.Add(tmr.Join, tmr.Interval, tmr.RepeatCount)
            CType(gridTimers.Rows(gridTimers.Rows.Count - 1).Cells(3), DataGridViewComboBoxCell).Items.AddRange(cboCmdMacro.Items)
            If Not tmr.Command Is Nothing Then
                CType(gridTimers.Rows(gridTimers.Rows.Count - 1).Cells(3), DataGridViewComboBoxCell).Value = tmr.Command.System & ": " & tmr.Command.Name
            End If
            If Not tmr.Macro Is Nothing Then
                ' Set after the command, so a timer with both a command and a macro shows the
                ' macro.
                CType(gridTimers.Rows(gridTimers.Rows.Count - 1).Cells(3), DataGridViewComboBoxCell).Value = "Macro: " & tmr.Macro.Name
            End If
            ' In Visual Basic a Nothing value equals "", so a timer with neither command nor macro
            ' falls back to "None".
            If CType(gridTimers.Rows(gridTimers.Rows.Count - 1).Cells(3), DataGridViewComboBoxCell).Value = "" Then
                CType(gridTimers.Rows(gridTimers.Rows.Count - 1).Cells(3), DataGridViewComboBoxCell).Value = "None"
            End If
        Next
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        If gridTimers.SelectedCells.Count <> 0 Then
            If MsgBox("Are you sure you want to delete the selected timer from this page?", MsgBoxStyle.YesNo, "Delete timer?") = MsgBoxResult.Yes Then
                ' Only the row of the first selected cell is removed, even when cells in several
                ' rows are selected.
                gridTimers.Rows.RemoveAt(gridTimers.SelectedCells(0).RowIndex)
            End If
        End If
    End Sub

    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click
        If gridTimers.SelectedCells.Count <> 0 Then
            Dim iRow = gridTimers.SelectedCells(0).RowIndex
            If iRow > 0 Then
                Dim item = gridTimers.Rows(iRow)
                gridTimers.Rows.RemoveAt(iRow)
                ' Removing and reinserting one index higher swaps the row with the one above, e.g.
                ' row 2 moves to index 1.
                gridTimers.Rows.Insert(iRow - 1, item)
                ' Keeps the moved row selected, so repeated clicks keep moving it.
                item.Cells(0).Selected = True
            End If
        End If
    End Sub

    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        If gridTimers.SelectedCells.Count <> 0 Then
            Dim iRow = gridTimers.SelectedCells(0).RowIndex
            If iRow < gridTimers.Rows.Count - 1 Then
                Dim item = gridTimers.Rows(iRow)
                gridTimers.Rows.RemoveAt(iRow)
                ' The bound above stops the last row, whose index is Count - 1, from moving past
                ' the end.
                gridTimers.Rows.Insert(iRow + 1, item)
                item.Cells(0).Selected = True
            End If
        End If
    End Sub

    Private cboCmdMacro As New DataGridViewComboBoxCell

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(CommonCode.WikiPrefix & "software/gui-designer/timers")
    End Sub
End Class
