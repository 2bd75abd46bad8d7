' Calls a JSON REST API using HTTP Basic credentials. Authenticate, DevicesLicensed and
' DevicesUnlicensed each get a new client from SetupConnection, send a GET to a fixed resource,
' and return the RestResponse. The response's Data holds the deserialized Customer or device list.
' Clients and requests are never reused between calls.
Imports RestSharp
Imports RestSharp.Authenticators
Imports System.Net

Namespace API
Module Methods

    Private BaseUrl As String = "https://www.vendor.example/api/v1/"

    ''' <summary>
    ''' Returns the response without checking its status, so callers must inspect it. Passing
    ''' Nothing for either argument makes SetupConnection fall back to the stored settings.
    ''' </summary>
    Public Function Authenticate(Optional ByVal username As String = Nothing, Optional ByVal token As String = Nothing) As RestResponse(Of Customer)
        Dim restClient As Object = SetupConnection(username, token)
        Dim request As New RestRequest()
            request.RequestFormat = DataFormat.Json

        request = New RestRequest
        request.Method = Method.GET
        request.RequestFormat = DataFormat.Json

        request.Resource = "/auth"
        Return restClient.Execute(Of Customer)(request)

    End Function

    Public Function DevicesLicensed(Optional ByVal username As String = Nothing, Optional ByVal token As String = Nothing) As RestResponse(Of List(Of DeviceLicensed))
        Dim restClient As Object = SetupConnection(username, token)
        Dim request As New RestRequest()
            request.RequestFormat = DataFormat.Json

            request = New RestRequest
            request.Method = Method.GET
            request.RequestFormat = DataFormat.Json

            request.Resource = "/devices/licensed"
            Return restClient.Execute(Of List(Of DeviceLicensed))(request)

    End Function

    Public Function DevicesUnlicensed(Optional ByVal username As String = Nothing, Optional ByVal token As String = Nothing) As RestResponse(Of List(Of DeviceUnlicensed))
        Dim restClient As Object = SetupConnection(username, token)
        Dim request As New RestRequest()
            request.RequestFormat = DataFormat.Json

            request = New RestRequest
            request.Method = Method.GET
            request.RequestFormat = DataFormat.Json

            request.Resource = "/devices/unlicensed"
            Return restClient.Execute(Of List(Of DeviceUnlicensed))(request)

    End Function

    ''' <summary>
    ''' Sets the process-wide ServicePointManager protocol list on every call, so the change reaches
    ''' every later connection in the application that relies on ServicePointManager, not just this
    ''' client.
    ''' </summary>
    Private Function SetupConnection(Optional ByVal username As String = Nothing, Optional ByVal token As String = Nothing) As RestClient

        ' Set security protocol (TLS v1.0, v1.1 and v1.2) for the REST API
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls
        ' Each missing argument is replaced independently, so a caller can pass a username and
        ' still use the saved token.
        If username Is Nothing Then username = My.Settings.UserEmail
        If token Is Nothing Then token = My.Settings.UserToken

        Dim restClient As New RestClient(BaseUrl)
        ' The token is sent as the Basic password, together with the username, on every request
        ' this client makes.
        restClient.Authenticator = New HttpBasicAuthenticator(username, token)
        Return restClient
    End Function

End Module
End Namespace
