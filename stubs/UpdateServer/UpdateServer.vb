' Stand-in for the update web server: serves the files of a folder on 127.0.0.1, for any host,
' to plain requests and to requests made as to an HTTP proxy (absolute URI in the request line),
' so that the program reaches it through the http_proxy environment variable.
' Usage: UpdateServer.exe FOLDER PORT
Module UpdateServer
    Sub Main(ByVal args() As String)
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, CInt(args(1)))
        listener.Start()
        Do
            Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                Dim stream As IO.Stream = client.GetStream()
                Dim reader As New IO.StreamReader(stream)
                Dim target As String = reader.ReadLine().Split(" "c)(1)
                Do While reader.ReadLine() <> ""
                Loop
                If target.Contains("://") Then target = New Uri(target).AbsolutePath
                Dim file As String = IO.Path.Combine(args(0), Uri.UnescapeDataString(target).TrimStart("/"c))
                Dim status As String = "200 OK"
                Dim body() As Byte
                If IO.File.Exists(file) Then
                    body = IO.File.ReadAllBytes(file)
                Else
                    status = "404 Not Found"
                    body = Text.Encoding.ASCII.GetBytes(status)
                End If
                Dim header() As Byte = Text.Encoding.ASCII.GetBytes(String.Format( _
                    "HTTP/1.1 {0}\r\nContent-Type: text/html\r\nContent-Length: {1}\r\nConnection: close\r\n\r\n", status, body.Length).Replace("\r\n", vbCrLf))
                stream.Write(header, 0, header.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module
