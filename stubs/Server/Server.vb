' Stand-in for the servers that this machine can't reach, on 127.0.0.1:
' - a time server: the daytime service (port 13) answers each connection with one line,
'   the current UTC time in NIST's form "JJJJJ YY-MM-DD HH:MM:SS TT L H msADV UTC(NIST) *";
' - the web server www.ham.example, reached through http_proxy (port 8013): it answers
'   /iprem_ho.php4 with the caller's address and host name, and serves
'   /_sw/timeserver/TimeServerVer.txt from a data file (stubs/TimeServerVer.txt).
' Usage: Server.exe <daytime port> <web port> <data file>
Module Server

    Sub Main(ByVal args() As String)
        Dim zeitPort = CInt(args(0))
        Dim webPort = CInt(args(1))
        Dim datei = args(2)

        Dim zeit As New TcpListener(IPAddress.Loopback, zeitPort)
        zeit.Start()
        Dim web As New HttpListener
        web.Prefixes.Add("http://*:" & webPort & "/")
        web.Start()
        Console.WriteLine("Server: daytime 127.0.0.1:" & zeitPort & ", web 127.0.0.1:" & webPort)

        Dim tageszeit As New Threading.Thread(
            Sub()
                Do
                    Using client = zeit.AcceptTcpClient()
                        Dim utc = Date.UtcNow
                        ' The Modified Julian Date counts the days since 17 November 1858.
                        Dim mjd = CInt(Math.Floor((utc - New Date(1858, 11, 17)).TotalDays))
                        Dim zeile = mjd & " " & utc.ToString("yy-MM-dd HH:mm:ss") & " 00 0 0   0.0 UTC(NIST) *" & vbCrLf
                        Dim bytes = Text.Encoding.ASCII.GetBytes(zeile)
                        client.GetStream().Write(bytes, 0, bytes.Length)
                    End Using
                Loop
            End Sub)
        tageszeit.IsBackground = True
        tageszeit.Start()

        Do
            Dim context = web.GetContext()
            Dim antwort As String = Nothing
            Select Case context.Request.Url.AbsolutePath
                Case "/iprem_ho.php4"
                    Dim adresse = context.Request.RemoteEndPoint.Address
                    antwort = adresse.ToString() & " " & Dns.GetHostEntry(adresse).HostName
                Case "/_sw/timeserver/TimeServerVer.txt"
                    antwort = File.ReadAllText(datei)
                Case Else
                    context.Response.StatusCode = 404
            End Select
            Dim inhalt = Text.Encoding.UTF8.GetBytes(If(antwort, ""))
            context.Response.OutputStream.Write(inhalt, 0, inhalt.Length)
            context.Response.Close()
        Loop
    End Sub

End Module
