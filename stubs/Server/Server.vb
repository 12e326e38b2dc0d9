' Stand-in for the two web hosts that the program names: the translation page that Form2's
' TranslateText reads, and the update file that Form4 downloads. Started as "Server.exe PORT [ZIP]",
' it serves on 127.0.0.1 only; the program reaches it through http_proxy=http://127.0.0.1:PORT, so
' each request names the whole address. It translates nothing: it answers the text it was sent.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Server

    Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        Dim zipPath As String = If(args.Length > 1, args(1), Nothing)
        listener.Start()
        Console.WriteLine("serving on 127.0.0.1:" & args(0))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream(), zipPath)
                Catch ex As IOException
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As Stream, ByVal zipPath As String)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim requestLine() As String = reader.ReadLine().Split(" "c)
        Do While reader.ReadLine() <> ""
        Loop
        Dim address As New Uri(New Uri("http://localhost/"), requestLine(1))
        Console.WriteLine(requestLine(0) & " " & address.AbsoluteUri)
        If address.AbsolutePath = "/translate_t" Then
            Dim query As New Dictionary(Of String, String)
            For Each pair As String In address.Query.TrimStart("?"c).Split("&"c)
                Dim parts() As String = pair.Split(New Char() {"="c}, 2)
                query(parts(0)) = Uri.UnescapeDataString(If(parts.Length > 1, parts(1), ""))
            Next
            ' TranslateText takes the text inside the first tag after target="_top">, past the
            ' tag's name, so the answer stands there.
            Dim answer As String = "[" & query("sl") & "-" & query("tl") & "] " & query("q")
            Dim page As String = "<html><body><ul><li><a href=""/"" target=""_top""><span " & answer & "></li></ul></body></html>"
            Send(stream, "200 OK", "text/html; charset=utf-8", Encoding.UTF8.GetBytes(page))
        ElseIf address.AbsolutePath = "/wpp/wpp.php" AndAlso zipPath IsNot Nothing Then
            Send(stream, "200 OK", "application/zip", File.ReadAllBytes(zipPath))
        Else
            Send(stream, "404 Not Found", "text/plain", Encoding.ASCII.GetBytes("not found"))
        End If
    End Sub

    Private Sub Send(ByVal stream As Stream, ByVal status As String, ByVal contentType As String, ByVal body() As Byte)
        Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & _
            "Content-Type: " & contentType & vbCrLf & _
            "Content-Length: " & body.Length & vbCrLf & _
            "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        ' In parts, so that a download's progress shows.
        For offset As Integer = 0 To body.Length - 1 Step 65536
            stream.Write(body, offset, Math.Min(65536, body.Length - offset))
        Next
    End Sub

End Module
