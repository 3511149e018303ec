' Stand-in for the web (stubs/web): a small HTTP server on 127.0.0.1 that the programs use as their
' HTTP proxy (http_proxy, or WebRequest.DefaultWebProxy in tests). It reads absolute-URI requests
' (GET, HEAD and POST; hosts by name or literal IP) and answers each from, in this order: a static
' file <static>/HOST/PATH, the pages computed for the other services (Services.vb: ranks, site
' tools, ...) and the search engines (Engines.vb), the corpus sites' own pages (Corpus.vb); anything else is 404.
'   mono web.exe [--port P] [--corpus DIR] [--static DIR]
'   mono web.exe [--corpus DIR] --linkdb FOLDER   (writes 005's databases into FOLDER and exits: LinkDb.vb)
'   mono web.exe [--corpus DIR] --fennerdb FOLDER   (writes 004's keyword index into FOLDER and exits: FennerDb.vb)

Public Class Request
    Public Method As String = "GET"
    Public Version As String = "HTTP/1.0"
    Public Url As String = ""
    ''' <summary>The host in lower case, as named in the request (a literal IP stays an IP).</summary>
    Public Host As String = ""
    ''' <summary>The path, percent-decoded.</summary>
    Public Path As String = "/"
    Public RawQuery As String = ""
    Public Query As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Form As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Body As Byte() = New Byte() {}

    ''' <summary>A query (or else form) parameter, "" when absent.</summary>
    Public Function Param(name As String) As String
        If Query.ContainsKey(name) Then Return Query(name)
        If Form.ContainsKey(name) Then Return Form(name)
        Return ""
    End Function

    ''' <summary>A numeric parameter, or the default when absent or not a number.</summary>
    Public Function Num(name As String, def As Integer) As Integer
        Dim v As Integer
        If Integer.TryParse(Param(name), v) Then Return v
        Return def
    End Function
End Class

Public Class Reply
    Public Status As Integer = 200
    Public ContentType As String = "text/html"
    Public Body As Byte() = New Byte() {}
    Public Modified As DateTime = DateTime.MinValue
    ''' <summary>Sent chunked (computed pages) rather than with a Content-Length (files).</summary>
    Public Chunked As Boolean = True

    ''' <summary>An HTML (or other text) answer encoded in the charset the caller decodes with.</summary>
    Public Shared Function Text(s As String, charset As String, Optional type As String = "text/html") As Reply
        Return New Reply With {.ContentType = type & "; charset=" & charset, .Body = Encoding.GetEncoding(charset).GetBytes(s)}
    End Function

    Public Shared Function NotFound(url As String) As Reply
        Dim r = Text("<html><head><title>404 Not Found</title></head><body><h1>Not Found</h1><p>The requested URL " &
                     url & " was not found on this server.</p></body></html>", "iso-8859-1")
        r.Status = 404
        Return r
    End Function
End Class

Public Class Server
    ''' <summary>Print one line per request (set by Main; tests stay quiet).</summary>
    Public Shared Log As Boolean

    Private listener As TcpListener
    Private ReadOnly data As Corpus
    Private ReadOnly staticDir As String
    Private running As Boolean
    Private vPort As Integer

    Private Sub New(corpusDir As String, staticDir As String)
        data = Corpus.Load(corpusDir)
        Me.staticDir = staticDir
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return vPort
        End Get
    End Property

    ''' <summary>Starts the server on 127.0.0.1:port (0 picks a free port) and returns at once.</summary>
    Public Shared Function Start(port As Integer, corpusDir As String, staticDir As String) As Server
        Dim s As New Server(corpusDir, staticDir)
        s.listener = New TcpListener(IPAddress.Loopback, port)
        ' A restart binds the port again at once, though connections of the last run (closed by a killed
        ' server) still wait in TIME_WAIT on it.
        s.listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        s.listener.Start()
        s.vPort = CType(s.listener.LocalEndpoint, IPEndPoint).Port
        s.running = True
        Dim t As New Thread(AddressOf s.AcceptLoop) With {.IsBackground = True}
        t.Start()
        Return s
    End Function

    Public Sub [Stop]()
        running = False
        listener.Stop()
    End Sub

    Public Shared Sub Main(args As String())
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        Dim port = 8118
        Dim corpusDir = Beside(here, "corpus"), staticDir = Beside(here, "static"), linkDir = "", fennerDir = ""
        For i = 0 To args.Length - 2
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--corpus" : corpusDir = args(i + 1)
                Case "--static" : staticDir = args(i + 1)
                Case "--linkdb" : linkDir = args(i + 1)
                Case "--fennerdb" : fennerDir = args(i + 1)
            End Select
        Next
        If linkDir <> "" Then
            LinkDb.Make(corpusDir, System.IO.Path.Combine(here, "..", "..", "..", "..", "005_LinkBuilder", "src", "linkresdb.sql"), linkDir)
            Return
        End If
        If fennerDir <> "" Then
            FennerDb.Make(corpusDir, fennerDir)
            Return
        End If
        Log = True
        Dim s = Start(port, corpusDir, staticDir)
        Console.WriteLine("web: proxy on 127.0.0.1:" & s.Port & ", " & s.data.Pages.Count & " corpus pages from " & corpusDir)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>The folder beside the sources (bin/Debug/../../name), else beside the exe.</summary>
    Private Shared Function Beside(here As String, name As String) As String
        Dim src = System.IO.Path.GetFullPath(System.IO.Path.Combine(here, "..", "..", name))
        If Directory.Exists(src) Then Return src
        Return System.IO.Path.Combine(here, name)
    End Function

    Private Sub AcceptLoop()
        While running
            Dim c As TcpClient
            Try
                c = listener.AcceptTcpClient()
            Catch
                Exit While
            End Try
            Dim t As New Thread(Sub() Serve(c)) With {.IsBackground = True}
            t.Start()
        End While
    End Sub

    ''' <summary>
    ''' Answers the requests of one connection. It stays open (HTTP/1.1 keep-alive) until the client
    ''' closes it or asks to: Mono's HttpWebRequest keeps its two connections to the proxy and reuses
    ''' them, and stalls when the proxy closes them under it. An idle connection is dropped after
    ''' longer than Mono keeps one (100 s).
    ''' </summary>
    Private Sub Serve(c As TcpClient)
        Try
            c.ReceiveTimeout = 120000
            ' An answer goes out in several writes (head, chunk size, body, end): NoDelay sends each at
            ' once instead of waiting for the client's delayed ACK.
            c.NoDelay = True
            c.SendTimeout = 15000
            Dim ns = c.GetStream()
            Do
                Dim req = Read(ns)
                If req Is Nothing Then Exit Do
                Dim rep As Reply
                Try
                    rep = Answer(req)
                Catch ex As Exception
                    rep = Reply.Text("<html><body><h1>500</h1><pre>" & ex.ToString() & "</pre></body></html>", "utf-8")
                    rep.Status = 500
                End Try
                Dim keep = KeepAlive(req)
                Write(ns, req, rep, keep)
                If Log Then Console.WriteLine(req.Method & " " & req.Url & " -> " & rep.Status)
                If Not keep Then Exit Do
            Loop
        Catch ex As IOException
            ' the client closed the connection, or it stayed idle
        Catch ex As Exception
            If Log Then Console.WriteLine("web: " & ex.Message)
        Finally
            c.Close()
        End Try
    End Sub

    Private Shared Function KeepAlive(req As Request) As Boolean
        If req.Method = "CONNECT" Then Return False
        Dim h = ""
        For Each name In {"Proxy-Connection", "Connection"}
            If req.Headers.ContainsKey(name) Then h &= req.Headers(name).ToLowerInvariant() & ","
        Next
        If h.Contains("close") Then Return False
        Return req.Version = "HTTP/1.1" OrElse h.Contains("keep-alive")
    End Function

    Private Function Answer(req As Request) As Reply
        If req.Method = "CONNECT" Then Return New Reply With {.Status = 501}
        Dim f = StaticFile(req.Host, req.Path)
        If f <> "" Then
            Dim ext = System.IO.Path.GetExtension(f).ToLowerInvariant()
            Dim type = If(ext = ".htm" Or ext = ".html", "text/html", If(ext = ".txt", "text/plain", "application/octet-stream"))
            Return New Reply With {.ContentType = type, .Body = File.ReadAllBytes(f), .Modified = File.GetLastWriteTime(f), .Chunked = False}
        End If
        Dim r = If(Services.Answer(req, data), Engines.Answer(req, data))
        If r IsNot Nothing Then Return r
        Dim p = data.Find(req.Host, req.Path)
        If p IsNot Nothing Then
            r = Reply.Text(Engines.SitePage(p, data), p.Charset)
            r.Modified = p.Date
            Return r
        End If
        Return Reply.NotFound(req.Path)
    End Function

    ''' <summary>The file &lt;static&gt;/HOST/PATH, each name matched without case; "" when none.</summary>
    Private Function StaticFile(host As String, path As String) As String
        If staticDir = "" OrElse Not Directory.Exists(staticDir) Then Return ""
        Dim cur = staticDir
        Dim names = New List(Of String) From {host}
        names.AddRange(path.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries))
        For i = 0 To names.Count - 1
            Dim n = names(i)
            If n = ".." Or n = "." Then Return ""
            Dim last = (i = names.Count - 1)
            Dim hit = If(last, Directory.GetFiles(cur), Directory.GetDirectories(cur)).
                FirstOrDefault(Function(x) String.Equals(System.IO.Path.GetFileName(x), n, StringComparison.OrdinalIgnoreCase))
            If hit Is Nothing Then Return ""
            cur = hit
        Next
        Return If(File.Exists(cur), cur, "")
    End Function

    Private Shared Function Read(ns As NetworkStream) As Request
        Dim head = ReadHead(ns)
        If head Is Nothing Then Return Nothing
        Dim lines = head.Split(New String() {vbCrLf}, StringSplitOptions.None)
        Dim first = lines(0).Split(" "c)
        If first.Length < 2 Then Return Nothing
        Dim req As New Request With {.Method = first(0).ToUpperInvariant(), .Version = If(first.Length > 2, first(2).ToUpperInvariant(), "HTTP/1.0")}
        For i = 1 To lines.Length - 1
            Dim k = lines(i).IndexOf(":"c)
            If k > 0 Then req.Headers(lines(i).Substring(0, k).Trim()) = lines(i).Substring(k + 1).Trim()
        Next
        Dim target = first(1)
        If req.Method = "CONNECT" Then
            req.Host = target.Split(":"c)(0).ToLowerInvariant()
            req.Url = target
            Return req
        End If
        If Not target.ToLowerInvariant().StartsWith("http://") Then
            Dim h = ""
            req.Headers.TryGetValue("Host", h)
            target = "http://" & h & If(target.StartsWith("/"), target, "/" & target)
        End If
        req.Url = target
        Dim rest = target.Substring(7)
        Dim slash = rest.IndexOfAny(New Char() {"/"c, "?"c})
        Dim hostport = If(slash < 0, rest, rest.Substring(0, slash))
        rest = If(slash < 0, "/", rest.Substring(slash))
        req.Host = hostport.Split(":"c)(0).ToLowerInvariant()
        Dim q = rest.IndexOf("?"c)
        If q >= 0 Then
            req.RawQuery = rest.Substring(q + 1)
            rest = rest.Substring(0, q)
        End If
        If Not rest.StartsWith("/") Then rest = "/" & rest
        req.Path = Unescape(rest, False)
        ParseForm(req.RawQuery, req.Query)
        Dim len As Integer
        If req.Headers.ContainsKey("Content-Length") AndAlso Integer.TryParse(req.Headers("Content-Length"), len) AndAlso len > 0 Then
            If req.Headers.ContainsKey("Expect") AndAlso req.Headers("Expect").ToLowerInvariant().Contains("100-continue") Then
                Dim cont = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                ns.Write(cont, 0, cont.Length)
            End If
            Dim body(len - 1) As Byte
            Dim got = 0
            While got < len
                Dim n = ns.Read(body, got, len - got)
                If n <= 0 Then Exit While
                got += n
            End While
            req.Body = body
            ParseForm(Encoding.ASCII.GetString(body, 0, got), req.Form)
        End If
        Return req
    End Function

    Private Shared Function ReadHead(ns As NetworkStream) As String
        Dim buf As New List(Of Byte)
        While True
            Dim b = ns.ReadByte()
            If b < 0 Then Return Nothing
            buf.Add(CByte(b))
            Dim n = buf.Count
            If n >= 4 AndAlso buf(n - 4) = 13 AndAlso buf(n - 3) = 10 AndAlso buf(n - 2) = 13 AndAlso buf(n - 1) = 10 Then Exit While
            If n > 65536 Then Return Nothing
        End While
        Return Encoding.GetEncoding("iso-8859-1").GetString(buf.ToArray(), 0, buf.Count - 4)
    End Function

    Private Shared Sub ParseForm(s As String, into As Dictionary(Of String, String))
        For Each pair In s.Split("&"c)
            If pair = "" Then Continue For
            Dim k = pair.IndexOf("="c)
            Dim name = Unescape(If(k < 0, pair, pair.Substring(0, k)), True)
            If Not into.ContainsKey(name) Then into(name) = Unescape(If(k < 0, "", pair.Substring(k + 1)), True)
        Next
    End Sub

    ''' <summary>
    ''' Percent-decodes s. The callers encode queries in UTF-8 or in GB2312 (HttpUtility.UrlEncode
    ''' with either, or Mono's own escaping of a raw URL, which is UTF-8): bytes that form valid UTF-8
    ''' are read as UTF-8, others as GB2312.
    ''' </summary>
    Public Shared Function Unescape(s As String, plusIsSpace As Boolean) As String
        Dim bytes As New List(Of Byte)
        Dim i = 0
        While i < s.Length
            Dim ch = s(i)
            If ch = "%"c AndAlso IsHex(s, i + 1) Then
                bytes.Add(Convert.ToByte(s.Substring(i + 1, 2), 16))
                i += 3
                Continue While
            End If
            If ch = "+"c AndAlso plusIsSpace Then
                bytes.Add(32)
            Else
                bytes.AddRange(Encoding.UTF8.GetBytes(ch.ToString()))
            End If
            i += 1
        End While
        Dim arr = bytes.ToArray()
        Try
            Return New UTF8Encoding(False, True).GetString(arr)
        Catch ex As ArgumentException
            Return Encoding.GetEncoding("gb2312").GetString(arr)
        End Try
    End Function

    Private Shared Function IsHex(s As String, i As Integer) As Boolean
        If i + 1 >= s.Length Then Return False
        Return Uri.IsHexDigit(s(i)) AndAlso Uri.IsHexDigit(s(i + 1))
    End Function

    Private Shared Sub Write(ns As NetworkStream, req As Request, rep As Reply, keep As Boolean)
        Dim reason = If(rep.Status = 200, "OK", If(rep.Status = 404, "Not Found", If(rep.Status = 501, "Not Implemented", "Error")))
        Dim sb As New StringBuilder
        sb.Append("HTTP/1.1 " & rep.Status & " " & reason & vbCrLf)
        sb.Append("Date: " & DateTime.UtcNow.ToString("r") & vbCrLf)
        sb.Append("Server: web-standin" & vbCrLf)
        sb.Append("Content-Type: " & rep.ContentType & vbCrLf)
        ' Computed pages go out chunked: Mono 6.8 keeps a connection busy after a small answer with a
        ' Content-Length whose response is read to the end but never closed (as the callers do), and
        ' with two connections to the proxy the third request then stalls. Files keep their length
        ' (008 shows it); HTTP/1.0 clients get it too.
        Dim chunked = rep.Chunked AndAlso req.Version = "HTTP/1.1"
        sb.Append(If(chunked, "Transfer-Encoding: chunked", "Content-Length: " & rep.Body.Length) & vbCrLf)
        If rep.Modified <> DateTime.MinValue Then sb.Append("Last-Modified: " & rep.Modified.ToUniversalTime().ToString("r") & vbCrLf)
        ' Mono reads "Proxy-Connection" (not "Connection") on answers from a proxy.
        Dim cnc = If(keep, "keep-alive", "close")
        sb.Append("Connection: " & cnc & vbCrLf & "Proxy-Connection: " & cnc & vbCrLf & vbCrLf)
        Dim h = Encoding.ASCII.GetBytes(sb.ToString())
        ns.Write(h, 0, h.Length)
        If req.Method <> "HEAD" Then
            If chunked AndAlso rep.Body.Length > 0 Then
                Dim size = Encoding.ASCII.GetBytes(rep.Body.Length.ToString("x") & vbCrLf)
                ns.Write(size, 0, size.Length)
                ns.Write(rep.Body, 0, rep.Body.Length)
                ns.Write(Encoding.ASCII.GetBytes(vbCrLf), 0, 2)
            ElseIf Not chunked Then
                ns.Write(rep.Body, 0, rep.Body.Length)
            End If
            If chunked Then ns.Write(Encoding.ASCII.GetBytes("0" & vbCrLf & vbCrLf), 0, 5)
        End If
        ns.Flush()
    End Sub
End Class
