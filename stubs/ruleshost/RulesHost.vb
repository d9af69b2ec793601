'Stand-in for the rules hosts that CCEnhancer downloads from, which this machine cannot reach.
'A small HTTP server on 127.0.0.1 that answers requests in proxy form ("GET http://host/path HTTP/1.1"),
'as sent by a program whose proxy (http_proxy, or its own Proxy Settings) points here, with the file
'<folder>/<host>/<path>, or 404 when there is none. Start: RulesHost.exe <folder> <port>
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class RulesHost
    Private ReadOnly root As String
    Private ReadOnly listener As TcpListener

    Public Sub New(ByVal folder As String, ByVal port As Integer)
        root = Path.GetFullPath(folder)
        listener = New TcpListener(IPAddress.Loopback, port)
    End Sub

    'The port it listens on (the one chosen by the system when 0 was asked for).
    Public ReadOnly Property Port() As Integer
        Get
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Start()
        listener.Start()
        Dim accepting As New Thread(AddressOf Accept)
        accepting.IsBackground = True
        accepting.Start()
    End Sub

    Private Sub Accept()
        Try
            Do
                Dim client As TcpClient = listener.AcceptTcpClient()
                ThreadPool.QueueUserWorkItem(Sub() Answer(client))
            Loop
        Catch ex As SocketException
            'the listener was closed
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Answer(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim requestLine As String = reader.ReadLine()
            Do While Not String.IsNullOrEmpty(reader.ReadLine())
            Loop
            Dim body As Byte() = New Byte() {}
            Dim status As String = "404 Not Found"
            Dim target As Uri = Nothing
            Dim parts As String() = If(requestLine, "").Split(" "c)
            If parts.Length = 3 AndAlso Uri.TryCreate(parts(1), UriKind.Absolute, target) Then
                Dim file As String = Path.Combine(root, target.Host, Uri.UnescapeDataString(target.AbsolutePath).TrimStart("/"c))
                If System.IO.File.Exists(file) Then
                    body = System.IO.File.ReadAllBytes(file)
                    status = "200 OK"
                End If
            End If
            Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: application/octet-stream" & vbCrLf &
                "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(body, 0, body.Length)
        End Using
    End Sub

    Public Shared Sub Main(ByVal args As String())
        If args.Length <> 2 Then
            Console.Error.WriteLine("Usage: RulesHost.exe <folder> <port>")
            Environment.Exit(2)
        End If
        Dim host As New RulesHost(args(0), Integer.Parse(args(1)))
        host.Start()
        Console.WriteLine("Rules host serving " & host.root & " on 127.0.0.1:" & host.Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Class
