Imports System.ComponentModel
Imports System.Threading
Imports Xunit

''' <summary>The account and LaunchPad services, pointed at a loopback server.</summary>
Public Class ServiceTests

    <Fact>
    Public Sub Licenses_ListedFromTheAccount_WithSavedCredentials()
        Using server As New LoopbackServer(Function(path) If(path.EndsWith("/auth"), "{""first_name"":""Ann""}",
                                               "[{""device_name"":""Lobby"",""uuid"":""U1"",""reg_code"":""R1""},{""device_name"":""Bar"",""uuid"":""U2"",""reg_code"":""R2""}]"))
            Dim old As String = PointAt(GetType(API.Methods), server.BaseUrl)
            Try
                Global.guiDesigner.My.Settings.UserEmail = "ann@example.org"
                Global.guiDesigner.My.Settings.UserToken = "tok"
                Using dlg As New frmGetLicenses
                    dlg.Show()
                    Dim auth As String = LoopbackServer.Basic("ann@example.org", "tok")
                    Assert.Equal({"GET /api/v1/auth " & auth, "GET /api/v1/devices/licensed " & auth}, server.Requests)
                    Assert.Equal({"True Lobby U1 R1", "True Bar U2 R2"}, dlg.dgvDevices.Rows.Cast(Of DataGridViewRow).Select(
                                 Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))))
                    dlg.chkAll.Checked = False
                    Assert.All(dlg.dgvDevices.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal(False, r.Cells(0).Value))
                End Using
            Finally
                PointAt(GetType(API.Methods), old)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Licenses_NotRequested_WhenLoginIsRefusedAndCancelled()
        Using server As New LoopbackServer(Function(path) Nothing)
            Dim old As String = PointAt(GetType(API.Methods), server.BaseUrl)
            Try
                Using dlg As New frmGetLicenses
                    ' The refusal message, then the login dialog, which is closed unanswered.
                    Assert.Equal(2, ModalsClosed(Sub() dlg.Show()))
                    Assert.Equal(1, server.Requests.Count)
                    Assert.Equal(0, dlg.dgvDevices.Rows.Count)
                End Using
            Finally
                PointAt(GetType(API.Methods), old)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LaunchPad_ValidatesAndUploadsTheArchive()
        Dim archive As String = IO.Path.Combine(IO.Path.GetTempPath(), "project-" & Guid.NewGuid.ToString("N") & ".zip")
        Dim content(199999) As Byte
        For i As Integer = 0 To content.Length - 1
            content(i) = CByte(i Mod 251)
        Next
        IO.File.WriteAllBytes(archive, content)
        Using server As New LoopbackServer(Function(path) "{""status"":""OK"",""message"":""fine""}")
            Dim old As String = PointAt(GetType(LaunchPadAPI.Methods), server.BaseUrl)
            Try
                Dim valid = LaunchPadAPI.Methods.Validate("token1", "1234")
                Assert.Equal(Net.HttpStatusCode.OK, valid.StatusCode)
                Assert.Equal("OK", valid.Data.status)

                Dim progress As New BackgroundWorker With {.WorkerReportsProgress = True}
                Dim percents As New Concurrent.ConcurrentQueue(Of Integer)
                AddHandler progress.ProgressChanged, Sub(s, e) percents.Enqueue(e.ProgressPercentage)
                Dim answered As New ManualResetEvent(False)
                Dim status As Net.HttpStatusCode
                LaunchPadAPI.Methods.Upload(Sub(r)
                                                status = r.StatusCode
                                                answered.Set()
                                            End Sub, archive, True, progress, "token1", "1234")
                Assert.True(answered.WaitOne(10000))
                Assert.Equal(Net.HttpStatusCode.OK, status)
                Dim auth As String = LoopbackServer.Basic("token1", "1234")
                Assert.Equal({"GET /api/v1/validate " & auth, "POST /api/v1/upload " & auth}, server.Requests)
                Dim body As String = Text.Encoding.GetEncoding(28591).GetString(server.Bodies(1))
                Assert.Contains("filename=""" & IO.Path.GetFileName(archive) & """", body)
                Assert.Contains(Text.Encoding.GetEncoding(28591).GetString(content), body)
                SpinWait.SpinUntil(Function() percents.Contains(100), 5000)
                Assert.Contains(100, percents)
            Finally
                PointAt(GetType(LaunchPadAPI.Methods), old)
                IO.File.Delete(archive)
            End Try
        End Using
    End Sub
End Class
