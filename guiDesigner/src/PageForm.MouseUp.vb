' Finishes whatever gesture the designer canvas was tracking when a mouse button is released, and
' acts according to the tool currently chosen in frmMain. The select tool turns the rectangle from
' m_SelectionStart to the release point into a selection. The click-assign tools write a join
' number, text, theme or overlay layout onto the object under the cursor and push an undoable
' command. The creation tools finish the newly placed object, add it to the page's history and
' switch back to the arrow tool. It shares ObjectLastClicked, the m_ drag fields (m_SelectionStart
' is read here but never set here) and frmMain's tool and assign values, then refreshes frmMain's
' selection indicators from the page's selected count.
Imports System.Drawing.Drawing2D
Imports System.Windows.Interop
Imports System.Windows.Markup
Imports System.Windows
Imports System.Runtime.Serialization.Formatters.Binary
Imports guiDesigner.PageForm
Imports System.Windows.Input
Imports System.Windows.Forms.Integration
Imports guiDesigner.CommonCode
Imports System.Text.RegularExpressions


Partial Public Class PageForm
#Region "Ui Events"

    ''' <summary>
    ''' Wired to both the canvas and the objects on it; the type of sender tells the two apart.
    ''' </summary>
    Public Sub GUIObject_MouseUp(sender As Object, e As Input.MouseButtonEventArgs)
        ' Capture is released before anything else, so even the early exit for interactive pages
        ' does not leave the mouse captured.
        Input.Mouse.Capture(Nothing)

        ' On an interactive page none of the editing below runs, and frmMain's selection
        ' indicators are not refreshed either.
        If OwnerPage.Interactive Then
            Exit Sub
        End If
        ' A release over an object records it and marks the routed event handled, so the bubbling
        ' MouseUp does not reach handlers that ignore handled events. A release on the bare canvas
        ' clears ObjectLastClicked, which later turns off every assign branch.
        If TypeOf sender Is DrawingCanvas = False Then
            ObjectLastClicked = sender
            e.Handled = True
        Else
            ObjectLastClicked = Nothing
        End If
        ' Drag and resize flags are cleared for every tool, so the next gesture starts from a
        ' clean state.
        m_MouseDown = False
        m_Resizing = False
        ' The release point is taken in the WPF page's coordinates, the same space as
        ' m_SelectionStart, so together they give the dragged rectangle.
        m_SelectionEnd = e.GetPosition(OwnerPage.WPF)
        ' Tests the left button's state after the release. A right-button release while the left
        ' button is still held skips all tool logic and goes straight to the indicator refresh.
        If e.LeftButton = MouseButtonState.Released Then

            If (frmMain.CurrentTool = "select") Then
                ContainSelection()
                ' The selection is rebuilt from the band. With Shift held, objects outside the
                ' band keep their current state instead of being deselected.
                ClearSelection()
                ' Walking OwnerPage.Order means the last intersecting object in that order becomes
                ' ObjectLastClicked. For example, if the band covers the 2nd and 5th objects, the
                ' 5th one wins.
                For Each obj In OwnerPage.Order
                    If TypeOf obj Is GUIObject Then
                        If Me.Intersect(CreateRectFromPoints(m_SelectionStart.X, m_SelectionStart.Y, m_SelectionEnd.X, m_SelectionEnd.Y), obj.Rectangle) Then
                            ' A hidden subpage inside the band is neither selected nor deselected,
                            ' so it keeps whatever state it had.
                            If TypeOf obj Is GUISubpage Then
                                If obj.Visible Then
                                    obj.ObjSelected = True
                                    ObjectLastClicked = obj
                                End If
                            Else
                                obj.ObjSelected = True
                                ObjectLastClicked = obj
                            End If
                        Else
                            ' ModifierKeys is read at release time, not at the moment the band was
                            ' started.
                            If Not (ModifierKeys And Keys.Shift) = Keys.Shift Then
                                obj.ObjSelected = False
                            End If
                        End If
                    End If
                Next
            ElseIf frmMain.CurrentTool = "arrow" Then
                ' A mouse drag of the selection is recorded when the button is released.
                If m_SaveAfterMove Then savestateTimer_Tick(savestateTimer, EventArgs.Empty)
            ElseIf (frmMain.CurrentTool = "assigndigital" Or frmMain.CurrentTool = "assignanalog" Or frmMain.CurrentTool = "assignserial" Or frmMain.CurrentTool = "assigntext" Or frmMain.CurrentTool = "assigntheme" Or frmMain.CurrentTool = "assignoverlayimage") And Not ObjectLastClicked Is Nothing Then
                ' The before-state is captured ahead of any change, and NewState later records the
                ' after-state for undo. The custom and text-editor paths leave early, so they push
                ' no command here.
                Dim undoAssignCommand As New CommandChangeObject(ObjectLastClicked)
                ' Buttons, subpages and inputs take the digital number in Join, while sliders take
                ' it in PressJoin. "custom" passes the current join to StartCustomJoinAssign and
                ' exits. "increment" bumps the value after each use: starting at 10, the first
                ' click gets 10 and the next gets 11.
                If frmMain.CurrentTool = "assigndigital" Then
                    If TypeOf ObjectLastClicked Is GUIButton Or TypeOf ObjectLastClicked Is GUISubpage Or TypeOf ObjectLastClicked Is GUIInput Then
                        If frmMain.ClickAssignType = "custom" Then
                            StartCustomJoinAssign(e, ObjectLastClicked.Join)
                            Exit Sub
                        Else
                            ObjectLastClicked.Join = frmMain.ClickAssignValue
                            If frmMain.ClickAssignType = "increment" Then
                                frmMain.ClickAssignValue += 1
                            End If
                        End If
                    ElseIf TypeOf ObjectLastClicked Is GUISlider Then
                        If frmMain.ClickAssignType = "custom" Then
                            StartCustomJoinAssign(e, ObjectLastClicked.PressJoin)
                            Exit Sub
                        Else
                            ObjectLastClicked.PressJoin = frmMain.ClickAssignValue
                            If frmMain.ClickAssignType = "increment" Then
                                frmMain.ClickAssignValue += 1
                            End If
                        End If
                    End If
                End If
                ' For a slider, the analog tool writes Join while the digital tool writes
                ' PressJoin, so one slider can carry both numbers.
                If frmMain.CurrentTool = "assignanalog" Then
                    If (TypeOf ObjectLastClicked Is GUIGauge Or TypeOf ObjectLastClicked Is GUISlider Or TypeOf ObjectLastClicked Is GUIList) Then
                        If frmMain.ClickAssignType = "custom" Then
                            StartCustomJoinAssign(e, ObjectLastClicked.Join)
                            Exit Sub
                        Else
                            ObjectLastClicked.Join = frmMain.ClickAssignValue
                            If frmMain.ClickAssignType = "increment" Then
                                frmMain.ClickAssignValue += 1
                            End If
                        End If
                    End If
                End If
                ' A button's serial join is stored per state. Only the slot for the button's
                ' current State is read or written, so a button shown in another state keeps its
                ' other serial joins. Text and image objects use Join instead.
                If frmMain.CurrentTool = "assignserial" Then
                    If TypeOf ObjectLastClicked Is GUIButton Then
                        If frmMain.ClickAssignType = "custom" Then
                            StartCustomJoinAssign(e, ObjectLastClicked.SerialJoin(ObjectLastClicked.State))
                            Exit Sub
                        Else
                            ObjectLastClicked.SerialJoin(ObjectLastClicked.State) = frmMain.ClickAssignValue
                            If frmMain.ClickAssignType = "increment" Then
                                frmMain.ClickAssignValue += 1
                            End If
                        End If
                    ElseIf TypeOf ObjectLastClicked Is GUIInput Then
                        If frmMain.ClickAssignType = "custom" Then
                            StartCustomJoinAssign(e, ObjectLastClicked.SerialJoin)
                            Exit Sub
                        Else
                            ObjectLastClicked.SerialJoin = frmMain.ClickAssignValue
                            If frmMain.ClickAssignType = "increment" Then
                                frmMain.ClickAssignValue += 1
                            End If
                        End If
                    ElseIf TypeOf ObjectLastClicked Is GUIText Or TypeOf ObjectLastClicked Is GUIImage Then
                        If frmMain.ClickAssignType = "custom" Then
                            StartCustomJoinAssign(e, ObjectLastClicked.Join)
                            Exit Sub
                        Else
                            ObjectLastClicked.Join = frmMain.ClickAssignValue
                            If frmMain.ClickAssignType = "increment" Then
                                frmMain.ClickAssignValue += 1
                            End If
                        End If
                    End If
                End If
                ' AssigningText stops a second editor from opening while one is already open. A
                ' multiline WinForms TextBox is laid over the object: its size and position are
                ' scaled by ZoomLevel and offset by ElementHost1's position. With X = 40, zoom 2
                ' and host Left = 10, the box's Left is 90.
                If frmMain.CurrentTool = "assigntext" And AssigningText = False Then
                    If TypeOf ObjectLastClicked Is GUIButton Then
                        SuspendLayout()
                        Dim BtnObjectLastClicked = DirectCast(ObjectLastClicked, GUIButton)
                        Me.m_TextBox = New TextBox
                        m_TextBox.Multiline = True
                        m_TextBox.Size = New System.Drawing.Size(BtnObjectLastClicked.Width * OwnerPage.ZoomLevel, BtnObjectLastClicked.Height * OwnerPage.ZoomLevel)
                        m_TextBox.Location = New System.Drawing.Point(BtnObjectLastClicked.X * OwnerPage.ZoomLevel + ElementHost1.Left, BtnObjectLastClicked.Y * OwnerPage.ZoomLevel + ElementHost1.Top)
                        ' For a button, only the text of its current state is edited.
                        m_TextBox.Text = BtnObjectLastClicked.Text(BtnObjectLastClicked.State)
                        Me.Controls.Add(m_TextBox)
                        m_TextBox.BringToFront()
                        ResumeLayout(False)
                        PerformLayout()
                        ' The box is focused with all its text selected, so typing replaces the
                        ' whole text. The handler then exits, so no history entry is pushed and
                        ' the indicators are not refreshed here.
                        m_TextBox.Focus()
                        m_TextBox.SelectionStart = 0
                        m_TextBox.SelectionLength = m_TextBox.TextLength
                        AssigningText = True
                        m_clsMouseHook.HookMouse()
                        Exit Sub
                    ElseIf TypeOf ObjectLastClicked Is GUIText Then
                        ' Same editor placement as the button case, but using the text object's
                        ' single Text value.
                        Dim textObjectLastClicked = DirectCast(ObjectLastClicked, GUIText)
                        Me.m_TextBox = New TextBox
                        m_TextBox.Multiline = True
                        m_TextBox.Size = New System.Drawing.Size(textObjectLastClicked.Width * OwnerPage.ZoomLevel, textObjectLastClicked.Height * OwnerPage.ZoomLevel)
                        m_TextBox.Location = New System.Drawing.Point(textObjectLastClicked.X * OwnerPage.ZoomLevel + ElementHost1.Left, textObjectLastClicked.Y * OwnerPage.ZoomLevel + ElementHost1.Top)
                        m_TextBox.Text = textObjectLastClicked.Text
                        Me.Controls.Add(m_TextBox)
                        m_TextBox.BringToFront()
                        ResumeLayout(False)
                        PerformLayout()
                        m_TextBox.Focus()
                        m_TextBox.SelectionStart = 0
                        m_TextBox.SelectionLength = m_TextBox.TextLength
                        AssigningText = True
                        m_clsMouseHook.HookMouse()
                        Exit Sub
                    Else
                        ' With the text tool, any other object type ends the handler without a
                        ' history entry.
                        Exit Sub
                    End If
                End If

                ' With no theme chosen, the handler ends without a history entry.
                If frmMain.CurrentTool = "assigntheme" And AssigningText = False Then
                    If ClickAssignTheme Is Nothing Then
                        Exit Sub
                    End If

                    ' A theme applies only when its Type matches the object kind: "button" goes to
                    ' buttons, "gauge" to sliders and gauges, and "text" to text objects. Any
                    ' other pairing leaves the object unchanged, but a history entry is still
                    ' pushed below.
                    If TypeOf ObjectLastClicked Is GUIButton And ClickAssignTheme.Type = "button" Then
                        ObjectLastClicked.Theme = ClickAssignTheme
                    ElseIf TypeOf ObjectLastClicked Is GUISlider And ClickAssignTheme.Type = "gauge" Then
                        ObjectLastClicked.Theme = ClickAssignTheme
                    ElseIf TypeOf ObjectLastClicked Is GUIGauge And ClickAssignTheme.Type = "gauge" Then
                        ObjectLastClicked.Theme = ClickAssignTheme
                    ElseIf TypeOf ObjectLastClicked Is GUIText And ClickAssignTheme.Type = "text" Then
                        ObjectLastClicked.Theme = ClickAssignTheme
                    ElseIf TypeOf ObjectLastClicked Is GUISlider And ClickAssignTheme.Type = "text" Then
                        If ObjectLastClicked.IndicatorTheme(False) IsNot Nothing Then
                            ObjectLastClicked.IndicatorTheme(False) = ClickAssignTheme
                        ElseIf ObjectLastClicked.IndicatorTheme(True) IsNot Nothing Then
                            ObjectLastClicked.IndicatorTheme(True) = ClickAssignTheme
                        End If
                    End If
                End If

                ' The first button clicked with this tool becomes the template in
                ' overlayButtonClone and is not itself changed. overlayButtonClone stays set for
                ' later clicks handled here.
                If frmMain.CurrentTool = "assignoverlayimage" Then
                    If TypeOf ObjectLastClicked Is GUIButton Then
                        If overlayButtonClone Is Nothing Then
                            overlayButtonClone = ObjectLastClicked.Clone
                        Else
                            Dim tmpGUIButton = DirectCast(ObjectLastClicked, GUIButton)

                            ' Each later button receives the template's overlay size and offset
                            ' for both the False and True slots. An image path is copied only when
                            ' the template's path is empty, which clears it on the target;
                            ' otherwise the target keeps its own image.
                            tmpGUIButton.OverlayImageHeight(False) = overlayButtonClone.OverlayImageHeight(False)
                            tmpGUIButton.OverlayImageWidth(False) = overlayButtonClone.OverlayImageWidth(False)
                            tmpGUIButton.OverlayImageX(False) = overlayButtonClone.OverlayImageX(False)
                            tmpGUIButton.OverlayImageY(False) = overlayButtonClone.OverlayImageY(False)
                            If overlayButtonClone.OverlayImagePath(False) = "" Then
                                tmpGUIButton.OverlayImagePath(False) = ""
                            End If

                            tmpGUIButton.OverlayImageHeight(True) = overlayButtonClone.OverlayImageHeight(True)
                            tmpGUIButton.OverlayImageWidth(True) = overlayButtonClone.OverlayImageWidth(True)
                            tmpGUIButton.OverlayImageX(True) = overlayButtonClone.OverlayImageX(True)
                            tmpGUIButton.OverlayImageY(True) = overlayButtonClone.OverlayImageY(True)
                            If overlayButtonClone.OverlayImagePath(True) = "" Then
                                tmpGUIButton.OverlayImagePath(True) = ""
                            End If
                            tmpGUIButton.UpdateUI()
                        End If
                    End If
                End If

                ' Shared tail of every assign branch that gets this far. It runs even when the
                ' object type matched nothing above, so an unchanged object still adds a "Click
                ' Assign" entry.
                ObjectLastClicked.UpdateUI()
                undoAssignCommand.NewState(ObjectLastClicked)
                DirectCast(OwnerPage, Page).AddCommandToHistory(undoAssignCommand, "Click Assign")

            Else
                m_SelectionEnd = e.GetPosition(OwnerPage.WPF)
                ContainSelection()

                ' A release counts as a plain click only when both the horizontal and the vertical
                ' distance from m_SelectionStart are below m_StartMoveAmount. Only then is the new
                ' object given a default size: the theme's size when a theme is set.
                If frmMain.CurrentTool = "button" Then
                    If (Math.Abs(m_SelectionStart.X - m_SelectionEnd.X) < m_StartMoveAmount) And (Math.Abs(m_SelectionStart.Y - m_SelectionEnd.Y) < m_StartMoveAmount) Then
                        If ObjectLastClicked IsNot Nothing AndAlso TypeOf ObjectLastClicked Is GUIButton Then
                            Dim btn = DirectCast(ObjectLastClicked, GUIButton)
                            btn.ObjSelected = True
                            If btn.Theme IsNot Nothing Then
                                btn.Width = btn.Theme.ThemeWidth
                                btn.Height = btn.Theme.ThemeHeight
                            End If
                        End If
                    End If
                    ' The Add command and the switch back to the arrow tool happen whether the
                    ' release was a click or a drag, so a dragged-out object is also recorded.
                    DirectCast(OwnerPage, Page).AddCommandToHistory(New CommandAdd(ObjectLastClicked), "Add Button")
                    ' Clicking the arrow tool button ends creation mode after a single placement.
                    frmMain.btnArrowTool.PerformClick()



                ElseIf frmMain.CurrentTool = "gauge" Then
                    If (Math.Abs(m_SelectionStart.X - m_SelectionEnd.X) < m_StartMoveAmount) And (Math.Abs(m_SelectionStart.Y - m_SelectionEnd.Y) < m_StartMoveAmount) Then
                        If ObjectLastClicked IsNot Nothing AndAlso TypeOf ObjectLastClicked Is GUIGauge Then
                            Dim obj = DirectCast(ObjectLastClicked, GUIGauge)
                            obj.ObjSelected = True
                            If obj.Theme IsNot Nothing Then
                                obj.Width = obj.Theme.ThemeWidth
                                obj.Height = obj.Theme.ThemeHeight
                            End If
                        End If
                    End If
                    DirectCast(OwnerPage, Page).AddCommandToHistory(New CommandAdd(ObjectLastClicked), "Add Gauge")
                    frmMain.btnArrowTool.PerformClick()

                ElseIf frmMain.CurrentTool = "slider" Then
                    If (Math.Abs(m_SelectionStart.X - m_SelectionEnd.X) < m_StartMoveAmount) And (Math.Abs(m_SelectionStart.Y - m_SelectionEnd.Y) < m_StartMoveAmount) Then
                        If ObjectLastClicked IsNot Nothing AndAlso TypeOf ObjectLastClicked Is GUISlider Then
                            Dim obj = DirectCast(ObjectLastClicked, GUISlider)
                            obj.ObjSelected = True
                            If obj.Theme IsNot Nothing Then
                                obj.Width = obj.Theme.ThemeWidth
                                obj.Height = obj.Theme.ThemeHeight
                            End If
                        End If
                    End If
                    DirectCast(OwnerPage, Page).AddCommandToHistory(New CommandAdd(ObjectLastClicked), "Add Slider")
                    frmMain.btnArrowTool.PerformClick()

                ElseIf frmMain.CurrentTool = "image" Then
                    If (Math.Abs(m_SelectionStart.X - m_SelectionEnd.X) < m_StartMoveAmount) And (Math.Abs(m_SelectionStart.Y - m_SelectionEnd.Y) < m_StartMoveAmount) Then
                        If ObjectLastClicked IsNot Nothing AndAlso TypeOf ObjectLastClicked Is GUIImage Then
                            Dim obj = DirectCast(ObjectLastClicked, GUIImage)
                            obj.ObjSelected = True
                            ' A clicked image gets a fixed 50×50 default size, since this branch
                            ' reads no theme.
                            obj.Width = 50
                            obj.Height = 50
                        End If
                    End If
                    DirectCast(OwnerPage, Page).AddCommandToHistory(New CommandAdd(ObjectLastClicked), "Add Image")
                    ' The image properties menu is clicked before the tool switch; the later
                    ' object kinds switch tools first and then open their properties.
                    mnuImageProperties.PerformClick()
                    frmMain.btnArrowTool.PerformClick()

                ElseIf frmMain.CurrentTool = "text" Then
                    If (Math.Abs(m_SelectionStart.X - m_SelectionEnd.X) < m_StartMoveAmount) And (Math.Abs(m_SelectionStart.Y - m_SelectionEnd.Y) < m_StartMoveAmount) Then
                        If ObjectLastClicked IsNot Nothing AndAlso TypeOf ObjectLastClicked Is GUIText Then
                            Dim obj = DirectCast(ObjectLastClicked, GUIText)
                            obj.ObjSelected = True
                            ' Text objects default to 100×50 when placed with a plain click.
                            obj.Width = 100
                            obj.Height = 50
                        End If
                    End If
                    DirectCast(OwnerPage, Page).AddCommandToHistory(New CommandAdd(ObjectLastClicked), "Add Text")
                    frmMain.btnArrowTool.PerformClick()
                    mnuTextProperties.PerformClick()

                ElseIf frmMain.CurrentTool = "input" Then
                    If (Math.Abs(m_SelectionStart.X - m_SelectionEnd.X) < m_StartMoveAmount) And (Math.Abs(m_SelectionStart.Y - m_SelectionEnd.Y) < m_StartMoveAmount) Then
                        If ObjectLastClicked IsNot Nothing AndAlso TypeOf ObjectLastClicked Is GUIInput Then
                            Dim obj = DirectCast(ObjectLastClicked, GUIInput)
                            obj.ObjSelected = True
                            ' Input objects default to 100×50, the same as text.
                            obj.Width = 100
                            obj.Height = 50
                        End If
                    End If
                    DirectCast(OwnerPage, Page).AddCommandToHistory(New CommandAdd(ObjectLastClicked), "Add Input")
                    frmMain.btnArrowTool.PerformClick()
                    mnuInputProperties.PerformClick()

                ElseIf frmMain.CurrentTool = "list" Then
                    If (Math.Abs(m_SelectionStart.X - m_SelectionEnd.X) < m_StartMoveAmount) And (Math.Abs(m_SelectionStart.Y - m_SelectionEnd.Y) < m_StartMoveAmount) Then
                        If ObjectLastClicked IsNot Nothing AndAlso TypeOf ObjectLastClicked Is GUIList Then
                            Dim obj = DirectCast(ObjectLastClicked, GUIList)
                            obj.ObjSelected = True
                            ' Lists default to a 100×100 square.
                            obj.Width = 100
                            obj.Height = 100
                        End If
                    End If
                    DirectCast(OwnerPage, Page).AddCommandToHistory(New CommandAdd(ObjectLastClicked), "Add List")
                    frmMain.btnArrowTool.PerformClick()
                    mnuListProperties.PerformClick()

                ElseIf frmMain.CurrentTool = "webpage" Then
                    If (Math.Abs(m_SelectionStart.X - m_SelectionEnd.X) < m_StartMoveAmount) And (Math.Abs(m_SelectionStart.Y - m_SelectionEnd.Y) < m_StartMoveAmount) Then
                        If ObjectLastClicked IsNot Nothing AndAlso TypeOf ObjectLastClicked Is GUIWebpage Then
                            Dim obj = DirectCast(ObjectLastClicked, GUIWebpage)
                            obj.ObjSelected = True
                            ' Webpage objects default to 100×100.
                            obj.Width = 100
                            obj.Height = 100
                        End If
                    End If
                    DirectCast(OwnerPage, Page).AddCommandToHistory(New CommandAdd(ObjectLastClicked), "Add Webpage")
                    frmMain.btnArrowTool.PerformClick()
                    mnuWebpageProperties.PerformClick()

                ElseIf frmMain.CurrentTool = "video" Then
                    If (Math.Abs(m_SelectionStart.X - m_SelectionEnd.X) < m_StartMoveAmount) And (Math.Abs(m_SelectionStart.Y - m_SelectionEnd.Y) < m_StartMoveAmount) Then
                        If ObjectLastClicked IsNot Nothing AndAlso TypeOf ObjectLastClicked Is GUIVideoWindow Then
                            Dim obj = DirectCast(ObjectLastClicked, GUIVideoWindow)
                            obj.ObjSelected = True
                            ' Video windows default to 100×100.
                            obj.Width = 100
                            obj.Height = 100
                        End If
                    End If
                    DirectCast(OwnerPage, Page).AddCommandToHistory(New CommandAdd(ObjectLastClicked), "Add Video Window")
                    frmMain.btnArrowTool.PerformClick()
                    mnuVideoProperties.PerformClick()

                End If
            End If
        End If
        ' Reached by every path that does not exit early. More than one selected object sets both
        ' flags. Exactly one clears the multiple flag. Zero only clears ObjectSelected and leaves
        ' the multiple flag as it was.
        If OwnerPage.GetSelectedCount > 1 Then
            frmMain.MultipleObjectsSelected(True)
            frmMain.ObjectSelected(True)
        ElseIf OwnerPage.GetSelectedCount = 1 Then
            frmMain.MultipleObjectsSelected(False)
            frmMain.ObjectSelected(True)
        Else
            frmMain.ObjectSelected(False)
        End If
        ' A full redraw happens only for a subpage whose page is flagged as needing it: the page's
        ' UpdateUI followed by UpdateAll.
        If DirectCast(OwnerPage, Page).PageNeedsRedrawing AndAlso TypeOf OwnerPage Is Subpage Then
            DirectCast(OwnerPage, Page).UpdateUI()
            UpdateAll("")
        End If
    End Sub

#End Region

End Class
