' Holds the connection settings of one networked system, such as address, ports, protocol,
' heartbeat strings, joins and startup actions, and shows them in a property grid through the
' category, display-name and description attributes. It raises events when the name or address
' changes, finds its commands, feedback and folders by name ignoring case, and copies itself
' through binary serialization. Event handlers live in a non-serialized EventHandlerList that is
' rebuilt during deserialization, so copies start with no subscribers. SystemCommandCustom pairs a
' command's text fields with an owning SystemClass and turns them into a plain SystemCommand.
Imports System.ComponentModel

<Serializable()> _
<DefaultProperty("Name")> _
Public Class SystemClass
    Implements IComparable

    Private m_Name As String = "New System"
    Private m_IPaddress As String = "127.0.0.1"
    Private m_Protocol As String = "TCP"
    ''' <summary>
    ''' The string literal is converted to the integer 10207 when the field initializes, and the
    ''' origin port below gets the same default.
    ''' </summary>
    Private m_DestinationPort As Integer = "10207"
    Private m_OriginPort As Integer = "10207"
    ''' <summary>
    ''' The commands, feedback and folders lists start empty, but their setters can replace them
    ''' with another list or with Nothing, as Clone does for a moment.
    ''' </summary>
    Private m_Commands As New List(Of SystemCommand)
    Private m_Feedback As New List(Of SystemFeedback)
    Private m_Folders As New List(Of SystemFolder)
    Private m_ConnectionJoin As Integer = 0
    Private m_DisconnectionJoin As Integer = 0
    Private m_HeartbeatRx As String = ""
    Private m_HeartbeatTx As String = ""
    Private m_HeartbeatMode As Integer = -1 '-1=disabled, 0=loose, 1=strict
    Private m_ProtocolEOM As String = ""
    Private m_AlwaysOn As Boolean = True
    Private m_Queue As Boolean = False
    Private m_Accept As Boolean = False
    Private m_AcceptBroadcasts As Boolean = False
    Private m_SSL As Boolean = False
    Private m_MaxConnections As Integer = 0
    Private m_MainSystem As Boolean = False
    ''' <summary>
    ''' The startup command and macro are object references, and Clone hands these same instances to
    ''' the copy rather than copying them.
    ''' </summary>
    Private m_StartupCommand As SystemCommand
    Private m_StartupMacro As SystemMacro
    Private m_StartupMacroName As String
    Private m_Script As String
    Private m_TextEncoding As String
    ''' <summary>
    ''' When True, ToString returns an empty string instead of the name and address, which gives a
    ''' system a blank caption in lists and grids.
    ''' </summary>
    Public ToBlankString As Boolean = False

    ''' <summary>
    ''' The handler list is left out of serialization because delegates point at subscriber objects,
    ''' and binary deserialization runs no field initializers, so without the hook below a copy
    ''' would hold Nothing here.
    ''' </summary>
    <NonSerialized()> _
    Private Events As New EventHandlerList

    <System.Runtime.Serialization.OnDeserializing()> _
    Private Sub OnDeserializing(ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Runs before deserialized field values are filled in, giving every copy an empty handler
        ' list so AddHandler and RaiseEvent have a list to work on.
        Events = New EventHandlerList
    End Sub

    Public Delegate Sub NameChangedEvent(ByVal theSystem As SystemClass, ByVal oldName As String)
    ''' <summary>
    ''' Handlers are stored under the string key "NameChanged", and the list combines several
    ''' delegates added under that key into one multicast delegate.
    ''' </summary>
    Public Custom Event NameChanged As NameChangedEvent
        AddHandler(ByVal value As NameChangedEvent)
            Events.AddHandler("NameChanged", value)
        End AddHandler
        RemoveHandler(ByVal value As NameChangedEvent)
            Events.RemoveHandler("NameChanged", value)
        End RemoveHandler
        RaiseEvent(ByVal theSystem As SystemClass, ByVal oldName As String)
            ' Indexing the list returns the combined delegate, or Nothing when no handler was ever
            ' added or all were removed, which is why the null check follows.
            Dim handler As NameChangedEvent = CType(Events("NameChanged"), NameChangedEvent)
            If handler IsNot Nothing Then
                handler.Invoke(theSystem, oldName)
            End If
        End RaiseEvent
    End Event

    Public Delegate Sub IPChangedEvent(ByVal theSystem As SystemClass, ByVal oldIP As String)
    Public Custom Event IPChanged As IPChangedEvent
        AddHandler(ByVal value As IPChangedEvent)
            Events.AddHandler("IPChanged", value)
        End AddHandler
        RemoveHandler(ByVal value As IPChangedEvent)
            Events.RemoveHandler("IPChanged", value)
        End RemoveHandler
        RaiseEvent(ByVal theSystem As SystemClass, ByVal oldIP As String)
            Dim handler As IPChangedEvent = CType(Events("IPChanged"), IPChangedEvent)
            If handler IsNot Nothing Then
                handler.Invoke(theSystem, oldIP)
            End If
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Lowercases both names before comparing, so "Power On" matches a command named "power on",
    ''' and the first match in list order wins when names differ only by case. It returns Nothing
    ''' when the list is empty or nothing matches.
    ''' </summary>
    Public Function GetCommandByName(ByVal CommandName As String) As SystemCommand
        For Each _Command As SystemCommand In m_Commands
            If _Command.Name.ToLower() = CommandName.ToLower() Then
                Return _Command
            End If
        Next
        Return Nothing
    End Function

    Public Function GetFeedbackByName(ByVal FeedbackName As String) As SystemFeedback
        ' A Nothing name returns Nothing at once, before ToLower is called on it.
        If FeedbackName Is Nothing Then Return Nothing
        For Each Feedback As SystemFeedback In m_Feedback
            If Feedback.Name.ToLower() = FeedbackName.ToLower() Then
                Return Feedback
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same lowercase comparison and first-match rule as the command lookup.
    ''' </summary>
    Public Function GetFolder(ByVal folderName As String) As SystemFolder
        For Each f As SystemFolder In m_Folders
            If f.Name.ToLower() = folderName.ToLower() Then
                Return f
            End If
        Next
        Return Nothing
    End Function

    <Category("System")> _
    <Description("The descriptive name of the system.")> _
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            ' The old name is captured before it is overwritten so handlers receive both values,
            ' and the event fires on every assignment, even one that leaves the name unchanged.
            Dim oldName As String = m_Name
            m_Name = value
            RaiseEvent NameChanged(Me, oldName)
        End Set
    End Property

    <Category("System")> _
    <DisplayName("IP Address")> _
    <Description("The IP Address of the system.")> _
    Public Property IPAddress() As String
        Get
            Return m_IPaddress
        End Get
        Set(ByVal value As String)
            ' Like Name, this captures the previous address and raises IPChanged on every set,
            ' with no check that the value changed.
            Dim oldIP As String = m_IPaddress
            m_IPaddress = value
            RaiseEvent IPChanged(Me, oldIP)
        End Set
    End Property

    <Category("System")> _
    <Description("The communication protocol of the system.")> _
    <DisplayName("Protocol")> _
    Public Property Protocol() As String
        Get
            Return m_Protocol
        End Get
        Set(ByVal value As String)
            m_Protocol = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Originating Port")> _
    <Description("The Originating Port for commands sent to the system.\nThis is optional and if left blank or zero, the destination port will be used.")> _
    Public Property PortOrigin() As Integer
        Get
            ' The property description says a blank or zero origin port falls back to the
            ' destination port, but this class stores and returns the value as is without applying
            ' that fallback.
            Return m_OriginPort
        End Get
        Set(ByVal value As Integer)
            m_OriginPort = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Destination Port")> _
    <Description("The Destination Port for commands sent to the system.")> _
    Public Property PortDestination() As Integer
        Get
            Return m_DestinationPort
        End Get
        Set(ByVal value As Integer)
            m_DestinationPort = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Always On")> _
    <Description("Option to ensure system is always connected.")> _
    Public Property AlwaysOn() As Boolean
        Get
            Return m_AlwaysOn
        End Get

        Set(ByVal value As Boolean)
            m_AlwaysOn = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Queue When System Offline")> _
    <Description("Option to allow queuing of outgoing data when system is offline.")> _
    Public Property Queue() As Boolean
        Get
            Return m_Queue
        End Get

        Set(ByVal value As Boolean)
            m_Queue = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Accept Incoming Connections")> _
    <Description("Option to allow incoming connections.")> _
    Public Property AcceptIncoming() As Boolean
        Get
            Return m_Accept
        End Get

        Set(ByVal value As Boolean)
            m_Accept = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Accept Incoming Broadcast Messages")> _
    <Description("Option to accept incoming broadcast messages.")> _
    Public Property AcceptBroadcasts() As Boolean
        Get
            Return m_AcceptBroadcasts
        End Get

        Set(ByVal value As Boolean)
            m_AcceptBroadcasts = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Main System")> _
    <Description("Whether or not the system is a Main System that uses our built in protocol.")> _
    Public Property MainSystem() As Boolean
        Get
            Return m_MainSystem
        End Get
        Set(ByVal value As Boolean)
            m_MainSystem = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("SSL")> _
    <Description("Option to enable or disable SSL.")> _
    Public Property SSL() As Boolean
        Get
            Return m_SSL
        End Get

        Set(ByVal value As Boolean)
            m_SSL = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Max Connections")> _
    <Description("The maximum number of incoming connections to allow.")> _
    Public Property MaxConnections() As Integer
        Get
            Return m_MaxConnections
        End Get

        Set(ByVal value As Integer)
            m_MaxConnections = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("EOM String")> _
    <Description("The End Of Message (EOM) string used by the system.")> _
    Public Property EOM() As String
        Get
            Return m_ProtocolEOM
        End Get

        Set(ByVal value As String)
            m_ProtocolEOM = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Heartbeat Receive")> _
    <Description("The heartbeat string sent from the system.")> _
    Public Property HeartbeatRx() As String
        Get
            Return m_HeartbeatRx
        End Get

        Set(ByVal value As String)
            m_HeartbeatRx = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Heartbeat Reply")> _
    <Description("The heartbeat string reply sent to the system.")> _
    Public Property HeartbeatTx() As String
        Get
            Return m_HeartbeatTx
        End Get

        Set(ByVal value As String)
            m_HeartbeatTx = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Heartbeat Manage Mode")> _
    <Description("The heartbeat management mode of the system.")> _
    Public Property HeartbeatMode() As Integer
        Get
            ' Returns the raw mode number, and the setter accepts any integer without limiting it
            ' to the three values listed at the field.
            Return m_HeartbeatMode
        End Get

        Set(ByVal value As Integer)
            m_HeartbeatMode = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Connection Join")> _
    <Description("The digital join to associate with the systems connection status.")> _
    Public Property ConnectionJoin() As Integer
        Get
            Return m_ConnectionJoin
        End Get

        Set(ByVal value As Integer)
            m_ConnectionJoin = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Disconnection Join")> _
    <Description("The digital join to associate with the systems disconnection status.")> _
    Public Property DisconnectionJoin() As Integer
        Get
            Return m_DisconnectionJoin
        End Get

        Set(ByVal value As Integer)
            m_DisconnectionJoin = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Startup Command")> _
    <Description("The command executed at startup for this system.")> _
    Public Property StartupCommand() As SystemCommand
        Get
            Return m_StartupCommand
        End Get

        Set(ByVal value As SystemCommand)
            m_StartupCommand = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Startup Macro")> _
    <Description("The macro executed at startup for this system.")> _
    Public Property StartupMacro() As SystemMacro
        Get
            Return m_StartupMacro
        End Get

        Set(ByVal value As SystemMacro)
            m_StartupMacro = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("Startup Macro Name")> _
    <Description("The name of the macro executed at startup for this system.")> _
    Public Property StartupMacroName() As String
        Get
            Return m_StartupMacroName
        End Get

        Set(ByVal value As String)
            m_StartupMacroName = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("JavaScript")> _
    <Description("The JavaScript to execute when a command is fired.")> _
    Public Property Script() As String
        Get
            Return m_Script
        End Get

        Set(ByVal value As String)
            m_Script = value
        End Set
    End Property

    <Category("System")> _
    <DisplayName("TextEncoding")> _
    <Description("The Text Encoding to use for all data communications.")> _
    Public Property TextEncoding() As String
        Get
            Return m_TextEncoding
        End Get

        Set(ByVal value As String)
            m_TextEncoding = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid, and the setter swaps the whole list rather than copying its
    ''' items, so callers share the list they pass in.
    ''' </summary>
    <Browsable(False)> _
    Public Property Commands() As List(Of SystemCommand)
        Get
            Return m_Commands
        End Get
        Set(ByVal value As List(Of SystemCommand))
            m_Commands = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property Feedback() As List(Of SystemFeedback)
        Get
            Return m_Feedback
        End Get
        Set(ByVal value As List(Of SystemFeedback))
            m_Feedback = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property Folders() As List(Of SystemFolder)
        Get
            Return m_Folders
        End Get
        Set(ByVal value As List(Of SystemFolder))
            m_Folders = value
        End Set
    End Property

    ''' <summary>
    ''' Orders systems by Name with String.CompareTo, which is culture-sensitive. Any argument that
    ''' is not a SystemClass, Nothing included, raises a general Exception.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If Not TypeOf obj Is SystemClass Then
            Throw New Exception("Object is not SystemClass")
        End If
        Dim system As SystemClass = CType(obj, SystemClass)
        Return Me.Name.CompareTo(system.Name)
    End Function

    Public Overrides Function ToString() As String
        If ToBlankString Then Return ""
        Return Name + " (" + IPAddress + ")"
    End Function

    ''' <summary>
    ''' Passing True makes this system show as a blank string, which SystemCommandCustom uses for
    ''' its default system.
    ''' </summary>
    Public Sub New(Optional ByVal BlankString As Boolean = False)
        ToBlankString = BlankString
    End Sub

    ''' <summary>
    ''' Serializing and then deserializing produces a deep copy of every scalar setting. The five
    ''' reference members are cleared first so they are not written out, and they are restored on
    ''' this instance once deserialization returns. If Serialize throws, those members stay Nothing
    ''' on this instance. No events fire here because the fields are set directly and Name and
    ''' IPAddress are not assigned.
    ''' </summary>
    Public Overridable Function Clone() As Object
        Dim ms As New System.IO.MemoryStream
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

        ' Temporarily set commands to nothing
        ' otherwise a deadlock condition will arise
        ' when VS starts serializing the selected GObject
        ' (it accesses the commands from a different thread perhaps?)
        Dim commandsCopy As List(Of SystemCommand) = Commands
        Dim feedbackCopy As List(Of SystemFeedback) = Feedback
        Dim foldersCopy As List(Of SystemFolder) = Folders
        Dim startupCommandcopy As SystemCommand = StartupCommand
        Dim startupMacroCopy As SystemMacro = StartupMacro

        Commands = Nothing
        Feedback = Nothing
        Folders = Nothing
        StartupCommand = Nothing
        StartupMacro = Nothing

        ' BinaryFormatter walks every serializable field still set, so the settings strings,
        ' numbers and flags are copied, while the non-serialized handler list is skipped.
        bf.Serialize(ms, Me)
        ms.Position = 0
        ' The copy gets a new handler list from OnDeserializing, so it shares no NameChanged or
        ' IPChanged subscribers with this instance.
        Dim obj As Object = bf.Deserialize(ms)
        ms.Close()
        ms.Dispose()

        ' Set commands back and clear the commands/feedback cloned
        ' from the current GObject (which results in twice as many commands)
        Commands = commandsCopy
        Feedback = feedbackCopy
        Folders = foldersCopy
        StartupCommand = startupCommandcopy
        StartupMacro = startupMacroCopy

        Dim cpy As SystemClass = CType(obj, SystemClass)
        ' The copy's lists were Nothing when it was serialized, so fresh empty lists are assigned
        ' to keep its lookups and For Each loops working.
        cpy.Commands = New List(Of SystemCommand)
        cpy.Feedback = New List(Of SystemFeedback)
        cpy.Folders = New List(Of SystemFolder)

        ' The copy points at the same startup command and macro objects as the original, so
        ' changing one through either system affects both.
        cpy.StartupCommand = startupCommandcopy
        cpy.StartupMacro = startupMacroCopy

        Return cpy
    End Function

    ''' <summary>
    ''' Serializes the whole object graph without clearing anything, so the commands, feedback,
    ''' folders, startup command and startup macro all come back as independent copies instead of
    ''' shared references. Every object they reference must be serializable, or Serialize throws.
    ''' </summary>
    Public Function CloneWithCommands() As SystemClass
        Dim ms As New System.IO.MemoryStream
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        bf.Serialize(ms, Me)
        ms.Position = 0
        Dim obj As Object = bf.Deserialize(ms)
        ms.Close()
        ms.Dispose()

        Return CType(obj, SystemClass)
    End Function


End Class

''' <summary>
''' Holds a command being edited together with the system it belongs to, grouping the command fields
''' and the expandable system in separate property-grid categories.
''' </summary>
<Serializable()> _
<DefaultProperty("Name")> _
Public Class SystemCommandCustom
    Private m_Name As String
    Private m_Value As String
    Private m_Description As String
    Private m_System As SystemClass = New SystemClass(True)

    <Category("Command")> _
    <Description("The descriptive name of the command.")> _
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    <Category("Command")> _
    <Description("The value of the command to be sent. Enter hex using \x00 format.")> _
    Public Property Value() As String
        Get
            Return m_Value
        End Get
        Set(ByVal value As String)
            m_Value = value
        End Set
    End Property

    <Category("Command")> _
    <Description("A long description of the command.")> _
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property

    ''' <summary>
    ''' ExpandableObjectConverter lets the grid expand the chosen system's own properties in place,
    ''' and RefreshProperties.All makes the grid reread every property after this one changes.
    ''' </summary>
    <Category("System")> _
    <DisplayName("System")> _
    <Description("The system the command will be associated with.")> _
    <RefreshProperties(Global.System.ComponentModel.RefreshProperties.All)> _
    <TypeConverter(GetType(Global.System.ComponentModel.ExpandableObjectConverter))> _
    Public Property System() As SystemClass
        Get
            Return m_System
        End Get
        Set(ByVal value As SystemClass)
            m_System = value
        End Set
    End Property

    ''' <summary>
    ''' Copies only the name, value and description into a new SystemCommand, so the associated
    ''' System is not carried over. The value string is copied unchanged, and any \x00 escapes are
    ''' not interpreted here.
    ''' </summary>
    Public Function ConvertToCommand() As SystemCommand
        Dim cmd As New SystemCommand()
        cmd.Name = Name
        cmd.Value = Value
        cmd.Description = Description
        Return cmd
    End Function
End Class
