' Handles the main designer window's menu, toolbar, drag-and-drop, auto-save timer and status bar
' events as part of the frmMain partial class. The join-clearing and command-clearing handlers
' share one flow: a modal dialog picks either the active page window or the whole project, every
' object in each page's Order collection is cleared, open pages are redrawn, and the change is
' recorded for undo. Join clearing saves one project snapshot, while ClearAllCommandsMacros adds
' one history entry per page. Option toggles copy a menu check mark into My.Settings and redraw
' the open projects. Docking handlers show, hide or reset tool windows through the shared dockMan
' manager.
Imports System.IO
Imports Syncfusion.Windows.Forms.Tools, Syncfusion.Windows.Forms, Syncfusion.Windows.Forms.TreeView, Syncfusion.Runtime, Syncfusion.Windows.Forms.Grid
Imports QuameDex

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Project Management Handlers"

    ''' <summary>
    ''' Clears analog joins once the user confirms frmClearJoins. If radPage is checked, only the
    ''' active page window is cleared; otherwise every subpage and page in the current project is
    ''' cleared. A single snapshot is saved after all pages have changed, so the whole operation is
    ''' undone as one step.
    ''' </summary>
    Private Sub mnuClearAnalogJoins_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearAnalogJoins.Click
        Dim frmClear As New frmClearJoins
        If frmClear.ShowDialog(Me) = DialogResult.OK Then
            If frmClear.radPage.Checked Then
                ' With page scope and no active child window, the handler returns before the
                ' snapshot is saved, so nothing is recorded.
                If Me.ActiveMdiChild Is Nothing Then Exit Sub
                ' CType raises an exception if the active child is not a PageForm. The objects
                ' that are cleared belong to that window's OwnerPage.
                With CType(Me.ActiveMdiChild, PageForm)
                    For Each l As Object In .OwnerPage.Order
                        ' Each object is passed untyped, and ClearAllAnalogJoins decides what to
                        ' clear for its type.
                        ClearAllAnalogJoins(l)
                    Next
                    ' The active page is redrawn without checking IsOpen, because its window is
                    ' known to be showing.
                    .OwnerPage.UpdateUI()
                End With
            Else
                ' Subpages are processed before pages. Only pages whose IsOpen is set are redrawn,
                ' so closed pages change their data without any UI work.
                For Each s As Subpage In currentProject.SubpageList
                    For Each l As Object In s.Order
                        ClearAllAnalogJoins(l)
                    Next
                    If s.IsOpen Then s.UpdateUI()
                Next
                For Each p As Page In currentProject.PageList
                    For Each l As Object In p.Order
                        ClearAllAnalogJoins(l)
                    Next
                    If p.IsOpen Then p.UpdateUI()
                Next
            End If
            ' This runs for both scopes, except for the early exit above, so one snapshot covers
            ' every page changed by this click.
            currentProject.SaveSnapshot("Clear Analog Joins")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as the analog handler, but calls ClearAllSerialJoins and saves its own
    ''' snapshot label.
    ''' </summary>
    Private Sub mnuClearSerialJoins_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearSerialJoins.Click
        Dim frmClear As New frmClearJoins
        If frmClear.ShowDialog(Me) = DialogResult.OK Then
            If frmClear.radPage.Checked Then
                If Me.ActiveMdiChild Is Nothing Then Exit Sub
                With CType(Me.ActiveMdiChild, PageForm)
                    For Each l As Object In .OwnerPage.Order
                        ClearAllSerialJoins(l)
                    Next
                    .OwnerPage.UpdateUI()
                End With
            Else
                For Each s As Subpage In currentProject.SubpageList
                    For Each l As Object In s.Order
                        ClearAllSerialJoins(l)
                    Next
                    If s.IsOpen Then s.UpdateUI()
                Next
                For Each p As Page In currentProject.PageList
                    For Each l As Object In p.Order
                        ClearAllSerialJoins(l)
                    Next
                    If p.IsOpen Then p.UpdateUI()
                Next
            End If
            currentProject.SaveSnapshot("Clear Serial Joins")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as the analog handler, but calls ClearAllListJoins and saves its own
    ''' snapshot label.
    ''' </summary>
    Private Sub mnuClearListJoins_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearListJoins.Click
        Dim frmClear As New frmClearJoins
        If frmClear.ShowDialog(Me) = DialogResult.OK Then
            If frmClear.radPage.Checked Then
                If Me.ActiveMdiChild Is Nothing Then Exit Sub
                With CType(Me.ActiveMdiChild, PageForm)
                    For Each l As Object In .OwnerPage.Order
                        ClearAllListJoins(l)
                    Next
                    .OwnerPage.UpdateUI()
                End With
            Else
                For Each s As Subpage In currentProject.SubpageList
                    For Each l As Object In s.Order
                        ClearAllListJoins(l)
                    Next
                    If s.IsOpen Then s.UpdateUI()
                Next
                For Each p As Page In currentProject.PageList
                    For Each l As Object In p.Order
                        ClearAllListJoins(l)
                    Next
                    If p.IsOpen Then p.UpdateUI()
                Next
            End If
            currentProject.SaveSnapshot("Clear List Joins")
        End If
    End Sub

    ''' <summary>
    ''' Three handlers share frmClearCommands. The caption is set before the dialog is shown so the
    ''' user can tell which one is running. Passing True, False clears commands only. Undo is
    ''' recorded inside ClearAllCommandsMacros for each page, not as a project snapshot.
    ''' </summary>
    Private Sub mnuClearCommands_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearCommands.Click
        Dim frmClear As New frmClearCommands()
        frmClear.Text = "Clear Commands"
        If frmClear.ShowDialog(Me) = DialogResult.OK Then
            If frmClear.radPage.Checked Then
                If Me.ActiveMdiChild Is Nothing Then Exit Sub
                ' With page scope, only the active window's OwnerPage is cleared, and the method
                ' returns early if no child window is active.
                ClearAllCommandsMacros(CType(Me.ActiveMdiChild, PageForm).OwnerPage, True, False)
            Else
                ' With project scope, ClearAllCommandsMacros runs once per subpage and once per
                ' page, so each page gets its own history entry.
                For Each s As Subpage In currentProject.SubpageList
                    ClearAllCommandsMacros(s, True, False)
                Next
                For Each p As Page In currentProject.PageList
                    ClearAllCommandsMacros(p, True, False)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same flow as mnuClearCommands_Click, but passes False, True so that only macros are
    ''' cleared.
    ''' </summary>
    Private Sub mnuClearMacros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearMacros.Click
        Dim frmClear As New frmClearCommands
        frmClear.Text = "Clear Macros"
        If frmClear.ShowDialog(Me) = DialogResult.OK Then
            If frmClear.radPage.Checked Then
                If Me.ActiveMdiChild Is Nothing Then Exit Sub
                ClearAllCommandsMacros(CType(Me.ActiveMdiChild, PageForm).OwnerPage, False, True)
            Else
                For Each s As Subpage In currentProject.SubpageList
                    ClearAllCommandsMacros(s, False, True)
                Next
                For Each p As Page In currentProject.PageList
                    ClearAllCommandsMacros(p, False, True)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes True, True, so commands and macros are both cleared and the history entry uses the
    ''' combined label.
    ''' </summary>
    Private Sub mnuClearAllCommands_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearAllCommands.Click
        Dim frmClear As New frmClearCommands
        frmClear.Text = "Clear All Commands & Macros"
        If frmClear.ShowDialog(Me) = DialogResult.OK Then
            If frmClear.radPage.Checked Then
                If Me.ActiveMdiChild Is Nothing Then Exit Sub
                ClearAllCommandsMacros(CType(Me.ActiveMdiChild, PageForm).OwnerPage, True, True)
            Else
                For Each s As Subpage In currentProject.SubpageList
                    ClearAllCommandsMacros(s, True, True)
                Next
                For Each p As Page In currentProject.PageList
                    ClearAllCommandsMacros(p, True, True)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears commands, macros or both on the buttons and sliders of one page, then records one
    ''' undo step and redraws the page if it is open. cmdState captures the page before anything
    ''' changes, and NewState captures it afterwards, so the history entry holds both states.
    ''' Objects of any other type in Order are left unchanged.
    ''' </summary>
    Public Sub ClearAllCommandsMacros(ByVal aPage As Page, ByVal clearCommands As Boolean, ByVal clearMacros As Boolean)
        Dim cmdState As New CommandChangeState(aPage)
        For Each o As Object In aPage.Order
            If TypeOf o Is GUIButton Then
                Dim guiB As GUIButton = CType(o, GUIButton)
                If clearCommands Then guiB.CommandPress = Nothing
                If clearMacros Then guiB.MacroPress = Nothing
                ' A button left with neither a command nor a macro has its RepeatDelay reset to 0.
                ' For example, clearing only commands on a button that still has a macro keeps its
                ' delay. And evaluates both tests here.
                If guiB.CommandPress Is Nothing And guiB.MacroPress Is Nothing Then
                    guiB.RepeatDelay = 0
                End If
            ElseIf TypeOf o Is GUISlider Then
                ' A slider has separate drag, press and release actions. Each flag clears all
                ' three of its kind.
                Dim guiS As GUISlider = CType(o, GUISlider)
                If clearCommands Then
                    guiS.CommandDrag = Nothing
                    guiS.CommandPress = Nothing
                    guiS.CommandRelease = Nothing
                End If
                If clearMacros Then
                    guiS.MacroDrag = Nothing
                    guiS.MacroPress = Nothing
                    guiS.MacroRelease = Nothing
                End If
            End If
        Next
        cmdState.NewState(aPage)
        ' The label shows which flags were set. If both flags are False, no history entry is
        ' added, although cmdState was still captured.
        If clearCommands And clearMacros Then
            aPage.AddCommandToHistory(cmdState, "Clear All Commands & Macros")
        ElseIf clearCommands Then
            aPage.AddCommandToHistory(cmdState, "Clear Commands")
        ElseIf clearMacros Then
            aPage.AddCommandToHistory(cmdState, "Clear Macros")
        End If
        ' Closed pages are not redrawn. Their changed data shows up when they are next drawn.
        If aPage.IsOpen Then aPage.UpdateUI()
    End Sub

    ''' <summary>
    ''' The Publish dialog opens only when at least one project is in projectArray. The dialog's
    ''' result is not used here.
    ''' </summary>
    Private Sub mnuPublish_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If projectArray.Count < 1 Then
            MsgBox("You must open a project before you can publish it for webViewer.")
            Return
        End If

        Dim publish As New Publish()

        If publish.ShowDialog() = DialogResult.OK Then
        End If
    End Sub

#End Region

#Region "Options Handlers"


    ''' <summary>
    ''' Toggles the check mark, stores it in My.Settings.WebImages, and redraws every page of every
    ''' open project so the setting takes effect at once. mnuDisplayCommands, by contrast, redraws
    ''' only visible pages.
    ''' </summary>
    Private Sub mnuWebImages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWebImages.Click
        mnuWebImages.Checked = Not mnuWebImages.Checked
        My.Settings.WebImages = mnuWebImages.Checked
        For Each aProject As Project In projectArray
            aProject.RedrawPages()
        Next
    End Sub

    ''' <summary>
    ''' Looks up the page named by the selected tree node's text, with "portrait" as the second
    ''' argument. If that page is already the start page, nothing changes and the project's saved
    ''' state is kept. Otherwise Saved is cleared so the new start page gets written.
    ''' </summary>
    Private Sub mnuStartPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStartPage.Click
        Dim startPage As Page = currentProject.GetPage(treeProjects.SelectedNode.Text, "portrait")
        If startPage.StartUp = False Then
            currentProject.SetStartPage(startPage)
            currentProject.Saved = False
        End If
    End Sub


#End Region

#Region "Status Bar Handlers"

    ''' <summary>
    ''' statusDraw and statusInfo are two separate status bar panels. These public setters let other
    ''' code replace each panel's text outright.
    ''' </summary>
    Public Sub SetStatusDrawing(ByVal msg As String)
        statusDraw.Text = msg
    End Sub

    Public Sub SetStatusInfo(ByVal msg As String)
        statusInfo.Text = msg
    End Sub

#End Region

#Region "Settings menu"

    ''' <summary>
    ''' The project is marked unsaved only when the devices dialog returns OK. The dialog is closed
    ''' explicitly afterwards whatever its result.
    ''' </summary>
    Private Sub mnuManageDevices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuManageDevices.Click
        Dim frmDevices As New ManageDevices
        If frmDevices.ShowDialog() = Windows.Forms.DialogResult.OK Then
            currentProject.Saved = False
        End If
        frmDevices.Close()
    End Sub

#End Region

#Region "Form Drag/Drop"

    Private Sub frmMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
        Dim FileList As String()

        Try
            ' An exception while reading the drop data is reported to the user. A file that fails
            ' to open is reported and the files after it are still opened. Files without the
            ' ".gui" extension are skipped.
            FileList = e.Data.GetData(DataFormats.FileDrop)
            For Each fName In FileList
                Try
                    ' The extension test includes the leading dot. OpenProject is called with
                    ' False as its second argument for each matching file.
                    Dim f As New FileInfo(fName)
                    If f.Extension = ".gui" Then
                        OpenProject(fName, False)
                    End If
                Catch ex As Exception
                    MsgBox("Unable to open " & fName & ": " & ex.Message)
                End Try
            Next
        Catch ex As Exception
            MsgBox("Unable to read the dropped files: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Accepts the drag as a copy if at least one dropped path has the ".gui" extension, the same
    ''' filter that DragDrop applies; otherwise it shows None. If the data holds no file list,
    ''' Effect is left unchanged.
    ''' </summary>
    Private Sub frmMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Dim state As Boolean = False
            For Each fName In CType(e.Data.GetData(DataFormats.FileDrop), String())
                Dim f As New FileInfo(fName)
                If f.Extension = ".gui" Then
                    state = True
                End If
            Next

            If state = True Then
                e.Effect = DragDropEffects.Copy
            Else

                e.Effect = DragDropEffects.None
            End If

        End If
    End Sub

#End Region

#Region "Timers"

    ''' <summary>
    ''' Saves every open project on each tick with the same fixed arguments, so the timerAutoSave
    ''' interval sets how often this happens.
    ''' </summary>
    Private Sub timerAutoSave_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerAutoSave.Tick
        For Each proj In projectArray
            proj.Save("", True, False)
        Next
    End Sub

#End Region

#Region "Upload Service"

    ''' <summary>
    ''' A current project is required first. The upload dialog is closed explicitly once ShowDialog
    ''' returns, whatever its result.
    ''' </summary>
    Private Sub mnuUploadService_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUploadService.Click

        If currentProject Is Nothing Then
            MsgBox("You need to create or open a project before using the upload service.")
            Return
        End If

        Dim uploadService As New UploadService()

        If uploadService.ShowDialog() = DialogResult.OK Then

        End If

        uploadService.Close()

    End Sub

#End Region

#Region "Toolbar buttons"

    ''' <summary>
    ''' Each manager button flips its tool window's visibility through dockMan, using the window's
    ''' current visibility as the starting point.
    ''' </summary>
    Private Sub btnSoundManager_Click(sender As System.Object, e As System.EventArgs) Handles btnSoundManager.Click
        dockMan.SetDockVisibility(FormSoundManager, Not dockMan.GetDockVisibility(FormSoundManager))
    End Sub

    Private Sub btnCommandManager_Click(sender As System.Object, e As System.EventArgs) Handles btnCommandManager.Click
        dockMan.SetDockVisibility(FormSystemManager, Not dockMan.GetDockVisibility(FormSystemManager))
        ' The refresh runs on every click, whether the window is being shown or hidden, so it
        ' holds the current project's data when it appears.
        FormSystemManager.UpdateCommandTree()
    End Sub

    Private Sub btnGestureManager_Click(sender As System.Object, e As System.EventArgs) Handles btnGestureManager.Click
        dockMan.SetDockVisibility(FormGestureManager, Not dockMan.GetDockVisibility(FormGestureManager))
        FormGestureManager.RefreshList()
    End Sub

    Private Sub btnTags_Click(sender As System.Object, e As System.EventArgs) Handles btnTags.Click, mnuTagEditor.Click
        dockMan.SetDockVisibility(FormTags, Not dockMan.GetDockVisibility(FormTags))
        FormTags.RefreshTags()
    End Sub

    ''' <summary>
    ''' Runs only from the global token menu item and toggles the token manager window the same way
    ''' as the buttons above.
    ''' </summary>
    Private Sub btnTokenManager_Click(sender As System.Object, e As System.EventArgs) Handles mnuGlobalToken.Click
        dockMan.SetDockVisibility(FormTokenManager, Not dockMan.GetDockVisibility(FormTokenManager))
        FormTokenManager.RefreshTokenList()
    End Sub

    Private Sub btnRegexTester_Click(sender As System.Object, e As System.EventArgs) Handles btnRegexTester.Click, mnuRegexTester.Click
        dockMan.SetDockVisibility(FormRegexTester, Not dockMan.GetDockVisibility(FormRegexTester))
        FormRegexTester.UpdateFeedbackList()
    End Sub

    Private Sub btnWOL_Click(sender As System.Object, e As System.EventArgs) Handles btnWOL.Click, mnuWOLGenerator.Click
        dockMan.SetDockVisibility(FormWOLGenerator, Not dockMan.GetDockVisibility(FormWOLGenerator))
    End Sub

    ''' <summary>
    ''' The script manager is a new modal dialog on each click rather than a docked window. It
    ''' receives the current project's Scripts and fills its grid before it is shown.
    ''' </summary>
    Private Sub btnScriptManager_Click(sender As System.Object, e As System.EventArgs) Handles btnScriptManager.Click, mnuScriptManager.Click, cmnuScriptManager.Click
        Dim scriptManager As New frmScriptManager
        scriptManager.Scripts = currentProject.Scripts
        scriptManager.UpdateGrid()
        scriptManager.ShowDialog(Me)
    End Sub

    Private Sub btnJoinManager_Click(sender As System.Object, e As System.EventArgs) Handles btnJoinManager.Click, mnuJoinManager.Click
        dockMan.SetDockVisibility(FormJoinManager, Not dockMan.GetDockVisibility(FormJoinManager))
    End Sub

    Private Sub btnIRLibrary_Click(sender As System.Object, e As System.EventArgs)

    End Sub


#End Region

#Region "Menu Commands"

    ''' <summary>
    ''' Stores the toggled check mark in My.Settings.DisplayCommands and redraws only the visible
    ''' pages of each open project.
    ''' </summary>
    Private Sub mnuDisplayCommands_Click(sender As System.Object, e As System.EventArgs) Handles mnuDisplayCommands.Click
        mnuDisplayCommands.Checked = Not mnuDisplayCommands.Checked
        My.Settings.DisplayCommands = mnuDisplayCommands.Checked
        For Each proj In projectArray
            proj.RedrawVisiblePages()
        Next
    End Sub

    ''' <summary>
    ''' Restores the default layout. The projects panel docks on the left at 250, the right panel
    ''' docks below it, the system manager docks on the right, and the other tool windows are placed
    ''' but hidden. panelProjects must be docked first, because panelRight and several tools dock
    ''' relative to it.
    ''' </summary>
    Private Sub mnuLayoutReset_Click(sender As System.Object, e As System.EventArgs) Handles mnuLayoutReset.Click
        dockMan.DockControl(panelProjects, Me, DockingStyle.Left, 250)
        dockMan.SetOuterDockAbility(panelProjects, "Left, Top, Right, Bottom")
        dockMan.SetDockVisibility(panelProjects, True)

        dockMan.DockControl(panelRight, panelProjects, DockingStyle.Bottom, 250, True)
        dockMan.SetOuterDockAbility(panelRight, "Left, Top, Right, Bottom")
        dockMan.SetDockVisibility(panelRight, True)

        dockMan.DockControl(FormSystemManager, Me, DockingStyle.Right, 200)
        dockMan.SetDockVisibility(FormSystemManager, True)

        Try
            ' A floating window is centred on the main form at its minimum size. For example, with
            ' Bounds.X 100, Width 1000 and a minimum width of 400, the left edge is 100 + (500 -
            ' 200) = 400. An exception here is caught so the rest of the reset still runs.
            dockMan.FloatControl(FormSoundManager, New Rectangle(Me.Bounds.X + (Me.Bounds.Width / 2 - FormSoundManager.MinimumSize.Width / 2), Me.Bounds.Y + (Me.Bounds.Height / 2 - FormSoundManager.MinimumSize.Height / 2), FormSoundManager.MinimumSize.Width, FormSoundManager.MinimumSize.Height))
            dockMan.SetDockVisibility(FormSoundManager, False)
        Catch ex As Exception
        End Try

        ' The regex tester, the WOL generator and the join manager each dock below panelProjects
        ' at 200 and start hidden until their buttons toggle them.
        dockMan.DockControl(FormRegexTester, panelProjects, DockingStyle.Bottom, 200)
        dockMan.SetOuterDockAbility(FormRegexTester, "Left, Top, Right, Bottom")
        dockMan.SetDockVisibility(FormRegexTester, False)

        dockMan.DockControl(FormWOLGenerator, panelProjects, DockingStyle.Bottom, 200)
        dockMan.SetOuterDockAbility(FormWOLGenerator, "Left, Top, Right, Bottom")
        dockMan.SetDockVisibility(FormWOLGenerator, False)

        dockMan.DockControl(FormJoinManager, panelProjects, DockingStyle.Bottom, 200)
        dockMan.SetOuterDockAbility(FormJoinManager, "Left, Top, Right, Bottom")
        dockMan.SetDockVisibility(FormJoinManager, False)

        Try
            ' Uses the same centring formula as the sound manager, and also sets the window's
            ' outer dock ability and its dock icon inside the same guarded block.
            dockMan.FloatControl(FormGestureManager, New Rectangle(Me.Bounds.X + (Me.Bounds.Width / 2 - FormGestureManager.MinimumSize.Width / 2), Me.Bounds.Y + (Me.Bounds.Height / 2 - FormGestureManager.MinimumSize.Height / 2), FormGestureManager.MinimumSize.Width, FormGestureManager.MinimumSize.Height))
            dockMan.SetOuterDockAbility(FormGestureManager, "Left, Top, Right, Bottom")
            dockMan.SetDockVisibility(FormGestureManager, False)
            dockMan.SetDockIcon(FormGestureManager, 0)
        Catch ex As Exception

        End Try

        Try
            ' The tag window is also given the "Tag Editor" label, so its dock caption does not
            ' depend on the form's own text.
            dockMan.FloatControl(FormTags, New Rectangle(Me.Bounds.X + (Me.Bounds.Width / 2 - FormTags.MinimumSize.Width / 2), Me.Bounds.Y + (Me.Bounds.Height / 2 - FormTags.MinimumSize.Height / 2), FormTags.MinimumSize.Width, FormTags.MinimumSize.Height))
            dockMan.SetOuterDockAbility(FormTags, "Left, Top, Right, Bottom")
            dockMan.SetDockVisibility(FormTags, False)
            dockMan.SetDockLabel(FormTags, "Tag Editor")
            dockMan.SetDockIcon(FormTags, 1)
        Catch ex As Exception

        End Try

        Try
            dockMan.FloatControl(FormTokenManager, New Rectangle(Me.Bounds.X + (Me.Bounds.Width / 2 - FormTokenManager.MinimumSize.Width / 2), Me.Bounds.Y + (Me.Bounds.Height / 2 - FormTokenManager.MinimumSize.Height / 2), FormTokenManager.MinimumSize.Width, FormTokenManager.MinimumSize.Height))
            dockMan.SetOuterDockAbility(FormTokenManager, "Left, Top, Right, Bottom")
            dockMan.SetDockVisibility(FormTokenManager, False)
        Catch ex As Exception

        End Try

        ' The theme library docks along the bottom of the main form rather than under
        ' panelProjects, and starts hidden.
        dockMan.DockControl(FormThemeLibrary, Me, DockingStyle.Bottom, 200)
        dockMan.SetOuterDockAbility(FormThemeLibrary, "Left, Top, Right, Bottom")
        dockMan.SetDockVisibility(FormThemeLibrary, False)

        ' Command bars are restored from the designer's saved command bar state. Then every plugin
        ' window is hidden, made dockable on all sides and labelled with its form's Text.
        CommandBarController1.LoadDesignerCommandBarState()
        For Each plugin In PluginList
            dockMan.SetDockVisibility(plugin.Form, False)
            dockMan.SetOuterDockAbility(plugin.Form, "Left, Top, Right, Bottom")
            dockMan.SetDockLabel(plugin.Form, plugin.Form.Text)
        Next

    End Sub

    ''' <summary>
    ''' Toggles layout persistence. The check mark sets dockMan.PersistState directly and is also
    ''' stored in My.Settings.SaveDockState.
    ''' </summary>
    Private Sub mnuLayoutRemember_Click(sender As System.Object, e As System.EventArgs) Handles mnuLayoutRemember.Click
        mnuLayoutRemember.Checked = Not mnuLayoutRemember.Checked
        dockMan.PersistState = mnuLayoutRemember.Checked
        My.Settings.SaveDockState = mnuLayoutRemember.Checked
    End Sub

#End Region

End Class
