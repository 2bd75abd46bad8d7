Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media

<Serializable> Partial Public Class GUIVideoWindow
    Inherits GUIObject

    ''' <summary>
    ''' Join number shown in the SJoin label; zero means no label is drawn.
    ''' </summary>
    Private m_Join As Integer
    Private m_JoinPlayPause As Integer
    Private m_JoinStop As Integer
    Private m_URL As String
    Private m_VideoFormat As String
    Private m_AuthUser As String
    Private m_AuthPassword As String
    Private m_AuthRealm As String
    Private m_AuthHost As String
    Private m_AuthMethod As String
    Private m_AuthProxy As String
    Private m_StopInBG As Boolean
    Private m_ShowOverlayControls As Boolean
    Private m_AutoPlay As Boolean
    Private m_Cache As Boolean
    Private m_Airplay As Boolean
    Private m_BGColor As System.Drawing.Color
    ''' <summary>
    ''' SJoin displays the join number, JoinStack holds SJoin beside the inherited TagIndicator, and
    ''' textInfo shows the URL across the whole box.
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
    Public Property VideoFormat() As String
        Get
            Return m_VideoFormat
        End Get
        Set(value As String)
            m_VideoFormat = value
        End Set
    End Property
    Public Property BackgroundColor() As System.Drawing.Color
        Get
            Return m_BGColor
        End Get
        Set(value As System.Drawing.Color)
            m_BGColor = value
        End Set
    End Property
    Public Property AuthUser() As String
        Get
            Return m_AuthUser
        End Get
        Set(value As String)
            m_AuthUser = value
        End Set
    End Property
    Public Property AuthPassword() As String
        Get
            Return m_AuthPassword
        End Get
        Set(value As String)
            m_AuthPassword = value
        End Set
    End Property
    Public Property AuthRealm() As String
        Get
            Return m_AuthRealm
        End Get
        Set(value As String)
            m_AuthRealm = value
        End Set
    End Property
    Public Property AuthHost() As String
        Get
            Return m_AuthHost
        End Get
        Set(value As String)
            m_AuthHost = value
        End Set
    End Property
    Public Property AuthMethod() As String
        Get
            Return m_AuthMethod
        End Get
        Set(value As String)
            m_AuthMethod = value
        End Set
    End Property
    Public Property AuthProxy() As String
        Get
            Return m_AuthProxy
        End Get
        Set(value As String)
            m_AuthProxy = value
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

    Public Property JoinPlayPause() As Integer
        Get
            Return m_JoinPlayPause
        End Get
        Set(value As Integer)
            m_JoinPlayPause = value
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
    Public Property AutoPlay() As Boolean
        Get
            Return m_AutoPlay
        End Get
        Set(value As Boolean)
            m_AutoPlay = value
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
    Public Property ShowOverlayControls() As Boolean
        Get
            Return m_ShowOverlayControls
        End Get
        Set(value As Boolean)
            m_ShowOverlayControls = value
        End Set
    End Property
    Public Property Cache() As Boolean
        Get
            Return m_Cache
        End Get
        Set(value As Boolean)
            m_Cache = value
        End Set
    End Property
    Public Property Airplay() As Boolean
        Get
            Return m_Airplay
        End Get
        Set(value As Boolean)
            m_Airplay = value
        End Set
    End Property

    ''' <summary>
    ''' Each key written here must match a key read in the deserialization constructor, for example
    ''' "StopInBG" for m_StopInBG and "BackgroundColor" for m_BGColor; the base call comes last so
    ''' inherited state is added to the same info.
    ''' </summary>
    Public Overrides Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
        info.AddValue("URL", m_URL)
        info.AddValue("VideoFormat", m_VideoFormat)
        info.AddValue("AuthUser", m_AuthUser)
        info.AddValue("AuthPassword", m_AuthPassword)
        info.AddValue("AuthRealm", m_AuthRealm)
        info.AddValue("AuthHost", m_AuthHost)
        info.AddValue("AuthMethod", m_AuthMethod)
        info.AddValue("AuthProxy", m_AuthProxy)
        info.AddValue("Join", m_Join)
        info.AddValue("JoinPlayPause", m_JoinPlayPause)
        info.AddValue("JoinStop", m_JoinStop)
        info.AddValue("AutoPlay", m_AutoPlay)
        info.AddValue("StopInBG", m_StopInBG)
        info.AddValue("BackgroundColor", m_BGColor)
        info.AddValue("ShowOverlayControls", m_ShowOverlayControls)
        info.AddValue("Cache", m_Cache)
        info.AddValue("Airplay", m_Airplay)
        MyBase.GetObjectData(info, context)
    End Sub
    ''' <summary>
    ''' Called when a saved or cloned object is read back; the base restores inherited state first,
    ''' then ID is replaced with a fresh GUID so each restored copy gets its own identity.
    ''' </summary>
    Public Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        InitializeComponent()
        ID = Guid.NewGuid.ToString

        ' SerializationInfo.GetValue throws if a key is absent, so data saved without any one of
        ' these keys cannot be loaded by this constructor.
        m_URL = info.GetValue("URL", GetType(String))
        m_VideoFormat = info.GetValue("VideoFormat", GetType(String))
        m_AuthUser = info.GetValue("AuthUser", GetType(String))
        m_AuthPassword = info.GetValue("AuthPassword", GetType(String))
        m_AuthRealm = info.GetValue("AuthRealm", GetType(String))
        m_AuthHost = info.GetValue("AuthHost", GetType(String))
        m_AuthMethod = info.GetValue("AuthMethod", GetType(String))
        m_AuthProxy = info.GetValue("AuthProxy", GetType(String))
        m_Join = info.GetValue("Join", GetType(Integer))
        m_JoinPlayPause = info.GetValue("JoinPlayPause", GetType(Integer))
        m_JoinStop = info.GetValue("JoinStop", GetType(Integer))
        m_StopInBG = info.GetValue("StopInBG", GetType(Boolean))
        m_AutoPlay = info.GetValue("AutoPlay", GetType(Boolean))
        m_ShowOverlayControls = info.GetValue("ShowOverlayControls", GetType(Boolean))
        m_Cache = info.GetValue("Cache", GetType(Boolean))
        m_Airplay = info.GetValue("Airplay", GetType(Boolean))
        Me.m_BGColor = info.GetValue("BackgroundColor", GetType(System.Drawing.Color))

        ' The child elements can only be attached after InitializeComponent has created
        ' LayoutRoot; textInfo is added before JoinStack, so the join label is drawn on top of the
        ' URL text.
        Me.LayoutRoot.Children.Add(textInfo)
        Me.LayoutRoot.Children.Add(JoinStack)

        ' SJoin is added to JoinStack before TagIndicator, so it claims the right-hand edge and
        ' the tag indicator sits to its left.
        DockPanel.SetDock(SJoin, Dock.Right)
        DockPanel.SetDock(TagIndicator, Dock.Right)

        JoinStack.Children.Add(SJoin)
        JoinStack.Children.Add(Me.TagIndicator)
        ' Zero offsets from the right and bottom keep the join label in the bottom-right corner of
        ' LayoutRoot.
        Canvas.SetRight(JoinStack, 0)
        Canvas.SetBottom(JoinStack, 0)
        ' Only this constructor draws immediately; the other two leave drawing to a later UpdateUI
        ' call.
        RedrawVideoWindow()
    End Sub
    ''' <summary>
    ''' The corners are normalized, so a drag in any direction gives a positive size; for example
    ''' (300,50) and (100,200) give X=100, Y=50, Width=200, Height=150.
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
    ''' <summary>
    ''' The rectangle is taken exactly as given, with no reordering of coordinates.
    ''' </summary>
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
    ''' OwnerPage is detached before serializing so the owning page is not written into the stream,
    ''' then restored on the original and given to the clone, so both refer to the same page.
    ''' </summary>
    Public Overrides Function Clone() As Object
        Dim ms As New IO.MemoryStream
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter

        Dim p As Object

        p = OwnerPage
        OwnerPage = Nothing

        bf.Serialize(ms, Me)
        ms.Position = 0
        ' Deserialize runs the deserialization constructor, so the clone is already drawn and
        ' carries a new ID.
        Dim cloned As GUIVideoWindow = bf.Deserialize(ms)

        ms.Close()
        ms.Dispose()

        OwnerPage = p
        cloned.OwnerPage = p

        Return cloned
    End Function
    'Rotine that resizes
    Public Overrides Sub UpdateUI()
        ' This control's own drawing is done before the base class update runs.
        RedrawVideoWindow()
        MyBase.UpdateUI()
    End Sub
    ''' <summary>
    ''' Rebuilds the visuals from the current settings; any exception is written to the log rather
    ''' than thrown to the caller.
    ''' </summary>
    Public Sub RedrawVideoWindow()
        Try
            Me.Background = New Windows.Media.SolidColorBrush(Windows.Media.Colors.DarkGray)
            ' Opacity is applied to the brush, not to the control, so only the fill is translucent
            ' and the white text stays fully opaque.
            Me.Background.Opacity = 0.5
            textInfo.Foreground = New SolidColorBrush(Colors.White)
            ' The text block is resized to the control on every redraw, so the URL keeps wrapping
            ' within the new size after a resize.
            textInfo.Width = Width
            textInfo.Height = Height
            textInfo.TextWrapping = TextWrapping.Wrap
            textInfo.Text = URL
            ' The label is shown only when the DisplayJoins setting is on, Join is nonzero and
            ' DrawJoins is true; VB's And evaluates all three conditions.
            If My.Settings.DisplayJoins And Not Join = 0 And DrawJoins Then
                Me.SJoin.IsHitTestVisible = False
                Me.SJoin.Foreground = System.Windows.Media.Brushes.White
                Me.SJoin.Background = System.Windows.Media.Brushes.Black
                Me.SJoin.HorizontalAlignment = Windows.HorizontalAlignment.Center
                Me.SJoin.VerticalAlignment = Windows.VerticalAlignment.Center
                Me.SJoin.Padding = New Windows.Thickness(2, 1, 2, 1)
                ' The Integer is converted to text, so Join=12 shows as "12".
                Me.SJoin.Text = Join
                Me.SJoin.Visibility = Windows.Visibility.Visible
            Else
                ' Hidden, unlike Collapsed, keeps the label's space in JoinStack, so TagIndicator
                ' does not move when the label disappears.
                Me.SJoin.Visibility = Windows.Visibility.Hidden
            End If
        Catch ex As Exception
            WriteToLog("VIDEO WINDOW DRAWING ERROR: " & ex.ToString, True)
        End Try
    End Sub
End Class
