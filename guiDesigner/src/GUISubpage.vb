Imports System.Runtime.Serialization
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media

''' <summary>
''' A subpage placed on a page. It shows the subpage's objects at the subpage's size; a hidden or
''' empty subpage shows as a frame with its name.
''' </summary>
<Serializable>
Public Class GUISubpage
    Inherits GUIObject

    Private m_Subpage As Subpage
    Private m_Join As Integer
    Private m_Visible As Boolean = True
    Private m_ClickThrough As Boolean
    Private m_TopMost As Boolean
    Private m_Transition As String = ""
    Private m_TransitionSubtype As String = ""
    Private m_TransitionTime As Double
    Private m_TransitionEaseIn As Boolean
    Private m_TransitionEaseOut As Boolean
    Private m_TransitionOut As String = ""
    Private m_TransitionOutSubtype As String = ""
    Private m_TransitionOutTime As Double
    Private m_TransitionOutEaseIn As Boolean
    Private m_TransitionOutEaseOut As Boolean

    Private ViewBorder As New Border
    Private NameFrame As New Shapes.Rectangle
    Private NameLabel As New TextBlock
    Private SJoin As New TextBlock
    Private JoinStack As New DockPanel

#Region "Public Properties"
    Public Property Subpage As Subpage
        Get
            Return m_Subpage
        End Get
        Set(value As Subpage)
            m_Subpage = value
        End Set
    End Property
    ''' <summary>
    ''' Digital join that shows and hides the subpage on the panel.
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
    ''' Whether the subpage starts shown. A hidden one is drawn as a frame and is not picked by
    ''' the page's hit test.
    ''' </summary>
    Public Property Visible As Boolean
        Get
            Return m_Visible
        End Get
        Set(value As Boolean)
            m_Visible = value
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
    Public Property TopMost As Boolean
        Get
            Return m_TopMost
        End Get
        Set(value As Boolean)
            m_TopMost = value
        End Set
    End Property
    Public Property Transition As String
        Get
            Return m_Transition
        End Get
        Set(value As String)
            m_Transition = value
        End Set
    End Property
    Public Property TransitionSubtype As String
        Get
            Return m_TransitionSubtype
        End Get
        Set(value As String)
            m_TransitionSubtype = value
        End Set
    End Property
    Public Property TransitionTime As Double
        Get
            Return m_TransitionTime
        End Get
        Set(value As Double)
            m_TransitionTime = value
        End Set
    End Property
    Public Property TransitionEaseIn As Boolean
        Get
            Return m_TransitionEaseIn
        End Get
        Set(value As Boolean)
            m_TransitionEaseIn = value
        End Set
    End Property
    Public Property TransitionEaseOut As Boolean
        Get
            Return m_TransitionEaseOut
        End Get
        Set(value As Boolean)
            m_TransitionEaseOut = value
        End Set
    End Property
    Public Property TransitionOut As String
        Get
            Return m_TransitionOut
        End Get
        Set(value As String)
            m_TransitionOut = value
        End Set
    End Property
    Public Property TransitionOutSubtype As String
        Get
            Return m_TransitionOutSubtype
        End Get
        Set(value As String)
            m_TransitionOutSubtype = value
        End Set
    End Property
    Public Property TransitionOutTime As Double
        Get
            Return m_TransitionOutTime
        End Get
        Set(value As Double)
            m_TransitionOutTime = value
        End Set
    End Property
    Public Property TransitionOutEaseIn As Boolean
        Get
            Return m_TransitionOutEaseIn
        End Get
        Set(value As Boolean)
            m_TransitionOutEaseIn = value
        End Set
    End Property
    Public Property TransitionOutEaseOut As Boolean
        Get
            Return m_TransitionOutEaseOut
        End Get
        Set(value As Boolean)
            m_TransitionOutEaseOut = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Places theSubpage at x, y; the size is the subpage's.
    ''' </summary>
    Public Sub New(ByVal theSubpage As Subpage, ByVal x As Integer, ByVal y As Integer)
        ID = Guid.NewGuid.ToString
        m_Subpage = theSubpage
        Me.X = x
        Me.Y = y
        Width = theSubpage.Width
        Height = theSubpage.Height
        BuildVisuals()
    End Sub

    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
        ID = Guid.NewGuid.ToString
        m_Join = info.GetInt32("Join")
        m_Visible = info.GetBoolean("Visible")
        m_ClickThrough = info.GetBoolean("ClickThrough")
        m_TopMost = info.GetBoolean("TopMost")
        m_Transition = info.GetString("Transition")
        m_TransitionSubtype = info.GetString("TransitionSubtype")
        m_TransitionTime = info.GetDouble("TransitionTime")
        m_TransitionEaseIn = info.GetBoolean("TransitionEaseIn")
        m_TransitionEaseOut = info.GetBoolean("TransitionEaseOut")
        m_TransitionOut = info.GetString("TransitionOut")
        m_TransitionOutSubtype = info.GetString("TransitionOutSubtype")
        m_TransitionOutTime = info.GetDouble("TransitionOutTime")
        m_TransitionOutEaseIn = info.GetBoolean("TransitionOutEaseIn")
        m_TransitionOutEaseOut = info.GetBoolean("TransitionOutEaseOut")
        BuildVisuals()
    End Sub

    ''' <summary>
    ''' The subpage is not written; Clone hands the copy the same Subpage.
    ''' </summary>
    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        info.AddValue("Join", m_Join)
        info.AddValue("Visible", m_Visible)
        info.AddValue("ClickThrough", m_ClickThrough)
        info.AddValue("TopMost", m_TopMost)
        info.AddValue("Transition", m_Transition)
        info.AddValue("TransitionSubtype", m_TransitionSubtype)
        info.AddValue("TransitionTime", m_TransitionTime)
        info.AddValue("TransitionEaseIn", m_TransitionEaseIn)
        info.AddValue("TransitionEaseOut", m_TransitionEaseOut)
        info.AddValue("TransitionOut", m_TransitionOut)
        info.AddValue("TransitionOutSubtype", m_TransitionOutSubtype)
        info.AddValue("TransitionOutTime", m_TransitionOutTime)
        info.AddValue("TransitionOutEaseIn", m_TransitionOutEaseIn)
        info.AddValue("TransitionOutEaseOut", m_TransitionOutEaseOut)
        MyBase.GetObjectData(info, context)
    End Sub

    Public Overrides Function Clone() As Object
        Dim cloned As GUISubpage = DirectCast(MyBase.Clone(), GUISubpage)
        cloned.Subpage = m_Subpage
        cloned.UpdateUI()
        Return cloned
    End Function

    Public Overrides Sub UpdateUI()
        RedrawSubPage()
        MyBase.UpdateUI()
    End Sub

    Private Sub BuildVisuals()
        NameFrame.Stroke = Brushes.Gray
        NameFrame.StrokeDashArray = New DoubleCollection({4.0, 2.0})
        NameLabel.Foreground = Brushes.Gray
        NameLabel.Margin = New Thickness(3)
        LayoutRoot.Children.Add(ViewBorder)
        LayoutRoot.Children.Add(NameFrame)
        LayoutRoot.Children.Add(NameLabel)
        AddJoinStack(SJoin, JoinStack)
    End Sub

    Public Sub RedrawSubPage()
        Try
            If m_Subpage Is Nothing Then Exit Sub
            Width = m_Subpage.Width
            Height = m_Subpage.Height
            ClipToBounds = m_Subpage.Clip

            If m_Visible AndAlso m_Subpage.Order.Count > 0 Then
                ViewBorder.Child = SubpageView(m_Subpage)
                NameFrame.Visibility = Visibility.Collapsed
                NameLabel.Visibility = Visibility.Collapsed
            Else
                ViewBorder.Child = Nothing
                NameFrame.Width = Width
                NameFrame.Height = Height
                NameLabel.Text = m_Subpage.Name
                NameFrame.Visibility = Visibility.Visible
                NameLabel.Visibility = Visibility.Visible
            End If
            DrawJoin(SJoin, m_Join)
        Catch ex As Exception
            CommonCode.WriteToLog("ERROR DRAWING SUBPAGE: " & ex.ToString, True)
        End Try
    End Sub

End Class
