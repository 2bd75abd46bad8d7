Imports System.IO
Imports System.Net

''' <summary>
''' Serves the open project over HTTP from this machine while the dialog is open. The root address
''' (or the project file's name) gives the project file; other paths give files inside the
''' project's image folder, relative to the project file, as the device asks for them.
''' </summary>
Public Class UploadService
    ' HTTP's default port, so the addresses shown need no port.
    Private Const ServicePort As Integer = 80

    Private m_Listener As HttpListener
    Private m_ProjectFile As FileInfo
    Private m_ImagePath As String
    Private m_ProjectFetched As Boolean

    Private Sub UploadService_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_ProjectFile = currentProject.FileInfo
        m_ImagePath = currentProject.ImagePath.FullName

        ' The address of the chosen network adapter comes first, then all of this computer's.
        Dim firstAddress As String = "http://" & GetIPAddress().ToString
        If ServicePort <> 80 Then firstAddress &= ":" & ServicePort
        txtAddresses.Text = firstAddress & Environment.NewLine & Environment.NewLine & "All addresses of this computer:" & Environment.NewLine & ListIPAddresses(ServicePort)

        m_Listener = New HttpListener
        m_Listener.Prefixes.Add("http://+:" & ServicePort & "/")
        Try
            m_Listener.Start()
            m_Listener.BeginGetContext(AddressOf RequestReceived, Nothing)
        Catch ex As HttpListenerException
            lblStatus.Text = "The upload service could not start: " & ex.Message
            WriteToLog("Upload service could not start: " & ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a pool thread for each request, after queueing the wait for the next one.
    ''' </summary>
    Private Sub RequestReceived(result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = m_Listener.EndGetContext(result)
            m_Listener.BeginGetContext(AddressOf RequestReceived, Nothing)
        Catch ex As Exception
            ' The listener was closed with the dialog.
            Return
        End Try

        Dim requested As String = ""
        Dim isProject As Boolean = False
        Dim device As String
        Try
            device = context.Request.RemoteEndPoint.Address.ToString
            requested = Uri.UnescapeDataString(context.Request.Url.AbsolutePath).TrimStart("/"c)
            isProject = (requested = "" OrElse requested = m_ProjectFile.Name)
            Dim filePath As String = ""
            If isProject Then
                filePath = m_ProjectFile.FullName
            Else
                ' Only files inside the image folder are given out.
                Dim fullPath As String = Path.GetFullPath(Path.Combine(m_ProjectFile.DirectoryName, requested.Replace("/"c, Path.DirectorySeparatorChar)))
                If fullPath.StartsWith(m_ImagePath & Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then filePath = fullPath
            End If

            If filePath <> "" AndAlso File.Exists(filePath) Then
                Dim data() As Byte = File.ReadAllBytes(filePath)
                context.Response.ContentType = If(isProject, "text/xml", "application/octet-stream")
                context.Response.ContentLength64 = data.Length
                context.Response.OutputStream.Write(data, 0, data.Length)
            Else
                context.Response.StatusCode = 404
                requested &= " (not found)"
            End If
            context.Response.Close()
        Catch ex As Exception
            WriteToLog("Upload service request failed: " & requested & " - " & ex.ToString, True)
            Return
        End Try

        If IsHandleCreated AndAlso Not IsDisposed Then
            BeginInvoke(New Action(Of String, String, Boolean)(AddressOf FileSent), requested, device, isProject)
        End If
    End Sub

    Private Sub FileSent(fileName As String, device As String, isProject As Boolean)
        lblStatus.Text = "Sent " & If(isProject, m_ProjectFile.Name, fileName) & " to " & device
        If isProject Then m_ProjectFetched = True
        If m_ProjectFetched Then
            ' The device asks for the images right after the project, so caching is complete
            ' once its requests stop.
            timerComplete.Stop()
            timerComplete.Start()
        End If
    End Sub

    Private Sub timerComplete_Tick(sender As Object, e As EventArgs) Handles timerComplete.Tick
        timerComplete.Stop()
        m_ProjectFetched = False
        lblStatus.Text = "The project has been cached to the device."
        If My.Settings.CacheCompleteNofitication Then MsgBox("The project has been cached to the device.")
        If My.Settings.ShutdownUpload Then Me.Close()
    End Sub

    Private Sub UploadService_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        timerComplete.Stop()
        If m_Listener IsNot Nothing Then
            m_Listener.Close()
            m_Listener = Nothing
        End If
    End Sub

End Class
