Namespace API
''' <summary>
''' Record for a device without a license. It has no db_id or reg_code, only details that describe
''' the device.
''' </summary>
Public Class DeviceUnlicensed
#Region "Properties"
    Public Property date_added As String
    Public Property uuid As String
    Public Property device_name As String
    Public Property platform As String
    Public Property version As String
    Public Property model As String
    Public Property resolution As String
#End Region

#Region "Methods"

#End Region
End Class
End Namespace
