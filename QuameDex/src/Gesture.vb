''' <summary>
''' A touch gesture on a page or an object, and the actions it runs. Its type and direction are
''' saved in lowercase and read back by name, so the enum names are the file format.
''' </summary>
<Serializable()> _
Public Class Gesture
    Public Enum GestureTypeEnum
        Tap = 0
        Swipe = 1
        Drag = 2
        Pinch = 3
        PinchZoomIn = 4
        PinchZoomOut = 5
        Rotate = 6
    End Enum

    Public Enum GestureDirectionEnum
        Left = 0
        Right = 1
        Up = 2
        Down = 3
    End Enum

    Private m_Name As String
    Private m_GestureType As GestureTypeEnum = GestureTypeEnum.Tap
    ''' <summary>Used by swipes only.</summary>
    Private m_GestureDirection As GestureDirectionEnum = GestureDirectionEnum.Left
    ''' <summary>Taps and touches are at least 1.</summary>
    Private m_Taps As Integer = 1
    Private m_Touches As Integer = 1
    Private m_ActionList As New List(Of GestureAction)

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property GestureType() As GestureTypeEnum
        Get
            Return m_GestureType
        End Get
        Set(ByVal value As GestureTypeEnum)
            m_GestureType = value
        End Set
    End Property

    Public Property GestureDirection() As GestureDirectionEnum
        Get
            Return m_GestureDirection
        End Get
        Set(ByVal value As GestureDirectionEnum)
            m_GestureDirection = value
        End Set
    End Property

    Public Property Taps() As Integer
        Get
            Return m_Taps
        End Get
        Set(ByVal value As Integer)
            m_Taps = value
        End Set
    End Property

    Public Property Touches() As Integer
        Get
            Return m_Touches
        End Get
        Set(ByVal value As Integer)
            m_Touches = value
        End Set
    End Property

    Public Property ActionList() As List(Of GestureAction)
        Get
            Return m_ActionList
        End Get
        Set(ByVal value As List(Of GestureAction))
            m_ActionList = value
        End Set
    End Property

    ''' <summary>Friendly text such as "Next page (Swipe left, 2 touches)".</summary>
    Public Overrides Function ToString() As String
        Dim result As String = m_GestureType.ToString
        ' Only the counts that the gesture type uses are shown.
        Select Case m_GestureType
            Case GestureTypeEnum.Swipe
                result &= " " & m_GestureDirection.ToString.ToLower & ", " & m_Touches & " touches"
            Case GestureTypeEnum.Drag
                result &= ", " & m_Touches & " touches"
            Case GestureTypeEnum.Tap, GestureTypeEnum.Pinch
                result &= ", " & m_Taps & " taps, " & m_Touches & " touches"
        End Select
        If Not m_Name = "" Then result = m_Name & " (" & result & ")"
        Return result
    End Function

    ''' <summary>
    ''' The copy has its own action list and actions; the actions still refer to the same commands
    ''' and macros.
    ''' </summary>
    Public Function Clone() As Gesture
        Dim clonedGesture As Gesture = DirectCast(Me.MemberwiseClone(), Gesture)
        clonedGesture.ActionList = New List(Of GestureAction)
        For Each action As GestureAction In m_ActionList
            clonedGesture.ActionList.Add(action.Clone)
        Next
        Return clonedGesture
    End Function
End Class
