' Stand-in for the error-log support server, not the real one. The error-log dialog's Send reads a
' server list from its own address (https://support.example/errorlog/server.xml) and uploads the log
' to the server that list names; the start command reaches this program through
' http_proxy=http://127.0.0.1:PORT. It listens on 127.0.0.1 only. A CONNECT opens TLS with the
' certificate that the build makes beside the .exe (support.pfx, for support.example); over TLS, a GET
' of any path ending in server.xml gets a server list that points back at itself and names each
' allowed user given as USER:MAC:MESSAGE. Each file uploaded with the listed user and password (an
' HTTP POST, as WebClient.UploadFile sends it) is stored in the upload folder under the last name of
' its URL.
' Usage: mono ErrorLogServer.exe [port (8642)] [upload folder (uploads beside the .exe)] [user] [password] [USER:MAC:MESSAGE]...
Module Program

    Dim Port As Integer = 8642
    Dim UploadFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "uploads")
    Dim User As String = "errorlog"
    Dim Password As String = "errorlog"
    Dim AllowedUsers As New List(Of String())
    Dim Certificate As New Security.Cryptography.X509Certificates.X509Certificate2(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "support.pfx"), "")
    Const UploadPath As String = "/errorlog/upload/"

    Sub Main(args As String())
        If args.Length > 0 Then Port = CInt(args(0))
        If args.Length > 1 Then UploadFolder = Path.GetFullPath(args(1))
        If args.Length > 2 Then User = args(2)
        If args.Length > 3 Then Password = args(3)
        For Each entry As String In args.Skip(4)
            AllowedUsers.Add(entry.Split({":"c}, 3))
        Next
        Directory.CreateDirectory(UploadFolder)
        Dim listener As New TcpListener(IPAddress.Loopback, Port)
        listener.Start()
        Console.WriteLine("Error-log server stand-in on 127.0.0.1:" & Port & ", uploads in " & UploadFolder)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Serve(client))
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Using client
            Dim stream As Stream = client.GetStream()
            Try
                Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Dim request() As String = ReadRequest(stream, headers)
                Dim scheme As String = "http"
                If request(0) = "CONNECT" Then
                    ' A tunnel to the https address: this program answers for it over TLS.
                    Answer(stream, "200 Connection established", Nothing, Nothing)
                    Dim tls As New Security.SslStream(stream)
                    tls.AuthenticateAsServer(Certificate)
                    stream = tls
                    scheme = "https"
                    request = ReadRequest(stream, headers)
                End If
                ' A proxied request names the whole address, a direct one only the path.
                Dim target As String = request(1)
                If target.StartsWith("/") Then target = scheme & "://" & headers("Host") & target
                Dim address As New Uri(target)
                If headers.ContainsKey("Expect") Then Answer(stream, "100 Continue", Nothing, Nothing)
                Dim length As Integer = If(headers.ContainsKey("Content-Length"), CInt(headers("Content-Length")), 0)
                Dim body(length - 1) As Byte
                Dim read As Integer = 0
                While read < body.Length
                    Dim count As Integer = stream.Read(body, read, body.Length - read)
                    If count = 0 Then Throw New IOException("Connection closed in the body")
                    read += count
                End While
                Console.WriteLine(request(0) & " " & address.AbsoluteUri)

                If request(0) = "GET" AndAlso address.Scheme = Uri.UriSchemeHttps AndAlso address.AbsolutePath.EndsWith("server.xml", StringComparison.OrdinalIgnoreCase) Then
                    Dim list As XElement = <Server Folder=<%= UploadPath %> User=<%= User %> Password=<%= Password %>>http://127.0.0.1:<%= Port %></Server>
                    For Each allowed As String() In AllowedUsers
                        list.Add(<AllowedUser Name=<%= allowed(0) %> Mac=<%= allowed(1) %>><%= allowed(2) %></AllowedUser>)
                    Next
                    Answer(stream, "200 OK", "text/xml", Encoding.UTF8.GetBytes(list.ToString()))
                ElseIf request(0) = "POST" Then
                    Dim expected As String = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(User & ":" & Password))
                    Dim name As String = Path.GetFileName(Uri.UnescapeDataString(address.AbsolutePath))
                    If Not headers.ContainsKey("Authorization") OrElse headers("Authorization") <> expected Then
                        Answer(stream, "401 Unauthorized", "text/plain", Encoding.UTF8.GetBytes("Unauthorized"), "WWW-Authenticate: Basic realm=""errorlog""")
                    ElseIf name = "" Then
                        Answer(stream, "400 Bad Request", "text/plain", Encoding.UTF8.GetBytes("No file name"))
                    Else
                        Dim contentType As String = If(headers.ContainsKey("Content-Type"), headers("Content-Type"), "")
                        File.WriteAllBytes(Path.Combine(UploadFolder, name), If(contentType.StartsWith("multipart/form-data"), FilePart(body, contentType), body))
                        Console.WriteLine("Stored " & name)
                        Answer(stream, "200 OK", "text/plain", Encoding.UTF8.GetBytes("OK"))
                    End If
                Else
                    Answer(stream, "404 Not Found", "text/plain", Encoding.UTF8.GetBytes("Not found"))
                End If
            Catch ex As Exception
                Console.WriteLine("Request failed: " & ex.Message)
            End Try
        End Using
    End Sub

    ' Reads the request line and headers, up to the blank line; returns the request line's parts.
    Private Function ReadRequest(stream As Stream, headers As Dictionary(Of String, String)) As String()
        Dim lines() As String = ReadHead(stream).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        headers.Clear()
        For Each line As String In lines.Skip(1)
            Dim colon As Integer = line.IndexOf(":"c)
            If colon > 0 Then headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
        Next
        Return lines(0).Split(" "c)
    End Function

    ' The head of a request, up to the blank line.
    Private Function ReadHead(stream As Stream) As String
        Dim head As New StringBuilder
        Do Until head.Length >= 4 AndAlso head.ToString(head.Length - 4, 4) = vbCrLf & vbCrLf
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Throw New IOException("Connection closed in the headers")
            head.Append(ChrW(b))
        Loop
        Return head.ToString()
    End Function

    Private Sub Answer(stream As Stream, status As String, contentType As String, content() As Byte, Optional extraHeader As String = Nothing)
        Dim head As String = "HTTP/1.1 " & status & vbCrLf
        If content IsNot Nothing Then
            head &= "Content-Type: " & contentType & vbCrLf & "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf
            If extraHeader IsNot Nothing Then head &= extraHeader & vbCrLf
        End If
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(head & vbCrLf)
        stream.Write(bytes, 0, bytes.Length)
        If content IsNot Nothing Then stream.Write(content, 0, content.Length)
    End Sub

    ' The bytes of the first part of a multipart/form-data body: after its headers, up to the next boundary.
    Private Function FilePart(body() As Byte, contentType As String) As Byte()
        Dim boundary() As Byte = Encoding.ASCII.GetBytes(vbCrLf & "--" & contentType.Substring(contentType.IndexOf("boundary=") + 9).Trim(""""c))
        Dim start As Integer = IndexOf(body, Encoding.ASCII.GetBytes(vbCrLf & vbCrLf), 0) + 4
        Dim finish As Integer = IndexOf(body, boundary, start)
        If start < 4 OrElse finish < 0 Then Throw New InvalidDataException("Malformed multipart body")
        Return body.Skip(start).Take(finish - start).ToArray()
    End Function

    Private Function IndexOf(data() As Byte, pattern() As Byte, start As Integer) As Integer
        For i As Integer = start To data.Length - pattern.Length
            Dim j As Integer = 0
            While j < pattern.Length AndAlso data(i + j) = pattern(j)
                j += 1
            End While
            If j = pattern.Length Then Return i
        Next
        Return -1
    End Function

End Module
