Imports System.Net
Imports System.Threading
Imports Xunit

' The tests share My.Settings, the clipboard and the service addresses, and show forms: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Support
    ''' <summary>Runs the action, closing each modal window it opens (message boxes); returns how many.</summary>
    Public Function ModalsClosed(action As Action) As Integer
        Dim count As Integer = 0
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If f.Modal Then count += 1 : f.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return count
    End Function

    ''' <summary>Sets the private BaseUrl of one of the program's service modules; returns the old one.</summary>
    Public Function PointAt(serviceModule As Type, url As String) As String
        Dim field = serviceModule.GetField("BaseUrl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim old As String = CStr(field.GetValue(Nothing))
        field.SetValue(Nothing, url)
        Return old
    End Function
End Module

''' <summary>
''' HTTP server on a free loopback port. Answers each request with the JSON the function gives for
''' it (Nothing gives 401) and keeps "METHOD path Authorization" and the body of each request.
''' </summary>
Friend Class LoopbackServer
    Implements IDisposable
    Private ReadOnly m_Listener As New HttpListener
    Public ReadOnly Requests As New List(Of String)
    Public ReadOnly Bodies As New List(Of Byte())
    Public ReadOnly BaseUrl As String

    Public Sub New(answer As Func(Of String, String))
        Dim free As New Sockets.TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        BaseUrl = "http://127.0.0.1:" & port & "/api/v1/"
        m_Listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        m_Listener.Start()
        Dim serve As New Thread(Sub()
                                    Try
                                        While True
                                            Dim context = m_Listener.GetContext()
                                            Dim body As New IO.MemoryStream
                                            context.Request.InputStream.CopyTo(body)
                                            SyncLock Requests
                                                Requests.Add(context.Request.HttpMethod & " " & context.Request.Url.AbsolutePath & " " & context.Request.Headers("Authorization"))
                                                Bodies.Add(body.ToArray())
                                            End SyncLock
                                            Dim json As String = answer(context.Request.Url.AbsolutePath)
                                            Dim data As Byte() = Text.Encoding.UTF8.GetBytes(If(json, "{}"))
                                            context.Response.StatusCode = If(json Is Nothing, 401, 200)
                                            context.Response.ContentType = "application/json"
                                            context.Response.OutputStream.Write(data, 0, data.Length)
                                            context.Response.Close()
                                        End While
                                    Catch ex As Exception
                                        ' The listener was closed.
                                    End Try
                                End Sub) With {.IsBackground = True}
        serve.Start()
    End Sub

    Public Shared Function Basic(user As String, password As String) As String
        Return "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(user & ":" & password))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Listener.Close()
    End Sub
End Class
