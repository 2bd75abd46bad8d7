' Handles keyboard editing and click-to-assign input for the designer page form. Arrow keys move
' the selected objects, Shift plus an arrow resizes them, and Control makes each step ten units
' instead of one. The first step of a burst snapshots the page into m_Command and sets
' m_SaveAfterMove or m_SaveAfterResize; later steps reuse that snapshot until savestateTimer_Tick
' or Control+Z records the new state and adds one history entry. AssignText and AssignCustomJoin
' copy the text in m_TextBox into the last clicked object, each as its own history entry, while
' the m_TextBox handlers restrict join input to digits and commit it on Enter. HitTestFound is a
' visual hit-test callback that collects objects into m_HitTestResultList.
Imports System.Windows.Forms
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows
Imports System.Windows.Ink
Partial Public Class PageForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set when a keyboard move opens m_Command and cleared once that entry reaches the history.
    ''' While either this flag or m_SaveAfterResize is set, further move or resize steps reuse the
    ''' same snapshot.
    ''' </summary>
    Private m_SaveAfterMove As Boolean
    ''' <summary>
    ''' Resize counterpart of m_SaveAfterMove. A run sets only one of the two flags, because each is
    ''' set only when both are clear.
    ''' </summary>
    Private m_SaveAfterResize As Boolean

    ''' <summary>
    ''' HitTestFound only appends to this list, so the caller must create or empty it before each
    ''' hit test.
    ''' </summary>
    Private m_HitTestResultList As List(Of UIElement)

    ''' <summary>
    ''' Before-state snapshot of the page taken when an edit starts. NewState later adds the
    ''' after-state, and the command goes into the page history. Keyboard runs and both assign
    ''' methods all use this same field.
    ''' </summary>
    Private m_Command As CommandChangeState

    ''' <summary>
    ''' Handled keys return False without calling the base implementation, so the form's default
    ''' dialog-key handling is skipped for them. All other keys go to MyBase.ProcessDialogKey.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        ' The count is read once per key. For an arrow combination with nothing selected, the code
        ' jumps to processDK and the function ends with the default value False.
        Dim selectedCount As Integer = CInt(OwnerPage.GetSelectedCount())

        ' Set for every key, including keys that are passed on to the base class.
        CType(OwnerPage, Page).PageNeedsRedrawing = True

        ' Keys values combine modifier flags with the key code, so each Case matches only that
        ' exact combination. For example, Right moves by (1,0) and Control+Right by (10,0);
        ' Shift+Right resizes by (1,0) and Shift+Control+Right by (10,0).
        Select Case keyData
            Case Keys.Left
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                ' Only the first step of a run creates the snapshot. Pressing Left three times
                ' takes one snapshot before the first move, so the history entry covers the whole
                ' 3-unit shift.
                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterMove = True
                End If

                ' The first argument is the x delta and the second the y delta; negative x moves
                ' left.
                OwnerPage.MoveAllSelected(-1, 0)
                Me.UpdateAll("")
                Return False

            Case Keys.Right
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterMove = True
                End If

                OwnerPage.MoveAllSelected(1, 0)
                Me.UpdateAll("")
                Return False

            Case Keys.Up
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterMove = True
                End If

                OwnerPage.MoveAllSelected(0, -1)
                Me.UpdateAll("")
                Return False

            Case Keys.Down
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterMove = True
                End If

                OwnerPage.MoveAllSelected(0, 1)
                Me.UpdateAll("")
                Return False

            Case Keys.Control + Keys.Left
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterMove = True
                End If

                ' Control steps are ten times the plain arrow step.
                OwnerPage.MoveAllSelected(-10, 0)
                Me.UpdateAll("")
                Return False

            Case Keys.Control + Keys.Right
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterMove = True
                End If

                OwnerPage.MoveAllSelected(10, 0)
                Me.UpdateAll("")
                Return False

            Case Keys.Control + Keys.Up
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterMove = True
                End If

                OwnerPage.MoveAllSelected(0, -10)
                Me.UpdateAll("")
                Return False

            Case Keys.Control + Keys.Down
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterMove = True
                End If

                OwnerPage.MoveAllSelected(0, 10)
                Me.UpdateAll("")
                Return False

            Case Keys.Shift + Keys.Left
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                ' Resizing uses its own flag but shares m_Command with moving. A resize that
                ' follows a pending move, or a move after a resize, joins that run's entry.
                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterResize = True
                End If

                OwnerPage.ResizeSelected(-1, 0)
                Me.UpdateAll("")

                Return False

            Case Keys.Shift + Keys.Right
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterResize = True
                End If

                OwnerPage.ResizeSelected(1, 0)
                Me.UpdateAll("")
                Return False

            Case Keys.Shift + Keys.Up
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterResize = True
                End If

                OwnerPage.ResizeSelected(0, -1)
                Me.UpdateAll("")
                Return False

            Case Keys.Shift + Keys.Down
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterResize = True
                End If

                OwnerPage.ResizeSelected(0, 1)
                Me.UpdateAll("")
                Return False

            Case Keys.Shift + Keys.Control + Keys.Left
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterResize = True
                End If

                ' Same resize call as Shift+Left, with a step ten times larger.
                OwnerPage.ResizeSelected(-10, 0)
                Me.UpdateAll("")
                Return False

            Case Keys.Shift + Keys.Control + Keys.Right
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterResize = True
                End If

                OwnerPage.ResizeSelected(10, 0)
                Me.UpdateAll("")
                Return False

            Case Keys.Shift + Keys.Control + Keys.Up
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterResize = True
                End If

                OwnerPage.ResizeSelected(0, -10)
                Me.UpdateAll("")
                Return False

            Case Keys.Shift + Keys.Control + Keys.Down
                If selectedCount = 0 Then
                    GoTo processDK
                End If

                ResetTimer()

                If Not (m_SaveAfterMove Or m_SaveAfterResize) Then
                    m_Command = New CommandChangeState(CType(OwnerPage, Page))
                    m_SaveAfterResize = True
                End If

                CType(OwnerPage, Page).ResizeSelected(0, 10)
                Me.UpdateAll("")
                Return False
            ' While AssigningText, the clipboard keys do nothing here but still return False.
            Case Keys.Control + Keys.C
                If Not AssigningText Then
                    CType(OwnerPage, Page).CopySelected()
                End If
                Return False
            Case Keys.Control + Keys.X
                If Not AssigningText Then
                    ' Cut is a copy followed by deleting every selected object.
                    CType(OwnerPage, Page).CopySelected()
                    CType(OwnerPage, Page).DeleteAllSelected()
                End If
                Return False
            Case Keys.Control + Keys.V
                If Not AssigningText Then
                    OwnerPage.SelectAll(False)
                    OwnerPage.PasteSelected()
                End If
                Return False
            ' Commits a pending move or resize run at once, the same way the timer does but with a
            ' different label. This case has no Return, so the function ends with False. If no run
            ' is pending, nothing happens here.
            Case Keys.Control + Keys.Z
                ' When ObjectChanged is False, the pending flag stays set and later steps keep
                ' reusing the open snapshot.
                If m_SaveAfterMove And OwnerPage.ObjectChanged Then
                    m_SaveAfterMove = False
                    OwnerPage.ObjectChanged = False
                    m_Command.NewState(CType(OwnerPage, Page))
                    CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Moved Object(s)")
                ElseIf m_SaveAfterResize And OwnerPage.ObjectChanged Then
                    m_SaveAfterResize = False
                    OwnerPage.ObjectChanged = False
                    m_Command.NewState(CType(OwnerPage, Page))
                    CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Resized Object(s)")
                End If
            Case Keys.Delete
                ' Routed through the menu button's click handler, so the key runs the same code as
                ' the menu.
                mnuButtonDelete.PerformClick()
                Return False
            ' Escape cancels the innermost pending mode: text assignment first, then custom join.
            ' Only when neither is pending does it clear the selection and pass Escape to the base
            ' class.
            Case Keys.Escape
                If AssigningText Then
                    AssigningText = False
                ElseIf AssigningCustomJoin Then
                    AssigningCustomJoin = False 'disable assigning custom join
                Else
                    CType(OwnerPage, Page).SelectAll(False)
                    Return MyBase.ProcessDialogKey(keyData)
                End If
                Return False
            Case Else
                Return MyBase.ProcessDialogKey(keyData)
        End Select
' Reached only by GoTo from arrow combinations when no object is selected.
processDK:
    End Function

    ' Timer tick for SaveAfterMove to end
    Private Sub savestateTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles savestateTimer.Tick
        ' Disabled on its first tick, so each start of the timer produces at most one commit.
        savestateTimer.Enabled = False

        ' Save state to command after moving object(s) on page
        If m_SaveAfterMove And OwnerPage.ObjectChanged Then
            m_SaveAfterMove = False
            OwnerPage.ObjectChanged = False
            m_Command.NewState(CType(OwnerPage, Page))
            CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Move Object(s)")

            ' Save state to command after resizing object(s) on page
        ElseIf m_SaveAfterResize And OwnerPage.ObjectChanged Then
            m_SaveAfterResize = False
            OwnerPage.ObjectChanged = False
            m_Command.NewState(CType(OwnerPage, Page))
            CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Resize Object(s)")

        End If

    End Sub

    ''' <summary>
    ''' Unless the page is being force-closed or the MDI parent is closing, closing becomes hiding.
    ''' The page is closed, the form is hidden and the close is cancelled, so the form instance
    ''' stays alive. Selection and both assign modes are reset either way.
    ''' </summary>
    Private Sub PageForm_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ClearSelection()
        AssigningText = False
        AssigningCustomJoin = False
        If (Not OwnerPage.ForcingClose) And (Not e.CloseReason = CloseReason.MdiFormClosing) Then
            OwnerPage.Close()
            Me.Hide()
            e.Cancel = True
        End If

        ' Tells the main window that no page is selected once no project pages remain open.
        If Not (frmMain.ProjectPagesOpen) Then
            frmMain.PageSelected(False)
        End If
    End Sub

    ''' <summary>
    ''' Acts only while AssigningText; otherwise it just refreshes the form. The selection is
    ''' narrowed to ObjectLastClicked, and the change is recorded as one history entry between the
    ''' snapshot and NewState.
    ''' </summary>
    Public Sub AssignText()
        If (Me.AssigningText = True) Then
            Dim AssignedText As String

            OwnerPage.SelectAll(False)
            ObjectLastClicked.ObjSelected = True

            m_Command = New CommandChangeState(CType(OwnerPage, Page))

            ' Button text is indexed by the button's State. With SyncStates set, the same text is
            ' also written at index Not State.
            If TypeOf ObjectLastClicked Is GUIButton Then ' assigning text to button state

                AssignedText = Me.m_TextBox.Text
                ObjectLastClicked.Text(ObjectLastClicked.State) = AssignedText
                If ObjectLastClicked.SyncStates Then
                    ObjectLastClicked.Text(Not ObjectLastClicked.State) = AssignedText
                End If

                ObjectLastClicked.UpdateUI()

            ElseIf TypeOf ObjectLastClicked Is GUIText Then ' assign text to Text object
                ObjectLastClicked.Text = Me.m_TextBox.Text
                ObjectLastClicked.UpdateUI()
            End If

            ' The mode is cleared before the after-state is captured.
            Me.AssigningText = False

            m_Command.NewState(CType(OwnerPage, Page))
            CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Click Assign Text")

        End If
        Me.UpdateAll("") ' Update object properties
    End Sub

    ''' <summary>
    ''' The property that receives the text depends on frmMain.CurrentTool and the object's type.
    ''' For example, "assignanalog" on a GUISlider sets Join, but "assigndigital" on a GUISlider
    ''' sets PressJoin. If no combination matches, nothing is written, but UpdateUI and a history
    ''' entry still happen.
    ''' </summary>
    Public Sub AssignCustomJoin()
        If (Me.AssigningCustomJoin = True) Then
            OwnerPage.SelectAll(False)

            ObjectLastClicked.ObjSelected = True

            m_Command = New CommandChangeState(CType(OwnerPage, Page))

            If (frmMain.CurrentTool = "assigndigital") And ((TypeOf ObjectLastClicked Is GUIButton) Or (TypeOf ObjectLastClicked Is GUISubpage) Or (TypeOf ObjectLastClicked Is GUIInput)) Then ' assign custom Digital Join to button
                ' Integer.TryParse writes through the property ByRef, so text that does not parse
                ' sets Join to 0. The other branches assign the string directly and rely on
                ' implicit conversion.
                Integer.TryParse(Me.m_TextBox.Text, ObjectLastClicked.Join)
            ElseIf (frmMain.CurrentTool = "assigndigital") And (TypeOf ObjectLastClicked Is GUISlider) Then 'assign custom Digital PressJoin to slider
                ObjectLastClicked.PressJoin = Me.m_TextBox.Text
            ElseIf (frmMain.CurrentTool = "assignanalog") And ((TypeOf ObjectLastClicked Is GUISlider) Or (TypeOf ObjectLastClicked Is GUIGauge) Or (TypeOf ObjectLastClicked Is GUIList)) Then
                ObjectLastClicked.Join = Me.m_TextBox.Text
            ElseIf (frmMain.CurrentTool = "assignserial") And ((TypeOf ObjectLastClicked Is GUIText) Or (TypeOf ObjectLastClicked Is GUIImage) Or (TypeOf ObjectLastClicked Is GUIWebpage)) Then
                ObjectLastClicked.Join = Me.m_TextBox.Text
            ElseIf (frmMain.CurrentTool = "assignserial") And (TypeOf ObjectLastClicked Is GUIInput) Then
                ObjectLastClicked.SerialJoin = Me.m_TextBox.Text
            ElseIf (frmMain.CurrentTool = "assignserial") And (TypeOf ObjectLastClicked Is GUIButton) Then
                ObjectLastClicked.SerialJoin(ObjectLastClicked.State) = Me.m_TextBox.Text
                If ObjectLastClicked.SyncStates Then
                    ObjectLastClicked.SerialJoin(Not ObjectLastClicked.State) = Me.m_TextBox.Text
                End If
            End If
            ObjectLastClicked.UpdateUI()

            Me.AssigningCustomJoin = False

            m_Command.NewState(CType(OwnerPage, Page))
            CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Click Assign Join")

        End If
        Me.UpdateAll("") ' Update object properties
    End Sub

    ''' <summary>
    ''' Returns True only while AssigningText and the cursor lies inside the text box in its client
    ''' coordinates, with the edges included. For a box 100 wide, X values from 0 to 100 count as
    ''' inside.
    ''' </summary>
    Public Function AssignTextClicked() As Boolean
        If (Me.AssigningText = True) Then
            'If cursor is inside textbox
            If ((Me.m_TextBox.PointToClient(Cursor.Position).X >= 0) And (Me.m_TextBox.PointToClient(Cursor.Position).X <= Me.m_TextBox.Width) And (Me.m_TextBox.PointToClient(Cursor.Position).Y >= 0) And (Me.m_TextBox.PointToClient(Cursor.Position).Y <= Me.m_TextBox.Height)) Then ' check for cursor inside textbox
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' While text is being assigned, input passes unfiltered. Otherwise Enter commits the join, and
    ''' any non-digit other than backspace is swallowed, so the box accepts only digits.
    ''' </summary>
    Private Sub CustomJoinPreview_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles m_TextBox.KeyPress
        If (Me.AssigningText = True) Then
            Return
        End If

        If e.KeyChar = ChrW(Keys.Return) Then
            Me.AssignCustomJoin()
            e.Handled = True
        End If

        If (e.KeyChar < "0" OrElse e.KeyChar > "9") Then ' if custom serial join
            If (Not e.KeyChar = ChrW(Keys.Back)) AndAlso (Not e.KeyChar = "DEL") Then ' if typing is not backspace or delete as well
                e.Handled = True ' handle the keypress
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empty join text is replaced with "0" and selected, so the next digit typed replaces it.
    ''' Setting Text raises this event again, but the text is no longer empty, so the handler stops
    ''' there.
    ''' </summary>
    Private Sub CustomJoinPreview_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_TextBox.TextChanged
        If (Me.AssigningText = True) Then
            Return
        End If

        If (sender.Text = "") Then ' if .Text is empty
            sender.Text = "0" ' set text to "0"
            sender.SelectAll() ' and select all text
        End If
    End Sub

    ''' <summary>
    ''' Hit-test callback that reacts only to Canvas hits. It walks up the visual tree to the
    ''' nearest GUIObject ancestor and adds it, unless that ancestor is a hidden GUISubpage. It
    ''' always returns Continue, so every visual under the point is visited, and the list can hold
    ''' several objects, including the same one more than once.
    ''' </summary>
    Private Function HitTestFound(ByVal result As HitTestResult) As HitTestResultBehavior
        If (TypeOf result.VisualHit Is System.Windows.Controls.Canvas) Then
            ' The walk starts at the canvas's parent, so the hit canvas itself is never checked.
            Dim vHit As DependencyObject = VisualTreeHelper.GetParent(result.VisualHit)
            Do While vHit IsNot Nothing
                If TypeOf vHit Is GUIObject Then
                    If TypeOf vHit Is GUISubpage Then
                        Dim subpage As GUISubpage = CType(vHit, GUISubpage)
                        If (subpage.Visible = False) Then
                            Exit Do
                        End If
                        m_HitTestResultList.Add(vHit)
                    Else
                        m_HitTestResultList.Add(vHit)
                    End If
                    Exit Do
                End If
                vHit = VisualTreeHelper.GetParent(vHit)
            Loop
        End If

        Return HitTestResultBehavior.Continue
    End Function

End Class
