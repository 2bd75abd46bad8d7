Imports System.IO
Imports System.Runtime.Serialization
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

''' <summary>
''' Image from the project's image folder, or from a URL. A web image is loaded only while web
''' images are switched on; otherwise, and when the file is missing, a frame with the name is
''' drawn.
''' </summary>
<Serializable>
Public Class GUIImage
    Inherits GUIObject

    Private m_ImageFile As String = ""
    Private m_Project As Project
    Private m_Join As Integer
    Private m_ClickThrough As Boolean
    Private m_RefreshRate As Integer
    Private m_AllowCaching As Boolean = True
    Private m_ShowDownloadIndicator As Boolean
    Private m_ClearOnURLChange As Boolean

    Private ImageBox As New Image
    Private ImageFrame As New Shapes.Rectangle
    Private FileLabel As New TextBlock
    Private SJoin As New TextBlock
    Private JoinStack As New DockPanel

#Region "Public Properties"
    ''' <summary>
    ''' Path relative to the project's image folder, or a URL.
    ''' </summary>
    Public Property ImageFile As String
        Get
            Return m_ImageFile
        End Get
        Set(value As String)
            m_ImageFile = value
        End Set
    End Property
    ''' <summary>
    ''' Serial join that sets the image on the panel.
    ''' </summary>
    Public Property Join As Integer
        Get
            Return m_Join
        End Get
        Set(value As Integer)
            m_Join = value
        End Set
    End Property
    Public Property ClickThrough As Boolean
        Get
            Return m_ClickThrough
        End Get
        Set(value As Boolean)
            m_ClickThrough = value
        End Set
    End Property
    ''' <summary>
    ''' Reload interval of a web image; 0 loads it once.
    ''' </summary>
    Public Property RefreshRate As Integer
        Get
            Return m_RefreshRate
        End Get
        Set(value As Integer)
            m_RefreshRate = value
        End Set
    End Property
    Public Property AllowCaching As Boolean
        Get
            Return m_AllowCaching
        End Get
        Set(value As Boolean)
            m_AllowCaching = value
        End Set
    End Property
    Public Property ShowDownloadIndicator As Boolean
        Get
            Return m_ShowDownloadIndicator
        End Get
        Set(value As Boolean)
            m_ShowDownloadIndicator = value
        End Set
    End Property
    Public Property ClearOnURLChange As Boolean
        Get
            Return m_ClearOnURLChange
        End Get
        Set(value As Boolean)
            m_ClearOnURLChange = value
        End Set
    End Property
#End Region

    Public Sub New(ByVal point1 As Point, ByVal point2 As Point, ByVal file As String, ByVal proj As Project, ByVal j As Integer)
        ID = Guid.NewGuid.ToString
        Width = Math.Max(point1.X, point2.X) - Math.Min(point1.X, point2.X)
        X = Math.Min(point1.X, point2.X)
        Height = Math.Max(point1.Y, point2.Y) - Math.Min(point1.Y, point2.Y)
        Y = Math.Min(point1.Y, point2.Y)
        m_ImageFile = file
        m_Project = proj
        m_Join = j
        BuildVisuals()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal file As String, ByVal proj As Project, ByVal j As Integer)
        ID = Guid.NewGuid.ToString
        Me.X = x
        Me.Y = y
        Width = w
        Height = h
        m_ImageFile = file
        m_Project = proj
        m_Join = j
        BuildVisuals()
    End Sub

    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
        ID = Guid.NewGuid.ToString
        m_ImageFile = info.GetString("ImageFile")
        m_Join = info.GetInt32("Join")
        m_ClickThrough = info.GetBoolean("ClickThrough")
        m_RefreshRate = info.GetInt32("RefreshRate")
        m_AllowCaching = info.GetBoolean("AllowCaching")
        m_ShowDownloadIndicator = info.GetBoolean("ShowDownloadIndicator")
        m_ClearOnURLChange = info.GetBoolean("ClearOnURLChange")
        BuildVisuals()
    End Sub

    ''' <summary>
    ''' The project is not written; Clone hands the copy the same project.
    ''' </summary>
    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        info.AddValue("ImageFile", m_ImageFile)
        info.AddValue("Join", m_Join)
        info.AddValue("ClickThrough", m_ClickThrough)
        info.AddValue("RefreshRate", m_RefreshRate)
        info.AddValue("AllowCaching", m_AllowCaching)
        info.AddValue("ShowDownloadIndicator", m_ShowDownloadIndicator)
        info.AddValue("ClearOnURLChange", m_ClearOnURLChange)
        MyBase.GetObjectData(info, context)
    End Sub

    Public Overrides Function Clone() As Object
        Dim cloned As GUIImage = DirectCast(MyBase.Clone(), GUIImage)
        cloned.m_Project = m_Project
        cloned.UpdateUI()
        Return cloned
    End Function

    Public Overrides Sub UpdateUI()
        RedrawImage()
        MyBase.UpdateUI()
    End Sub

    Public Overrides Function GetImageList(ByVal fromProject As Project) As List(Of FileInfo)
        Dim list = MyBase.GetImageList(fromProject)
        AddImageFile(list, fromProject, m_ImageFile)
        Return list
    End Function

    Private Sub BuildVisuals()
        ImageBox.Stretch = Stretch.Fill
        ImageFrame.Stroke = Brushes.Gray
        ImageFrame.StrokeDashArray = New DoubleCollection({4.0, 2.0})
        FileLabel.Foreground = Brushes.Gray
        FileLabel.TextWrapping = TextWrapping.Wrap
        LayoutRoot.Children.Add(ImageBox)
        LayoutRoot.Children.Add(ImageFrame)
        LayoutRoot.Children.Add(FileLabel)
        AddJoinStack(SJoin, JoinStack)
    End Sub

    Public Sub RedrawImage()
        Try
            Dim folder As String = If(m_Project IsNot Nothing, m_Project.ImagePath.FullName, ImageFolder())
            Dim img As BitmapSource = LoadImage(folder, m_ImageFile)
            ImageBox.Source = img
            ImageBox.Width = Width
            ImageBox.Height = Height
            ImageFrame.Width = Width
            ImageFrame.Height = Height
            FileLabel.Width = Width
            FileLabel.Text = m_ImageFile
            ImageFrame.Visibility = If(img Is Nothing, Visibility.Visible, Visibility.Collapsed)
            FileLabel.Visibility = ImageFrame.Visibility
            DrawJoin(SJoin, m_Join)
        Catch ex As Exception
            CommonCode.WriteToLog("ERROR DRAWING IMAGE: " & ex.ToString, True)
        End Try
    End Sub

End Class
