' Broadcasts serialized PipeMessage objects over UDP port 10206 and raises MessageReceived for
' each datagram read back. Construction starts a background thread that creates and binds the
' socket, then starts a receive loop and a write loop that share it. Write serializes on the
' caller's thread and appends bytes to a locked queue, which the writer thread drains in order;
' the string overload can instead send at once. MessageSerializers wraps BinaryFormatter, and
' every read goes through a binder that limits which types may appear, turning any failure into
' Nothing.
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO

Namespace CFPipeMessaging
    Public Class Pipe

        Public Delegate Sub MessageReceivedEventHandler(ByVal theMsg As PipeMessage)
        Private serverThread As Threading.Thread
        Private receiveThread As Threading.Thread
        Private writeThread As Threading.Thread
        Private m_Originator As String
        Private m_Destination As String
        Private WithEvents m_UDPServer As System.Net.Sockets.UdpClient
        ''' <summary>
        ''' The list is both the outgoing FIFO and its own lock object; Write appends, and only
        ''' Writing reads or removes entries.
        ''' </summary>
        Private writeQueue As New List(Of Byte())
        ''' <summary>
        ''' Outgoing datagrams go to the limited broadcast address, so every listener on the local
        ''' segment bound to port 10206 sees them.
        ''' </summary>
        Private endPoint As New IPEndPoint(IPAddress.Broadcast, 10206)
        ''' <summary>
        ''' Receive takes this endpoint ByRef and overwrites it with each sender's address, so after
        ''' the first datagram it no longer holds Any.
        ''' </summary>
        Private rcvPoint As New IPEndPoint(IPAddress.Any, 10206)
        ''' <summary>
        ''' Raised on the receive thread, so handlers run off the UI thread and one slow handler
        ''' delays reading of later datagrams.
        ''' </summary>
        Public Event MessageReceived As MessageReceivedEventHandler
        Public Property Originator() As String
            Get
                Return m_Originator
            End Get
            Set(ByVal value As String)
                m_Originator = value
            End Set
        End Property

        Public Sub New()
            Startup()
        End Sub

        Public Sub New(ByVal origin As String)
            m_Originator = origin
            Startup()
        End Sub

        Private Sub Startup()
            serverThread = New Thread(New ThreadStart(AddressOf StartServer))
            serverThread.IsBackground = True
            serverThread.Start()
        End Sub

        Private Sub StartServer()
            ' The socket is created on this background thread, so until it exists m_UDPServer is
            ' Nothing and an instant Write fails inside its Try.
            m_UDPServer = New UdpClient()
            m_UDPServer.MulticastLoopback = False
            ' ExclusiveAddressUse and ReuseAddress must be set before Bind; together they let
            ' several processes on one machine bind port 10206 at once.
            m_UDPServer.ExclusiveAddressUse = False
            m_UDPServer.EnableBroadcast = True
            m_UDPServer.Client.SetSocketOption(Net.Sockets.SocketOptionLevel.Socket, Net.Sockets.SocketOptionName.ReuseAddress, 1)
            m_UDPServer.Client.Bind(rcvPoint)

            ' The reader and writer start only after Bind, so neither touches an unbound socket.
            receiveThread = New Thread(New ThreadStart(AddressOf Receiving))
            receiveThread.IsBackground = True
            receiveThread.Start()

            writeThread = New Thread(New ThreadStart(AddressOf Writing))
            writeThread.IsBackground = True
            writeThread.Start()
        End Sub

        Public Sub Receiving()
            While True
                Try
                    ' Blocks until a datagram arrives; the loop has no exit condition and ends
                    ' only when the background thread dies with the process.
                    Dim bytesReceived As Byte() = m_UDPServer.Receive(rcvPoint)
                    If bytesReceived.Length = 0 Then Continue While
                    ' DeserializeMessage returns Nothing for bytes it cannot read, and that
                    ' Nothing is still passed to MessageReceived.
                    Dim theMessage As PipeMessage = CType(MessageSerializers.DeserializeMessage(bytesReceived), PipeMessage)
                    RaiseEvent MessageReceived(theMessage)
                Catch ex As Exception
                    ' Any other error shows its text and the loop goes on to the next datagram.
                    MsgBox(ex.ToString)
                    ' Error trying to receive
                    Continue While
                End Try
            End While
        End Sub

        Public Sub Write(ByVal theMsg As PipeMessage)
            ' Serializing before the lock keeps the lock short and lets serialization errors reach
            ' the caller instead of the writer thread.
            Dim theMsgBytes As Byte() = MessageSerializers.SerializeMessage(theMsg)
            SyncLock writeQueue
                writeQueue.Add(theMsgBytes)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Wraps a string in a PipeMessage whose payload is the serialized string and whose
        ''' MessageId is Guid.Empty, so ids do not tell these messages apart.
        ''' </summary>
        Public Sub Write(ByVal msg As String, Optional ByVal Instantly As Boolean = False)
            Dim theMsg As PipeMessage = New PipeMessage
            theMsg.MessageDateTime = Now
            theMsg.MessageId = Guid.Empty
            theMsg.MessageType = GetType(String)
            ' Nothing when the parameterless constructor was used and Originator was never set.
            theMsg.Originator = Originator
            theMsg.Recipient = "JALNEDOR guiDesigner"
            theMsg.SetPayload(msg)
            ' An instant send goes out on the calling thread, skipping the queue, so it can
            ' overtake messages still waiting there; any error is swallowed.
            If Instantly = True Then
                Try
                    Dim theMsgBytes As Byte() = MessageSerializers.SerializeMessage(theMsg)
                    m_UDPServer.Send(theMsgBytes, theMsgBytes.Length, endPoint)
                Catch ex As Exception
                End Try
            Else
                Write(theMsg)
            End If
        End Sub

        Public Sub Writing()
            While True
                Dim head As Byte() = Nothing
                ' Only the head is peeked under the lock; Send runs outside it so callers of Write
                ' are not blocked for the length of a network send.
                SyncLock writeQueue
                    If writeQueue.Count > 0 Then head = writeQueue(0)
                End SyncLock
                If head Is Nothing Then
                    ' Polls every 10 ms while the queue is empty.
                    Thread.Sleep(10)
                    Continue While
                End If
                ' The head is removed after Send returns or fails. A message whose send
                ' fails is dropped and the writer goes on with the next one.
                Try
                    m_UDPServer.Send(head, head.Length, endPoint)
                Catch ex As Exception
                End Try
                SyncLock writeQueue
                    ' Removing index 0 is correct because no other code removes entries, so the
                    ' head is still the one just sent.
                    writeQueue.RemoveAt(0)
                End SyncLock
            End While
        End Sub

        Public Sub Shutdown()
        End Sub

    End Class

    ''' <summary>
    ''' Serializable envelope whose payload stays a byte array, so the message and its content are
    ''' serialized in two separate passes.
    ''' </summary>
    <Serializable()> Public Class PipeMessage
        Implements IMessage
        Private _messageId As Guid
        Private _originator As String
        Private _recipient As String
        Private _messageDateTime As Date
        ''' <summary>
        ''' A Type field; reading it back depends on the binder admitting
        ''' System.UnitySerializationHolder.
        ''' </summary>
        Private _messageType As Type
        Private _payload As Byte()

        Public Property MessageId() As Guid Implements IMessage.MessageId
            Get
                Return _messageId
            End Get
            Set(ByVal value As Guid)
                _messageId = value
            End Set
        End Property

        Public Property Originator() As String Implements IMessage.Originator
            Get
                Return _originator
            End Get
            Set(ByVal value As String)
                _originator = value
            End Set
        End Property

        Public Property Recipient() As String Implements IMessage.Recipient
            Get
                Return _recipient
            End Get
            Set(ByVal value As String)
                _recipient = value
            End Set
        End Property

        Public Property MessageDateTime() As Date Implements IMessage.MessageDateTime
            Get
                Return _messageDateTime
            End Get
            Set(ByVal value As Date)
                _messageDateTime = value
            End Set
        End Property

        Public Property MessageType() As Type Implements IMessage.MessageType
            Get
                Return _messageType
            End Get
            Set(ByVal value As Type)
                _messageType = value
            End Set
        End Property

        Public Property Payload() As Byte() Implements IMessage.Payload
            Get
                Return _payload
            End Get
            Set(ByVal value As Byte())
                _payload = value
            End Set
        End Property

        Public Sub SetPayload(ByVal anObj As Object)
            _payload = MessageSerializers.SerializeObject(anObj)
        End Sub

        ''' <summary>
        ''' Goes through the same binder as messages, so a payload of a disallowed type, or a
        ''' payload that was never set, yields Nothing.
        ''' </summary>
        Public Function GetPayload() As Object
            Return CFPipeMessaging.MessageSerializers.DeserializeObject(_payload)
        End Function

        Public Sub New()

        End Sub

        Public Sub New(ByVal messageId As Guid, ByVal originator As String, ByVal recipient As String, ByVal messageDateTime As Date, ByVal messageType As Type, ByVal payload As Byte())
            _messageId = messageId
            _originator = originator
            _recipient = recipient
            _messageDateTime = messageDateTime
            _messageType = messageType
            _payload = payload
        End Sub

    End Class

    ''' <summary>
    ''' Convenience class for serialization of messages and objects
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class MessageSerializers

        Private NotInheritable Class MessageBinder
            Inherits Global.System.Runtime.Serialization.SerializationBinder

            ''' <summary>
            ''' Assembly names are compared by simple name only, ignoring version and key, so a
            ''' sender built against a different version still binds.
            ''' </summary>
            Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
                Dim simpleName As String = New Global.System.Reflection.AssemblyName(assemblyName).Name
                Dim ownAssembly As Global.System.Reflection.Assembly = GetType(MessageSerializers).Assembly
                Dim coreAssembly As Global.System.Reflection.Assembly = GetType(Object).Assembly
                Dim resolved As Type = Nothing
                If String.Equals(simpleName, ownAssembly.GetName().Name, StringComparison.OrdinalIgnoreCase) Then
                    ' Any type from this assembly is accepted; an unknown name gives Nothing and
                    ' so the exception below.
                    resolved = ownAssembly.GetType(typeName, False)
                ElseIf String.Equals(simpleName, coreAssembly.GetName().Name, StringComparison.OrdinalIgnoreCase) Then
                    resolved = coreAssembly.GetType(typeName, False)
                    ' From the core library only primitives, String, Date, Decimal, TimeSpan, Guid
                    ' and the holder used for Type values pass; a List(Of String) in a payload,
                    ' for example, throws here and the caller gets Nothing.
                    If resolved IsNot Nothing AndAlso Not (resolved.IsPrimitive OrElse resolved Is GetType(String) OrElse resolved Is GetType(Date) OrElse resolved Is GetType(Decimal) OrElse resolved Is GetType(TimeSpan) OrElse resolved Is GetType(Guid) OrElse typeName = "System.UnitySerializationHolder") Then
                        resolved = Nothing
                    End If
                End If
                If resolved Is Nothing Then
                    ' Types from any third assembly also end here, since resolved is still
                    ' Nothing.
                    Throw New Global.System.Runtime.Serialization.SerializationException("Unexpected type in message: " & typeName)
                End If
                Return resolved
            End Function
        End Class

        ''' <summary>
        ''' No binder is set when writing, so any serializable graph is written, even if the reading
        ''' side will refuse it.
        ''' </summary>
        Public Shared Function SerializeMessage(ByVal message As IMessage) As Byte()
            Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            Dim ms As New IO.MemoryStream()
            bf.Serialize(ms, message)
            Return ms.ToArray()
        End Function

        Public Shared Function DeserializeMessage(ByVal bMessage As Byte()) As IMessage
            Dim message As IMessage
            Try
                Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                bf.Binder = New MessageBinder()
                Dim ms As New IO.MemoryStream(bMessage)
                ' A stream that is not an IMessage fails the DirectCast; that error and any binder
                ' or format error are caught and returned as Nothing.
                message = DirectCast(bf.Deserialize(ms), IMessage)
            Catch ex As System.Exception
                Return Nothing
            End Try
            Return message
        End Function

        Public Shared Function SerializeObject(ByVal item As Object) As Byte()
            Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            Dim ms As New IO.MemoryStream()
            bf.Serialize(ms, item)
            Return ms.ToArray()
        End Function

        Public Shared Function DeserializeObject(ByVal bObject As Byte()) As Object
            Dim theObject As Object
            Try
                Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                bf.Binder = New MessageBinder()
                ' A Nothing array makes the MemoryStream constructor throw, which is caught, so
                ' DeserializeObject(Nothing) returns Nothing.
                Dim ms As New IO.MemoryStream(bObject)
                theObject = bf.Deserialize(ms)
            Catch ex As System.Exception
                Return Nothing
            End Try
            Return theObject
        End Function

    End Class
End Namespace
