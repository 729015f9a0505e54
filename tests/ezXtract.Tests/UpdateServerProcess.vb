' Runs the update server stand-in on a folder of the test's own, with the program's web requests
' sent to it as to a proxy, as http_proxy does for the started program.
Public Class UpdateServerProcess
    Implements IDisposable

    Private ReadOnly Server As Process
    Private ReadOnly Folder As String = Session.NewFolder()

    Public Sub New(ByVal version As String)
        Serve(version)
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Server = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" {2}", Path.Combine(Session.Folder, "UpdateServer.exe"), Folder, port)) With {.UseShellExecute = False})
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", port)
        ' Waits until the server takes connections.
        For tries As Integer = 1 To 100
            Try
                Using client As New Net.WebClient() With {.Proxy = Nothing}
                    client.DownloadString("http://127.0.0.1:" & port & "/version.html")
                End Using
                Exit For
            Catch ex As Net.WebException
                Threading.Thread.Sleep(200)
            End Try
        Next
    End Sub

    Public Sub Serve(ByVal version As String)
        File.WriteAllText(Path.Combine(Folder, "version.html"), "<html><body>" & version & "</body></html>")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Net.WebRequest.DefaultWebProxy = Nothing
        Server.Kill()
    End Sub
End Class
