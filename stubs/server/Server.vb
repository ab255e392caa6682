' Stand-in for the vendor's update and licence servers: an HTTP server on 127.0.0.1 only, reached
' as the program's proxy (http_proxy). It serves the files of a folder by their URL path, whatever
' the host (update/updateAndroidScreencast.txt, dl/setup_androidscreencast.exe), and answers every
' licence check (sales/isregistered.php) with "0": never registered.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class StandInServer
    Private ReadOnly mRoot As String
    Private ReadOnly mListener As TcpListener

    Public Sub New(root As String, Optional port As Integer = 0)
        mRoot = Path.GetFullPath(root)
        mListener = New TcpListener(IPAddress.Loopback, port)
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(mListener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Start()
        mListener.Start()
        Dim accept As New Thread(AddressOf AcceptLoop) With {.IsBackground = True}
        accept.Start()
    End Sub

    Public Sub [Stop]()
        mListener.Stop()
    End Sub

    Private Sub AcceptLoop()
        Try
            While True
                Dim client As TcpClient = mListener.AcceptTcpClient()
                ThreadPool.QueueUserWorkItem(Sub() Answer(client))
            End While
        Catch ex As SocketException
            ' Stopped.
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Answer(client As TcpClient)
        Using stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim request As String = reader.ReadLine()
            While Not String.IsNullOrEmpty(reader.ReadLine())
            End While
            If request Is Nothing Then Return
            ' "GET http://host/path?query HTTP/1.1" through a proxy, "GET /path HTTP/1.1" directly.
            Dim target As String = request.Split(" "c)(1)
            ' The request method is never read, so a POST gets the same answer as a GET and its
            ' body is left unread. A CONNECT target such as host:443 is looked up as a file and
            ' answered 404, where a real proxy would open a tunnel.
            If target.StartsWith("http://") Then target = target.Substring(target.IndexOf("/"c, 7))
            Dim urlPath As String = Uri.UnescapeDataString(target.Split("?"c)(0))
            Console.WriteLine(request)

            Dim status As String = "200 OK"
            Dim body As Byte()
            If urlPath.EndsWith("/isregistered.php") Then
                body = Encoding.ASCII.GetBytes("0")
            Else
                Dim file As String = Path.GetFullPath(Path.Combine(mRoot, urlPath.TrimStart("/"c)))
                If file.StartsWith(mRoot) AndAlso IO.File.Exists(file) Then
                    body = IO.File.ReadAllBytes(file)
                Else
                    status = "404 Not Found"
                    body = Encoding.ASCII.GetBytes("not found")
                End If
            End If
            Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Content-Type: application/octet-stream" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(body, 0, body.Length)
            client.Close()
        End Using
    End Sub

    ''' <summary>server FOLDER [PORT]: serves FOLDER on 127.0.0.1:PORT (8080 by default) until killed.</summary>
    Public Shared Function Main(args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: server FOLDER [PORT]")
            Return 1
        End If
        Dim server As New StandInServer(args(0), If(args.Length > 1, CInt(args(1)), 8080))
        server.Start()
        Console.WriteLine("serving " & args(0) & " on http://127.0.0.1:" & server.Port & "/")
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function
End Class
