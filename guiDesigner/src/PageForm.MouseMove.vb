' Handles mouse movement over the page's WPF surface in the designer. It first sets the cursor
' from the space key and the current tool. While the button is held, it either pans the form,
' draws a rubber-band selection, sizes a newly placed object, or drags the selected objects.
' Otherwise it shows the pointer's page coordinates in the status bar. The drag start and end
' points are shared with the other mouse handlers of this class.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Media
Imports System.Windows.Forms
Imports System.Xaml
Imports System.Windows

Partial Public Class PageForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drag anchor in page coordinates; the arrow-tool drag moves it forward as objects are moved.
    ''' </summary>
    Dim m_SelectionStart As System.Windows.Point
    Dim m_SelectionEnd As System.Windows.Point

    Dim m_MouseDown As Boolean
    ''' <summary>
    ''' False until the selection rectangle has been shown for the current drag, so the first move
    ''' creates it and later moves only update it.
    ''' </summary>
    Dim m_SelectionDrawn As Boolean

    Public Sub GUIObject_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)

        ' In interactive mode the designer neither changes the cursor nor edits anything.
        If OwnerPage.Interactive Then Exit Sub

        If Me.spaceDown Then
            Me.ElementHost1.Cursor = CommonCode.PanCursor

        Else


            Select Case frmMain.CurrentTool

                Case "arrow" : Me.ElementHost1.Cursor = CommonCode.ArrowCursor
                Case "zoom"
                    If My.Computer.Keyboard.AltKeyDown Then
                        Me.ElementHost1.Cursor = CommonCode.ZoomOutCursor
                    Else
                        Me.ElementHost1.Cursor = CommonCode.ZoomInCursor
                    End If
                Case "button", "gauge", "slider", "image", "select", "text", "input", "list", "webpage", "video"
                    ' Assigns only when the cursor differs, so repeated move events do not keep
                    ' resetting it.
                    If Me.ElementHost1.Cursor <> Cursors.Cross Then Me.ElementHost1.Cursor = Cursors.Cross

                Case "assigndigital", "assignanalog", "assignserial", "assigntext", "assigntheme", "assignoverlayimage"
                    If Me.ElementHost1.Cursor <> Cursors.Hand Then Me.ElementHost1.Cursor = Cursors.Hand

            End Select

        End If


        If m_MouseDown Then

            If spaceDown Then

                'check for scroll

                If Me.HScroll Or Me.VScroll Then


                    m_SelectionEnd = e.GetPosition(OwnerPage.WPF)
                    ' AutoScrollPosition reads back as negative offsets but is set with positive
                    ' ones, so subtracting it adds the current scroll. For example, scrolled 100
                    ' (reads -100), start X 50, end X 30 gives 20 + 100 = 120.
                    Me.AutoScrollPosition = New System.Drawing.Point((m_SelectionStart.X - m_SelectionEnd.X) - Me.AutoScrollPosition.X, (m_SelectionStart.Y - m_SelectionEnd.Y) - Me.AutoScrollPosition.Y)

                End If



            Else
                If frmMain.CurrentTool = "select" Then

                    If Not m_SelectionDrawn Then
                        m_SelectionEnd = e.GetPosition(OwnerPage.WPF)
                        ' The rectangle is created on the first move of a drag rather than on the
                        ' press.
                        ShowSelection()
                    Else
                        m_SelectionEnd = e.GetPosition(OwnerPage.WPF)
                        ' Called before UpdateSelection, so the update works with the end point as
                        ' ContainSelection leaves it.
                        ContainSelection()
                        UpdateSelection()
                    End If

                ElseIf frmMain.CurrentTool = "button" Or frmMain.CurrentTool = "gauge" Or frmMain.CurrentTool = "slider" Or frmMain.CurrentTool = "image" Or frmMain.CurrentTool = "text" Or frmMain.CurrentTool = "input" Or frmMain.CurrentTool = "list" Or frmMain.CurrentTool = "webpage" Or frmMain.CurrentTool = "video" Then
                    'the user clicks and drags on the page to 
                    'size a new button, gauge, slider or image
                    m_SelectionEnd = e.GetPosition(OwnerPage.WPF)

                    ContainSelection()

                    If ObjectLastClicked IsNot Nothing Then
                        Dim ob As GUIObject = CType(ObjectLastClicked, GUIObject)
                        ob.ObjSelected = True
                        ' Min and max allow a drag in any direction. Start (100,50) to end (40,80)
                        ' gives X 40, width 60, Y 50, height 30.
                        ob.Width = Math.Max(m_SelectionStart.X, m_SelectionEnd.X) - Math.Min(m_SelectionStart.X, m_SelectionEnd.X)
                        ob.X = Math.Min(m_SelectionStart.X, m_SelectionEnd.X)

                        ob.Height = Math.Max(m_SelectionStart.Y, m_SelectionEnd.Y) - Math.Min(m_SelectionStart.Y, m_SelectionEnd.Y)
                        ob.Y = Math.Min(m_SelectionStart.Y, m_SelectionEnd.Y)


                    End If

                ElseIf frmMain.CurrentTool = "arrow" Then
                    ' Dragging a selected object further than a click moves the whole selection in
                    ' whole pixels; as with the arrow keys, the moves become one undo step.
                    m_SelectionEnd = e.GetPosition(OwnerPage.WPF)
                    ' CInt rounds to the nearest whole pixel, so each move is applied in whole
                    ' pixels.
                    Dim dx As Integer = CInt(m_SelectionEnd.X - m_SelectionStart.X)
                    Dim dy As Integer = CInt(m_SelectionEnd.Y - m_SelectionStart.Y)
                    ' The threshold only guards the start of a drag. Once m_SaveAfterMove is set,
                    ' any movement moves the objects.
                    If ObjectLastClicked IsNot Nothing AndAlso ObjectLastClicked.ObjSelected AndAlso Not ObjectLastClicked.Locked AndAlso e.LeftButton = Input.MouseButtonState.Pressed AndAlso (m_SaveAfterMove Or Math.Abs(dx) >= m_StartMoveAmount Or Math.Abs(dy) >= m_StartMoveAmount) Then
                        ResetTimer()
                        If Not m_SaveAfterMove Then
                            ' Created before the first move, so the command is built from the page
                            ' as it was before the drag.
                            m_Command = New CommandChangeState(CType(OwnerPage, Page))
                            m_SaveAfterMove = True
                        End If
                        OwnerPage.MoveAllSelected(dx, dy)
                        ' The anchor advances only by the applied whole pixels, so the fraction
                        ' carries over. Start 10 with pointer 13.4 moves 3, leaving 0.4 for the
                        ' next event.
                        m_SelectionStart = New System.Windows.Point(m_SelectionStart.X + dx, m_SelectionStart.Y + dy)
                    End If
                End If
            End If

        Else

            'simple move, just display the coordinates of the mouse on the page
            frmMain.SetStatusDrawing("X: " & Math.Round(e.GetPosition(OwnerPage.WPF).X) & ", Y: " & Math.Round(e.GetPosition(OwnerPage.WPF).Y))


        End If
    End Sub
End Class
