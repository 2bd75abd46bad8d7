''' <summary>
''' An action a gesture runs: a page flip, a command, a macro, a script, a join value or a token,
''' with an optional transition for the page flip.
''' </summary>
<Serializable()> _
Public Class GestureAction
    ''' <summary>Saved in lowercase and read back by name. Change fires only on continuous gestures.</summary>
    Public Enum GesturePhaseEnum
        Start = 0
        Change = 1
        [End] = 2
    End Enum

    ''' <summary>The targets a token can be set on; saved as a character and the join.</summary>
    Public Enum TargetTypesEnum
        Digital = 0
        Analog = 1
        Serial = 2
        List = 3
        EntirePanel = 4
        All = 5
    End Enum

    ''' <summary>Join types a value can be assigned to.</summary>
    Public Enum DataTypesEnum
        Digital = 0
        Analog = 1
        Serial = 2
    End Enum

    Private m_Phase As GesturePhaseEnum
    ''' <summary>Milliseconds before the action runs.</summary>
    Private m_Delay As Integer
    Private m_PageFlip As String
    Private m_Command As SystemCommand
    Private m_Macro As SystemMacro
    Private m_Script As String
    ''' <summary>Join 0 means no join value is assigned.</summary>
    Private m_JoinType As DataTypesEnum = DataTypesEnum.Digital
    Private m_Join As Integer
    ''' <summary>An empty token name means no token is set.</summary>
    Private m_Token As String
    Private m_TokenTarget As TargetTypesEnum = TargetTypesEnum.EntirePanel
    Private m_TokenTargetJoin As Integer
    ''' <summary>The value given to the join and/or the token.</summary>
    Private m_Value As String
    Private m_Transition As String
    Private m_TransitionSubtype As String
    ''' <summary>Seconds.</summary>
    Private m_TransitionTime As Double = 0.5
    Private m_TransitionEaseIn As Boolean
    Private m_TransitionEaseOut As Boolean

    Public Property Phase() As GesturePhaseEnum
        Get
            Return m_Phase
        End Get
        Set(ByVal value As GesturePhaseEnum)
            m_Phase = value
        End Set
    End Property

    Public Property Delay() As Integer
        Get
            Return m_Delay
        End Get
        Set(ByVal value As Integer)
            m_Delay = value
        End Set
    End Property

    Public Property PageFlip() As String
        Get
            Return m_PageFlip
        End Get
        Set(ByVal value As String)
            m_PageFlip = value
        End Set
    End Property

    Public Property Command() As SystemCommand
        Get
            Return m_Command
        End Get
        Set(ByVal value As SystemCommand)
            m_Command = value
        End Set
    End Property

    Public Property Macro() As SystemMacro
        Get
            Return m_Macro
        End Get
        Set(ByVal value As SystemMacro)
            m_Macro = value
        End Set
    End Property

    Public Property Script() As String
        Get
            Return m_Script
        End Get
        Set(ByVal value As String)
            m_Script = value
        End Set
    End Property

    Public Property JoinType() As DataTypesEnum
        Get
            Return m_JoinType
        End Get
        Set(ByVal value As DataTypesEnum)
            m_JoinType = value
        End Set
    End Property

    Public Property Join() As Integer
        Get
            Return m_Join
        End Get
        Set(ByVal value As Integer)
            m_Join = value
        End Set
    End Property

    Public Property Token() As String
        Get
            Return m_Token
        End Get
        Set(ByVal value As String)
            m_Token = value
        End Set
    End Property

    Public Property TokenTarget() As TargetTypesEnum
        Get
            Return m_TokenTarget
        End Get
        Set(ByVal value As TargetTypesEnum)
            m_TokenTarget = value
        End Set
    End Property

    Public Property TokenTargetJoin() As Integer
        Get
            Return m_TokenTargetJoin
        End Get
        Set(ByVal value As Integer)
            m_TokenTargetJoin = value
        End Set
    End Property

    Public Property Value() As String
        Get
            Return m_Value
        End Get
        Set(ByVal value As String)
            m_Value = value
        End Set
    End Property

    Public Property Transition() As String
        Get
            Return m_Transition
        End Get
        Set(ByVal value As String)
            m_Transition = value
        End Set
    End Property

    Public Property TransitionSubtype() As String
        Get
            Return m_TransitionSubtype
        End Get
        Set(ByVal value As String)
            m_TransitionSubtype = value
        End Set
    End Property

    Public Property TransitionTime() As Double
        Get
            Return m_TransitionTime
        End Get
        Set(ByVal value As Double)
            m_TransitionTime = value
        End Set
    End Property

    Public Property TransitionEaseIn() As Boolean
        Get
            Return m_TransitionEaseIn
        End Get
        Set(ByVal value As Boolean)
            m_TransitionEaseIn = value
        End Set
    End Property

    Public Property TransitionEaseOut() As Boolean
        Get
            Return m_TransitionEaseOut
        End Get
        Set(ByVal value As Boolean)
            m_TransitionEaseOut = value
        End Set
    End Property

    ''' <summary>Friendly text such as "On end: Flip to Home, Set token 'room' on entire panel = 1".</summary>
    Public Overrides Function ToString() As String
        Dim parts As New List(Of String)
        If Not m_PageFlip = "" Then parts.Add("Flip to " & m_PageFlip)
        If m_Command IsNot Nothing Then parts.Add("Send Command: " & m_Command.Name)
        If m_Macro IsNot Nothing Then parts.Add("Send Macro: " & m_Macro.Name)
        If Not m_Script = "" Then parts.Add("Run script")
        If m_Join <> 0 Then parts.Add("Set " & m_JoinType.ToString & " join " & m_Join & " = " & m_Value)
        If Not m_Token = "" Then
            Select Case m_TokenTarget
                Case TargetTypesEnum.EntirePanel : parts.Add("Set token '" & m_Token & "' on entire panel = " & m_Value)
                Case TargetTypesEnum.All : parts.Add("Set token '" & m_Token & "' on all = " & m_Value)
                Case Else : parts.Add("Set token '" & m_Token & "' on " & m_TokenTarget.ToString & " join " & m_TokenTargetJoin & " = " & m_Value)
            End Select
        End If
        If parts.Count = 0 Then parts.Add("No action")
        Dim result As String = "On " & m_Phase.ToString.ToLower & ": " & String.Join(", ", parts)
        If m_Delay <> 0 Then result &= " (delay " & m_Delay & " ms)"
        Return result
    End Function

    Public Shared Function GetDataTypeEnum(ByVal datatype As Char) As DataTypesEnum
        Select Case datatype
            Case "d" : Return DataTypesEnum.Digital
            Case "a" : Return DataTypesEnum.Analog
            Case "s" : Return DataTypesEnum.Serial
            Case Else : Return DataTypesEnum.Digital
        End Select
    End Function

    Public Shared Function GetDataTypeChar(ByVal datatype As DataTypesEnum) As Char
        Select Case datatype
            Case DataTypesEnum.Digital : Return "d"
            Case DataTypesEnum.Analog : Return "a"
            Case DataTypesEnum.Serial : Return "s"
            Case Else : Return "d"
        End Select
    End Function

    ''' <summary>
    ''' "e" with join 0 ("e0") is the entire panel, as for project tokens. Any unlisted character
    ''' also gives EntirePanel.
    ''' </summary>
    Public Shared Function GetTargetTypeEnum(ByVal targettype As Char) As TargetTypesEnum
        Select Case targettype
            Case "d" : Return TargetTypesEnum.Digital
            Case "a" : Return TargetTypesEnum.Analog
            Case "s" : Return TargetTypesEnum.Serial
            Case "l" : Return TargetTypesEnum.List
            Case "*" : Return TargetTypesEnum.All
            Case Else : Return TargetTypesEnum.EntirePanel
        End Select
    End Function

    Public Shared Function GetTargetTypeChar(ByVal targettype As TargetTypesEnum) As Char
        Select Case targettype
            Case TargetTypesEnum.Digital : Return "d"
            Case TargetTypesEnum.Analog : Return "a"
            Case TargetTypesEnum.Serial : Return "s"
            Case TargetTypesEnum.List : Return "l"
            Case TargetTypesEnum.All : Return "*"
            Case Else : Return "e"
        End Select
    End Function

    ''' <summary>
    ''' Every field is a value type or a String except Command and Macro, which the copy shares with
    ''' this action.
    ''' </summary>
    Public Function Clone() As GestureAction
        Return DirectCast(Me.MemberwiseClone(), GestureAction)
    End Function
End Class
