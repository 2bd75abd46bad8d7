' Describes what to do when a feedback pattern matches: set a named token, assign a value
' expression to a join of a given target type, fire a SystemCommand and run a macro, in any
' combination. The properties only store these settings for a property grid, and ToString joins
' the active ones into one readable line. The shared helpers mirror those of
' SystemFeedbackElement, except that GetTargetTypeEnum falls back to Global. Clone copies the
' fields and leaves the copy pointing at the same SystemCommand object.
Imports System.ComponentModel

''' <summary>Manages most aspects of a Feedback Capture.</summary>
<Serializable()> _
<DefaultPropertyAttribute("Value")> _
Public Class SystemFeedbackMatchElement
    Private m_TokenName As String
    ''' <summary>
    ''' Defaults to the Digital code "d"; the code "e" marks a global target, which ToString shows
    ''' without a join.
    ''' </summary>
    Private m_TargetType As Char = "d"
    ''' <summary>
    ''' False by default; ToString reports a token only when this is True and TokenName is not
    ''' empty.
    ''' </summary>
    Private m_Token As Boolean
    Private m_Value As String
    Private m_Join As String
    ''' <summary>
    ''' This holds an object reference. ToString reads its Name, while CommandName is a separate
    ''' string property.
    ''' </summary>
    Private m_Command As SystemCommand
    Private m_CommandName As String
    Private m_Macro As String

    <Category("Element"), _
    Description("Whether or not to set a token on the target.")> _
    Public Property Token() As Boolean
        Get
            Return m_Token
        End Get
        Set(ByVal value As Boolean)
            m_Token = value
        End Set
    End Property

    <Category("Element"), _
  Description("The name of the token to set on the target.")> _
    Public Property TokenName() As String
        Get
            Return m_TokenName
        End Get
        Set(ByVal value As String)
            m_TokenName = value
        End Set
    End Property

    <Category("Element"), _
   Description("Use math expressions to transform a value before assigning to target.")> _
    Public Property Value() As String
        Get
            Return m_Value
        End Get
        Set(ByVal value As String)
            m_Value = value
        End Set
    End Property

    <Category("Element"), _
    Description("The data type of the target.")> _
    Public Property TargetType() As Char
        Get
            Return m_TargetType
        End Get
        Set(ByVal value As Char)
            m_TargetType = value
        End Set
    End Property

    <Category("Element"), _
    Description("The join number of the target.")> _
    Public Property Join() As String
        Get
            Return m_Join
        End Get
        Set(ByVal value As String)
            m_Join = value
        End Set
    End Property

    <Category("Element"), _
    Description("Command to fire when match is found.")> _
    Public Property Command() As SystemCommand
        Get
            Return m_Command
        End Get
        Set(ByVal value As SystemCommand)
            m_Command = value
        End Set
    End Property

    <Category("Element"), _
    Description("Command name to fire when match is found.")> _
    Public Property CommandName() As String
        Get
            Return m_CommandName
        End Get
        Set(ByVal value As String)
            m_CommandName = value
        End Set
    End Property

    <Category("Element"), _
     Description("Macro name to fire when match is found.")> _
     Public Property Macro() As String
        Get
            Return m_Macro
        End Get
        Set(ByVal value As String)
            m_Macro = value
        End Set
    End Property

    ''' <summary>All possible target types.</summary>
    Public NotInheritable Class TargetTypes
        Public Const Digital As Char = "d"
        Public Const Analog As Char = "a"
        Public Const Serial As Char = "s"
        Public Const List As Char = "l"
        Public Const [Global] As Char = "e"
        Public Const Tag As Char = "#"
    End Class

    ''' <summary>All possible target types.</summary>
    Public Enum TargetTypesEnum
        ''' <summary>
        ''' These have the same numbers as SystemFeedbackElement's enums, but they are distinct
        ''' types, so moving a value between the two classes needs a cast.
        ''' </summary>
        Digital = 0
        Analog = 1
        Serial = 2
        List = 3
        [Global] = 4
        Tag = 5
    End Enum

    ''' <summary>Data types without Global or Tag.</summary>
    Public Enum DataTypesEnum
        Digital = 0
        Analog = 1
        Serial = 2
    End Enum

    ''' <summary>Friendly formatting of the Feedback Element.</summary>
    Public Overrides Function ToString() As String
        Dim result As String = ""
        ' Not binds tighter than And, so this reads Token And (TokenName <> ""). For a global
        ' target the text leaves out the join: token "Mode" with Value "2" becomes "Set global
        ' token 'Mode' = 2".
        If m_Token And Not m_TokenName = "" Then
            If m_TargetType = "e" Then
                result = "Set global token '" & m_TokenName & "' "
            Else
                result = "Set token '" & m_TokenName & "' on "
            End If
        ElseIf Not Value = "" Then
            result = "Set value for "
        End If
        ' A non-global target shows its type and join. For example, token "Pwr", target "d", Join
        ' "5" and Value "1" give "Set token 'Pwr' on Digital join 5 = 1".
        If Not m_TargetType = "e" And Not Value = "" Then
            result &= GetTargetTypeName(m_TargetType) & " join " & m_Join & " = " & m_Value
        ElseIf Not Value = "" Then
            result &= "= " & m_Value
        End If
        ' Each extra part gets a ", " prefix only when text comes before it, so a match with only
        ' a command reads "Send Command: " followed by the command's Name.
        If Not Command Is Nothing Then
            If Not result = "" Then result &= ", "
            result &= "Send Command: " & Command.Name
        End If
        ' Only Nothing is skipped here, so an empty macro string still adds "Send Macro: ".
        If Not Macro Is Nothing Then
            If Not result = "" Then result &= ", "
            result &= "Send Macro: " & Macro
        End If
        Return result
    End Function

    Public Shared Function GetTargetTypeName(ByVal target As Char) As String
        Select Case target
            Case "d" : Return "Digital"
            Case "a" : Return "Analog"
            Case "s" : Return "Serial"
            Case "l" : Return "List"
            Case "e" : Return "Global"
            Case "#" : Return "Tag"
            Case Else : Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Unlike SystemFeedbackElement.GetTargetTypeEnum, there is no explicit "e" case: "e" and every
    ''' unrecognized code, including Chr(0), map to Global.
    ''' </summary>
    Public Shared Function GetTargetTypeEnum(ByVal targettype As Char) As TargetTypesEnum
        Select Case targettype
            Case "d" : Return TargetTypesEnum.Digital
            Case "a" : Return TargetTypesEnum.Analog
            Case "s" : Return TargetTypesEnum.Serial
            Case "l" : Return TargetTypesEnum.List
            Case "#" : Return TargetTypesEnum.Tag
            Case Else : Return TargetTypesEnum.[Global]
        End Select
    End Function

    ''' <summary>
    ''' The target-only codes "l", "e" and "#" fall back to Digital here.
    ''' </summary>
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

    Public Shared Function GetTargetTypeChar(ByVal targettype As TargetTypesEnum) As Char
        Select Case targettype
            Case TargetTypesEnum.Digital : Return "d"
            Case TargetTypesEnum.Analog : Return "a"
            Case TargetTypesEnum.Serial : Return "s"
            Case TargetTypesEnum.List : Return "l"
            Case TargetTypesEnum.[Global] : Return "e"
            Case TargetTypesEnum.Tag : Return "#"
            Case Else : Return "d"
        End Select
    End Function

    ''' <summary>
    ''' m_Command is cleared before MemberwiseClone and restored afterwards, and the copy receives
    ''' the same reference through the Command setter. Both elements therefore share one
    ''' SystemCommand, while every other field is copied as a value or as an immutable string.
    ''' </summary>
    Public Function Clone() As SystemFeedbackMatchElement
        Dim command As SystemCommand = m_Command
        m_Command = Nothing
        Dim clonedElement As SystemFeedbackMatchElement = DirectCast(Me.MemberwiseClone(), SystemFeedbackMatchElement)
        clonedElement.Command = command
        m_Command = command
        Return clonedElement
    End Function
End Class
