''' <summary>
''' The class that holds the representation of a SystemFeedback.
''' </summary>
''' <remarks></remarks>
<Serializable()> _
<System.ComponentModel.DefaultProperty("Value")> Public Class SystemFeedback : Implements IComparable
    ''' <summary>
    ''' The name of the SystemFeedback.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Name As String
    ''' <summary>
    ''' The value of the SystemFeedback. In the format of a regular expression.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Value As String
    ''' <summary>
    ''' The description of the SystemFeedback.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Description As String
    ''' <summary>
    ''' The name of the system that the SystemFeedback belongs to.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_System As String
    ''' <summary>
    ''' The SystemLibrary object that represents the system the SystemFeedback belongs to.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SystemLib As SystemLibrary
    ''' <summary>
    ''' The dynamic list containing the SystemFeedback elements.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Elements As New List(Of Object)
    ''' <summary>
    ''' The list join number that returns the full captured SystemFeedback data.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ListJoin As Integer
    ''' <summary>
    ''' Whether the SystemFeedback is hidden or not.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Hidden As Boolean = False
    ''' <summary>
    ''' The name of the Folder the feedback belongs to.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_FolderName As String

    ''' <summary>
    ''' List holds a list join number; Disabled (0) means the feedback fills no list.
    ''' </summary>
    Public Enum ListType
        Disabled = 0
    End Enum

    ''' <summary>
    ''' Handlers get the feedback and its previous name. The new name is read from the object
    ''' itself.
    ''' </summary>
    Public Delegate Sub NameChangedEvent(ByVal theSystem As SystemFeedback, ByVal oldName As String)

    ''' <summary>
    ''' Handlers are kept in the non-serialized Events list rather than a delegate field, so Clone
    ''' and other serialization never copy subscribers.
    ''' </summary>
    Public Custom Event NameChanged As NameChangedEvent
        AddHandler(ByVal value As NameChangedEvent)
            Events.AddHandler("NameChanged", value)
        End AddHandler
        RemoveHandler(ByVal value As NameChangedEvent)
            Events.RemoveHandler("NameChanged", value)
        End RemoveHandler
        RaiseEvent(ByVal theSystem As SystemFeedback, ByVal oldName As String)
            Dim handler As NameChangedEvent = DirectCast(Events("NameChanged"), NameChangedEvent)
            If handler IsNot Nothing Then
                handler.Invoke(theSystem, oldName)
            End If
        End RaiseEvent
    End Event

    <System.NonSerialized> Private Events As New System.ComponentModel.EventHandlerList
    ''' <summary>
    ''' Field initializers do not run on deserialization, so the handler list is rebuilt here before
    ''' the copy can add or raise handlers.
    ''' </summary>
    <System.Runtime.Serialization.OnDeserializing()> _
    Private Sub OnDeserializing(ByVal context As System.Runtime.Serialization.StreamingContext)
        Events = New System.ComponentModel.EventHandlerList
    End Sub

    ''' <summary>
    ''' The name of the SystemFeedback.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Feedback"), System.ComponentModel.Description("The name of the feedback object.")> _
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            Dim oldName As String = m_Name
            m_Name = value
            ' Raised on every assignment, even with an unchanged name, after m_Name holds the new
            ' value.
            RaiseEvent NameChanged(Me, oldName)
        End Set
    End Property
    ''' <summary>
    ''' The value of the SystemFeedback. An expression string.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Feedback"), System.ComponentModel.Description("The value of the feedback regex.")> _
    Public Property Value() As String
        Get
            Return m_Value
        End Get
        Set(ByVal value As String)
            m_Value = value
        End Set
    End Property
    ''' <summary>
    ''' The description of the SystemFeedback.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Feedback"), System.ComponentModel.Description("A description of the regex.")> _
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property
    ''' <summary>
    ''' The name of the Folder the feedback belongs to.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Feedback"), System.ComponentModel.Description("The folder a feedback belongs to.")> _
    Public Property FolderName() As String
        Get
            Return m_FolderName
        End Get
        Set(ByVal value As String)
            m_FolderName = value
        End Set
    End Property
    ''' <summary>
    ''' The list join of the SystemFeedback.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Feedback"), System.ComponentModel.Description("The list join target of the feedback object.")> _
    Public Property List() As Integer
        Get
            ' Defaults to 0 until set.
            Return m_ListJoin
        End Get
        Set(ByVal value As Integer)
            m_ListJoin = value
        End Set
    End Property
    ''' <summary>
    ''' Whether the SystemFeedback is hidden or not.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Feedback"), System.ComponentModel.Description("If the feedback item should be hidden from viewing/editing.")> _
    Public Property Hidden() As Boolean
        Get
            Return m_Hidden
        End Get
        Set(ByVal value As Boolean)
            m_Hidden = value
        End Set
    End Property
    ''' <summary>
    ''' The name of the system the SystemFeedback belongs to.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Feedback"), System.ComponentModel.Browsable(False), System.ComponentModel.Description("The system the feedback is assigned to.")> _
    Public Property System() As String
        Get
            Return m_System
        End Get
        Set(ByVal value As String)
            m_System = value
        End Set
    End Property
    ''' <summary>
    ''' The SystemLibrary object that represents the system the SystemFeedback belongs to.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Feedback"), System.ComponentModel.Browsable(False), System.ComponentModel.Description("The system the feedback is assigned to.")> _
    Public Property SystemLibrary() As SystemLibrary
        Get
            Return m_SystemLib
        End Get
        Set(ByVal value As SystemLibrary)
            m_SystemLib = value
        End Set
    End Property
    ''' <summary>
    ''' The dynamic list containing the SystemFeedback elements.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Feedback"), System.ComponentModel.Browsable(False), System.ComponentModel.Description("The data elements that make up the feedback.")> _
    Public Property DataElements() As List(Of Object)
        Get
            ' Starts as an empty list, and the setter accepts any list, including Nothing. Entries
            ' are untyped, and each must be serializable for Clone to succeed.
            Return m_Elements
        End Get
        Set(ByVal value As List(Of Object))
            m_Elements = value
        End Set
    End Property
    ''' <summary>
    ''' Returns -1 if this feedback is less than the passed feedback.
    ''' Return 1 if that feedback is greater than this feedback.
    ''' Return 0 if the two feedbacks are equal.
    ''' This allows arrays of feedbacks to be sorted using the Array.Sort() and Array.BinarySearch() functions.
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If Not TypeOf obj Is SystemFeedback Then
            Throw New System.Exception("Object is not Feedback")
        End If
        Dim theFB As SystemFeedback = DirectCast(obj, SystemFeedback)
        ' Orders by Name alone with a culture-sensitive comparison. This instance's Name must not
        ' be Nothing, while a Nothing name on the other side sorts first.
        Return Me.Name.CompareTo(theFB.Name)
    End Function
    ''' <summary>
    ''' Copy an instance of a feedback and return it as a new feedback.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As SystemFeedback
        ' Deep copy through binary serialization. DataElements are copied with it, but NameChanged
        ' handlers are not.
        Dim newFeedback As SystemFeedback
        Dim MemStream As New IO.MemoryStream
        Dim FbFormat As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        ' The library is detached during Serialize so it is not serialized along with the
        ' feedback. Afterwards both objects get back the same library reference. If Serialize
        ' throws, this instance still gets its SystemLibrary and FolderName back.
        Dim currentSystemLibrary As SystemLibrary = Me.SystemLibrary
        Me.SystemLibrary = Nothing
        Dim currentFolder As String = Me.FolderName
        Me.FolderName = Nothing
        Try
            FbFormat.Serialize(MemStream, Me)
        Finally
            Me.SystemLibrary = currentSystemLibrary
            Me.FolderName = currentFolder
        End Try
        ' Rewind so Deserialize reads from the start of what was just written.
        MemStream.Position = 0
        newFeedback = DirectCast(FbFormat.Deserialize(MemStream), SystemFeedback)
        MemStream.Close()
        MemStream.Dispose()
        newFeedback.SystemLibrary = currentSystemLibrary
        newFeedback.FolderName = currentFolder
        Return newFeedback
    End Function
End Class
