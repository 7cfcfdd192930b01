'Stand-in for the two servers FreenauteSTART reaches outside this machine, neither reachable here: the SMS
'gateway of the owner's mobile subscription (URL_6) and the publisher's site (URL_7). It listens on
'127.0.0.1 and a port of its command line:
'    mono Stubs.exe <port> <accounts file> <outbox folder> <site folder>
'/sendmsg, GET or POST, takes user, pass and msg from the query: 400 when one is missing or empty, 403 when
'"user pass" is not a line of the accounts file, else it delivers: it appends the message, with the time it
'came, to <outbox folder>/<user>.txt, which stands for the subscriber's phone, and answers 200.
'Any other path is a file of the site folder (the version file updatFreenauteSTART.ini): that file, or 404.
'HTTP is read off the socket: the program posts with no body and no Content-Length, which Mono's
'HttpListener refuses with 411 where the real gateway answers.
'Run as "Stubs.exe xdg-open <address or file>", it is the stand-in of xdg-open instead (XdgOpen.vb).
Public Module Gateway

    Sub Main(args As String())
        If args(0) = "xdg-open" Then
            XdgOpen.Record(args(1))
            Return
        End If
        Serve(CInt(args(0)), args(1), args(2), args(3))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Sub Serve(port As Integer, accounts As String, outbox As String, site As String)
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim worker As New Threading.Thread(Sub()
                                               Do
                                                   Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                                                       Try
                                                           Answer(stream, accounts, outbox, site)
                                                       Catch ex As Exception
                                                       End Try
                                                   End Using
                                               Loop
                                           End Sub) With {.IsBackground = True}
        worker.Start()
    End Sub

    Sub Answer(stream As Stream, accounts As String, outbox As String, site As String)
        Dim reader As New StreamReader(stream, Text.Encoding.ASCII)
        Dim target = reader.ReadLine().Split(" "c)(1).Split({"?"c}, 2)
        While reader.ReadLine() <> ""
        End While
        Dim status = "200 OK"
        Dim body As Byte() = {}
        If target(0) = "/sendmsg" Then
            Dim query = Web.HttpUtility.ParseQueryString(If(target.Length > 1, target(1), ""))
            Dim user = query("user"), pass = query("pass"), msg = query("msg")
            If String.IsNullOrEmpty(user) OrElse String.IsNullOrEmpty(pass) OrElse String.IsNullOrEmpty(msg) Then
                status = "400 Bad Request"
            ElseIf Not File.ReadAllLines(accounts).Any(Function(line) String.Join(" ", line.Split(CType(Nothing, Char()), StringSplitOptions.RemoveEmptyEntries)) = user & " " & pass) Then
                status = "403 Forbidden"
            Else
                File.AppendAllText(Path.Combine(outbox, user & ".txt"), Date.Now.ToString("s") & " " & msg & vbLf)
            End If
        Else
            Dim file = Path.Combine(site, Uri.UnescapeDataString(target(0)).TrimStart("/"c))
            If IO.File.Exists(file) Then body = IO.File.ReadAllBytes(file) Else status = "404 Not Found"
        End If
        Dim head = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub
End Module
