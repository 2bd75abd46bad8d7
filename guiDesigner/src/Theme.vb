Option Explicit On
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' A named style of a project, built from the theme strings of the project file. Type is one of
''' button, gauge, slider, text, input, background or list, and only the part of that type is set:
''' ButtonInactive/ButtonActive, Gauge, Text, Input, Background or List.
''' </summary>
<Serializable()> Public Class Theme

    Private m_Project As Project
    Private m_LibraryProject As Project
    Private m_Name As String
    Private m_Type As String
    Private m_DefaultTheme As Boolean
    Private m_IsRetina As Boolean
    Private m_ThemeWidth As Integer
    Private m_ThemeHeight As Integer

    Private m_ButtonInactive As ThemeButton
    Private m_ButtonActive As ThemeButton
    Private m_Gauge As ThemeGauge
    Private m_Text As ThemeText
    Private m_Input As ThemeInput
    Private m_Background As ThemeBackground
    Private m_List As ThemeList

#Region "Properties"
    ''' <summary>
    ''' The project the theme belongs to; image paths are relative to its ImagePath.
    ''' </summary>
    Public Property Project As Project
        Get
            Return m_Project
        End Get
        Set(value As Project)
            m_Project = value
        End Set
    End Property

    ''' <summary>
    ''' Set while the theme comes from a theme library project.
    ''' </summary>
    Public Property LibraryProject As Project
        Get
            Return m_LibraryProject
        End Get
        Set(value As Project)
            m_LibraryProject = value
        End Set
    End Property

    Public Property Name As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            m_Name = value
        End Set
    End Property

    Public ReadOnly Property Type As String
        Get
            Return m_Type
        End Get
    End Property

    Public Property DefaultTheme As Boolean
        Get
            Return m_DefaultTheme
        End Get
        Set(value As Boolean)
            m_DefaultTheme = value
        End Set
    End Property

    ''' <summary>
    ''' True when the theme image is a double-resolution "@2x." file.
    ''' </summary>
    Public Property IsRetina As Boolean
        Get
            Return m_IsRetina
        End Get
        Set(value As Boolean)
            m_IsRetina = value
        End Set
    End Property

    ''' <summary>
    ''' The size of the theme image, halved for retina images; 0 when there is none.
    ''' </summary>
    Public Property ThemeWidth As Integer
        Get
            Return m_ThemeWidth
        End Get
        Set(value As Integer)
            m_ThemeWidth = value
        End Set
    End Property

    Public Property ThemeHeight As Integer
        Get
            Return m_ThemeHeight
        End Get
        Set(value As Integer)
            m_ThemeHeight = value
        End Set
    End Property

    Public Property ButtonInactive As ThemeButton
        Get
            Return m_ButtonInactive
        End Get
        Set(value As ThemeButton)
            m_ButtonInactive = value
        End Set
    End Property

    Public Property ButtonActive As ThemeButton
        Get
            Return m_ButtonActive
        End Get
        Set(value As ThemeButton)
            m_ButtonActive = value
        End Set
    End Property

    ''' <summary>
    ''' The gauge or slider image: False for the inactive state (state 0), True for the active one.
    ''' </summary>
    Public Property Gauge(ByVal state As Boolean) As String
        Get
            Return m_Gauge.BGImage(state)
        End Get
        Set(value As String)
            m_Gauge.BGImage(state) = value
        End Set
    End Property

    Public Property Text As ThemeText
        Get
            Return m_Text
        End Get
        Set(value As ThemeText)
            m_Text = value
        End Set
    End Property

    Public Property Input As ThemeInput
        Get
            Return m_Input
        End Get
        Set(value As ThemeInput)
            m_Input = value
        End Set
    End Property

    Public Property Background As ThemeBackground
        Get
            Return m_Background
        End Get
        Set(value As ThemeBackground)
            m_Background = value
        End Set
    End Property

    Public Property List As ThemeList
        Get
            Return m_List
        End Get
        Set(value As ThemeList)
            m_List = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' themeData is the style string of one theme element; themeState tells which state it
    ''' describes for buttons, gauges and sliders (False = state 0). A button starts with both
    ''' states from that string, and Update then sets the other one.
    ''' </summary>
    Public Sub New(ByVal proj As Project, ByVal themeName As String, ByVal themeType As String, Optional ByVal themeData As String = "", Optional ByVal themeState As Boolean = False)
        m_Project = proj
        m_Name = themeName
        m_Type = themeType
        Select Case themeType
            Case "button"
                m_ButtonInactive = New ThemeButton(themeData)
                m_ButtonActive = New ThemeButton(themeData)
            Case "gauge", "slider"
                If themeState Then m_Gauge = New ThemeGauge("", themeData) Else m_Gauge = New ThemeGauge(themeData)
            Case Else
                SetPart(themeData)
        End Select
        SizeFromImage()
    End Sub

    ''' <summary>
    ''' Applies a further theme element of the same name: for buttons, gauges and sliders the style
    ''' of the state given by sharedStyle (True = state 1), for the other types the whole part.
    ''' </summary>
    Public Sub Update(ByVal themeData As String, ByVal sharedStyle As Boolean)
        Select Case m_Type
            Case "button"
                If sharedStyle Then m_ButtonActive = New ThemeButton(themeData) Else m_ButtonInactive = New ThemeButton(themeData)
            Case "gauge", "slider"
                If sharedStyle Then m_Gauge.UpdateActive(themeData) Else m_Gauge.UpdateInactive(themeData)
            Case Else
                SetPart(themeData)
        End Select
        SizeFromImage()
    End Sub

    ''' <summary>
    ''' The part of a text, input, background or list theme, built from its whole style string.
    ''' </summary>
    Private Sub SetPart(ByVal themeData As String)
        Select Case m_Type
            Case "text"
                m_Text = New ThemeText(themeData)
            Case "input"
                m_Input = New ThemeInput(themeData)
            Case "background"
                m_Background = New ThemeBackground(themeData)
            Case "list"
                m_List = New ThemeList(themeData)
        End Select
    End Sub

    ''' <summary>
    ''' Takes ThemeWidth, ThemeHeight and IsRetina from the state 0 image of a button, gauge or
    ''' slider theme when that file exists under the project's ImagePath.
    ''' </summary>
    Private Sub SizeFromImage()
        Dim imageFile As String = ""
        Select Case m_Type
            Case "button" : imageFile = m_ButtonInactive.BGImagePath
            Case "gauge", "slider" : imageFile = m_Gauge.BGImage(False)
        End Select
        If imageFile = "" OrElse m_Project Is Nothing OrElse m_Project.ImagePath Is Nothing Then Exit Sub
        Dim imagePath As String = Path.Combine(m_Project.ImagePath.FullName, imageFile)
        If Not File.Exists(imagePath) Then Exit Sub
        Try
            Using bmp As New Bitmap(imagePath)
                m_IsRetina = imageFile.Contains("@2x.")
                If m_IsRetina Then
                    m_ThemeWidth = bmp.Width / 2
                    m_ThemeHeight = bmp.Height / 2
                Else
                    m_ThemeWidth = bmp.Width
                    m_ThemeHeight = bmp.Height
                End If
            End Using
        Catch ex As Exception
            WriteToLog("THEME IMAGE ERROR: " & ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' A deep copy of the styles. The copy refers to the same Project and LibraryProject.
    ''' </summary>
    Public Function Clone() As Theme
        Dim proj As Project = m_Project
        Dim libProj As Project = m_LibraryProject
        Dim cloned As Theme
        ' The projects are cleared while serializing so that they are not copied with the theme.
        m_Project = Nothing
        m_LibraryProject = Nothing
        Try
            Dim BF As New BinaryFormatter
            Using MS As New MemoryStream
                BF.Serialize(MS, Me)
                MS.Position = 0
                cloned = DirectCast(BF.Deserialize(MS), Theme)
            End Using
        Finally
            m_Project = proj
            m_LibraryProject = libProj
        End Try
        cloned.m_Project = proj
        cloned.m_LibraryProject = libProj
        Return cloned
    End Function

    ''' <summary>
    ''' The image files the theme names, under its project's ImagePath.
    ''' </summary>
    Public Function GetImageList() As List(Of FileInfo)
        Dim names As New List(Of String)
        Select Case m_Type
            Case "button"
                names.Add(m_ButtonInactive.BGImagePath)
                names.Add(m_ButtonActive.BGImagePath)
            Case "gauge", "slider"
                names.Add(m_Gauge.BGImage(False))
                names.Add(m_Gauge.BGImage(True))
            Case "background"
                names.Add(m_Background.Filename)
        End Select
        Dim files As New List(Of FileInfo)
        For Each n As String In names
            If n <> "" Then files.Add(New FileInfo(Path.Combine(m_Project.ImagePath.FullName, n)))
        Next
        Return files
    End Function

End Class
