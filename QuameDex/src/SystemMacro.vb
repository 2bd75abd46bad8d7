' Holds a named macro made of a list of commands and a list of integer delays, sortable by name.
' Two copy methods use a BinaryFormatter round trip: Clone deep-copies only the name and delays,
' while CloneWithCommands copies the whole object graph, commands included.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
<Serializable()> _
<DefaultProperty("Value")> _
Public Class SystemMacro
    Implements IComparable

    Private m_Name As String
    Private m_Commands As New List(Of SystemCommand)
    Private m_Delays As New List(Of Integer)

    <Category("Macro"), Description("The name of the Macro.")> _
    Public Property Name As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property


    <Browsable(False)> _
    Public Property Commands As List(Of SystemCommand)
        Set(ByVal value As List(Of SystemCommand))
            m_Commands = value
        End Set
        Get
            Return m_Commands
        End Get
    End Property

    <Browsable(False)> _
    Public Property Delays As List(Of Integer)
        Set(ByVal value As List(Of Integer))
            m_Delays = value
        End Set
        Get
            Return m_Delays
        End Get
    End Property

    ''' <summary>
    ''' Orders macros by Name with culture-sensitive String.CompareTo; anything that is not a
    ''' SystemMacro, Nothing included, raises an exception.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If Not TypeOf obj Is SystemMacro Then
            Throw New Exception("Object is not Macro")
        Else
            Dim comp As SystemMacro = CType(obj, SystemMacro)

            Return Name.CompareTo(comp.Name)
        End If
    End Function

    Public Function Clone() As SystemMacro
        Dim BinFormatter As BinaryFormatter
        Dim BinStream As New MemoryStream()
        BinFormatter = New BinaryFormatter()
        Dim ClonedMacro As SystemMacro
        Dim OldCommands As List(Of SystemCommand) = Commands

        ' Detaching the commands keeps them out of the stream, so only Name and Delays are copied,
        ' and adding or removing commands through either macro afterwards affects both.
        Commands = Nothing
        BinFormatter.Serialize(BinStream, Me)
        BinStream.Position = 0
        ClonedMacro = DirectCast(BinFormatter.Deserialize(BinStream), SystemMacro)
        BinStream.Close()
        BinStream.Dispose()

        'The clone shares the original command list by reference.
        ClonedMacro.Commands = OldCommands

        'Rebind the original command list
        Commands = OldCommands
        Return ClonedMacro
    End Function

    ''' <summary>
    ''' Serializes the whole macro, so every SystemCommand in the list must be serializable or
    ''' Serialize throws; the copy owns independent command and delay lists.
    ''' </summary>
    Public Function CloneWithCommands() As SystemMacro
        Dim BinFormatter As BinaryFormatter
        Dim BinStream As New MemoryStream()
        BinFormatter = New BinaryFormatter()

        BinFormatter.Serialize(BinStream, Me)
        BinStream.Position = 0
        Dim ClonedMacro As SystemMacro = DirectCast(BinFormatter.Deserialize(BinStream), SystemMacro)
        BinStream.Close()
        BinStream.Dispose()

        Return ClonedMacro
    End Function


End Class
