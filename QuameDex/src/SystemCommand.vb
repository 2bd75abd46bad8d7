''' <summary>
''' The class that holds the representation of a Command.
''' </summary>
''' <remarks></remarks>
<Serializable()> _
<System.ComponentModel.DefaultProperty("Value")> Public Class SystemCommand : Implements IComparable
    ''' <summary>
    ''' The name of the Command.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Name As String
    ''' <summary>
    ''' The value of the Command.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Value As String
    ''' <summary>
    ''' The target variable to assign a value on execution.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Target As String
    ''' <summary>
    ''' The value to assign to the traget variable on execution.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_TargetValue As String
    ''' <summary>
    ''' The description of the Command.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Description As String
    ''' <summary>
    ''' The name of the system that the Command belongs to.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_System As String
    ''' <summary>
    ''' Whether the Command should be hidden from viewing/editing.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Hidden As Boolean = False
    ''' <summary>
    ''' Whether to stop one or all macros when the Command is executed.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_StopMacro As Boolean = False
    ''' <summary>
    ''' The name of the macro to stop when the Command is fired.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_StopMacroName As String
    ''' <summary>
    ''' The associated JavaScript code of the Command.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Script As String
    ''' <summary>
    ''' Determines if the resulting Value from the Script is sent to the device, or if the Script just needs to run.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ScriptExecutesCommand As Boolean = False
    ''' <summary>
    ''' The folder name of where the Command lives.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_FolderName As String
    ''' <summary>
    ''' The SystemLibrary object that represents the system the Command belongs to.
    ''' </summary>
    Private m_SystemLib As SystemLibrary
    ''' <summary>
    ''' The data elements whose values are put into the Command's value.
    ''' </summary>
    Private m_Elements As New List(Of SystemCommandElement)

    ''' <summary>
    ''' Handlers get the object and its previous name. The new name is read from the object itself.
    ''' </summary>
    Public Delegate Sub NameChangedEvent(ByVal theSystem As SystemCommand, ByVal oldName As String)

    ''' <summary>
    ''' Handlers are kept in the non-serialized Events list rather than a delegate field, so
    ''' serializing or cloning a command never carries its subscribers along.
    ''' </summary>
    Public Custom Event NameChanged As NameChangedEvent
        AddHandler(ByVal value As NameChangedEvent)
            Events.AddHandler("NameChanged", value)
        End AddHandler
        RemoveHandler(ByVal value As NameChangedEvent)
            Events.RemoveHandler("NameChanged", value)
        End RemoveHandler
        RaiseEvent(ByVal theSystem As SystemCommand, ByVal oldName As String)
            Dim handler As NameChangedEvent = DirectCast(Events("NameChanged"), NameChangedEvent)
            If handler IsNot Nothing Then
                handler.Invoke(theSystem, oldName)
            End If
        End RaiseEvent
    End Event

    <System.NonSerialized> Private Events As New System.ComponentModel.EventHandlerList
    ''' <summary>
    ''' Deserialization skips field initializers and leaves non-serialized fields Nothing. The
    ''' handler list is therefore rebuilt here, before any AddHandler or RaiseEvent runs on the
    ''' copy.
    ''' </summary>
    <System.Runtime.Serialization.OnDeserializing()> _
    Private Sub OnDeserializing(ByVal context As System.Runtime.Serialization.StreamingContext)
        Events = New System.ComponentModel.EventHandlerList
    End Sub

    ''' <summary>
    ''' The name of the Command.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("The name of the command.")> _
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            ' Raised on every assignment, even when the name is unchanged, and only after m_Name
            ' already holds the new value.
            Dim oldName As String = m_Name
            m_Name = value
            ' Handlers run synchronously on the setter's thread, so an exception in a handler
            ' leaves the setter after the name has changed.
            RaiseEvent NameChanged(Me, oldName)
        End Set
    End Property
    ''' <summary>
    ''' The value of the Command.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("The value of the command.")> _
    Public Property Value() As String
        Get
            Return m_Value
        End Get
        Set(ByVal value As String)
            m_Value = value
        End Set
    End Property
    ''' <summary>
    ''' The Tooltip of the SystemCommand.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("The tooltip to display for the command.")> _
    Public ReadOnly Property Tooltip() As String
        Get
            ' Nothing compares equal to "" here, so an unset Value falls through to the script.
            ' Text longer than 200 characters is cut to 200 plus "...", e.g. a 250-character value
            ' gives 203 characters.
            If m_Value <> "" Then
                If m_Value.Length > 200 Then
                    Return m_Value.Substring(0, 200) & "..."
                Else
                    Return m_Value
                End If
            Else
                ' A script of "" is returned as is. Only a Nothing script gives "Empty Command".
                If Script IsNot Nothing Then
                    If m_Script.Length > 200 Then
                        Return m_Script.Substring(0, 200) & "..."
                    Else
                        Return m_Script
                    End If
                End If
                Return "Empty Command"
            End If
            
        End Get
    End Property
    ''' <summary>
    ''' The target variable of the Command.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("The target for a value assignment when command is executed.")> _
    Public Property Target() As String
        Get
            Return m_Target
        End Get
        Set(ByVal value As String)
            m_Target = value
        End Set
    End Property
    ''' <summary>
    ''' The value to assign to a target variable.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("The value to assign to a target when the command is executed.")> _
    Public Property TargetValue() As String
        Get
            Return m_TargetValue
        End Get
        Set(ByVal value As String)
            m_TargetValue = value
        End Set
    End Property
    ''' <summary>
    ''' The description of the Command.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("A description of the command.")> _
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property
    ''' <summary>
    ''' The name of the Folder the command belongs to.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("The name of the folder a command belongs to.")> _
    Public Property FolderName() As String
        Get
            Return m_FolderName
        End Get
        Set(ByVal value As String)
            m_FolderName = value
        End Set
    End Property
    ''' <summary>
    ''' Whether the Command is hidden or not.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("If the command should be hidden from viewing/editing.")> _
    Public Property Hidden() As Boolean
        Get
            Return m_Hidden
        End Get
        Set(ByVal value As Boolean)
            m_Hidden = value
        End Set
    End Property
    ''' <summary>
    ''' Whether to stop a macro (or all) on execution.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("Whether or not to stop a macro/all macros when command is fired.")> _
    Public Property StopMacro() As Boolean
        Get
            Return m_StopMacro
        End Get
        Set(ByVal value As Boolean)
            m_StopMacro = value
        End Set
    End Property
    ''' <summary>
    ''' The name of the macro to stop on execution.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("The macro to stop when command is fired.")> _
    Public Property StopMacroName() As String
        Get
            Return m_StopMacroName
        End Get
        Set(ByVal value As String)
            m_StopMacroName = value
        End Set
    End Property
    ''' <summary>
    ''' The associated JavaScript code of the Command.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("The JavaScript code to execute.")> _
    Public Property Script() As String
        Get
            Return m_Script
        End Get
        Set(ByVal value As String)
            m_Script = value
        End Set
    End Property
    ''' <summary>
    ''' Determines if the resulting Value from the Script is sent to the device, or if the Script just needs to run.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Description("Whether or not to send the command directly or via JavaScript when the command is fired.")> _
    Public Property ScriptExecutesCommand() As Boolean
        Get
            Return m_ScriptExecutesCommand
        End Get
        Set(ByVal value As Boolean)
            m_ScriptExecutesCommand = value
        End Set
    End Property
    ''' <summary>
    ''' The name of the system that the Command belongs to.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Browsable(False), System.ComponentModel.Description("The system the command is associated to.")> _
    Public Property System() As String
        Get
            Return m_System
        End Get
        Set(ByVal value As String)
            m_System = value
        End Set
    End Property
    ''' <summary>
    ''' The SystemLibrary object that represents the system the Command belongs to.
    ''' </summary>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Browsable(False), System.ComponentModel.Description("The system the command is assigned to.")> _
    Public Property SystemLibrary() As SystemLibrary
        Get
            Return m_SystemLib
        End Get
        Set(ByVal value As SystemLibrary)
            m_SystemLib = value
        End Set
    End Property
    ''' <summary>
    ''' The data elements whose values are put into the Command's value.
    ''' </summary>
    <System.ComponentModel.Category("Command"), System.ComponentModel.Browsable(False), System.ComponentModel.Description("The data elements that make up the command.")> _
    Public Property DataElements() As List(Of SystemCommandElement)
        Get
            Return m_Elements
        End Get
        Set(ByVal value As List(Of SystemCommandElement))
            m_Elements = value
        End Set
    End Property

    ''' <summary>
    ''' Returns -1 if this Command is less than the passed Command.
    ''' Return 1 if that Command is greater than this Command.
    ''' Return 0 if the two Commands are equal.
    ''' This allows arrays of Commands to be sorted using the Array.Sort() and Array.BinarySearch() functions.
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        ' Nothing also fails this test and throws.
        If Not TypeOf obj Is SystemCommand Then
            Throw New System.Exception("Object is not Command")
        End If
        Dim theCmd As SystemCommand = DirectCast(obj, SystemCommand)
        ' Orders by Name alone with a culture-sensitive comparison, so commands of different
        ' systems with equal names compare as 0. This instance's Name must not be Nothing, while a
        ' Nothing name on the other side sorts first.
        Return Me.Name.CompareTo(theCmd.Name)
    End Function

    ''' <summary>
    ''' Copy an instance of a command and return it as a new command.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As SystemCommand
        ' Deep copy through binary serialization, so every serialized field must stay
        ' serializable. The copy starts with no NameChanged handlers.
        Dim newCommand As SystemCommand
        Dim MemStream As New IO.MemoryStream
        Dim CmdFormat As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        ' System and FolderName are cleared for the Serialize call and put back on both objects
        ' afterwards. If Serialize throws, they remain Nothing on this instance.
        Dim currentSystem As String = Me.System
        Me.System = Nothing
        Dim currentFolder As String = Me.FolderName
        Me.FolderName = Nothing
        ' The library is kept out of the copy as well, and both objects share it afterwards.
        Dim currentSystemLibrary As SystemLibrary = Me.SystemLibrary
        Me.SystemLibrary = Nothing
        CmdFormat.Serialize(MemStream, Me)
        ' Rewind so Deserialize reads from the start of what was just written.
        MemStream.Position = 0
        newCommand = DirectCast(CmdFormat.Deserialize(MemStream), SystemCommand)
        MemStream.Close()
        MemStream.Dispose()
        newCommand.System = currentSystem
        Me.System = currentSystem
        newCommand.FolderName = currentFolder
        Me.FolderName = currentFolder
        newCommand.SystemLibrary = currentSystemLibrary
        Me.SystemLibrary = currentSystemLibrary
        Return newCommand
    End Function

End Class
