' Connects loaded plugins to the open project and wires up the main form's menu, dock and
' project-tree commands. Plugins add scripts or ask for the project's systems, macros and file
' info through handlers that read the shared currentProject, and they get Nothing when no project
' is open. The zoom, folder and tree handlers act on currentProject and treeProjects, and the
' bounding-box toggle applies to every project in projectArray. The folder commands keep the
' project's folder and page lists and the tree nodes in step.
Imports QuameDex
Imports Newtonsoft.Json
Imports QRCoder
Imports RestSharp
Imports System.Drawing.Bitmap
Imports System.IO
Imports Syncfusion.Windows.Forms.Tools
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ServiceProcess
Imports Bass.Net
Imports System.Security.AccessControl
Imports guiDesigner.SystemsModule

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pair of image strings for a button's off and on states.
    ''' </summary>
    Private Structure AutoButtonTheme
        Public offImage As String
        Public onImage As String
    End Structure

#Region "Plugin Events"

    ''' <summary>
    ''' Adds a script once per file name. A local path is normalised, checked to exist under the
    ''' project directory, and skipped if any existing entry has the same final segment; for example
    ''' "/js/app.js" becomes "js\app.js" and is skipped when "lib\app.js" is already listed.
    ''' </summary>
    Private Sub PluginAddScript(sender As CFPlugin, ScriptPathRelativeToProject As String)
        ' URLs keep their forward slashes, and only local paths are switched to backslashes.
        If Not (ScriptPathRelativeToProject.StartsWith("http://") OrElse ScriptPathRelativeToProject.StartsWith("https://")) Then
            ScriptPathRelativeToProject = ScriptPathRelativeToProject.Replace("/", "\")
        End If
        ' Drops one leading backslash so the path can be joined to the project directory with a
        ' single separator.
        If ScriptPathRelativeToProject.StartsWith("\") Then
            ScriptPathRelativeToProject = ScriptPathRelativeToProject.Substring(1)
        End If
        If Not (ScriptPathRelativeToProject.StartsWith("http://") OrElse ScriptPathRelativeToProject.StartsWith("https://")) AndAlso File.Exists(currentProject.FileInfo.Directory.FullName & "\" & ScriptPathRelativeToProject) Then
            Dim fileName = ScriptPathRelativeToProject
            If fileName.Contains("\") Then
                ' Substring from LastIndexOf keeps the separator, so names are compared as
                ' "\app.js". An entry with no separator is compared whole.
                fileName = fileName.Substring(fileName.LastIndexOf("\"))
            ElseIf fileName.Contains("/") Then
                fileName = fileName.Substring(fileName.LastIndexOf("/"))
            End If
            ' Reassigning the loop variable changes only the local copy, and the Scripts entries
            ' stay as stored.
            For Each script In currentProject.Scripts
                If script.Contains("\") Then
                    script = script.Substring(script.LastIndexOf("\"))
                ElseIf script.Contains("/") Then
                    script = script.Substring(script.LastIndexOf("/"))
                End If
                If fileName = script Then
                    ' A duplicate file name is ignored silently, even when the folders differ.
                    Exit Sub
                End If
            Next
            currentProject.Scripts.Add(ScriptPathRelativeToProject)
        ElseIf ScriptPathRelativeToProject.StartsWith("http://") OrElse ScriptPathRelativeToProject.StartsWith("https://") Then
            Dim fileName = ScriptPathRelativeToProject
            ' The final segment keeps its "/" (a URL ending in /lib.js gives "/lib.js"), so it
            ' matches only entries whose last separator is "/", such as another URL.
            fileName = fileName.Substring(fileName.LastIndexOf("/"))
            For Each script In currentProject.Scripts
                If script.Contains("\") Then
                    script = script.Substring(script.LastIndexOf("\"))
                ElseIf script.Contains("/") Then
                    script = script.Substring(script.LastIndexOf("/"))
                End If
                If fileName = script Then
                    Exit Sub
                End If
            Next
            currentProject.Scripts.Add(ScriptPathRelativeToProject)
        Else
            MsgBox("The script file you attempted to add via plugin '" & sender.Name & "' could not be found. It must be a script file relative to the path of the currently open project.")
            WriteToLog("Script not found: " & ScriptPathRelativeToProject & ", Project Path: " & currentProject.FileInfo.Directory.FullName & "\", True)
        End If
    End Sub

    ''' <summary>
    ''' Pushes the data to the plugin instead of returning it, as the two handlers below also do.
    ''' With no project open the plugin receives Nothing and must cope with it.
    ''' </summary>
    Private Sub PluginRequestedSystems(sender As CFPlugin)
        If currentProject IsNot Nothing Then
            sender.UpdateSystemList(currentProject.SystemList, Systems)
        Else
            sender.UpdateSystemList(Nothing, Systems)
        End If
    End Sub

    Private Sub PluginRequestedMacros(sender As CFPlugin)
        If currentProject IsNot Nothing Then
            sender.UpdateMacroList(currentProject.MacroList)
        Else
            sender.UpdateMacroList(Nothing)
        End If
    End Sub

    Private Sub PluginRequestedProjectFileInfo(sender As CFPlugin)
        If currentProject IsNot Nothing Then
            sender.GetProjectFileInfo(currentProject.FileInfo)
        Else
            sender.GetProjectFileInfo(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Forwards the plugin's edit to the system manager form as given.
    ''' </summary>
    Private Sub PluginEditMacro(sender As CFPlugin, existingMacro As String, newMacro As SystemMacro)
        FormSystemManager.EditMacro(existingMacro, newMacro)
    End Sub

#End Region

#Region "Controls"

    ''' <summary>
    ''' The zoom commands act only on the active page of currentProject, which must be set.
    ''' </summary>
    Private Sub mnuZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomIn.Click
        currentProject.ActivePage.ZoomIn()
    End Sub

    Private Sub mnuZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomOut.Click
        currentProject.ActivePage.ZoomOut()
    End Sub

    Private Sub mnuZoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom100.Click
        currentProject.ActivePage.ZoomActual()
    End Sub

    ''' <summary>
    ''' A double-click on the zoom tool resets the active page to actual size, and other clicks are
    ''' ignored here.
    ''' </summary>
    Private Sub btnZoomTool_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZoomTool.MouseDown
        If e.Clicks = 2 Then
            currentProject.ActivePage.ZoomActual()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The dialog is prefilled from saved settings and then disposed, because a form shown with
    ''' ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub mnuUserProfile_Click(sender As Object, e As EventArgs) Handles mnuUserProfile.Click
        With New frmUserProfile
            .txtEmail.Text = My.Settings.UserEmail
            .txtToken.Text = My.Settings.UserToken
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Flips the check mark, saves it, and applies it to every object on every page and subpage of
    ''' all open projects, not only the current one.
    ''' </summary>
    Private Sub mnuDisplayBoundingBox_Click(sender As Object, e As EventArgs) Handles mnuDisplayBoundingBox.Click
        mnuDisplayBoundingBox.Checked = Not mnuDisplayBoundingBox.Checked
        My.Settings.DisplayBoundingBox = mnuDisplayBoundingBox.Checked
        For Each proj In projectArray
            For Each pg In proj.PageList
                For Each go As GUIObject In pg.Order
                    go.DrawBoundingBox = mnuDisplayBoundingBox.Checked
                Next
            Next
            For Each ssp In proj.SubpageList
                For Each go As GUIObject In ssp.Order
                    go.DrawBoundingBox = mnuDisplayBoundingBox.Checked
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Opens the project's directory in the shell.
    ''' </summary>
    Private Sub mnuOpenProjectFolder_Click(sender As Object, e As EventArgs) Handles mnuOpenProjectFolder.Click
        Process.Start(currentProject.FileInfo.DirectoryName)
    End Sub

    ''' <summary>
    ''' The tags panel flashes its object while the panel is active.
    ''' </summary>
    Private Sub dockMan_DockControlActivated(sender As Object, arg As DockActivationChangedEventArgs) Handles dockMan.DockControlActivated
        If arg.Control Is FormTags Then
            FormTags.FlashObject(True)
        End If
    End Sub

    Private Sub dockMan_DockControlDeactivated(sender As Object, arg As DockActivationChangedEventArgs) Handles dockMan.DockControlDeactivated
        If arg.Control Is FormTags Then
            FormTags.FlashObject(False)
            ' Tags are saved whenever the tags panel loses activation, so edits persist without an
            ' explicit save.
            FormTags.SaveTags()
        End If
    End Sub

    ''' <summary>
    ''' Sorts each folder's children first and then the project node itself, covering only the two
    ''' levels below the root.
    ''' </summary>
    Private Sub btnProjectsSort_Click(sender As Object, e As EventArgs) Handles btnProjectsSort.Click
        For Each n As TreeNodeAdv In treeProjects.Root.Nodes
            For Each child As TreeNodeAdv In n.Nodes
                If child.Tag = "folder" Then
                    child.Sort()
                End If
            Next
            n.Sort()
        Next
    End Sub

    Private Sub btnProjectsNewFolder_Click(sender As Object, e As EventArgs) Handles btnProjectsNewFolder.Click
        ' Needs an open project, because the folder and its tree node are both attached to
        ' currentProject.
        If currentProject Is Nothing Then Exit Sub

        Dim fld = currentProject.AddFolder("New Folder", False)
        ' The tree node is found by the project's full name, so the new node goes under the right
        ' project.
        Dim projectNode = FindNodeByName(currentProject.FullName, Nothing)
        Dim fldNodeNew As New TreeNodeAdv(fld.Name)
        fldNodeNew.Tag = "folder"
        ' Image 9 marks an open folder and image 8 a closed or empty one.
        fldNodeNew.OpenImgIndex = 9
        fldNodeNew.ClosedImgIndex = 8
        fldNodeNew.NoChildrenImgIndex = 8
        projectNode.Nodes.Add(fldNodeNew)
        treeProjects.Root.SortType = TreeNodeAdvSortType.Text
        treeProjects.Root.Sort()
        ' The new node is sorted into place, shown, selected and put straight into label editing
        ' so the user can rename it.
        treeProjects.EnsureVisibleSelectedNode = True
        fldNodeNew.Expand()
        treeProjects.SelectedNode = fldNodeNew
        treeProjects.BeginEdit()
    End Sub

    ''' <summary>
    ''' Orders TreeNode items by their Text with culture-aware String.CompareTo.
    ''' </summary>
    Private Class NodeSorter
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim tx As TreeNode = CType(x, TreeNode)
            Dim ty As TreeNode = CType(y, TreeNode)
            Return tx.Text.CompareTo(ty.Text)
        End Function

    End Class

#Region "Projects Tree"

    Private Sub mnuProjectFolderRename_Click(sender As Object, e As EventArgs) Handles mnuProjectFolderRename.Click
        treeProjects.BeginEdit()
    End Sub

    Private Sub mnuProjectFolderDelete_Click(sender As Object, e As EventArgs) Handles mnuProjectFolderDelete.Click
        ' The folder is identified by the selected node's text.
        Dim folder = treeProjects.SelectedNode.Text
        If MsgBox("Are you sure you want to delete the folder named '" & folder & "' and all it's contents?", MsgBoxStyle.YesNo, "Delete Folder & Contents?") = MsgBoxResult.Yes Then
            ' Only pages whose Orientation is "portrait" are examined here. FindAll returns a new
            ' list, so DeletePage can change PageList during the loop.
            For Each pg In currentProject.PageList.FindAll(Function(p) p.Orientation = "portrait")
                If pg.Folder = folder Then
                    currentProject.DeletePage(pg.Name)
                End If
            Next
            ' The loop runs over a ToList copy so that DeleteSubpage can remove entries from
            ' SubpageList without breaking the enumeration.
            For Each ss In currentProject.SubpageList.ToList
                If ss.Folder = folder Then
                    currentProject.DeleteSubpage(ss.Name)
                End If
            Next
            ' The folder record is removed after its contents, and then the tree node is removed
            ' so the tree matches the project.
            currentProject.FolderList.Remove(currentProject.GetFolder(folder))
            treeProjects.SelectedNode.Remove()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Prefilled from saved launch pad settings, and disposed after the modal dialog closes.
    ''' </summary>
    Private Sub btnLaunchPad_Click(sender As Object, e As EventArgs) Handles btnLaunchPad.Click
        With New frmLaunchPad
            .txtToken.Text = My.Settings.LaunchPadToken
            .txtPIN.Text = My.Settings.LaunchPadPincode
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    Private Sub mnuExportLaunchPad_Click(sender As Object, e As EventArgs) Handles mnuExportLaunchPad.Click
        ' The export menu reuses the launch pad button's handler.
        btnLaunchPad.PerformClick()
    End Sub

End Class
