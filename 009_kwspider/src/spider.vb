Imports System.Web
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Class spider
    ''' <summary>
    ''' Downloads a page and decodes its body with the named encoding. Each call uses a new, empty
    ''' cookie container, so no cookies carry over between calls. Any failure (DNS, timeout, HTTP
    ''' error status, unknown encoding name) is caught and the exception text is returned as if it
    ''' were the page, so callers see no error and their marker searches usually find nothing.
    ''' </summary>
    Private Function GetHttpPage(ByVal url As String, ByVal encode As String, Optional ByVal trytime As Integer = 0) As String '获取网页内容函数
        Try

            Dim httprequest As System.Net.HttpWebRequest = Net.WebRequest.Create(url)
            Dim cc As System.Net.CookieContainer
            cc = New System.Net.CookieContainer
            httprequest.CookieContainer = cc

            ' A trytime of 0 means 10 seconds; any other value is taken as whole seconds, e.g. 5
            ' gives 5000 ms for both timeouts below.
            If trytime = 0 Then
                trytime = 10
            End If

            httprequest.KeepAlive = True
            httprequest.ContentType = "application/x-www-form-urlencoded"
            httprequest.Accept = "text/html,application/xhtml+xml,application/xml;q=0.9,*/*;q=0.8"
            httprequest.UserAgent = "Mozilla/5.0 (Windows; U; Windows NT 5.2; zh-CN; rv:1.9.2.8) Gecko/20100722 Firefox/3.6.8"
            ' Timeout bounds getting the response and ReadWriteTimeout bounds each read of the
            ' body stream; both take milliseconds, hence the factor of 1000.
            httprequest.Timeout = trytime * 1000
            httprequest.ReadWriteTimeout = trytime * 1000


            Dim httpresponse As System.Net.HttpWebResponse
            Dim httpstream As System.IO.Stream
            Dim streamreader As System.IO.StreamReader
            httpresponse = httprequest.GetResponse()
            httpstream = httpresponse.GetResponseStream()
            ' The encoding name must be one that Encoding.GetEncoding knows; an unknown name
            ' throws and the catch returns the error text instead of the page.
            streamreader = New System.IO.StreamReader(httpstream, System.Text.Encoding.GetEncoding(encode))
            Dim content = streamreader.ReadToEnd()
            ' Closing the response releases the connection and its stream once the whole body has
            ' been read into memory.
            httpresponse.Close()
            Return content
        Catch ex As Exception
            Return ex.ToString

        End Try

    End Function

#Region "百度新闻"

    ''' <summary>
    ''' Trims the keyword, URL-encodes it as gb2312 and asks the news search for 100 results on one
    ''' page (rn=100), with a 10-second timeout. The raw HTML goes to GetBaiduNewsSp, and each chunk
    ''' then goes to the Url/Title/Time/Header helpers.
    ''' </summary>
    Public Function GetBaiduNewsContent(ByVal kw As String) As String
        '下载html
        Dim url As String = "http://news.baidu.com/ns?cl=2&rn=100&tn=news&word=" & System.Web.HttpUtility.UrlEncode(Trim(kw), System.Text.Encoding.GetEncoding("gb2312"))

        Dim content = GetHttpPage(url, "gb2312", 10)
        Return content
    End Function

    ''' <summary>
    ''' A chunk from GetBaiduNewsSp begins just after "&lt;a ", so the first quoted value in it is
    ''' the first attribute of the result link, taken as the URL.
    ''' </summary>
    Public Function GetBaiduNewsUrl(ByVal content As String) As String
        Return Trim(GetMemo(content, """", """"))

    End Function

    ''' <summary>
    ''' Splits the results page at the marker before each result link. Element 0 is the page text
    ''' before the first result, so items start at index 1. If the marker never appears, the array
    ''' has only element 0. There is no As clause, so the result is returned as Object holding a
    ''' String array.
    ''' </summary>
    Public Function GetBaiduNewsSp(ByVal content As String)
        Dim retArr As Object
        retArr = Split(content, "td class=""text""><a ")
        Return retArr

    End Function

    ''' <summary>
    ''' The title sits between &lt;span&gt;&lt;b&gt; and &lt;/b&gt;&lt;/span&gt;. Only the listed
    ''' font tags used for size and highlight are removed; any other markup inside the title stays.
    ''' </summary>
    Public Function GetBaiduNewsTitle(ByVal content As String) As String
        Dim head = GetMemo(content, "<span><b>", "</b></span>")
        head = Replace(head, "</font>", "")
        head = Replace(head, "<font size=""3"">", "")
        head = Replace(head, "<font color=#C60A00>", "")
        head = Replace(head, "<font size=3>", "")
        head = Replace(head, "<font size='3'>", "")
        head = Replace(head, "<font color=""#C60A00"">", "")
        head = Replace(head, "<font color='#C60A00'>", "")
        head = Trim(head)
        Return head

    End Function

    ''' <summary>
    ''' The &lt;nobr&gt; text holds a source name, a space, then the time. Removing the first word
    ''' plus its space leaves the time, e.g. "Src 2010-8-20 10:30" gives "2010-8-20 10:30". Replace
    ''' removes every copy of that word and space. Text with no space is left as it is.
    ''' </summary>
    Public Function GetBaiduNewsTime(ByVal content As String) As String
        Dim st = GetMemo(content, "<nobr>", "</nobr>")
        st = Trim(st)
        st = Replace(st, Split(st, " ")(0) + " ", "")
        Return st

    End Function
    ''' <summary>
    ''' The whole chunk is lowercased before extraction, so the summary comes back in lowercase and
    ''' every marker must be written in lowercase to match. The summary runs from "&lt;font
    ''' size=-1&gt;" to the next "&lt;/td" and is cut at its first "&lt;a".
    ''' </summary>
    Public Function GetBaiduNewsHeader(ByVal content As String) As String
        Dim header = GetMemo(LCase(content), "<font size=-1>", "</td")
        header = Split(header, "<a")(0)
        header = Replace(header, "</font>", "")
        header = Replace(header, "<font color=#C60A00>", "")
        header = Replace(header, "<font color='#C60A00'>", "")
        header = Replace(header, "<font color=""#C60A00"">", "")
        header = Trim(header)
        Return header

    End Function

#End Region

#Region "百度博客"
    ''' <summary>
    ''' Blog search for the keyword, encoded as gb2312, asking for 100 results (rn=100) with a
    ''' 10-second timeout.
    ''' </summary>
    Public Function GetBaiduBlogContent(ByVal kw As String) As String
        '下载html
        Dim url As String = "http://blogsearch.baidu.com/s?tn=baidublog&pba=1%7C2%7C4%7C8&sst=0&blc=1&wd=" & System.Web.HttpUtility.UrlEncode(Trim(kw), System.Text.Encoding.GetEncoding("gb2312")) & "&rn=100"
        Dim content = GetHttpPage(url, "gb2312", 10)
        Return content

    End Function

    '按博客站点搜索,host为sina/163/baidu,count为条数
    Public Function GetBaiduBlogContent(ByVal kw As String, ByVal host As String, ByVal count As Integer) As String
        ' Overload that limits results to one blog host. The keyword, " site:" and the host domain
        ' are URL-encoded together as one query, and count sets how many results are asked for.
        Dim url As String = "http://blogsearch.baidu.com/s?tn=baidublog&pba=1%7C2%7C4%7C8&sst=0&blc=1&wd=" & System.Web.HttpUtility.UrlEncode(Trim(kw) & " site:" & GetBlogHostName(host), System.Text.Encoding.GetEncoding("gb2312")) & "&rn=" & count
        Dim content = GetHttpPage(url, "gb2312", 10)
        Return content

    End Function

    ''' <summary>
    ''' Maps the short names to domains. Any other value is returned unchanged, so a caller can pass
    ''' a full domain directly.
    ''' </summary>
    Private Function GetBlogHostName(ByVal host As String) As String
        Select Case host
            Case "sina"
                Return "blog.sina.com.cn"
            Case "163"
                Return "blog.163.com"
            Case "baidu"
                Return "hi.baidu.com"
            Case Else
                Return host
        End Select
    End Function

    ''' <summary>
    ''' Tries three quoting styles of the list-item marker in turn. A UBound of 0 means the split
    ''' found no marker, so the next style is tried. Element 0 is always the text before the first
    ''' item.
    ''' </summary>
    Public Function GetBaiduBlogSp(ByVal content As String)
        Dim RetArr As Object
        RetArr = Split(content, "<li class=""d""")
        If UBound(RetArr) = 0 Then
            RetArr = Split(content, "<li class='d'")
        End If
        If UBound(RetArr) = 0 Then
            RetArr = Split(content, "<li class=d")
        End If
        Return RetArr
    End Function

    Public Function GetBaiduBlogUrl(ByVal content As String) As String
        ' The URL is the value of the first href="..." in the chunk; it is empty if there is none.
        Return Trim(GetMemo(content, "href=""", """"))
    End Function

    Public Function GetBaiduBlogTitle(ByVal content As String) As String
        ' The title is the text after the first `_blank">` up to the next "</a". Highlight tags
        ' are matched in their lowercase-colour forms only.
        Dim header = GetMemo(content, "_blank"">", "</a")
        header = Replace(header, "</font>", "")
        header = Replace(header, "<font size=""3"">", "")
        header = Replace(header, "<font color=#c60a00>", "")
        header = Replace(header, "<font size=3>", "")
        header = Replace(header, "<font size='3'>", "")
        header = Replace(header, "<font color=""#c60a00"">", "")
        header = Replace(header, "<font color='#c60a00'>", "")
        header = Trim(header)
        Return header

    End Function

    Public Function GetBaiduBlogTime(ByVal content As String) As String
        ' The date is the span that directly follows a closing anchor and one space.
        Dim st = GetMemo(content, "</a> <span>", "</span>")
        st = Trim(st)
        Return st
    End Function

    Public Function GetBaiduBlogHeader(ByVal content As String) As String
        Dim header As String
        ' The summary runs from <dd> to the first "<a" after it, with the highlight font tags
        ' removed.
        header = GetMemo(content, "<dd>", "<a")
        header = Replace(header, "</font>", "")
        header = Replace(header, "<font color=#c60a00>", "")
        header = Replace(header, "<font color='#c60a00'>", "")
        header = Replace(header, "<font color=""#c60a00"">", "")
        header = Trim(header)
        Return header

    End Function

#End Region

#Region "百度知道"
    ''' <summary>
    ''' Question search; i is a 1-based page number turned into a result offset, pn = 10*(i-1), e.g.
    ''' i=3 gives pn=20.
    ''' </summary>
    Public Function GetBaiduZhidaoContent(ByVal kw As String, ByVal i As Integer) As String
        '下载html
        Dim url As String = "http://zhidao.baidu.com/q?word=" & System.Web.HttpUtility.UrlEncode(Trim(kw), System.Text.Encoding.GetEncoding("gb2312")) & "&tn=ikaslist&pn=" & 10 * (i - 1)
        Dim content = GetHttpPage(url, "gb2312", 10)
        Return content
    End Function


    Public Function GetBaiduZhidaoSp(ByVal content As String)
        Dim retArr
        ' Splits at the table markup that opens each question row; element 0 is the text before
        ' the first row and holds no question.
        retArr = Split(content, "<table border=0 cellpadding=0 cellspacing=0><tr><td class=f>")
        Return retArr
    End Function


    Public Function GetBaiduZhidaoUrl(ByVal content As String) As String
        ' The first quoted value in a row is a path relative to the site root, which is put in
        ' front of it. If no quotes are found, the result is just the root.
        Dim header = "http://zhidao.baidu.com/" & Trim(GetMemo(content, """", """"))
        Return header
    End Function


    Public Function GetBaiduZhidaoTitle(ByVal content As String) As String
        ' The row starts inside the question link, so the first ">" ends its opening tag and the
        ' title runs up to "</a".
        Dim header = GetMemo(content, ">", "</a")
        header = Replace(header, "</font>", "")
        header = Replace(header, "<font size=""3"">", "")
        header = Replace(header, "<font color=#C60A00>", "")
        header = Replace(header, "<font size=3>", "")
        header = Replace(header, "<font size='3'>", "")
        header = Replace(header, "<font color=""#C60A00"">", "")
        header = Replace(header, "<font color='#C60A00'>", "")
        header = Trim(header)
        Return header
    End Function

    Public Function GetBaiduZhidaoTime(ByVal content As String) As String
        Dim st As String
        ' Takes the text between "</a> -" and the next hyphen after it, trimmed.
        st = GetMemo(content, "</a> -", "-")
        st = Trim(st)
        Return st
    End Function

    Public Function GetBaiduZhidaoHeader(ByVal content As String) As String
        Dim header As String
        ' The summary is the span content after `search_content">`, with the highlight font tags
        ' removed.
        header = GetMemo(content, "search_content"">", "</span>")
        header = Replace(header, "</font>", "")
        header = Replace(header, "<font color=#C60A00>", "")
        header = Replace(header, "<font color='#C60A00'>", "")
        header = Replace(header, "<font color=""#C60A00"">", "")
        header = Trim(header)
        Return header
    End Function

    ''' <summary>
    ''' Fetches one question page and pulls three fragments: question, supplement and best answer.
    ''' Each stops at the next "&lt;", so only the text before its first inner tag is kept. The
    ''' supplement heading is added only when that fragment is non-empty. The answer heading is
    ''' always added, even when the answer is empty.
    ''' </summary>
    Public Function GetZhidaoContent(ByVal url As String) As String
        Dim retContent As String
        Dim cont As String
        Dim webcont = GetHttpPage(url, "gb2312", 10)
        cont = GetMemo(webcont, "question-content"">", "<")
        Dim cont1 = GetMemo(webcont, "question-suply"">", "<")
        Dim cont2 = GetMemo(webcont, "best-answer-content"">", "<")
        If cont1 <> "" Then
            retContent = cont & "<br><b>问题补充：</b><br>" & cont1 & "<br><b>最佳答案：</b><br>" & cont2
        Else
            retContent = cont & "<br><b>最佳答案：</b><br>" & cont2
        End If
        Return retContent
    End Function
#End Region

#Region "搜搜新闻"

    ''' <summary>
    ''' page is placed into pg as given, with no conversion or check.
    ''' </summary>
    Public Function GetSoSoNewsContent(ByVal kws As String, ByVal page As String) As String
        '下载html

        Dim url As String = "http://news.soso.com/n.q?w=" & System.Web.HttpUtility.UrlEncode(Trim(kws), System.Text.Encoding.GetEncoding("gb2312")) & "&pg=" & page
        Dim webcont = GetHttpPage(url, "gb2312", 10)
        Return webcont

    End Function
    Public Function GetSoSoNewsTitle(ByVal content As String)
        ' No As clause, so the result is Object. The title runs from the first `">` to "</a", with
        ' <em> highlight tags removed.
        Dim header = GetMemo(content, """>", "</a")
        header = Replace(header, "<em>", "")
        header = Replace(header, "</em>", "")
        header = Trim(header)
        Return header
    End Function
    Public Function GetSoSoNewsTime(ByVal content As String) As String
        Dim st As String
        ' The date follows "cite>&nbsp;" up to the next "<". Anything IsDate rejects, including
        ' empty text, becomes Today, turned into a string in the current culture's format.
        st = GetMemo(content, "cite>&nbsp;", "<")
        st = Trim(st)
        If Not IsDate(st) Then
            st = Today
        End If

        Return st
    End Function
    Public Function GetSoSoNewsHeader(ByVal content As String) As String
        Dim header As String
        ' Reads the summary between </h3> and the next <div. If that is shorter than 10 characters
        ' (empty included), it instead takes the text between the first </div> and the next <div
        ' after it.
        header = GetMemo(content, "</h3>", "<div")
        If Len(header) < 10 Then
            header = GetMemo(content, "</div>", "<div")
        End If
        header = Replace(header, "<em>", "")
        header = Replace(header, "</em>", "")
        header = Trim(header)
        Return header
    End Function


#End Region

#Region "搜搜博客"

    ''' <summary>
    ''' Blog search; webpage is passed unchanged as the pg page parameter.
    ''' </summary>
    Public Function GetSoSoBlogContent(ByVal kw As String, ByVal webpage As String) As String
        '下载html

        Dim url As String = "http://blog.soso.com/qz.q?ty=blog&w=" & System.Web.HttpUtility.UrlEncode(Trim(kw), System.Text.Encoding.GetEncoding("gb2312")) & "&pg=" & webpage
        Dim webcont = GetHttpPage(url, "gb2312", 10)
        Return webcont
    End Function

    Public Function GetSoSoBlogUrl(ByVal content As String) As String
        ' The URL is the first attribute value in the chunk, from the first `="` to the next
        ' quote.
        Return Trim(GetMemo(content, "=""", """"))

    End Function

    Public Function GetSoSoBlogTitle(ByVal content As String) As String
        ' Same extraction as the news title: from the first `">` to "</a", with <em> tags removed.
        Dim header = GetMemo(content, """>", "</a")
        header = Replace(header, "<em>", "")
        header = Replace(header, "</em>", "")
        header = Trim(header)
        Return header

    End Function
    Public Function GetSoSoBlogTime(ByVal content As String) As String
        Dim dt As String
        ' Reads the text inside [...]. "N hours ago" becomes today when N < 12 and yesterday
        ' otherwise, e.g. "5小时前" gives today and "15小时前" gives yesterday. Absolute dates become
        ' hyphenated, e.g. "2010年8月20日" gives "2010-8-20". Anything IsDate rejects becomes today.
        dt = GetMemo(content, "[", "]")
        dt = Trim(dt)
        If InStr(dt, "小时前") <> 0 Then
            dt = Replace(dt, "小时前", "")
            If CInt(dt.ToString) < 12 Then
                dt = Today
            Else
                dt = DateAdd("d", -1, Today)
            End If
        Else
            dt = Replace(dt.ToString, "年", "-")
            dt = Replace(dt.ToString, "月", "-")
            dt = Replace(dt.ToString, "日", "")
        End If
        If Not IsDate(dt) Then
            dt = Today
        End If

        Return dt


    End Function

    Public Function GetSoSoBlogHeader(ByVal content As String) As String
        Dim header As String
        header = GetMemo(content, "</h3>", "...<br")
        header = Replace(header, "<em>", "")
        header = Replace(header, "</em>", "")
        header = Trim(header)
        Return header

    End Function

#End Region

#Region "有道新闻"
    ''' <summary>
    ''' The keyword is UTF-8 encoded here, unlike the gb2312 searches above. The 1-based page
    ''' becomes start=(webpage-1)*10, e.g. "3" gives 20 through implicit string-to-number
    ''' conversion. The response is still decoded as gb2312.
    ''' </summary>
    Public Function GetYoudaoNewsContent(ByVal kw As String, ByVal webpage As String) As String
        '下载html

        Dim url As String = "http://news.youdao.com/search?q=" & HttpUtility.UrlEncode(kw.Trim, Encoding.GetEncoding("utf-8")) & "&start=" & (webpage - 1) * 10
        Dim webcont = GetHttpPage(url, "gb2312", 10)
        Return webcont

    End Function
    Public Function GetYoudaoNewsUrl(ByVal content As String) As String
        Return Trim(GetMemo(content, "=""", """"))


    End Function
    Public Function GetYoudaoNewsTitle(ByVal content As String) As String
        Dim head = GetMemo(content, """>", "</a")
        head = Replace(head, "<font color=""#c60a00"">", "")
        head = Replace(head, "</font>", "")
        head = Trim(head)
        Return head

    End Function

    Public Function GetYoudaoNewsTime(ByVal content As String) As String
        Dim dt As String
        Dim st As String
        ' The stat text is a source name, a space and the time; element 1 after the split is the
        ' first word after the source. A time part after the date, as in "Src 2010-8-20 10:30", is
        ' dropped.
        st = GetMemo(content, "stat"">", "<")
        ' A time with no source before it (no space), or none at all, is read whole.
        If InStr(st, " ") = 0 Then st = " " & st
        ' Thanks to the padding above, "2010-8-20" becomes " 2010-8-20" and element 1 is the whole
        ' date; empty text gives an empty element, which later falls back to today.
        dt = Split(st, " ")(1)

        ' "hours ago" maps to today and "yesterday" to today minus one day. All other text gets
        ' the Chinese year/month/day units turned into hyphens.
        If InStr(dt, "小时前") <> 0 Or InStr(dt, "昨天") <> 0 Then
            If InStr(dt, "小时前") <> 0 Then
                dt = Today
            ElseIf InStr(dt, "昨天") <> 0 Then
                dt = DateAdd("d", -1, Today)
            Else
                dt = Replace(dt, "年", "-")
                dt = Replace(dt, "月", "-")
                dt = Replace(dt, "日", "")
            End If
        Else
            dt = Replace(dt, "年", "-")
            dt = Replace(dt, "月", "-")
            dt = Replace(dt, "日", "")
        End If
        ' Anything still not a date, including empty text, becomes today, so this function always
        ' returns some date string.
        If Not IsDate(dt) Then
            dt = Today
        End If

        Return dt


    End Function
    Public Function GetYoudaoNewsHeader(ByVal content As String) As String
        Dim header As String
        ' The summary is the first <p>…</p>, cut at its first </nobr>, with the highlight font
        ' tags removed.
        header = GetMemo(content, "<p>", "</p>")
        header = Split(header, "</nobr>")(0)
        header = Replace(header, "<font color=""#c60a00"">", "")
        header = Replace(header, "</font>", "")
        header = Trim(header)
        Return header
    End Function
#End Region

#Region "有道博客"

    Public Function GetYoudaoBlogContent(ByVal kw As String, ByVal webpage As String) As String
        '下载html

        Dim url As String = "http://blog.youdao.com/search?q=" & HttpUtility.UrlEncode(kw.Trim, Encoding.GetEncoding("utf-8")) & "&start=" & (webpage - 1) * 10
        ' Passing 0 as trytime gives GetHttpPage's 10-second default.
        Dim webcont = GetHttpPage(url, "gb2312", 0)
        Return webcont
    End Function
    Public Function GetYoudaoBlogUrl(ByVal content As String) As String
        Return Trim(GetMemo(content, "=""", """"))


    End Function
    Public Function GetYoudaoBlogTitle(ByVal content As String) As String
        Dim header As String
        ' The title runs from the TITLE BEGIN comment to the next "<!". The opening-tag text
        ' before the first ">" is then removed together with that ">", leaving the link text and
        ' any closing tags, which are removed next.
        header = GetMemo(content, "<!--TITLE BEGIN-->", "<!")
        Dim header1 = Split(header, ">")(0)
        header = Replace(header, header1 & ">", "")

        header = Replace(header, "<font color=""#c60a00"">", "")
        header = Replace(header, "</font>", "")
        header = Replace(header, "</span>", "")
        header = Replace(header, "<span>", "")
        header = Trim(header)
        Return header
    End Function

    Public Function GetYoudaoBlogTime(ByVal content As String) As String
        Dim st As String
        ' The date runs from the DATE BEGIN comment to the next "<". It is then mapped the same
        ' way as in GetYoudaoNewsTime: relative words become today or yesterday, units become
        ' hyphens, and anything invalid becomes today.
        st = GetMemo(content, "<!--DATE BEGIN-->", "<")

        If InStr(st, "小时前") <> 0 Or InStr(st, "昨天") <> 0 Then
            If InStr(st, "小时前") <> 0 Then
                st = Today
            ElseIf InStr(st, "昨天") <> 0 Then
                st = DateAdd("d", -1, Today)
            Else
                st = Replace(st, "年", "-")
                st = Replace(st, "月", "-")
                st = Replace(st, "日", "")
            End If
        Else
            st = Replace(st, "年", "-")
            st = Replace(st, "月", "-")
            st = Replace(st, "日", "")
        End If
        If Not IsDate(st) Then
            st = Today
        End If

        Return st
    End Function
    Public Function GetYoudaoBlogHeader(ByVal content As String) As String
        Dim header As String
        ' The summary runs from the SUMMARY BEGIN comment to the first "<", so only the text
        ' before any inner tag is kept; the later replacements act on that text.
        header = GetMemo(content, "<!--SUMMARY BEGIN-->", "<")

        header = Replace(header, "<wbr />", "")
        header = Replace(header, "<font color=""#c60a00"">", "")
        header = Replace(header, "</font>", "")
        header = Trim(header)
        Return header
    End Function

#End Region

#Region "关于获取内容"
    ''' <summary>
    ''' Fetches one blog post and returns its body. The first host substring found in the URL picks
    ''' the start and end markers and the page encoding, and the text between the markers is taken.
    ''' If that is empty, GetContent searches the page for a check string built from the search
    ''' summary in header. On Error Resume Next skips any failing statement, so a failure leaves
    ''' cont empty or partly built instead of raising.
    ''' </summary>
    Public Function GetBlogContent(ByVal htmurl As String, ByVal header As String) As String
        On Error Resume Next
        Dim cont, bs, bj As String
        Dim chkstr As String


        If InStr(htmurl, "sina.com.cn") <> 0 Then
            bs = "<!-- 正文开始 -->"
            bj = "<!-- 正文结束 -->"
            Dim FWebSrc = GetHttpPage(htmurl, "utf-8", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "blog.163.com") <> 0 Then
            bs = "nbw-blog ztag"">"
            bj = "</div>"
            ' These URLs get a trailing slash before the fetch.
            If Right(htmurl, 1) <> "/" Then
                htmurl = htmurl & "/"
            End If
            Dim FWebSrc = GetHttpPage(htmurl, "gb2312", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "blog.hexun.com") <> 0 Then
            bs = "<div id=""BlogArticleDetail"" style=""font-size:14px;"">"
            bj = "</div>"
            Dim FWebSrc = GetHttpPage(htmurl, "gb2312", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If

        ElseIf InStr(htmurl, "hi.baidu.com") <> 0 Then
            bs = "id=""main-content"">"
            bj = "<div id=""miniAd"""
            Dim FWebSrc = GetHttpPage(htmurl, "gb2312", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "blog.sohu.com") <> 0 Then
            bs = "<div id=""blog_text"" class=""cnt""  >"
            bj = "</div>"
            Dim FWebSrc = GetHttpPage(htmurl, "gb2312", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "blog.bokee.net") <> 0 Then
            bs = "<div id=""textboxContent"" class=""p_entry2"">"
            bj = "</div>"
            Dim FWebSrc = GetHttpPage(htmurl, "utf-8", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "bokee.com") <> 0 Then
            bs = "<div class=""entry-body nerr"">"
            bj = "</div>"
            Dim FWebSrc = GetHttpPage(htmurl, "gb2312", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "blog.tianya.cn") <> 0 Then
            bs = "<div class=vcon>"
            bj = "</div>"
            Dim FWebSrc = GetHttpPage(htmurl, "gb2312", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "blog.cnfol.com") <> 0 Then
            bs = "name=""rwl"">"
            bj = "<script"
            Dim FWebSrc = GetHttpPage(htmurl, "utf-8", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "qzone.qq.com") <> 0 Then
            ' These URLs are rewritten to a data endpoint. The account is the segment between
            ' ".com/" and the next "/", and the post id is everything after "blog/", e.g.
            ' ".../12345/blog/678" gives uin=12345 and blogid=678.
            Dim qq = GetMemo(htmurl, ".com/", "/")
            Dim bid = Split(htmurl, "blog/")(1)
            Dim burl As String = "http://br.qzone.qq.com/cgi-bin/blognew/blog_output_data?uin=" & qq & "&blogid=" & bid
            bs = "<!-- 日志内容 开始 -->"
            bj = "<!-- 日志内容 结束 -->"
            Dim FWebSrc = GetHttpPage(burl, "gb2312", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            ' Removes the rest of the first tag (the text up to and including the first ">") left
            ' at the start of the extracted block.
            Dim head = Split(cont, ">")(0)
            cont = Replace(cont, head & ">", "")
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If

        ElseIf InStr(htmurl, "blog.soufun.com") <> 0 Then '搜房
            bs = "<div class=""articleContent"">"
            bj = "</div>"
            Dim FWebSrc = GetHttpPage(htmurl, "gb2312", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            ' Nested bare <div> tags are removed before the empty check.
            cont = Replace(cont, "<div>", "")
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "cnblogs.com") <> 0 Then
            bs = """postTitle"">"
            bj = "<div id=""c_jquery_test"""
            Dim FWebSrc = GetHttpPage(htmurl, "utf-8", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            ' Keeps the text after the first </div>, which drops the title block that the start
            ' marker points into.
            cont = Split(cont, "</div>")(1)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "blog.19lou.com") <> 0 Then
            bs = "class=""xspace-itemmessage"">"
            bj = "</div>"
            Dim FWebSrc = GetHttpPage(htmurl, "gb2312", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            ' Keeps only the text before the first nested <div.
            cont = Split(cont, "<div")(0)
            If cont = "" Then
                chkstr = GetChkstr(header)
                cont = GetContent(FWebSrc, chkstr, "")
            End If
        ElseIf InStr(htmurl, "blogbus.com") <> 0 Then
            bs = "lblContent"">"
            bj = "</span>"
            Dim FWebSrc = GetHttpPage(htmurl, "utf-8", 10)
            cont = GetMemo(FWebSrc, bs, bj)
            If cont = "" Then
                chkstr = GetChkstr(header)
                ' Only here is the URL passed to GetContent; there it only affects the "ifeng.com"
                ' test.
                cont = GetContent(FWebSrc, chkstr, htmurl)
            End If
        Else
            ' For any other host, the page is fetched only when a check string can be built from
            ' header. An empty check string returns empty content without any request.
            chkstr = GetChkstr(header)
            If chkstr = "" Then
                cont = ""
            Else
                Dim urlcont As New LinkBase.Links
                ' The fetch here uses LinkBase.Links.GetHttpPage with an empty second argument
                ' instead of this class's GetHttpPage.
                Dim FWebSrc = urlcont.GetHttpPage(htmurl, "")
                cont = GetContent(FWebSrc, chkstr, "")
            End If


        End If
        ' A result containing <title> is taken as a whole page rather than a post body and is
        ' emptied. The result is then lowercased and stripped of iframe tags, so callers always
        ' get lowercase text.
        If InStr(LCase(cont), "<title>") <> 0 Then cont = ""
        cont = ReplaceHtml("</?iframe[^>]*>", LCase(cont))

        Return cont

    End Function

    '从已下载的博客网页取正文,host为sina/163/baidu
    Public Function GetBlogContent(ByVal html As String, ByVal header As String, ByVal host As String) As String
        ' Works on HTML that is already downloaded. It uses the same markers as the URL version
        ' for the three known hosts; any other host goes straight to the GetContent search, and
        ' the same title and iframe clean-up follows.
        On Error Resume Next
        Dim cont As String = ""
        Select Case host
            Case "sina"
                cont = GetMemo(html, "<!-- 正文开始 -->", "<!-- 正文结束 -->")
            Case "163"
                cont = GetMemo(html, "nbw-blog ztag"">", "</div>")
            Case "baidu"
                cont = GetMemo(html, "id=""main-content"">", "<div id=""miniAd""")
        End Select
        If cont = "" Then
            cont = GetContent(html, GetChkstr(header), "")
        End If
        If InStr(LCase(cont), "<title>") <> 0 Then cont = ""
        cont = ReplaceHtml("</?iframe[^>]*>", LCase(cont))
        Return cont
    End Function

    '博客网页标题
    Public Function GetBlogTitle(ByVal html As String, ByVal host As String) As String
        On Error Resume Next
        ' Tries the title tag in lowercase, then in uppercase. The site suffix is cut away: " - "
        ' for one host and "_" for the rest, e.g. "Post_Name_Blog" gives "Post". Any tags are then
        ' stripped.
        Dim title As String = GetMemo(html, "<title>", "</title>")
        If title = "" Then title = GetMemo(html, "<TITLE>", "</TITLE>")
        Select Case host
            Case "163"
                title = Split(title, " - ")(0)
            Case Else
                title = Split(title, "_")(0)
        End Select
        title = ReplaceHtml("</?[^>]*>", title)
        Return Trim(title)
    End Function

    '博客网页发表时间
    Public Function GetBlogDt(ByVal html As String, ByVal host As String) As String
        On Error Resume Next
        ' For known hosts only the text before the body marker is searched first, so a date
        ' written inside the post is not taken as the publish date. The whole page is the
        ' fallback.
        Dim body As String = html
        Select Case host
            Case "sina"
                body = Split(html, "<!-- 正文开始 -->")(0)
            Case "163"
                body = Split(html, "nbw-blog ztag"">")(0)
            Case "baidu"
                body = Split(html, "id=""main-content"">")(0)
        End Select
        ' Matches a 4-digit year with -, / or 年 separators, an optional 日 and an optional h:m or
        ' h:m:s time. For example, "2010年8月20日 10:30" becomes "2010-8-20 10:30" after the unit
        ' replacements; no match gives today.
        Dim m As Match = Regex.Match(body, "\d{4}(-|/|年)\d{1,2}(-|/|月)\d{1,2}日?( +\d{1,2}:\d{1,2}(:\d{1,2})?)?")
        If Not m.Success Then m = Regex.Match(html, "\d{4}(-|/|年)\d{1,2}(-|/|月)\d{1,2}日?( +\d{1,2}:\d{1,2}(:\d{1,2})?)?")
        Dim st As String = m.Value
        st = Replace(st, "年", "-")
        st = Replace(st, "月", "-")
        st = Replace(st, "日", "")
        If Not IsDate(st) Then
            st = Today
        End If
        Return st
    End Function
    ''' <summary>
    ''' Finds the post body in a page that has no known markers. It locates the check string, walks
    ''' back tag by tag to the nearest div/td/table boundary, and returns the text from the end of
    ''' that tag to the next closing div or td. It returns "" when the string is not found, when
    ''' more than 500 non-anchor tags lie between match and boundary, or when the fragment holds
    ''' &lt;title&gt;. The result is lowercased.
    ''' </summary>
    Public Function GetContent(ByVal WebSrc As String, ByVal chkstr As String, ByVal htmurl As String) As String 'chkstr有效的检查字符串
        On Error Resume Next

        Dim fe As String
        Dim tea As Integer, teb As Integer
        Dim tee As Long
        Dim fes As String = ""
        Dim cnt As Integer

        ' Searching starts at character 1000 of the lowercased page, so text early in the page is
        ' skipped. A page shorter than 1000 characters gives 0 and an empty result.
        tea = InStr(1000, LCase(WebSrc), Trim(LCase(chkstr)))

        ' Retry with ASCII punctuation turned into full-width forms and & into &amp;. The retry
        ' after that turns the punctuation back to ASCII but keeps &amp;.
        If tea = 0 Then
            chkstr = Replace(chkstr, ":", "：")
            chkstr = Replace(chkstr, "(", "（")
            chkstr = Replace(chkstr, ")", "）")
            chkstr = Replace(chkstr, ",", "，")
            chkstr = Replace(chkstr, ";", "；")
            chkstr = Replace(chkstr, "-", "—")
            chkstr = Replace(chkstr, "&", "&amp;")
            tea = InStr(1000, LCase(WebSrc), Trim(LCase(chkstr)))
        End If
        If tea = 0 Then
            chkstr = Replace(chkstr, "：", ":")
            chkstr = Replace(chkstr, "（", "(")
            chkstr = Replace(chkstr, "）", ")")
            chkstr = Replace(chkstr, "，", ",")
            chkstr = Replace(chkstr, "；", ";")
            chkstr = Replace(chkstr, "—", "-")
            tea = InStr(1000, LCase(WebSrc), Trim(LCase(chkstr)))
        End If

        If InStr(htmurl, "ifeng.com") = 0 Then
            ' Unless the URL contains "ifeng.com", the match moves on to the next occurrence when
            ' there is one. This search runs on the original-case page with the lowercased string,
            ' so it only finds text that is already lowercase.
            If InStr(tea + 1, WebSrc, Trim(LCase(chkstr))) > 0 Then
                tea = InStr(tea + 1, WebSrc, Trim(LCase(chkstr)))
            End If
        End If


        fe = ""
        teb = tea - 1
        tee = 0

        If tea > 0 Then '修改于2008-1-5
            ' Each pass reads the tag just left of teb into fe. The walk stops at the first tag
            ' whose text contains <div, </div, <td or </table, or when the page start is reached.
            Do Until InStr(LCase(fe), "<div") <> 0 Or InStr(LCase(fe), "</div") <> 0 Or InStr(LCase(fe), "<td") <> 0 Or InStr(LCase(fe), "</table") <> 0
                If teb < 1 Then Exit Do
                ' Scans left to the "<" that opens the tag.
                Do Until Mid(WebSrc, teb, 1) = "<"
                    teb -= 1
                    If teb < 1 Then Exit Do
                Loop

                cnt = teb + 1
                ' Scans right to its ">"; fe is then the tag without ">", e.g. "<div class=x", and
                ' cnt points at the ">".
                Do Until Mid(WebSrc, cnt, 1) = ">"
                    cnt = cnt + 1
                    If cnt < 1 Then Exit Do
                Loop
                fe = Mid(WebSrc, teb, cnt - teb)

                ' A bare <h1 or <h2 moves teb forward to the next occurrence of the check string
                ' after the current match.
                If fe = "<h1" Or fe = "<h2" Then
                    If InStr(tea + Len(chkstr), WebSrc, Trim(LCase(chkstr))) > 0 Then
                        teb = InStr(tea + Len(chkstr), WebSrc, Trim(LCase(chkstr)))
                    End If
                End If
                ' Anchor tags do not count toward the 500-tag limit, so long runs of links between
                ' match and container do not cause a give-up.
                If InStr(LCase(fe), "<a") = 0 And InStr(LCase(fe), "</a") = 0 Then
                    tee = tee + 1
                End If

                If tee > 500 Then
                    Return ""
                End If
                teb = teb - 1
            Loop
            ' After the loop, teb+1 is the "<" of the boundary tag. For a div boundary, the body
            ' is the text after its ">" up to the next "</div".
            If InStr(Mid(LCase(WebSrc), teb + 1, 4), "<div") Or InStr(Mid(LCase(WebSrc), teb + 1, 5), "</div") Then
                Dim tec As Long
                tec = InStr(cnt, WebSrc, "</div")
                fes = Mid(WebSrc, cnt + 1, tec - cnt - 1)
            Else
                If InStr(Mid(WebSrc, teb + 1, 4), "<td") Then
                    Dim tec As Long
                    tec = InStr(cnt, WebSrc, "</td")
                    fes = Mid(WebSrc, cnt + 1, tec - cnt - 1)
                Else
                    ' For a </table boundary, the text is cut both at the next "</div" and at the
                    ' next "</td". If the div cut is blank once newlines are removed, the td cut
                    ' is used. Otherwise the shorter non-empty cut wins, e.g. 40 characters
                    ' against 300 chooses the 40.
                    Dim tex As String
                    Dim c1 As String
                    tex = InStr(cnt, WebSrc, "</div")
                    c1 = Mid(WebSrc, cnt + 1, tex - cnt - 1)
                    tex = InStr(cnt, WebSrc, "</td")
                    Dim c2 As String
                    c2 = Mid(WebSrc, cnt + 1, tex - cnt - 1)

                    If Replace(c1, vbNewLine, "") = "" Then
                        fes = c2
                    Else
                        If c2 = "" Then
                            fes = c1
                        ElseIf Len(c1) < Len(c2) Then
                            fes = c1
                        Else
                            fes = c2
                        End If
                    End If
                End If
            End If

        End If
        If InStr(LCase(fes), "<title>") <> 0 Then fes = ""
        ' When the fragment contains this marker text after a ">", only the part before its first
        ' "<table" is kept.
        If InStr(fes, ">慧聪") <> 0 Then
            fes = Split(fes, "<table")(0)
        End If
        fes = ReplaceHtml("</?iframe[^>]*>", LCase(fes))
        Return fes
    End Function

    ''' <summary>
    ''' Builds the search string for GetContent from a result summary. Tabs, line breaks, periods
    ''' and tags are removed and the text is lowercased. The first prefix that ends at a separator
    ''' and is longer than 5 characters is kept. For example, in "hello world, today" the prefix
    ''' "hello" (5) at the space is too short, so "hello world" at the comma is used.
    ''' </summary>
    Public Function GetChkstr(ByVal strs As String) As String
        Dim tmpstr, chrstr As String
        chrstr = ""
        strs = Replace(strs, vbTab, "")
        strs = Replace(strs, vbLf, "")
        strs = Replace(strs, vbCr, "")
        strs = Replace(strs, ".", "")
        strs = Trim(strs)
        strs = ReplaceHtml("</?[^>]*>", LCase(strs))
        ' lens is implicitly declared by the For statement; the function name itself collects the
        ' result below.
        For lens = 1 To Len(strs)
            If Mid(strs, lens, 1) = " " Or Mid(strs, lens, 1) = "," Or Mid(strs, lens, 1) = "，" Or Mid(strs, lens, 1) = ";" Or Mid(strs, lens, 1) = "?" Or Mid(strs, lens, 1) = "!" Or Mid(strs, lens, 1) = "。" Or Mid(strs, lens, 1) = "；" Or Mid(strs, lens, 1) = "," Or Mid(strs, lens, 1) = "？" Or Mid(strs, lens, 1) = "：" Or Mid(strs, lens, 1) = "<" Then
                tmpstr = Mid(strs, 1, lens - 1)
                If Len(tmpstr) > 5 Then chrstr = tmpstr : Exit For
            End If
        Next

        For lens = 1 To Len(chrstr)
            tmpstr = Mid(chrstr, lens, 1)
            ' Keeps characters whose Asc value is above 13 or negative, which drops low control
            ' characters. If nothing is left, the whole cleaned text is returned instead.
            If Asc(tmpstr) > 13 Or Asc(tmpstr) < 0 Then GetChkstr = GetChkstr & tmpstr
        Next
        GetChkstr = Trim(GetChkstr)
        If GetChkstr = "" Then GetChkstr = strs
    End Function
    ''' <summary>
    ''' Lowercases the text, then removes entities, &amp;nbsp;, script-scheme prefixes, event-name
    ''' prefixes, namespaced tags and a list of tags. The patterns match by prefix:
    ''' "&lt;/?b[^&gt;]*&gt;" also removes &lt;br&gt; and &lt;body&gt;, "&lt;/?i[^&gt;]*&gt;" also
    ''' removes &lt;img&gt; and &lt;iframe&gt;, and "&lt;/?p[^&gt;]*&gt;" also removes &lt;param&gt;
    ''' and &lt;pre&gt;.
    ''' </summary>
    Private Function ClearHtml(ByVal content As String)
        On Error Resume Next
        content = LCase(content)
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
    ''' Removes every case-insensitive match of the .NET regex pattern. There is no As clause, so
    ''' the result is Object. Callers pass a fixed pattern first and the text second.
    ''' </summary>
    Public Function ReplaceHtml(ByVal patrn As String, ByVal content As String)
        On Error Resume Next
        Dim re As Regex = New Regex(patrn, RegexOptions.IgnoreCase)
        Return re.Replace(content, "")
    End Function
    ''' <summary>
    ''' Same removal done through the COM "vbscript.regexp" object, with Global set so every match
    ''' goes. A null input becomes "", and the COM object must be registered on the machine.
    ''' </summary>
    Private Function ReplaceHtml1(ByVal patrn As String, ByVal content As String)
        On Error Resume Next
        If content Is Nothing Then content = ""
        Dim re = CreateObject("vbscript.regexp")
        re.Pattern = patrn
        re.IgnoreCase = True
        re.Global = True
        Return re.Replace(content, "")

    End Function

#End Region

    ''' <summary>
    ''' Returns the text between the first firststr and the first endstr after it, or "" if either
    ''' is missing. For example, GetMemo("a&lt;b&gt;x&lt;/b&gt;", "&lt;b&gt;", "&lt;/b&gt;") gives
    ''' d1=2, s=5, d2=6 and l=1, so "x". The first check finds endstr anywhere in temp, so an endstr
    ''' that occurs only before firststr is caught at d2=0. The parameters are untyped, so all these
    ''' calls are late-bound.
    ''' </summary>
    Public Function GetMemo(ByVal temp, ByVal firststr, ByVal endstr) As String
        On Error Resume Next
        On Error Resume Next
        Dim d1, d2, l As Long
        If InStr(temp, firststr) > 0 And InStr(temp, endstr) > 0 Then
            d1 = InStr(temp, firststr)
            If d1 = 0 Then GetMemo = "" : Exit Function
            Dim s As Integer
            s = d1 + Len(firststr)
            d2 = InStr(s, temp, endstr)
            If d2 = 0 Then GetMemo = "" : Exit Function
            l = d2 - s
            GetMemo = Mid(temp, s, l)
        Else
            GetMemo = ""
        End If

    End Function

    ''' <summary>
    ''' Tells whether date dts lies within the named range: last day, three days, week or month,
    ''' with limits of 1, 3, 7 and 30 whole days to today. Before 08:00 each limit grows by one,
    ''' e.g. three days allows 4 at 07:00 and 3 at 09:00. Future dates give a negative difference
    ''' and pass. Unknown labels always pass, and dts must parse as a date for DateDiff.
    ''' </summary>
    Public Function checkdate(ByVal dts As String, ByVal dt As String) As Boolean
        Select Case dt
            Case "最近一天"
                If Hour(Now) < 8 Then
                    If DateDiff("d", dts, Today) <= 2 Then
                        checkdate = True
                    Else
                        checkdate = False
                    End If
                Else
                    If DateDiff("d", dts, Today) <= 1 Then
                        checkdate = True
                    Else
                        checkdate = False
                    End If
                End If

            Case "最近三天"
                If Hour(Now) < 8 Then
                    If DateDiff("d", dts, Today) <= 4 Then
                        checkdate = True
                    Else
                        checkdate = False
                    End If
                Else
                    If DateDiff("d", dts, Today) <= 3 Then
                        checkdate = True
                    Else
                        checkdate = False
                    End If
                End If
            Case "最近一周"
                If Hour(Now) < 8 Then
                    If DateDiff("d", dts, Today) <= 8 Then
                        checkdate = True
                    Else
                        checkdate = False
                    End If
                Else
                    If DateDiff("d", dts, Today) <= 7 Then
                        checkdate = True
                    Else
                        checkdate = False
                    End If
                End If
            Case "最近一月"
                If Hour(Now) < 8 Then
                    If DateDiff("d", dts, Today) <= 31 Then
                        checkdate = True
                    Else
                        checkdate = False
                    End If
                Else
                    If DateDiff("d", dts, Today) <= 30 Then
                        checkdate = True
                    Else
                        checkdate = False
                    End If
                End If
            Case Else
                checkdate = True
        End Select

    End Function


End Class
