''' <summary>A folder contains Commands and Feedback Captures that can be bound to a device.</summary>
<Serializable()> _
Public Class SystemFolder
    Implements IComparable

    Private m_Name As String
    Private m_System As String
    ''' <summary>
    ''' Both lists start empty, so a new folder can be filled without a Nothing check; the setters
    ''' replace the list object itself.
    ''' </summary>
    Private m_Commands As New List(Of SystemCommand)
    Private m_Feedback As New List(Of SystemFeedback)
    Private m_Hidden As Boolean = False

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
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

    Public Property System() As String
        Get
            Return m_System
        End Get
        Set(ByVal value As String)
            m_System = value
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

    ''' <summary>Clone the Folder, Commands and Feedback.</summary>
    Public Function Clone() As SystemFolder
        ' The original lists are set aside and swapped for fresh empty ones before
        ' MemberwiseClone, so the copy takes those new lists. The loops then fill them with each
        ' item's own Clone, and restoring the originals afterwards leaves the two folders with
        ' separate lists.
        Dim commands As List(Of SystemCommand) = Me.Commands
        Me.Commands = New List(Of SystemCommand)
        Dim feedback As List(Of SystemFeedback) = Me.Feedback
        Me.Feedback = New List(Of SystemFeedback)
        Dim clonedElement As SystemFolder = DirectCast(Me.MemberwiseClone(), SystemFolder)
        For Each command As SystemCommand In commands
            clonedElement.Commands.Add(command.Clone)
        Next
        For Each fb As SystemFeedback In feedback
            clonedElement.Feedback.Add(fb.Clone)
        Next
        Me.Commands = commands
        Me.Feedback = feedback
        Return clonedElement
    End Function

    ''' <summary>Clone the Folder, Commands and Feedback with their data set elements.</summary>
    Public Function CloneWithDataElements() As SystemFolder
        ' Serializes the whole object graph reachable from this folder and reads it back, so every
        ' referenced object is duplicated rather than shared. Each type in that graph must be
        ' marked Serializable or Serialize throws. Position is reset to 0 so Deserialize reads
        ' from the start.
        Dim oMemoryStream As New Global.System.IO.MemoryStream()
        Dim oBinaryFormatter As New Global.System.Runtime.Serialization. _
     Formatters.Binary.BinaryFormatter()
        Call oBinaryFormatter.Serialize(oMemoryStream, Me)
        oMemoryStream.Position = 0
        Dim clonedElement As SystemFolder = DirectCast( _
           oBinaryFormatter.Deserialize(oMemoryStream), SystemFolder)
        oMemoryStream.Close()
        oMemoryStream.Dispose()
        Return clonedElement
    End Function

    ''' <summary>IComparable implementation to sort lists of this class.</summary>
    Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        ' Orders folders by Name using String.CompareTo, which compares by the current culture.
        ' This folder's Name must not be Nothing, and comparing with any other type throws.
        If Not TypeOf obj Is SystemFolder Then Throw New Exception("Object is not a Folder")
        Dim folder As SystemFolder = CType(obj, SystemFolder)
        Dim result As Integer
        result = Me.Name.CompareTo(folder.Name)
        Return result
    End Function
End Class
