Imports System.Net.Sockets
Imports System.Reflection

' The automatic update check: FormPenjualan.CheckForUpdates -> FormProgress.Cek_Application asks the
' update site (setting UpdateSite, here the stand-in stubs/UpdateSite) for Permission.txt. The store's GID
' is not on that list, so the check stops there: no Version.txt, no download, FormProgress stays hidden.
<Collection("db")>
Public Class UpdateTests
    Public Sub New(db As Db)
    End Sub

    <Fact>
    Public Sub UpdateCheckStopsWhenPermissionListLacksTheStore()
        ' Mono's settings provider reads <entry assembly>.config and the test host has none, so the test gives
        ' VelteVan the site's address itself, on a free port of its own.
        Dim free As New TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        VelteVan.My.MySettings.Default("UpdateSite") = "http://127.0.0.1:" & port & "/"
        Dim asked As New List(Of String)
        Dim server = Process.Start(New ProcessStartInfo("dotnet", """" & SiteDll() & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler server.OutputDataReceived, Sub(s, e)
                                                  If e.Data IsNot Nothing Then SyncLock asked : asked.Add(e.Data) : End SyncLock
                                              End Sub
        server.BeginOutputReadLine()
        Try
            Dim until = Date.Now.AddSeconds(20)
            While Not Listening(port) AndAlso Date.Now < until
                Threading.Thread.Sleep(200)
            End While
            Assert.False(server.HasExited, "the update site stand-in did not start")
            Dim form As New VelteVan.FormPenjualan
            Dim progress = CType(GetType(VelteVan.FormPenjualan).GetField("FProgress", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), VelteVan.FormProgress)
            form.onupdate = True
            form.CheckForUpdates()
            Assert.False(form.onupdate)
            Assert.False(progress.Visible)
            Threading.Thread.Sleep(500)
            SyncLock asked
                Assert.Contains(asked, Function(l) l.StartsWith("GET /Permission.txt 200"))
                Assert.DoesNotContain(asked, Function(l) l.Contains("Version.txt"))
                Assert.Equal(1, asked.FindAll(Function(l) l.StartsWith("GET ")).Count)
            End SyncLock
            form.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' The stand-in's build output: beside this test's own (--artifacts-path), or the project's bin folder.
    Private Shared Function SiteDll() As String
        For Each f In {Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../UpdateSite/debug/UpdateSite.dll"),
                       Path.Combine(Db.Root, "stubs/UpdateSite/bin/Debug/net10.0/UpdateSite.dll")}
            If File.Exists(f) Then Return Path.GetFullPath(f)
        Next
        Dim output = Db.RunFolder & "-site-bin"
        Process.Start("dotnet", "build """ & Path.Combine(Db.Root, "stubs/UpdateSite/UpdateSite.vbproj") & """ --artifacts-path """ & output & """").WaitForExit()
        Return Path.Combine(output, "bin/UpdateSite/debug/UpdateSite.dll")
    End Function

    Private Shared Function Listening(port As Integer) As Boolean
        Try
            Using c As New TcpClient("127.0.0.1", port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function
End Class
