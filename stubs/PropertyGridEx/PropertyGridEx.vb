' Stand-in for the PropertyGridEx control library (a PropertyGrid that shows a list of properties
' built at run time). Written from the program's callers alone: frmAdvancedActions,
' frmFeedbackProperties, frmGestureProperties and frmSystemPropertiesNew.
Imports System.ComponentModel

Namespace PropertyGridEx

    ''' <summary>
    ''' While ShowCustomProperties is True the grid shows and edits the rows in Item. Edits go through
    ''' the base grid, so its PropertyValueChanged event fires as usual.
    ''' </summary>
    Public Class PropertyGridEx
        Inherits PropertyGrid

        Private m_Item As New CustomPropertyCollection
        Private m_ShowCustomProperties As Boolean = False
        Private m_DocCommentImage As Image

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Item As CustomPropertyCollection
            Get
                Return m_Item
            End Get
        End Property

        Public Property ShowCustomProperties As Boolean
            Get
                Return m_ShowCustomProperties
            End Get
            Set(value As Boolean)
                m_ShowCustomProperties = value
                If value Then SelectedObject = New CustomPropertyObject(m_Item)
            End Set
        End Property

        ''' <summary>
        ''' Rebuilds the rows from Item, so added, cleared, renamed or hidden rows show.
        ''' </summary>
        Public Overrides Sub Refresh()
            If m_ShowCustomProperties Then SelectedObject = New CustomPropertyObject(m_Item)
            MyBase.Refresh()
        End Sub

        ' The grid's own help pane holds two plain labels: the title above the description.
        Public ReadOnly Property DocCommentTitle As Label
            Get
                Return DocLabels()(0)
            End Get
        End Property

        Public ReadOnly Property DocCommentDescription As Label
            Get
                Return DocLabels()(1)
            End Get
        End Property

        ''' <summary>
        ''' Shown at the right of the description label.
        ''' </summary>
        Public Property DocCommentImage As Image
            Get
                Return m_DocCommentImage
            End Get
            Set(value As Image)
                m_DocCommentImage = value
                DocCommentDescription.ImageAlign = ContentAlignment.MiddleRight
                DocCommentDescription.Image = value
            End Set
        End Property

        Public ReadOnly Property ToolStrip As ToolStrip
            Get
                Return ChildControls(Of ToolStrip)(Me).FirstOrDefault()
            End Get
        End Property

        Private Function DocLabels() As List(Of Label)
            Return ChildControls(Of Label)(Me).Where(Function(l) Not TypeOf l Is LinkLabel).OrderBy(Function(l) l.Top).ToList()
        End Function

        Private Shared Iterator Function ChildControls(Of T As Control)(parent As Control) As IEnumerable(Of T)
            For Each c As Control In parent.Controls
                If TypeOf c Is T Then Yield DirectCast(c, T)
                For Each child In ChildControls(Of T)(c)
                    Yield child
                Next
            Next
        End Function
    End Class

    Public Class CustomPropertyCollection
        Inherits ObjectModel.Collection(Of CustomProperty)

        ''' <summary>
        ''' Adds a row and returns its index.
        ''' </summary>
        Public Overloads Function Add(name As String, value As Object, isReadOnly As Boolean, category As String, description As String, visible As Boolean) As Integer
            Add(New CustomProperty(name, value, isReadOnly, category, description, visible))
            Return Count - 1
        End Function
    End Class

    ''' <summary>
    ''' The values offered in a row's drop-down list, sorted when isSorted is True.
    ''' </summary>
    Public Class CustomChoices
        Inherits ArrayList

        Public Sub New(values As Array, isSorted As Boolean)
            MyBase.New(values)
            If isSorted Then Sort()
        End Sub
    End Class

    ''' <summary>
    ''' The object given to the grid: it describes the visible rows of Item as its properties.
    ''' </summary>
    Friend Class CustomPropertyObject
        Implements ICustomTypeDescriptor

        Private m_Items As CustomPropertyCollection

        Public Sub New(items As CustomPropertyCollection)
            m_Items = items
        End Sub

        Public Function GetProperties(attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return New PropertyDescriptorCollection(m_Items.Where(Function(p) p.Visible).Select(Function(p) New CustomProperty.CustomPropertyDescriptor(p)).ToArray())
        End Function

        Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return GetProperties(Nothing)
        End Function

        Public Function GetPropertyOwner(pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
            Return Me
        End Function

        Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
            Return TypeDescriptor.GetAttributes(Me, True)
        End Function

        Public Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
            Return TypeDescriptor.GetClassName(Me, True)
        End Function

        Public Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
            Return Nothing
        End Function

        Public Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
            Return TypeDescriptor.GetConverter(Me, True)
        End Function

        Public Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
            Return Nothing
        End Function

        Public Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
            Return Nothing
        End Function

        Public Function GetEditor(editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
            Return TypeDescriptor.GetEditor(Me, editorBaseType, True)
        End Function

        Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return EventDescriptorCollection.Empty
        End Function

        Public Function GetEvents(attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return EventDescriptorCollection.Empty
        End Function
    End Class

End Namespace
