Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Documents
Imports System.Windows.Media
Imports System.Windows.Shapes
Imports System.Windows.Input

''' <summary>
''' Overlay text box placed on a designer element, either for editing its caption or for typing a
''' numeric join number.
''' </summary>
Public Class AssignTextAdorner
    Inherits Adorner

    Private WithEvents m_TextBox As New TextBox()
    Private m_AssigningJoin As Boolean = False

    Private visualChildren As VisualCollection

    ''' <summary>
    ''' An assignJoin of zero or more selects join-number mode. The default of -1 selects caption
    ''' editing.
    ''' </summary>
    Public Sub New(ByVal adornedElement As UIElement, Optional assignJoin As Integer = -1)

        MyBase.New(adornedElement)

        Try
            visualChildren = New VisualCollection(Me)

            If assignJoin >= 0 Then
                'If the AdornedElement is a join button, just assign a text box over it for typing the join number
                m_AssigningJoin = True

                ' 50 by 23 must match the fixed box that ArrangeOverride places in the corner.
                m_TextBox.Width = 50
                m_TextBox.Height = 23
                ' The integer is converted to text implicitly, so 12 shows as "12".
                m_TextBox.Text = assignJoin
                m_TextBox.AcceptsReturn = False
                m_TextBox.TextWrapping = TextWrapping.NoWrap
            Else
                'If the textbox isn't for assigning join ID, then the returns are fine, and multi-line text
                m_TextBox.AcceptsReturn = True
                m_TextBox.TextWrapping = TextWrapping.Wrap

                'Set the text box to the length of the button, and set the text in the box to I it's current text
                If TypeOf (AdornedElement) Is GUIButton Then
                    Dim AdornedButton As GUIButton = CType(AdornedElement, GUIButton)
                    m_TextBox.Width = AdornedButton.Width
                    m_TextBox.Height = AdornedButton.Height
                    m_TextBox.Text = AdornedButton.Text
                ElseIf TypeOf (AdornedElement) Is GUIText Then
                    Dim AdornedText As GUIText = CType(AdornedElement, GUIText)
                    m_TextBox.Width = AdornedText.Width
                    m_TextBox.Height = AdornedText.Height
                    m_TextBox.Text = AdornedText.Text
                End If
            End If

            'Make the background of the textbox slightly transparent
            Dim backgroundBrush As New SolidColorBrush(Colors.White)
            backgroundBrush.Opacity = 0.7
            m_TextBox.Background = backgroundBrush

            ' If anything above throws, the box is never added and the adorner shows nothing.
            visualChildren.Add(m_TextBox)

        Catch ex As Exception
            CommonCode.WriteToLog("ERROR CREATING CLICK ASSIGN TEXTBOX: " & ex.ToString, True)
        End Try

    End Sub

#Region "Private Subs"
    Public Sub Remove()
        'Remove focus from the adorner textbox (if any text from it hadn't been entered) then remove the adorner
        m_TextBox.MoveFocus(New TraversalRequest(FocusNavigationDirection.Previous))
        ' The text box object itself is kept, so GetText still returns the last text after
        ' removal.
        visualChildren.Remove(m_TextBox)
    End Sub

    Public Function GetText() As String
        Return m_TextBox.Text
    End Function

    Public Function GetTextBox() As TextBox
        Return m_TextBox
    End Function

    Private Sub NumericTextInput(ByVal sender As System.Object, ByVal e As System.Windows.Input.TextCompositionEventArgs) Handles m_TextBox.PreviewTextInput
        If m_AssigningJoin Then
            'If this textbox is being used to assign a join ID, force it to be a numeric join ID
            If m_TextBox.Text = "" Then
                m_TextBox.Text = "0"
                m_TextBox.SelectionStart = 0
                m_TextBox.SelectionLength = 1
            End If

            ' Setting Handled discards the typed characters, so only text that
            ' AreAllValidNumericChars accepts gets in.
            e.Handled = Not CommonCode.AreAllValidNumericChars(e.Text)
        End If

        MyBase.OnPreviewTextInput(e)
    End Sub

#End Region

#Region "Convenience Methods"
    Protected Overrides Function ArrangeOverride(ByVal finalSize As Size) As Size
        If m_AssigningJoin Then
            'If the textbox is assigning joins, the textbox should remain a fixed size at the bottom right
            m_TextBox.Arrange(New Rect(New Point(AdornedElement.RenderSize.Width - 50, AdornedElement.RenderSize.Height - 23), New Size(50, 23)))
        Else
            m_TextBox.Arrange(New Rect(New Point(0, 0), AdornedElement.RenderSize))
        End If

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
    ''' Adorners must report their children through these overrides, or WPF neither renders nor
    ''' hit-tests the box.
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
