' Holds the settings of one feedback capture: which capture group to read, how the captured text
' is read (data type, hex mode, on/off values, min/max, transform) and where the result goes
' (target type, join, list index, token or value). Target and data types are stored as
' single-letter codes. The nested constant classes, the enums and the shared Get functions convert
' between codes, enum values and display names. The properties carry Category and Description
' attributes for a property grid, ToString builds a one-line summary from the same fields, and
' Clone copies them.
Imports System.ComponentModel

''' <summary>Manages most aspects of a Feedback Capture.</summary>
<Serializable()> _
<DefaultPropertyAttribute("Value")> _
Public Class SystemFeedbackElement
    Private m_Name As String
    ''' <summary>Which data type can be captured.</summary>
    Private m_DataType As Char
    ''' <summary>
    ''' Target codes come from TargetTypes; a new element targets Digital ("d") until this is set.
    ''' </summary>
    Private m_TargetType As Char = "d"
    ''' <summary>
    ''' Defaults to TokenTypes.Value (0), so a new element assigns the value only.
    ''' </summary>
    Private m_TokenType As TokenTypes
    ''' <summary>
    ''' The bounds are kept as text and are not parsed here; ToString shows them only for analog
    ''' data, printing 0 or 65535 for whichever one is unset.
    ''' </summary>
    Private m_MinValue As String
    Private m_MaxValue As String
    Private m_Transform As String
    Private m_Join As String
    Private m_OnVal As String
    Private m_OffVal As String
    ''' <summary>
    ''' Defaults to NonHex; GetHexModeEnum and GetHexModeString convert it to and from the short
    ''' mode strings.
    ''' </summary>
    Private m_Hex As HexModes
    Private m_ListIndex As String
    Private m_CaptureIndex As Integer = 1 'Default to first capture index

    ''' <summary>Assign the captured value as a token, value or both.</summary>
    Public Enum TokenTypes
        Value = 0
        ' AssignToToken and AssignFromToken are the names the token manager reads for the two
        ' types that set a token. Hidden from property grids; declared in this order so that
        ' ToString still gives Token and Both.
        <Browsable(False)> AssignToToken = 1
        Token = 1
        Both = 2
        <Browsable(False)> AssignFromToken = 2
    End Enum

    ''' <summary>Which hex mode is being used.</summary>
    Public Enum HexModes
        NonHex = 0
        HexByte = 1
        HexString = 2
        HexHybrid = 3
    End Enum

    ''' <summary>Data types without Global or Tag.</summary>
    Public Enum DataTypesEnum
        ''' <summary>
        ''' Values 0 to 2 equal those of Digital, Analog and Serial in TargetTypesEnum, so those
        ''' three members match by number as well as by name.
        ''' </summary>
        Digital = 0
        Analog = 1
        Serial = 2
    End Enum

    ''' <summary>All possible target types.</summary>
    Public Enum TargetTypesEnum
        ''' <summary>
        ''' Global and Tag have no counterpart in DataTypesEnum; GetTargetTypeChar maps them to "e"
        ''' and "#".
        ''' </summary>
        Digital = 0
        Analog = 1
        Serial = 2
        List = 3
        [Global] = 4
        Tag = 5
    End Enum

    ''' <summary>
    ''' All defaults come from the field initializers: target "d", capture index 1, token type Value
    ''' and hex mode NonHex; the data type starts as Chr(0) and the strings as Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>All possible target types.</summary>
    Public NotInheritable Class TargetTypes
        ''' <summary>
        ''' The conversion functions and ToString test the same letters as literals rather than
        ''' these constants, so a changed code must also be changed there.
        ''' </summary>
        Public Const Digital As Char = "d"
        Public Const Analog As Char = "a"
        Public Const Serial As Char = "s"
        Public Const List As Char = "l"
        Public Const [Global] As Char = "e"
        Public Const Tag As Char = "#"
    End Class

    ''' <summary>All possible data types.</summary>
    Public NotInheritable Class DataTypes
        ''' <summary>
        ''' These use the same letters as the matching TargetTypes codes, so any data type code is
        ''' also a valid target type code.
        ''' </summary>
        Public Const Digital As Char = "d"
        Public Const Analog As Char = "a"
        Public Const Serial As Char = "s"
    End Class

    <Category("Element"), _
     Description("The name of the feedback capture group. Also used as the token name.")> _
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    <Category("Element"), _
   Description("Use math expressions to transform the captured value/token before assigning.")> _
    Public Property Transform() As String
        Get
            Return m_Transform
        End Get
        Set(ByVal value As String)
            m_Transform = value
        End Set
    End Property

    ''' <summary>
    ''' An unset data type is Chr(0), which ToString treats as non-analog and GetDataTypeEnum maps
    ''' to Digital.
    ''' </summary>
    <Category("Element"), _
   Description("The data type of the value being captured.")> _
    Public Property DataType() As Char
        Get
            Return m_DataType
        End Get
        Set(ByVal value As Char)
            m_DataType = value
        End Set
    End Property

    ''' <summary>
    ''' A code outside TargetTypes shows as "Unknown" in ToString but converts to Digital through
    ''' GetTargetTypeEnum.
    ''' </summary>
    <Category("Element"), _
    Description("The data type of the join the captured value/token is to be assigned to.")> _
    Public Property TargetType() As Char
        Get
            Return m_TargetType
        End Get
        Set(ByVal value As Char)
            m_TargetType = value
        End Set
    End Property

    <Category("Element"), _
     Description("Assign the captured value as a token, value or both.")> _
     Public Property TokenType() As TokenTypes
        Get
            Return m_TokenType
        End Get
        Set(ByVal value As TokenTypes)
            m_TokenType = value
        End Set
    End Property

    <Category("Element"), _
     Description("The minimum value used to scale the captured value/token.")> _
    Public Property MinValue() As String
        Get
            Return m_MinValue
        End Get
        Set(ByVal value As String)
            m_MinValue = value
        End Set
    End Property

    <Category("Element"), _
    Description("The maximum value used to scale the captured value/token.")> _
    Public Property MaxValue() As String
        Get
            Return m_MaxValue
        End Get
        Set(ByVal value As String)
            m_MaxValue = value
        End Set
    End Property

    <Category("Element"), _
    Description("The value of the capture to represent a digital off.")> _
    Public Property OffValue() As String
        Get
            Return m_OffVal
        End Get
        Set(ByVal value As String)
            m_OffVal = value
        End Set
    End Property

    <Category("Element"), _
   Description("The value of the capture to represent a digital on.")> _
    Public Property OnValue() As String
        Get
            Return m_OnVal
        End Get
        Set(ByVal value As String)
            m_OnVal = value
        End Set
    End Property

    <Category("Element"), _
    Description("The join number to assign the captured value/token to.")> _
    Public Property Join() As String
        Get
            Return m_Join
        End Get
        Set(ByVal value As String)
            m_Join = value
        End Set
    End Property

    <Category("Element"), _
   Description("Hex capturing mode being used.")> _
    Public Property Hex() As HexModes
        Get
            Return m_Hex
        End Get
        Set(ByVal value As HexModes)
            m_Hex = value
        End Set
    End Property

    <Category("Element"), _
    Description("The value of the list index to assign the captured value/token to.")> _
    Public Property ListIndex() As String
        Get
            Return m_ListIndex
        End Get
        Set(ByVal value As String)
            m_ListIndex = value
        End Set
    End Property

    <Category("Element"), _
      Description("Choose which capture group index this feedback item will use.")> _
      Public Property CaptureIndex() As Integer
        Get
            Return m_CaptureIndex
        End Get
        Set(ByVal value As Integer)
            m_CaptureIndex = value
        End Set
    End Property

    ''' <summary>Friendly formatting of the Feedback Element.</summary>
    Public Overrides Function ToString() As String
        ' Builds "Name, Target: Type Join", adds the bounds for analog data and ends with the
        ' token mode. For example, Name "Vol", target "a", Join "12", data type "a", MaxValue
        ' "100" and TokenType Value give "Vol, Target: Analog 12, Min: 0, Max: 100, setting value
        ' only."
        Dim result As String
        ' A Global target has no join number, so Join is left out of the text.
        If m_TargetType = "e" Then
            result = m_Name & ", Target: Global"
        Else
            result = m_Name & ", Target: " & GetTargetTypeName(m_TargetType) & " " & Join
        End If
        ' VB's string = treats Nothing and an empty string alike, so a bound that is either one
        ' counts as unset. IIf evaluates both branches and returns Object; the 0 and 65535
        ' defaults are used for display only.
        If m_DataType = "a" AndAlso ((Not m_MinValue = Nothing) Or (Not m_MaxValue = Nothing)) Then
            result &= ", Min: " & IIf(Not m_MinValue = Nothing, m_MinValue, 0) & ", Max: " & IIf(Not m_MaxValue = Nothing, m_MaxValue, 65535)
        End If
        ' AssignToToken and AssignFromToken share their values with Token and Both, so they land
        ' in those cases; Value and any out-of-range number fall to Case Else.
        Select Case Me.TokenType
            Case TokenTypes.Both
                result &= ", setting token and value."
            Case TokenTypes.Token
                result &= ", setting token only."
            Case Else
                result &= ", setting value only."
        End Select
        Return result
    End Function

    ''' <summary>
    ''' An unrecognized code gives "Unknown" rather than a fallback type, so a bad code stays
    ''' visible in summaries.
    ''' </summary>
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
    ''' Unrecognized codes, including Chr(0), fall back to Digital, so a round trip through
    ''' GetTargetTypeChar turns them into "d".
    ''' </summary>
    Public Shared Function GetTargetTypeEnum(ByVal targettype As Char) As TargetTypesEnum
        Select Case targettype
            Case "d" : Return TargetTypesEnum.Digital
            Case "a" : Return TargetTypesEnum.Analog
            Case "s" : Return TargetTypesEnum.Serial
            Case "l" : Return TargetTypesEnum.List
            Case "e" : Return TargetTypesEnum.[Global]
            Case "#" : Return TargetTypesEnum.Tag
            Case Else : Return TargetTypesEnum.Digital
        End Select
    End Function

    ''' <summary>
    ''' The target-only codes "l", "e" and "#" are not data types and fall back to Digital here.
    ''' </summary>
    Public Shared Function GetDataTypeEnum(ByVal datatype As Char) As DataTypesEnum
        Select Case datatype
            Case "d" : Return DataTypesEnum.Digital
            Case "a" : Return DataTypesEnum.Analog
            Case "s" : Return DataTypesEnum.Serial
            Case Else : Return DataTypesEnum.Digital
        End Select
    End Function

    ''' <summary>
    ''' Case Else is reached only by an integer cast to the enum outside 0 to 2.
    ''' </summary>
    Public Shared Function GetDataTypeChar(ByVal datatype As DataTypesEnum) As Char
        Select Case datatype
            Case DataTypesEnum.Digital : Return "d"
            Case DataTypesEnum.Analog : Return "a"
            Case DataTypesEnum.Serial : Return "s"
            Case Else : Return "d"
        End Select
    End Function

    ''' <summary>
    ''' This reverses GetTargetTypeEnum for the six defined members, and any undefined number gives
    ''' "d".
    ''' </summary>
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
    ''' Only these exact strings are matched, and "hex" on its own selects the hybrid mode. Any
    ''' other value, including Nothing, means NonHex.
    ''' </summary>
    Public Shared Function GetHexModeEnum(ByVal hexmode As String) As HexModes
        Select Case hexmode
            Case "hexb" : Return HexModes.HexByte
            Case "hexs" : Return HexModes.HexString
            Case "hex" : Return HexModes.HexHybrid
            Case Else : Return HexModes.NonHex
        End Select
    End Function

    ''' <summary>
    ''' NonHex becomes an empty string, which GetHexModeEnum turns back into NonHex, so all four
    ''' modes survive a round trip.
    ''' </summary>
    Public Shared Function GetHexModeString(ByVal hexmode As HexModes) As String
        Select Case hexmode
            Case HexModes.HexByte : Return "hexb"
            Case HexModes.HexString : Return "hexs"
            Case HexModes.HexHybrid : Return "hex"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Every field is a value type, an enum or an immutable String, so the memberwise copy shares
    ''' no changeable state with the original.
    ''' </summary>
    Public Function Clone() As SystemFeedbackElement
        Return DirectCast(Me.MemberwiseClone(), SystemFeedbackElement)
    End Function
End Class
