Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media

<Serializable> Partial Public Class GUIWebpage
    Inherits GUIObject

    ''' <summary>
    ''' Join is the number shown on the label; the other join fields are only stored and serialized
    ''' here.
    ''' </summary>
    Private m_Join As Integer
    Private m_JoinBack As Integer
    Private m_JoinForward As Integer
    Private m_JoinStop As Integer
    Private m_JoinRefresh As Integer
    Private m_JoinTitle As Integer
    Private m_URL As String
    Private m_StopInBG As Boolean
    ''' <summary>
    ''' SJoin shows Join, JoinStack places it beside TagIndicator, and textInfo shows the URL across
    ''' the box.
    ''' </summary>
    Private SJoin As New TextBlock
    Private JoinStack As New DockPanel
    Private textInfo As New TextBlock
    Public Property URL() As String
        Get
            Return m_URL
        End Get
        Set(value As String)
            m_URL = value
        End Set
    End Property

    Public Property Join() As Integer
        Get
            Return m_Join
        End Get
        Set(value As Integer)
            m_Join = value
        End Set
    End Property

    Public Property JoinBack() As Integer
        Get
            Return m_JoinBack
        End Get
        Set(value As Integer)
            m_JoinBack = value
        End Set
    End Property

    Public Property JoinForward() As Integer
        Get
            Return m_JoinForward
        End Get
        Set(value As Integer)
            m_JoinForward = value
        End Set
    End Property
    Public Property JoinStop() As Integer
        Get
            Return m_JoinStop
        End Get
        Set(value As Integer)
            m_JoinStop = value
        End Set
    End Property

    Public Property JoinRefresh() As Integer
        Get
            Return m_JoinRefresh
        End Get
        Set(value As Integer)
            m_JoinRefresh = value
        End Set
    End Property

    Public Property JoinTitle() As Integer
        Get
            Return m_JoinTitle
        End Get
        Set(value As Integer)
            m_JoinTitle = value
        End Set
    End Property
    Public Property StopInBackground() As Boolean
        Get
            Return m_StopInBG
        End Get
        Set(value As Boolean)
            m_StopInBG = value
        End Set
    End Property
    ''' <summary>
    ''' The write order differs from the read order in the constructor, which is harmless because
    ''' values are looked up by key; a renamed key would make loading throw.
    ''' </summary>
    Public Overrides Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
        info.AddValue("URL", m_URL)
        info.AddValue("Join", m_Join)
        info.AddValue("JoinBack", m_JoinBack)
        info.AddValue("JoinForward", m_JoinForward)
        info.AddValue("JoinRefresh", m_JoinRefresh)
        info.AddValue("JoinStop", m_JoinStop)
        info.AddValue("JoinTitle", m_JoinTitle)
        info.AddValue("StopInBG", m_StopInBG)
        MyBase.GetObjectData(info, context)

    End Sub
    ''' <summary>
    ''' Inherited state is restored first, then ID is replaced with a new GUID, so restored and
    ''' cloned copies never share the saved ID.
    ''' </summary>
    Public Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        InitializeComponent()
        ID = Guid.NewGuid.ToString

        m_URL = info.GetValue("URL", GetType(String))
        m_Join = info.GetValue("Join", GetType(Integer))
        m_JoinBack = info.GetValue("JoinBack", GetType(Integer))
        m_JoinForward = info.GetValue("JoinForward", GetType(Integer))
        m_JoinStop = info.GetValue("JoinStop", GetType(Integer))
        m_JoinRefresh = info.GetValue("JoinRefresh", GetType(Integer))
        m_JoinTitle = info.GetValue("JoinTitle", GetType(Integer))
        m_StopInBG = info.GetValue("StopInBG", GetType(Boolean))

        ' LayoutRoot exists only after InitializeComponent; because textInfo is added first, the
        ' join label draws above the URL text.
        Me.LayoutRoot.Children.Add(textInfo)
        Me.LayoutRoot.Children.Add(JoinStack)

        DockPanel.SetDock(SJoin, Dock.Right)
        DockPanel.SetDock(TagIndicator, Dock.Right)

        JoinStack.Children.Add(SJoin)
        JoinStack.Children.Add(Me.TagIndicator)
        Canvas.SetRight(JoinStack, 0)
        Canvas.SetBottom(JoinStack, 0)
        ' Unlike the other constructors, this one draws at once, because a restored object may not
        ' receive an UpdateUI call before it is shown.
        RedrawWebpage()
    End Sub

    ''' <summary>
    ''' Either corner may come first: (50,400) and (250,100) give X=50, Y=100, Width=200,
    ''' Height=300.
    ''' </summary>
    Public Sub New(ByVal point1 As Windows.Point, ByVal point2 As Windows.Point, ByVal theURL As String, Optional ByVal j As Integer = 0)
        MyBase.New()
        InitializeComponent()
        ID = Guid.NewGuid.ToString

        Me.Width = Math.Max(point1.X, point2.X) - Math.Min(point1.X, point2.X)
        X = Math.Min(point1.X, point2.X)
        Me.Height = Math.Max(point1.Y, point2.Y) - Math.Min(point1.Y, point2.Y)
        Y = Math.Min(point1.Y, point2.Y)
        Me.URL = theURL
        Me.Join = j

        Me.LayoutRoot.Children.Add(textInfo)
        Me.LayoutRoot.Children.Add(JoinStack)

        DockPanel.SetDock(SJoin, Dock.Right)
        DockPanel.SetDock(TagIndicator, Dock.Right)

        JoinStack.Children.Add(SJoin)
        JoinStack.Children.Add(Me.TagIndicator)

        Canvas.SetRight(JoinStack, 0)
        Canvas.SetBottom(JoinStack, 0)

    End Sub
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal theURL As String, Optional ByVal j As Integer = 0)
        MyBase.New()
        InitializeComponent()
        ID = Guid.NewGuid.ToString

        Me.Width = w
        Me.X = x
        Me.Height = h
        Me.Y = y
        Me.URL = theURL
        Me.Join = j

        Me.LayoutRoot.Children.Add(textInfo)
        Me.LayoutRoot.Children.Add(JoinStack)

        DockPanel.SetDock(SJoin, Dock.Right)
        DockPanel.SetDock(TagIndicator, Dock.Right)

        JoinStack.Children.Add(SJoin)
        JoinStack.Children.Add(Me.TagIndicator)

        Canvas.SetRight(JoinStack, 0)
        Canvas.SetBottom(JoinStack, 0)

    End Sub
    ''' <summary>
    ''' Detaching OwnerPage keeps the page out of the serialized stream; afterwards both the
    ''' original and the copy point to the same page.
    ''' </summary>
    Public Overrides Function Clone() As Object
        Dim ms As New IO.MemoryStream
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter

        Dim p As Object

        p = OwnerPage
        OwnerPage = Nothing

        bf.Serialize(ms, Me)
        ms.Position = 0
        Dim cloned As GUIWebpage = bf.Deserialize(ms)

        ms.Close()
        ms.Dispose()

        OwnerPage = p
        cloned.OwnerPage = p

        Return cloned


    End Function
    'Rotine that resizes
    Public Overrides Sub UpdateUI()
        RedrawWebpage()
        MyBase.UpdateUI()
    End Sub
    Public Sub RedrawWebpage()
        Try
            ' A new half-opacity brush is made on each redraw; the opacity belongs to the brush,
            ' so the text stays opaque.
            Me.Background = New Windows.Media.SolidColorBrush(Windows.Media.Colors.BlueViolet)
            Me.Background.Opacity = 0.5
            textInfo.Foreground = New SolidColorBrush(Colors.White)
            textInfo.Width = Width
            textInfo.Height = Height
            textInfo.TextWrapping = TextWrapping.Wrap
            textInfo.Text = URL
            ' The label needs the DisplayJoins setting, a nonzero Join and DrawJoins; otherwise it
            ' is hidden but still takes its space in JoinStack.
            If My.Settings.DisplayJoins And Not Join = 0 And DrawJoins Then
                Me.SJoin.IsHitTestVisible = False
                Me.SJoin.Foreground = System.Windows.Media.Brushes.White
                Me.SJoin.Background = System.Windows.Media.Brushes.Black
                Me.SJoin.HorizontalAlignment = Windows.HorizontalAlignment.Center
                Me.SJoin.VerticalAlignment = Windows.VerticalAlignment.Center
                Me.SJoin.Padding = New Windows.Thickness(2, 1, 2, 1)
                Me.SJoin.Text = Join
                Me.SJoin.Visibility = Windows.Visibility.Visible
            Else
                Me.SJoin.Visibility = Windows.Visibility.Hidden
            End If
        Catch ex As Exception
            ' Drawing errors are logged and swallowed, so a failed redraw leaves the previous
            ' visuals in place.
            WriteToLog("WEBPAGE DRAWING ERROR: " & ex.ToString, True)
        End Try
    End Sub

End Class
