' Context-menu and drag handlers for a page designer form. The menu handlers resize selected
' objects to their theme or image, flip button states and simulation modes, and copy or paste
' objects, and they record undo steps through the shared m_Command and the page history.
' mnuMatchTheme_Click batches calls to mnuMatchSizeType_Click under m_MultipleMatch, so the whole
' selection becomes one undo step. UpdateAll is the common redraw step after a change. The WPF
' drag handlers accept or refuse a drag by the project, the data type and the target, and they
' draw and clear object borders while a drag passes over.
Imports System.Xml.Serialization
Imports System.IO
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Tools
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports QuameDex

Partial Public Class PageForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While True, mnuMatchSizeType_Click reuses the m_Command its caller opened and skips its own
    ''' history entry and message boxes.
    ''' </summary>
    Private m_MultipleMatch As Boolean
    ''' <summary>
    ''' When set, the next DragOver with command or macro data over a target that is neither a
    ''' button nor a slider refreshes the form once and clears this flag.
    ''' </summary>
    Private m_ClearDragBorder As Boolean

    ''' <summary>
    ''' Matches every selected object in turn. One CommandChangeState wraps the whole loop, so undo
    ''' reverts all resized objects together. When the loop ends, ObjectLastClicked points at the
    ''' last selected object.
    ''' </summary>
    Private Sub mnuMatchTheme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMatchTheme.Click

        m_MultipleMatch = True
        m_Command = New CommandChangeState(OwnerPage)

        ' Untyped, so obj.ObjSelected below is resolved at run time.
        Dim obj
        For Each obj In OwnerPage.Order
            If TypeOf obj Is GUIObject Then
                If obj.ObjSelected Then
                    ' mnuMatchSizeType_Click works on ObjectLastClicked only, so each selected
                    ' object is routed through it by reassigning this first.
                    ObjectLastClicked = obj
                    mnuMatchSizeType_Click(sender, e)
                End If
            End If
        Next
        ' Takes the after-state only once all objects are resized, so the history entry spans the
        ' whole batch.
        m_Command.NewState(OwnerPage)
        CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Edit Object(s) Size")
        ' Reset so that later single-object matches record their own history entries again.
        m_MultipleMatch = False

    End Sub

    ''' <summary>
    ''' Sizes ObjectLastClicked by type. Buttons take their theme's ThemeWidth and ThemeHeight.
    ''' Sliders and gauges take the pixel size of the theme's Gauge(False) image, or Gauge(True) if
    ''' the first is empty or missing. Image objects take the size of their ImageFile. A retina
    ''' image has both sides halved, for example a 200x80 file becomes 100x40. An object already at
    ''' the target size exits early, with no command and no redraw.
    ''' </summary>
    Private Sub mnuMatchSizeType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMatchSize.Click, mnuMatchSizeGauge.Click, mnuMatchSizeSlider.Click, mnuMatchSizeImage.Click

        If ObjectLastClicked Is Nothing Then Exit Sub

        If TypeOf ObjectLastClicked Is GUIButton Then
            Dim buttonObj As GUIButton = CType(ObjectLastClicked, GUIButton)
            If Not buttonObj.Theme Is Nothing Then
                ' Already matching the theme, so no undo step is opened.
                If buttonObj.Width = buttonObj.Theme.ThemeWidth And buttonObj.Height = buttonObj.Theme.ThemeHeight Then Exit Sub
            Else ' No theme assigned
                ' Without a theme, only a 0x0 button returns here. Any other size falls through,
                ' but the resize below requires a theme, so nothing changes.
                If buttonObj.Width = 0 And buttonObj.Height = 0 Then Exit Sub
            End If

            If Not m_MultipleMatch Then m_Command = New CommandChangeState(OwnerPage)

            If Not buttonObj.Theme Is Nothing Then

                ' A theme dimension of zero leaves that side of the button untouched.
                If buttonObj.Theme.ThemeWidth > 0 Then buttonObj.Width = buttonObj.Theme.ThemeWidth
                If buttonObj.Theme.ThemeHeight > 0 Then buttonObj.Height = buttonObj.Theme.ThemeHeight

                If Not m_MultipleMatch Then
                    m_Command.NewState(OwnerPage)
                    CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Edit Button Size")
                End If
            End If

        ElseIf TypeOf ObjectLastClicked Is GUISlider Then
            Dim sliderObj As GUISlider = CType(ObjectLastClicked, GUISlider)
            Dim sliderImage As Image = Nothing

            ' Gauge(False) is preferred. Gauge(True) is tried only when the first name is empty or
            ' no such file exists in the project's image folder.
            If Not sliderObj.Theme.Gauge(False) = "" And System.IO.File.Exists(m_Project.ImagePath.FullName & "/" & sliderObj.Theme.Gauge(False)) Then
                sliderImage = Image.FromFile(m_Project.ImagePath.FullName & "/" & sliderObj.Theme.Gauge(False))
                ' The retina flag is only ever raised here, never cleared, so it stays on the
                ' theme for later matches.
                If sliderObj.Theme.Gauge(False).Contains("@2x.") Then sliderObj.Theme.IsRetina = True
            ElseIf Not sliderObj.Theme.Gauge(True) = "" And System.IO.File.Exists(m_Project.ImagePath.FullName & "/" & sliderObj.Theme.Gauge(True)) Then
                sliderImage = Image.FromFile(m_Project.ImagePath.FullName & "/" & sliderObj.Theme.Gauge(True))
                If sliderObj.Theme.Gauge(True).Contains("@2x.") Then sliderObj.Theme.IsRetina = True
            Else
                ' Suppressed during a batch, so a selection with several unthemed sliders does not
                ' raise one dialog per object.
                If Not m_MultipleMatch Then MsgBox("The selected slider doesn't have an assigned theme with an existing active or inactive image.")
                Exit Sub
            End If

            If Not sliderImage Is Nothing Then
                If sliderObj.Theme.IsRetina Then
                    ' The halved sizes are compared as Doubles, so an odd image width such as 101
                    ' (50.5) never counts as already matching.
                    If sliderObj.Width = sliderImage.Width / 2 And sliderObj.Height = sliderImage.Height / 2 Then sliderImage.Dispose() : Exit Sub
                Else
                    If sliderObj.Width = sliderImage.Width And sliderObj.Height = sliderImage.Height Then sliderImage.Dispose() : Exit Sub
                End If

                ' The command is opened only after the no-change check, so an unchanged object
                ' leaves no empty undo entry.
                If Not m_MultipleMatch Then m_Command = New CommandChangeState(OwnerPage)

                If sliderObj.Theme.IsRetina Then
                    sliderObj.Width = sliderImage.Width / 2
                    sliderObj.Height = sliderImage.Height / 2
                Else
                    sliderObj.Width = sliderImage.Width
                    sliderObj.Height = sliderImage.Height
                End If

                ' Image.FromFile keeps the file locked until the image is disposed, so each exit
                ' path disposes it.
                sliderImage.Dispose()
                If Not m_MultipleMatch Then
                    m_Command.NewState(OwnerPage)
                    CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Edit Slider Size")
                End If
            End If

        ElseIf TypeOf ObjectLastClicked Is GUIGauge Then
            Dim gaugeObj As GUIGauge = CType(ObjectLastClicked, GUIGauge)
            Dim gaugeImage As Image = Nothing

            ' Unlike the slider branch, the gauge branch never sets IsRetina from the file name
            ' and relies on the theme's existing flag.
            If Not gaugeObj.Theme.Gauge(False) = "" And System.IO.File.Exists(m_Project.ImagePath.FullName & "/" & gaugeObj.Theme.Gauge(False)) Then
                gaugeImage = Image.FromFile(m_Project.ImagePath.FullName & "/" & gaugeObj.Theme.Gauge(False))
            ElseIf Not gaugeObj.Theme.Gauge(True) = "" And System.IO.File.Exists(m_Project.ImagePath.FullName & "/" & gaugeObj.Theme.Gauge(True)) Then
                gaugeImage = Image.FromFile(m_Project.ImagePath.FullName & "/" & gaugeObj.Theme.Gauge(True))
            Else
                If Not m_MultipleMatch Then MsgBox("The selected gauge doesn't have an assigned theme with an existing active or inactive image.")
                Exit Sub
            End If

            If Not gaugeImage Is Nothing Then
                If gaugeObj.Theme.IsRetina Then
                    If gaugeObj.Width = gaugeImage.Width / 2 And gaugeObj.Height = gaugeImage.Height / 2 Then gaugeImage.Dispose() : Exit Sub
                Else
                    If gaugeObj.Width = gaugeImage.Width And gaugeObj.Height = gaugeImage.Height Then gaugeImage.Dispose() : Exit Sub
                End If

                If Not m_MultipleMatch Then m_Command = New CommandChangeState(OwnerPage)

                If gaugeObj.Theme.IsRetina Then
                    gaugeObj.Width = gaugeImage.Width / 2
                    gaugeObj.Height = gaugeImage.Height / 2
                Else
                    gaugeObj.Width = gaugeImage.Width
                    gaugeObj.Height = gaugeImage.Height
                End If

                gaugeImage.Dispose()
                If Not m_MultipleMatch Then
                    m_Command.NewState(OwnerPage)
                    CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Edit Gauge Size")
                End If
            End If

        ElseIf TypeOf ObjectLastClicked Is GUIImage Then
            Dim imageObj As GUIImage = CType(ObjectLastClicked, GUIImage)
            Dim imageImage As Image = Nothing
            ' Image objects have no theme, so the retina decision is local and comes only from the
            ' "@2x." marker in ImageFile.
            Dim retina As Boolean = False

            If Not imageObj.ImageFile = "" And System.IO.File.Exists(m_Project.ImagePath.FullName & "/" & imageObj.ImageFile) Then
                imageImage = Image.FromFile(m_Project.ImagePath.FullName & "/" & imageObj.ImageFile)
                If imageObj.ImageFile.Contains("@2x.") Then retina = True
            Else
                If Not m_MultipleMatch Then MsgBox("The selected image object doesn't have an assigned image to match size with.")
                Exit Sub
            End If

            If Not imageImage Is Nothing Then
                If retina Then
                    If imageObj.Width = imageImage.Width / 2 And imageObj.Height = imageImage.Height / 2 Then imageImage.Dispose() : Exit Sub
                Else
                    If imageObj.Width = imageImage.Width And imageObj.Height = imageImage.Height Then imageImage.Dispose() : Exit Sub
                End If

                If Not m_MultipleMatch Then m_Command = New CommandChangeState(OwnerPage)

                If retina Then
                    imageObj.Width = imageImage.Width / 2
                    imageObj.Height = imageImage.Height / 2
                Else
                    imageObj.Width = imageImage.Width
                    imageObj.Height = imageImage.Height
                End If

                imageImage.Dispose()
                If Not m_MultipleMatch Then
                    m_Command.NewState(OwnerPage)
                    CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Edit Image Size")
                End If
            End If
        End If
        ' Reached after any completed match, including a button with no theme that changed
        ' nothing. UpdateAll gets no undo name here, because history was already written above.
        UpdateAll()
    End Sub

    Private Sub mnuToggleState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToggleState.Click

        If ObjectLastClicked Is Nothing Then Exit Sub

        ' The cast assumes the last clicked object is a GUIButton, and any other type throws here.
        Dim buttonObj As GUIButton = CType(ObjectLastClicked, GUIButton)
        buttonObj.State = Not buttonObj.State
        buttonObj.RedrawButton()
        UpdateAll()

    End Sub

    Private Sub mnuObjectsToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuObjectsToggle.Click

        ' Objects in the selection that are not buttons are skipped.
        For Each obj In OwnerPage.GetSelectedArray()
            If TypeOf obj Is GUIButton Then
                Dim buttonObj As GUIButton = CType(obj, GUIButton)
                buttonObj.State = Not buttonObj.State
                buttonObj.RedrawButton()
            End If
        Next
        UpdateAll()

    End Sub

	''' <summary>
	''' Common refresh step. For a subpage it has the project redraw every form showing that subpage
	''' by name. When UndoName is given and the page reports ObjectChanged, it closes m_Command,
	''' pushes it to history and resets the flag, so m_Command must already have been opened with
	''' the before-state. It then redraws the page background and invalidates the WPF layout.
	''' </summary>
	Public Sub UpdateAll(Optional ByVal UndoName As String = "")

		If TypeOf OwnerPage Is Subpage Then
			Dim subOwner As Subpage = CType(OwnerPage, Subpage)
			subOwner.GetProject().RedrawPageForms(subOwner.Name)
		End If

		' The default empty name means no history entry, which is how most callers in this file
		' use it.
		If UndoName <> "" Then
			If OwnerPage.ObjectChanged Then
				m_Command.NewState(OwnerPage)
				CType(OwnerPage, Page).AddCommandToHistory(m_Command, UndoName)
				OwnerPage.ObjectChanged = False
			End If
		End If

		OwnerPage.RedrawPageBackground()

		OwnerPage.WPF.InvalidateArrange()

	End Sub

	Private Sub GUIObjectCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuButtonCopy.Click, mnuTextCopy.Click, mnuInputCopy.Click, mnuGaugeCopy.Click, mnuObjectsCopy.Click, mnuSliderCopy.Click, mnuImageCopy.Click, mnuSubpageCopy.Click, mnuWebpageCopy.Click, mnuVideoCopy.Click, mnuListCopy.Click

        ' Ignored while AssigningText is set.
        If AssigningText Then Exit Sub

        OwnerPage.CopySelected()

    End Sub

    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaste.Click

        If AssigningText Then Exit Sub

        ' Clearing the selection first means any selection left after the paste comes from
        ' PasteSelected alone.
        OwnerPage.SelectAll(False)
        OwnerPage.PasteSelected()
        OwnerPage.WPF.InvalidateArrange()
        UpdateAll()

    End Sub

    Private Sub mnuMomentaryMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMomentaryMode.Click

        ' Sim codes as used by these menus: 0 off, 1 momentary, 2 toggle. Any nonzero value
        ' switches off first. For example, with Sim = 2, clicking Momentary gives 0 and unchecks
        ' the item, and a second click gives 1.
        If ObjectLastClicked.Sim <> 0 Then
            mnuMomentaryMode.Checked = False
            ObjectLastClicked.Sim = 0
        Else
            mnuMomentaryMode.Checked = True
            ObjectLastClicked.Sim = 1
        End If

    End Sub

    Private Sub mnuToggleMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToggleMode.Click

        ' Same rule as momentary mode: a button in momentary mode (1) goes to 0 first, not
        ' straight to 2.
        If ObjectLastClicked.Sim <> 0 Then
            mnuToggleMode.Checked = False
            ObjectLastClicked.Sim = 0
        Else
            mnuToggleMode.Checked = True
            ObjectLastClicked.Sim = 2
        End If

    End Sub

    ''' <summary>
    ''' Flips the menu check and then applies it to the whole selection as one undo step. The typed
    ''' loop variable means any selected object that is not a GUIButton throws at the implicit cast.
    ''' </summary>
    Private Sub mnuMultipleMomentaryMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMultipleMomentaryMode.Click

        mnuMultipleMomentaryMode.Checked = Not mnuMultipleMomentaryMode.Checked

        m_Command = New CommandChangeState(OwnerPage)
        Dim buttonObj As GUIButton
        For Each buttonObj In OwnerPage.GetSelectedArray()
            If mnuMultipleMomentaryMode.Checked Then buttonObj.Sim = 1 Else buttonObj.Sim = 0
        Next
        m_Command.NewState(OwnerPage)
        CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Change Multiple Button Feedback State")
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Mirror of the multiple momentary handler, setting Sim to 2 instead of 1.
    ''' </summary>
    Private Sub mnuMultipleToggleMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMultipleToggleMode.Click

        mnuMultipleToggleMode.Checked = Not mnuMultipleToggleMode.Checked

        m_Command = New CommandChangeState(OwnerPage)
        Dim buttonObj As GUIButton
        For Each buttonObj In OwnerPage.GetSelectedArray()
            If mnuMultipleToggleMode.Checked Then buttonObj.Sim = 2 Else buttonObj.Sim = 0
        Next
        m_Command.NewState(OwnerPage)
        CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Change Multiple Button Feedback State")
        Me.Refresh()

    End Sub

    Private Sub mnuSliderSim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSliderSim.Click

        mnuSliderSim.Checked = Not mnuSliderSim.Checked

        ' Assigns the Boolean directly. If Sim is numeric, Visual Basic stores True as -1 and
        ' False as 0.
        ObjectLastClicked.Sim = mnuSliderSim.Checked

    End Sub

    ''' <summary>
    ''' A drag from another project is refused outright. Otherwise the data type and target decide
    ''' the effect. Tree nodes, themes, subpages and file drops are accepted only on the
    ''' DrawingCanvas. Commands and macros are accepted only on buttons and sliders. Anything else
    ''' gets None without being marked handled.
    ''' </summary>
    Public Sub PageForm_DragEnter(ByVal sender As Object, ByVal e As System.Windows.DragEventArgs)

        If Not CommonCode.currentProject Is CType(OwnerPage, Page).GetProject() Then
            e.Effects = System.Windows.DragDropEffects.None
            e.Handled = True
            Exit Sub
        End If

        If e.Data.GetDataPresent(GetType(Tools.TreeNodeAdv)) AndAlso TypeOf sender Is DrawingCanvas Then
            e.Effects = System.Windows.DragDropEffects.Link
            e.Handled = True
        ElseIf e.Data.GetDataPresent(GetType(SystemCommand)) AndAlso (TypeOf sender Is GUIButton Or TypeOf sender Is GUISlider) Then
            e.Effects = System.Windows.DragDropEffects.Link
            e.Handled = True
        ElseIf e.Data.GetDataPresent(GetType(SystemMacro)) AndAlso (TypeOf sender Is GUIButton Or TypeOf sender Is GUISlider) Then
            e.Effects = System.Windows.DragDropEffects.Link
            e.Handled = True
        ElseIf e.Data.GetDataPresent(GetType(Theme)) AndAlso TypeOf sender Is DrawingCanvas Then
            e.Effects = System.Windows.DragDropEffects.Link
            e.Handled = True
        ElseIf e.Data.GetDataPresent(GetType(Subpage)) AndAlso TypeOf sender Is DrawingCanvas Then
            e.Effects = System.Windows.DragDropEffects.Copy
            e.Handled = True
        ElseIf e.Data.GetDataPresent(System.Windows.DataFormats.FileDrop) AndAlso TypeOf sender Is DrawingCanvas Then
            ' Image files dropped on the canvas become image objects.
            e.Effects = System.Windows.DragDropEffects.Copy
            e.Handled = True
        Else
            e.Effects = System.Windows.DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Refines the DragEnter decision on every move. It checks tree nodes in detail, draws a border
    ''' on buttons under command or macro data, and matches a theme's Type against the target. A
    ''' matching object links, a mismatch over the canvas copies, and a mismatch over another object
    ''' is refused.
    ''' </summary>
    Public Sub PageForm_DragOver(ByVal sender As Object, ByVal e As System.Windows.DragEventArgs)
        If Not CommonCode.currentProject Is CType(OwnerPage, Page).GetProject() Then
            e.Effects = System.Windows.DragDropEffects.None
            e.Handled = True
            Exit Sub
        End If

        If e.Data.GetDataPresent(GetType(Tools.TreeNodeAdv)) AndAlso TypeOf sender Is DrawingCanvas Then
            Dim node As Tools.TreeNodeAdv = CType(e.Data.GetData(GetType(Tools.TreeNodeAdv)), Tools.TreeNodeAdv)
            ' A subpage node is accepted only when PageType is set, the subpage exists in the
            ' current project and this page does not already hold it.
            ' Equals, as a theme library category node carries its Project in Tag.
            If Equals(node.Tag, "subpage") Then
                If Not OwnerPage.PageType Then e.Effects = System.Windows.DragDropEffects.None : Exit Sub
                Dim parentPage As Page = CType(OwnerPage, Page)
                Dim draggedSubpage As Subpage = CommonCode.currentProject.GetSubpage(node.Text)
                If draggedSubpage Is Nothing Then e.Effects = System.Windows.DragDropEffects.None : Exit Sub
                If Not parentPage.GetSubpage(draggedSubpage.Name) Is Nothing Then e.Effects = System.Windows.DragDropEffects.None : Exit Sub
                If Not parentPage.GetProject() Is CommonCode.currentProject Then e.Effects = System.Windows.DragDropEffects.None : Exit Sub
                e.Effects = System.Windows.DragDropEffects.Link
            ElseIf Equals(node.Tag, "treeLocalThemes") Or TypeOf node.Tag Is Project Then
                e.Effects = System.Windows.DragDropEffects.Link
            Else
                e.Effects = System.Windows.DragDropEffects.None
                Exit Sub
            End If

        ElseIf e.Data.GetDataPresent(GetType(SystemCommand)) Or e.Data.GetDataPresent(GetType(SystemMacro)) Then

            ' Only buttons get a drag border. Sliders accept the link without one.
            If TypeOf sender Is GUIButton Then
                Dim buttonObj As GUIButton = CType(sender, GUIButton)
                buttonObj.DrawBorder = True
                e.Effects = System.Windows.DragDropEffects.Link
                e.Handled = True
            ElseIf TypeOf sender Is GUISlider Then
                Dim sliderObj As GUISlider = CType(sender, GUISlider)
                e.Effects = System.Windows.DragDropEffects.Link
                e.Handled = True
            Else
                If m_ClearDragBorder Then
                    Me.Refresh()
                    m_ClearDragBorder = False
                End If
                e.Effects = System.Windows.DragDropEffects.None
            End If

        ElseIf e.Data.GetDataPresent(GetType(Theme)) Then
            Try
                Dim themeObj As Theme = CType(e.Data.GetData(GetType(Theme)), Theme)
                ' A background theme may only go on the canvas, where it falls through to the Link
                ' at the end.
                If themeObj.Type = "background" Then
                    If Not TypeOf sender Is DrawingCanvas Then
                        e.Effects = System.Windows.DragDropEffects.None
                        Exit Sub
                    End If
                End If
                ' For example, a button theme over a GUIText gives None, over the canvas gives
                ' Copy, and over a GUIButton falls through to border plus Link.
                If themeObj.Type = "button" Then
                    If Not TypeOf sender Is GUIButton Then
                        If TypeOf sender Is DrawingCanvas Then
                            e.Effects = System.Windows.DragDropEffects.Copy
                            e.Handled = True
                            Exit Sub
                        Else
                            e.Effects = System.Windows.DragDropEffects.None
                            Exit Sub
                        End If
                    End If
                End If
                ' Gauge themes fit both gauges and sliders, matching the slider sizing above,
                ' which also reads the theme's Gauge images.
                If themeObj.Type = "gauge" Then
                    If Not TypeOf sender Is GUIGauge And Not TypeOf sender Is GUISlider Then
                        If TypeOf sender Is DrawingCanvas Then
                            e.Effects = System.Windows.DragDropEffects.Copy
                            e.Handled = True
                            Exit Sub
                        Else
                            e.Effects = System.Windows.DragDropEffects.None
                            Exit Sub
                        End If
                    End If
                End If
                If themeObj.Type = "input" Then
                    If Not TypeOf sender Is GUIInput Then
                        If TypeOf sender Is DrawingCanvas Then
                            e.Effects = System.Windows.DragDropEffects.Copy
                            e.Handled = True
                            Exit Sub
                        Else
                            e.Effects = System.Windows.DragDropEffects.None
                            Exit Sub
                        End If
                    End If
                End If
                If themeObj.Type = "text" Then
                    If Not TypeOf sender Is GUIText Then
                        If TypeOf sender Is DrawingCanvas Then
                            e.Effects = System.Windows.DragDropEffects.Copy
                            e.Handled = True
                            Exit Sub
                        Else
                            e.Effects = System.Windows.DragDropEffects.None
                            Exit Sub
                        End If
                    End If
                End If
                ' Reached by a matching object, a background on the canvas, or any other theme
                ' Type over any target. The border is set late-bound and cleared again in
                ' PageForm_DragLeave.
                If Not TypeOf sender Is DrawingCanvas Then sender.DrawBorder = True
                e.Effects = System.Windows.DragDropEffects.Link
                e.Handled = True
            Catch ex As Exception
                ' On an exception the effect already in e is left as is, and only the log records
                ' the failure.
                CommonCode.WriteToLog("ERROR: Dragging object over page - " & ex.ToString, True)
            End Try
        ElseIf e.Data.GetDataPresent(GetType(Subpage)) Then
            ' Accepted here for any target, while DragEnter accepted subpage data only on the
            ' canvas.
            e.Effects = System.Windows.DragDropEffects.Copy
            e.Handled = True
        ElseIf e.Data.GetDataPresent(System.Windows.DataFormats.FileDrop) AndAlso TypeOf sender Is DrawingCanvas Then
            e.Effects = System.Windows.DragDropEffects.Copy
            e.Handled = True
        Else
            e.Effects = System.Windows.DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Clears the border that DragOver drew on buttons and themed targets. Non-GUIObject senders
    ''' such as the canvas have none to clear.
    ''' </summary>
    Public Sub PageForm_DragLeave(ByVal sender As Object, ByVal e As System.Windows.DragEventArgs)
		If TypeOf sender Is GUIObject Then
			sender.DrawBorder = False
		End If
	End Sub

End Class
