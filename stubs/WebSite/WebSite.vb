' Stand-in for the program's web sites (the update, standards and help pages that Star and StarUpdater
' download): serves the files of a folder over HTTP on 127.0.0.1, whatever host a request names, so the
' programs reach it through http_proxy. A file it lacks gets 404.
' Run: mono WebSite.exe [port] [folder]   (defaults: 8081 and the site folder beside this project)
Module WebSite
    Sub Main(ByVal args() As String)
        Dim iPort As Integer = If(args.Length > 0, CInt(args(0)), 8081)
        Dim sRoot As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site"))
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, iPort)
        listener.Start()
        Console.WriteLine("Serving " & sRoot & " on 127.0.0.1:" & iPort)
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Dim reader As New StreamReader(stream)
                Dim sRequest As String = reader.ReadLine()
                Do While reader.ReadLine() <> ""
                Loop
                If sRequest Is Nothing Then Continue Do
                Dim sTarget As String = sRequest.Split(" "c)(1)
                If sTarget.StartsWith("http") Then sTarget = New Uri(sTarget).AbsolutePath
                Dim sFile As String = Path.Combine(sRoot, Uri.UnescapeDataString(sTarget).TrimStart("/"c))
                Dim body() As Byte, sStatus As String = "200 OK"
                If sTarget.EndsWith("/") Then sFile = Path.Combine(sFile, "index.html")
                If sTarget.Contains("..") Or Not File.Exists(sFile) Then
                    sStatus = "404 Not Found"
                    body = Text.Encoding.ASCII.GetBytes("Not found")
                Else
                    body = File.ReadAllBytes(sFile)
                End If
                Console.WriteLine(sStatus & " " & sRequest)
                Dim head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & sStatus & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module
