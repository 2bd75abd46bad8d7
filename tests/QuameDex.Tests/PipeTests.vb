Imports System.Net.Sockets
Imports System.Threading
Imports QuameDex.CFPipeMessaging
Imports Xunit

''' <summary>A payload type from outside QuameDex, which the binder refuses.</summary>
<Serializable()>
Public Class ForeignPayload
    Public Text As String = "x"
End Class

''' <summary>Messages between the designer and its plug-ins over UDP port 10206.</summary>
Public Class PipeTests
    Private Shared Function NewMessage(payload As Object) As PipeMessage
        Dim msg As New PipeMessage(Guid.NewGuid, "tester", "guiDesigner", New Date(2024, 5, 6, 7, 8, 9), GetType(String), Nothing)
        msg.SetPayload(payload)
        Return msg
    End Function

    <Fact>
    Public Sub Message_RoundTrips_WithPayload()
        Dim msg As PipeMessage = NewMessage("hello")
        Dim back As PipeMessage = DirectCast(MessageSerializers.DeserializeMessage(MessageSerializers.SerializeMessage(msg)), PipeMessage)
        Assert.Equal(msg.MessageId, back.MessageId)
        Assert.Equal("tester", back.Originator)
        Assert.Equal("guiDesigner", back.Recipient)
        Assert.Equal(msg.MessageDateTime, back.MessageDateTime)
        Assert.Equal(GetType(String), back.MessageType)
        Assert.Equal("hello", back.GetPayload())
    End Sub

    <Fact>
    Public Sub Binder_AllowsOwnTypes_RefusesOthers()
        Dim tok As Token = DirectCast(NewMessage(New Token("room", "1", False)).GetPayload(), Token)
        Assert.Equal("room", tok.Name)
        Assert.False(tok.Persist)
        Assert.Null(NewMessage(New Collections.ArrayList From {1}).GetPayload())
        Assert.Null(NewMessage(New ForeignPayload).GetPayload())
        Assert.Null(MessageSerializers.DeserializeMessage(MessageSerializers.SerializeObject(New ForeignPayload)))
    End Sub

    <Fact>
    Public Sub Pipe_RaisesMessageReceived_ForDatagram_AndWriterGoesOnAfterAFailedSend()
        Dim pipe As New Pipe("test")
        Dim got As PipeMessage = Nothing
        Dim arrived As New ManualResetEvent(False)
        AddHandler pipe.MessageReceived, Sub(m As PipeMessage)
                                             got = m
                                             arrived.Set()
                                         End Sub
        Dim msg As PipeMessage = NewMessage("ping")
        Dim data As Byte() = MessageSerializers.SerializeMessage(msg)
        Try
            ' The pipe binds on a background thread, so the datagram is repeated until it is heard.
            Using sender As New UdpClient()
                For i As Integer = 1 To 50
                    sender.Send(data, data.Length, "127.0.0.1", 10206)
                    If arrived.WaitOne(100) Then Exit For
                Next
            End Using
            Assert.NotNull(got)
            Assert.Equal(msg.MessageId, got.MessageId)
            Assert.Equal("ping", got.GetPayload())
            ' A datagram over UDP's size limit can't be sent; the message after it still leaves the queue.
            Dim queue = DirectCast(GetType(Pipe).GetField("writeQueue", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pipe), List(Of Byte()))
            pipe.Write(NewMessage(New String("x"c, 70000)))
            pipe.Write("after")
            For i As Integer = 1 To 100
                SyncLock queue
                    If queue.Count = 0 Then Exit For
                End SyncLock
                Thread.Sleep(50)
            Next
            Assert.Empty(queue)
        Finally
            pipe.Shutdown()
        End Try
    End Sub
End Class
