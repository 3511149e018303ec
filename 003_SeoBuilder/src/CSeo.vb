' Queries search engines and ranking services for a site or keyword and turns the fetched HTML
' into counts, dates or ranks returned as strings. Each public method builds a query URL, fetches
' it through GetHttpPage (PostHttpPage for one method) with a charset name and a timeout argument
' of 10, then reads a value between two text markers with GetMemo. Before Checknum validates the
' value, the methods strip "约", commas and sometimes tags. Failures end in "0", "-" or "-1", or
' pass the query to a sibling method that tries another host or source. The Baidu path runs
' GetBaidu, then GetBaiduSrc, GetBaiduSrc1 and GetBaiduSrc2, and every method uses On Error Resume
' Next, so a runtime error leaves the result as it was last assigned.
Imports System.Web
Imports System.Text

Public Class CSeo
    '百度搜索源码获取
    Public Function GetBaiduSrc(ByVal q As String, Optional ByVal lm As Integer = 0)
        ' A failed fetch does not throw here. src stays unset, Len gives 0 and the length test
        ' below treats it as an unusable page.
        On Error Resume Next

        Dim src As String, charset As String
        Dim strurl As String

        ' Eight candidate hosts. The random index picks one per call, so successive attempts in
        ' the chain may reach different servers.
        Dim bdlist As New List(Of String)
        bdlist.Add("www.baidu.com")
        bdlist.Add("119.75.213.61")
        bdlist.Add("202.108.22.5")
        bdlist.Add("119.75.218.45")
        bdlist.Add("119.75.217.109")
        bdlist.Add("119.75.218.77")
        bdlist.Add("119.75.217.56")
        bdlist.Add("119.75.218.70")

        Dim myrd As Random = New Random()
        Dim r As Integer = myrd.Next(0, 8) '随机生成0~7的一个

        ' Next(0, 8) excludes its upper bound, so r is 0 to 7 and always a valid index into the
        ' eight entries.
        Dim bdserver As String = bdlist.Item(r)

        ' lm is appended only when positive. For example, q = "abc" with lm = 1 gives
        ' /s?wd=abc&lm=1, while lm = 0 leaves the parameter out.
        If lm > 0 Then
            strurl = "http://" & bdserver & "/s?wd=" & q & "&lm=" & lm
        Else
            strurl = "http://" & bdserver & "/s?wd=" & q
        End If
        ' The page is read as UTF-8 first. The text after the first "charset=" up to the next
        ' double quote is taken as the page's declared encoding.
        src = GetHttpPage(strurl, "utf-8", 10)
        charset = GetMemo(src, "charset=", """")
        '编码不同
        If LCase(charset) <> "utf-8" And charset <> "" Then
            ' A declared charset other than UTF-8, compared case-insensitively, triggers a second
            ' fetch of the same URL read as GB2312. A page with no declared charset keeps the
            ' UTF-8 text.
            src = GetHttpPage(strurl, "gb2312", 10)
        End If
        ' A page under 1000 characters, or one containing Baidu's unusual-network-traffic message,
        ' is unusable and goes to GetBaiduSrc1. InStr returns a position, and any nonzero position
        ' counts as true in the If.
        If Len(src) < 1000 Or InStr(src, "您的电脑或所在的局域网络有异常的访问") Then
            Return GetBaiduSrc1(q, lm)
        End If
        Return src
    End Function
    '百度搜索源码获取
    Public Function GetBaiduSrc1(ByVal q As String, Optional ByVal lm As Integer = 0)
        ' Second attempt, with the same steps as GetBaiduSrc and a fresh random host. An unusable
        ' page here passes the query to GetBaiduSrc2.
        On Error Resume Next

        Dim src As String, charset As String
        Dim strurl As String

        Dim bdlist As New List(Of String)
        bdlist.Add("www.baidu.com")
        bdlist.Add("119.75.213.61")
        bdlist.Add("202.108.22.5")
        bdlist.Add("119.75.218.45")
        bdlist.Add("119.75.217.109")
        bdlist.Add("119.75.218.77")
        bdlist.Add("119.75.217.56")
        bdlist.Add("119.75.218.70")

        Dim myrd As Random = New Random()
        Dim r As Integer = myrd.Next(0, 8) '随机生成0~7的一个

        Dim bdserver As String = bdlist.Item(r)

        If lm > 0 Then
            strurl = "http://" & bdserver & "/s?wd=" & q & "&lm=" & lm
        Else
            strurl = "http://" & bdserver & "/s?wd=" & q
        End If
        src = GetHttpPage(strurl, "utf-8", 10)
        charset = GetMemo(src, "charset=", """")
        '编码不同
        If LCase(charset) <> "utf-8" And charset <> "" Then
            src = GetHttpPage(strurl, "gb2312", 10)
        End If
        If Len(src) < 1000 Or InStr(src, "您的电脑或所在的局域网络有异常的访问") Then
            Return GetBaiduSrc2(q, lm)
        End If
        Return src
    End Function

    '百度搜索源码获取
    Public Function GetBaiduSrc2(ByVal q As String, Optional ByVal lm As Integer = 0)
        ' Third and last attempt. An unusable page here returns an empty string, so one query
        ' makes at most three requests before giving up.
        On Error Resume Next

        Dim src As String, charset As String
        Dim strurl As String

        Dim bdlist As New List(Of String)
        bdlist.Add("www.baidu.com")
        bdlist.Add("119.75.213.61")
        bdlist.Add("202.108.22.5")
        bdlist.Add("119.75.218.45")
        bdlist.Add("119.75.217.109")
        bdlist.Add("119.75.218.77")
        bdlist.Add("119.75.217.56")
        bdlist.Add("119.75.218.70")

        Dim myrd As Random = New Random()
        Dim r As Integer = myrd.Next(0, 8) '随机生成0~7的一个

        Dim bdserver As String = bdlist.Item(r)

        If lm > 0 Then
            strurl = "http://" & bdserver & "/s?wd=" & q & "&lm=" & lm
        Else
            strurl = "http://" & bdserver & "/s?wd=" & q
        End If
        src = GetHttpPage(strurl, "utf-8", 10)
        charset = GetMemo(src, "charset=", """")
        '编码不同
        If LCase(charset) <> "utf-8" And charset <> "" Then
            src = GetHttpPage(strurl, "gb2312", 10)
        End If
        If Len(src) < 1000 Or InStr(src, "您的电脑或所在的局域网络有异常的访问") Then
            Return ""
        End If
        Return src
    End Function

    '百度
    Function GetBaidu(ByVal q As String, ByVal s As String, Optional ByVal lm As Integer = 0) As String
        ' Selects one Baidu measurement for q by s and returns it as a string. An unknown s
        ' matches no case and leaves the result unset. Every case encodes q as GB2312 before
        ' calling GetBaiduSrc, and only the zd case forwards lm.
        On Error Resume Next
        Dim src As String, blk As String
        Select Case s
            Case "site" '该域名
                ' site: restricts results to pages of domain q, so the figure parsed below is the
                ' number of indexed pages.
                src = GetBaiduSrc("site:" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312")))
                ' Baidu's "no results found" message returns "0" at once, before any parsing.
                If InStr(src, "抱歉，没有找到与") Then
                    GetBaidu = "0"
                    Exit Function
                End If
                ' The count sits between "找到相关网页" and "篇". Removing "约", "数" and commas turns, for
                ' example, "约1,230" into "1230".
                GetBaidu = Trim(GetMemo(src, "找到相关网页", "篇"))
                GetBaidu = Replace(GetBaidu, "约", "")
                GetBaidu = Replace(GetBaidu, "数", "")
                GetBaidu = Replace(GetBaidu, ",", "")
                ' When the first layout gives nothing numeric, the second layout with "找到相关结果" and
                ' "个" is tried with the same cleanup.
                If Not Checknum(GetBaidu) Then
                    GetBaidu = Trim(GetMemo(src, "找到相关结果", "个"))
                    GetBaidu = Replace(GetBaidu, "约", "")
                    GetBaidu = Replace(GetBaidu, "数", "")
                    GetBaidu = Replace(GetBaidu, ",", "")
                End If
                ' Anything still not numeric, including an empty extraction, becomes "0", so this
                ' case ends in a numeric string.
                If Not Checknum(GetBaidu) Or IsNothing(GetBaidu) Then
                    GetBaidu = "0"
                End If
            Case "link" '外部链接
                ' domain: searches for pages that mention q. Parsing matches the site case.
                src = GetBaiduSrc("domain:" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312")))
                If InStr(src, "抱歉，没有找到与") Then
                    GetBaidu = "0"
                    Exit Function
                End If
                GetBaidu = Trim(GetMemo(src, "找到相关网页", "篇"))
                GetBaidu = Replace(GetBaidu, "约", "")
                GetBaidu = Replace(GetBaidu, "数", "")
                GetBaidu = Replace(GetBaidu, ",", "")
                If Not Checknum(GetBaidu) Then
                    GetBaidu = Trim(GetMemo(src, "找到相关结果", "个"))
                    GetBaidu = Replace(GetBaidu, "约", "")
                    GetBaidu = Replace(GetBaidu, "数", "")
                    GetBaidu = Replace(GetBaidu, ",", "")
                End If
                If Not Checknum(GetBaidu) Or IsNothing(GetBaidu) Then
                    GetBaidu = "0"
                End If
            Case "key" '完全匹配
                ' Plain keyword search, counted the same way as the site case.
                src = GetBaiduSrc(HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312")))
                If InStr(src, "抱歉，没有找到与") Then
                    GetBaidu = "0"
                    Exit Function
                End If
                GetBaidu = Trim(GetMemo(src, "找到相关网页", "篇"))
                GetBaidu = Replace(GetBaidu, "约", "")
                GetBaidu = Replace(GetBaidu, "数", "")
                GetBaidu = Replace(GetBaidu, ",", "")
                If Not Checknum(GetBaidu) Then
                    GetBaidu = Trim(GetMemo(src, "找到相关结果", "个"))
                    GetBaidu = Replace(GetBaidu, "约", "")
                    GetBaidu = Replace(GetBaidu, "数", "")
                    GetBaidu = Replace(GetBaidu, ",", "")
                End If
                If Not Checknum(GetBaidu) Or IsNothing(GetBaidu) Then
                    GetBaidu = "0"
                End If
            Case "domain" '该域名内相关关键词数
                ' Counts how many of the first ten result blocks link to the root of a site rather
                ' than to an inner page.
                src = GetBaiduSrc(HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312")))
                Dim i As Integer, j As Integer
                For i = 1 To 10
                    ' Block i is the text from id="i" up to the next "</table", and its first href
                    ' value is the result's link.
                    blk = GetMemo(src, "id=""" & i & """", "</table")
                    Dim myurl As String = GetMemo(blk, "href=""", """")

                    If Right(myurl, 1) = "/" Then '如果末尾是/，去掉
                        myurl = Left(myurl, Len(myurl) - 1)
                    End If

                    If myurl <> "" AndAlso Not InStr(Replace(myurl.ToLower, "http://", ""), "/") > 0 Then
                        j = j + 1
                    End If
                Next
                ' j starts at the Integer default of 0 and is converted to the string result.
                GetBaidu = j
            Case "ads" '左侧推广
                src = GetBaiduSrc(HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312")))
                ' Split yields one more piece than there are markers, so UBound equals the number
                ' of occurrences. For example, two tables whose id starts with 400 and one
                ' starting with 300 give 2 + 1 = 3.
                Dim blk1 = Split(src, "<table id=""400")
                Dim blk2 = Split(src, "<table id=""300")
                GetBaidu = UBound(blk1) + UBound(blk2)
            Case "snap" '今日更新
                src = GetBaiduSrc(HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312")))
                ' Piece 0 is the text before the first marker, so the loop starts at 1 and each
                ' later piece follows one snippet marker.
                Dim blk1 = Split(src, "<br><span class=")
                Dim Snapshot As String
                Dim i, j As Integer
                For i = 1 To UBound(blk1)
                    ' The snippet text runs from the first ">" to the two spaces before "</span>".
                    ' Its second space-separated word is read as the date.
                    Snapshot = GetMemo(blk1(i), ">", "  </span>")
                    Dim m_Date() = Split(Snapshot, " ")
                    ' A parseable date counts when DateDiff in days to today is at most 3. Two
                    ' days ago gives 2 and counts, five days ago gives 5 and does not, and a later
                    ' date gives a negative number and also counts.
                    If UBound(m_Date) >= 1 AndAlso IsDate(m_Date(1)) AndAlso DateDiff("d", m_Date(1), Date.Today) <= 3 Then
                        j = j + 1
                    End If
                Next
                GetBaidu = j
            Case "zd" '该域名在百度排名。在GetBaiduZd()函数
                ' Same parsing as the site case, but lm is forwarded so the request carries the lm
                ' parameter when lm is positive.
                src = GetBaiduSrc("site:" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312")), lm)
                If InStr(src, "抱歉，没有找到与") Then
                    GetBaidu = "0"
                    Exit Function
                End If
                GetBaidu = Trim(GetMemo(src, "找到相关网页", "篇"))
                GetBaidu = Replace(GetBaidu, "约", "")
                GetBaidu = Replace(GetBaidu, "数", "")
                GetBaidu = Replace(GetBaidu, ",", "")
                If Not Checknum(GetBaidu) Then
                    GetBaidu = Trim(GetMemo(src, "找到相关结果", "个"))
                    GetBaidu = Replace(GetBaidu, "约", "")
                    GetBaidu = Replace(GetBaidu, "数", "")
                    GetBaidu = Replace(GetBaidu, ",", "")
                End If
                If Not Checknum(GetBaidu) Or IsNothing(GetBaidu) Then
                    GetBaidu = "0"
                End If
            Case "all" '接收数组
                ' Fetches the page once and computes the count, root-link, ads and recent-date
                ' figures from that single page.
                src = GetBaiduSrc(HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312")))
                Dim r1, r2, r3, r4 As String
                If InStr(src, "抱歉，没有找到与") Then
                    ' A no-results page returns four zeros in the same dash-separated shape.
                    Return "0-0-0-0"
                End If
                Dim i, j, k As Integer
                '第一个
                r1 = Trim(GetMemo(src, "找到相关网页", "篇"))
                ' First figure: the result count, parsed and defaulted exactly as in the site
                ' case.
                r1 = Replace(r1, "约", "")
                r1 = Replace(r1, "数", "")
                r1 = Replace(r1, ",", "")
                If Not Checknum(r1) Then
                    r1 = Trim(GetMemo(src, "找到相关结果", "个"))
                    r1 = Replace(r1, "约", "")
                    r1 = Replace(r1, "数", "")
                    r1 = Replace(r1, ",", "")
                End If
                If Not Checknum(r1) Or IsNothing(r1) Then
                    r1 = "0"
                End If
                '第二个
                For i = 1 To 10
                    ' Second figure: root-level links among the first ten result blocks, as in the
                    ' domain case.
                    blk = GetMemo(src, "id=""" & i & """", "</table")
                    Dim myurl As String = GetMemo(blk, "href=""", """")

                    If Right(myurl, 1) = "/" Then '如果末尾是/，去掉
                        myurl = Left(myurl, Len(myurl) - 1)
                    End If

                    If myurl <> "" AndAlso Not InStr(Replace(myurl.ToLower, "http://", ""), "/") > 0 Then
                        j = j + 1
                    End If
                Next
                r2 = j
                '第三个
                Dim blk1 = Split(src, "<table id=""400")
                Dim blk2 = Split(src, "<table id=""300")
                r3 = UBound(blk1) + UBound(blk2)
                '第四个
                blk1 = Split(src, "<br><span class=")
                Dim r4s As String
                For i = 1 To UBound(blk1)
                    r4s = GetMemo(blk1(i), ">", "  </span>")
                    Dim m_Date() = Split(r4s, " ")
                    If UBound(m_Date) >= 1 AndAlso IsDate(m_Date(1)) AndAlso DateDiff("d", m_Date(1), Date.Today) <= 3 Then
                        k = k + 1
                    End If
                Next
                r4 = k
                ' For example, 1230 results, 4 root links, 3 ad tables and 2 recent dates give
                ' "1230-4-3-2".
                GetBaidu = r1 & "-" & r2 & "-" & r3 & "-" & r4
        End Select
    End Function

    '百度排名
    Public Function GetBaiduZd(ByVal q As String, ByVal lm As String) As String
        ' Queries one fixed Baidu host directly, without the host chain, for site:q with lm
        ' appended and q encoded as UTF-8. An empty page gives "-", and a page without a parseable
        ' count gives "0".
        On Error Resume Next

        Dim src, myurl As String
        myurl = "http://www.baidu.com/s?wd=site:" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8")) & "&lm=" & lm
        src = GetHttpPage(myurl, "utf-8", 10)
        If src = "" Then
            GetBaiduZd = "-"
        Else
            GetBaiduZd = Trim(GetMemo(src, "找到相关网页", "篇"))
            GetBaiduZd = Replace(GetBaiduZd, "约", "")
            GetBaiduZd = Replace(GetBaiduZd, "数", "")
            GetBaiduZd = Replace(GetBaiduZd, ",", "")
            If Not Checknum(GetBaiduZd) Then
                GetBaiduZd = Trim(GetMemo(src, "找到相关结果", "个"))
                GetBaiduZd = Replace(GetBaiduZd, "约", "")
                GetBaiduZd = Replace(GetBaiduZd, "数", "")
                GetBaiduZd = Replace(GetBaiduZd, ",", "")
            End If
            If Not Checknum(GetBaiduZd) Then
                GetBaiduZd = "0"
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads a date from the first Baidu result for q, trying two page layouts. Only when the
    ''' second layout yields empty text does it fall back to GetBaiduSnap1. A parsed date goes
    ''' through CDate and is converted back to text for the String return.
    ''' </summary>
    Public Function GetBaiduSnap(ByVal q As String) As String
        On Error Resume Next
        Dim src As String, myurl As String
        myurl = "http://www.baidu.com/s?wd=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        src = GetHttpPage(myurl, "utf-8", 10)
        If src = "" Then
            GetBaiduSnap = "-"
        Else
            Dim dt As String, ar() As String
            dt = Trim(GetMemo(src, "<span class=""g"">", "</span"))
            ' The date is the last space-separated word of the first span with class g. An empty
            ' span leaves a single empty word, which IsDate rejects.
            ar = Split(dt.Trim, " ")
            dt = ar(UBound(ar))
            If IsDate(dt) Then
                GetBaiduSnap = CDate(dt)
            Else
                dt = Trim(GetMemo(src, "<br><span", "</span"))
                ' The second layout uses the second word after "<br><span". With fewer than two
                ' words the index error is skipped, so dt keeps the whole trimmed text.
                dt = dt.Split(" ")(1)
                ' Non-empty text that is not a date ends in "-" here without trying the other
                ' hosts.
                If dt <> "" Then
                    If IsDate(dt) Then
                        GetBaiduSnap = CDate(dt)
                    Else
                        GetBaiduSnap = "-"
                    End If
                Else
                    GetBaiduSnap = GetBaiduSnap1(q)
                End If
            End If
        End If
    End Function
    '百度镜像202.108.22.5
    Public Function GetBaiduSnap1(ByVal q As String) As String
        ' Same two layouts against a fixed alternate host. Here any non-date from the second
        ' layout, empty or not, passes the query to GetBaiduSnap2.
        On Error Resume Next
        Dim src As String, myurl As String
        myurl = "http://202.108.22.5/s?wd=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        src = GetHttpPage(myurl, "utf-8", 10)
        If src = "" Then
            GetBaiduSnap1 = "-"
        Else
            Dim dt As String, ar() As String
            dt = Trim(GetMemo(src, "<span class=""g"">", "</span"))
            ar = Split(dt.Trim, " ")
            dt = ar(UBound(ar))
            If IsDate(dt) Then
                GetBaiduSnap1 = CDate(dt)
            Else
                dt = Trim(GetMemo(src, "<br><span", "</span"))
                dt = dt.Split(" ")(1)
                If Not IsDate(dt) Then
                    GetBaiduSnap1 = GetBaiduSnap2(q)
                Else
                    GetBaiduSnap1 = CDate(dt)
                End If
            End If
        End If
    End Function
    '百度镜像119.75.213.61
    Public Function GetBaiduSnap2(ByVal q As String) As String
        ' Last host in the snapshot chain. It returns "-1" when neither layout gives a date, which
        ' differs from the "-" returned for an empty page.
        On Error Resume Next
        Dim src As String, myurl As String
        myurl = "http://119.75.213.61/s?wd=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        src = GetHttpPage(myurl, "utf-8", 10)
        If src = "" Then
            GetBaiduSnap2 = "-"
        Else
            Dim dt As String, ar() As String
            dt = Trim(GetMemo(src, "<span class=""g"">", "</span"))
            ar = Split(dt.Trim, " ")
            dt = ar(UBound(ar))
            If IsDate(dt) Then
                GetBaiduSnap2 = CDate(dt)
            Else
                dt = Trim(GetMemo(src, "<br><span", "</span"))
                dt = dt.Split(" ")(1)
                If Not IsDate(dt) Then
                    GetBaiduSnap2 = "-1"
                Else
                    GetBaiduSnap2 = CDate(dt)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns a Google result count for q. s = "site" uses the site: operator, "link" uses link:,
    ''' and any other value searches q directly. Each branch lowercases the text between two
    ''' markers, strips bold and strong tags, commas and "約", and tries a second marker pair when
    ''' the first result is not numeric.
    ''' </summary>
    Function GetGoogle(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim str As String, myurl As String
        Select Case s
            Case "site" '该域名
                ' %3A is the encoded colon, so the query reads site:q with q encoded as GB2312.
                myurl = "http://www.Google.ca/search?hl=zh-CN&q=site%3A" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
                str = GetHttpPage(myurl, "gb2312", 10)
                GetGoogle = LCase(Trim(GetMemo(str, "获得", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
                If Not Checknum(GetGoogle) Then
                    GetGoogle = LCase(Trim(GetMemo(str, "找到", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
                End If
            Case "link"
                myurl = "http://www.Google.ca/search?hl=zh-CN&q=link%3A" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
                str = GetHttpPage(myurl, "gb2312", 10)
                GetGoogle = LCase(Trim(GetMemo(str, "有", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
                If Not Checknum(GetGoogle) Then
                    ' The link fallback reads up to "结果", so it also strips the "条" that may come
                    ' before it.
                    GetGoogle = LCase(Trim(GetMemo(str, ">获得", "结果"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "").Replace("条", "")
                End If
            Case Else
                myurl = "http://www.Google.ca/search?hl=zh-CN&q=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
                str = GetHttpPage(myurl, "gb2312", 10)
                GetGoogle = LCase(Trim(GetMemo(str, "获得", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
                If Not Checknum(GetGoogle) Then
                    GetGoogle = LCase(Trim(GetMemo(str, "找到", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
                    GetGoogle = Replace(GetGoogle, ",", "")
                End If
        End Select
        ' Shared cleanup after the Select: a value from any branch is trimmed and must pass
        ' Checknum, or it becomes "0".
        GetGoogle = Replace(GetGoogle, "约", "")
        GetGoogle = Replace(GetGoogle, ",", "")
        GetGoogle = Trim(GetGoogle)
        If Not Checknum(GetGoogle) Then GetGoogle = "0"
    End Function

    ''' <summary>
    ''' lm is passed as the as_qdr value, and num=100 asks for a hundred results per page. An empty
    ''' page gives "-". Otherwise the count between "&gt;获得" and "条", or failing that "&gt;找到" and
    ''' "条", loses spaces, commas and "约" and must be numeric, or it becomes "0".
    ''' </summary>
    Public Function GetGoogleZd(ByVal q As String, ByVal lm As String) As String
        On Error Resume Next
        Dim src As String, myurl As String
        myurl = "http://www.google.ca/search?hl=zh-CN&newwindow=1&q=site:" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312")) & "&as_qdr=" & lm & "&num=100"
        src = GetHttpPage(myurl, "gb2312", 10)
        If src = "" Then
            GetGoogleZd = "-"
        Else
            GetGoogleZd = Trim(GetMemo(src, ">获得", "条"))
            GetGoogleZd = Replace(GetGoogleZd, ",", "")
            GetGoogleZd = Replace(GetGoogleZd, " ", "")
            GetGoogleZd = Replace(GetGoogleZd, "约", "")
            If Not Checknum(GetGoogleZd) Then
                GetGoogleZd = Trim(GetMemo(src, ">找到", "条"))
                GetGoogleZd = Replace(GetGoogleZd, ",", "")
                GetGoogleZd = Replace(GetGoogleZd, " ", "")
                GetGoogleZd = Replace(GetGoogleZd, "约", "")
            End If
            If Not Checknum(GetGoogleZd) Then
                GetGoogleZd = "0"
            End If
        End If
    End Function

    ''' <summary>
    ''' s = "site" uses the site: operator. Any other value, including the default empty string,
    ''' uses domain:. An empty page, the no-results message or a non-numeric count gives "0".
    ''' </summary>
    Public Function GetYahoo(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim myurl As String, src As String
        If s = "site" Then '该域名
            myurl = "http://www.yahoo.cn/s?q=site:" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        Else
            myurl = "http://www.yahoo.cn/s?q=domain:" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        End If
        src = GetHttpPage(myurl, "utf-8", 10)
        If src = "" Then
            GetYahoo = "0"
        Else
            If InStr(src, "抱歉，没有找到与") Then
                GetYahoo = "0"
            Else
                GetYahoo = LCase(Trim(GetMemo(src, "找到相关网页", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
                If Not Checknum(GetYahoo) Then
                    GetYahoo = "0"
                End If
            End If
        End If
    End Function
    '雅虎外部链接
    Public Function GetYahooLink(ByVal q As String) As String
        ' Reads the count after "共 <strong>" up to the next "<". An empty page or the "对不起， 你的请求"
        ' error text gives "0".
        On Error Resume Next
        Dim myurl As String, src As String
        myurl = "http://sitemap.cn.yahoo.com/search?bwm=i&p=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        src = GetHttpPage(myurl, "utf-8", 10)
        If src = "" Then
            GetYahooLink = "0"
        Else
            If InStr(src, "对不起， 你的请求") Then
                GetYahooLink = "0"
            Else
                GetYahooLink = Trim(GetMemo(src, "共 <strong>", "<"))
                GetYahooLink = Replace(GetYahooLink, "约", "")
                GetYahooLink = Replace(GetYahooLink, ",", "")
                If Not Checknum(GetYahooLink) Then
                    GetYahooLink = "0"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the date of the first result for site:q. A relative age such as "3天前" (three days
    ''' ago) becomes today minus 3 days. Any other text is kept and must parse as a date, or the
    ''' result is "-".
    ''' </summary>
    Public Function GetYahooSnap(ByVal q As String) As String
        On Error Resume Next
        Dim t As String, myurl As String, src As String
        myurl = "http://search.cn.yahoo.com/s?p=site:" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8")) & "&v=web"
        src = GetHttpPage(myurl, "utf-8", 10)
        t = Trim(GetMemo(src, "<span class=""cdate"">", "</span>"))
        If InStr(t, "天前") Then
            t = Replace(t, "天前", "")
            t = Trim(t)
            If IsNumeric(t) Then
                ' The digits are negated and added as days to today. The Date is stored in the
                ' String t and parsed again by IsDate below.
                t = DateAdd("d", -CLng(t), Date.Today)
            Else
                t = "-"
            End If
        End If
        If IsDate(t) Then
            GetYahooSnap = CDate(t)
        Else
            GetYahooSnap = "-"
        End If
    End Function

    ''' <summary>
    ''' Builds a site:, link: or plain query from s, fetches it as GB2312 and reads the number
    ''' between "resultbarnum:" and "--". An empty page, the no-results text or a non-numeric value
    ''' gives "0".
    ''' </summary>
    Function GetSogou(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim str As String, myurl As String
        Select Case s
            Case "site"
                myurl = "http://www.sogou.com/web?query=site:" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
            Case "link"
                myurl = "http://www.sogou.com/web?query=link:" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
            Case Else
                myurl = "http://www.sogou.com/web?query=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
        End Select
        str = GetHttpPage(myurl, "gb2312", 10)
        If str = "" Then
            GetSogou = "0"
        Else
            If InStr(str, "对不起，没有找到") Then
                GetSogou = "0"
            Else
                GetSogou = Trim(GetMemo(str, "resultbarnum:", "--"))
                GetSogou = Replace(GetSogou, "约", "")
                GetSogou = Replace(GetSogou, ",", "")
                If Not Checknum(GetSogou) Then
                    GetSogou = "0"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns "-" for an empty or no-results page and for a cite whose last part is not a date.
    ''' </summary>
    Public Function GetSogouSnap(ByVal q As String) As String
        On Error Resume Next
        Dim str As String, myurl As String
        myurl = "http://www.sogou.com/web?query=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
        str = GetHttpPage(myurl, "gb2312", 10)
        If str = "" Then
            GetSogouSnap = "-"
        Else
            If InStr(str, "对不起，没有找到") Then
                GetSogouSnap = "-"
            Else
                Dim t As String, ar() As String
                t = Trim(GetMemo(str, "<cite", "</cite"))
                ar = Split(t, "&nbsp;-&nbsp;")
                ' The date is the last "&nbsp;-&nbsp;" separated part of the first cite. An age
                ' given in hours is reported as today.
                GetSogouSnap = ar(UBound(ar))
                If InStr(GetSogouSnap, "小时") Then
                    GetSogouSnap = Date.Today
                End If
                If Not IsDate(GetSogouSnap) Then
                    GetSogouSnap = "-"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Same flow as GetSogou, but the count lies between "搜索到" and "项" and the no-results text is
    ''' "抱歉，找不到".
    ''' </summary>
    Public Function GetSoso(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim str As String, myurl As String
        Select Case s
            Case "site"
                myurl = "http://www.soso.com/q?w=site%3A" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
            Case "link"
                myurl = "http://www.soso.com/q?w=link%3A" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
            Case Else
                myurl = "http://www.soso.com/q?w=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
        End Select
        str = GetHttpPage(myurl, "gb2312", 10)
        If str = "" Then
            GetSoso = "0"
        Else
            If InStr(str, "抱歉，找不到") Then
                GetSoso = "0"
            Else
                GetSoso = Trim(GetMemo(str, "搜索到", "项"))
                GetSoso = Replace(GetSoso, "约", "")
                GetSoso = Replace(GetSoso, ",", "")
                If Not Checknum(GetSoso) Then
                    GetSoso = "0"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds sc=web to the query and checks a longer no-results text than GetSoso. Empty or
    ''' unmatched pages give "-".
    ''' </summary>
    Public Function GetSosoSnap(ByVal q As String) As String
        On Error Resume Next
        Dim str As String, myurl As String
        myurl = "http://www.soso.com/q?sc=web&w=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
        str = GetHttpPage(myurl, "gb2312", 10)
        If str = "" Then
            GetSosoSnap = "-"
        Else
            If InStr(str, "抱歉，找不到与") Then
                GetSosoSnap = "-"
            Else
                Dim t As String, ar() As String
                t = Trim(GetMemo(str, "<cite", "</cite"))
                ' For this engine the cite parts are separated by a bare "&nbsp;", and the last
                ' part holds the date.
                ar = Split(t, "&nbsp;")
                GetSosoSnap = ar(UBound(ar))
                If InStr(GetSosoSnap, "小时") Then
                    GetSosoSnap = Date.Today
                End If
                If Not IsDate(GetSosoSnap) Then
                    GetSosoSnap = "-"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' The count comes from between "&gt;共" and "条" after removing "约" and commas. Only a count
    ''' containing "万" is converted and then checked with Checknum. A count without it is returned
    ''' as stripped.
    ''' </summary>
    Function GetYoudao(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim str As String, myurl As String
        Select Case s
            Case "site"
                myurl = "http://www.youdao.com/search?q=site%3A" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
            Case "link"
                myurl = "http://www.youdao.com/search?q=link%3A" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
            Case Else
                myurl = "http://www.youdao.com/search?q=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        End Select
        str = GetHttpPage(myurl, "utf-8", 10)
        If str = "" Then
            GetYoudao = "0"
        Else
            If InStr(str, "抱歉，没有找到") Then
                GetYoudao = "0"
            Else
                GetYoudao = Trim(GetMemo(str, """>共", "条"))
                GetYoudao = Replace(GetYoudao, "约", "")
                GetYoudao = Replace(GetYoudao, ",", "")
                If InStr(GetYoudao, "万") Then
                    Dim youdao() As String
                    youdao = Split(GetYoudao, "万")
                    If UBound(youdao) >= 1 AndAlso Trim(youdao(1)) <> "" Then
                        ' The count may be written as a number of 10000s. For example, "12万3456"
                        ' splits into "12" and "3456", and gives 12 * 10000 + 3456 = 123456.
                        GetYoudao = CInt(youdao(0)) * 10000 + CInt(youdao(1))
                    Else
                        ' With nothing after "万", as in "12万", only the leading part is scaled: 12
                        ' * 10000 = 120000.
                        GetYoudao = CInt(youdao(0)) * 10000
                    End If
                    If Not Checknum(GetYoudao) Then
                        GetYoudao = "0"
                    End If
                End If

            End If
        End If
    End Function

    ''' <summary>
    ''' Splits the first cite on " - " and takes the last part as the date. An hour-based age
    ''' becomes today, and a non-date or empty page gives "-".
    ''' </summary>
    Public Function GetYoudaoSnap(ByVal q As String) As String
        On Error Resume Next
        Dim str As String, myurl As String
        myurl = "http://www.youdao.com/search?q=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        str = GetHttpPage(myurl, "utf-8", 10)
        If str = "" Then
            GetYoudaoSnap = "-"
        Else
            If InStr(str, "对不起，没有找到") Then
                GetYoudaoSnap = "-"
            Else
                Dim t As String, ar() As String
                t = Trim(GetMemo(str, "<cite", "</cite>"))
                ar = Split(t, " - ")
                GetYoudaoSnap = ar(UBound(ar))
                If InStr(GetYoudaoSnap, "小时") Then
                    GetYoudaoSnap = Date.Today
                End If
                If Not IsDate(GetYoudaoSnap) Then
                    GetYoudaoSnap = "-"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' s = "site" adds the site: operator, and any other value searches q directly. The count lies
    ''' between "共 " and "条". An empty page, the "&lt;h1&gt;找不到包含" no-results heading or a
    ''' non-numeric count gives "0".
    ''' </summary>
    Public Function GetBing(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim str As String, myurl As String
        Select Case s
            Case "site"
                myurl = "http://www.live.com/search?q=site%3A" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
            Case Else
                myurl = "http://www.live.com/search?q=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        End Select
        str = GetHttpPage(myurl, "utf-8", 10)
        If str = "" Then
            GetBing = "0"
        Else
            If InStr(str, "<h1>找不到包含") Then
                GetBing = "0"
            Else
                GetBing = Trim(GetMemo(str, "共 ", "条"))
                GetBing = Replace(GetBing, "约", "")
                GetBing = Replace(GetBing, ",", "")
                If Not Checknum(GetBing) Then
                    GetBing = "0"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Posts url=q, unencoded, to the ranking API and takes the text before the first "*" as the
    ''' rank. An empty reply or the "操作超时" timeout text switches to GetAlexa1, and a rank of "-"
    ''' becomes "0". This value does not go through Checknum.
    ''' </summary>
    Public Function GetAlexa(ByVal q As String) As String
        On Error Resume Next
        Dim myPostData As String
        myPostData = "url=" & q
        Dim str As String
        str = PostHttpPage("http://alexa.cn/api.php", "gb2312", myPostData, 10)
        If str = "" Or InStr(str, "操作超时") Then
            GetAlexa = GetAlexa1(q)
        Else
            GetAlexa = Split(str, "*")(0)
        End If
        If GetAlexa = "-" Then
            GetAlexa = "0"
        End If
    End Function

    ''' <summary>
    ''' Reads the rank text after "网站流量排名：&lt;/span&gt;" up to "&lt;/a" and keeps what follows its
    ''' first "&gt;". Empty text or "无相关数据" falls back to GetAlexa1. Otherwise commas are removed
    ''' and CInt converts the rest.
    ''' </summary>
    Public Function GetAlexa2(ByVal q As String) As String
        On Error Resume Next
        Dim myurl As String, src As String
        myurl = "http://cn.alexa.com/search?q=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        src = GetHttpPage(myurl, "utf-8", 10)
        If src = "" Or InStr(src, "操作超时") Then
            GetAlexa2 = GetAlexa1(q)
        Else
            GetAlexa2 = GetMemo(src, "网站流量排名：</span>", "</a")
            GetAlexa2 = Split(GetAlexa2, ">")(1)
            If GetAlexa2 = "" Or InStr(GetAlexa2, "无相关数据") Then
                GetAlexa2 = GetAlexa1(q)
            Else
                GetAlexa2 = CInt(Replace(GetAlexa2, ",", ""))
            End If
        End If
    End Function

    ''' <summary>
    ''' Requests the data feed for q and reads the value of the first TEXT attribute, dropping
    ''' commas. An empty reply or a non-numeric value gives "0".
    ''' </summary>
    Public Function GetAlexa1(ByVal q As String) As String
        On Error Resume Next
        Dim myurl As String, src As String
        myurl = "http://data.alexa.com/data/YOUR_ALEXA_CLIENT_ID?cli=10&dat=snba&ver=7.0&cdt=alx_vw=20&wid=16865&act=00000000000&ss=1024x768&bw=775&t=0&ttl=1125&vis=1&rq=2&url=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("utf-8"))
        src = GetHttpPage(myurl, "utf-8", 10)
        If src <> "" Then
            GetAlexa1 = GetMemo(src, """ TEXT=""", """")
            GetAlexa1 = Replace(GetAlexa1, ",", "")
        Else
            GetAlexa1 = "0"
        End If
        If Not Checknum(GetAlexa1) Then
            GetAlexa1 = "0"
        End If
    End Function

    ''' <summary>
    ''' Runs a link: search first. An empty page, or one containing "是不是想直接访问", returns "0" without
    ''' the second request. Otherwise the rank service reply is split on "=", and the part after the
    ''' first "=" must pass Checknum.
    ''' </summary>
    Public Function GetSogouRank(ByVal q As String) As String
        On Error Resume Next
        Dim str2 As String, myurl As String
        myurl = "http://www.sogou.com/web?query=link%3A" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
        str2 = GetHttpPage(myurl, "gb2312", 10)
        If str2 = "" Then
            GetSogouRank = "0"
            Exit Function
        Else
            If InStr(str2, "是不是想直接访问") Then
                GetSogouRank = "0"
                Exit Function
            Else
                myurl = "http://rank.ie.sogou.com/sogourank.php?ur=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
                str2 = GetHttpPage(myurl, "gb2312", 10)
                GetSogouRank = Split(str2, "=")(1)
            End If
            If Not Checknum(GetSogouRank) Then
                GetSogouRank = "0"
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads the current rank between the rank_font_y2 span and the next "&lt;". An empty page or a
    ''' non-numeric value gives "0".
    ''' </summary>
    Public Function GetCnRank(ByVal q As String) As String
        On Error Resume Next
        Dim str2 As String, myurl As String
        myurl = "http://www.chinarank.org.cn/overview/Info.do?url=" & HttpUtility.UrlEncode(q, System.Text.Encoding.GetEncoding("gb2312"))
        str2 = GetHttpPage(myurl, "gb2312", 10)
        If str2 = "" Then
            GetCnRank = "0"
        Else
            GetCnRank = GetMemo(str2, "当前排名：</span><span class=""rank_font_y2"">", "<")
            If Not Checknum(GetCnRank) Then
                GetCnRank = "0"
            End If
        End If
    End Function

    ''' <summary>
    ''' Accepts whatever IsNumeric accepts, so signed or decimal text passes as well as plain
    ''' digits, while an empty string fails.
    ''' </summary>
    Private Function Checknum(ByVal v As String) As Boolean
        If Not IsNumeric(v) Then
            Return False
        Else
            Return True
        End If
    End Function

End Class
