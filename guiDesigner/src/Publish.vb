''' <summary>
''' Collects publish settings for an open project: which project, the output file, a background
''' color and whether to center horizontally or vertically. On load the combo box is filled from
''' frmMain.projectArray in list order, and selecting index 0 fires the selection handler, which
''' proposes an output path in that project's folder. The color picker shares saved custom colors
''' through CommonCode across dialog uses. OK and Cancel only set DialogResult and close the form.
''' </summary>
Public Class Publish
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub picBGColor_Click(sender As Object, e As EventArgs) Handles picBGColor.Click
        ' Seeding the dialog with the swatch's current color makes it open on the existing choice.
        dlgColor.Color = picBGColor.BackColor

        ' Get previously saved custom colors
        dlgColor.CustomColors = CommonCode.GetCustomColors()

        ' Show the color dialog
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Save the new color
            picBGColor.BackColor = dlgColor.Color

            ' Save custom colors
            CommonCode.SaveCustomColors(dlgColor.CustomColors)
        End If
    End Sub

    Private Sub Publish_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Populate the list of projects
        If frmMain.projectArray.Count < 1 Then
            MsgBox("You must open a project before you can publish it's HTML.")
            ' Leaving here skips setting SelectedIndex to 0, which an empty combo box cannot
            ' accept.
            Exit Sub
        Else
            Dim currProject As Project
            For Each currProject In frmMain.projectArray
                cboProjects.Items.Add(currProject.Name)
            Next
        End If

        ' Setting the index raises SelectedIndexChanged, so txtOutput is filled without a user
        ' click.
        cboProjects.SelectedIndex = 0
    End Sub

    Private Sub cboProjects_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProjects.SelectedIndexChanged
        Dim currProject As Project
        Dim idx As Integer = 0
        For Each currProject In frmMain.projectArray
            ' Projects are matched by position, since the combo box lists them in the same order.
            If idx = cboProjects.SelectedIndex Then
                ' For a project file in folder Site, the output becomes Site\index.html beside it.
                txtOutput.Text = currProject.FileInfo.Directory.FullName + "\index.html"
            End If
            idx += 1
        Next
    End Sub

    Private Sub chkCenterH_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenterH.CheckedChanged
        ' Checking a centering box disables the matching coordinate box; unchecking enables it
        ' again.
        If chkCenterH.Checked = True Then
            txtX.Enabled = False
        Else
            txtX.Enabled = True
        End If
    End Sub

    Private Sub chkCenterV_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenterV.CheckedChanged
        If chkCenterV.Checked = True Then
            txtY.Enabled = False
        Else
            txtY.Enabled = True
        End If
    End Sub
End Class
