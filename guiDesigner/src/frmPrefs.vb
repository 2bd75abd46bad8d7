''' <summary>
''' A preferences dialog that fills its controls from My.Settings on Load and writes each control's
''' change straight back to My.Settings as it happens, so settings are stored as they are edited
''' rather than when OK is pressed. OK and Cancel only set DialogResult and close the form. The
''' debugger path is picked through dlgOpen, which opens on the saved path or on the first browser
''' executable found in a fixed list of install folders.
''' </summary>
Public Class frmPrefs

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmPrefs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A saved path is shown only if it is non-empty and the file still exists; otherwise the
        ' text box keeps its designer value.
        If My.Settings.DebuggerPath <> "" AndAlso IO.File.Exists(My.Settings.DebuggerPath) Then txtDebuggerPath.Text = My.Settings.DebuggerPath
        chkCacheComplete.Checked = My.Settings.CacheCompleteNofitication
        chkLaunchDebugger.Checked = My.Settings.LaunchDebugger
        chkShutdownUpload.Checked = My.Settings.ShutdownUpload
        txtUndoLimit.Value = My.Settings.UndoLimit
        chkAllowOutsideBounds.Checked = My.Settings.AllowOutsideBounds
    End Sub

    Private Sub btnBrowseDebugger_Click(sender As Object, e As EventArgs) Handles btnBrowseDebugger.Click
        ' The saved path wins; otherwise the four candidates are tried in order, Safari before
        ' Chrome and the x86 folder first, and the first existing one is preselected.
        If My.Settings.DebuggerPath <> "" AndAlso IO.File.Exists(My.Settings.DebuggerPath) Then
            dlgOpen.FileName = My.Settings.DebuggerPath
        Else
            If IO.File.Exists("C:\Program Files (x86)\Safari\Safari.exe") Then
                dlgOpen.InitialDirectory = "C:\Program Files (x86)\Safari"
                dlgOpen.FileName = "Safari.exe"
            ElseIf IO.File.Exists("C:\Program Files\Safari\Safari.exe") Then
                dlgOpen.InitialDirectory = "C:\Program Files\Safari"
                dlgOpen.FileName = "Safari.exe"
            ElseIf IO.File.Exists("C:\Program Files (x86)\Google\Chrome\Chrome.exe") Then
                dlgOpen.InitialDirectory = "C:\Program Files (x86)\Google\Chrome"
                dlgOpen.FileName = "Chrome.exe"
            ElseIf IO.File.Exists("C:\Program Files\Google\Chrome\Chrome.exe") Then
                dlgOpen.InitialDirectory = "C:\Program Files\Google\Chrome"
                dlgOpen.FileName = "Chrome.exe"
            End If
        End If

        ' Only an OK result changes anything, and the new path is saved at once as well as shown.
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            My.Settings.DebuggerPath = dlgOpen.FileName
            txtDebuggerPath.Text = dlgOpen.FileName
        End If
    End Sub

    Private Sub chkLaunchDebugger_CheckedChanged(sender As Object, e As EventArgs) Handles chkLaunchDebugger.CheckedChanged
        My.Settings.LaunchDebugger = chkLaunchDebugger.Checked
    End Sub

    Private Sub chkCacheComplete_CheckedChanged(sender As Object, e As EventArgs) Handles chkCacheComplete.CheckedChanged
        My.Settings.CacheCompleteNofitication = chkCacheComplete.Checked
    End Sub

    Private Sub chkShutdownUpload_CheckedChanged(sender As Object, e As EventArgs) Handles chkShutdownUpload.CheckedChanged
        My.Settings.ShutdownUpload = chkShutdownUpload.Checked
    End Sub

    Private Sub btnLog_Click(sender As Object, e As EventArgs) Handles btnLog.Click
        ' The relative name resolves against the current working directory, and Process.Start
        ' opens it with whatever program is associated with .txt files.
        If IO.File.Exists("log.txt") Then
            Process.Start("log.txt")
        Else
            MsgBox("No log file has been created yet.")
        End If
    End Sub

    Private Sub txtUndoLimit_ValueChanged(sender As Object, e As EventArgs) Handles txtUndoLimit.ValueChanged
        ' The control's value is converted with CInt because the setting is stored as an Integer.
        My.Settings.UndoLimit = CInt(txtUndoLimit.Value)
    End Sub

    Private Sub chkAllowOutsideBounds_CheckedChanged(sender As Object, e As EventArgs) Handles chkAllowOutsideBounds.CheckedChanged
        My.Settings.AllowOutsideBounds = chkAllowOutsideBounds.Checked
    End Sub
End Class
