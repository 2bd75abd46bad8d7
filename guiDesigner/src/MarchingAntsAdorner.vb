Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Documents
Imports System.Windows.Input
Imports System.Windows.Media.Animation
Imports System.Windows.Shapes


''' <summary>
''' Draws a white dashed frame over the adorned element and animates the dash offset so the frame
''' appears to move.
''' </summary>
Public Class MarchingAntsAdorner
    Inherits Adorner
    Private Ants As New Rectangle
    Dim visualChildren As New VisualCollection(Me)

    Sub New(ByVal adornedElement As UIElement)
        MyBase.New(adornedElement)


        ' Mouse input passes through the frame to the element underneath.
        Me.IsHitTestVisible = False
        Dim dblAnimation As DoubleAnimationUsingKeyFrames
        dblAnimation = New DoubleAnimationUsingKeyFrames()
        dblAnimation.BeginTime = New TimeSpan(0, 0, 0)
        dblAnimation.RepeatBehavior = RepeatBehavior.Forever
        dblAnimation.KeyFrames.Add(New SplineDoubleKeyFrame(0, KeyTime.FromTimeSpan(TimeSpan.FromMilliseconds(0))))
        ' The offset goes from 0 to 10 in 500 ms, then restarts. One dash of 5 plus one gap of 5
        ' is 10 units, so the restart lines up with the pattern and shows no jump.
        dblAnimation.KeyFrames.Add(New SplineDoubleKeyFrame(10, KeyTime.FromTimeSpan(TimeSpan.FromMilliseconds(500))))
        Ants.Name = "rectangle"
        Ants.StrokeDashArray = New DoubleCollection()
        Ants.StrokeDashArray.Add(5)
        Ants.Stroke = New SolidColorBrush(Colors.White)
        Ants.StrokeDashOffset = 0
        Ants.StrokeThickness = 1
        Ants.RadiusX = 0
        Ants.RadiusY = 0
        Ants.Cursor = Cursors.Cross

        ' Without this child, VisualChildrenCount and GetVisualChild would report nothing, and the
        ' frame would never render.
        visualChildren.Add(Ants)

        Ants.BeginAnimation(System.Windows.Shapes.Shape.StrokeDashOffsetProperty, dblAnimation)

    End Sub

    Protected Overrides Function ArrangeOverride(ByVal finalSize As System.Windows.Size) As System.Windows.Size
        ' The frame covers the whole adorned area from its top-left corner.
        Ants.Arrange(New Rect(New Point(0, 0), finalSize))
        Return finalSize
    End Function
    Private Sub EnforceSize(ByVal adornedElement As FrameworkElement)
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


    Protected Overrides ReadOnly Property VisualChildrenCount As Integer
        Get

            Return visualChildren.Count

        End Get
    End Property
    Protected Overrides Function GetVisualChild(ByVal index As Integer) As Visual
        Return visualChildren(index)
    End Function

End Class
