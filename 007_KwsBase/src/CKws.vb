' Collects related-search keywords and paid-result URLs from several search sites by downloading a
' result page and cutting out the text between two fixed HTML markers. Each Get…Src function
' encodes the keyword in the site's charset, fetches the page with GetHttpPage, trims it with
' GetMemo and splits the block on a site-specific tag. The matching Get…Kw function then extracts
' one keyword from a single fragment. The Baidu URL functions split result pages into table
' fragments, which checktg, checkld, GetBaiduUrls and GetBaiduUrlsDate classify and parse. No
' state is kept between calls, and all parsing depends on the literal markers.
Imports System.Text

Public Class CKws


    '======================
    '获取百度相关搜索关键词,返回数组
    Function GetBaiduSrc(ByVal kws As String)
        Dim baiduurl As String = "http://www.baidu.com/s?wd=" & System.Web.HttpUtility.UrlEncode(kws, System.Text.Encoding.GetEncoding("gb2312"))
        Dim baidu As String = GetHttpPage(baiduurl, "gb2312")
        ' When either marker is missing, GetMemo returns an empty string. Element 0 of the split
        ' holds the markup before the first anchor, not a keyword.
        Dim ts1 As String = GetMemo(baidu, "相关搜索</th><th>", "</th></tr></table>")
        GetBaiduSrc = Split(ts1, "<a ")
    End Function
    '取词
    Function GetBaiduKw(ByVal kws As String) As String
        ' For a fragment such as href="x">shoes</a> this returns "shoes": the text from after the
        ' first ">" up to the next "<".
        Return GetMemo(kws, ">", "<")
    End Function

    '======================
    '获取有道相关搜索关键词,返回数组
    Function GetYoudaoSrc(ByVal kws As String)
        Dim youdaourl As String = "http://www.youdao.com/search?q=" & System.Web.HttpUtility.UrlEncode(kws, System.Text.Encoding.GetEncoding("utf-8"))
        Dim youdao As String = GetHttpPage(youdaourl, "utf-8")
        Dim ts1 As String = GetMemo(youdao, "相关搜索：</th>", "</tbody>")
        ' Youdao's related links start with an onclick attribute, so that prefix is the split
        ' point.
        GetYoudaoSrc = Split(ts1, "<a onclick")
    End Function
    '取词
    Function GetYoudaoKw(ByVal kws As String) As String
        Return GetMemo(kws, ">", "<")
    End Function

    '======================
    '获取搜狗相关搜索关键词,返回数组
    Function GetSogouSrc(ByVal kws As String)
        Dim sougouurl As String = "http://www.sogou.com/web?query=" & System.Web.HttpUtility.UrlEncode(kws, System.Text.Encoding.GetEncoding("gb2312"))
        Dim sougou As String = GetHttpPage(sougouurl, "gb2312")
        Dim ts1 As String = GetMemo(sougou, "<caption>相关搜索</caption>", "</table>")
        GetSogouSrc = Split(ts1, "<td><a")
    End Function
    '取词
    Function GetSogouKw(ByVal kws As String) As String
        Return GetMemo(kws, ">", "<")
    End Function

    '======================
    '获取谷歌相关搜索关键词,返回数组
    Function GetGoogleSrc(ByVal kws As String)
        Dim googleurl As String = "http://www.google.com.hk/search?hl=zh-CN&source=hp&q=" & System.Web.HttpUtility.UrlEncode(kws, System.Text.Encoding.GetEncoding("utf-8"))
        Dim google As String = GetHttpPage(googleurl, "gb2312")
        Dim ts1 As String = GetMemo(google, "</em>的相关搜索", "></div></div>")
        GetGoogleSrc = Split(ts1, "<p><a")
    End Function
    '取词
    Function GetGoogleKw(ByVal kws As String) As String
        Return GetMemo(kws, ">", "<")
    End Function

    '======================
    '获取阿里巴巴相关搜索关键词,返回数组
    Function GetAlibabaSrc(ByVal kws As String)
        ' The keyword sits inside the path rather than in a query parameter.
        Dim alibabaurl As String = "http://search.china.alibaba.com/selloffer/k-" & System.Web.HttpUtility.UrlEncode(kws, System.Text.Encoding.GetEncoding("gb2312")) & "_n-y.html"
        Dim alibaba As String = GetHttpPage(alibabaurl, "gb2312")
        Dim ts1 As String = GetMemo(alibaba, "<strong>您还可以找：</strong>", "</div>")
        GetAlibabaSrc = Split(ts1, "<a")
    End Function
    '取词
    Function GetAlibabaKw(ByVal kws As String) As String
        Return GetMemo(kws, ">", "<")
    End Function

    '======================
    '获取阿里巴巴sug搜索关键词,返回数组
    Function GetAliSugSrc(ByVal kws As String)
        Dim alibabaurl As String = "http://suggest.china.alibaba.com/bin/suggest?type=saleoffer&q=" & System.Web.HttpUtility.UrlEncode(kws, System.Text.Encoding.GetEncoding("gb2312"))
        Dim alibaba As String = GetHttpPage(alibabaurl, "gb2312")
        Dim ts1 As String = GetMemo(alibaba, "result:[", "]]}")
        ' Each fragment after the split has the form 'word',count], so GetAliSugKw only needs the
        ' first quoted part.
        GetAliSugSrc = Split(ts1, "[")
    End Function
    '取词
    Function GetAliSugKw(ByVal kws As String) As String
        ' For 'red shoes_',12] this yields "red shoes_". The removals below turn it into "red
        ' shoes" before it is trimmed and lower-cased.
        Dim ts1 As String = GetMemo(kws, "'", "'")
        ts1 = Replace(ts1, "_", "")
        ts1 = Replace(ts1, "?", "")
        ts1 = Replace(ts1, "%", "")
        Return ts1.Trim().ToLower()
    End Function

    '======================
    '获取google sogukeyword获取关键词,返回数组
    Function GetGoogleToolSrc(ByVal kws As String)
        Dim googletoolurl As String = "http://www.google.com/sktool/api/suggestions?source=combined&q=" & System.Web.HttpUtility.UrlEncode(kws, System.Text.Encoding.GetEncoding("utf-8")) & "&start=1&num=1000&sort=traffic&desc=true"
        Dim googletool As String = GetHttpPage(googletoolurl, "utf-8")
        ' The whole JSON response is split without trimming, so element 0 is the text before the
        ' first traffic object.
        GetGoogleToolSrc = Split(googletool, "{""traffic")
    End Function
    '取词
    Function GetGoogleToolKw(ByVal kws As String) As String
        ' Takes the value of the query field up to its closing double quote.
        Dim ts1 As String = GetMemo(kws, "query"":""", """")
        ts1 = Replace(ts1, "?", "")
        ts1 = Replace(ts1, "%", "")
        Return ts1.Trim().ToLower()
    End Function

    '======================
    '获取百度产品结果,返回百度xml数组
    Function GetBaiduUrlSrc(ByVal kws As String, ByVal pg As String)
        ' pg is appended unchanged as Baidu's pn result offset.
        Dim baiduurl As String = "http://www.baidu.com/s?wd=" & System.Web.HttpUtility.UrlEncode(kws, System.Text.Encoding.GetEncoding("gb2312")) & "&pn=" & pg
        Dim baidu As String = GetHttpPage(baiduurl, "gb2312")
        Dim ts1 As String = GetMemo(baidu, ">来百度推广", ">下一页<")
        GetBaiduUrlSrc = Split(ts1, "<table ")
    End Function
    'ok,检查是否是百度推广,
    Function checktg(ByVal urls As String) As Integer
        ' InStr returns a position, so any non-zero value counts as True. The result is 0 for a
        ' plain result, 1 for a baidu.php link, and 2 when the promoted-link label is present as
        ' well.
        If InStr(urls, "http://www.baidu.com/baidu.php?") Then
            checktg = 1
            If InStr(urls, ">推广链接<") Then checktg = 2
        Else
            checktg = 0
        End If
    End Function
    'ok,过滤相关广告
    Function filterad(ByVal ads As Integer) As Integer
        ' Integer / Integer gives a Double, which is rounded back to Integer with banker's
        ' rounding: 5 becomes 2 and 7 becomes 4.
        Return ads / 2
    End Function
    'ok,获取百度推广的url
    Function GetBaiduUrls(ByVal strs As String) As String
        Dim ts1 As String = GetMemo(strs, "href=""", """")
        ' Falls back to an unquoted href that ends at the next space.
        If ts1 = "" Then ts1 = GetMemo(strs, "href=", " ")
        ' A baidu.php redirect hides the target, so the green display-URL text is used instead,
        ' with three attribute quoting styles tried.
        If InStr(ts1, "baidu.com/baidu.php") Then
            ts1 = GetMemo(strs, "color=""#008000""", "<")
            If ts1 = "" Then ts1 = GetMemo(strs, "color='#008000'", "<")
            If ts1 = "" Then ts1 = GetMemo(strs, "color=#008000", "<")
        End If

        ' Keeps only the text after the first ">" left over from the color attribute's tag.
        If InStr(ts1, ">") Then ts1 = Split(ts1, ">")(1)
        If InStr(ts1, " ") Then ts1 = Split(ts1, " ")(0)
        If InStr(ts1, "&nbsp;") Then ts1 = Split(ts1, "&nbsp;")(0)
        If Right(ts1, 1) = "/" Then ts1 = Left(ts1, Len(ts1) - 1)
        Return ts1
    End Function
    Function GetBaiduUrlsDate(ByVal strs As String) As String
        Dim ts1 As String = GetMemo(strs, "<font color=""#008000"">", "</font>")
        If ts1 = "" Then ts1 = GetMemo(strs, "<span class=""g"">", "</span>")
        ' The last space-separated token of the green text is taken as the date. If IsDate rejects
        ' it, an empty string is returned.
        Dim ts2 = Split(Trim(ts1), " ")
        GetBaiduUrlsDate = ts2(UBound(ts2))
        If IsDate(GetBaiduUrlsDate) = False Then GetBaiduUrlsDate = ""
    End Function
    'ok,检查是否是竞价结果
    Function checkld(ByVal urls As String, ByVal ldurls As String) As Boolean
        Dim ts As String = ldurls
        Dim tm2 As String
        Dim str As String() = ts.Split("|"c)
        For i As Integer = 0 To UBound(str)
            ' Skipping empty entries matters because InStr with an empty search string returns 1,
            ' which would make any URL match.
            If str(i) <> "" Then
                tm2 = str(i)
                If InStr(urls, tm2) Then Return True
            End If
        Next
        Return False
    End Function

    '==============================================================
    '获取xx函数
    'ok,取两个关键字之间的字符串
    Public Function GetMemo(ByVal temp As String, ByVal firststr As String, ByVal endstr As String) As String
        ' Any runtime error is silently skipped, and execution continues on the next line.
        On Error Resume Next
        If (InStr(temp, firststr) > 0) And (InStr(temp, firststr) > 0) Then
            Dim s1, s2 As Long
            s1 = InStr(temp, firststr)
            If s1 = 0 Then
                GetMemo = ""
                Exit Function
            End If
            ' The search for endstr starts just after firststr. For "a[xy]b" with "[" and "]":
            ' s1=2, the search starts at 3, s2=5, s3=2, and Mid returns "xy".
            s2 = InStr(CInt(s1 + Len(firststr)), temp, endstr)
            If s2 = 0 Then
                GetMemo = ""
                Exit Function
            End If
            Dim s3 As Long
            s3 = s2 - (s1 + Len(firststr))
            GetMemo = Mid(temp, s1 + Len(firststr), s3)
        Else
            GetMemo = ""
        End If
    End Function

    'ok,HTTP方式取源代码
    Public Function GetHttpPage(ByVal url As String, ByVal encode As String) As String
        Try
            Dim objreq As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(url), Net.HttpWebRequest)
            Dim objreq2 As New System.Net.CookieContainer()

            ' Each request gets a new, empty cookie container, so no cookies carry over between
            ' calls.
            objreq.CookieContainer = objreq2
            objreq.Timeout = 5000

            ' Using disposes the response even when reading fails.
            Using objresp As System.Net.WebResponse = objreq.GetResponse()
                Dim objstream As System.IO.Stream = objresp.GetResponseStream()
                Dim objsr As New System.IO.StreamReader(objstream, System.Text.Encoding.GetEncoding(encode))

                Dim content As String = objsr.ReadToEnd()
                objsr.Close()
                Return content
            End Using

        Catch ex As Exception
            ' Error responses are closed so that their connections are released.
            If TypeOf ex Is System.Net.WebException AndAlso DirectCast(ex, System.Net.WebException).Response IsNot Nothing Then
                DirectCast(ex, System.Net.WebException).Response.Close()
            End If
            ' Failures return the exception text instead of throwing. Callers therefore always
            ' receive a string and must rely on the markers being absent to detect an error.
            Return ex.ToString()
        End Try

    End Function

End Class
