Option Explicit On
Imports System.Globalization
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' One state of a button theme. The text entries are read by ThemeText; this adds the padding,
''' border image, background image, opacity and background colour entries that Project.Save writes
''' for each button state.
''' </summary>
<Serializable()> Public Class ThemeButton
    Inherits ThemeText

    Private m_BGImagePath As String = ""
    Private m_BorderImage As Boolean
    Private m_BorderWidthTop As Integer
    Private m_BorderWidthRight As Integer
    Private m_BorderWidthBottom As Integer
    Private m_BorderWidthLeft As Integer
    Private m_BGColor As Color
    Private m_BGOpacity As Integer = 100

    Public Property BGImagePath As String
        Get
            Return m_BGImagePath
        End Get
        Set(value As String)
            m_BGImagePath = value
        End Set
    End Property

    ''' <summary>
    ''' True when BGImagePath is drawn as a border image sliced by the four border widths.
    ''' </summary>
    Public Property BorderImage As Boolean
        Get
            Return m_BorderImage
        End Get
        Set(value As Boolean)
            m_BorderImage = value
        End Set
    End Property

    Public Property BorderWidthTop As Integer
        Get
            Return m_BorderWidthTop
        End Get
        Set(value As Integer)
            m_BorderWidthTop = value
        End Set
    End Property

    Public Property BorderWidthRight As Integer
        Get
            Return m_BorderWidthRight
        End Get
        Set(value As Integer)
            m_BorderWidthRight = value
        End Set
    End Property

    Public Property BorderWidthBottom As Integer
        Get
            Return m_BorderWidthBottom
        End Get
        Set(value As Integer)
            m_BorderWidthBottom = value
        End Set
    End Property

    Public Property BorderWidthLeft As Integer
        Get
            Return m_BorderWidthLeft
        End Get
        Set(value As Integer)
            m_BorderWidthLeft = value
        End Set
    End Property

    Public Property BGColor As Color
        Get
            Return m_BGColor
        End Get
        Set(value As Color)
            m_BGColor = value
        End Set
    End Property

    ''' <summary>
    ''' Background opacity in percent, 0 to 100.
    ''' </summary>
    Public Property BGOpacity As Integer
        Get
            Return m_BGOpacity
        End Get
        Set(value As Integer)
            m_BGOpacity = value
        End Set
    End Property

    Public Sub New(Optional themeData As String = "")
        MyBase.New(themeData)
        If themeData = "" Then Exit Sub

        For Each propItem As String In themeData.Split(";")
            propItem = propItem.Trim()
            Try
                If propItem.StartsWith("padding") Then
                    ' padding: 10px 12px 10px 12px (top, right, bottom, left)
                    Dim w() As Integer = ReadWidths(propItem.Substring(propItem.IndexOf(":") + 1))
                    BorderWidthTop = w(0) : BorderWidthRight = w(1) : BorderWidthBottom = w(2) : BorderWidthLeft = w(3)
                ElseIf propItem.StartsWith("-webkit-border-image") Then
                    ' -webkit-border-image: url(b.png) 10 12 10 12
                    BGImagePath = propItem.Substring(propItem.IndexOf("(") + 1, propItem.IndexOf(")") - propItem.IndexOf("(") - 1)
                    BorderImage = True
                    Dim w() As Integer = ReadWidths(propItem.Substring(propItem.IndexOf(")") + 1))
                    BorderWidthTop = w(0) : BorderWidthRight = w(1) : BorderWidthBottom = w(2) : BorderWidthLeft = w(3)
                ElseIf propItem.StartsWith("background-image") Then
                    BGImagePath = propItem.Substring(propItem.IndexOf("(") + 1, propItem.IndexOf(")") - propItem.IndexOf("(") - 1)
                    BorderImage = False
                ElseIf propItem.StartsWith("opacity") Then
                    ' opacity: 0.75 gives 75
                    BGOpacity = CInt(Double.Parse(propItem.Substring(propItem.IndexOf(":") + 1).Trim(), CultureInfo.InvariantCulture) * 100)
                ElseIf propItem.StartsWith("background-color") Then
                    BGColor = ConvertGUIColor(propItem.Substring(propItem.IndexOf(":") + 1).Trim())
                End If
            Catch ex As Exception
                WriteToLog("ERROR: Button '" & propItem & "' theme style incorrectly formatted.", True)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Reads four widths separated by spaces, with or without "px"; missing ones stay 0.
    ''' </summary>
    Private Function ReadWidths(ByVal widths As String) As Integer()
        Dim w(3) As Integer
        Dim parts() As String = widths.Replace("px", "").Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To Math.Min(parts.Length, 4) - 1
            w(i) = CInt(parts(i))
        Next
        Return w
    End Function

    ''' <summary>
    ''' A deep copy, so the copy's shadow offsets are its own.
    ''' </summary>
    Public Function Clone() As ThemeButton
        Dim BF As New BinaryFormatter
        Using MS As New MemoryStream
            BF.Serialize(MS, Me)
            MS.Position = 0
            Return DirectCast(BF.Deserialize(MS), ThemeButton)
        End Using
    End Function

End Class
