''' <summary>
''' Dialog for editing a project's page sizes, asset folder, global tokens and scripts, with the
''' page-size and folder handlers working on the Project held in theProject, which must be set
''' before the form is shown. On load, preset resolutions may come from a text file. Choosing a
''' preset fills the four size boxes by parsing the numbers in parentheses, falling back to the
''' project's current sizes. OK closes only when every size is at least 50, while the token and
''' script buttons act on currentProject instead.
''' </summary>
Public Class ProjectProperties
    Public theProject As Project

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Val reads only the leading numeric part, so an empty or non-numeric box gives 0 and
        ' blocks OK. "49.5" is rejected, while "50" passes.
        If Val(txtLandscapeW.Text) < 50 Or Val(txtLandscapeH.Text) < 50 Or Val(txtPortraitW.Text) < 50 Or Val(txtPortraitH.Text) < 50 Then
            MsgBox("All page sizes must be bigger than 50 pixels in width and height.")
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cboCommon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCommon.SelectedIndexChanged
        ' Runs on every selection change, before any parsing.
        theProject.iPod = False

        Try ' Match something like "480 x 320" or "480 x 320, 760 x 1240"
            ' One pair such as "(480 x 320)" gives group 1 = 480 and group 2 = 320. Portrait
            ' becomes 320 wide by 480 high, and landscape becomes 480 by 320. A two-pair item
            ' fails this pattern because a comma follows the first pair.
            Dim match As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(cboCommon.SelectedItem, ".*\((\d+) x (\d+)\)")

            If match IsNot Nothing AndAlso match.Success Then
                txtPortraitW.Text = match.Groups(2).Value
                txtPortraitH.Text = match.Groups(1).Value
                txtLandscapeW.Text = match.Groups(1).Value
                txtLandscapeH.Text = match.Groups(2).Value

                Return
            End If

            ' With two pairs, the first is taken as landscape and the second as portrait, exactly
            ' as written. For example, "(1024 x 768, 768 x 1024)".
            match = System.Text.RegularExpressions.Regex.Match(cboCommon.SelectedItem, ".*\((\d+) x (\d+), (\d+) x (\d+)\)")

            If match IsNot Nothing AndAlso match.Success Then
                txtLandscapeW.Text = match.Groups(1).Value
                txtLandscapeH.Text = match.Groups(2).Value
                txtPortraitW.Text = match.Groups(3).Value
                txtPortraitH.Text = match.Groups(4).Value

                Return
            End If
        Catch ex As Exception
        End Try

        ' Reached when neither pattern matches or the match throws, for example when no item is
        ' selected. The boxes then show the project's current sizes.
        txtPortraitW.Text = theProject.Width("portrait")
        txtPortraitH.Text = theProject.Height("portrait")

        txtLandscapeW.Text = theProject.Width("landscape")
        txtLandscapeH.Text = theProject.Height("landscape")
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPortraitW.KeyPress, txtPortraitH.KeyPress, _
                                                                                                                              txtLandscapeW.KeyPress, txtLandscapeH.KeyPress
        ' 1 marks a non-digit. In the test below it acts as True.
        Dim nonDigit As Integer = IIf(e.KeyChar >= "0" And e.KeyChar <= "9", 0, 1)

        ' Digits, the decimal point and backspace get through, and any other typed character is
        ' discarded.
        If nonDigit And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back And e.KeyChar <> "DEL" Then e.Handled = True
    End Sub

    Private Sub btnImageDir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImageDir.Click
        ' Opens the folder picker at the current asset folder when it still exists.
        If (System.IO.Directory.Exists(theProject.ImagePath.FullName)) Then
            dlgImageDir.SelectedPath = theProject.ImagePath.FullName
        End If

        If dlgImageDir.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Asks again until the chosen path lies in the project's folder. Cancelling leaves
            ' the project unchanged.
            Do Until IsInFolder(dlgImageDir.SelectedPath, theProject.FileInfo.DirectoryName)
                MsgBox("The asset folder must exist in the same location as the project GUI file.")

                If dlgImageDir.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            Loop

            ' Files are offered for migration only when an old folder is set and the new path
            ' differs from it.
            If Not theProject.ImagePath Is Nothing And dlgImageDir.SelectedPath <> theProject.ImagePath.FullName Then
                ' Migrate an existing asset folder to the new location
                Dim msgResult As MsgBoxResult

                If System.IO.Directory.Exists(theProject.ImagePath.FullName) Then
                    msgResult = MsgBox("What do you want to do with files from the old asset folder?" & Environment.NewLine & _
                                   "Yes = Copy to new folder, overwriting all existing files" & Environment.NewLine & _
                                   "No = Copy to new folder, without overwriting any files" & Environment.NewLine & _
                                   "Cancel = Don't copy any files", MsgBoxStyle.YesNoCancel)

                    If msgResult = MsgBoxResult.Yes Then
                        For Each file As System.IO.FileInfo In theProject.ImagePath.GetFiles()
                            ' GetFiles lists only the top level of the old folder, so subfolders
                            ' are not copied.
                            System.IO.File.Copy(file.FullName, dlgImageDir.SelectedPath & "\" & file.Name, True)
                        Next
                    ElseIf msgResult = MsgBoxResult.No Then
                        For Each file As System.IO.FileInfo In theProject.ImagePath.GetFiles()
                            ' Files whose names already exist in the new folder are skipped, so
                            ' their contents are kept.
                            If Not (System.IO.File.Exists(dlgImageDir.SelectedPath & "\" & file.Name)) Then System.IO.File.Copy(file.FullName, dlgImageDir.SelectedPath & "\" & file.Name, False)
                        Next
                    End If
                End If
            End If

            theProject.ImagePath = New System.IO.DirectoryInfo(dlgImageDir.SelectedPath)
            ' Strips the project directory prefix to show a relative path. For example, project
            ' "C:\proj" and folder "C:\proj\assets" give "\assets", which becomes "assets" below.
            txtImageDir.Text = theProject.ImagePath.FullName.Remove(0, theProject.FileInfo.DirectoryName.Length)

            ' An empty remainder means the asset folder is the project folder itself.
            If txtImageDir.Text = "" Then
                txtImageDir.Enabled = False
                txtImageDir.Text = "same location as project file."
            Else
                txtImageDir.Enabled = True
                txtImageDir.Text = txtImageDir.Text.Substring(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Late-bound on sender, which must expose Text and the selection properties. Empty text
    ''' becomes "0" and is selected, so the next keystroke replaces it.
    ''' </summary>
    Private Sub Obj_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.Text = "" Then
            sender.Text = "0"
            sender.SelectionStart = 0
            sender.SelectionLength = 1
        End If
    End Sub

    Private Sub btnGlobalTokens_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGlobalTokens.Click
        Dim tokenDlg As New frmTokenProperties

        tokenDlg.Tokens = currentProject.Tokens

        If tokenDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Only on OK are the tokens rebuilt from scratch, one per grid row, taking the first
            ' three cells as constructor arguments.
            currentProject.Tokens.Clear()

            For Each row As DataGridViewRow In tokenDlg.gridTokens.Rows
                currentProject.Tokens.Add(New QuameDex.Token(row.Cells(0).Value, row.Cells(1).Value, row.Cells(2).Value))
            Next

            ' Records an undo point after the new token set is in place.
            currentProject.SaveSnapshot("Project token properties")
        End If
    End Sub

    Private Sub btnScriptManager_Click(sender As Object, e As EventArgs) Handles btnScriptManager.Click
        Dim dlg As New frmScriptManager

        dlg.Scripts = currentProject.Scripts
        ' The grid is filled from the scripts before the dialog opens, and its result is not
        ' checked.
        dlg.UpdateGrid()
        dlg.ShowDialog()
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        ' Blank or whitespace-only names keep OK disabled.
        If txtName.Text.Trim() = "" Then
            OK_Button.Enabled = False
        Else
            OK_Button.Enabled = True
        End If
    End Sub

    Private Sub ProjectProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The relative name is resolved against the current working directory, and each line
        ' becomes one preset. If the file is absent, the designer's items stay.
        If System.IO.File.Exists("resolutions.txt") Then
            cboCommon.Items.Clear()

            For Each res As String In System.IO.File.ReadAllLines("resolutions.txt")
                cboCommon.Items.Add(res)
            Next
        End If
    End Sub
End Class
