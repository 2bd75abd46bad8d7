''' <summary>
''' Scrollbar of a list: position and size inside the list, a background image cut into three
''' parts by two slices, and the indicator image.
''' </summary>
<Serializable>
Public Class GUIScrollbar

    Private m_X As Integer
    Private m_Y As Integer
    Private m_Width As Integer
    Private m_Height As Integer
    Private m_BGImage As String = ""
    Private m_IndicatorImage As String = ""
    Private m_SliceLeftTop As Integer
    Private m_SliceRightBottom As Integer
    ' The list sets this again after it is copied, so the list is not written with its scrollbar.
    <NonSerialized>
    Private m_ParentList As GUIList

    Public Property X As Integer
        Get
            Return m_X
        End Get
        Set(value As Integer)
            m_X = value
        End Set
    End Property
    Public Property Y As Integer
        Get
            Return m_Y
        End Get
        Set(value As Integer)
            m_Y = value
        End Set
    End Property
    Public Property Width As Integer
        Get
            Return m_Width
        End Get
        Set(value As Integer)
            m_Width = value
        End Set
    End Property
    Public Property Height As Integer
        Get
            Return m_Height
        End Get
        Set(value As Integer)
            m_Height = value
        End Set
    End Property
    Public Property BGImage As String
        Get
            Return m_BGImage
        End Get
        Set(value As String)
            m_BGImage = value
        End Set
    End Property
    Public Property IndicatorImage As String
        Get
            Return m_IndicatorImage
        End Get
        Set(value As String)
            m_IndicatorImage = value
        End Set
    End Property
    ''' <summary>
    ''' Size of the fixed left (horizontal list) or top (vertical list) part of BGImage.
    ''' </summary>
    Public Property SliceLeftTop As Integer
        Get
            Return m_SliceLeftTop
        End Get
        Set(value As Integer)
            m_SliceLeftTop = value
        End Set
    End Property
    Public Property SliceRightBottom As Integer
        Get
            Return m_SliceRightBottom
        End Get
        Set(value As Integer)
            m_SliceRightBottom = value
        End Set
    End Property
    Public Property ParentList As GUIList
        Get
            Return m_ParentList
        End Get
        Set(value As GUIList)
            m_ParentList = value
        End Set
    End Property

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
        m_X = x
        m_Y = y
        m_Width = w
        m_Height = h
    End Sub

End Class
