' Stand-in for the vendor's servers, which cannot be had here; it listens on this machine only.
'  - the service (TCP 9001): 111|test, 009|NULL answered from contacts.txt; registration, dongles and
'    updates are never granted.
'  - the SMS gateway (TCP 9002): 001|name|pw|tel|text and 002|name|pw, answered 001|<code> / 002|<code>
'    with the codes ModuleThread.SMSErrorShow reads; each message sent is added to outbox.txt.
'  - the remote-query web service (HTTP 9080, reached as the programs' http_proxy): every post and upload
'    is recorded in web\, answered "ok"; netQueryLogin only for the account in netquery-account.txt.
' Usage: Server.exe [data folder] (default: server-data beside the program).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module Server
    Public DataDir As String
    Public ServicePort As Integer = 9001
    Public SMSPort As Integer = 9002
    Public WebPort As Integer = 9080
    Private ReadOnly FileLock As New Object

    Public Sub Main(ByVal args() As String)
        Start(If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "server-data")))
        Console.WriteLine("Server stand-in listening on 127.0.0.1:{0} (service), :{1} (SMS), :{2} (web)", ServicePort, SMSPort, WebPort)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ' Starts the three listeners in the background and returns.
    Public Sub Start(ByVal dir As String)
        DataDir = dir
        Directory.CreateDirectory(Path.Combine(DataDir, "web"))
        Defaults("contacts.txt", "本地服务*010-00000000*10000*service@msn.example*service@shop.example*http://localhost/")
        Defaults("sms-account.txt", "shop|123456")
        Defaults("netquery-account.txt", "shop|123456")
        Listen(ServicePort, AddressOf ServiceReply)
        Listen(SMSPort, AddressOf SMSReply)
        Dim web As New TcpListener(IPAddress.Loopback, WebPort)
        web.Start()
        Background(Sub()
                       Do
                           Dim c As TcpClient = web.AcceptTcpClient()
                           Background(Sub() WebRequestDo(c))
                       Loop
                   End Sub)
    End Sub

    Private Sub Defaults(ByVal name As String, ByVal text As String)
        If Not File.Exists(Path.Combine(DataDir, name)) Then File.WriteAllText(Path.Combine(DataDir, name), text)
    End Sub

    Private Function ReadSetting(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(DataDir, name), Encoding.UTF8).Trim()
    End Function

    Private Sub Background(ByVal work As ThreadStart)
        Dim t As New Thread(work)
        t.IsBackground = True
        t.Start()
    End Sub

    ' One request, one reply of at most 256 bytes, then the connection is closed.
    Private Sub Listen(ByVal port As Integer, ByVal reply As Func(Of String, String))
        Dim l As New TcpListener(IPAddress.Loopback, port)
        l.Start()
        Background(Sub()
                       Do
                           Using c As TcpClient = l.AcceptTcpClient()
                               Try
                                   Dim s As NetworkStream = c.GetStream()
                                   Dim buf(4095) As Byte
                                   Dim n As Integer = s.Read(buf, 0, buf.Length)
                                   Dim answer() As Byte = Encoding.UTF8.GetBytes(reply(Encoding.UTF8.GetString(buf, 0, n)))
                                   s.Write(answer, 0, Math.Min(answer.Length, 256))
                               Catch ex As Exception
                                   Console.WriteLine(ex.Message)
                               End Try
                           End Using
                       Loop
                   End Sub)
    End Sub

    Public Function ServiceReply(ByVal request As String) As String
        Dim f() As String = request.Split("|"c)
        Select Case f(0)
            Case "111"
                Return "111|ok"
            Case "009"
                Return "009|" & ReadSetting("contacts.txt")
            Case Else
                ' Registration, dongles and updates: never granted.
                Return f(0) & "|0"
        End Select
    End Function

    Public Function SMSReply(ByVal request As String) As String
        Dim f() As String = request.Split(New Char() {"|"c}, 5)
        Dim account() As String = ReadSetting("sms-account.txt").Split("|"c)
        If f.Length < 3 OrElse (f(0) <> "001" And f(0) <> "002") Then Return f(0) & "|-5"
        If f(1) <> account(0) Or f(2) <> account(1) Then Return f(0) & "|-2"
        If f(0) = "002" Then Return "002|-1"
        If f.Length < 5 OrElse f(4).Trim() = "" Then Return "001|-6"
        If f(3).Length <> 11 Or Not f(3).All(AddressOf Char.IsDigit) Then Return "001|-24"
        If f(4).Length >= 70 Then Return "001|-10"
        SyncLock FileLock
            File.AppendAllText(Path.Combine(DataDir, "outbox.txt"), f(3) & "|" & f(4).Replace(vbCr, " ").Replace(vbLf, " ") & vbLf, New UTF8Encoding(False))
        End SyncLock
        Return "001|-1"
    End Function

    ' A minimal HTTP/1.x server: records the request and answers "ok" (a refused login answers "no").
    Private Sub WebRequestDo(ByVal c As TcpClient)
        Try
            Using c
                Dim s As NetworkStream = c.GetStream()
                Dim head As New StringBuilder
                Do Until head.ToString().EndsWith(vbCrLf & vbCrLf)
                    Dim b As Integer = s.ReadByte()
                    If b < 0 Then Exit Sub
                    head.Append(ChrW(b))
                Loop
                Dim lines() As String = head.ToString().Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim length As Integer = 0
                For Each h As String In lines
                    If h.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = CInt(h.Substring(15).Trim())
                    If h.StartsWith("Expect:", StringComparison.OrdinalIgnoreCase) Then
                        Dim cont() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                        s.Write(cont, 0, cont.Length)
                    End If
                Next
                Dim body(length - 1) As Byte
                Dim got As Integer = 0
                Do While got < length
                    Dim n As Integer = s.Read(body, got, length - got)
                    If n <= 0 Then Exit Do
                    got += n
                Loop
                Dim url As String = lines(0).Split(" "c)(1)
                Dim page As String = Path.GetFileNameWithoutExtension(New Uri(New Uri("http://localhost/"), url).AbsolutePath)
                Dim answer As String = "ok"
                If page = "netQueryLogin" Then
                    Dim form As String = WebUtility.UrlDecode(Encoding.UTF8.GetString(body))
                    If form <> "name=" & ReadSetting("netquery-account.txt").Replace("|", "&pw=") Then answer = "no"
                End If
                SyncLock FileLock
                    Dim record As String = Path.Combine(DataDir, "web", page & "-" & DateTime.Now.ToString("yyyyMMddHHmmssfff") & "-" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".txt")
                    File.WriteAllBytes(record, Encoding.UTF8.GetBytes(url & vbLf).Concat(body).ToArray())
                End SyncLock
                Dim reply() As Byte = Encoding.UTF8.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/html" & vbCrLf & "Content-Length: " & answer.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & answer)
                s.Write(reply, 0, reply.Length)
            End Using
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
End Module
