Namespace API
''' <summary>
''' Record for a device that holds a license. db_id and reg_code are strings, so nothing checks them
''' as numbers.
''' </summary>
Public Class DeviceLicensed
#Region "Properties"
    Public Property db_id As String
    Public Property date_added As String
    Public Property last_mod As String
    Public Property uuid As String
    Public Property device_name As String
    Public Property reg_code As String
#End Region

#Region "Methods"

#End Region
End Class
End Namespace
