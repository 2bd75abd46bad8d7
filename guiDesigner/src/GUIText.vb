' GUIText is a serializable designer element that shows a string inside a bordered area, with a
' small join-number badge docked at its bottom-right corner. Each constructor sets the geometry
' and properties, then builds the same visual tree: a Border holding the TextBlock, followed by a
' DockPanel holding the join TextBlock and TagIndicator. RedrawText copies the text, the theme and
' the override settings into those controls. UpdateUI and the deserialization constructor call it,
' and so does Clone on each copy it makes. Clone makes a deep copy with a BinaryFormatter round
' trip, detaching Theme and OwnerPage first and then reattaching them to both objects.
Imports System.Runtime.Serialization
Imports System.Xml.Schema
Imports System.IO

Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Controls

<Serializable>
Public Class GUIText
    Inherits GUIObject


    Private m_Text As String
    Private m_Theme As Theme
    ''' <summary>
    ''' A nonzero Join is shown as a number in the badge when RedrawText's display conditions hold.
    ''' </summary>
    Private m_Join As Integer
    Private m_Wrap As Boolean
    Private m_Indicator As Boolean

#Region "Public Properties"
    Public Property Text As String
        Get
            Return m_Text
        End Get
        Set(value As String)
            m_Text = value
        End Set
    End Property
    Public Property Theme As Theme
        Get
            Return m_Theme
        End Get
        Set(value As Theme)
            m_Theme = value
        End Set
    End Property
    Public Property Join As Integer
        Get
            Return m_Join
        End Get
        Set(value As Integer)
            m_Join = value
        End Set
    End Property
    Public Property Wrap As Boolean
        Get
            Return m_Wrap
        End Get
        Set(value As Boolean)
            m_Wrap = value
        End Set
    End Property
    Public Property IsIndicator As Boolean
        Get
            Return m_Indicator
        End Get
        Set(value As Boolean)
            m_Indicator = value
        End Set
    End Property
    ''' <summary>
    ''' RedrawText recomputes this on every themed redraw, and GetObjectData does not write it, so
    ''' it never survives serialization.
    ''' </summary>
    Private m_FontWarning As Boolean = False
    Public Property ShowWarning As Boolean
        Get
            Return m_FontWarning
        End Get
        Set(value As Boolean)
            m_FontWarning = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' These keys must match the ones the serialization constructor reads back. Base-class data is
    ''' appended after this class's values.
    ''' </summary>
    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)

        info.AddValue("Text", m_Text)
        info.AddValue("Join", m_Join)
        info.AddValue("Wrap", m_Wrap)
        info.AddValue("Indicator", m_Indicator)
        info.AddValue("Theme", m_Theme)
        MyBase.GetObjectData(info, context)

    End Sub
  

    ''' <summary>
    ''' A new ID is assigned after base construction, so every deserialized instance, including each
    ''' clone, gets its own identity.
    ''' </summary>
    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
        InitializeComponent()
        Me.ID = Guid.NewGuid.ToString()

        m_Text = info.GetValue("Text", GetType(String))
        m_Join = info.GetValue("Join", GetType(Integer))
        m_Wrap = info.GetValue("Wrap", GetType(Boolean))
        m_Indicator = info.GetValue("Indicator", GetType(Boolean))
        ' Theme may come back as Nothing, because Clone serializes with Theme cleared.
        m_Theme = info.GetValue("Theme", GetType(Theme))

        ' The border goes into LayoutRoot before the badge panel, so the badge is drawn on top of
        ' the text when their z-order is equal.
        TextBorder.Child = TextLabel
        Me.LayoutRoot.Children.Add(TextBorder)


        LayoutRoot.Children.Add(JoinStack)
        ' Both children dock right, and SJoin is added first, so it takes the rightmost slot and
        ' TagIndicator sits to its left.
        DockPanel.SetDock(SJoin, Dock.Right)
        DockPanel.SetDock(TagIndicator, Dock.Right)
        JoinStack.Children.Add(SJoin)
        JoinStack.Children.Add(TagIndicator)
        ' These attached values pin the badge panel to the right and bottom edges of a Canvas
        ' parent.
        Canvas.SetRight(JoinStack, 0)
        Canvas.SetBottom(JoinStack, 0)

        ' This constructor is the only one that redraws. The other two leave the label empty until
        ' RedrawText or UpdateUI runs.
        RedrawText()
    End Sub

    ''' <summary>
    ''' The two corners can come in any order. For example, (50,20) and (10,80) give X 10, Y 20,
    ''' Width 40 and Height 60.
    ''' </summary>
    Public Sub New(ByVal point1 As Point, ByVal point2 As Point, ByVal theText As String, join As Integer, Optional t As Theme = Nothing)
        Me.ID = Guid.NewGuid.ToString()
        Width = Math.Max(point1.X, point2.X) - Math.Min(point1.X, point2.X)
        X = Math.Min(point1.X, point2.X)
        Height = Math.Max(point1.Y, point2.Y) - Math.Min(point1.Y, point2.Y)
        Y = Math.Min(point1.Y, point2.Y)
        Me.Join = join
        m_Theme = t
        Text = theText

        TextBorder.Child = TextLabel
        Me.LayoutRoot.Children.Add(TextBorder)

        LayoutRoot.Children.Add(JoinStack)
        DockPanel.SetDock(SJoin, Dock.Right)
        DockPanel.SetDock(TagIndicator, Dock.Right)
        JoinStack.Children.Add(SJoin)
        JoinStack.Children.Add(TagIndicator)
        Canvas.SetRight(JoinStack, 0)
        Canvas.SetBottom(JoinStack, 0)
    End Sub

    Public Sub New(x As Integer, y As Integer, w As Integer, h As Integer, txt As String, join As Integer, Optional t As Theme = Nothing)
        Me.ID = Guid.NewGuid.ToString()
        Width = w
        ' Put x in the X slot.
        Me.X = x
        Height = h
        Me.Y = y
        Me.Join = join
        m_Theme = t
        Me.Text = txt

        TextBorder.Child = TextLabel

        Me.LayoutRoot.Children.Add(TextBorder)

        LayoutRoot.Children.Add(JoinStack)
        DockPanel.SetDock(SJoin, Dock.Right)
        DockPanel.SetDock(TagIndicator, Dock.Right)
        JoinStack.Children.Add(SJoin)
        JoinStack.Children.Add(TagIndicator)
        Canvas.SetRight(JoinStack, 0)
        Canvas.SetBottom(JoinStack, 0)
    End Sub


    ''' <summary>
    ''' Theme and OwnerPage are detached so the formatter does not walk them. The clone then shares
    ''' the same Theme and OwnerPage references rather than copies of them.
    ''' </summary>
    Public Overrides Function Clone() As Object

        Dim BF = New Formatters.Binary.BinaryFormatter
        Dim MS = New MemoryStream()

        Dim cloned As GUIText

        Dim savedTheme = Theme
        Theme = Nothing

        Dim savedOwnerPage = OwnerPage
        OwnerPage = Nothing

        BF.Serialize(MS, Me)
        MS.Position = 0
        cloned = DirectCast(BF.Deserialize(MS), GUIText)
        MS.Close()
        MS.Dispose()

        cloned.Theme = savedTheme
        Theme = savedTheme
        ' The clone first drew itself without a theme in its deserialization constructor, so it is
        ' redrawn now that Theme is set.
        cloned.RedrawText()

        OwnerPage = savedOwnerPage
        cloned.OwnerPage = savedOwnerPage

        Return cloned

    End Function

    ''' <summary>
    ''' Updates UI parts of the object if property values change
    ''' </summary>
    Public Overrides Sub UpdateUI()

        ' The text is redrawn before the base UI update runs.
        RedrawText()
        MyBase.UpdateUI()
    End Sub

   
    ''' <summary>
    ''' When state is True the border shows a 1-pixel half-transparent red outline. When it is
    ''' False, a thickness of 0 hides the outline.
    ''' </summary>
    Public Sub DrawPreview(state As Boolean)
        If state Then
            TextBorder.BorderBrush = New SolidColorBrush(Colors.Red)
            TextBorder.BorderBrush.Opacity = 0.5
            TextBorder.BorderThickness = New Thickness(1)
        Else
            TextBorder.BorderBrush = New SolidColorBrush(Colors.Red)
            TextBorder.BorderThickness = New Thickness(0)
        End If
    End Sub

    ''' <summary>
    ''' TextLabel lives inside TextBorder. SJoin is the join badge inside JoinStack.
    ''' </summary>
    Dim TextLabel As New TextBlock
    Dim TextBorder As New Border
    Dim SJoin As New TextBlock
    Dim JoinStack As New DockPanel

    Public Sub RedrawText()


        ' The border is only resized here, so a size change appears only after a redraw.
        TextBorder.Width = Width
        TextBorder.Height = Height
        ' Style, weight, decoration, effect and colour are reset on every call so values from an
        ' earlier theme or override do not carry over.
        TextLabel.FontStyle = FontStyles.Normal
        TextLabel.FontWeight = FontWeights.Normal
        TextLabel.TextDecorations = Nothing
        TextLabel.Effect = Nothing
        TextLabel.Foreground = New SolidColorBrush(Colors.Black)

        If Theme IsNot Nothing Then

            Try
                TextLabel.Text = Me.Text

                If Theme.Text.TextShadow Then

                    Dim ds As New Media.Effects.DropShadowEffect()

                    ds.BlurRadius = Theme.Text.TextShadowBlur
                    ' The shadow alpha is scaled twice. For example, A = 20 gives 2.55 × 20 / 100
                    ' = 0.51.
                    ds.Opacity = (255 / 100) * Theme.Text.TextShadowColor.A / 100
                    ds.Color = Media.Color.FromArgb(Theme.Text.TextShadowColor.A, Theme.Text.TextShadowColor.R, Theme.Text.TextShadowColor.G, Theme.Text.TextShadowColor.B)
                    ' The depth is the length of the offset vector. For example, H = 3 and V = 4
                    ' give 5.
                    ds.ShadowDepth = Math.Sqrt(Math.Pow(Theme.Text.TextShadowOffsetV, 2) + Math.Pow(Theme.Text.TextShadowOffsetH, 2))
                    ds.Direction = CommonCode.GetAngle(0, 0, Theme.Text.TextShadowOffsetH, Theme.Text.TextShadowOffsetV)

                    TextLabel.Effect = ds

                End If

                ' If(nullable, fallback) uses the override when it has a value and the theme's
                ' alignment otherwise.
                TextBorder.HorizontalAlignment = If(OverrideFontAlignmentH, Theme.Text.TextAlignH)
                TextBorder.VerticalAlignment = If(OverrideFontAlignmentV, Theme.Text.TextAlignV)

                TextLabel.HorizontalAlignment = If(OverrideFontAlignmentH, Theme.Text.TextAlignH)

                ' HasValue is tested here because the override has to go through
                ' OverrideFontAlignmentHAsTextAlign to become a TextAlignment.
                TextLabel.TextAlignment = If(OverrideFontAlignmentH.HasValue, OverrideFontAlignmentHAsTextAlign, Theme.Text.TextAlign)
                TextLabel.VerticalAlignment = If(OverrideFontAlignmentV, Theme.Text.TextAlignV)

                ' The font from the lookup with True is used for drawing. The warning is raised
                ' when the lookup with False returns Nothing.
                Dim checkFont = CommonCode.GetFont(Theme.Text.FontFamily, True)
                ShowWarning = False
                If (CommonCode.GetFont(Theme.Text.FontFamily, False) Is Nothing) Then ShowWarning = True

                ' If the family lacks the requested style, Verdana is used and the shared Theme's
                ' FontStyle is reset to Regular. That change affects every object using this Theme
                ' and turns off the bold, italic and underline checks below.
                If Not checkFont.IsStyleAvailable(Theme.Text.FontStyle) Then
                    checkFont = New System.Drawing.FontFamily("Verdana")
                    Theme.Text.FontStyle = System.Drawing.FontStyle.Regular
                    ShowWarning = True
                End If
                TextLabel.FontFamily = New FontFamily(checkFont.Name)


                ' With a theme, OverrideFontSize is an offset. For example, a theme size of 20
                ' with an override of -4 gives 16.
                TextLabel.FontSize = Theme.Text.FontSize + OverrideFontSize


                If OverrideFontColor IsNot Nothing Then
                    TextLabel.Foreground = New SolidColorBrush(System.Windows.Media.Color.FromArgb(OverrideFontColor.Value.A, OverrideFontColor.Value.R, OverrideFontColor.Value.G, OverrideFontColor.Value.B))
                Else
                    TextLabel.Foreground = New SolidColorBrush(System.Windows.Media.Color.FromArgb(Theme.Text.FontColor.A, Theme.Text.FontColor.R, Theme.Text.FontColor.G, Theme.Text.FontColor.B))
                End If

                ' Style flags are tested bitwise, so Bold Or Underline sets both the weight and
                ' the decoration.
                If (Theme.Text.FontStyle And System.Drawing.FontStyle.Bold) > 0 Then
                    TextLabel.FontWeight = FontWeights.Bold
                End If

                If (Theme.Text.FontStyle And System.Drawing.FontStyle.Italic) > 0 Then
                    TextLabel.FontStyle = FontStyles.Italic
                End If

                If (Theme.Text.FontStyle And System.Drawing.FontStyle.Underline) > 0 Then
                    TextLabel.TextDecorations = TextDecorations.Underline
                End If

                If Wrap Then
                    TextLabel.TextWrapping = TextWrapping.Wrap
                Else
                    TextLabel.TextWrapping = TextWrapping.NoWrap

                End If

            Catch ex As Exception
                ' A failure logs the error and leaves the label with whatever was set before the
                ' exception.
                CommonCode.WriteToLog("ERROR DRAWING TEXT: " & ex.ToString, True)
            End Try

        Else

            ' Without a theme the foreground stays black unless an override colour is present.
            If OverrideFontColor IsNot Nothing Then
                TextLabel.Foreground = New SolidColorBrush(System.Windows.Media.Color.FromArgb(OverrideFontColor.Value.A, OverrideFontColor.Value.R, OverrideFontColor.Value.G, OverrideFontColor.Value.B))
            End If


            TextBorder.HorizontalAlignment = If(OverrideFontAlignmentH, HorizontalAlignment.Left)
            TextBorder.VerticalAlignment = If(OverrideFontAlignmentV, VerticalAlignment.Top)

            TextLabel.HorizontalAlignment = If(OverrideFontAlignmentH, HorizontalAlignment.Left)

            TextLabel.TextAlignment = If(OverrideFontAlignmentH.HasValue, OverrideFontAlignmentHAsTextAlign, TextAlignment.Left)
            TextLabel.VerticalAlignment = If(OverrideFontAlignmentV, VerticalAlignment.Top)


            ' Without a theme OverrideFontSize is an absolute size, and 0 keeps the TextBlock's
            ' default size.
            If OverrideFontSize <> 0 Then TextLabel.FontSize = OverrideFontSize
            TextLabel.Text = Me.Text
            TextLabel.TextWrapping = If(Wrap, TextWrapping.Wrap, TextWrapping.NoWrap)

        End If


        ' And (not AndAlso) evaluates all three conditions. The badge is shown only when the
        ' setting is on, Join is nonzero and DrawJoins is True.
        If My.Settings.DisplayJoins And Me.Join <> 0 And DrawJoins Then
            SJoin.IsHitTestVisible = False
            SJoin.Foreground = Brushes.White
            SJoin.Background = Brushes.Black
            SJoin.HorizontalAlignment = HorizontalAlignment.Center
            SJoin.VerticalAlignment = VerticalAlignment.Center
            SJoin.Padding = New Thickness(2, 1, 2, 1)
            ' The Integer join value is converted implicitly to its string form.
            SJoin.Text = Me.Join
            SJoin.Visibility = Visibility.Visible
        Else
            ' Hidden keeps the badge's layout space while making it invisible.
            SJoin.Visibility = Visibility.Hidden
        End If



    End Sub

End Class
