''' <summary>
''' STAND-IN, not part of BrimeTor: a small web server for the servers that BrimeTor calls and that
''' this machine can't reach. BrimeTor reaches it through the http_proxy setting, so the program
''' keeps its own addresses. It listens on 127.0.0.1 only.
''' - www.dnswatch.info/dns/dnslookup?...host=NAME... resolves NAME for real and answers with
'''   "A record found: IP </div>", the text that modInet.WebDNS reads.
''' - any other address is served from the folder www/HOST/PATH (the check list of
'''   www.radio-net.example, the version files of updates.example).
''' Usage: mono WebStandIn.exe [port] [www folder]
''' </summary>
Module WebStandIn
    Sub Main(ByVal args() As String)
        Dim intPort As Integer = If(args.Length > 0, CInt(args(0)), 8765)
        Dim strRoot As String = If(args.Length > 1, args(1), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www"))
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, intPort)
        listener.Start()
        Console.WriteLine("Web stand-in on 127.0.0.1:" & intPort & ", serving " & strRoot)
        Do
            Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream(), strRoot)
                Catch ex As Exception
                    Console.WriteLine("  error: " & ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As IO.Stream, ByVal strRoot As String)
        Dim reader As New IO.StreamReader(stream)
        Dim strRequest() As String = reader.ReadLine().Split(" "c)
        Dim strHost As String = ""
        Dim strLine As String = reader.ReadLine()
        Do While strLine <> ""
            If strLine.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then strHost = strLine.Substring(5).Trim()
            strLine = reader.ReadLine()
        Loop
        ' Through a proxy the request names the whole address; otherwise the Host header names the host.
        Dim uri As New Uri(If(strRequest(1).StartsWith("http://"), strRequest(1), "http://" & strHost & strRequest(1)))
        Console.WriteLine(strRequest(0) & " " & uri.ToString())

        Dim intStatus As Integer = 200
        Dim strBody As String
        If uri.Host = "www.dnswatch.info" AndAlso uri.AbsolutePath = "/dns/dnslookup" Then
            strBody = DnsLookup(Web.HttpUtility.ParseQueryString(uri.Query)("host"))
        Else
            Dim strFile As String = IO.Path.Combine(strRoot, uri.Host & Uri.UnescapeDataString(uri.AbsolutePath))
            If IO.File.Exists(strFile) Then
                strBody = IO.File.ReadAllText(strFile)
            Else
                intStatus = 404
                strBody = "Not found: " & uri.ToString()
            End If
        End If

        Dim bytBody() As Byte = Text.Encoding.UTF8.GetBytes(strBody)
        Dim bytHead() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & intStatus & If(intStatus = 200, " OK", " Not Found") & vbCrLf & _
            "Content-Type: text/plain" & vbCrLf & "Content-Length: " & bytBody.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(bytHead, 0, bytHead.Length)
        stream.Write(bytBody, 0, bytBody.Length)
        stream.Flush()
    End Sub

    Private Function DnsLookup(ByVal strName As String) As String
        Try
            For Each ip As Net.IPAddress In Net.Dns.GetHostEntry(strName).AddressList
                If ip.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then
                    Return "<html><body><div>A record found: " & ip.ToString() & " </div></body></html>"
                End If
            Next
        Catch ex As Exception
        End Try
        Return "<html><body><div>No A record found for " & strName & "</div></body></html>"
    End Function
End Module
