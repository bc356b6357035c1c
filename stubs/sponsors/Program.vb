' Stand-in for the sponsor ad service http://sponsors.example/ used by the main menu's sponsor
' boxes (frmMainMenu: IsConnectionAvailable, GetSaveSponsorPictureWeb, OpenSponsorUrl).
' It serves the files under stubs/sponsors/site/ over plain HTTP on 127.0.0.1.
' Start (from /work/main):  dotnet run --project stubs/sponsors -- 8642 stubs/sponsors/site
' Then start QUATELIX with  http_proxy=http://127.0.0.1:8642  so Mono sends the requests here;
' the request line then carries the whole URL (GET http://sponsors.example/spon/... HTTP/1.1).
' Arguments: [port, default 8642] [site folder, default ./site, else ./stubs/sponsors/site].
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program
    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 8642)
        Dim site As String = If(args.Length > 1, args(1), "site")
        If args.Length < 2 AndAlso Not Directory.Exists(site) Then site = Path.Combine("stubs", "sponsors", "site")
        site = Path.GetFullPath(site)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Sponsor stand-in on 127.0.0.1:" & port & " serving " & site)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Serve(client.GetStream(), site)
                Catch ex As Exception
                    Console.WriteLine("error: " & ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Serve(stream As NetworkStream, site As String)
        stream.ReadTimeout = 5000
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim requestLine As String = reader.ReadLine()
        If requestLine Is Nothing Then Return
        ' Read the headers up to the blank line so closing does not reset the connection.
        Dim header As String = reader.ReadLine()
        While header IsNot Nothing AndAlso header.Length > 0
            header = reader.ReadLine()
        End While
        Dim parts() As String = requestLine.Split(" "c)
        Dim target As String = If(parts.Length > 1, parts(1), "/")
        Dim schemeEnd As Integer = target.IndexOf("://")
        If schemeEnd >= 0 Then
            Dim slash As Integer = target.IndexOf("/"c, schemeEnd + 3)
            target = If(slash >= 0, target.Substring(slash), "/")
        End If
        Dim cut As Integer = target.IndexOfAny(New Char() {"?"c, "#"c})
        If cut >= 0 Then target = target.Substring(0, cut)
        target = Uri.UnescapeDataString(target)
        If target = "/" Then target = "/index.html"
        Dim file As String = Path.Combine(site, target.TrimStart("/"c).Replace("/"c, Path.DirectorySeparatorChar))
        Dim status As String = "200 OK"
        Dim body As Byte()
        Dim contentType As String
        If target.Contains("..") OrElse Not System.IO.File.Exists(file) Then
            status = "404 Not Found"
            body = Encoding.UTF8.GetBytes("Not found" & vbLf)
            contentType = "text/plain; charset=utf-8"
        Else
            body = System.IO.File.ReadAllBytes(file)
            Select Case Path.GetExtension(file).ToLowerInvariant()
                Case ".txt" : contentType = "text/plain; charset=utf-8"
                Case ".jpg", ".jpeg" : contentType = "image/jpeg"
                Case ".html", ".htm" : contentType = "text/html"
                Case Else : contentType = "application/octet-stream"
            End Select
        End If
        Console.WriteLine(requestLine & " -> " & status)
        Dim head As String = "HTTP/1.0 " & status & vbCrLf & "Content-Type: " & contentType & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
        Dim headBytes As Byte() = Encoding.ASCII.GetBytes(head)
        stream.Write(headBytes, 0, headBytes.Length)
        If Not parts(0).Equals("HEAD", StringComparison.OrdinalIgnoreCase) Then stream.Write(body, 0, body.Length)
        stream.Flush()
    End Sub
End Module
