' Stand-in for the maker's update server. Listens on 127.0.0.1 at the port it is given and answers a
' GET with the file of the same name from the folder it is given, or 404. The program reaches it as
' its HTTP proxy (http_proxy=http://127.0.0.1:PORT), so a request line may carry a whole URL.
' Usage: mono UpdateServer.exe PORT FOLDER
Public Module UpdateServer

    Public Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("update server: serving " & args(1) & " on 127.0.0.1:" & args(0))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream(), args(1))
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As NetworkStream, ByVal folder As String)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim request() As String = reader.ReadLine().Split(" "c)
        Do While reader.ReadLine() <> String.Empty
        Loop
        Dim name As String = New Uri(New Uri("http://localhost/"), request(1)).Segments.Last()
        Dim file As String = Path.Combine(folder, name)
        Dim status As String = "200 OK", body() As Byte = New Byte() {}
        If request(0) <> "GET" OrElse name = "/" OrElse Not IO.File.Exists(file) Then
            status = "404 Not Found"
        Else
            body = IO.File.ReadAllBytes(file)
        End If
        Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/plain" & vbCrLf & _
            "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
        stream.Flush()
    End Sub

End Module
