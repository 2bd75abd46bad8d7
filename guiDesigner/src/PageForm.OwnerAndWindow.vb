' Hosts a page canvas inside a WinForms window and keeps it in step with the rest of the editor. A
' non-client click clears focus in the other tool forms, refreshes undo menu items and sets the
' current project before default handling. On resize, the shadow picture and the WPF ElementHost
' are centred. Keyboard messages the WPF canvas does not handle come back through HwndSourceHook
' into WinForms key processing, where KeyDown and KeyUp drive space-panning and zoom shortcuts.
' OwnerPage and ObjectLastClicked must be set before StartCustomJoinAssign, which overlays a text
' box and hooks the mouse until the assigning flags are cleared.
#Region "Imports"
Imports System.Runtime.InteropServices
Imports guiDesigner.CommonCode
Imports guiDesigner.Utilities
Imports System.ComponentModel
Imports System.Windows'Rect,clipboard
Imports System.Windows.Media
Imports System.Windows.Input
Imports System.Windows.Forms.Integration
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Effects
Imports System.CodeDom.Compiler
Imports System.CodeDom
Imports guiDesigner.PageScrollerWPF
#End Region
Partial Class PageForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWebpageCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWebpageDelete As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuVideoWindow As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuVideoProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVideoLock As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVideoCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVideoDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMultipleMomentaryMode As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMultipleToggleMode As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMomentaryMode As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToggleMode As System.Windows.Forms.MenuItem
#End Region

    ''' <summary>
    ''' Windows sends this message when the left button is pressed on the non-client area, such as
    ''' the title bar or border.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Long = &HA1

    ''' <summary>
    ''' Clearing ActiveControl on each tool form takes focus away from their editors before this
    ''' window's non-client click is processed.
    ''' </summary>
    Protected Overrides Sub DefWndProc(ByRef m As System.Windows.Forms.Message)
        If (m.Msg = WM_NCLBUTTONDOWN) Then
            'handles situation where properties windows not closed, and they click the parent
            frmMain.ActiveControl = Nothing
            FormThemeLibrary.ActiveControl = Nothing 'removes focus from the other form
            FormGestureManager.ActiveControl = Nothing
            FormTags.ActiveControl = Nothing
            OwnerPage.EnableUndoMenuItems()
            currentProject = CType(OwnerPage, Page).GetProject()
        End If

        ' The base call still has to run so the title-bar drag, resize or close behaves normally.
        MyBase.DefWndProc(m)
    End Sub

    Private Sub PageForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        'generates LostFocus() event
        frmMain.ActiveControl = Nothing

        ' A click on the form's own surface, outside the hosted canvas, passes False to the
        ' owner's SelectAll.
        OwnerPage.SelectAll(False)
    End Sub

    ''' <summary>
    ''' Paints four nested translucent black rectangles, each inset one pixel further, so their
    ''' alpha stacks toward the centre: the outer ring gets one alpha-10 layer and everything inside
    ''' the 3-pixel inset gets all four layers. Any exception is swallowed, which leaves the
    ''' previous image in place.
    ''' </summary>
    Public Sub GenerateBorder()
        'Try generating the shadow
        Dim g As Graphics
        Dim b As Bitmap

        Try
            ' A zero width or height makes the Bitmap constructor throw, which the empty Catch
            ' absorbs.
            b = New Bitmap(picShadow.Width, picShadow.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            g = Graphics.FromImage(b)
            Using brush10 As New SolidBrush(System.Drawing.Color.FromArgb(10, System.Drawing.Color.Black)),
                  brush20 As New SolidBrush(System.Drawing.Color.FromArgb(20, System.Drawing.Color.Black))
                Try
                    g.FillRectangle(brush10,
                                    New Rectangle(0, 0, b.Width, b.Height))
                    g.FillRectangle(brush10,
                        New Rectangle(1, 1, b.Width - 2, b.Height - 2))
                    g.FillRectangle(brush20,
                        New Rectangle(2, 2, b.Width - 4, b.Height - 4))
                    g.FillRectangle(brush20,
                        New Rectangle(3, 3, b.Width - 6, b.Height - 6))
                Finally
                    g.Dispose()
                End Try
            End Using
            ' The new image is assigned before the old one is disposed, so the picture box never
            ' holds a disposed image.
            Dim oldImage As System.Drawing.Image = picShadow.Image
            picShadow.Image = b
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub PageForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.SuspendLayout()
        ' Centres against the client area, offset by AutoScrollPosition, which is zero or negative
        ' when scrolled. Example: client width 800 and shadow width 408 give 400 - 204 = 196,
        ' while client width 300 gives -54, clamped to -4. The shadow clamps at -4 and the host at
        ' 0, so on a narrow form the shadow can sit past the host's top-left edge.
        picShadow.Left = AutoScrollPosition.X + Math.Max(-4, (ClientSize.Width / 2) - (picShadow.Width / 2))
        picShadow.Top = AutoScrollPosition.Y + Math.Max(-4, (ClientSize.Height / 2) - (picShadow.Height / 2))
        ElementHost1.Left = AutoScrollPosition.X + Math.Max(0, (ClientSize.Width / 2) - (ElementHost1.Width / 2))
        ElementHost1.Top = AutoScrollPosition.Y + Math.Max(0, (ClientSize.Height / 2) - (ElementHost1.Height / 2))

        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' At most one of m_OwnerPage and m_OwnerSubpage is assigned per set. If both end up set, the
    ''' getter returns the page.
    ''' </summary>
    Private m_OwnerPage As Page
    Private m_OwnerSubpage As Subpage
    Private m_ObjLastClicked As Object
    Private m_TextAssign As Boolean
    Private m_JoinCustomAssign As Boolean
    Private WithEvents m_Scroller As System.Windows.Forms.TrackBar
    Private m_Project As Project
    ''' <summary>
    ''' Set while the space key is held and cleared when it is released.
    ''' </summary>
    Private spaceDown As Boolean

    Public Property OwnerPage() As Object
        Get
            If m_OwnerPage Is Nothing Then
                If m_OwnerSubpage Is Nothing Then
                    Return Nothing
                Else
                    Return m_OwnerSubpage
                End If
            End If
            Return m_OwnerPage
        End Get
        Set(Value As Object)
            If TypeOf Value Is Subpage Then
                m_OwnerSubpage = Value
            Else
                m_OwnerPage = Value
            End If
            ' Value must not be Nothing, because GetProject is called on it late-bound.
            m_Project = Value.GetProject()
        End Set
    End Property

    'gets the last object that was clicked on the ownerpage
    Public Property ObjectLastClicked() As Object
        Get
            Return m_ObjLastClicked
        End Get
        Set(Value As Object)
            m_ObjLastClicked = Value
        End Set
    End Property

    'tells us whether or not the textbox was clicked on and hence we are in the mode to assign text
    Public Property AssigningText() As Boolean
        Get
            Return m_TextAssign
        End Get
        Set(Value As Boolean)
            ' Also mirrors the flag into the shared ClickAssignText. Turning the mode off removes
            ' the shared m_TextBox and releases the mouse hook taken in StartCustomJoinAssign.
            m_TextAssign = Value
            ClickAssignText = Value
            If Not Value Then
                Me.SuspendLayout()
                Me.Controls.Remove(m_TextBox)
                Me.ResumeLayout(False)
                Me.PerformLayout()
                m_clsMouseHook.UnhookMouse()
            End If
        End Set
    End Property

    'tells us whether or not the custom join was clicked on and hence we are in the mode to assign custom join
    Public Property AssigningCustomJoin() As Boolean
        Get
            Return m_JoinCustomAssign
        End Get
        Set(Value As Boolean)
            ' Same teardown as AssigningText, but mirrors the flag into
            ' CommonCode.ClickAssignJoin.
            m_JoinCustomAssign = Value
            CommonCode.ClickAssignJoin = Value
            If Not Value Then
                Me.SuspendLayout()
                Me.Controls.Remove(m_TextBox)
                Me.ResumeLayout(False)
                Me.PerformLayout()
                m_clsMouseHook.UnhookMouse()
            End If
        End Set
    End Property


    Private WithEvents m_TextBox As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Covers the last clicked object with a text box scaled by the zoom level and offset by the
    ''' host position. Example: X=10, Y=20, W=100, H=30 at zoom 2 with the host at (50,40) gives a
    ''' box at (70,80) of size 200x60. If no object was clicked, only layout is resumed.
    ''' </summary>
    Public Sub StartCustomJoinAssign(ByVal e As Input.MouseButtonEventArgs, ByVal join As Integer)
        Me.SuspendLayout()
        Dim obj As GUIObject
        obj = ObjectLastClicked
        If (Not obj Is Nothing) Then

            m_TextBox = New System.Windows.Forms.TextBox
            m_TextBox.Multiline = False
            m_TextBox.Size = New System.Drawing.Size(obj.Width * OwnerPage.ZoomLevel, obj.Height * OwnerPage.ZoomLevel)
            m_TextBox.Location = New System.Drawing.Point(obj.X * OwnerPage.ZoomLevel + ElementHost1.Left, obj.Y * OwnerPage.ZoomLevel + ElementHost1.Top)

            ' The integer is converted implicitly to its decimal text.
            m_TextBox.Text = join

            Me.Controls.Add(m_TextBox)
            m_TextBox.BringToFront()

            Me.ResumeLayout(False)
            Me.PerformLayout()

            ' Focus comes first, then the full text is selected so typing replaces the current
            ' value.
            m_TextBox.Focus()
            m_TextBox.SelectionStart = 0
            m_TextBox.SelectionLength = m_TextBox.TextLength

            ' The flag is set only once the box is in place. The mouse hook is released when
            ' either assigning property is set to False.
            AssigningCustomJoin = True
            m_clsMouseHook.HookMouse()
        Else
            Me.ResumeLayout(False)
        End If
    End Sub

    ''' <summary>
    ''' Normalises two corners, in either order, into a rectangle with non-negative size. Example:
    ''' (50,10) and (20,40) give X=20, Y=10, W=30, H=30. Equal coordinates give zero width or
    ''' height.
    ''' </summary>
    Public Function CreateRectFromPoints(ByVal x As Integer, ByVal y As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As Rectangle
        Dim newRect As New Rectangle()

        If (x < x2) Then
            newRect.Width = x2 - x
            newRect.X = x
        Else
            newRect.Width = x - x2
            newRect.X = x2
        End If

        If (y < y2) Then
            newRect.Height = y2 - y
            newRect.Y = y
        Else
            newRect.Height = y - y2
            newRect.Y = y2
        End If

        Return newRect
    End Function

    ' The hosting WPF control will call this function when it receives an unhandled keyboard message.
    Function HwndSourceHook(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr, ByRef handled As Boolean) As IntPtr
        ' The hook sees every message of the canvas's window; only WM_KEYFIRST to WM_KEYLAST are keys.
        If msg < &H100 OrElse msg > &H109 Then Return IntPtr.Zero

        ' Rebuilds a WinForms message from the raw parameters so the form's normal key routing,
        ' including the KeyDown and KeyUp handlers, sees keys typed in the canvas.
        Dim m As New System.Windows.Forms.Message()
        m.LParam = lParam
        m.Msg = msg
        m.WParam = wParam
        m.HWnd = hwnd
        'the parameter handled boolean will be set by ProcessKeyEventArgs to
        'indicate if the msg is handled or not.
        handled = MyBase.ProcessKeyEventArgs(m)
        ' The result reaches the caller only through handled. The return value is always zero.
        Return IntPtr.Zero
    End Function

    Protected Overrides Function ProcessKeyEventArgs(ByRef m As System.Windows.Forms.Message) As Boolean
        ' Just let the base class handle keyboard events
        Return MyBase.ProcessKeyEventArgs(m)
    End Function

    Private Sub PageForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Holding space switches the host to the pan cursor. KeyUp clears the flag but does not
        ' restore the cursor here.
        If e.KeyCode = Keys.Space Then
            spaceDown = True
            ElementHost1.Cursor = PanCursor
        End If
    End Sub

    Private Sub PageForm_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Space Then
            spaceDown = False
        ElseIf e.KeyCode = Keys.OemPlus Then 'Plus key handler
            CType(OwnerPage, Page).ZoomIn()
        ElseIf e.KeyCode = Keys.OemMinus Then 'Minus key handler
            CType(OwnerPage, Page).ZoomOut()
        ElseIf e.KeyCode = Keys.D1 And e.Control Then 'Ctrl+1 zoom to actual size
            CType(OwnerPage, Page).ZoomActual()
        End If
    End Sub

    Private Sub ResetTimer()
        ' Switching Enabled off and on again restarts the interval from zero, so the tick is
        ' postponed while calls keep arriving.
        savestateTimer.Enabled = False
        savestateTimer.Enabled = True
    End Sub
End Class
