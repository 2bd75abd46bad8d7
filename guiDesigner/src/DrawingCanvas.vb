' Draws its own VisualCollection of child visuals in place of Canvas.Children, and defines an
' adorner that lays a pulsing green mask over an element. Layout and rendering reach GraphicsList
' through VisualChildrenCount and GetVisualChild. Each entry is measured at its own Width and
' Height, and GUIObject entries are placed by their X and Y. The adorner layer is captured on
' Loaded.
Imports System.Collections.Generic, System.Windows, System.Windows.Controls, System.Windows.Media, System.Windows.Documents, System.Windows.Shapes, System.Windows.Media.Animation, System.Windows.Interop, System.Windows.Input

Public Class DrawingCanvas
    Inherits Canvas

    ''' <summary>
    ''' Stays Nothing until the Loaded handler or UpdateAdornerLayerManually runs, and
    ''' GetAdornerLayer returns Nothing when no ancestor provides a layer.
    ''' </summary>
    Public adornerLayer As AdornerLayer

    Private Sub WindowLoaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        adornerLayer = AdornerLayer.GetAdornerLayer(Me)

        ' Switches this window's HwndTarget to software rendering; the Nothing check skips a
        ' source whose composition target is unset.
        Dim source As PresentationSource = PresentationSource.FromVisual(Me)
        Dim target As HwndTarget = source.CompositionTarget
        If target IsNot Nothing Then target.RenderMode = RenderMode.SoftwareOnly
    End Sub

    ''' <summary>
    ''' Lets callers re-read the adorner layer outside the Loaded event.
    ''' </summary>
    Public Sub UpdateAdornerLayerManually()
        adornerLayer = AdornerLayer.GetAdornerLayer(Me)
    End Sub


    Public Sub New()
        HorizontalAlignment = HorizontalAlignment.Stretch
        VerticalAlignment = VerticalAlignment.Stretch
        Background = New SolidColorBrush(Colors.Black)
        Name = "windowMain"
        AllowDrop = True
        ' The canvas must be focusable, because DidLoseFocus moves keyboard focus back to it.
        Focusable = True

        Margin = New Thickness(0)

        'Setup Visual Layer
        GraphicsList = New VisualCollection(Me)
    End Sub

    Private Sub DidLoseFocus(sender As Object, e As EventArgs)
        Keyboard.Focus(Me)
    End Sub

    ''' <summary>
    ''' The VisualCollection built in New is parented to this canvas, so visuals added to it become
    ''' the canvas's visual children.
    ''' </summary>
    Private m_GraphicsList As VisualCollection
    Property GraphicsList() As VisualCollection
        Get
            Return m_GraphicsList
        End Get
        Set(ByVal value As VisualCollection)
            m_GraphicsList = value
        End Set
    End Property

    'Measuring the size of the layer
    Protected Overrides Function MeasureOverride(constraint As Size) As Size
        ' Entries are typed Object, so Measure, Width and Height bind late and resolve at run
        ' time.
        For Each obj As Object In GraphicsList
            obj.Measure(New Size(obj.Width, obj.Height))
        Next

        ' Claims the whole finite constraint and uses 0 on an unbounded axis; for example, (800,
        ' Infinity) gives (800, 0).
        Return New Size(If(Double.IsInfinity(constraint.Width), 0, constraint.Width), If(Double.IsInfinity(constraint.Height), 0, constraint.Height))
    End Function

    'Arrangement of the items within the layer
    Protected Overrides Function ArrangeOverride(finalSize As Size) As Size
        For Each obj As Object In GraphicsList
            ' Other entries use the Canvas.Left and Canvas.Top attached values, which are NaN when
            ' unset.
            If TypeOf obj Is GUIObject Then
                obj.Arrange(New Rect(obj.X, obj.Y, obj.Width, obj.Height))
            Else
                obj.Arrange(New Rect(Canvas.GetLeft(obj), Canvas.GetTop(obj), obj.Width, obj.Height))
            End If
        Next

        Return finalSize
    End Function

    'Number of visual graphic objects
    Protected Overrides ReadOnly Property VisualChildrenCount As Integer
        Get
            ' Only GraphicsList is reported, so only its visuals are rendered and hit-tested.
            Return GraphicsList.Count
        End Get
    End Property

    Protected Overrides Function GetVisualChild(index As Integer) As Visual
        If (index < 0 OrElse index >= GraphicsList.Count) Then
            Throw New ArgumentOutOfRangeException("index")
        End If

        Return GraphicsList(index)
    End Function
End Class

Public Class DragDropAdorner
    Inherits Adorner
    Private visualChildren As VisualCollection

    Public Sub New(adornedElement As UIElement)
        MyBase.New(adornedElement)

        visualChildren = New VisualCollection(Me)

        ' The mask field initializer runs right after MyBase.New, so mask already exists here.
        mask.Fill = New SolidColorBrush(Colors.Green)
        mask.Opacity = 0.5

        ' Repeats forever as a one-second pulse: opacity goes from 0.5 to 0 at 500 ms and back to
        ' 0.5 at 1000 ms.
        Dim opacityAnimation As New DoubleAnimationUsingKeyFrames() With {.BeginTime = TimeSpan.Zero, .RepeatBehavior = RepeatBehavior.Forever}
        opacityAnimation.KeyFrames.Add(New SplineDoubleKeyFrame(0.5, KeyTime.FromTimeSpan(TimeSpan.FromMilliseconds(0))))
        opacityAnimation.KeyFrames.Add(New SplineDoubleKeyFrame(0.0, KeyTime.FromTimeSpan(TimeSpan.FromMilliseconds(500))))
        opacityAnimation.KeyFrames.Add(New SplineDoubleKeyFrame(0.5, KeyTime.FromTimeSpan(TimeSpan.FromMilliseconds(1000))))

        ' The overlay takes no mouse or drag input, so that input reaches the element beneath it.
        mask.IsHitTestVisible = False
        visualChildren.Add(mask)

        mask.BeginAnimation(OpacityProperty, opacityAnimation)

    End Sub

    Private mask As New System.Windows.Shapes.Rectangle()

    Protected Overrides Function ArrangeOverride(finalSize As Size) As Size
        ' Covers exactly the adorned element's rendered area, starting at its origin.
        mask.Arrange(New Rect(New Point(0, 0), AdornedElement.RenderSize))
        Return finalSize
    End Function

    ''' <summary>
    ''' Fixes auto (NaN) Width and Height at the measured DesiredSize and caps the size at the
    ''' parent's actual size.
    ''' </summary>
    Private Sub EnforceSize(adornedElement As FrameworkElement)
        If adornedElement.Width.Equals(Double.NaN) Then
            adornedElement.Width = adornedElement.DesiredSize.Width
        End If
        If adornedElement.Height.Equals(Double.NaN) Then
            adornedElement.Height = adornedElement.DesiredSize.Height
        End If

        Dim parent As FrameworkElement = TryCast(adornedElement.Parent, FrameworkElement)
        If parent IsNot Nothing Then
            adornedElement.MaxHeight = parent.ActualHeight
            adornedElement.MaxWidth = parent.ActualWidth
        End If
    End Sub

    Protected Overrides ReadOnly Property VisualChildrenCount() As Integer
        Get
            Return visualChildren.Count
        End Get
    End Property

    Protected Overrides Function GetVisualChild(index As Integer) As Visual
        ' Has no range check of its own, so an invalid index throws from the VisualCollection
        ' indexer.
        Return visualChildren(index)
    End Function

    Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, value As T) As T
        target = value
        Return value
    End Function
End Class
