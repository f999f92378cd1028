' Stand-in for the skin server that SkinDL downloads from. The program reaches it through
' http_proxy, so a request names the whole URL ("GET http://host/skins/SkinList.uss HTTP/1.1");
' the URL's path is answered with the file of that path under FOLDER, or 404.
' Mono's HttpListener answers such requests for a host not its own with 400, hence a TcpListener,
' on 127.0.0.1 only. Start: mono skinserver.exe PORT FOLDER; one line a request goes to stdout.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program
    Sub Main(args As String())
        Dim root As String = Path.GetFullPath(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Dim stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream, Encoding.ASCII)
                    Dim url As String = reader.ReadLine().Split(" "c)(1)
                    Do While reader.ReadLine() <> ""
                    Loop
                    Dim file As String = root & Uri.UnescapeDataString(New Uri(New Uri("http://localhost/"), url).AbsolutePath)
                    Dim body As Byte() = New Byte() {}
                    Dim status As String = "404 Not Found"
                    If IO.File.Exists(file) Then
                        body = IO.File.ReadAllBytes(file)
                        status = "200 OK"
                    End If
                    Console.WriteLine("skinserver " & status.Substring(0, 3) & " " & url)
                    Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(body, 0, body.Length)
                Catch ex As Exception
                    ' A client that went away (or only checked the port) is no reason to stop.
                End Try
            End Using
        Loop
    End Sub
End Module
