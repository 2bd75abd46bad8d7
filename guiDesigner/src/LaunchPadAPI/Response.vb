Namespace LaunchPadAPI
''' <summary>
''' Body of a LaunchPad reply. The callers read only the status code and content of the response.
''' </summary>
Public Class Response
#Region "Properties"
    Public Property status As String
    Public Property message As String
#End Region
End Class
End Namespace
