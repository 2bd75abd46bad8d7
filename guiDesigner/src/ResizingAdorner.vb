' Draws a selection frame around one GUIObject on a design page and lets the user resize it by
' dragging eight Thumbs on its corners and edge midpoints, with labels for width, height and
' position. Each Thumb's DragDelta becomes a set of edge offsets passed to the owning page's
' ResizeSelected, so every change goes through the page rather than straight to the element. A
' drag is bracketed for undo: mouse down on a Thumb creates a CommandChangeState from the page,
' and mouse up records the new state and raises ResizerChanged. Holding Shift on the bottom-right
' Thumb switches from DragDelta to raw mouse-move deltas tracked in startPos. RefreshAdorner
' restyles the Thumbs for locked, label, subpage and ordinary elements, and animates the frame for
' a list in test mode.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Documents
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Shapes

''' <summary>
''' Adorner that keeps its own twelve visuals in visualChildren and hands them to WPF through the
''' two overrides at the end of the class.
''' </summary>
Public Class ResizingAdorner
    Inherits Adorner

    ' Resizing adorner uses Thumbs for visual elements.  
    ' The Thumbs have built-in mouse input handling.

    ' Command For UndoRedo
    Private m_Command As CommandChangeState

    Private topLeft, topRight, bottomLeft, bottomRight As Thumb
    Private thumbTop, thumbRight, thumbBottom, thumbLeft As Thumb
    Private wText, hText, xyText As TextBlock
    Private theRect As New Rectangle
    ''' <summary>
    ''' Last mouse position in adorner coordinates for the Shift-drag path; the default Point
    ''' (Nothing) marks that no drag is in progress.
    ''' </summary>
    Private startPos As Point
    ''' <summary>
    ''' The adorned element as a GUIObject; its OwnerPage receives every resize, and its Locked flag
    ''' gates the mouse handlers.
    ''' </summary>
    Private adornElement As GUIObject

    ''' <summary>
    ''' Raised on mouse up after the command has captured the new page state; UndoName is the label
    ''' for the undo entry.
    ''' </summary>
    Friend Event ResizerChanged(ByVal Command As CommandChangeState, ByVal UndoName As String)

    ' To store and manage the adorner's visual children.
    Private visualChildren As VisualCollection

    ' Initialize the ResizingAdorner.
    Public Sub New(ByVal adornedElement As UIElement)
        MyBase.New(adornedElement)
        ' Must exist before BuildAdornerCorner and the Add calls below, which put visuals into it.
        visualChildren = New VisualCollection(Me)

        ' Has to be set before the Thumbs are built, since BuildAdornerCorner reads Locked and the
        ' type of adornElement.
        adornElement = TryCast(AdornedElement, GUIObject)

        theRect.Stroke = New SolidColorBrush(Colors.White)
        theRect.Opacity = 0.5
        theRect.Width = adornElement.Width
        theRect.Height = adornElement.Height
        ' The frame is only a drawing; with hit testing off, clicks pass through to the element
        ' beneath.
        theRect.IsHitTestVisible = False
        ' Added first, so it sits at index 0 and is drawn beneath the Thumbs and labels added
        ' after it.
        visualChildren.Add(theRect)

        ' Each call assigns the new Thumb to the ByRef field and appends it, so the Thumbs take
        ' indexes 1 to 8 in this order.
        BuildAdornerCorner(topLeft, Cursors.SizeNWSE)
        BuildAdornerCorner(topRight, Cursors.SizeNESW)
        BuildAdornerCorner(bottomLeft, Cursors.SizeNESW)
        BuildAdornerCorner(bottomRight, Cursors.SizeNWSE)
        BuildAdornerCorner(thumbTop, Cursors.SizeNS)
        BuildAdornerCorner(thumbBottom, Cursors.SizeNS)
        BuildAdornerCorner(thumbLeft, Cursors.SizeWE)
        BuildAdornerCorner(thumbRight, Cursors.SizeWE)

        ' Width label, shown below the element; the height label is styled the same way and
        ' rotated later in ArrangeOverride.
        wText = New TextBlock()
        wText.IsHitTestVisible = False
        wText.Foreground = Brushes.Red
        wText.Background = Brushes.White
        wText.HorizontalAlignment = Windows.HorizontalAlignment.Center
        wText.VerticalAlignment = Windows.VerticalAlignment.Center
        wText.Padding = New Thickness(3, 1, 3, 1)

        hText = New TextBlock()
        hText.IsHitTestVisible = False
        hText.Foreground = Brushes.Red
        hText.Background = Brushes.White
        hText.HorizontalAlignment = Windows.HorizontalAlignment.Center
        hText.VerticalAlignment = Windows.VerticalAlignment.Center
        hText.Padding = New Thickness(3, 1, 3, 1)

        xyText = New TextBlock()
        xyText.IsHitTestVisible = False
        xyText.Foreground = Brushes.Black
        ' Half-transparent background, so the position label above the element does not fully hide
        ' what is under it.
        Dim bgBrush As New SolidColorBrush()
        bgBrush.Color = Colors.White
        bgBrush.Opacity = 0.5
        xyText.Background = bgBrush
        xyText.HorizontalAlignment = Windows.HorizontalAlignment.Left
        xyText.VerticalAlignment = Windows.VerticalAlignment.Center
        xyText.Padding = New Thickness(3, 1, 3, 1)

        visualChildren.Add(wText)
        visualChildren.Add(hText)
        visualChildren.Add(xyText)

        ' Add handlers for resizing.
        If Not TypeOf adornElement Is GUISubpage Then
            ' A GUISubpage gets no resize or undo handlers, and BuildAdornerCorner also makes its
            ' Thumbs non-hit-testable, so it cannot be resized here. Handlers are attached only at
            ' construction, so when RefreshAdorner later makes Thumbs hit-testable it does not add
            ' any handlers.
            AddHandler bottomLeft.DragDelta, New DragDeltaEventHandler(AddressOf HandleBottomLeft)
            AddHandler bottomRight.DragDelta, New DragDeltaEventHandler(AddressOf HandleBottomRight)
            AddHandler topLeft.DragDelta, New DragDeltaEventHandler(AddressOf HandleTopLeft)
            AddHandler topRight.DragDelta, New DragDeltaEventHandler(AddressOf HandleTopRight)
            AddHandler thumbBottom.DragDelta, New DragDeltaEventHandler(AddressOf HandleBottom)
            AddHandler thumbTop.DragDelta, New DragDeltaEventHandler(AddressOf HandleTop)
            AddHandler thumbLeft.DragDelta, New DragDeltaEventHandler(AddressOf HandleLeft)
            AddHandler thumbRight.DragDelta, New DragDeltaEventHandler(AddressOf HandleRight)

            ' Every Thumb starts an undo command on mouse down; Preview events arrive before the
            ' Thumb's own drag handling.
            AddHandler bottomLeft.PreviewMouseDown, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseDown)
            AddHandler bottomRight.PreviewMouseDown, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseDown)
            AddHandler topLeft.PreviewMouseDown, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseDown)
            AddHandler topRight.PreviewMouseDown, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseDown)
            AddHandler thumbBottom.PreviewMouseDown, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseDown)
            AddHandler thumbLeft.PreviewMouseDown, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseDown)
            AddHandler thumbRight.PreviewMouseDown, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseDown)
            AddHandler thumbTop.PreviewMouseDown, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseDown)

            ' Only the bottom-right Thumb tracks raw mouse moves, so the Shift-drag path exists
            ' for that corner alone.
            AddHandler bottomRight.PreviewMouseMove, New System.Windows.Input.MouseEventHandler(AddressOf ThumbMouseMove)

            AddHandler bottomLeft.PreviewMouseUp, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseUp)
            AddHandler bottomRight.PreviewMouseUp, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseUp)
            AddHandler topLeft.PreviewMouseUp, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseUp)
            AddHandler topRight.PreviewMouseUp, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseUp)

            AddHandler thumbBottom.PreviewMouseUp, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseUp)
            AddHandler thumbLeft.PreviewMouseUp, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseUp)
            AddHandler thumbRight.PreviewMouseUp, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseUp)
            AddHandler thumbTop.PreviewMouseUp, New System.Windows.Input.MouseButtonEventHandler(AddressOf ThumbMouseUp)

        End If

    End Sub

    Private Sub ThumbMouseDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        ' For a locked element no command and no startPos are created, so neither the mouse-move
        ' path nor the undo on mouse up does anything.
        If adornElement.Locked = False Then
            ' Associate Mouse Event With Command
            m_Command = New CommandChangeState(adornElement.OwnerPage)

            startPos = e.GetPosition(Me)
        End If
    End Sub

    Private Sub ThumbMouseMove(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        ' Point is a structure, so Nothing here is the default point (0,0) that ThumbMouseUp
        ' stores; a match is taken to mean no drag is in progress.
        If startPos = Nothing Then Exit Sub

        Dim eventPos As Point = e.GetPosition(Me)

        If (adornElement.Locked = False) Then
            If My.Computer.Keyboard.ShiftKeyDown Then
                ' With Shift held, HandleBottomRight skips its DragDelta and this path resizes
                ' instead, using the mouse movement since the previous event. Example: moving from
                ' startPos (10,10) to (14,12) calls ResizeSelected(0, 0, 4, 2).
                adornElement.OwnerPage.ResizeSelected(0, 0, eventPos.X - startPos.X, eventPos.Y - startPos.Y)
            End If
        End If

        ' Updated on every move, even without Shift, so each delta is measured from the previous
        ' event and not from the start of the drag.
        startPos = eventPos
    End Sub

    Private Sub ThumbMouseUp(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        ' Cleared first, so ThumbMouseMove stops resizing even when no undo entry is raised below.
        startPos = Nothing
        ' Tell the Window to Create a New Undo Command
        If Not adornElement.Locked And Not (m_Command Is Nothing) Then
            ' Captures the page after the resize, so the command holds both the before and after
            ' states.
            m_Command.NewState(adornElement.OwnerPage)

            RaiseEvent ResizerChanged(m_Command, "Resized Object(s)")
        End If
    End Sub

    ''' <summary>
    ''' The four ResizeSelected arguments follow one pattern across these handlers: a left-side
    ''' Thumb puts HorizontalChange in the first slot, a top-side Thumb puts VerticalChange in the
    ''' second, a right-side Thumb puts HorizontalChange in the third and a bottom-side Thumb puts
    ''' VerticalChange in the fourth; unused slots get 0.
    ''' </summary>
    Private Sub HandleBottomRight(ByVal sender As Object, ByVal args As DragDeltaEventArgs)
        Dim thumb As Thumb = TryCast(sender, Thumb)

        If adornElement Is Nothing OrElse thumb Is Nothing Then
            Return
        End If

        ' Skipped while Shift is down, so ThumbMouseMove alone drives the resize and the change is
        ' not applied twice.
        If Not My.Computer.Keyboard.ShiftKeyDown Then
            adornElement.OwnerPage.ResizeSelected(0, 0, args.HorizontalChange, args.VerticalChange)
        End If
    End Sub

    Private Sub HandleTopRight(ByVal sender As Object, ByVal args As DragDeltaEventArgs)
        Dim thumb As Thumb = TryCast(sender, Thumb)

        If adornElement Is Nothing OrElse thumb Is Nothing Then
            Return
        End If

        ' Fills both the top and right slots: a drag of (+3, −2) gives ResizeSelected(0, −2, 3,
        ' 0).
        adornElement.OwnerPage.ResizeSelected(0, args.VerticalChange, args.HorizontalChange, 0)
    End Sub

    Private Sub HandleTopLeft(ByVal sender As Object, ByVal args As DragDeltaEventArgs)
        Dim thumb As Thumb = TryCast(sender, Thumb)

        If adornElement Is Nothing OrElse thumb Is Nothing Then
            Return
        End If

        adornElement.OwnerPage.ResizeSelected(args.HorizontalChange, args.VerticalChange, 0, 0)
    End Sub

    Private Sub HandleBottomLeft(ByVal sender As Object, ByVal args As DragDeltaEventArgs)
        Dim thumb As Thumb = TryCast(sender, Thumb)

        If adornElement Is Nothing OrElse thumb Is Nothing Then
            Return
        End If

        adornElement.OwnerPage.ResizeSelected(args.HorizontalChange, 0, 0, args.VerticalChange)
    End Sub

    Private Sub HandleTop(ByVal sender As Object, ByVal args As DragDeltaEventArgs)
        Dim thumb As Thumb = TryCast(sender, Thumb)

        If adornElement Is Nothing OrElse thumb Is Nothing Then
            Return
        End If

        ' Edge Thumbs move a single edge, so only one slot is nonzero.
        adornElement.OwnerPage.ResizeSelected(0, args.VerticalChange, 0, 0)
    End Sub

    Private Sub HandleBottom(ByVal sender As Object, ByVal args As DragDeltaEventArgs)
        Dim thumb As Thumb = TryCast(sender, Thumb)

        If adornElement Is Nothing OrElse thumb Is Nothing Then
            Return
        End If

        adornElement.OwnerPage.ResizeSelected(0, 0, 0, args.VerticalChange)
    End Sub

    Private Sub HandleLeft(ByVal sender As Object, ByVal args As DragDeltaEventArgs)
        Dim thumb As Thumb = TryCast(sender, Thumb)

        If adornElement Is Nothing OrElse thumb Is Nothing Then
            Return
        End If

        adornElement.OwnerPage.ResizeSelected(args.HorizontalChange, 0, 0, 0)
    End Sub

    Private Sub HandleRight(ByVal sender As Object, ByVal args As DragDeltaEventArgs)
        Dim thumb As Thumb = TryCast(sender, Thumb)

        If adornElement Is Nothing OrElse thumb Is Nothing Then
            Return
        End If

        adornElement.OwnerPage.ResizeSelected(0, 0, args.HorizontalChange, 0)
    End Sub

    ' Arrange the Adorners.
    Protected Overrides Function ArrangeOverride(ByVal finalSize As Size) As Size
        ' finalSize is the space given to the adorner; the Thumbs are sized from the adorner's
        ' DesiredSize and centred on the corners and edge midpoints, so half of each lies outside
        ' the frame.
        Dim myWidth As Double = finalSize.Width
        Dim myHeight As Double = finalSize.Height
        Dim adornerWidth As Double = Me.DesiredSize.Width
        Dim adornerHeight As Double = Me.DesiredSize.Height

        ' Example: with a 100×50 final size and a 10×10 desired size, topLeft goes to (−5, −5),
        ' topRight to (95, −5) and thumbRight to (95, 20).
        topLeft.Arrange(New Rect(-adornerWidth / 2, -adornerHeight / 2, adornerWidth, adornerHeight))
        topRight.Arrange(New Rect(myWidth - adornerWidth / 2, -adornerHeight / 2, adornerWidth, adornerHeight))
        bottomLeft.Arrange(New Rect(-adornerWidth / 2, myHeight - adornerHeight / 2, adornerWidth, adornerHeight))
        bottomRight.Arrange(New Rect(myWidth - adornerWidth / 2, myHeight - adornerHeight / 2, adornerWidth, adornerHeight))

        thumbTop.Arrange(New Rect(myWidth / 2 - adornerWidth / 2, -adornerHeight / 2, adornerWidth, adornerHeight))
        thumbBottom.Arrange(New Rect(myWidth / 2 - adornerWidth / 2, myHeight - adornerHeight / 2, adornerWidth, adornerHeight))
        thumbLeft.Arrange(New Rect(-adornerWidth / 2, myHeight / 2 - adornerHeight / 2, adornerWidth, adornerHeight))
        thumbRight.Arrange(New Rect(myWidth - adornerWidth / 2, myHeight / 2 - adornerHeight / 2, adornerWidth, adornerHeight))

        ' The frame is resized on every arrange pass, so it follows the element's current size.
        theRect.Width = myWidth
        theRect.Height = myHeight
        theRect.Arrange(New Rect(0, 0, myWidth, myHeight))

        ' The Doubles are converted to text implicitly; the labels show the adorner's DesiredSize,
        ' not finalSize.
        wText.Text = Me.DesiredSize.Width
        hText.Text = Me.DesiredSize.Height

        xyText.Text = adornElement.X & "," & adornElement.Y
        ' Rotating the height label makes it read along the right edge, matching the 11-wide, tall
        ' rect it is arranged into below.
        hText.LayoutTransform = New RotateTransform(90)

        ' Labels get at least 15 units along their long side, so short numbers still fit beside
        ' tiny elements; the width label sits 2 units below the frame, the height label 2 units to
        ' its right, and the position label 11 units above it.
        wText.Arrange(New Rect(0, myHeight + 2, Math.Max(myWidth, 15), 11))
        hText.Arrange(New Rect(myWidth + 2, 0, 11, Math.Max(myHeight, 15)))

        xyText.Arrange(New Rect(0, -11, Math.Max(myWidth, 15), 11))
        Return finalSize
    End Function

    ' Helper method to instantiate the corner Thumbs, 
    ' set the Cursor property, 
    ' set some appearance properties, 
    ' and add the elements to the visual tree.
    Private Sub BuildAdornerCorner(ByRef cornerThumb As Thumb, ByVal customizedCursor As Cursor)
        ' Returns early if the field already holds a Thumb, so a repeated call never adds a second
        ' visual for the same slot.
        If cornerThumb IsNot Nothing Then
            Return
        End If

        cornerThumb = New Thumb()

        'Set Some Styles
        If adornElement.Locked = True Then
            ' Locked and subpage Thumbs are not hit-testable, so they get no mouse input and keep
            ' the default cursor; only ordinary elements get the sizing cursor passed in.
            cornerThumb.Style = CType(CommonCode.myResources("ThumbStyleLocked"), Style)
            cornerThumb.IsHitTestVisible = False
        ElseIf TypeOf adornElement Is GUISubpage Then
            cornerThumb.Style = CType(CommonCode.myResources("ThumbStyle"), Style)
            cornerThumb.IsHitTestVisible = False
        Else
            cornerThumb.Style = CType(CommonCode.myResources("ThumbStyle"), Style)
            cornerThumb.Cursor = customizedCursor
        End If

        ' Set some arbitrary visual characteristics.
        cornerThumb.Height = 10
        ' Fixed 10×10 size for the Thumb itself, separate from the rect that ArrangeOverride gives
        ' it.
        cornerThumb.Width = 10

        ' Appending here puts the Thumb after theRect, which fixes its index in visualChildren.
        visualChildren.Add(cornerThumb)
    End Sub

    Public Sub RefreshAdorner()
        If adornElement Is Nothing Then Exit Sub
        ' Three exclusive layouts follow; a label is treated the same as a locked element.
        If adornElement.Locked OrElse TypeOf adornElement Is GUILabel Then

            ' Locked style on all eight Thumbs with hit testing off, so the frame is shown but
            ' nothing can be dragged.
            topLeft.Style = CType(CommonCode.myResources("ThumbStyleLocked"), Style)
            topRight.Style = CType(CommonCode.myResources("ThumbStyleLocked"), Style)
            bottomLeft.Style = CType(CommonCode.myResources("ThumbStyleLocked"), Style)
            bottomRight.Style = CType(CommonCode.myResources("ThumbStyleLocked"), Style)

            thumbTop.Style = CType(CommonCode.myResources("ThumbStyleLocked"), Style)
            thumbBottom.Style = CType(CommonCode.myResources("ThumbStyleLocked"), Style)
            thumbLeft.Style = CType(CommonCode.myResources("ThumbStyleLocked"), Style)
            thumbRight.Style = CType(CommonCode.myResources("ThumbStyleLocked"), Style)

            topLeft.IsHitTestVisible = False
            topRight.IsHitTestVisible = False
            bottomLeft.IsHitTestVisible = False
            bottomRight.IsHitTestVisible = False

            thumbTop.Visibility = Visibility.Visible
            thumbBottom.Visibility = Visibility.Visible
            thumbLeft.Visibility = Visibility.Visible
            thumbRight.Visibility = Visibility.Visible

            thumbTop.IsHitTestVisible = False
            thumbBottom.IsHitTestVisible = False
            thumbLeft.IsHitTestVisible = False
            thumbRight.IsHitTestVisible = False

            ' Clears the corner rotations that the subpage branch sets.
            topRight.LayoutTransform = Nothing
            bottomLeft.LayoutTransform = Nothing
            bottomRight.LayoutTransform = Nothing
        ElseIf TypeOf adornElement Is GUISubpage Then
            ' Subpage corners share one style; the rotations below turn it by 90, 270 and 180
            ' degrees, leaving topLeft unrotated, so each copy takes its corner's orientation.
            topLeft.Style = CType(CommonCode.myResources("ThumbStyleSubpage"), Style)
            topRight.Style = CType(CommonCode.myResources("ThumbStyleSubpage"), Style)
            bottomLeft.Style = CType(CommonCode.myResources("ThumbStyleSubpage"), Style)
            bottomRight.Style = CType(CommonCode.myResources("ThumbStyleSubpage"), Style)

            ' Only the four corners are drawn for a subpage; the edge Thumbs stay in the
            ' collection and are still arranged.
            thumbTop.Visibility = Visibility.Hidden
            thumbBottom.Visibility = Visibility.Hidden
            thumbLeft.Visibility = Visibility.Hidden
            thumbRight.Visibility = Visibility.Hidden

            topLeft.IsHitTestVisible = False
            topRight.IsHitTestVisible = False
            bottomLeft.IsHitTestVisible = False
            bottomRight.IsHitTestVisible = False

            thumbBottom.IsHitTestVisible = False
            thumbLeft.IsHitTestVisible = False
            thumbRight.IsHitTestVisible = False

            topRight.LayoutTransform = New RotateTransform(90)
            bottomLeft.LayoutTransform = New RotateTransform(270)
            bottomRight.LayoutTransform = New RotateTransform(180)
        Else

            ' Ordinary element: every Thumb takes the normal style and becomes visible and
            ' hit-testable, and the corners get their sizing cursors back.
            topLeft.Style = CType(CommonCode.myResources("ThumbStyle"), Style)
            topRight.Style = CType(CommonCode.myResources("ThumbStyle"), Style)
            bottomLeft.Style = CType(CommonCode.myResources("ThumbStyle"), Style)
            bottomRight.Style = CType(CommonCode.myResources("ThumbStyle"), Style)

            thumbTop.Style = CType(CommonCode.myResources("ThumbStyle"), Style)
            thumbBottom.Style = CType(CommonCode.myResources("ThumbStyle"), Style)
            thumbLeft.Style = CType(CommonCode.myResources("ThumbStyle"), Style)
            thumbRight.Style = CType(CommonCode.myResources("ThumbStyle"), Style)

            thumbTop.Visibility = Visibility.Visible
            thumbBottom.Visibility = Visibility.Visible
            thumbLeft.Visibility = Visibility.Visible
            thumbRight.Visibility = Visibility.Visible

            topLeft.IsHitTestVisible = True
            topRight.IsHitTestVisible = True
            bottomLeft.IsHitTestVisible = True
            bottomRight.IsHitTestVisible = True

            thumbTop.IsHitTestVisible = True
            thumbBottom.IsHitTestVisible = True
            thumbLeft.IsHitTestVisible = True
            thumbRight.IsHitTestVisible = True

            topLeft.Cursor = Cursors.SizeNWSE
            topRight.Cursor = Cursors.SizeNESW
            bottomLeft.Cursor = Cursors.SizeNESW
            bottomRight.Cursor = Cursors.SizeNWSE
        End If

        'Make a less "Flickery" Animation for the resize border.  Should be OK as a worse case since it's only enabled on the Monitor Block, not generic image groups.  
        If TypeOf adornElement Is GUIList Then
            Dim myList As GUIList = CType(adornElement, GUIList)
            If myList.TestMode Then
                ' Stroke thickness goes from 1 to 5 and back to 1 over 1000 ms and repeats
                ' forever, pulsing the magenta frame while the list is in test mode.
                Dim myThicknessAnim As New DoubleAnimationUsingKeyFrames
                myThicknessAnim.BeginTime = New TimeSpan(0, 0, 0)
                myThicknessAnim.RepeatBehavior = RepeatBehavior.Forever
                myThicknessAnim.KeyFrames.Add(New SplineDoubleKeyFrame(1, KeyTime.FromTimeSpan(TimeSpan.FromMilliseconds(0))))
                myThicknessAnim.KeyFrames.Add(New SplineDoubleKeyFrame(5, KeyTime.FromTimeSpan(TimeSpan.FromMilliseconds(500))))
                myThicknessAnim.KeyFrames.Add(New SplineDoubleKeyFrame(1, KeyTime.FromTimeSpan(TimeSpan.FromMilliseconds(1000))))
                theRect.Stroke = New SolidColorBrush(Colors.Magenta)
                theRect.BeginAnimation(Shape.StrokeThicknessProperty, myThicknessAnim)
            Else
                theRect.Stroke = New SolidColorBrush(Colors.White)
                ' Passing Nothing removes the running animation, so the stroke returns to its base
                ' thickness.
                theRect.BeginAnimation(Shape.StrokeThicknessProperty, Nothing)
            End If
        Else
            theRect.Stroke = New SolidColorBrush(Colors.White)
        End If

    End Sub

    Private Sub EnforceSize(ByVal element As FrameworkElement)
        ' Equals is used because NaN = NaN is False in a numeric comparison, while Double.Equals
        ' treats two NaNs as equal; a NaN width means there is no explicit size, so the measured
        ' size is fixed in.
        If element.Width.Equals(Double.NaN) Then element.Width = element.DesiredSize.Width
        If element.Height.Equals(Double.NaN) Then element.Height = element.DesiredSize.Height

        Dim parent As FrameworkElement = TryCast(element.Parent, FrameworkElement)

        If parent IsNot Nothing Then
            ' Caps the element at its parent's current rendered size; with no FrameworkElement
            ' parent the limits stay as they were.
            element.MaxHeight = parent.ActualHeight
            element.MaxWidth = parent.ActualWidth
        End If
    End Sub

    ' Override the VisualChildrenCount and GetVisualChild properties to interface with 
    ' the adorner's visual collection.
    Protected Overrides ReadOnly Property VisualChildrenCount() As Integer
        Get
            ' Twelve visuals: theRect, the eight Thumbs, and the width, height and position
            ' labels.
            Return visualChildren.Count
        End Get
    End Property

    Protected Overrides Function GetVisualChild(ByVal index As Integer) As Visual
        ' The index follows insertion order, which is also drawing order, with later items on top.
        Return visualChildren(index)
    End Function
End Class
