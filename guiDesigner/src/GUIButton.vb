Imports System.IO
Imports System.Runtime.Serialization
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Xml

''' <summary>
''' Button with an inactive (False) and an active (True) state. Each state has its own text,
''' serial join and overlay image; the look of each state comes from the theme's ButtonInactive
''' and ButtonActive parts.
''' </summary>
<Serializable>
Public Class GUIButton
    Inherits GUIObject

    Private m_Text() As String = {"", ""}
    Private m_SerialJoin() As Integer = {0, 0}
    Private m_OverlayImagePath() As String = {"", ""}
    Private m_OverlayImageX() As Integer = {0, 0}
    Private m_OverlayImageY() As Integer = {0, 0}
    Private m_OverlayImageWidth() As Integer = {0, 0}
    Private m_OverlayImageHeight() As Integer = {0, 0}
    Private m_Join As Integer
    Private m_Theme As Theme
    Private m_State As Boolean
    Private m_Flip As String = "None"
    Private m_URL As String = ""
    Private m_Sim As Integer
    Private m_SyncStates As Boolean
    Private m_RepeatDelay As Integer
    Private m_Script As String = ""
    Private m_CommandPress As QuameDex.SystemCommand
    Private m_MacroPress As QuameDex.SystemMacro
    Private m_Actions As New List(Of QuameDex.Action)

    ''' <summary>
    ''' True once the theme's background images are loaded. Clear it to load them again.
    ''' </summary>
    Public buttonThemed As Boolean
    Private m_BGImage(1) As BitmapSource

    Private BGColorBox As New Border
    Private BGImageBox As New Border
    Private OverlayImage As New Image
    Private TextLabel As New TextBlock
    Private TextBorder As New Border
    Private SJoin As New TextBlock
    Private JoinStack As New DockPanel

    Private Shared Function StateIndex(ByVal state As Boolean) As Integer
        Return If(state, 1, 0)
    End Function

#Region "Public Properties"
    ''' <summary>
    ''' The text of a state: btn(True) is the active text.
    ''' </summary>
    Default Public Property Item(ByVal state As Boolean) As String
        Get
            Return m_Text(StateIndex(state))
        End Get
        Set(value As String)
            m_Text(StateIndex(state)) = value
        End Set
    End Property
    ''' <summary>
    ''' The text of the state shown now.
    ''' </summary>
    Public Property Text() As String
        Get
            Return m_Text(StateIndex(m_State))
        End Get
        Set(value As String)
            m_Text(StateIndex(m_State)) = value
        End Set
    End Property
    Public Property Text(ByVal state As Boolean) As String
        Get
            Return m_Text(StateIndex(state))
        End Get
        Set(value As String)
            m_Text(StateIndex(state)) = value
        End Set
    End Property
    Public Property SerialJoin(ByVal state As Boolean) As Integer
        Get
            Return m_SerialJoin(StateIndex(state))
        End Get
        Set(value As Integer)
            m_SerialJoin(StateIndex(state)) = value
        End Set
    End Property
    ''' <summary>
    ''' Overlay image path relative to the project's image folder.
    ''' </summary>
    Public Property OverlayImagePath(ByVal state As Boolean) As String
        Get
            Return m_OverlayImagePath(StateIndex(state))
        End Get
        Set(value As String)
            m_OverlayImagePath(StateIndex(state)) = value
        End Set
    End Property
    Public Property OverlayImageX(ByVal state As Boolean) As Integer
        Get
            Return m_OverlayImageX(StateIndex(state))
        End Get
        Set(value As Integer)
            m_OverlayImageX(StateIndex(state)) = value
        End Set
    End Property
    Public Property OverlayImageY(ByVal state As Boolean) As Integer
        Get
            Return m_OverlayImageY(StateIndex(state))
        End Get
        Set(value As Integer)
            m_OverlayImageY(StateIndex(state)) = value
        End Set
    End Property
    Public Property OverlayImageWidth(ByVal state As Boolean) As Integer
        Get
            Return m_OverlayImageWidth(StateIndex(state))
        End Get
        Set(value As Integer)
            m_OverlayImageWidth(StateIndex(state)) = value
        End Set
    End Property
    Public Property OverlayImageHeight(ByVal state As Boolean) As Integer
        Get
            Return m_OverlayImageHeight(StateIndex(state))
        End Get
        Set(value As Integer)
            m_OverlayImageHeight(StateIndex(state)) = value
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
    Public Property Theme As Theme
        Get
            Return m_Theme
        End Get
        Set(value As Theme)
            m_Theme = value
            buttonThemed = False
        End Set
    End Property
    ''' <summary>
    ''' False shows the inactive state, True the active one.
    ''' </summary>
    Public Property State As Boolean
        Get
            Return m_State
        End Get
        Set(value As Boolean)
            m_State = value
        End Set
    End Property
    ''' <summary>
    ''' Page shown on press: a page name, "Return" or "None".
    ''' </summary>
    Public Property Flip As String
        Get
            Return m_Flip
        End Get
        Set(value As String)
            m_Flip = value
        End Set
    End Property
    Public Property URL As String
        Get
            Return m_URL
        End Get
        Set(value As String)
            m_URL = value
        End Set
    End Property
    ''' <summary>
    ''' Feedback simulation: 0 off, 1 momentary, 2 toggle.
    ''' </summary>
    Public Property Sim As Integer
        Get
            Return m_Sim
        End Get
        Set(value As Integer)
            m_Sim = value
        End Set
    End Property
    Public Property SyncStates As Boolean
        Get
            Return m_SyncStates
        End Get
        Set(value As Boolean)
            m_SyncStates = value
        End Set
    End Property
    Public Property RepeatDelay As Integer
        Get
            Return m_RepeatDelay
        End Get
        Set(value As Integer)
            m_RepeatDelay = value
        End Set
    End Property
    Public Property Script As String
        Get
            Return m_Script
        End Get
        Set(value As String)
            m_Script = value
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
    Public Property MacroPress As QuameDex.SystemMacro
        Get
            Return m_MacroPress
        End Get
        Set(value As QuameDex.SystemMacro)
            m_MacroPress = value
        End Set
    End Property
    Public Property Actions As List(Of QuameDex.Action)
        Get
            Return m_Actions
        End Get
        Set(value As List(Of QuameDex.Action))
            m_Actions = value
        End Set
    End Property
    ''' <summary>
    ''' True when the font of that state's theme is not installed here.
    ''' </summary>
    Public ReadOnly Property ShowWarning(ByVal state As Boolean) As Boolean
        Get
            If m_Theme Is Nothing Then Return False
            Dim tb As ThemeButton = If(state, m_Theme.ButtonActive, m_Theme.ButtonInactive)
            Return FontMissing(tb.FontFamily, tb.FontStyle)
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

    ''' <summary>
    ''' imgOff and imgOn are the states' overlay "img" elements (x, y, w, h, path as text), or
    ''' Nothing.
    ''' </summary>
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal j As Integer, ByVal textOff As String, ByVal textOn As String,
                   ByVal imgOff As XmlElement, ByVal imgOn As XmlElement, ByVal t As Theme, ByVal flip As String, ByVal href As String)
        ID = Guid.NewGuid.ToString
        Me.X = x
        Me.Y = y
        Width = w
        Height = h
        m_Join = j
        m_Text(0) = textOff
        m_Text(1) = textOn
        SetOverlay(False, imgOff)
        SetOverlay(True, imgOn)
        m_Theme = t
        m_Flip = flip
        m_URL = href
        BuildVisuals()
    End Sub

    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
        ID = Guid.NewGuid.ToString
        m_Text = info.GetValue("Text", GetType(String()))
        m_SerialJoin = info.GetValue("SerialJoin", GetType(Integer()))
        m_OverlayImagePath = info.GetValue("OverlayImagePath", GetType(String()))
        m_OverlayImageX = info.GetValue("OverlayImageX", GetType(Integer()))
        m_OverlayImageY = info.GetValue("OverlayImageY", GetType(Integer()))
        m_OverlayImageWidth = info.GetValue("OverlayImageWidth", GetType(Integer()))
        m_OverlayImageHeight = info.GetValue("OverlayImageHeight", GetType(Integer()))
        m_Join = info.GetInt32("Join")
        m_State = info.GetBoolean("State")
        m_Flip = info.GetString("Flip")
        m_URL = info.GetString("URL")
        m_Sim = info.GetInt32("Sim")
        m_SyncStates = info.GetBoolean("SyncStates")
        m_RepeatDelay = info.GetInt32("RepeatDelay")
        m_Script = info.GetString("Script")
        m_CommandPress = info.GetValue("CommandPress", GetType(QuameDex.SystemCommand))
        m_MacroPress = info.GetValue("MacroPress", GetType(QuameDex.SystemMacro))
        m_Actions = info.GetValue("Actions", GetType(List(Of QuameDex.Action)))
        BuildVisuals()
    End Sub

    ''' <summary>
    ''' The theme is not written; Clone hands the copy the same Theme.
    ''' </summary>
    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        info.AddValue("Text", m_Text)
        info.AddValue("SerialJoin", m_SerialJoin)
        info.AddValue("OverlayImagePath", m_OverlayImagePath)
        info.AddValue("OverlayImageX", m_OverlayImageX)
        info.AddValue("OverlayImageY", m_OverlayImageY)
        info.AddValue("OverlayImageWidth", m_OverlayImageWidth)
        info.AddValue("OverlayImageHeight", m_OverlayImageHeight)
        info.AddValue("Join", m_Join)
        info.AddValue("State", m_State)
        info.AddValue("Flip", m_Flip)
        info.AddValue("URL", m_URL)
        info.AddValue("Sim", m_Sim)
        info.AddValue("SyncStates", m_SyncStates)
        info.AddValue("RepeatDelay", m_RepeatDelay)
        info.AddValue("Script", m_Script)
        info.AddValue("CommandPress", m_CommandPress)
        info.AddValue("MacroPress", m_MacroPress)
        info.AddValue("Actions", m_Actions)
        MyBase.GetObjectData(info, context)
    End Sub

    Public Overrides Function Clone() As Object
        Dim cloned As GUIButton = DirectCast(MyBase.Clone(), GUIButton)
        cloned.Theme = m_Theme
        cloned.UpdateUI()
        Return cloned
    End Function

    Public Overrides Sub UpdateUI()
        RedrawButton()
        MyBase.UpdateUI()
    End Sub

    Public Overrides Function GetImageList(ByVal fromProject As Project) As List(Of FileInfo)
        Dim list = MyBase.GetImageList(fromProject)
        AddImageFile(list, fromProject, m_OverlayImagePath(0))
        If m_OverlayImagePath(1) <> m_OverlayImagePath(0) Then AddImageFile(list, fromProject, m_OverlayImagePath(1))
        Return list
    End Function

    Private Sub SetOverlay(ByVal state As Boolean, ByVal img As XmlElement)
        If img Is Nothing Then Exit Sub
        m_OverlayImagePath(StateIndex(state)) = img.InnerText
        If img.HasAttribute("x") Then m_OverlayImageX(StateIndex(state)) = img.Attributes("x").Value
        If img.HasAttribute("y") Then m_OverlayImageY(StateIndex(state)) = img.Attributes("y").Value
        If img.HasAttribute("w") Then m_OverlayImageWidth(StateIndex(state)) = img.Attributes("w").Value
        If img.HasAttribute("h") Then m_OverlayImageHeight(StateIndex(state)) = img.Attributes("h").Value
    End Sub

    Private Sub BuildVisuals()
        TextBorder.Child = TextLabel
        TextLabel.TextWrapping = TextWrapping.Wrap
        OverlayImage.Stretch = Stretch.Fill
        LayoutRoot.Children.Add(BGColorBox)
        LayoutRoot.Children.Add(BGImageBox)
        LayoutRoot.Children.Add(OverlayImage)
        LayoutRoot.Children.Add(TextBorder)
        AddJoinStack(SJoin, JoinStack)
    End Sub

    ''' <summary>
    ''' Draws the shown state: the theme's background colour and image (a border image when the
    ''' theme says so), the overlay image, and the text in the theme's font inside the border
    ''' widths.
    ''' </summary>
    Public Sub RedrawButton()
        Try
            Dim st As Integer = StateIndex(m_State)
            Dim tb As ThemeButton = Nothing
            If m_Theme IsNot Nothing Then tb = If(m_State, m_Theme.ButtonActive, m_Theme.ButtonInactive)

            If Not buttonThemed Then
                m_BGImage(0) = Nothing
                m_BGImage(1) = Nothing
                If m_Theme IsNot Nothing Then
                    m_BGImage(0) = LoadImage(ImageFolder(m_Theme), m_Theme.ButtonInactive.BGImagePath)
                    m_BGImage(1) = LoadImage(ImageFolder(m_Theme), m_Theme.ButtonActive.BGImagePath)
                End If
                buttonThemed = True
            End If

            BGColorBox.Width = Width
            BGColorBox.Height = Height
            BGImageBox.Width = Width
            BGImageBox.Height = Height
            TextBorder.Width = Width
            TextBorder.Height = Height
            TextLabel.Text = m_Text(st)

            If tb Is Nothing Then
                ' Without a theme the button is a grey box with centred black text.
                BGColorBox.Background = Brushes.LightGray
                BGColorBox.BorderBrush = Brushes.DimGray
                BGColorBox.BorderThickness = New Thickness(1)
                BGImageBox.Child = Nothing
                TextBorder.Padding = New Thickness(0)
                TextLabel.Effect = Nothing
                TextLabel.Foreground = ToBrush(If(OverrideFontColor, System.Drawing.Color.Black))
                TextLabel.FontSize = If(OverrideFontSize > 0, OverrideFontSize, 12)
                TextLabel.HorizontalAlignment = If(OverrideFontAlignmentH, HorizontalAlignment.Center)
                TextLabel.VerticalAlignment = If(OverrideFontAlignmentV, VerticalAlignment.Center)
                TextLabel.TextAlignment = ToTextAlignment(TextLabel.HorizontalAlignment)
            Else
                BGColorBox.BorderThickness = New Thickness(0)
                If tb.BGOpacity > 0 AndAlso tb.BGColor <> Nothing Then
                    BGColorBox.Background = ToBrush(tb.BGColor, tb.BGOpacity / 100)
                Else
                    BGColorBox.Background = Nothing
                End If

                Dim img As BitmapSource = m_BGImage(st)
                If img Is Nothing Then
                    BGImageBox.Child = Nothing
                ElseIf tb.BorderImage Then
                    BGImageBox.Child = SlicedImage(img, tb.BorderWidthLeft, tb.BorderWidthTop, tb.BorderWidthRight, tb.BorderWidthBottom, If(m_Theme.IsRetina, 0.5, 1), Width, Height)
                Else
                    BGImageBox.Child = New Image With {.Source = img, .Stretch = Stretch.Fill, .Width = Width, .Height = Height}
                End If

                TextBorder.Padding = New Thickness(tb.BorderWidthLeft, tb.BorderWidthTop, tb.BorderWidthRight, tb.BorderWidthBottom)
                ApplyTextTheme(TextLabel, tb)
            End If

            Dim overlay As BitmapSource = LoadImage(ImageFolder(), m_OverlayImagePath(st))
            If overlay IsNot Nothing Then
                OverlayImage.Source = overlay
                OverlayImage.Width = If(m_OverlayImageWidth(st) > 0, m_OverlayImageWidth(st), overlay.Width)
                OverlayImage.Height = If(m_OverlayImageHeight(st) > 0, m_OverlayImageHeight(st), overlay.Height)
                Canvas.SetLeft(OverlayImage, m_OverlayImageX(st))
                Canvas.SetTop(OverlayImage, m_OverlayImageY(st))
                OverlayImage.Visibility = Visibility.Visible
            Else
                OverlayImage.Source = Nothing
                OverlayImage.Visibility = Visibility.Collapsed
            End If

            DrawJoin(SJoin, m_Join)
        Catch ex As Exception
            CommonCode.WriteToLog("ERROR DRAWING BUTTON: " & ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' An interactive button shows its active state while it is pressed.
    ''' </summary>
    Protected Overrides Sub OnMouseLeftButtonDown(ByVal e As MouseButtonEventArgs)
        MyBase.OnMouseLeftButtonDown(e)
        If Interactive Then
            m_State = True
            RedrawButton()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeftButtonUp(ByVal e As MouseButtonEventArgs)
        MyBase.OnMouseLeftButtonUp(e)
        If Interactive Then
            m_State = False
            RedrawButton()
        End If
    End Sub

End Class
