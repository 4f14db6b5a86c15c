' Stand-in for the station's web server, which can't be reached here. Usage:
' RetroMusicServer.exe PORT PLAYLIST_FILE. Listens on 127.0.0.1:PORT only and answers a GET of
' /ajax.php?cont=vysilani-playlist (also as a proxy request for the full URL) with the bytes of
' the playlist file, read afresh on every request; any other path gets 404.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module Program

    Public Sub Main(args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim target As String = reader.ReadLine().Split(" "c)(1)
                Do While reader.ReadLine() <> String.Empty
                Loop
                Dim status As String = "404 Not Found"
                Dim body As Byte() = {}
                If New Uri(New Uri("http://localhost/"), target).PathAndQuery = "/ajax.php?cont=vysilani-playlist" Then
                    status = "200 OK"
                    body = File.ReadAllBytes(args(1))
                End If
                Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf &
                    "Content-Type: text/plain; charset=utf-8" & vbCrLf &
                    "Content-Length: " & body.Length & vbCrLf &
                    "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module
