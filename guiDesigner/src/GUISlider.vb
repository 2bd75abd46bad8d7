Imports System.IO
Imports System.Runtime.Serialization
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

''' <summary>
''' Slider: a gauge with an indicator that moves with Value. Each indicator state (False
''' inactive, True active) has an image, an offset, a size and a text object showing the value
''' between Min and Max. With Zoom the active indicator is the inactive image enlarged.
''' </summary>
<Serializable>
Public Class GUISlider
    Inherits GUIGauge

    Private m_PressJoin As Integer
    Private m_Min As Integer = 0
    Private m_Max As Integer = 100
    Private m_Decimals As Integer
    Private m_Units As String = "decimal"
    Private m_Sim As Boolean
    Private m_Zoom As Boolean
    Private m_ZoomAmount As Double = 100
    Private m_ZoomOffsetX As Integer
    Private m_ZoomOffsetY As Integer
    Private m_Hide() As Boolean = {False, False}
    Private m_IndicatorImagePath() As String = {"", ""}
    Private m_OffsetX() As Integer = {0, 0}
    Private m_OffsetY() As Integer = {0, 0}
    Private m_IndicatorW() As Integer = {0, 0}
    Private m_IndicatorH() As Integer = {0, 0}
    Private m_CommandPress As QuameDex.SystemCommand
    Private m_CommandDrag As QuameDex.SystemCommand
    Private m_CommandRelease As QuameDex.SystemCommand
    Private m_MacroPress As QuameDex.SystemMacro
    Private m_MacroDrag As QuameDex.SystemMacro
    Private m_MacroRelease As QuameDex.SystemMacro

    ' The indicator texts are drawn inside the slider; they are not written by GetObjectData,
    ' Clone copies them with their own Clone.
    Private m_IndicatorText(1) As GUIText
    Private IndicatorImage As New Image

    Private Shared Function StateIndex(ByVal state As Boolean) As Integer
        Return If(state, 1, 0)
    End Function

#Region "Public Properties"
    ''' <summary>
    ''' Digital join sent while the slider is pressed.
    ''' </summary>
    Public Property PressJoin As Integer
        Get
            Return m_PressJoin
        End Get
        Set(value As Integer)
            m_PressJoin = value
        End Set
    End Property
    Public Property Min As Integer
        Get
            Return m_Min
        End Get
        Set(value As Integer)
            m_Min = value
        End Set
    End Property
    Public Property Max As Integer
        Get
            Return m_Max
        End Get
        Set(value As Integer)
            m_Max = value
        End Set
    End Property
    Public Property Decimals As Integer
        Get
            Return m_Decimals
        End Get
        Set(value As Integer)
            m_Decimals = value
        End Set
    End Property
    ''' <summary>
    ''' How the indicator text shows the value: "decimal", or "hex" / "hexs" in hexadecimal.
    ''' </summary>
    Public Property Units As String
        Get
            Return m_Units
        End Get
        Set(value As String)
            m_Units = value
        End Set
    End Property
    Public Property Sim As Boolean
        Get
            Return m_Sim
        End Get
        Set(value As Boolean)
            m_Sim = value
        End Set
    End Property
    Public Property Zoom As Boolean
        Get
            Return m_Zoom
        End Get
        Set(value As Boolean)
            m_Zoom = value
        End Set
    End Property
    ''' <summary>
    ''' Size of the zoomed indicator in percent of the inactive one.
    ''' </summary>
    Public Property ZoomAmount As Double
        Get
            Return m_ZoomAmount
        End Get
        Set(value As Double)
            m_ZoomAmount = value
        End Set
    End Property
    Public Property ZoomOffsetX As Integer
        Get
            Return m_ZoomOffsetX
        End Get
        Set(value As Integer)
            m_ZoomOffsetX = value
        End Set
    End Property
    Public Property ZoomOffsetY As Integer
        Get
            Return m_ZoomOffsetY
        End Get
        Set(value As Integer)
            m_ZoomOffsetY = value
        End Set
    End Property
    Public Property Hide(ByVal state As Boolean) As Boolean
        Get
            Return m_Hide(StateIndex(state))
        End Get
        Set(value As Boolean)
            m_Hide(StateIndex(state)) = value
        End Set
    End Property
    Public Property IndicatorImagePath(ByVal state As Boolean) As String
        Get
            Return m_IndicatorImagePath(StateIndex(state))
        End Get
        Set(value As String)
            m_IndicatorImagePath(StateIndex(state)) = value
        End Set
    End Property
    Public Property OffsetX(ByVal state As Boolean) As Integer
        Get
            Return m_OffsetX(StateIndex(state))
        End Get
        Set(value As Integer)
            m_OffsetX(StateIndex(state)) = value
        End Set
    End Property
    Public Property OffsetY(ByVal state As Boolean) As Integer
        Get
            Return m_OffsetY(StateIndex(state))
        End Get
        Set(value As Integer)
            m_OffsetY(StateIndex(state)) = value
        End Set
    End Property
    ''' <summary>
    ''' Indicator image width; 0 uses the image's own size.
    ''' </summary>
    Public Property IndicatorW(ByVal state As Boolean) As Integer
        Get
            Return m_IndicatorW(StateIndex(state))
        End Get
        Set(value As Integer)
            m_IndicatorW(StateIndex(state)) = value
        End Set
    End Property
    Public Property IndicatorH(ByVal state As Boolean) As Integer
        Get
            Return m_IndicatorH(StateIndex(state))
        End Get
        Set(value As Integer)
            m_IndicatorH(StateIndex(state)) = value
        End Set
    End Property
    ''' <summary>
    ''' Text object of the indicator: its X, Y, Width and Height place the value text relative to
    ''' the indicator, its Theme styles it.
    ''' </summary>
    Public Property IndicatorTextObj(ByVal state As Boolean) As GUIText
        Get
            Return m_IndicatorText(StateIndex(state))
        End Get
        Set(value As GUIText)
            Dim i As Integer = StateIndex(state)
            Dim index As Integer = LayoutRoot.Children.IndexOf(m_IndicatorText(i))
            LayoutRoot.Children.RemoveAt(index)
            m_IndicatorText(i) = PrepareText(value)
            LayoutRoot.Children.Insert(index, m_IndicatorText(i))
        End Set
    End Property
    Public Property IndicatorTheme(ByVal state As Boolean) As Theme
        Get
            Return m_IndicatorText(StateIndex(state)).Theme
        End Get
        Set(value As Theme)
            m_IndicatorText(StateIndex(state)).Theme = value
        End Set
    End Property
    Public Property CommandPress As QuameDex.SystemCommand
        Get
            Return m_CommandPress
        End Get
        Set(value As QuameDex.SystemCommand)
            m_CommandPress = value
        End Set
    End Property
    Public Property CommandDrag As QuameDex.SystemCommand
        Get
            Return m_CommandDrag
        End Get
        Set(value As QuameDex.SystemCommand)
            m_CommandDrag = value
        End Set
    End Property
    Public Property CommandRelease As QuameDex.SystemCommand
        Get
            Return m_CommandRelease
        End Get
        Set(value As QuameDex.SystemCommand)
            m_CommandRelease = value
        End Set
    End Property
    Public Property MacroPress As QuameDex.SystemMacro
        Get
            Return m_MacroPress
        End Get
        Set(value As QuameDex.SystemMacro)
            m_MacroPress = value
        End Set
    End Property
    Public Property MacroDrag As QuameDex.SystemMacro
        Get
            Return m_MacroDrag
        End Get
        Set(value As QuameDex.SystemMacro)
            m_MacroDrag = value
        End Set
    End Property
    Public Property MacroRelease As QuameDex.SystemMacro
        Get
            Return m_MacroRelease
        End Get
        Set(value As QuameDex.SystemMacro)
            m_MacroRelease = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' j is the analog join, d the digital press join. A state given no text object is hidden.
    ''' </summary>
    Public Sub New(ByVal point1 As Point, ByVal point2 As Point, ByVal j As Integer, ByVal d As Integer, ByVal t As Theme, ByVal inactiveTxt As GUIText, ByVal activeTxt As GUIText)
        MyBase.New(point1, point2, j, t)
        m_PressJoin = d
        m_Hide(0) = inactiveTxt Is Nothing
        m_Hide(1) = activeTxt Is Nothing
        BuildIndicators(inactiveTxt, activeTxt)
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal j As Integer, ByVal d As Integer, ByVal t As Theme, ByVal inactiveTxt As GUIText, ByVal activeTxt As GUIText)
        MyBase.New(x, y, w, h, j, t)
        m_PressJoin = d
        m_Hide(0) = inactiveTxt Is Nothing
        m_Hide(1) = activeTxt Is Nothing
        BuildIndicators(inactiveTxt, activeTxt)
    End Sub

    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
        m_PressJoin = info.GetInt32("PressJoin")
        m_Min = info.GetInt32("Min")
        m_Max = info.GetInt32("Max")
        m_Decimals = info.GetInt32("Decimals")
        m_Units = info.GetString("Units")
        m_Sim = info.GetBoolean("Sim")
        m_Zoom = info.GetBoolean("Zoom")
        m_ZoomAmount = info.GetDouble("ZoomAmount")
        m_ZoomOffsetX = info.GetInt32("ZoomOffsetX")
        m_ZoomOffsetY = info.GetInt32("ZoomOffsetY")
        m_Hide = info.GetValue("Hide", GetType(Boolean()))
        m_IndicatorImagePath = info.GetValue("IndicatorImagePath", GetType(String()))
        m_OffsetX = info.GetValue("OffsetX", GetType(Integer()))
        m_OffsetY = info.GetValue("OffsetY", GetType(Integer()))
        m_IndicatorW = info.GetValue("IndicatorW", GetType(Integer()))
        m_IndicatorH = info.GetValue("IndicatorH", GetType(Integer()))
        m_CommandPress = info.GetValue("CommandPress", GetType(QuameDex.SystemCommand))
        m_CommandDrag = info.GetValue("CommandDrag", GetType(QuameDex.SystemCommand))
        m_CommandRelease = info.GetValue("CommandRelease", GetType(QuameDex.SystemCommand))
        m_MacroPress = info.GetValue("MacroPress", GetType(QuameDex.SystemMacro))
        m_MacroDrag = info.GetValue("MacroDrag", GetType(QuameDex.SystemMacro))
        m_MacroRelease = info.GetValue("MacroRelease", GetType(QuameDex.SystemMacro))
        ' Empty text objects stand in until Clone sets the copies.
        BuildIndicators(Nothing, Nothing)
    End Sub

    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        info.AddValue("PressJoin", m_PressJoin)
        info.AddValue("Min", m_Min)
        info.AddValue("Max", m_Max)
        info.AddValue("Decimals", m_Decimals)
        info.AddValue("Units", m_Units)
        info.AddValue("Sim", m_Sim)
        info.AddValue("Zoom", m_Zoom)
        info.AddValue("ZoomAmount", m_ZoomAmount)
        info.AddValue("ZoomOffsetX", m_ZoomOffsetX)
        info.AddValue("ZoomOffsetY", m_ZoomOffsetY)
        info.AddValue("Hide", m_Hide)
        info.AddValue("IndicatorImagePath", m_IndicatorImagePath)
        info.AddValue("OffsetX", m_OffsetX)
        info.AddValue("OffsetY", m_OffsetY)
        info.AddValue("IndicatorW", m_IndicatorW)
        info.AddValue("IndicatorH", m_IndicatorH)
        info.AddValue("CommandPress", m_CommandPress)
        info.AddValue("CommandDrag", m_CommandDrag)
        info.AddValue("CommandRelease", m_CommandRelease)
        info.AddValue("MacroPress", m_MacroPress)
        info.AddValue("MacroDrag", m_MacroDrag)
        info.AddValue("MacroRelease", m_MacroRelease)
        MyBase.GetObjectData(info, context)
    End Sub

    Public Overrides Function Clone() As Object
        Dim cloned As GUISlider = DirectCast(MyBase.Clone(), GUISlider)
        cloned.IndicatorTextObj(False) = DirectCast(m_IndicatorText(0).Clone(), GUIText)
        cloned.IndicatorTextObj(True) = DirectCast(m_IndicatorText(1).Clone(), GUIText)
        cloned.UpdateUI()
        Return cloned
    End Function

    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()
        DrawIndicator()
    End Sub

    Public Overrides Function GetImageList(ByVal fromProject As Project) As List(Of FileInfo)
        Dim list = MyBase.GetImageList(fromProject)
        AddImageFile(list, fromProject, m_IndicatorImagePath(0))
        If m_IndicatorImagePath(1) <> m_IndicatorImagePath(0) Then AddImageFile(list, fromProject, m_IndicatorImagePath(1))
        Return list
    End Function

    ''' <summary>
    ''' The indicator goes between the gauge's fill and its join badges.
    ''' </summary>
    Private Sub BuildIndicators(ByVal inactiveTxt As GUIText, ByVal activeTxt As GUIText)
        m_IndicatorText(0) = PrepareText(If(inactiveTxt, New GUIText(0, 0, 0, 0, "XX", 0)))
        m_IndicatorText(1) = PrepareText(If(activeTxt, New GUIText(0, 0, 0, 0, "XX", 0)))
        LayoutRoot.Children.Insert(2, IndicatorImage)
        LayoutRoot.Children.Insert(3, m_IndicatorText(0))
        LayoutRoot.Children.Insert(4, m_IndicatorText(1))
        IndicatorImage.Stretch = Stretch.Fill
        IndicatorImage.IsHitTestVisible = False
    End Sub

    ''' <summary>
    ''' The text is part of the slider, so clicks and the page's hit test go to the slider.
    ''' </summary>
    Private Shared Function PrepareText(ByVal txt As GUIText) As GUIText
        txt.IsHitTestVisible = False
        txt.DrawJoins = False
        Return txt
    End Function

    Public Sub RedrawSlider()
        RedrawGauge()
        DrawIndicator()
    End Sub

    ''' <summary>
    ''' Draws the inactive indicator, or the active one when only that is shown, centred on the
    ''' value's place along the slider and moved by its offset.
    ''' </summary>
    Private Sub DrawIndicator()
        Try
            m_IndicatorText(0).Visibility = Visibility.Collapsed
            m_IndicatorText(1).Visibility = Visibility.Collapsed
            IndicatorImage.Visibility = Visibility.Collapsed
            Dim i As Integer = If(m_Hide(0) AndAlso Not m_Hide(1), 1, 0)
            If m_Hide(i) Then Exit Sub

            Dim zoomed As Boolean = (i = 1 AndAlso m_Zoom)
            Dim path As String = m_IndicatorImagePath(If(zoomed, 0, i))
            Dim img As BitmapSource = LoadImage(ImageFolder(), path)
            Dim scale As Double = If(zoomed, m_ZoomAmount / 100, 1)
            Dim w As Double = m_IndicatorW(If(zoomed, 0, i))
            Dim h As Double = m_IndicatorH(If(zoomed, 0, i))
            If img IsNot Nothing Then
                Dim retina As Double = If(path.Contains("@2x."), 0.5, 1)
                If w <= 0 Then w = img.PixelWidth * retina
                If h <= 0 Then h = img.PixelHeight * retina
            End If
            w *= scale
            h *= scale
            Dim offX As Integer = If(zoomed, m_ZoomOffsetX, m_OffsetX(i))
            Dim offY As Integer = If(zoomed, m_ZoomOffsetY, m_OffsetY(i))

            Dim f As Double = If(Invert, 1 - Fraction, Fraction)
            Dim left, top As Double
            If Horizontal Then
                left = f * Width - w / 2 + offX
                top = (Height - h) / 2 + offY
            Else
                left = (Width - w) / 2 + offX
                top = (1 - f) * Height - h / 2 + offY
            End If

            If img IsNot Nothing Then
                IndicatorImage.Source = img
                IndicatorImage.Width = w
                IndicatorImage.Height = h
                Canvas.SetLeft(IndicatorImage, left)
                Canvas.SetTop(IndicatorImage, top)
                IndicatorImage.Visibility = Visibility.Visible
            End If

            Dim txt As GUIText = m_IndicatorText(i)
            txt.Text = FormatValue()
            Canvas.SetLeft(txt, left + txt.X)
            Canvas.SetTop(txt, top + txt.Y)
            txt.RedrawText()
            txt.Visibility = Visibility.Visible
        Catch ex As Exception
            CommonCode.WriteToLog("ERROR DRAWING SLIDER: " & ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The value between Min and Max, with Decimals places, or in hexadecimal.
    ''' </summary>
    Private Function FormatValue() As String
        Dim v As Double = m_Min + Fraction * (m_Max - m_Min)
        If m_Units IsNot Nothing AndAlso m_Units.StartsWith("hex") Then
            Return Hex(CLng(Math.Round(v)))
        End If
        Return v.ToString("F" & Math.Max(0, m_Decimals))
    End Function

End Class
