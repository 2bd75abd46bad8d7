Namespace API
''' <summary>
''' Plain data record for a customer account. date_added and last_mod are held as strings, so no
''' date parsing or checking happens here.
''' </summary>
Public Class Customer
#Region "Properties"
    Public Property customer_id As String
    Public Property first_name As String
    Public Property last_name As String
    Public Property email As String
    Public Property company_name As String
    Public Property country_code As String
    Public Property website As String
    Public Property date_added As String
    Public Property last_mod As String
    Public Property license_credits As Integer
#End Region

#Region "Methods"

#End Region
End Class
End Namespace
