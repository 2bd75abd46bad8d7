Imports Newtonsoft.Json

''' <summary>
''' A system type read from a systems/*.json file, and each system of a project, which starts as a
''' clone of its type.
''' </summary>
<Serializable()> _
Public Class JSONSystem
    Implements IComparable

    Private m_ID As String
    Private m_Name As String
    Private m_Description As String
    Private m_Instantiable As Boolean = False
    ''' <summary>IDs of the system types whose settings this one takes.</summary>
    Private m_Inherits As New List(Of String)
    ''' <summary>Icon file names in the systems folder by size, such as "16" and "32".</summary>
    Private m_Icons As Dictionary(Of String, String)
    Private m_Settings As New List(Of JSONSetting)
    Private m_Commands As New List(Of SystemCommand)
    Private m_Feedback As New List(Of SystemFeedback)
    Private m_Folders As New List(Of SystemFolder)

    ''' <summary>
    ''' Set on the system types loaded from the systems folder, which are never saved with a project.
    ''' A clone starts without it.
    ''' </summary>
    <NonSerialized(), JsonIgnore()> _
    Public m_UsedAsSystemTypeOnly As Boolean = False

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

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property

    ''' <summary>Whether the type can be picked as the protocol of a new system.</summary>
    Public Property Instantiable() As Boolean
        Get
            Return m_Instantiable
        End Get
        Set(ByVal value As Boolean)
            m_Instantiable = value
        End Set
    End Property

    Public Property [Inherits]() As List(Of String)
        Get
            Return m_Inherits
        End Get
        Set(ByVal value As List(Of String))
            m_Inherits = value
        End Set
    End Property

    Public Property Icons() As Dictionary(Of String, String)
        Get
            Return m_Icons
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            m_Icons = value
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

    Public Property Commands() As List(Of SystemCommand)
        Get
            Return m_Commands
        End Get
        Set(ByVal value As List(Of SystemCommand))
            m_Commands = value
        End Set
    End Property

    Public Property Feedback() As List(Of SystemFeedback)
        Get
            Return m_Feedback
        End Get
        Set(ByVal value As List(Of SystemFeedback))
            m_Feedback = value
        End Set
    End Property

    Public Property Folders() As List(Of SystemFolder)
        Get
            Return m_Folders
        End Get
        Set(ByVal value As List(Of SystemFolder))
            m_Folders = value
        End Set
    End Property

    ''' <summary>
    ''' Finds a setting by ID, also among the child settings of groups. For an ID that no setting
    ''' has, a new setting with an empty ID is returned rather than Nothing.
    ''' </summary>
    Public Function GetSetting(ByVal settingID As String) As JSONSetting
        Dim found As JSONSetting = FindSetting(m_Settings, settingID)
        If found Is Nothing Then Return New JSONSetting
        Return found
    End Function

    Private Shared Function FindSetting(ByVal settingList As List(Of JSONSetting), ByVal settingID As String) As JSONSetting
        For Each setting As JSONSetting In settingList
            If setting.ID IsNot Nothing AndAlso setting.ID = settingID Then Return setting
            If setting.Settings IsNot Nothing Then
                Dim found As JSONSetting = FindSetting(setting.Settings, settingID)
                If found IsNot Nothing Then Return found
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Gives every setting that holds no value, in groups too, its default value.</summary>
    Public Sub InitDefaults()
        InitDefaults(m_Settings)
    End Sub

    Private Shared Sub InitDefaults(ByVal settingList As List(Of JSONSetting))
        For Each setting As JSONSetting In settingList
            If setting.Value Is Nothing Then setting.Value = setting.DefaultValue
            If setting.Settings IsNot Nothing Then InitDefaults(setting.Settings)
        Next
    End Sub

    ''' <summary>
    ''' A deep copy through binary serialization: settings, commands, feedback and folders are the
    ''' copy's own.
    ''' </summary>
    Public Function Clone() As JSONSystem
        Dim MemStream As New IO.MemoryStream
        Dim SysFormat As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        SysFormat.Serialize(MemStream, Me)
        MemStream.Position = 0
        Dim newSystem As JSONSystem = DirectCast(SysFormat.Deserialize(MemStream), JSONSystem)
        MemStream.Close()
        MemStream.Dispose()
        Return newSystem
    End Function

    ''' <summary>Systems sort by Name.</summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        If Not TypeOf obj Is JSONSystem Then
            Throw New Exception("Object is not JSONSystem")
        End If
        Return String.Compare(Me.Name, DirectCast(obj, JSONSystem).Name)
    End Function

    Public Overrides Function ToString() As String
        Return m_Name
    End Function
End Class
