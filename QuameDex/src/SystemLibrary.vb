' Describes one controllable system as a serializable record: model, manufacturer, description,
' creator and file name, plus lists of IP address options, port options, commands and feedback.
' The Description, Category and Browsable attributes shape how the properties appear in a property
' grid, and the list properties are hidden from it. Instances sort by Model, and commands or
' feedback are found by name without regard to case. Copies are made by a BinaryFormatter round
' trip through a memory stream: Clone returns the settings with empty command and feedback lists,
' while CloneWithLists also fills those lists with per-item clones.
Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports KellermanSoftware.CompareNetObjects
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization

<Serializable()>
Public Class SystemLibrary
    Implements IComparable

    ''' <summary>
    ''' String fields start empty rather than Nothing, so ToString and CompareTo work on a freshly
    ''' constructed instance until a caller assigns Nothing through a setter.
    ''' </summary>
    Private m_Model As String = ""
    Private m_Manufacturer As String = ""
    Private m_Description As String = ""
    Private m_Creator As String = ""
    Private m_Filename As String = ""
    ''' <summary>
    ''' The lists are created with the instance, so an unconfigured library has empty collections
    ''' rather than Nothing; the setters can still replace them with any list, Nothing included.
    ''' </summary>
    Private m_IPAddresses As New List(Of SystemLibrary.IPAddressItem)
    Private m_Ports As New List(Of SystemLibrary.PortItem)
    Private m_Commands As New List(Of SystemCommand)
    Private m_Feedback As New List(Of SystemFeedback)
    ''' <summary>
    ''' No code in this class reads or writes these public fields, but BinaryFormatter copies every
    ''' field, so both clone methods carry their values over to the copy.
    ''' </summary>
    Public FeedbackCount As Integer
    Public CommandCount As Integer
    Public LocalExists As Boolean = True
    Public LastModified As DateTime
    Public UpdateAvailable As Boolean = False


    <System.ComponentModel.Description("The model of the system.")> _
    <System.ComponentModel.Category("System")> _
    Public Property Model As String
        Set(ByVal value As String)
            m_Model = value
        End Set
        Get
            Return m_Model
        End Get
    End Property

    <System.ComponentModel.Description("The manufacturer of the system.")> _
    <System.ComponentModel.Category("System")> _
    Public Property Manufacturer As String
        Set(ByVal value As String)
            m_Manufacturer = value
        End Set
        Get
            Return m_Manufacturer
        End Get
    End Property

    <System.ComponentModel.Description("A description of the system.")> _
    <System.ComponentModel.Category("System")> _
    Public Property Description As String
        Set(ByVal value As String)
            m_Description = value
        End Set
        Get
            Return m_Description
        End Get
    End Property

    <System.ComponentModel.Description("The creator of the QuameDex System (*.cfs) library definition file.")> _
    <System.ComponentModel.Category("System")> _
    Public Property Creator As String
        Set(ByVal value As String)
            m_Creator = value
        End Set
        Get
            Return m_Creator
        End Get
    End Property

    <System.ComponentModel.Description("The filename of the system file.")> _
   <System.ComponentModel.Category("System")> _
   Public Property Filename As String
        Set(ByVal value As String)
            m_Filename = value
        End Set
        Get
            Return m_Filename
        End Get
    End Property

    ''' <summary>
    ''' The setter stores the caller's list itself, so later changes the caller makes to that list
    ''' are seen by this instance, and the same holds for the other list properties.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property IPAddresses As List(Of IPAddressItem)
        Set(ByVal value As List(Of IPAddressItem))
            m_IPAddresses = value
        End Set
        Get
            Return m_IPAddresses
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property Ports As List(Of PortItem)
        Set(ByVal value As List(Of PortItem))
            m_Ports = value
        End Set
        Get
            Return m_Ports
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property Commands As List(Of SystemCommand)
        Set(ByVal value As List(Of SystemCommand))
            m_Commands = value
        End Set
        Get
            Return m_Commands
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property Feedback As List(Of SystemFeedback)
        Set(ByVal value As List(Of SystemFeedback))
            m_Feedback = value
        End Set
        Get
            Return m_Feedback
        End Get
    End Property

    ''' <summary>
    ''' Marked serializable so the IP address list survives the BinaryFormatter round trip in Clone
    ''' and CloneWithLists, which gives each copy its own item objects.
    ''' </summary>
    <Serializable()>
    Public Class IPAddressItem

        Private m_Name As String
        Private m_IPAddress As String

        Public Overrides Function ToString() As String
            Return m_Name + " (" + m_IPAddress + ")"
        End Function

        <System.ComponentModel.Category("System")> _
        <System.ComponentModel.Description("The Name of the IP address option.")> _
        Public Property Name As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property

        <System.ComponentModel.Description("The IP Address used.")> _
        <System.ComponentModel.Category("System")> _
        Public Property IPAddress As String
            Get
                Return m_IPAddress
            End Get
            Set(ByVal value As String)
                m_IPAddress = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Also serializable for the clone round trip, and a copy gets its own port items.
    ''' </summary>
    <Serializable()> _
Public Class PortItem

        Private m_Name As String
        Private m_PortOrigin As Integer
        Private m_PortDestination As Integer
        Private m_Protocol As Protocol

        ''' <summary>
        ''' Any protocol value other than UDP is shown as TCP.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim PortString As String = m_Name
            If m_Protocol = Protocol.UDP Then
                PortString += " (UDP)"
            Else
                PortString += " (TCP)"
            End If

            ' Both ports are shown only when they differ and the origin is positive: Name
            ' "Control", UDP, origin 5000, destination 6000 gives "Control (UDP) - 5000:6000",
            ' while origin 0 and destination 23 over TCP gives "Control (TCP) - 23".
            If (m_PortOrigin <> m_PortDestination) And m_PortOrigin > 0 Then
                PortString &= " - " & m_PortOrigin & ":" & m_PortDestination
            Else
                PortString &= " - " & m_PortDestination
            End If
            Return PortString
        End Function

        <System.ComponentModel.Category("System")>
        <System.ComponentModel.Description("The Name of the port option.")>
        Public Property Name As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property

        <System.ComponentModel.Description("The communication protocol of the system.")> _
               <System.ComponentModel.Category("System")> _
        Public Property ProtocolUsed As Protocol
            Get
                Return m_Protocol
            End Get
            Set(ByVal value As Protocol)
                m_Protocol = value
            End Set
        End Property


        <System.ComponentModel.Description("The Originating Port for commands sent to the system.")> _
       <System.ComponentModel.Category("System")> _
        Public Property PortOrigin As Integer
            Get
                Return m_PortOrigin
            End Get
            Set(ByVal value As Integer)
                m_PortOrigin = value
            End Set
        End Property


        <System.ComponentModel.Description("The Destination Port for commands sent to the system.")> _
       <System.ComponentModel.Category("System")> _
        Public Property PortDestination As Integer
            Get
                Return m_PortDestination
            End Get
            Set(ByVal value As Integer)
                m_PortDestination = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' TCP is 0, the default value of the backing field, so a new PortItem reports TCP until
    ''' ProtocolUsed is set.
    ''' </summary>
    Public Enum Protocol
        TCP = 0
        UDP = 1
    End Enum

    ''' <summary>
    ''' Orders libraries by Model using String.CompareTo, which is culture-sensitive; an argument
    ''' that is not a SystemLibrary, Nothing included, raises an exception, and a Model of Nothing
    ''' on this instance raises NullReferenceException.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If Not TypeOf obj Is SystemLibrary Then
            Throw New Exception("Object is not SystemLibrary")
        Else
            Dim comp As SystemLibrary = CType(obj, SystemLibrary)

            Return Model.CompareTo(comp.Model)
        End If
    End Function

    Public Overrides Function ToString() As String
        Return Manufacturer + " - " + Model
    End Function

    ''' <summary>
    ''' Linear scan comparing lowercased names that returns the first match in list order or
    ''' Nothing, so when two commands differ only in case the earlier one wins.
    ''' </summary>
    Public Function GetCommand(CommandName As String) As SystemCommand
        For Each Command As SystemCommand In Commands
            If Command.Name.ToLower = CommandName.ToLower Then
                Return Command
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Same case-insensitive, first-match search over the feedback list, returning Nothing when no
    ''' name matches.
    ''' </summary>
    Public Function GetFeedback(FeedbackName As String) As SystemFeedback
        For Each fb As SystemFeedback In Feedback
            If fb.Name.ToLower = FeedbackName.ToLower Then
                Return fb
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Returns the position of the first case-insensitive match, or -1 when absent, so a caller can
    ''' replace the entry at that position in Commands.
    ''' </summary>
    Public Function GetCommandIndex(CommandName As String) As Integer
        For i As Integer = 0 To Commands.Count - 1
            If Commands(i).Name.ToLower = CommandName.ToLower Then
                Return i
            End If
        Next
        Return -1
    End Function


    ''' <summary>
    ''' Produces a deep copy of everything except commands and feedback; the result is typed as
    ''' Object, so callers must cast it to SystemLibrary.
    ''' </summary>
    Public Overridable Function Clone() As Object
        Dim BinFormatter As BinaryFormatter
        Dim BinStream As New MemoryStream()
        BinFormatter = New BinaryFormatter()
        Dim returnObj As SystemLibrary
        Dim savedCommands As List(Of SystemCommand) = Commands
        Dim savedFeedback As List(Of SystemFeedback) = Feedback

        ' Detaching the lists before serializing keeps the commands and feedback out of the
        ' stream, so they are neither copied nor serialized.
        Commands = Nothing
        Feedback = Nothing
        BinFormatter.Serialize(BinStream, Me)
        BinStream.Position = 0
        returnObj = DirectCast(BinFormatter.Deserialize(BinStream), SystemLibrary)
        BinStream.Close()
        BinStream.Dispose()
        ' Reattaching the saved lists leaves this instance as it was before the call.
        Commands = savedCommands
        Feedback = savedFeedback
        ' The copy comes back with Nothing lists, so it receives fresh empty ones, matching the
        ' rule that a library's lists are never Nothing after construction.
        returnObj.Commands = New List(Of SystemCommand)
        returnObj.Feedback = New List(Of SystemFeedback)

        Return returnObj
    End Function

    ''' <summary>
    ''' Follows the same detach, serialize and restore sequence as Clone, then fills the copy's
    ''' empty lists from the saved originals.
    ''' </summary>
    Public Overridable Function CloneWithLists() As Object
        Dim BinFormatter As BinaryFormatter
        Dim BinStream As New MemoryStream()
        BinFormatter = New BinaryFormatter()
        Dim returnObj As SystemLibrary
        Dim savedCommands As List(Of SystemCommand) = Commands
        Dim savedFeedback As List(Of SystemFeedback) = Feedback

        Commands = Nothing
        Feedback = Nothing
        BinFormatter.Serialize(BinStream, Me)
        BinStream.Position = 0
        returnObj = DirectCast(BinFormatter.Deserialize(BinStream), SystemLibrary)
        BinStream.Close()
        BinStream.Dispose()
        Commands = savedCommands
        Feedback = savedFeedback
        returnObj.Commands = New List(Of SystemCommand)
        returnObj.Feedback = New List(Of SystemFeedback)

        ' Iterates the saved references and appends each item's Clone result in original order, so
        ' an index found by GetCommandIndex on the original points to the matching command in the
        ' copy.
        For Each Command As SystemCommand In savedCommands
            returnObj.Commands.Add(Command.Clone())
        Next

        For Each fb As SystemFeedback In savedFeedback
            returnObj.Feedback.Add(fb.Clone())
        Next

        Return returnObj
    End Function

End Class
