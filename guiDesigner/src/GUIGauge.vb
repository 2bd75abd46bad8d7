Imports System.Runtime.Serialization
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

''' <summary>
''' Gauge: the theme's inactive image (Gauge(False)) with its active image (Gauge(True)) drawn
''' over it up to Value, from 0 to 65535. A gauge wider than high fills from the left, otherwise
''' from the bottom; Invert fills from the other end.
''' </summary>
<Serializable>
Public Class GUIGauge
    Inherits GUIObject

    Public Const MaxValue As Integer = 65535

    Private m_Join As Integer
    Private m_Theme As Theme
    Private m_Value As Integer = &H7FFF
    Private m_Invert As Boolean

    ''' <summary>
    ''' True once the theme's images are loaded. Clear it to load them again.
    ''' </summary>
    Public gaugeThemed As Boolean
    Private m_GaugeImage(1) As BitmapSource

    Private TrackBox As New Border
    Private FillBox As New Border
    Private SJoin As New TextBlock
    Private JoinStack As New DockPanel

#Region "Public Properties"
    Public Property Join As Integer
        Get
            Return m_Join
        End Get
        Set(value As Integer)
            m_Join = value
        End Set
    End Property
    Public Property Theme As Theme
        Get
            Return m_Theme
        End Get
        Set(value As Theme)
            m_Theme = value
            gaugeThemed = False
        End Set
    End Property
    Public Property Value As Integer
        Get
            Return m_Value
        End Get
        Set(value As Integer)
            m_Value = value
        End Set
    End Property
    Public Property Invert As Boolean
        Get
            Return m_Invert
        End Get
        Set(value As Boolean)
            m_Invert = value
        End Set
    End Property
    ''' <summary>
    ''' Share of the range shown: Value over MaxValue, from 0 to 1.
    ''' </summary>
    Protected ReadOnly Property Fraction As Double
        Get
            Return Math.Min(1, Math.Max(0, m_Value / MaxValue))
        End Get
    End Property
    Protected ReadOnly Property Horizontal As Boolean
        Get
            Return Width >= Height
        End Get
    End Property
#End Region

    Public Sub New(ByVal point1 As Point, ByVal point2 As Point, ByVal j As Integer, ByVal t As Theme)
        ID = Guid.NewGuid.ToString
        Width = Math.Max(point1.X, point2.X) - Math.Min(point1.X, point2.X)
        X = Math.Min(point1.X, point2.X)
        Height = Math.Max(point1.Y, point2.Y) - Math.Min(point1.Y, point2.Y)
        Y = Math.Min(point1.Y, point2.Y)
        m_Join = j
        m_Theme = t
        BuildVisuals()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal j As Integer, ByVal t As Theme)
        ID = Guid.NewGuid.ToString
        Me.X = x
        Me.Y = y
        Width = w
        Height = h
        m_Join = j
        m_Theme = t
        BuildVisuals()
    End Sub

    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
        ID = Guid.NewGuid.ToString
        m_Join = info.GetInt32("Join")
        m_Value = info.GetInt32("Value")
        m_Invert = info.GetBoolean("Invert")
        BuildVisuals()
    End Sub

    ''' <summary>
    ''' The theme is not written; Clone hands the copy the same Theme.
    ''' </summary>
    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        info.AddValue("Join", m_Join)
        info.AddValue("Value", m_Value)
        info.AddValue("Invert", m_Invert)
        MyBase.GetObjectData(info, context)
    End Sub

    Public Overrides Function Clone() As Object
        Dim cloned As GUIGauge = DirectCast(MyBase.Clone(), GUIGauge)
        cloned.Theme = m_Theme
        cloned.UpdateUI()
        Return cloned
    End Function

    Public Overrides Sub UpdateUI()
        RedrawGauge()
        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' Track, fill, then the join badges; a slider puts its indicator between fill and badges.
    ''' </summary>
    Private Sub BuildVisuals()
        LayoutRoot.Children.Add(TrackBox)
        LayoutRoot.Children.Add(FillBox)
        AddJoinStack(SJoin, JoinStack)
    End Sub

    Public Sub RedrawGauge()
        Try
            If Not gaugeThemed Then
                m_GaugeImage(0) = Nothing
                m_GaugeImage(1) = Nothing
                If m_Theme IsNot Nothing Then
                    m_GaugeImage(0) = LoadImage(ImageFolder(m_Theme), m_Theme.Gauge(False))
                    m_GaugeImage(1) = LoadImage(ImageFolder(m_Theme), m_Theme.Gauge(True))
                End If
                gaugeThemed = True
            End If

            TrackBox.Width = Width
            TrackBox.Height = Height
            FillBox.Width = Width
            FillBox.Height = Height
            ' Without theme images the gauge is drawn in plain colours.
            If m_GaugeImage(0) IsNot Nothing Then
                TrackBox.Background = New ImageBrush(m_GaugeImage(0))
            Else
                TrackBox.Background = Brushes.LightGray
            End If
            If m_GaugeImage(1) IsNot Nothing Then
                FillBox.Background = New ImageBrush(m_GaugeImage(1))
            Else
                FillBox.Background = Brushes.SteelBlue
            End If

            Dim f As Double = Fraction
            If Horizontal Then
                Dim w As Double = Width * f
                FillBox.Clip = New RectangleGeometry(If(m_Invert, New Rect(Width - w, 0, w, Height), New Rect(0, 0, w, Height)))
            Else
                Dim h As Double = Height * f
                FillBox.Clip = New RectangleGeometry(If(m_Invert, New Rect(0, 0, Width, h), New Rect(0, Height - h, Width, h)))
            End If

            DrawJoin(SJoin, m_Join)
        Catch ex As Exception
            CommonCode.WriteToLog("ERROR DRAWING GAUGE: " & ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' An interactive gauge or slider follows the pressed pointer.
    ''' </summary>
    Protected Overrides Sub OnMouseLeftButtonDown(ByVal e As MouseButtonEventArgs)
        MyBase.OnMouseLeftButtonDown(e)
        If Interactive Then
            CaptureMouse()
            SetValueFromPoint(e.GetPosition(Me))
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Interactive AndAlso IsMouseCaptured AndAlso e.LeftButton = MouseButtonState.Pressed Then SetValueFromPoint(e.GetPosition(Me))
    End Sub

    Protected Overrides Sub OnMouseLeftButtonUp(ByVal e As MouseButtonEventArgs)
        MyBase.OnMouseLeftButtonUp(e)
        If Interactive Then ReleaseMouseCapture()
    End Sub

    Private Sub SetValueFromPoint(ByVal p As Point)
        Dim f As Double
        If Horizontal Then
            f = p.X / Width
        Else
            f = 1 - p.Y / Height
        End If
        If m_Invert Then f = 1 - f
        m_Value = CInt(Math.Min(1, Math.Max(0, f)) * MaxValue)
        UpdateUI()
    End Sub

End Class
