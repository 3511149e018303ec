Imports System.Text.RegularExpressions
Imports System.Net
Imports System.IO
Public Class Links

    ''' <summary>
    ''' Substring searched for in each absolute link; CheckLinkDetail lowercases it before
    ''' comparing.
    ''' </summary>
    Private vUrl As String
    ''' <summary>
    ''' Request timeout in seconds; the first fetch replaces zero with 10, and that value is then
    ''' kept.
    ''' </summary>
    Private vTryTime As Long
    Private vKeyword As String
    Private vMaxTime As Integer

    Public linknofollow As Boolean

    Public linkurl As String
    Public linkpos As Integer
    Public linktxt As String

    Public linknum As Integer
    ''' <summary>
    ''' Whole seconds that CheckBadLink spent on its fetch.
    ''' </summary>
    Public querytime As Long

    '访问返回信息
    Public linkheader As New Dictionary(Of String, String)
    Public websrc As String
    ''' <summary>
    ''' Set by the fetch methods when an exception occurs, and reset at the start of each check.
    ''' </summary>
    Public linkerr As Boolean = False

    Public Property Url() As String
        Get
            Return vUrl
        End Get
        Set(ByVal value As String)
            vUrl = value
        End Set
    End Property

    Public Property TryTime() As Long
        Get
            Return vTryTime
        End Get
        Set(ByVal value As Long)
            vTryTime = value
        End Set
    End Property

    ''' <summary>检查目标页面外链(城外外链)</summary>
    ''' <param name="chkurl">目标网站</param>
    Public Function CheckLinkDetail(ByVal chkurl As String) As String
        Dim i As Integer, k As Integer, s As String, a() As String, tstr As String, strurl As String, linkstr() As String, checkstr As String
        Dim linkcount As Integer, nofollow As Boolean

        ' Clears the previous results so that a failed fetch or an unmatched page leaves them
        ' empty.
        linkerr = False
        linktxt = ""
        linkurl = ""
        linkpos = 0
        linknum = 0
        linknofollow = False


        Dim str As String = GetHttpPage(chkurl, "")
        If linkerr = True Then
            ' On failure, reports only the exception text between the first ": " and the next "。",
            ' or "" if either marker is missing.
            s = GetMemo(str, ": ", "。")
        Else

            ' The page is lowercased, and Url is lowercased when compared. Piece 0 is the text
            ' before the first anchor, so the loop starts at 1.
            a = Split(LCase(str), "<a")
            i = UBound(a)
            linknum = i
            s = ""
            For k = 1 To i

                ' Piece k begins just after "<a", so this is the opening tag's attributes up to
                ' its ">", and nofollow is detected only inside that tag.
                tstr = GetMemo(LCase(a(k)), " ", ">")


                If InStr(tstr, "nofollow") <> 0 Then
                    nofollow = True
                Else
                    nofollow = False

                End If

                strurl = GetMemo(a(k), "href=", "</a>")

                If strurl <> "" Then
                    '获取链接部分
                    linkstr = Split(strurl, ">")
                    linkstr(0) = Replace(linkstr(0), """", "")
                    linkstr(0) = Trim(linkstr(0))
                    checkstr = Split(linkstr(0), " ")(0)
                    checkstr = Replace(Replace(checkstr, "'", ""), """", "")

                    If InStr(Trim(checkstr), "http://") = 1 Then
                        linkcount = linkcount + 1

                        '检查链接是否有效（不能包括跳转链接）
                        If InStr(Trim(checkstr), LCase(vUrl)) > 0 Then
                            ' linkurl, linkpos, linktxt and linknofollow are overwritten by each
                            ' later match, while the report in s keeps the first match.
                            linkurl = checkstr
                            ' One-based position among the counted absolute links, not among all
                            ' anchors.
                            linkpos = linkcount
                            linknofollow = nofollow

                            If InStr(strurl, ">") Then
                                ' ClearHtml strips known inline tags, and the text after the first
                                ' ">" becomes the anchor text; `"...">` followed by `<b>home</b>`
                                ' gives "home". If an unstripped tag such as <em> remains, the
                                ' piece is "<em", and the closing ">" is restored below.
                                linktxt = Split(ClearHtml(strurl), ">")(1).Trim
                                If InStr(linktxt, "<") Then
                                    linktxt = linktxt & ">"
                                End If
                            Else
                                linktxt = ""
                            End If

                            ' Only the first match builds the report, so its position may differ
                            ' from the final linkpos.
                            If s = "" Then
                                s = "链接URL:" & linkurl & "；链接文字:" & linktxt & "；外链位置:" & linkpos & "；Nofollow:" & IIf(linknofollow = True, "发现", "未发现")
                            End If
                        End If

                    End If
                End If
            Next
            ' Total count of absolute links, used as the denominator in the report.
            linknum = linkcount
            If s = "" Then
                s = "未发现本站链接"
            Else
                ' Inserts "/total" after the position, so the second of five links reads "2/5".
                s = s.Replace("；Nofollow", "/" & linknum & "；Nofollow")
            End If

        End If

        Return s

    End Function

    ''' <summary>获取回值信息</summary>
    ''' <param name="chkurl">目标网站</param>
    Public Function CheckBadLink(ByVal chkurl As String) As String
        ' Fetches a page, stores either the body or the trimmed error text in websrc and returns
        ' it, and records the elapsed seconds in querytime.
        Dim str As String
        Dim s As String
        Dim starttime As DateTime

        websrc = ""
        linkerr = False

        starttime = Now()

        If InStr(chkurl.Trim.ToLower, "http://") = 0 Then
            str = GetHttpPage("http://" & chkurl, "")
        Else
            str = GetHttpPage(chkurl, "")
        End If

        If linkerr = True Then
            s = GetMemo(str, ": ", "。")
            querytime = DateDiff("s", starttime, Now())
        Else
            s = str
            querytime = DateDiff("s", starttime, Now())
        End If

        websrc = s
        Return s
    End Function

    ''' <summary>转换网址</summary>
    Public Function TrimUrl(ByVal u As String) As String
        Dim s As String
        s = Trim(u)
        If InStr(LCase(s), "http://") Then
            TrimUrl = Split(LCase(s), "http://")(1)
        Else
            TrimUrl = s
        End If
        If Right(TrimUrl, 1) = "/" Then TrimUrl = Left(TrimUrl, Len(TrimUrl) - 1)
    End Function

    ''' <summary>获取页面编码</summary>
    ''' <param name="strs"></param>
    Public Function GetChar(ByVal strs As String) As String
        ' Errors are skipped rather than raised.
        On Error Resume Next
        Dim tempstr As String
        ' Takes the text after the first "charset=" up to the next ">", drops any leading quote and
        ' cuts it at the next quote, so charset=utf-8"> and charset="utf-8"> give "utf-8". A missing
        ' or empty value gives gb2312.
        tempstr = Trim(GetMemo(LCase(strs), "charset=", ">"))
        If tempstr = "" Then
            GetChar = "gb2312"
        Else
            GetChar = Trim(Split(Split(tempstr.TrimStart(""""c, "'"c), """")(0), "'")(0))
            If GetChar = "" Then GetChar = "gb2312"
        End If

    End Function


    ''' <summary>获取指定文本</summary>
    Public Function GetMemo(ByVal temp As String, ByVal firststr As String, ByVal endstr As String) As String
        ' Returns the text strictly between the first firststr and the next endstr after it, or ""
        ' when either is missing; GetMemo("a=1;b=2", "=", ";") gives "1".
        On Error Resume Next
        Dim Startposition As Long, Endposition, MemoLength As Long
        If InStr(temp, firststr) > 0 And InStr(temp, firststr) > 0 Then
            Startposition = InStr(temp, firststr)
            If Startposition = 0 Then
                GetMemo = ""
                Exit Function
            End If
            ' The search for endstr starts just past firststr, so overlapping markers are not
            ' matched.
            Endposition = InStr(CInt(Startposition + Len(firststr)), temp, endstr)
            If Endposition = 0 Then
                GetMemo = ""
                Exit Function
            End If
            MemoLength = Endposition - (Startposition + Len(firststr))
            GetMemo = Mid(temp, Startposition + Len(firststr), MemoLength)
        Else
            GetMemo = ""
        End If
    End Function


    ''' <summary>读取文件</summary>
    ''' <param name="url">网址</param>
    Public Function GetFilePage(ByVal url As String) As String        '读取URL中的文件

        Dim StreamWeb As StreamReader
        Dim ReceiveStream As System.IO.Stream
        Dim content As String

        ' The result is cast to FileWebRequest, so only file URIs can be read here; the body is
        ' always decoded as gb2312, and exceptions reach the caller.
        Dim requestFile As FileWebRequest = System.Net.WebRequest.Create(url)
        ReceiveStream = requestFile.GetResponse.GetResponseStream

        StreamWeb = New StreamReader(ReceiveStream, System.Text.Encoding.GetEncoding("gb2312"))

        content = StreamWeb.ReadToEnd
        StreamWeb.Close()
        Return content
    End Function

    ''' <summary>读取HTTP页面</summary>
    ''' <param name="url">网址</param>
    ''' <param name="encode">页面编码(为空时自动获取)</param>
    Public Function GetHttpPage(ByVal url As String, ByVal encode As String) As String
        Dim i As Integer
        Dim Hwebreq As HttpWebRequest
        Dim ReceiveStream As System.IO.Stream
        Dim StreamWeb As StreamReader

        Dim chkwp As CookieContainer
        Dim content As String
        Dim chencode As String

        Try

            url = Regex.Replace(url, "http://", "", RegexOptions.IgnoreCase)
            If Not LCase(url).StartsWith("https://") Then url = "http://" & url

            Hwebreq = HttpWebRequest.Create(url)

            chkwp = New CookieContainer
            Hwebreq.CookieContainer = chkwp

            If vTryTime = 0 Then vTryTime = 10


            Hwebreq.KeepAlive = True
            Hwebreq.ContentType = "application/x-www-form-urlencoded"
            Hwebreq.Accept = "text/html,application/xhtml+xml,application/xml;q=0.9,*/*;q=0.8"
            Hwebreq.UserAgent = "Mozilla/5.0 (Windows; U; Windows NT 5.2; zh-CN; rv:1.9.2.8) Gecko/20100722 Firefox/3.6.8"
            ' Both timeouts take TryTime in seconds and convert it to milliseconds; the default 10
            ' gives 10000 ms.
            Hwebreq.Timeout = vTryTime * 1000
            Hwebreq.ReadWriteTimeout = vTryTime * 1000


            '获取对象
            If encode = "" Then
                ' Without an explicit encoding, the first read is always decoded as gb2312.
                ReceiveStream = Hwebreq.GetResponse.GetResponseStream
                StreamWeb = New StreamReader(ReceiveStream, System.Text.Encoding.GetEncoding("gb2312"))
            Else
                ReceiveStream = Hwebreq.GetResponse.GetResponseStream
                StreamWeb = New StreamReader(ReceiveStream, System.Text.Encoding.GetEncoding(encode))
            End If

            content = StreamWeb.ReadToEnd

            If encode = "" Then
                '自动获取编码
                chencode = GetChar(content)

                '判断编码是否正确
                If InStr(content, "€") Then
                    chencode = "utf-8"
                ElseIf chencode = "" Then
                    chencode = "gb2312"
                End If

                ' Any other charset causes a second download through GetHttpPage1 with that
                ' encoding. That call replaces linkheader, and on failure it sets linkerr and
                ' returns exception text as the content.
                If chencode <> "gb2312" Then
                    content = GetHttpPage1(url, chencode)
                End If
            End If

            ' Cleared first so that the dictionary holds only the latest response's headers.
            linkheader.Clear()
            For i = 0 To Hwebreq.GetResponse.Headers.Count - 1
                linkheader.Add(Hwebreq.GetResponse.Headers.Keys(i).ToString, Hwebreq.GetResponse.Headers.Item(i).ToString)
            Next

            StreamWeb.Close()
            Return content
        Catch ex As Exception
            ' Failure path: closes the stream, empties the headers, sets the flag and returns the
            ' full exception text, which callers trim with GetMemo.
            If ReceiveStream IsNot Nothing Then ReceiveStream.Close()
            linkheader.Clear()
            linkerr = True
            Return ex.ToString
        End Try


    End Function


    ''' <summary>读取HTTP页面</summary>
    ''' <param name="url">网址</param>
    Private Function GetHttpPage1(ByVal url As String, ByVal encode As String) As String
        ' Same request setup as GetHttpPage, but it uses the URL as given, decodes with the
        ' supplied encoding, and sets only Timeout.
        Dim i As Integer
        Dim Hwebreq As HttpWebRequest
        Dim ReceiveStream As System.IO.Stream
        Dim StreamWeb As StreamReader

        Dim chkwp As CookieContainer
        Dim content As String

        Try

            Hwebreq = HttpWebRequest.Create(url)

            chkwp = New CookieContainer
            Hwebreq.CookieContainer = chkwp

            If vTryTime = 0 Then vTryTime = 10

            Hwebreq.KeepAlive = True
            Hwebreq.ContentType = "application/x-www-form-urlencoded"
            Hwebreq.Accept = "text/html,application/xhtml+xml,application/xml;q=0.9,*/*;q=0.8"
            Hwebreq.UserAgent = "Mozilla/5.0 (Windows; U; Windows NT 5.2; zh-CN; rv:1.9.2.8) Gecko/20100722 Firefox/3.6.8"
            Hwebreq.Timeout = vTryTime * 1000

            '获取对象
            ReceiveStream = Hwebreq.GetResponse.GetResponseStream


            StreamWeb = New StreamReader(ReceiveStream, System.Text.Encoding.GetEncoding(encode))    '设置读取中文编码

            content = StreamWeb.ReadToEnd
            linkheader.Clear()
            For i = 0 To Hwebreq.GetResponse.Headers.Count - 1
                linkheader.Add(Hwebreq.GetResponse.Headers.Keys(i).ToString, Hwebreq.GetResponse.Headers.Item(i).ToString)
            Next

            StreamWeb.Close()
            Return content
        Catch ex As Exception
            If ReceiveStream IsNot Nothing Then ReceiveStream.Close()
            linkheader.Clear()
            linkerr = True
            Return ex.ToString
        End Try


    End Function

    ''' <summary>读取连接头信息 </summary>
    ''' <param name="url">网站域名(不包括http://)</param>
    Public Function GetLinkHeader(ByVal url As String) As Dictionary(Of String, String)
        ' Because errors are skipped, a failed request returns the dictionary with whatever
        ' headers were added before the failure, possibly none.
        On Error Resume Next

        Dim Hwebreq As HttpWebRequest
        Dim chkwp As CookieContainer
        Dim chdic As Dictionary(Of String, String)
        Dim i As Integer

        ' Expects a bare host; a scheme is always prepended, and the timeout is fixed at 15
        ' seconds instead of TryTime.
        Hwebreq = HttpWebRequest.Create("http://" + url)
        chkwp = New CookieContainer
        Hwebreq.CookieContainer = chkwp
        Hwebreq.Timeout = 15000


        chdic = New Dictionary(Of String, String)
        For i = 0 To Hwebreq.GetResponse.Headers.Count - 1
            Debug.Print(Hwebreq.GetResponse.Headers.Item(i).ToString)
            Debug.Print(Hwebreq.GetResponse.Headers.Keys(i).ToString)
            chdic.Add(Hwebreq.GetResponse.Headers.Keys(i).ToString, Hwebreq.GetResponse.Headers.Item(i).ToString)
        Next
        Hwebreq.GetResponse.Close()
        Return chdic

    End Function

    ''' <summary>
    ''' Lowercases the text and then deletes entities and each listed tag family, keeping only inner
    ''' text; CheckLinkDetail uses it to extract anchor text.
    ''' </summary>
    Public Function ClearHtml(ByVal content As String)
        On Error Resume Next
        '去处无用的信息内容

        content = LCase(content)

        '替换HTML脚本 标题
        content = ReplaceHtml("&#[^>]*;", content)
        content = ReplaceHtml("</?marquee[^>]*>", content)
        content = ReplaceHtml("</?object[^>]*>", content)
        content = ReplaceHtml("</?param[^>]*>", content)
        content = ReplaceHtml("</?embed[^>]*>", content)
        content = ReplaceHtml("</?table[^>]*>", content)
        content = ReplaceHtml("&nbsp;", content)
        content = ReplaceHtml("</?tr[^>]*>", content)
        content = ReplaceHtml("</?th[^>]*>", content)
        content = ReplaceHtml("</?p[^>]*>", content)
        content = ReplaceHtml("</?a[^>]*>", content)
        content = ReplaceHtml("</?img[^>]*>", content)
        content = ReplaceHtml("</?tbody[^>]*>", content)
        content = ReplaceHtml("</?li[^>]*>", content)
        content = ReplaceHtml("</?span[^>]*>", content)
        content = ReplaceHtml("</?div[^>]*>", content)
        content = ReplaceHtml("</?th[^>]*>", content)
        content = ReplaceHtml("</?td[^>]*>", content)
        content = ReplaceHtml("</?script[^>]*>", content)
        content = ReplaceHtml("(javascript|jscript|vbscript|vbs):", content)
        content = ReplaceHtml("on(mouse|exit|error|click|key)", content)
        content = ReplaceHtml("<\\?xml[^>]*>", content)
        content = ReplaceHtml("<\/?[a-z]+:[^>]*>", content)
        content = ReplaceHtml("</?font[^>]*>", content)
        content = ReplaceHtml("</?b[^>]*>", content)
        content = ReplaceHtml("</?u[^>]*>", content)
        content = ReplaceHtml("</?i[^>]*>", content)
        content = ReplaceHtml("</?strong[^>]*>", content)
        content = ReplaceHtml("</?meta[^>]*>", content)
        content = ReplaceHtml("</?style[^>]*>", content)
        content = ReplaceHtml("</?script[^>]*>", content)
        content = ReplaceHtml("</?!--[^>]*>", content)
        content = ReplaceHtml("</?head[^>]*>", content)
        content = ReplaceHtml("</?body[^>]*>", content)

        Return content
    End Function

    ''' <summary>
    ''' Deletes every match of patrn, ignoring case; since errors are skipped, an invalid pattern
    ''' returns the content unchanged.
    ''' </summary>
    Public Function ReplaceHtml(ByVal patrn As String, ByVal content As String)
        Dim r As Regex
        On Error Resume Next
        ' 创建正则表达式。
        r = New Regex(patrn, RegexOptions.IgnoreCase)
        content = r.Replace(content, "")
        Return content
    End Function

End Class
