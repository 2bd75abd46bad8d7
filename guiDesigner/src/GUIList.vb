Imports System.IO
Imports System.Runtime.Serialization
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

''' <summary>
''' List whose items are subpages: header, title, content and footer. The preview stacks them in
''' the order PreviewData gives (h, t, c, f) and scrolls them by PreviewValue percent.
''' </summary>
<Serializable>
Public Class GUIList
    Inherits GUIObject

    Private m_Project As Project
    Private m_Join As Integer
    Private m_BGColor As System.Drawing.Color
    Private m_Orientation As String = "vertical"
    Private m_SwipeDelete As Boolean
    Private m_Scrollbar As GUIScrollbar
    Private m_ScrollCommand As QuameDex.SystemCommand
    Private m_ScrollMacro As QuameDex.SystemMacro
    Private m_ScrollInterval As Integer
    Private m_EndCommand As QuameDex.SystemCommand
    Private m_EndMacro As QuameDex.SystemMacro
    Private m_EndOffset As Integer
    Private m_PreviewData As String = ""
    Private m_PreviewValue As Integer
    Private m_TestMode As Boolean
    ' Clone hands the copy the same subpages, so only their names are written.
    Private m_HeaderSubpage, m_TitleSubpage, m_ContentSubpage, m_FooterSubpage As Subpage
    Private m_HeaderSubpageName As String = ""
    Private m_TitleSubpageName As String = ""
    Private m_ContentSubpageName As String = ""
    Private m_FooterSubpageName As String = ""

    Private BackBorder As New Border
    Private ItemsHost As New Canvas
    Private ItemsPanel As New StackPanel
    Private ScrollBack As New Border
    Private ScrollIndicator As New Image
    Private ListFrame As New Shapes.Rectangle
    Private SJoin As New TextBlock
    Private JoinStack As New DockPanel

#Region "Public Properties"
    ''' <summary>
    ''' List join that fills the list on the panel.
    ''' </summary>
    Public Property Join As Integer
        Get
            Return m_Join
        End Get
        Set(value As Integer)
            m_Join = value
        End Set
    End Property
    ''' <summary>
    ''' Background colour; an empty colour leaves the list transparent.
    ''' </summary>
    Public Property BGColor As System.Drawing.Color
        Get
            Return m_BGColor
        End Get
        Set(value As System.Drawing.Color)
            m_BGColor = value
        End Set
    End Property
    ''' <summary>
    ''' "vertical" or "horizontal".
    ''' </summary>
    Public Property Orientation As String
        Get
            Return m_Orientation
        End Get
        Set(value As String)
            m_Orientation = value
        End Set
    End Property
    Public Property SwipeDelete As Boolean
        Get
            Return m_SwipeDelete
        End Get
        Set(value As Boolean)
            m_SwipeDelete = value
        End Set
    End Property
    Public Property Scrollbar As GUIScrollbar
        Get
            Return m_Scrollbar
        End Get
        Set(value As GUIScrollbar)
            m_Scrollbar = value
        End Set
    End Property
    Public Property ScrollCommand As QuameDex.SystemCommand
        Get
            Return m_ScrollCommand
        End Get
        Set(value As QuameDex.SystemCommand)
            m_ScrollCommand = value
        End Set
    End Property
    Public Property ScrollMacro As QuameDex.SystemMacro
        Get
            Return m_ScrollMacro
        End Get
        Set(value As QuameDex.SystemMacro)
            m_ScrollMacro = value
        End Set
    End Property
    Public Property ScrollInterval As Integer
        Get
            Return m_ScrollInterval
        End Get
        Set(value As Integer)
            m_ScrollInterval = value
        End Set
    End Property
    Public Property EndCommand As QuameDex.SystemCommand
        Get
            Return m_EndCommand
        End Get
        Set(value As QuameDex.SystemCommand)
            m_EndCommand = value
        End Set
    End Property
    Public Property EndMacro As QuameDex.SystemMacro
        Get
            Return m_EndMacro
        End Get
        Set(value As QuameDex.SystemMacro)
            m_EndMacro = value
        End Set
    End Property
    Public Property EndOffset As Integer
        Get
            Return m_EndOffset
        End Get
        Set(value As Integer)
            m_EndOffset = value
        End Set
    End Property
    ''' <summary>
    ''' Items shown in the designer, one letter each: h header, t title, c content, f footer.
    ''' </summary>
    Public Property PreviewData As String
        Get
            Return m_PreviewData
        End Get
        Set(value As String)
            m_PreviewData = value
        End Set
    End Property
    ''' <summary>
    ''' Scroll position of the preview, 0 to 100.
    ''' </summary>
    Public Property PreviewValue As Integer
        Get
            Return m_PreviewValue
        End Get
        Set(value As Integer)
            m_PreviewValue = value
        End Set
    End Property
    ''' <summary>
    ''' Marks the list while it is being tried out; the resizing adorner pulses its frame.
    ''' </summary>
    Public Property TestMode As Boolean
        Get
            Return m_TestMode
        End Get
        Set(value As Boolean)
            m_TestMode = value
        End Set
    End Property
    Public Property HeaderSubpage As Subpage
        Get
            Return m_HeaderSubpage
        End Get
        Set(value As Subpage)
            m_HeaderSubpage = value
            m_HeaderSubpageName = If(value Is Nothing, "", value.Name)
        End Set
    End Property
    Public Property TitleSubpage As Subpage
        Get
            Return m_TitleSubpage
        End Get
        Set(value As Subpage)
            m_TitleSubpage = value
            m_TitleSubpageName = If(value Is Nothing, "", value.Name)
        End Set
    End Property
    Public Property ContentSubpage As Subpage
        Get
            Return m_ContentSubpage
        End Get
        Set(value As Subpage)
            m_ContentSubpage = value
            m_ContentSubpageName = If(value Is Nothing, "", value.Name)
        End Set
    End Property
    Public Property FooterSubpage As Subpage
        Get
            Return m_FooterSubpage
        End Get
        Set(value As Subpage)
            m_FooterSubpage = value
            m_FooterSubpageName = If(value Is Nothing, "", value.Name)
        End Set
    End Property
    ''' <summary>
    ''' Name of the header subpage; kept while the subpage itself is not loaded yet.
    ''' </summary>
    Public Property HeaderSubpageName As String
        Get
            Return m_HeaderSubpageName
        End Get
        Set(value As String)
            m_HeaderSubpageName = value
        End Set
    End Property
    Public Property TitleSubpageName As String
        Get
            Return m_TitleSubpageName
        End Get
        Set(value As String)
            m_TitleSubpageName = value
        End Set
    End Property
    Public Property ContentSubpageName As String
        Get
            Return m_ContentSubpageName
        End Get
        Set(value As String)
            m_ContentSubpageName = value
        End Set
    End Property
    Public Property FooterSubpageName As String
        Get
            Return m_FooterSubpageName
        End Get
        Set(value As String)
            m_FooterSubpageName = value
        End Set
    End Property
#End Region

    Public Sub New(ByVal point1 As System.Drawing.Point, ByVal point2 As System.Drawing.Point, ByVal j As Integer, ByVal proj As Project)
        ID = Guid.NewGuid.ToString
        Width = Math.Max(point1.X, point2.X) - Math.Min(point1.X, point2.X)
        X = Math.Min(point1.X, point2.X)
        Height = Math.Max(point1.Y, point2.Y) - Math.Min(point1.Y, point2.Y)
        Y = Math.Min(point1.Y, point2.Y)
        m_Join = j
        m_Project = proj
        BuildVisuals()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal j As Integer, ByVal proj As Project)
        ID = Guid.NewGuid.ToString
        Me.X = x
        Me.Y = y
        Width = w
        Height = h
        m_Join = j
        m_Project = proj
        BuildVisuals()
    End Sub

    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
        ID = Guid.NewGuid.ToString
        m_Join = info.GetInt32("Join")
        m_BGColor = info.GetValue("BGColor", GetType(System.Drawing.Color))
        m_Orientation = info.GetString("Orientation")
        m_SwipeDelete = info.GetBoolean("SwipeDelete")
        m_Scrollbar = info.GetValue("Scrollbar", GetType(GUIScrollbar))
        If m_Scrollbar IsNot Nothing Then m_Scrollbar.ParentList = Me
        m_ScrollCommand = info.GetValue("ScrollCommand", GetType(QuameDex.SystemCommand))
        m_ScrollMacro = info.GetValue("ScrollMacro", GetType(QuameDex.SystemMacro))
        m_ScrollInterval = info.GetInt32("ScrollInterval")
        m_EndCommand = info.GetValue("EndCommand", GetType(QuameDex.SystemCommand))
        m_EndMacro = info.GetValue("EndMacro", GetType(QuameDex.SystemMacro))
        m_EndOffset = info.GetInt32("EndOffset")
        m_PreviewData = info.GetString("PreviewData")
        m_PreviewValue = info.GetInt32("PreviewValue")
        m_TestMode = info.GetBoolean("TestMode")
        m_HeaderSubpageName = info.GetString("HeaderSubpageName")
        m_TitleSubpageName = info.GetString("TitleSubpageName")
        m_ContentSubpageName = info.GetString("ContentSubpageName")
        m_FooterSubpageName = info.GetString("FooterSubpageName")
        BuildVisuals()
    End Sub

    ''' <summary>
    ''' The project and the subpages are not written; Clone hands the copy the same ones.
    ''' </summary>
    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        info.AddValue("Join", m_Join)
        info.AddValue("BGColor", m_BGColor)
        info.AddValue("Orientation", m_Orientation)
        info.AddValue("SwipeDelete", m_SwipeDelete)
        info.AddValue("Scrollbar", m_Scrollbar)
        info.AddValue("ScrollCommand", m_ScrollCommand)
        info.AddValue("ScrollMacro", m_ScrollMacro)
        info.AddValue("ScrollInterval", m_ScrollInterval)
        info.AddValue("EndCommand", m_EndCommand)
        info.AddValue("EndMacro", m_EndMacro)
        info.AddValue("EndOffset", m_EndOffset)
        info.AddValue("PreviewData", m_PreviewData)
        info.AddValue("PreviewValue", m_PreviewValue)
        info.AddValue("TestMode", m_TestMode)
        info.AddValue("HeaderSubpageName", m_HeaderSubpageName)
        info.AddValue("TitleSubpageName", m_TitleSubpageName)
        info.AddValue("ContentSubpageName", m_ContentSubpageName)
        info.AddValue("FooterSubpageName", m_FooterSubpageName)
        MyBase.GetObjectData(info, context)
    End Sub

    Public Overrides Function Clone() As Object
        Dim cloned As GUIList = DirectCast(MyBase.Clone(), GUIList)
        cloned.m_Project = m_Project
        cloned.m_HeaderSubpage = m_HeaderSubpage
        cloned.m_TitleSubpage = m_TitleSubpage
        cloned.m_ContentSubpage = m_ContentSubpage
        cloned.m_FooterSubpage = m_FooterSubpage
        cloned.UpdateUI()
        Return cloned
    End Function

    Public Overrides Sub UpdateUI()
        RedrawList()
        MyBase.UpdateUI()
    End Sub

    Public Overrides Function GetImageList(ByVal fromProject As Project) As List(Of FileInfo)
        Dim list = MyBase.GetImageList(fromProject)
        If m_Scrollbar IsNot Nothing Then
            AddImageFile(list, fromProject, m_Scrollbar.BGImage)
            AddImageFile(list, fromProject, m_Scrollbar.IndicatorImage)
        End If
        Return list
    End Function

    Private Sub BuildVisuals()
        ItemsHost.ClipToBounds = True
        ItemsHost.Children.Add(ItemsPanel)
        ListFrame.Stroke = Brushes.Gray
        ListFrame.StrokeDashArray = New DoubleCollection({4.0, 2.0})
        ListFrame.IsHitTestVisible = False
        ScrollIndicator.Stretch = Stretch.Fill
        LayoutRoot.Children.Add(BackBorder)
        LayoutRoot.Children.Add(ItemsHost)
        LayoutRoot.Children.Add(ScrollBack)
        LayoutRoot.Children.Add(ScrollIndicator)
        LayoutRoot.Children.Add(ListFrame)
        AddJoinStack(SJoin, JoinStack)
    End Sub

    Public Sub RedrawList()
        Try
            Dim vertical As Boolean = (m_Orientation <> "horizontal")
            BackBorder.Width = Width
            BackBorder.Height = Height
            BackBorder.Background = If(m_BGColor = Nothing, Nothing, ToBrush(m_BGColor))
            ItemsHost.Width = Width
            ItemsHost.Height = Height
            ListFrame.Width = Width
            ListFrame.Height = Height

            ' Without preview data each assigned subpage is shown once.
            ItemsPanel.Orientation = If(vertical, System.Windows.Controls.Orientation.Vertical, System.Windows.Controls.Orientation.Horizontal)
            ItemsPanel.Children.Clear()
            Dim data As String = If(String.IsNullOrEmpty(m_PreviewData), "htcf", m_PreviewData)
            For Each c As Char In data.ToLower()
                Dim sp As Subpage = Nothing
                Select Case c
                    Case "h"c : sp = m_HeaderSubpage
                    Case "t"c : sp = m_TitleSubpage
                    Case "c"c : sp = m_ContentSubpage
                    Case "f"c : sp = m_FooterSubpage
                End Select
                If sp IsNot Nothing Then ItemsPanel.Children.Add(SubpageView(sp))
            Next

            ' The items move back by PreviewValue percent of the part that does not fit.
            ItemsPanel.Measure(New Size(Double.PositiveInfinity, Double.PositiveInfinity))
            Dim overflow As Double
            If vertical Then
                overflow = Math.Max(0, ItemsPanel.DesiredSize.Height - Height)
                Canvas.SetLeft(ItemsPanel, 0)
                Canvas.SetTop(ItemsPanel, -overflow * m_PreviewValue / 100)
            Else
                overflow = Math.Max(0, ItemsPanel.DesiredSize.Width - Width)
                Canvas.SetLeft(ItemsPanel, -overflow * m_PreviewValue / 100)
                Canvas.SetTop(ItemsPanel, 0)
            End If

            DrawScrollbar(vertical)
            DrawJoin(SJoin, m_Join)
        Catch ex As Exception
            CommonCode.WriteToLog("ERROR DRAWING LIST: " & ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The scrollbar background keeps its two end slices and stretches between them; the
    ''' indicator moves along it with PreviewValue.
    ''' </summary>
    Private Sub DrawScrollbar(ByVal vertical As Boolean)
        ScrollBack.Child = Nothing
        ScrollIndicator.Source = Nothing
        If m_Scrollbar Is Nothing Then Exit Sub

        Dim folder As String = If(m_Project IsNot Nothing, m_Project.ImagePath.FullName, ImageFolder())
        Dim sb As GUIScrollbar = m_Scrollbar
        Canvas.SetLeft(ScrollBack, sb.X)
        Canvas.SetTop(ScrollBack, sb.Y)
        Dim back As BitmapSource = LoadImage(folder, sb.BGImage)
        If back IsNot Nothing Then
            Dim scale As Double = If(sb.BGImage.Contains("@2x."), 0.5, 1)
            If vertical Then
                ScrollBack.Child = SlicedImage(back, 0, sb.SliceLeftTop, 0, sb.SliceRightBottom, scale, sb.Width, sb.Height)
            Else
                ScrollBack.Child = SlicedImage(back, sb.SliceLeftTop, 0, sb.SliceRightBottom, 0, scale, sb.Width, sb.Height)
            End If
        End If

        Dim indicator As BitmapSource = LoadImage(folder, sb.IndicatorImage)
        If indicator IsNot Nothing Then
            Dim scale As Double = If(sb.IndicatorImage.Contains("@2x."), 0.5, 1)
            ScrollIndicator.Source = indicator
            If vertical Then
                ScrollIndicator.Width = sb.Width
                ScrollIndicator.Height = Math.Min(sb.Height, indicator.PixelHeight * scale)
                Canvas.SetLeft(ScrollIndicator, sb.X)
                Canvas.SetTop(ScrollIndicator, sb.Y + (sb.Height - ScrollIndicator.Height) * m_PreviewValue / 100)
            Else
                ScrollIndicator.Width = Math.Min(sb.Width, indicator.PixelWidth * scale)
                ScrollIndicator.Height = sb.Height
                Canvas.SetLeft(ScrollIndicator, sb.X + (sb.Width - ScrollIndicator.Width) * m_PreviewValue / 100)
                Canvas.SetTop(ScrollIndicator, sb.Y)
            End If
        End If
    End Sub

End Class
