' A stand-in for the program's update server, which cannot be had here. It serves the files of a
' folder over HTTP on 127.0.0.1: a GET for a path that names a file in the folder answers 200 with
' the file's bytes, any other request 404. Requests that reach it through http_proxy carry the
' absolute URL in their request line; only its path counts.
' Usage: mono UpdateServer.exe [folder] [port]  (defaults: its own files/ folder, port 8099)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module UpdateServer
    Sub Main(args As String())
        Dim folder As String = Path.GetFullPath(If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files")))
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 8099)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Serving " & folder & " on http://127.0.0.1:" & port & "/")
        While True
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream(), folder)
                Catch ex As IOException
                End Try
            End Using
        End While
    End Sub

    Sub Answer(stream As NetworkStream, folder As String)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim line As String = reader.ReadLine()
        If line Is Nothing Then Return
        Dim parts() As String = line.Split(" "c)
        While reader.ReadLine() <> ""
        End While
        Dim target As String = parts(1)
        If Not target.StartsWith("/") Then target = New Uri(target).AbsolutePath
        Dim file As String = Path.GetFullPath(Path.Combine(folder, Uri.UnescapeDataString(target).TrimStart("/"c)))
        Dim status As String = "404 Not Found"
        Dim body() As Byte = Encoding.ASCII.GetBytes("Not found")
        If parts(0) = "GET" And file.StartsWith(folder & Path.DirectorySeparatorChar) And IO.File.Exists(file) Then
            status = "200 OK"
            body = IO.File.ReadAllBytes(file)
        End If
        Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub
End Module
