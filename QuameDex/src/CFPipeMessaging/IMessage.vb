Namespace CFPipeMessaging
''' <summary>
''' Defines the interface of all messages.
''' </summary>
''' <remarks>
''' This interface IS the contract between the various entities.
''' </remarks>
Public Interface IMessage

    ''' <summary>
    ''' Gets or sets the message ID.
    ''' </summary>
    Property MessageId As Guid

    ''' <summary>
    ''' Gets or sets the sender information. Defaults to anonymous.
    ''' </summary>
    Property Originator As String

    ''' <summary>
    ''' Gets or sets the recepient (Default = All).
    ''' </summary>
    Property Recipient As String

    ''' <summary>
    ''' Gets or sets the time message was sent.
    ''' </summary>
    Property MessageDateTime As DateTime

    ''' <summary>
    ''' Gets or sets the message type.
    ''' </summary>
    Property MessageType As Type

    ''' <summary>
    ''' Gets or sets the payload.
    ''' </summary>
    Property Payload As Byte()

End Interface
End Namespace
