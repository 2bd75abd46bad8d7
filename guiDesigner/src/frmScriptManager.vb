' Lets the user edit a list of script file names in a grid whose columns are name, Browse and
' Edit. Load copies the Scripts field into the grid, and OK replaces currentProject.Scripts with
' the grid's first-column values and marks the project unsaved. Cancel leaves the project
' untouched.
Imports System.IO

Public Class frmScriptManager
    Public Scripts As New List(Of String)

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

        ' Clearing first makes the grid the complete new list, so deleted rows drop out and an
        ' empty grid leaves no scripts.
        currentProject.Scripts.Clear()

        For Each row As DataGridViewRow In gridScripts.Rows
            currentProject.Scripts.Add(row.Cells(0).Value)
        Next

        currentProject.Saved = False

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAddScript_Click(sender As Object, e As EventArgs) Handles btnAddScript.Click
        Dim index = gridScripts.Rows.Add("script.js", "Browse", "Edit")
        ' Simulates a Browse click on the new row so the file dialog opens at once; if it is
        ' cancelled, the default name stays.
        gridScripts_CellContentClick(gridScripts, New DataGridViewCellEventArgs(1, index))
    End Sub

    Sub UpdateGrid()
        gridScripts.Rows.Clear()

        For Each script As String In Scripts
            gridScripts.Rows.Add(script, "Browse", "Edit")
        Next
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If gridScripts.SelectedCells.Count = 0 Then Return

        If MsgBox("Are you sure you want to remove the selected script?", MsgBoxStyle.YesNo, "Remove Script?") = MsgBoxResult.Yes Then
            ' Only the row of the first selected cell is removed, even when cells in several rows
            ' are selected.
            gridScripts.Rows.RemoveAt(gridScripts.SelectedCells(0).RowIndex)
        End If
    End Sub

    Private Sub frmScriptManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UpdateGrid()
    End Sub

    Private Sub gridScripts_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridScripts.CellContentClick
        If e.ColumnIndex = 1 Then
            If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim file = MakePathLocal(dlgOpen.FileName)
                ' An empty result from MakePathLocal leaves the cell unchanged.
                If file <> "" Then
                    gridScripts.Rows(e.RowIndex).Cells(0).Value = file
                End If
            End If
        ElseIf e.ColumnIndex = 2 Then
            ' Names resolve against the project's ImagePath folder, e.g. "script.js" becomes that
            ' folder's full path plus "\script.js".
            If File.Exists(currentProject.ImagePath.FullName & "\" & gridScripts.Rows(e.RowIndex).Cells(0).Value) Then
                Process.Start(currentProject.ImagePath.FullName & "\" & gridScripts.Rows(e.RowIndex).Cells(0).Value)
            Else
                MsgBox("Could not find the script '" & gridScripts.Rows(e.RowIndex).Cells(0).Value & "'." & Environment.NewLine &
                    "Only local scripts can be opened for editing.")
            End If
        End If
    End Sub
End Class
