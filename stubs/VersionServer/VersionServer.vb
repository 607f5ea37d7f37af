' Stand-in for the version server that the update check asks for version.xml, which cannot be had
' here. It answers, on 127.0.0.1 only, every request for a path ending in /version.xml with the
' version it was started with; the program reaches it through http_proxy=http://127.0.0.1:PORT.
' Run: mono VersionServer.exe VERSION [PORT], for example mono VersionServer.exe 2.0.0.0 8642.
Public Module VersionServer

    Public Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 8642)
        Start(Version.Parse(args(0)), port)
        Console.WriteLine("Serving version " & args(0) & " on 127.0.0.1:" & port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Listens on 127.0.0.1 at the port and answers on a background thread until the
    ''' listener is stopped.</summary>
    Public Function Start(ByVal served As Version, ByVal port As Integer) As TcpListener
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim worker As New Threading.Thread(Sub()
                                               Try
                                                   While True
                                                       Using client As TcpClient = listener.AcceptTcpClient()
                                                           Answer(client.GetStream(), served)
                                                       End Using
                                                   End While
                                               Catch ex As SocketException
                                               End Try
                                           End Sub) With {.IsBackground = True}
        worker.Start()
        Return listener
    End Function

    Private Sub Answer(ByVal connection As IO.Stream, ByVal served As Version)
        Dim reader As New IO.StreamReader(connection)
        Dim request As String = reader.ReadLine()
        While reader.ReadLine() <> ""
        End While
        Dim path As String = If(request, "").Split(" "c).Skip(1).FirstOrDefault()
        Dim found As Boolean = path IsNot Nothing AndAlso path.EndsWith("/version.xml")
        Dim body As String = If(found, "<versions><x><main>" & served.Major & "</main><secondary>" & served.Minor & "</secondary><build>" & served.Build & "</build><revision>" & served.Revision & "</revision></x></versions>", "")
        Dim writer As New IO.StreamWriter(connection) With {.NewLine = vbCrLf}
        writer.WriteLine(If(found, "HTTP/1.1 200 OK", "HTTP/1.1 404 Not Found"))
        writer.WriteLine("Content-Type: text/xml")
        writer.WriteLine("Content-Length: " & Text.Encoding.UTF8.GetByteCount(body))
        writer.WriteLine("Connection: close")
        writer.WriteLine()
        writer.Write(body)
        writer.Flush()
    End Sub
End Module
