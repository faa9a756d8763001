' Stand-in for the server behind the DLC list update URL of Form1.BtnUpdateDlc_Click.
' Usage: mono UpdateServer.exe PORT FOLDER
' It listens on 127.0.0.1:PORT and answers each GET with the file of FOLDER named as the last
' segment of the request path, or 404 when there is none. The program reaches it as a proxy
' (http_proxy=http://127.0.0.1:PORT), so the request line holds the whole URL.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module UpdateServer

    Public Sub Main(args As String())
        Serve(New TcpListener(IPAddress.Loopback, CInt(args(0))), args(1))
    End Sub

    Public Sub Serve(listener As TcpListener, folder As String)
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim requestLine As String = reader.ReadLine()
                Do While reader.ReadLine() <> ""
                Loop
                Dim target As String = requestLine.Split(" "c)(1)
                Dim file As String = Path.Combine(folder, target.Substring(target.LastIndexOf("/"c) + 1))
                Dim status As String = "404 Not Found"
                Dim body As Byte() = {}
                If IO.File.Exists(file) Then
                    status = "200 OK"
                    body = IO.File.ReadAllBytes(file)
                End If
                Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub

End Module
