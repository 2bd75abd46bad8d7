' Provides a nine-button alignment picker whose whole state is the single ContentAlignment field
' m_Alignment. SelectedAlignment reads and writes that field as a whole, while SelectedAlignmentH
' and SelectedAlignmentV change only its column or row. Each setter splits the result into
' horizontal and vertical parts, raises SelectionChanged with them, and calls Invalidate. OnPaint
' then draws the 3x3 grid from the field. Mouse clicks and arrow keys change the selection only
' through SelectedAlignment, so they raise the event only when the value actually changes.
Imports System.ComponentModel
Imports HorizontalAlignment = System.Windows.HorizontalAlignment
Imports VerticalAlignment = System.Windows.VerticalAlignment

Public Class AlignmentTool

    ''' <summary>
    ''' Carries the selection as the System.Windows alignment enums, not as ContentAlignment, so
    ''' handlers receive the row and column separately.
    ''' </summary>
    Public Delegate Sub SelectionChangedEventHandler(ByVal hAlign As HorizontalAlignment, ByVal vAlign As VerticalAlignment)

    Public Event SelectionChanged As SelectionChangedEventHandler

#Region "Properties"
    ''' <summary>
    ''' Colour not used in this control
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> _
   Public Overloads Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As Color)
            MyBase.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the image that is displayed when an alignment button is in the off state.
    ''' </summary>
    <Category("Appearance"), Description("The off state image for each alignment button to draw.")> _
    Public Property OffImage() As Image

    ''' <summary>
    ''' Gets or sets the image that is displayed when an alignment button is in the on state.
    ''' </summary>
    <Category("Appearance"), Description("The on state image for each alignment button to draw.")> _
    Public Property OnImage() As Image

    ''' <summary>
    ''' Gets or sets the desired width of the alignment button.
    ''' </summary>
    <Category("Appearance"), Description("The width of each alignment button."), DefaultValue(GetType(Integer), "16")> _
    Public Property ButtonWidth() As Integer

    ''' <summary>
    ''' Gets or sets the desired height of the alignment button.
    ''' </summary>
    <Category("Appearance"), Description("The height of each alignment button."), DefaultValue(GetType(Integer), "16")> _
    Public Property ButtonHeight() As Integer

    ''' <summary>
    ''' Setting a new value splits it in two: the first Select fixes the row, and the second fixes
    ''' the column. Anything not matched stays Center. For example, BottomRight gives vAlign Bottom
    ''' and hAlign Right, and MiddleCenter leaves both Center.
    ''' </summary>
    Public Property SelectedAlignment() As ContentAlignment
        Get
            Return m_Alignment
        End Get
        Set(ByVal value As ContentAlignment)
            ' Assigning the current value returns here with no event and no repaint. Click and key
            ' handling depend on this to ignore repeated selections.
            If m_Alignment = value Then
                Return
            End If

            m_Alignment = value
            Dim hAlign As HorizontalAlignment = HorizontalAlignment.Center
            Dim vAlign As VerticalAlignment = VerticalAlignment.Center

            Select Case m_Alignment
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    vAlign = VerticalAlignment.Bottom
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    vAlign = VerticalAlignment.Top
            End Select
            Select Case m_Alignment
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    hAlign = HorizontalAlignment.Left
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    hAlign = HorizontalAlignment.Right
            End Select
            RaiseEvent SelectionChanged(hAlign, vAlign)
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' The grid starts on the middle button. This backing field is shared by all three alignment
    ''' properties, so a change through any one of them is visible through the others.
    ''' </summary>
    Private m_Alignment As ContentAlignment = ContentAlignment.MiddleCenter

    ''' <summary>
    ''' Reads the column from the shared field. The setter keeps the current row and moves only the
    ''' column. Unlike SelectedAlignment, it has no early return, so it raises SelectionChanged and
    ''' repaints even when the column is unchanged.
    ''' </summary>
    Public Property SelectedAlignmentH() As HorizontalAlignment
        Get
            Select Case m_Alignment
                Case ContentAlignment.TopLeft, ContentAlignment.BottomLeft, ContentAlignment.MiddleLeft
                    Return HorizontalAlignment.Left
                Case ContentAlignment.TopRight, ContentAlignment.BottomRight, ContentAlignment.MiddleRight
                    Return HorizontalAlignment.Right
                Case Else
                    Return HorizontalAlignment.Center
            End Select
        End Get
        Set(ByVal value As HorizontalAlignment)
            ' Example: from TopRight, setting Left gives TopLeft. Any value other than Left or
            ' Right, including Stretch, falls to Case Else and selects the centre column of the
            ' current row.
            Select Case value
                Case HorizontalAlignment.Left
                    Select Case m_Alignment
                        Case ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                            m_Alignment = ContentAlignment.BottomLeft
                        Case ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                            m_Alignment = ContentAlignment.MiddleLeft
                        Case ContentAlignment.TopCenter, ContentAlignment.TopRight
                            m_Alignment = ContentAlignment.TopLeft
                    End Select
                Case HorizontalAlignment.Right
                    Select Case m_Alignment
                        Case ContentAlignment.BottomCenter, ContentAlignment.BottomLeft
                            m_Alignment = ContentAlignment.BottomRight
                        Case ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft
                            m_Alignment = ContentAlignment.MiddleRight
                        Case ContentAlignment.TopCenter, ContentAlignment.TopLeft
                            m_Alignment = ContentAlignment.TopRight
                    End Select
                Case Else
                    Select Case m_Alignment
                        Case ContentAlignment.BottomLeft, ContentAlignment.BottomRight
                            m_Alignment = ContentAlignment.BottomCenter
                        Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight
                            m_Alignment = ContentAlignment.MiddleCenter
                        Case ContentAlignment.TopLeft, ContentAlignment.TopRight
                            m_Alignment = ContentAlignment.TopCenter
                    End Select
            End Select
            ' The row is derived again from the updated field so that the event reports the row
            ' that is actually kept.
            Dim vAlign As VerticalAlignment = VerticalAlignment.Center
            Select Case m_Alignment
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    vAlign = VerticalAlignment.Bottom
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    vAlign = VerticalAlignment.Top
            End Select
            ' The event passes value exactly as given, while the row comes from the field.
            RaiseEvent SelectionChanged(value, vAlign)
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Mirrors SelectedAlignmentH for rows: it keeps the column and moves only the row. It also
    ''' raises the event on every assignment.
    ''' </summary>
    Public Property SelectedAlignmentV() As VerticalAlignment
        Get
            Select Case m_Alignment
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    Return VerticalAlignment.Top
                Case ContentAlignment.BottomRight, ContentAlignment.BottomLeft, ContentAlignment.BottomCenter
                    Return VerticalAlignment.Bottom
                Case Else
                    Return VerticalAlignment.Center
            End Select
        End Get
        Set(ByVal value As VerticalAlignment)
            ' Example: from MiddleLeft, setting Bottom gives BottomLeft. Values other than Top or
            ' Bottom, such as Stretch, select the middle row of the current column.
            Select Case value
                Case VerticalAlignment.Top
                    Select Case m_Alignment
                        Case ContentAlignment.BottomLeft, ContentAlignment.MiddleLeft
                            m_Alignment = ContentAlignment.TopLeft
                        Case ContentAlignment.BottomCenter, ContentAlignment.MiddleCenter
                            m_Alignment = ContentAlignment.TopCenter
                        Case ContentAlignment.BottomRight, ContentAlignment.MiddleRight
                            m_Alignment = ContentAlignment.TopRight
                    End Select
                Case VerticalAlignment.Bottom
                    Select Case m_Alignment
                        Case ContentAlignment.MiddleLeft, ContentAlignment.TopLeft
                            m_Alignment = ContentAlignment.BottomLeft
                        Case ContentAlignment.MiddleCenter, ContentAlignment.TopCenter
                            m_Alignment = ContentAlignment.BottomCenter
                        Case ContentAlignment.MiddleRight, ContentAlignment.TopRight
                            m_Alignment = ContentAlignment.BottomRight
                    End Select
                Case Else
                    Select Case m_Alignment
                        Case ContentAlignment.TopLeft, ContentAlignment.BottomLeft
                            m_Alignment = ContentAlignment.MiddleLeft
                        Case ContentAlignment.TopCenter, ContentAlignment.BottomCenter
                            m_Alignment = ContentAlignment.MiddleCenter
                        Case ContentAlignment.TopRight, ContentAlignment.BottomRight
                            m_Alignment = ContentAlignment.MiddleRight
                    End Select
            End Select
            ' There is no initial value here, so Case Else must assign Center for the centre
            ' column.
            Dim hAlign As HorizontalAlignment
            Select Case m_Alignment
                Case ContentAlignment.BottomLeft, ContentAlignment.MiddleLeft, ContentAlignment.TopLeft
                    hAlign = HorizontalAlignment.Left
                Case ContentAlignment.BottomRight, ContentAlignment.MiddleRight, ContentAlignment.TopRight
                    hAlign = HorizontalAlignment.Right
                Case Else
                    hAlign = HorizontalAlignment.Center
            End Select
            RaiseEvent SelectionChanged(hAlign, value)
            Invalidate()
        End Set
    End Property
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Set control styles
        Dim styles As ControlStyles = ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.SupportsTransparentBackColor
        ' Double buffering with user painting lets OnPaint redraw all nine images without flicker.
        ' ResizeRedraw repaints the grid whenever the size changes the button positions.
        SetStyle(styles, True)
        UpdateStyles()

        ' Set default property values
        MyBase.BackColor = System.Drawing.Color.Transparent
        MyBase.BackgroundImageLayout = ImageLayout.Center
        ' These match the DefaultValue attributes of 16, so the designer treats them as defaults.
        ButtonHeight = 16
        ButtonWidth = 16

        ' The field is already MiddleCenter. Because these setters have no early return, each one
        ' still raises SelectionChanged, which happens twice during construction.
        SelectedAlignmentH = HorizontalAlignment.Center
        SelectedAlignmentV = VerticalAlignment.Center

        Width = 60
        Height = 60
        Text = ""
    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Paint method for the AlignmentTool
    ''' </summary>
    ''' <param name="pe">The event arguments associated with the PaintEventHandler</param>
    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)

        ' Nothing is drawn unless both images are set. Each image is drawn at its own size at the
        ' given point, so ButtonWidth and ButtonHeight only decide where images are placed. Their
        ' combined layout is x = 0, Width/2 - ButtonWidth/2, or Width - ButtonWidth, with y placed
        ' the same way. At the default 60x60 with 16-pixel buttons, columns and rows start at 0,
        ' 22 and 44.
        MyBase.OnPaint(pe)

        'Draw the nine buttons
        If OnImage IsNot Nothing And OffImage IsNot Nothing Then
            If SelectedAlignment = ContentAlignment.TopLeft Then
                pe.Graphics.DrawImage(OnImage, 0, 0)
            Else
                pe.Graphics.DrawImage(OffImage, 0, 0)
            End If
            If SelectedAlignment = ContentAlignment.TopCenter Then
                ' CInt rounds the halved value to a whole pixel. An odd Width such as 61 gives
                ' 30.5 - 8 = 22.5, which rounds to 22.
                pe.Graphics.DrawImage(OnImage, CInt(0 + Width / 2 - ButtonWidth / 2), 0)
            Else
                pe.Graphics.DrawImage(OffImage, CInt(0 + Width / 2 - ButtonWidth / 2), 0)
            End If
            If SelectedAlignment = ContentAlignment.TopRight Then
                pe.Graphics.DrawImage(OnImage, 0 + Width - ButtonWidth, 0)
            Else
                pe.Graphics.DrawImage(OffImage, 0 + Width - ButtonWidth, 0)
            End If

            If SelectedAlignment = ContentAlignment.MiddleLeft Then
                pe.Graphics.DrawImage(OnImage, 0, CInt(Height / 2 - ButtonHeight / 2))
            Else
                pe.Graphics.DrawImage(OffImage, 0, CInt(Height / 2 - ButtonHeight / 2))
            End If
            If SelectedAlignment = ContentAlignment.MiddleCenter Then
                pe.Graphics.DrawImage(OnImage, CInt(Width / 2 - ButtonWidth / 2), CInt(Height / 2 - ButtonHeight / 2))
            Else
                pe.Graphics.DrawImage(OffImage, CInt(Width / 2 - ButtonWidth / 2), CInt(Height / 2 - ButtonHeight / 2))
            End If
            If SelectedAlignment = ContentAlignment.MiddleRight Then
                pe.Graphics.DrawImage(OnImage, Width - ButtonWidth, CInt(Height / 2 - ButtonHeight / 2))
            Else
                pe.Graphics.DrawImage(OffImage, Width - ButtonWidth, CInt(Height / 2 - ButtonHeight / 2))
            End If

            If SelectedAlignment = ContentAlignment.BottomLeft Then
                pe.Graphics.DrawImage(OnImage, 0, Height - ButtonHeight)
            Else
                pe.Graphics.DrawImage(OffImage, 0, Height - ButtonHeight)
            End If
            If SelectedAlignment = ContentAlignment.BottomCenter Then
                pe.Graphics.DrawImage(OnImage, CInt(Width / 2 - ButtonWidth / 2), Height - ButtonHeight)
            Else
                pe.Graphics.DrawImage(OffImage, CInt(Width / 2 - ButtonWidth / 2), Height - ButtonHeight)
            End If
            If SelectedAlignment = ContentAlignment.BottomRight Then
                pe.Graphics.DrawImage(OnImage, Width - ButtonWidth, Height - ButtonHeight)
            Else
                pe.Graphics.DrawImage(OffImage, Width - ButtonWidth, Height - ButtonHeight)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works out which button was clicked
    ''' </summary>
    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseClick(e)

        ' Hit-testing picks a column from X, then a row from Y, using inclusive ranges. At 60x60
        ' with 16-pixel buttons, the columns are X <= 16, 22 to 38, and >= 44, and the rows use
        ' the same bounds on Y. A click at (50, 30) selects MiddleRight. A click at (40, 50) lies
        ' in a gap and changes nothing. When the control is small enough for ranges to overlap,
        ' the left column and then the top row win because they are tested first.
        If e.X <= ButtonWidth Then
            If e.Y <= ButtonHeight Then
                SelectedAlignment = ContentAlignment.TopLeft
            ElseIf e.Y >= Height / 2 - ButtonHeight / 2 And e.Y <= Height / 2 + ButtonHeight / 2 Then
                SelectedAlignment = ContentAlignment.MiddleLeft
            ElseIf e.Y >= Height - ButtonHeight Then
                SelectedAlignment = ContentAlignment.BottomLeft
            End If
        ElseIf e.X >= Width / 2 - ButtonWidth / 2 And e.X <= Width / 2 + ButtonWidth / 2 Then
            If e.Y <= ButtonHeight Then
                SelectedAlignment = ContentAlignment.TopCenter
            ElseIf e.Y >= Height / 2 - ButtonHeight / 2 And e.Y <= Height / 2 + ButtonHeight / 2 Then
                SelectedAlignment = ContentAlignment.MiddleCenter
            ElseIf e.Y >= Height - ButtonHeight Then
                SelectedAlignment = ContentAlignment.BottomCenter
            End If
        ElseIf e.X >= Width - ButtonWidth Then
            If e.Y <= ButtonHeight Then
                SelectedAlignment = ContentAlignment.TopRight
            ElseIf e.Y >= Height / 2 - ButtonHeight / 2 And e.Y <= Height / 2 + ButtonHeight / 2 Then
                SelectedAlignment = ContentAlignment.MiddleRight
            ElseIf e.Y >= Height - ButtonHeight Then
                SelectedAlignment = ContentAlignment.BottomRight
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the mouse cursor to a 'hand' if hovering over a clickable button
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)

        ' The cursor is reset before testing so that moving off a button brings back the default.
        ' These regions copy the ones in OnMouseClick, so both must be changed together.
        Cursor = Cursors.Default

        If e.X <= ButtonWidth Then
            If e.Y <= ButtonHeight Then
                Cursor = Cursors.Hand
            ElseIf e.Y >= Height / 2 - ButtonHeight / 2 And e.Y <= Height / 2 + ButtonHeight / 2 Then
                Cursor = Cursors.Hand
            ElseIf e.Y >= Height - ButtonHeight Then
                Cursor = Cursors.Hand
            End If
        ElseIf e.X >= Width / 2 - ButtonWidth / 2 And e.X <= Width / 2 + ButtonWidth / 2 Then
            If e.Y <= ButtonHeight Then
                Cursor = Cursors.Hand
            ElseIf e.Y >= Height / 2 - ButtonHeight / 2 And e.Y <= Height / 2 + ButtonHeight / 2 Then
                Cursor = Cursors.Hand
            ElseIf e.Y >= Height - ButtonHeight Then
                Cursor = Cursors.Hand
            End If
        ElseIf e.X >= Width - ButtonWidth Then
            If e.Y <= ButtonHeight Then
                Cursor = Cursors.Hand
            ElseIf e.Y >= Height / 2 - ButtonHeight / 2 And e.Y <= Height / 2 + ButtonHeight / 2 Then
                Cursor = Cursors.Hand
            ElseIf e.Y >= Height - ButtonHeight Then
                Cursor = Cursors.Hand
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each arrow moves the selection one step within the grid. A key pressed at the edge, such as
    ''' Left on TopLeft, changes nothing. Every assignment goes through SelectedAlignment, so each
    ''' step raises SelectionChanged once.
    ''' </summary>
    Private Sub AlignmentTool_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Left Then
            If SelectedAlignment = ContentAlignment.TopCenter Then SelectedAlignment = ContentAlignment.TopLeft
            If SelectedAlignment = ContentAlignment.MiddleCenter Then SelectedAlignment = ContentAlignment.MiddleLeft
            If SelectedAlignment = ContentAlignment.BottomCenter Then SelectedAlignment = ContentAlignment.BottomLeft

            ' Order matters: centre-to-edge checks run before the edge-to-centre ones. Left on
            ' TopRight first becomes TopCenter, and the TopCenter check has already been passed,
            ' so it does not go on to TopLeft. Reversing the order would move two steps in one
            ' press.
            If SelectedAlignment = ContentAlignment.TopRight Then SelectedAlignment = ContentAlignment.TopCenter
            If SelectedAlignment = ContentAlignment.MiddleRight Then SelectedAlignment = ContentAlignment.MiddleCenter
            If SelectedAlignment = ContentAlignment.BottomRight Then SelectedAlignment = ContentAlignment.BottomCenter
        End If
        If e.KeyCode = Keys.Right Then
            If SelectedAlignment = ContentAlignment.TopCenter Then SelectedAlignment = ContentAlignment.TopRight
            If SelectedAlignment = ContentAlignment.MiddleCenter Then SelectedAlignment = ContentAlignment.MiddleRight
            If SelectedAlignment = ContentAlignment.BottomCenter Then SelectedAlignment = ContentAlignment.BottomRight

            If SelectedAlignment = ContentAlignment.TopLeft Then SelectedAlignment = ContentAlignment.TopCenter
            If SelectedAlignment = ContentAlignment.MiddleLeft Then SelectedAlignment = ContentAlignment.MiddleCenter
            If SelectedAlignment = ContentAlignment.BottomLeft Then SelectedAlignment = ContentAlignment.BottomCenter
        End If
        If e.KeyCode = Keys.Up Then
            If SelectedAlignment = ContentAlignment.MiddleLeft Then SelectedAlignment = ContentAlignment.TopLeft
            If SelectedAlignment = ContentAlignment.MiddleCenter Then SelectedAlignment = ContentAlignment.TopCenter
            If SelectedAlignment = ContentAlignment.MiddleRight Then SelectedAlignment = ContentAlignment.TopRight

            If SelectedAlignment = ContentAlignment.BottomLeft Then SelectedAlignment = ContentAlignment.MiddleLeft
            If SelectedAlignment = ContentAlignment.BottomCenter Then SelectedAlignment = ContentAlignment.MiddleCenter
            If SelectedAlignment = ContentAlignment.BottomRight Then SelectedAlignment = ContentAlignment.MiddleRight
        End If
        If e.KeyCode = Keys.Down Then
            If SelectedAlignment = ContentAlignment.MiddleLeft Then SelectedAlignment = ContentAlignment.BottomLeft
            If SelectedAlignment = ContentAlignment.MiddleCenter Then SelectedAlignment = ContentAlignment.BottomCenter
            If SelectedAlignment = ContentAlignment.MiddleRight Then SelectedAlignment = ContentAlignment.BottomRight

            If SelectedAlignment = ContentAlignment.TopLeft Then SelectedAlignment = ContentAlignment.MiddleLeft
            If SelectedAlignment = ContentAlignment.TopCenter Then SelectedAlignment = ContentAlignment.MiddleCenter
            If SelectedAlignment = ContentAlignment.TopRight Then SelectedAlignment = ContentAlignment.MiddleRight
        End If
    End Sub
#End Region

End Class
