' Stand-in for the two web servers the program downloads from (updates.example and
' satlists.example), which do not exist here. It answers HTTP proxy requests on 127.0.0.1 with
' the files under <root>/<host>/<path>; the program reaches it through http_proxy.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module Server

    ''' <summary>Folder whose sub-folders are named by host.</summary>
    Public Property Root As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www")

    Sub Main(args As String())
        If args.Length > 1 Then Root = args(1)
        Dim listener = Start(CInt(args(0)))
        Console.WriteLine("Serving " & Root & " on " & listener.LocalEndpoint.ToString())
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Listens on 127.0.0.1 and answers each request on a worker thread.</summary>
    Public Function Start(port As Integer) As TcpListener
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim accept As New Thread(
            Sub()
                While True
                    Dim client = listener.AcceptTcpClient()
                    ThreadPool.QueueUserWorkItem(Sub(state) Answer(client))
                End While
            End Sub)
        accept.IsBackground = True
        accept.Start()
        Return listener
    End Function

    Private Sub Answer(client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim request = reader.ReadLine()
            While Not String.IsNullOrEmpty(reader.ReadLine())
            End While
            Dim body As Byte() = Nothing
            Dim parts = If(request, "").Split(" "c)
            Dim url As Uri = Nothing
            If parts.Length = 3 AndAlso Uri.TryCreate(parts(1), UriKind.Absolute, url) Then
                Dim file = Path.Combine(Root, url.Host, Uri.UnescapeDataString(url.AbsolutePath).TrimStart("/"c))
                If IO.File.Exists(file) Then body = IO.File.ReadAllBytes(file)
            End If
            Dim status = If(body Is Nothing, "404 Not Found", "200 OK")
            If body Is Nothing Then body = Encoding.ASCII.GetBytes("not found")
            Dim header = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf &
                                                  "Content-Type: application/octet-stream" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(header, 0, header.Length)
            If parts.Length > 0 AndAlso parts(0) <> "HEAD" Then stream.Write(body, 0, body.Length)
        End Using
    End Sub
End Module
