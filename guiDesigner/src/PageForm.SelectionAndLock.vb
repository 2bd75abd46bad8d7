' Drives the designer page's drag-selection rectangle and object locking. Double-clicking with the
' arrow tool opens the properties menu for the last clicked object, or the page's own properties
' when none is set. The per-type Lock items toggle one object's lock and record it as an undoable
' history command, while the Objects lock and unlock items apply to the whole selection.
' ShowSelection must add the rubber band before UpdateSelection sizes it from m_SelectionStart and
' m_SelectionEnd, and ClearSelection takes it and its adorner away again; m_SelectionDrawn is set
' true by ShowSelection and false by ClearSelection.
Imports System.Runtime.InteropServices
Imports System.Windows.Markup
Imports System.Windows.Shapes
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Imports System.Windows.Interop
Imports System.Windows.Media
Imports System.Windows

Partial Public Class PageForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rubber-band shape for drag selection; the same instance is added to and removed from
    ''' OwnerPage.Order on each drag rather than rebuilt.
    ''' </summary>
    Private m_SelectionRect As System.Windows.Shapes.Rectangle


    ''' <summary>
    ''' Acts only under the arrow tool, and clears m_MouseDown so the button press behind the
    ''' double-click is no longer seen as held.
    ''' </summary>
    Public Sub PageForm_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        If frmMain.CurrentTool = "arrow" Then
            m_MouseDown = False
            If ObjectLastClicked IsNot Nothing Then
                ' The type checks choose which properties menu item to fire; an object of any type
                ' not listed here opens nothing.
                If TypeOf ObjectLastClicked Is GUIButton Then
                    mnuButtonProperties.PerformClick()
                ElseIf TypeOf ObjectLastClicked Is GUISlider Then
                    mnuSliderProperties.PerformClick()
                ElseIf TypeOf ObjectLastClicked Is GUIGauge Then
                    mnuGaugeProperties.PerformClick()
                ElseIf TypeOf ObjectLastClicked Is GUIImage Then
                    mnuImageProperties.PerformClick()
                ElseIf TypeOf ObjectLastClicked Is GUIText Then
                    mnuTextProperties.PerformClick()
                ElseIf TypeOf ObjectLastClicked Is GUIInput Then
                    mnuInputProperties.PerformClick()
                ElseIf TypeOf ObjectLastClicked Is GUIList Then
                    mnuListProperties.PerformClick()
                ElseIf TypeOf ObjectLastClicked Is GUIWebpage Then
                    mnuWebpageProperties.PerformClick()
                ElseIf TypeOf ObjectLastClicked Is GUIVideoWindow Then
                    mnuVideoProperties.PerformClick()
                ElseIf TypeOf ObjectLastClicked Is GUISubpage Then
                    mnuSubpageProperties.PerformClick()
                End If
            Else
                mnuPageProperties.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves every per-type Lock item. The command captures the page state before the
    ''' toggle, and NewState captures it after, so the history entry holds both sides.
    ''' </summary>
    Private Sub mnuButtonLock_Click(sender As Object, e As EventArgs) Handles mnuButtonLock.Click, mnuGaugeLock.Click, mnuImageLock.Click, mnuTextLock.Click, mnuSubpageLock.Click, mnuInputLock.Click, mnuSliderLock.Click, mnuListLock.Click, mnuWebpageLock.Click, mnuVideoLock.Click
        If ObjectLastClicked IsNot Nothing Then
            m_Command = New CommandChangeState(CType(OwnerPage, Page))
            ObjectLastClicked.ToggleLocked()
            ' Only the clicked object's own menu item has its check mark synced to the new lock
            ' state.
            If TypeOf ObjectLastClicked Is GUIButton Then
                mnuButtonLock.Checked = ObjectLastClicked.Locked
            ElseIf TypeOf ObjectLastClicked Is GUISlider Then
                mnuSliderLock.Checked = ObjectLastClicked.Locked
            ElseIf TypeOf ObjectLastClicked Is GUIGauge Then
                mnuGaugeLock.Checked = ObjectLastClicked.Locked
            ElseIf TypeOf ObjectLastClicked Is GUIImage Then
                mnuImageLock.Checked = ObjectLastClicked.Locked
            ElseIf TypeOf ObjectLastClicked Is GUIText Then
                mnuTextLock.Checked = ObjectLastClicked.Locked
            ElseIf TypeOf ObjectLastClicked Is GUIInput Then
                mnuInputLock.Checked = ObjectLastClicked.Locked
            ElseIf TypeOf ObjectLastClicked Is GUIList Then
                mnuListLock.Checked = ObjectLastClicked.Locked
            ElseIf TypeOf ObjectLastClicked Is GUIWebpage Then
                mnuWebpageLock.Checked = ObjectLastClicked.Locked
            ElseIf TypeOf ObjectLastClicked Is GUIVideoWindow Then
                mnuVideoLock.Checked = ObjectLastClicked.Locked
            ElseIf TypeOf ObjectLastClicked Is GUISubpage Then
                mnuSubpageLock.Checked = ObjectLastClicked.Locked
            End If
            ' Both branches record the same new state; only the history label differs.
            If ObjectLastClicked.Locked Then
                m_Command.NewState(CType(OwnerPage, Page))
                CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Lock Object")
            Else
                m_Command.NewState(CType(OwnerPage, Page))
                CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Unlock Object")
            End If
        End If
    End Sub

    Private Sub mnuObjectsLock_Click(sender As Object, e As EventArgs) Handles mnuObjectsLock.Click
        ' Locks every selected object, then repaints the form.
        OwnerPage.LockSelected(True)
        Me.Refresh()
    End Sub

    Private Sub mnuObjectsUnlock_Click(sender As Object, e As EventArgs) Handles mnuObjectsUnlock.Click
        OwnerPage.LockSelected(False)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Strict overlap test, so rectangles that only share an edge do not intersect: (0,0,10,10) and
    ''' (10,0,5,5) fail because 10 &lt; 10 is false. The mix of And and AndAlso gives the same
    ''' result, since every operand is a plain comparison.
    ''' </summary>
    Private Function Intersect(rectangle1 As System.Drawing.Rectangle, rectangle2 As System.Drawing.Rectangle) As Boolean
        Return (((rectangle1.X < rectangle2.X + rectangle2.Width) _
                    And (rectangle2.X < rectangle1.X + rectangle1.Width)) _
                    And (rectangle1.Y < rectangle2.Y + rectangle2.Height)) _
                    AndAlso (rectangle2.Y < rectangle1.Y + rectangle1.Height)
    End Function

    Public Sub ShowSelection()
        Try
            OwnerPage.Order.Add(m_SelectionRect)
            ' Zero size keeps the rectangle empty until UpdateSelection sizes it.
            m_SelectionRect.Width = 0
            m_SelectionRect.Height = 0
            If (CType(OwnerPage, Page).WPF.adornerLayer IsNot Nothing) Then
                ' The marching-ants adorner is added only if the rectangle has none yet, so
                ' repeated calls do not stack adorners.
                If CType(OwnerPage, Page).WPF.adornerLayer.GetAdorners(m_SelectionRect) Is Nothing Then
                    CType(OwnerPage, Page).WPF.adornerLayer.Add(New MarchingAntsAdorner(m_SelectionRect))
                End If
            End If
            m_SelectionDrawn = True
        Catch ex As Exception
            ' Errors are logged, not thrown; if one occurs before the flag is set,
            ' m_SelectionDrawn stays unchanged.
            WriteToLog("Error creating selection: " & ex.ToString, True)
        End Try
    End Sub

    Public Sub UpdateSelection()
        Dim X As Double, Y As Double
        ' The smaller coordinate on each axis becomes the top-left corner, so dragging up or left
        ' works: start (50,40), end (20,70) gives X=20, Y=40, W=30, H=30.
        If m_SelectionStart.X < m_SelectionEnd.X Then
            X = m_SelectionStart.X
        Else
            X = m_SelectionEnd.X
        End If
        If m_SelectionStart.Y < m_SelectionEnd.Y Then
            Y = m_SelectionStart.Y
        Else
            Y = m_SelectionEnd.Y
        End If
        m_SelectionRect.Width = Math.Abs(m_SelectionEnd.X - m_SelectionStart.X)
        m_SelectionRect.Height = Math.Abs(m_SelectionEnd.Y - m_SelectionStart.Y)
        m_SelectionRect.Arrange(New System.Windows.Rect(X, Y, m_SelectionRect.Width, m_SelectionRect.Height))
    End Sub

    Public Sub ClearSelection()
        ' The flag is cleared before the removal so it reads False even if removal fails.
        m_SelectionDrawn = False
        Try
            If OwnerPage.WPF.adornerLayer IsNot Nothing Then
                If CType(OwnerPage, Page).WPF.adornerLayer.GetAdorners(m_SelectionRect) IsNot Nothing Then
                    ' Removes only the first adorner attached to the rectangle.
                    OwnerPage.WPF.adornerLayer.Remove(OwnerPage.WPF.adornerLayer.GetAdorners(m_SelectionRect)(0))
                End If
            End If
            OwnerPage.Order.Remove(m_SelectionRect)
        Catch ex As Exception
            WriteToLog("Error clearing selecting: " & ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Normalizes the drag rectangle the same way as UpdateSelection and appends the raw end point
    ''' for the status bar. Start (30,10) and end (10,25) give "X: 10, Y: 10, W: 20, H: 15 (X: 10,
    ''' Y: 25)".
    ''' </summary>
    Public Sub StatusRect(startPoint As System.Windows.Point, endPoint As System.Windows.Point)
        Dim size As String
        If startPoint.X < endPoint.X Then
            If startPoint.Y < endPoint.Y Then
                size = "X: " & startPoint.X & ", Y: " & startPoint.Y & ", W: " & endPoint.X - startPoint.X & ", H: " & endPoint.Y - startPoint.Y
            Else
                size = "X: " & startPoint.X & ", Y: " & endPoint.Y & ", W: " & endPoint.X - startPoint.X & ", H: " & startPoint.Y - endPoint.Y
            End If
        Else
            If startPoint.Y < endPoint.Y Then
                size = "X: " & endPoint.X & ", Y: " & startPoint.Y & ", W: " & startPoint.X - endPoint.X & ", H: " & endPoint.Y - startPoint.Y
            Else
                size = "X: " & endPoint.X & ", Y: " & endPoint.Y & ", W: " & startPoint.X - endPoint.X & ", H: " & startPoint.Y - endPoint.Y
            End If
        End If
        frmMain.SetStatusDrawing(size & " (X: " & endPoint.X & ", Y: " & endPoint.Y & ")")
    End Sub

End Class
