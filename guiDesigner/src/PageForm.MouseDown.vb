' Handles every mouse press on the page designer, whether on the drawing canvas or on one of its
' objects, and does nothing while the page is interactive. A left press does one of four things:
' it records a start point when space is held, it creates a new themed object at the press point
' for a creation tool and captures the mouse on it, it updates the selection for the arrow tool,
' or it zooms. A right press hit tests the canvas to build an "Object Below" submenu, fixes the
' selection, then sets up and shows the context menu for the object's type, for a multiple
' selection, or for the page. State is shared with other handlers through m_SelectionStart,
' m_SelectionEnd, m_MouseDown, ObjectLastClicked and m_HitTestResultList, which HitTestFound
' fills. Finally a left double-click is passed on, and the main form's selection state is synced
' from the page's selected count.
Imports System.Windows
Imports System.Windows.Input
Imports System.Windows.Media

Partial Class PageForm
    Inherits System.Windows.Forms.Form

    Public Sub GUIObject_MouseDown(sender As Object, e As MouseButtonEventArgs)
        ' While the page is interactive the handler returns before anything else, so no selection,
        ' creation, zoom or context menu happens.
        If OwnerPage.Interactive Then Exit Sub

        OwnerPage.EnableUndoMenuItems()
        ' Points the shared currentProject at this page's project before any code below reads
        ' project themes or defaults. The cast fails if OwnerPage is not a Page.
        CommonCode.currentProject = CType(OwnerPage, Page).GetProject
        AssignText()

        ' Clearing ActiveControl takes keyboard focus away from whatever WinForms control on the
        ' main form held it.
        frmMain.ActiveControl = Nothing

        ' A DrawingCanvas sender means empty page area, so no object counts as clicked. For an
        ' object, marking the routed event handled stops it from bubbling up to the canvas, where
        ' this same handler would run again and reset ObjectLastClicked to Nothing.
        If TypeOf (sender) Is DrawingCanvas Then
            ObjectLastClicked = Nothing
        Else
            ObjectLastClicked = sender
            e.Handled = True
        End If

        ' Reset first; the block at the end sets it again from the final selected count.
        frmMain.MultipleObjectsSelected(False)

        Dim newButton As GUIButton
        Dim newGauge As GUIGauge
        Dim newImage As GUIImage
        Dim newText As GUIText
        Dim newInput As GUIInput

        If e.ChangedButton = MouseButton.Left Then
            ' Only a left press sets this flag. The right-button branch requires it to be False,
            ' so a right click during a left press is ignored.
            m_MouseDown = True

            ' Any selection rectangle left from an earlier gesture is cleared before a new gesture
            ' starts.
            If m_SelectionDrawn Then
                ClearSelection()
            End If

            ' With space held, only the press point in canvas coordinates and the current scroll
            ' offset are stored. No tool logic runs, because the arrow and zoom checks below also
            ' sit in the Else branch.
            If (spaceDown) Then
                m_SelectionStart = e.GetPosition(OwnerPage.WPF)
                m_SelectionScrollStart = AutoScrollPosition
            Else
                ' "arrow" and "zoom" are not in this list. "select" only records the start point,
                ' while each creation tool first deselects everything so that only the new object
                ' ends up selected.
                If (frmMain.CurrentTool = "select" Or frmMain.CurrentTool = "button" Or frmMain.CurrentTool = "gauge" Or frmMain.CurrentTool = "image" Or frmMain.CurrentTool = "text" Or frmMain.CurrentTool = "input" Or frmMain.CurrentTool = "slider" Or frmMain.CurrentTool = "list" Or frmMain.CurrentTool = "webpage" Or frmMain.CurrentTool = "video") Then
                    ' Creation tools deselect everything at this point.
                    If frmMain.CurrentTool <> "select" Then OwnerPage.SelectAll(False)
                    m_SelectionStart = e.GetPosition(OwnerPage.WPF)

                    If frmMain.CurrentTool = "button" Then
                        Dim t As Theme = Nothing
                        ' The theme is the first checked entry in the tool's theme dropdown. If no
                        ' entry is checked, t stays Nothing and the project default for "button"
                        ' is used. The gauge, slider, text and input branches repeat this pattern
                        ' with their own dropdowns.
                        For Each menuItem As ToolStripMenuItem In frmMain.btnButtonToolThemes.DropDownItems
                            If menuItem.Checked Then
                                t = CType(OwnerPage.GetProject.Theme(menuItem.Text), Theme)
                                Exit For
                            End If
                        Next

                        If t Is Nothing Then
                            'no tool selected, select default
                            t = OwnerPage.GetProject.DefaultTheme("button")
                        End If

                        ' Both corners are the press point, so the button starts with zero size at
                        ' the click.
                        newButton = New GUIButton(New Point(m_SelectionStart.X, m_SelectionStart.Y), New Point(m_SelectionStart.X, m_SelectionStart.Y), 0, t)
                        newButton.SyncStates = True
                        OwnerPage.AddButton(newButton, False)
                        newButton.RedrawButton()
                        newButton.ObjSelected = True
                        ObjectLastClicked = newButton
                        OwnerPage.WPF.InvalidateArrange()

                        ' Capture sends the following mouse input to the new button until capture
                        ' is released, even once the pointer leaves its zero-size bounds. Every
                        ' creation branch ends this way.
                        Input.Mouse.Capture(newButton)
                    ElseIf frmMain.CurrentTool = "gauge" Then
                        Dim t As Theme = Nothing
                        For Each menuItem As ToolStripMenuItem In frmMain.btnGaugeToolThemes.DropDownItems
                            If menuItem.Checked Then
                                t = CType(OwnerPage.GetProject.Theme(menuItem.Text), Theme)
                                Exit For
                            End If
                        Next

                        If t Is Nothing Then
                            'no tool selected, select default
                            t = OwnerPage.GetProject.DefaultTheme("gauge")
                        End If

                        ' The second corner is whatever m_SelectionEnd holds at this moment. This
                        ' handler does not set it in the left-button path.
                        newGauge = New GUIGauge(New Point(m_SelectionStart.X, m_SelectionStart.Y), New Point(m_SelectionEnd.X, m_SelectionEnd.Y), 0, t)
                        OwnerPage.AddGauge(newGauge, False)
                        newGauge.RedrawGauge()
                        newGauge.ObjSelected = True
                        ObjectLastClicked = newGauge
                        OwnerPage.WPF.InvalidateArrange()

                        Input.Mouse.Capture(newGauge)
                    ElseIf frmMain.CurrentTool = "slider" Then
                        Dim t As Theme = Nothing
                        Dim textTheme As Theme = Nothing
                        For Each menuItem As ToolStripMenuItem In frmMain.btnSliderToolThemes.DropDownItems
                            If menuItem.Checked Then
                                t = CType(OwnerPage.GetProject.Theme(menuItem.Text), Theme)
                                Exit For
                            End If
                        Next

                        If t Is Nothing Then
                            'no tool selected, select default
                            t = OwnerPage.GetProject.DefaultTheme("slider")
                        End If

                        ' The slider's text part always uses the project's default text theme,
                        ' whichever slider theme was chosen above.
                        textTheme = OwnerPage.GetProject.DefaultTheme("text")

                        ' A separate GUIText with zero geometry and the text "XX" is built and
                        ' handed to the slider as one of its constructor arguments.
                        Dim inactiveText As New GUIText(0, 0, 0, 0, "XX", 0, textTheme)
                        Dim newSlider As New GUISlider(New Point(m_SelectionStart.X, m_SelectionStart.Y), New Point(m_SelectionEnd.X, m_SelectionEnd.Y), 0, 0, t, inactiveText, Nothing)
                        OwnerPage.AddSlider(newSlider, False)
                        newSlider.ObjSelected = True
                        ObjectLastClicked = newSlider
                        OwnerPage.WPF.InvalidateArrange()

                        Input.Mouse.Capture(newSlider)
                    ElseIf frmMain.CurrentTool = "image" Then
                        ' Images take no theme. They get an empty string argument and a reference
                        ' to the project.
                        newImage = New GUIImage(New Point(m_SelectionStart.X, m_SelectionStart.Y), New Point(m_SelectionEnd.X, m_SelectionEnd.Y), "", OwnerPage.GetProject, 0)
                        OwnerPage.AddImage(newImage, False)
                        newImage.ObjSelected = True
                        ObjectLastClicked = newImage
                        OwnerPage.WPF.InvalidateArrange()

                        Input.Mouse.Capture(newImage)
                    ElseIf frmMain.CurrentTool = "text" Then
                        Dim t As Theme = Nothing
                        For Each menuItem As ToolStripMenuItem In frmMain.btnTextToolThemes.DropDownItems
                            If menuItem.Checked Then
                                t = CType(OwnerPage.GetProject.Theme(menuItem.Text), Theme)
                                Exit For
                            End If
                        Next

                        If t Is Nothing Then
                            'no tool selected, select default
                            t = OwnerPage.GetProject.DefaultTheme("text")
                        End If

                        ' New text and input objects start with the text "Text".
                        newText = New GUIText(New Point(m_SelectionStart.X, m_SelectionStart.Y), New Point(m_SelectionEnd.X, m_SelectionEnd.Y), "Text", 0, t)
                        OwnerPage.AddTextObject(newText, False)
                        newText.ObjSelected = True
                        ObjectLastClicked = newText
                        OwnerPage.WPF.InvalidateArrange()

                        Input.Mouse.Capture(newText)
                    ElseIf frmMain.CurrentTool = "input" Then
                        Dim t As Theme = Nothing
                        For Each menuItem As ToolStripMenuItem In frmMain.btnInputToolThemes.DropDownItems
                            If menuItem.Checked Then
                                t = CType(OwnerPage.GetProject.Theme(menuItem.Text), Theme)
                                Exit For
                            End If
                        Next

                        If t Is Nothing Then
                            'no tool selected, select default
                            t = OwnerPage.GetProject.DefaultTheme("input")
                        End If

                        newInput = New GUIInput(New Point(m_SelectionStart.X, m_SelectionStart.Y), New Point(m_SelectionEnd.X, m_SelectionEnd.Y), "Text", 0, 0, t)
                        OwnerPage.AddInput(newInput, False)
                        newInput.ObjSelected = True
                        ObjectLastClicked = newInput
                        OwnerPage.WPF.InvalidateArrange()

                        Input.Mouse.Capture(newInput)
                    ElseIf frmMain.CurrentTool = "list" Then
                        ' GUIList takes System.Drawing integer points, so each WPF double is
                        ' rounded by CInt. For example, 10.6 becomes 11, and 10.5 becomes 10
                        ' because CInt rounds halves to even.
                        Dim newList As New GUIList(New System.Drawing.Point(CInt(m_SelectionStart.X), CInt(m_SelectionStart.Y)), New System.Drawing.Point(CInt(m_SelectionEnd.X), CInt(m_SelectionEnd.Y)), 0, OwnerPage.GetProject)
                        OwnerPage.AddList(newList, False)
                        newList.ObjSelected = True
                        ObjectLastClicked = newList
                        OwnerPage.WPF.InvalidateArrange()

                        Input.Mouse.Capture(newList)
                    ElseIf frmMain.CurrentTool = "webpage" Then
                        Dim newWebpage As New GUIWebpage(New Point(m_SelectionStart.X, m_SelectionStart.Y), New Point(m_SelectionEnd.X, m_SelectionEnd.Y), "", 0)
                        ' AddWebpage and AddVideoWindow are called on Page, so OwnerPage is cast
                        ' with DirectCast. The cast throws if OwnerPage is of another type.
                        DirectCast(OwnerPage, Page).AddWebpage(newWebpage, False)

                        newWebpage.ObjSelected = True
                        ObjectLastClicked = newWebpage
                        OwnerPage.WPF.InvalidateArrange()

                        Input.Mouse.Capture(newWebpage)
                    ElseIf frmMain.CurrentTool = "video" Then
                        Dim newVideoWindow As New GUIVideoWindow(New Point(m_SelectionStart.X, m_SelectionStart.Y), New Point(m_SelectionEnd.X, m_SelectionEnd.Y), "", 0)
                        DirectCast(OwnerPage, Page).AddVideoWindow(newVideoWindow, False)

                        newVideoWindow.ObjSelected = True
                        ObjectLastClicked = newVideoWindow
                        OwnerPage.WPF.InvalidateArrange()

                        Input.Mouse.Capture(newVideoWindow)
                    End If
                End If

                ' Arrow tool. Without Shift, clicking an unselected object makes it the only
                ' selection, while clicking an already selected object keeps the whole current
                ' selection. With Shift, the clicked object's selection is toggled.
                If frmMain.CurrentTool = "arrow" Then
                    m_SelectionStart = e.GetPosition(OwnerPage.WPF)
                    If Not ObjectLastClicked Is Nothing Then
                        If (Forms.Control.ModifierKeys And Keys.Shift) <> Keys.Shift Then
                            If Not ObjectLastClicked.ObjSelected Then
                                OwnerPage.SelectAll(False)
                            End If
                            ObjectLastClicked.ObjSelected = True
                        Else
                            ObjectLastClicked.ToggleSelection()
                        End If
                        ' The gesture manager receives only image objects; for every other type it
                        ' is given Nothing. The tags form receives any clicked object.
                        If TypeOf (ObjectLastClicked) Is GUIImage Then
                            CommonCode.FormGestureManager.ChangeObject(CType(ObjectLastClicked, GUIObject), Nothing)
                        Else
                            CommonCode.FormGestureManager.ChangeObject(Nothing, Nothing)
                        End If
                        CommonCode.FormTags.ChangeObject(CType(ObjectLastClicked, GUIObject), Nothing)
                    Else
                        ' Clicking empty page with the arrow tool clears the selection unless
                        ' Shift is held. Both side forms are then switched to the page itself.
                        If (Forms.Control.ModifierKeys And Keys.Shift) <> Keys.Shift Then
                            OwnerPage.SelectAll(False)
                        End If

                        CommonCode.FormGestureManager.ChangeObject(Nothing, CType(OwnerPage, Page))
                        CommonCode.FormTags.ChangeObject(Nothing, CType(OwnerPage, Page))
                    End If
                End If
                If frmMain.CurrentTool = "zoom" Then
                    ' Alt held zooms out and a plain click zooms in. Either way the view is then
                    ' centred on the clicked point.
                    If My.Computer.Keyboard.AltKeyDown Then
                        DirectCast(OwnerPage, Page).ZoomOut()
                    Else
                        DirectCast(OwnerPage, Page).ZoomIn()
                    End If

                    DirectCast(OwnerPage, Page).ZoomCenter(e.GetPosition(OwnerPage.WPF))
                End If

            End If
        ElseIf e.ChangedButton = MouseButton.Right And Not m_MouseDown Then
            ' The hit test uses loc in page coordinates, and the menu is shown at menuLocation in form
            ' client coordinates.
            Dim loc As New System.Drawing.Point(CInt(e.GetPosition(OwnerPage.WPF).X), CInt(e.GetPosition(OwnerPage.WPF).Y))
            ' MousePosition is in screen coordinates, so it is converted to this form's client
            ' coordinates, which is what ContextMenu.Show expects.
            Dim menuLocation As System.Drawing.Point = PointToClient(System.Windows.Forms.Control.MousePosition)

            ' When the position relative to the root is exactly 0 on X, the object's own X,Y is
            ' used as the hit-test point. This path reads ObjectLastClicked, so it needs that
            ' field to be set.
            If e.GetPosition(Nothing).X = 0 Then
                loc = New System.Drawing.Point(CInt(ObjectLastClicked.X), CInt(ObjectLastClicked.Y))
            End If

            ' The list is cleared because HitTestFound adds to it across calls. The hit test runs
            ' on the whole canvas visual with no filter.
            m_HitTestResultList.Clear()
            VisualTreeHelper.HitTest(CType(OwnerPage.WPF, Media.Visual), Nothing, AddressOf HitTestFound, New PointHitTestParameters(New System.Windows.Point(loc.X, loc.Y)))

            Dim hitmenu As New MenuItem

            ' WPF reports point hits front to back, so index 0 is the topmost object, the one
            ' clicked. It is dropped, and only objects beneath it go into the submenu, which is
            ' built only when something lies beneath.
            If m_HitTestResultList.Count > 1 Then
                hitmenu.Text = "Object Below"
                m_HitTestResultList.RemoveAt(0)
                For Each obj As GUIObject In m_HitTestResultList
                    ' The label is the part of the object's ToString after its last "GUI",
                    ' title-cased. For example, "Designer.GUIText" gives "Text". If "GUI" is
                    ' absent, LastIndexOf returns -1 and Substring(2) just drops the first two
                    ' characters.
                    Dim hitmenuChild As New MenuItem(Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(obj.ToString.Substring(obj.ToString.LastIndexOf("GUI") + 3)), AddressOf ObjectBelow_Click)

                    If TypeOf (obj) Is GUISubpage Then
                        Dim subpageObj As GUISubpage = CType(obj, GUISubpage)
                        hitmenuChild.Text += " - " + subpageObj.Subpage.Name
                    End If
                    ' The Tag carries the object itself, so ObjectBelow_Click can tell which
                    ' object the entry stands for.
                    hitmenuChild.Tag = obj
                    hitmenu.MenuItems.Add(hitmenuChild)
                Next
            End If

            If Not ObjectLastClicked Is Nothing Then
                If Not ObjectLastClicked.ObjSelected And (Forms.Control.ModifierKeys And Keys.Shift) <> Keys.Shift Then
                    OwnerPage.SelectAll(False)
                End If

                ObjectLastClicked.ObjSelected = True

                ' Multiple-selection menu. Both mode checks start ticked and each button's Sim
                ' clears them: 1 clears toggle, 2 clears momentary, and 0 clears both. For
                ' example, buttons with Sim 1 and Sim 2 leave neither ticked, while two buttons
                ' with Sim 1 leave only momentary ticked.
                If OwnerPage.GetSelectedCount > 1 Then
                    Dim bMomentary As Boolean = True

                    mnuMultipleButtonSim.Enabled = True

                    mnuMultipleMomentaryMode.Checked = True
                    mnuMultipleToggleMode.Checked = True

                    For Each objX As Object In OwnerPage.GetSelectedArray
                        If TypeOf (objX) IsNot GUIButton Then
                            ' A non-button disables the button simulation item but leaves the mode
                            ' checks as they are.
                            mnuMultipleButtonSim.Enabled = False
                        ElseIf objX.Sim = 1 Then
                            ' This is some kind of button that isn't a toggle
                            mnuMultipleToggleMode.Checked = False
                        ElseIf objX.Sim = 2 Then
                            ' This is some kind of button that isn't a Momentary
                            mnuMultipleMomentaryMode.Checked = False
                        ElseIf objX.Sim = 0 Then
                            mnuMultipleMomentaryMode.Checked = False
                            mnuMultipleToggleMode.Checked = False
                        End If
                    Next

                    ' The shared context menus get hitmenu only for the duration of Show.
                    ' ContextMenu.Show returns after the menu closes, so removing hitmenu
                    ' afterwards stops stale "Object Below" entries from building up across
                    ' right-clicks. Every branch below does the same.
                    If hitmenu.MenuItems.Count <> 0 Then cmnuMultipleObjects.MenuItems.Add(hitmenu)
                    cmnuMultipleObjects.Show(Me, menuLocation)
                    cmnuMultipleObjects.MenuItems.Remove(hitmenu)
                ElseIf TypeOf (ObjectLastClicked) Is GUIButton Then
                    mnuButtonLock.Checked = ObjectLastClicked.Locked
                    mnuMomentaryMode.Checked = (ObjectLastClicked.Sim = 1)

                    mnuToggleMode.Checked = (ObjectLastClicked.Sim = 2)
                    ' Toggle mode can only be chosen for a button whose Join is non-zero.
                    mnuToggleMode.Enabled = (ObjectLastClicked.Join <> 0)
                    If hitmenu.MenuItems.Count <> 0 Then
                        cmnuButton.MenuItems.Add(hitmenu)
                    End If
                    cmnuButton.Show(Me, menuLocation)
                    cmnuButton.MenuItems.Remove(hitmenu)
                ElseIf TypeOf (ObjectLastClicked) Is GUISlider Then
                    mnuSliderLock.Checked = ObjectLastClicked.Locked
                    ' Sim is read through late binding and turned into a Boolean, so any non-zero
                    ' value shows as checked.
                    mnuSliderSim.Checked = ObjectLastClicked.Sim

                    If hitmenu.MenuItems.Count <> 0 Then cmnuSlider.MenuItems.Add(hitmenu)
                    cmnuSlider.Show(Me, menuLocation)
                    cmnuSlider.MenuItems.Remove(hitmenu)
                ElseIf TypeOf (ObjectLastClicked) Is GUIGauge Then
                    mnuGaugeLock.Checked = ObjectLastClicked.Locked

                    If hitmenu.MenuItems.Count <> 0 Then
                        cmnuGauge.MenuItems.Add(hitmenu)
                    End If
                    cmnuGauge.Show(Me, menuLocation)
                    cmnuGauge.MenuItems.Remove(hitmenu)
                ElseIf TypeOf (ObjectLastClicked) Is GUIImage Then
                    mnuImageLock.Checked = ObjectLastClicked.Locked

                    If hitmenu.MenuItems.Count <> 0 Then
                        cmnuImage.MenuItems.Add(hitmenu)
                    End If
                    cmnuImage.Show(Me, menuLocation)
                    cmnuImage.MenuItems.Remove(hitmenu)
                ElseIf TypeOf (ObjectLastClicked) Is GUIText Then
                    mnuTextLock.Checked = ObjectLastClicked.Locked

                    If hitmenu.MenuItems.Count <> 0 Then
                        cmnuText.MenuItems.Add(hitmenu)
                    End If
                    cmnuText.Show(Me, menuLocation)
                    cmnuText.MenuItems.Remove(hitmenu)
                ElseIf TypeOf (ObjectLastClicked) Is GUIInput Then
                    mnuInputLock.Checked = ObjectLastClicked.Locked

                    If hitmenu.MenuItems.Count <> 0 Then
                        cmnuInput.MenuItems.Add(hitmenu)
                    End If
                    cmnuInput.Show(Me, menuLocation)
                    cmnuInput.MenuItems.Remove(hitmenu)
                ElseIf TypeOf (ObjectLastClicked) Is GUIList Then
                    ' For lists, web pages and video windows, m_SelectionEnd is overwritten with
                    ' the press point relative to the sender, in the sender's own coordinates and
                    ' not in page coordinates.
                    m_SelectionEnd = e.GetPosition(sender)

                    mnuListLock.Checked = ObjectLastClicked.Locked

                    If hitmenu.MenuItems.Count <> 0 Then
                        cmnuList.MenuItems.Add(hitmenu)
                    End If
                    cmnuList.Show(Me, menuLocation)
                    cmnuList.MenuItems.Remove(hitmenu)
                ElseIf TypeOf (ObjectLastClicked) Is GUIWebpage Then
                    m_SelectionEnd = e.GetPosition(sender)

                    mnuWebpageLock.Checked = ObjectLastClicked.Locked

                    If hitmenu.MenuItems.Count <> 0 Then
                        cmnuWebpage.MenuItems.Add(hitmenu)
                    End If
                    cmnuWebpage.Show(Me, menuLocation)
                    cmnuWebpage.MenuItems.Remove(hitmenu)
                ElseIf TypeOf (ObjectLastClicked) Is GUIVideoWindow Then
                    m_SelectionEnd = e.GetPosition(sender)

                    mnuVideoLock.Checked = ObjectLastClicked.Locked

                    If hitmenu.MenuItems.Count <> 0 Then
                        cmnuVideoWindow.MenuItems.Add(hitmenu)
                    End If
                    cmnuVideoWindow.Show(Me, menuLocation)
                    cmnuVideoWindow.MenuItems.Remove(hitmenu)
                ElseIf TypeOf (ObjectLastClicked) Is GUISubpage Then
                    mnuSubpageLock.Checked = ObjectLastClicked.Locked
                    mnuSubpageVisible.Checked = ObjectLastClicked.Visible

                    ' The label shows how many entries are in the subpage's Order collection.
                    mnuSubpageObjectsNum.Text = "Objects on subpage: " & ObjectLastClicked.Subpage.Order.Count

                    If hitmenu.MenuItems.Count <> 0 Then
                        cmnuSubpage.MenuItems.Add(hitmenu)
                    End If
                    cmnuSubpage.Show(Me, menuLocation)
                    cmnuSubpage.MenuItems.Remove(hitmenu)
                End If
            Else
                ' A right click on empty page deselects everything. Paste is enabled only when
                ' CopiedObjects exists and holds at least one item.
                OwnerPage.SelectAll(False)
                If Not frmMain.CopiedObjects Is Nothing AndAlso frmMain.CopiedObjects.Count > 0 Then
                    mnuPaste.Enabled = True
                Else
                    mnuPaste.Enabled = False
                End If


                mnuPageObjectsNum.Text = "Objects on this page: " & OwnerPage.Order.Count

                cmnuPage.Show(Me, menuLocation)
            End If
        End If

        ' A left double-click is passed on only after the selection, creation or zoom above has
        ' run for this press.
        If e.ClickCount = 2 And e.ChangedButton = MouseButton.Left Then PageForm_DoubleClick(sender, e)

        If OwnerPage.GetSelectedCount > 1 Then
            frmMain.MultipleObjectsSelected(True)
            frmMain.ObjectSelected(True)
        ElseIf OwnerPage.GetSelectedCount = 1 Then
            frmMain.MultipleObjectsSelected(False)
            frmMain.ObjectSelected(True)
        Else
            frmMain.ObjectSelected(False)
        End If
    End Sub
End Class
