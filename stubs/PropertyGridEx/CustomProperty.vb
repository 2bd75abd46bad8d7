' Stand-in for the PropertyGridEx control library: one row of the grid. Written from the program's
' callers alone: frmAdvancedActions, frmFeedbackProperties, frmGestureProperties and
' frmSystemPropertiesNew.
Imports System.ComponentModel

Namespace PropertyGridEx

    Public Class CustomProperty

        Public Sub New(name As String, value As Object, isReadOnly As Boolean, category As String, description As String, visible As Boolean)
            Me.Name = name
            Me.Value = value
            Me.IsReadOnly = isReadOnly
            Me.Category = category
            Me.Description = description
            Me.Visible = visible
        End Sub

        Public Property Name As String
        Public Property Value As Object
        Public Property Category As String
        Public Property Description As String
        Public Property IsReadOnly As Boolean
        Public Property Visible As Boolean
        ''' <summary>The value a reset returns to; a row holding another value shows in bold.</summary>
        Public Property DefaultValue As Object
        ''' <summary>The row's type when set; otherwise the type of Value.</summary>
        Public Property DefaultType As Type
        Public Property Tag As Object
        Public Property Choices As CustomChoices
        ''' <summary>A list whose DisplayMember values are offered; Value holds the chosen one.</summary>
        Public Property Datasource As Object
        Public Property DisplayMember As String
        Public Property ValueMember As String
        Public Property CustomTypeConverter As TypeConverter

        ''' <summary>
        ''' The ValueMember of the Datasource entry whose DisplayMember matches Value; Nothing without
        ''' a Datasource or a match.
        ''' </summary>
        Public ReadOnly Property SelectedValue As Object
            Get
                If Datasource Is Nothing Then Return Nothing
                For Each entry As Object In CType(Datasource, IEnumerable)
                    If Convert.ToString(MemberOf(entry, DisplayMember)) = Convert.ToString(Value) Then Return MemberOf(entry, ValueMember)
                Next
                Return Nothing
            End Get
        End Property

        Private Shared Function MemberOf(entry As Object, member As String) As Object
            If String.IsNullOrEmpty(member) Then Return entry
            Return TypeDescriptor.GetProperties(entry)(member).GetValue(entry)
        End Function

        Private Function Converter() As TypeConverter
            If CustomTypeConverter IsNot Nothing Then Return CustomTypeConverter
            If Choices IsNot Nothing Then Return New ChoicesConverter(Choices)
            If Datasource IsNot Nothing Then
                Dim shown As New ArrayList
                For Each entry As Object In CType(Datasource, IEnumerable)
                    shown.Add(MemberOf(entry, DisplayMember))
                Next
                Return New ChoicesConverter(shown)
            End If
            Return TypeDescriptor.GetConverter(PropertyType())
        End Function

        Private Function PropertyType() As Type
            If DefaultType IsNot Nothing Then Return DefaultType
            If Value IsNot Nothing Then Return Value.GetType()
            Return GetType(String)
        End Function

        ''' <summary>
        ''' How the grid sees a row; PropertyValueChanged hands it out as e.ChangedItem.PropertyDescriptor.
        ''' </summary>
        Public Class CustomPropertyDescriptor
            Inherits PropertyDescriptor

            Private m_Property As Global.PropertyGridEx.CustomProperty

            Public Sub New(row As Global.PropertyGridEx.CustomProperty)
                MyBase.New(row.Name, New Attribute() {New CategoryAttribute(row.Category), New DescriptionAttribute(row.Description)})
                m_Property = row
            End Sub

            Public ReadOnly Property CustomProperty As Global.PropertyGridEx.CustomProperty
                Get
                    Return m_Property
                End Get
            End Property

            Public Overrides ReadOnly Property DisplayName As String
                Get
                    Return m_Property.Name
                End Get
            End Property

            Public Overrides ReadOnly Property Category As String
                Get
                    Return m_Property.Category
                End Get
            End Property

            Public Overrides ReadOnly Property Description As String
                Get
                    Return m_Property.Description
                End Get
            End Property

            Public Overrides ReadOnly Property ComponentType As Type
                Get
                    Return GetType(CustomPropertyObject)
                End Get
            End Property

            Public Overrides ReadOnly Property IsReadOnly As Boolean
                Get
                    Return m_Property.IsReadOnly
                End Get
            End Property

            Public Overrides ReadOnly Property PropertyType As Type
                Get
                    Return m_Property.PropertyType()
                End Get
            End Property

            Public Overrides ReadOnly Property Converter As TypeConverter
                Get
                    Return m_Property.Converter()
                End Get
            End Property

            ' The component is ignored: the value lives in the row.
            Public Overrides Function GetValue(component As Object) As Object
                Return m_Property.Value
            End Function

            Public Overrides Sub SetValue(component As Object, value As Object)
                m_Property.Value = value
                OnValueChanged(component, EventArgs.Empty)
            End Sub

            Public Overrides Function CanResetValue(component As Object) As Boolean
                Return ShouldSerializeValue(component)
            End Function

            Public Overrides Sub ResetValue(component As Object)
                SetValue(component, m_Property.DefaultValue)
            End Sub

            Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
                Return m_Property.DefaultValue IsNot Nothing AndAlso Not Object.Equals(m_Property.Value, m_Property.DefaultValue)
            End Function
        End Class

        ''' <summary>
        ''' Offers a fixed list of values as the drop-down; typed text becomes the listed value it
        ''' spells, or stays text.
        ''' </summary>
        Private Class ChoicesConverter
            Inherits TypeConverter

            Private m_Values As ICollection

            Public Sub New(values As ICollection)
                m_Values = values
            End Sub

            Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
                Return New StandardValuesCollection(m_Values)
            End Function

            Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
                Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
            End Function

            Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
                If Not TypeOf value Is String Then Return MyBase.ConvertFrom(context, culture, value)
                For Each v As Object In m_Values
                    If ConvertToString(context, culture, v) = CStr(value) Then Return v
                Next
                Return value
            End Function
        End Class
    End Class

End Namespace
