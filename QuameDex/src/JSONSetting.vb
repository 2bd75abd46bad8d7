Imports Newtonsoft.Json

''' <summary>
''' One setting of a system, read from the "settings" of a systems/*.json file. A group setting has
''' a Group name and holds its child settings in Settings; any other setting has Settings Nothing.
''' </summary>
<Serializable()> _
Public Class JSONSetting
    Private m_Group As String
    Private m_Settings As List(Of JSONSetting)
    Private m_ID As String
    Private m_Name As String
    ''' <summary>Such as "boolean", "number", "command" or "macro".</summary>
    Private m_DataType As String
    Private m_DefaultValue As String
    Private m_Value As Object
    ''' <summary>Display text (key) to stored value.</summary>
    Private m_Options As Dictionary(Of String, String)
    Private m_Hidden As Boolean = False
    Private m_Description As String

    Public Property Group() As String
        Get
            Return m_Group
        End Get
        Set(ByVal value As String)
            m_Group = value
        End Set
    End Property

    Public Property Settings() As List(Of JSONSetting)
        Get
            Return m_Settings
        End Get
        Set(ByVal value As List(Of JSONSetting))
            m_Settings = value
        End Set
    End Property

    Public Property ID() As String
        Get
            Return m_ID
        End Get
        Set(ByVal value As String)
            m_ID = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property DataType() As String
        Get
            Return m_DataType
        End Get
        Set(ByVal value As String)
            m_DataType = value
        End Set
    End Property

    Public Property DefaultValue() As String
        Get
            Return m_DefaultValue
        End Get
        Set(ByVal value As String)
            m_DefaultValue = value
        End Set
    End Property

    Public Property Value() As Object
        Get
            Return m_Value
        End Get
        Set(ByVal value As Object)
            m_Value = value
        End Set
    End Property

    Public Property Options() As Dictionary(Of String, String)
        Get
            Return m_Options
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            m_Options = value
        End Set
    End Property

    Public Property Hidden() As Boolean
        Get
            Return m_Hidden
        End Get
        Set(ByVal value As Boolean)
            m_Hidden = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property

    ''' <summary>
    ''' The value as the project file holds it: a boolean as 1 or 0, a command by its name without
    ''' the "System: " part the editor shows, and a "None" command or macro as empty.
    ''' </summary>
    <JsonIgnore()> _
    Public ReadOnly Property ValueForPrint() As String
        Get
            If m_Value Is Nothing Then Return ""
            Dim text As String = m_Value.ToString
            Select Case m_DataType
                Case "boolean"
                    If text <> "" Then Return If(CBool(m_Value), "1", "0")
                Case "command", "macro"
                    If text = "None" Then Return ""
                    If m_DataType = "command" AndAlso text.Contains(": ") Then Return text.Substring(text.IndexOf(": ") + 2)
            End Select
            Return text
        End Get
    End Property

    ''' <summary>
    ''' Makes this setting, declared in a system as parentID.settingID, the parent's setting: it
    ''' takes the parent's ID, and every field left unset here takes the parent's value.
    ''' </summary>
    Public Sub Inherit(ByVal parent As JSONSetting)
        m_ID = parent.ID
        If m_Group Is Nothing Then m_Group = parent.Group
        If m_Settings Is Nothing Then m_Settings = parent.Settings
        If m_Name Is Nothing Then m_Name = parent.Name
        If m_DataType Is Nothing Then m_DataType = parent.DataType
        If m_DefaultValue Is Nothing Then m_DefaultValue = parent.DefaultValue
        If m_Value Is Nothing Then m_Value = parent.Value
        If m_Options Is Nothing Then m_Options = parent.Options
        If m_Description Is Nothing Then m_Description = parent.Description
    End Sub
End Class
