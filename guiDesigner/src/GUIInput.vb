Imports System.Runtime.Serialization
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media

''' <summary>
''' Text input field, drawn from the theme's Input part: background, border and font.
''' </summary>
<Serializable>
Public Class GUIInput
    Inherits GUIObject

    Private m_Text As String = ""
    Private m_Join As Integer
    Private m_SerialJoin As Integer
    Private m_Theme As Theme
    Private m_Password As Boolean
    Private m_AutoFocus As Boolean
    Private m_Format As String = "Default"
    Private m_Command As QuameDex.SystemCommand
    Private m_CommandChange As QuameDex.SystemCommand
    Private m_Macro As QuameDex.SystemMacro
    Private m_MacroChange As QuameDex.SystemMacro

    Private InputBorder As New Border
    Private TextLabel As New TextBlock
    Private SJoin As New TextBlock
    Private JoinStack As New DockPanel

#Region "Public Properties"
    Public Property Text As String
        Get
            Return m_Text
        End Get
        Set(value As String)
            m_Text = value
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
    Public Property SerialJoin As Integer
        Get
            Return m_SerialJoin
        End Get
        Set(value As Integer)
            m_SerialJoin = value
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
    Public Property Password As Boolean
        Get
            Return m_Password
        End Get
        Set(value As Boolean)
            m_Password = value
        End Set
    End Property
    Public Property AutoFocus As Boolean
        Get
            Return m_AutoFocus
        End Get
        Set(value As Boolean)
            m_AutoFocus = value
        End Set
    End Property
    ''' <summary>
    ''' Keyboard shown on the panel: "Default", "Numbers &amp; Punctuation", "URL", "Number Pad"
    ''' or "Email Address".
    ''' </summary>
    Public Property Format As String
        Get
            Return m_Format
        End Get
        Set(value As String)
            m_Format = value
        End Set
    End Property
    Public Property Command As QuameDex.SystemCommand
        Get
            Return m_Command
        End Get
        Set(value As QuameDex.SystemCommand)
            m_Command = value
        End Set
    End Property
    Public Property CommandChange As QuameDex.SystemCommand
        Get
            Return m_CommandChange
        End Get
        Set(value As QuameDex.SystemCommand)
            m_CommandChange = value
        End Set
    End Property
    Public Property Macro As QuameDex.SystemMacro
        Get
            Return m_Macro
        End Get
        Set(value As QuameDex.SystemMacro)
            m_Macro = value
        End Set
    End Property
    Public Property MacroChange As QuameDex.SystemMacro
        Get
            Return m_MacroChange
        End Get
        Set(value As QuameDex.SystemMacro)
            m_MacroChange = value
        End Set
    End Property
    ''' <summary>
    ''' True when the theme's font is not installed here.
    ''' </summary>
    Public ReadOnly Property ShowWarning As Boolean
        Get
            If m_Theme Is Nothing Then Return False
            Return FontMissing(m_Theme.Input.FontFamily, m_Theme.Input.FontStyle)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' j is the digital join, s the serial join.
    ''' </summary>
    Public Sub New(ByVal point1 As Point, ByVal point2 As Point, ByVal theText As String, ByVal j As Integer, ByVal s As Integer, ByVal t As Theme)
        ID = Guid.NewGuid.ToString
        Width = Math.Max(point1.X, point2.X) - Math.Min(point1.X, point2.X)
        X = Math.Min(point1.X, point2.X)
        Height = Math.Max(point1.Y, point2.Y) - Math.Min(point1.Y, point2.Y)
        Y = Math.Min(point1.Y, point2.Y)
        m_Text = theText
        m_Join = j
        m_SerialJoin = s
        m_Theme = t
        BuildVisuals()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal theText As String, ByVal j As Integer, ByVal s As Integer, ByVal t As Theme)
        ID = Guid.NewGuid.ToString
        Me.X = x
        Me.Y = y
        Width = w
        Height = h
        m_Text = theText
        m_Join = j
        m_SerialJoin = s
        m_Theme = t
        BuildVisuals()
    End Sub

    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
        ID = Guid.NewGuid.ToString
        m_Text = info.GetString("Text")
        m_Join = info.GetInt32("Join")
        m_SerialJoin = info.GetInt32("SerialJoin")
        m_Password = info.GetBoolean("Password")
        m_AutoFocus = info.GetBoolean("AutoFocus")
        m_Format = info.GetString("Format")
        m_Command = info.GetValue("Command", GetType(QuameDex.SystemCommand))
        m_CommandChange = info.GetValue("CommandChange", GetType(QuameDex.SystemCommand))
        m_Macro = info.GetValue("Macro", GetType(QuameDex.SystemMacro))
        m_MacroChange = info.GetValue("MacroChange", GetType(QuameDex.SystemMacro))
        BuildVisuals()
    End Sub

    ''' <summary>
    ''' The theme is not written; Clone hands the copy the same Theme.
    ''' </summary>
    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        info.AddValue("Text", m_Text)
        info.AddValue("Join", m_Join)
        info.AddValue("SerialJoin", m_SerialJoin)
        info.AddValue("Password", m_Password)
        info.AddValue("AutoFocus", m_AutoFocus)
        info.AddValue("Format", m_Format)
        info.AddValue("Command", m_Command)
        info.AddValue("CommandChange", m_CommandChange)
        info.AddValue("Macro", m_Macro)
        info.AddValue("MacroChange", m_MacroChange)
        MyBase.GetObjectData(info, context)
    End Sub

    Public Overrides Function Clone() As Object
        Dim cloned As GUIInput = DirectCast(MyBase.Clone(), GUIInput)
        cloned.Theme = m_Theme
        cloned.UpdateUI()
        Return cloned
    End Function

    Public Overrides Sub UpdateUI()
        RedrawInputField()
        MyBase.UpdateUI()
    End Sub

    Private Sub BuildVisuals()
        InputBorder.Child = TextLabel
        TextLabel.Margin = New Thickness(3, 0, 3, 0)
        TextLabel.TextWrapping = TextWrapping.NoWrap
        LayoutRoot.Children.Add(InputBorder)
        AddJoinStack(SJoin, JoinStack)
    End Sub

    Public Sub RedrawInputField()
        Try
            InputBorder.Width = Width
            InputBorder.Height = Height
            ' A password field shows one dot per character.
            TextLabel.Text = If(m_Password, New String(ChrW(&H25CF), If(m_Text, "").Length), m_Text)

            If m_Theme Is Nothing Then
                ' Without a theme the field is a white box with a grey border.
                InputBorder.Background = Brushes.White
                InputBorder.BorderBrush = Brushes.Gray
                InputBorder.BorderThickness = New Thickness(1)
                TextLabel.Effect = Nothing
                TextLabel.Foreground = ToBrush(If(OverrideFontColor, System.Drawing.Color.Black))
                TextLabel.FontSize = If(OverrideFontSize > 0, OverrideFontSize, 12)
                TextLabel.HorizontalAlignment = If(OverrideFontAlignmentH, HorizontalAlignment.Left)
                TextLabel.VerticalAlignment = If(OverrideFontAlignmentV, VerticalAlignment.Center)
                TextLabel.TextAlignment = ToTextAlignment(TextLabel.HorizontalAlignment)
            Else
                Dim ti As ThemeInput = m_Theme.Input
                InputBorder.Background = If(ti.BGTransparent, Nothing, ToBrush(ti.BGColor))
                InputBorder.BorderBrush = ToBrush(ti.BorderColor)
                InputBorder.BorderThickness = New Thickness(ti.BorderSize)
                ApplyTextTheme(TextLabel, ti)
            End If

            DrawJoin(SJoin, m_SerialJoin)
        Catch ex As Exception
            CommonCode.WriteToLog("ERROR DRAWING INPUT FIELD: " & ex.ToString, True)
        End Try
    End Sub

End Class
