' Stand-in for the web sites that the program reads, which can't be reached from here: a small web
' server on 127.0.0.1 that the program reaches as its web proxy (the http_proxy setting). It answers
' each address with the file that stands for it in a folder named after the address's host, and
' 404 where it holds none. A path that is a folder is answered with its index.html; a "?" in an
' address stands as "_" in the file's name.
Public Class SiteServer

    Private ReadOnly root As String
    Private ReadOnly listener As TcpListener

    ''' <param name="root">The folder that holds one folder per host.</param>
    ''' <param name="port">The port on 127.0.0.1; 0 takes a free one.</param>
    Public Sub New(root As String, port As Integer)
        Me.root = root
        listener = New TcpListener(IPAddress.Loopback, port)
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Start()
        listener.Start()
        Dim accepting As New Thread(AddressOf Accept) With {.IsBackground = True}
        accepting.Start()
    End Sub

    Public Sub [Stop]()
        listener.Stop()
    End Sub

    Private Sub Accept()
        Try
            Do
                Dim client = listener.AcceptTcpClient()
                ThreadPool.QueueUserWorkItem(Sub() Answer(client))
            Loop
        Catch ex As SocketException
            ' The listener was stopped.
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Answer(client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim requestLine = reader.ReadLine()
            If requestLine Is Nothing Then Return
            Dim host = ""
            Dim header = reader.ReadLine()
            Do While Not String.IsNullOrEmpty(header)
                If header.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then host = header.Substring(5).Trim()
                header = reader.ReadLine()
            Loop
            Dim target = requestLine.Split(" "c)(1)
            If target.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then
                ' A request to a proxy names the whole address.
                Dim address = target.Substring(7)
                Dim slash = address.IndexOf("/"c)
                host = If(slash < 0, address, address.Substring(0, slash))
                target = If(slash < 0, "/", address.Substring(slash))
            End If
            Dim file = FileFor(host.Split(":"c)(0), target)
            Dim status = If(file Is Nothing, "404 Not Found", "200 OK")
            Dim body = If(file Is Nothing, Encoding.UTF8.GetBytes("Not Found"), IO.File.ReadAllBytes(file))
            Dim head = "HTTP/1.1 " & status & vbCrLf &
                       "Content-Type: text/html; charset=utf-8" & vbCrLf &
                       "Content-Length: " & body.Length & vbCrLf &
                       "Connection: close" & vbCrLf & vbCrLf
            Dim headBytes = Encoding.ASCII.GetBytes(head)
            stream.Write(headBytes, 0, headBytes.Length)
            stream.Write(body, 0, body.Length)
        End Using
    End Sub

    Private Function FileFor(host As String, target As String) As String
        Dim path = IO.Path.Combine(root, host.ToLowerInvariant() & target.Replace("?", "_"))
        If Directory.Exists(path) Then path = IO.Path.Combine(path, "index.html")
        Return If(IO.File.Exists(path), path, Nothing)
    End Function

    ''' <summary>SiteServer [folder [port]]: serves the folder (by default sites beside stubs/) on 127.0.0.1.</summary>
    Public Shared Sub Main(args As String())
        Dim folder = If(args.Length > 0, args(0), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../sites"))
        Dim server As New SiteServer(IO.Path.GetFullPath(folder), If(args.Length > 1, CInt(args(1)), 8642))
        server.Start()
        Console.WriteLine("Serving " & IO.Path.GetFullPath(folder) & " as a web proxy on 127.0.0.1:" & server.Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Class
