' Stand-in for the update server that the updater asks, which cannot be had here. It serves the
' files of a folder by the path of each request, on 127.0.0.1 at the given port:
'     mono UpdateServer.exe PORT FOLDER
' Mono's WebClient sends its requests to the proxy named by http_proxy, with the whole URL in the
' request line, so with http_proxy=http://127.0.0.1:PORT the updater's own URLs reach it.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module UpdateServer

    Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Update server on 127.0.0.1:" & args(0) & " serving " & args(1))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub() Serve(client, args(1)))
        Loop
    End Sub

    ''' <summary>
    ''' Answers one request with the file that its URL's path names under folder, or with 404.
    ''' </summary>
    Sub Serve(ByVal client As TcpClient, ByVal folder As String)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim requestLine As String = reader.ReadLine()
            Do Until String.IsNullOrEmpty(reader.ReadLine())
            Loop

            Dim url As New Uri(New Uri("http://localhost/"), requestLine.Split(" "c)(1))
            Dim file As String = Path.Combine(folder, Uri.UnescapeDataString(url.AbsolutePath).TrimStart("/"c))
            Console.WriteLine(requestLine)

            Dim body As Byte() = Encoding.ASCII.GetBytes("Not found")
            Dim status As String = "404 Not Found"
            If IO.File.Exists(file) Then
                body = IO.File.ReadAllBytes(file)
                status = "200 OK"
            End If
            Dim header As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            Try
                stream.Write(header, 0, header.Length)
                stream.Write(body, 0, body.Length)
            Catch ex As IOException
                Console.WriteLine("Client hung up: " & ex.Message)
            End Try
        End Using
    End Sub
End Module
