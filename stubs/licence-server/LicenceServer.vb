' Stand-in for the vendor's licence server: it refuses every key, always. GET /priv/<key> answers
' a page holding InvalidLicense; anything else is 404. It listens on 127.0.0.1 only, on the port
' that LICENCE_PORT gives; the program reaches it as its http_proxy, so a request names the whole
' address. Each path asked is printed, and appended to the file that LICENCE_LOG names.
Module LicenceServer

    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(Environment.GetEnvironmentVariable("LICENCE_PORT")))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Dim reader As New StreamReader(client.GetStream())
                Dim request() As String = (reader.ReadLine() & "").Split(" "c)
                Do While reader.ReadLine() <> ""
                Loop
                Dim path As String = If(request.Length < 2, "", New Uri(New Uri("http://localhost/"), request(1)).AbsolutePath)
                Console.WriteLine(path)
                If Environment.GetEnvironmentVariable("LICENCE_LOG") <> "" Then File.AppendAllText(Environment.GetEnvironmentVariable("LICENCE_LOG"), path & vbLf)
                Dim found As Boolean = request(0) = "GET" AndAlso path.StartsWith("/priv/") AndAlso path.Length > 6
                Dim body As String = If(found, "<html><body>InvalidLicense</body></html>", "Not Found")
                Dim writer As New StreamWriter(client.GetStream())
                writer.Write(If(found, "HTTP/1.0 200 OK", "HTTP/1.0 404 Not Found") & vbCrLf & "Content-Type: text/html" & vbCrLf &
                             "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & body)
                writer.Flush()
            End Using
        Loop
    End Sub
End Module
