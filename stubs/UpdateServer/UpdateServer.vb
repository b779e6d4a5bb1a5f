' Stand-in for the update server behind http://updates.example/. It listens on 127.0.0.1 only and
' serves the files under its own folder by URL path (desktopsorter/sv_version,
' desktopsorter/update.7z), also to requests sent to it as a proxy with absolute URLs; anything
' else gets 404.
'   UpdateServer.exe [port]   (8080 when no port is given)
Module UpdateServer
    Sub Main(ByVal args() As String)
        Dim port As Integer = 8080
        If args.Length > 0 Then port = CInt(args(0))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Serving " & AppDomain.CurrentDomain.BaseDirectory & " on http://127.0.0.1:" & port & "/")
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Serve(client.GetStream())
            End Using
        Loop
    End Sub

    Sub Serve(ByVal stream As NetworkStream)
        Dim reader As New StreamReader(stream)
        Dim target As String = reader.ReadLine().Split(" "c)(1)
        Do While reader.ReadLine() <> ""
        Loop
        ' A proxy request names the whole URL; only its path selects the file.
        If target.StartsWith("http://") Then target = New Uri(target).AbsolutePath
        Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Uri.UnescapeDataString(target).TrimStart("/"c))
        Dim status As String = "200 OK"
        Dim body() As Byte
        If IO.File.Exists(file) Then
            body = IO.File.ReadAllBytes(file)
        Else
            status = "404 Not Found"
            body = Encoding.ASCII.GetBytes("Not Found")
        End If
        Console.WriteLine(target & " " & status)
        Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub
End Module
