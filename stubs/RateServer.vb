' Stand-in for the maker's rate server, which can't be had here: serves the files of a folder over
' HTTP on 127.0.0.1. The program reaches it through http_proxy, so a request may name the whole URL;
' its path picks the file under the folder, and a missing file answers 404.
' Usage: RateServer.exe PORT FOLDER
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module RateServer
    Sub Main(ByVal args As String())
        Dim folder As String = Path.GetFullPath(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim target As String = reader.ReadLine().Split(" "c)(1)
                Do While reader.ReadLine() <> ""
                Loop
                Dim filePath As String = Path.Combine(folder, New Uri(New Uri("http://localhost/"), target).AbsolutePath.TrimStart("/"c))
                Dim body As Byte() = Encoding.ASCII.GetBytes("Not Found")
                Dim status As String = "404 Not Found"
                If File.Exists(filePath) Then
                    body = File.ReadAllBytes(filePath)
                    status = "200 OK"
                End If
                ' Each connection serves one request: a client that came through a proxy reads Proxy-Connection.
                Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module
