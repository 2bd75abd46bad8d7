Imports RestSharp
Imports RestSharp.Authenticators
Imports System.ComponentModel
Imports System.Net

Namespace LaunchPadAPI
''' <summary>
''' Calls to the LaunchPad web service. The project token and PIN are sent as Basic credentials.
''' </summary>
Module Methods

    Private BaseUrl As String = "http://launchpad.example/api/v1/"

    ''' <summary>
    ''' Sends GET /validate; a status of OK means the token and PIN are accepted.
    ''' </summary>
    Public Function Validate(ByVal token As String, ByVal pin As String) As RestResponse(Of Response)
        Dim restClient As RestClient = SetupConnection(token, pin)
        Dim request As New RestRequest
        request.Method = Method.GET
        request.RequestFormat = DataFormat.Json
        request.Resource = "/validate"
        Return restClient.Execute(Of Response)(request)
    End Function

    ''' <summary>
    ''' Posts the file to /upload, reporting the share of it sent through the worker. With
    ''' runAsync the call returns at once and the callback runs on another thread when the
    ''' reply comes; otherwise the callback runs before the call returns.
    ''' </summary>
    Public Sub Upload(ByVal callback As Action(Of IRestResponse), ByVal file As String, ByVal runAsync As Boolean, ByVal progress As BackgroundWorker, ByVal token As String, ByVal pin As String)
        Dim restClient As RestClient = SetupConnection(token, pin)
        Dim request As New RestRequest("/upload", Method.POST)
        Dim fileLength As Long = New IO.FileInfo(file).Length

        request.AddFile("file", Sub(stream As IO.Stream)
                                    Using reader As IO.FileStream = IO.File.OpenRead(file)
                                        Dim buffer(65535) As Byte
                                        Dim sent As Long = 0
                                        Dim lastPercent As Integer = -1
                                        Dim count As Integer = reader.Read(buffer, 0, buffer.Length)
                                        While count > 0
                                            stream.Write(buffer, 0, count)
                                            sent += count
                                            ' Reported only when the whole percentage changes.
                                            Dim percent As Integer = CInt(sent * 100 \ fileLength)
                                            If percent <> lastPercent Then
                                                progress.ReportProgress(percent)
                                                lastPercent = percent
                                            End If
                                            count = reader.Read(buffer, 0, buffer.Length)
                                        End While
                                    End Using
                                End Sub, IO.Path.GetFileName(file), fileLength, "application/zip")

        If runAsync Then
            restClient.ExecuteAsync(request).ContinueWith(Sub(task) callback(task.Result))
        Else
            callback(restClient.Execute(request))
        End If
    End Sub

    Private Function SetupConnection(ByVal token As String, ByVal pin As String) As RestClient
        ' Set security protocol (TLS v1.0, v1.1 and v1.2) for the REST API
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls
        Dim restClient As New RestClient(BaseUrl)
        restClient.Authenticator = New HttpBasicAuthenticator(token, pin)
        Return restClient
    End Function

End Module
End Namespace
