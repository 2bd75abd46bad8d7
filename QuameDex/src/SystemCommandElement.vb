''' <summary>
''' Object that holds data for an element within a SystemCommand.
''' </summary>
''' <remarks></remarks>
<Serializable(), System.ComponentModel.DefaultProperty("Value")> _
Public Class SystemCommandElement
    ''' <summary>
    ''' The name of the SystemCommandElement.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Name As String
    ''' <summary>
    ''' The data type of the SystemCommandElement.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DataType As String
    ''' <summary>
    ''' The default value of the SystemCommandElement.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DefaultValue As String
    ''' <summary>
    ''' The minimum value of the SystemCommandElement.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_MinValue As Integer
    ''' <summary>
    ''' The maximum value of the SystemCommandElement.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_MaxValue As Integer
    ''' <summary>
    ''' The units of the SystemCommandElement.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Units As String
    ''' <summary>
    ''' The help text for the SystemCommandElement.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Help As String
    ''' <summary>
    ''' The current value of the SystemCommandElement.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Value As String

    ''' <summary>
    ''' These four fields describe a feedback element, per their property descriptions. They are
    ''' serialized together with the command element fields.
    ''' </summary>
    Private m_Join As Integer
    Private m_OnVal As String
    Private m_OffVal As String
    Private m_Hex As Boolean
    
    ''' <summary>
    ''' Create a new, empty CommandElement.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The name of the SystemCommandElement.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The name of the command data element.")> _
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property
    ''' <summary>
    ''' The help text of the SystemCommandElement.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The help data associated with the command data element.")> _
    Public Property Help() As String
        Get
            Return m_Help
        End Get
        Set(ByVal value As String)
            m_Help = value
        End Set
    End Property
    ''' <summary>
    ''' The data type of the SystemCommandElement.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The data type of the command data element.")> _
    Public Property DataType() As String
        Get
            Return m_DataType
        End Get
        Set(ByVal value As String)
            m_DataType = value
        End Set
    End Property
    ''' <summary>
    ''' The default value of the SystemCommandElement.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The default value of the command data element.")> _
    Public Property DefaultValue() As String
        Get
            ' Stored as given. This class never copies DefaultValue into Value.
            Return m_DefaultValue
        End Get
        Set(ByVal value As String)
            m_DefaultValue = value
        End Set
    End Property
    ''' <summary>
    ''' The minimum value allowed for the SystemCommandElement.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The minimum value of the command data element.")> _
    Public Property MinValue() As Integer
        Get
            ' Stored as given. This class does not compare the limit with MaxValue or with Value.
            Return m_MinValue
        End Get
        Set(ByVal value As Integer)
            m_MinValue = value
        End Set
    End Property
    ''' <summary>
    ''' The maximum value allowed for the SystemCommandElement.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The maximum value of the command data element.")> _
    Public Property MaxValue() As Integer
        Get
            Return m_MaxValue
        End Get
        Set(ByVal value As Integer)
            m_MaxValue = value
        End Set
    End Property
    ''' <summary>
    ''' The units text for the SystemCommandElement.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The units used to describe the command data element.")> _
    Public Property Units() As String
        Get
            Return m_Units
        End Get
        Set(ByVal value As String)
            m_Units = value
        End Set
    End Property
    ''' <summary>
    ''' The current value of the SystemCommandElement.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The value of the command data element.")> _
    Public Property Value() As String
        Get
            ' Value is text while the limits are integers, so any range check must parse it first.
            Return m_Value
        End Get
        Set(ByVal value As String)
            m_Value = value
        End Set
    End Property

    ''' <summary>
    ''' The attributes feed the property grid: Category groups the entry under "Element" and
    ''' Description is the help text shown for it.
    ''' </summary>
    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The value of the feedback element to represent a digital off.")> _
    Public Property OffValue() As String
        Get
            Return m_OffVal
        End Get
        Set(ByVal value As String)
            m_OffVal = value
        End Set
    End Property

    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The value of the feedback element to represent a digital on.")> _
    Public Property OnValue() As String
        Get
            Return m_OnVal
        End Get
        Set(ByVal value As String)
            m_OnVal = value
        End Set
    End Property
    ''' <summary>
    ''' The join number assigned to the feedback element
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("The join number assigned to the feedback element.")> _
    Public Property Join() As Integer
        Get
            ' Defaults to 0 until set.
            Return m_Join
        End Get
        Set(ByVal value As Integer)
            m_Join = value
        End Set
    End Property

    <System.ComponentModel.Category("Element"), System.ComponentModel.Description("Whether the feedback item is capturing a hex value or not.")> _
    Public Property Hex() As Boolean
        Get
            ' Defaults to False until set.
            Return m_Hex
        End Get
        Set(ByVal value As Boolean)
            m_Hex = value
        End Set
    End Property

    ''' <summary>
    ''' A string representation of the SystemCommandElement object.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        ' Controls that display objects through ToString show the element by its name. An unnamed
        ' element yields Nothing.
        Return m_Name
    End Function
End Class
