Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Documents
Imports System.Windows.Media
Imports System.Windows.Shapes

''' <summary>
''' Outlines the adorned element in red. mask is its only visual child.
''' </summary>
Public Class BoundingBoxAdorner
    Inherits Adorner

    Private mask As New Rectangle()

    Private visualChildren As VisualCollection

    Public Sub New(ByVal adornedElement As UIElement)
        MyBase.New(adornedElement)

        visualChildren = New VisualCollection(Me)

        'Create the visual bounding box for the adorner (a mask that black border can cut through)
        mask.Stroke = New SolidColorBrush(Colors.Red)
        mask.Opacity = 0.5
        ' With hit testing off, clicks pass through to the element under the outline.
        mask.IsHitTestVisible = False

        visualChildren.Add(mask)
    End Sub

#Region "Convenience Methods"
    Protected Overrides Function ArrangeOverride(ByVal finalSize As Size) As Size
        ' Sized from RenderSize on each arrange pass, so the outline follows the element's size.
        mask.Arrange(New Rect(New Point(0, 0), AdornedElement.RenderSize))

        Return finalSize
    End Function

    Private Sub EnforceSize(ByVal adornedElement As FrameworkElement)
        If (adornedElement.Width.Equals(Double.NaN)) Then
            adornedElement.Width = adornedElement.DesiredSize.Width
        End If
        If (adornedElement.Height.Equals(Double.NaN)) Then
            adornedElement.Height = adornedElement.DesiredSize.Height
        End If

        Dim parent As FrameworkElement = TryCast(adornedElement.Parent, FrameworkElement)
        If (parent IsNot Nothing) Then
            adornedElement.MaxHeight = parent.ActualHeight
            adornedElement.MaxWidth = parent.ActualWidth
        End If
    End Sub

    ''' <summary>
    ''' WPF finds the mask only through these overrides. Without them it is not drawn.
    ''' </summary>
    Protected Overrides ReadOnly Property VisualChildrenCount() As Integer
        Get
            Return visualChildren.Count
        End Get
    End Property

    Protected Overrides Function GetVisualChild(ByVal index As Integer) As Visual
        Return visualChildren(index)
    End Function
#End Region

End Class
