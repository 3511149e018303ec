' Queries several web search and ranking services over HTTP and turns each results page into a
' count, a rank or a date, always returned as a string. Each public function builds a query
' address from q, percent-escaped in the charset that service's page is read in, fetches it
' through BaseFun.GetHttpPage (or PostHttpPage for one Alexa call), takes a fragment with
' BaseFun.GetMemo between two marker strings, strips separators and filler, and validates it with
' Checknum. The Baidu count, Baidu snapshot and Alexa functions form fallback chains: an empty
' page or unparseable value hands the same arguments to a numbered sibling on another endpoint,
' down to one that returns a fixed value. No state is shared between calls, and every public
' function runs under On Error Resume Next, so a runtime error skips the failing statement instead
' of reaching the caller.
Imports System.Text
Imports System.Web
Namespace LinkBuilder
''' <summary>
''' The class has no fields, so any method can be called on its own in any order. The return
''' conventions differ by method: counts fall back to "0", the Zd and snapshot methods return "-"
''' when the page could not be fetched, and the last Baidu snapshot step returns "-1" when no date
''' is found.
''' </summary>
Public Class CSeo

    ''' <summary>
    ''' First step of the Baidu count chain; s = "site" searches with a site: prefix, "link" with a
    ''' domain: prefix, and any other value runs q as a plain query.
    ''' </summary>
    Public Function GetBaidu(ByVal q As String, Optional ByVal s As String = "") As String
        ' With Resume Next a statement that throws is skipped, so the variable it would have set
        ' keeps its earlier value, possibly Nothing.
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Select Case s
            Case "site"
                ' q is encoded to gb2312 bytes before percent-escaping, matching the charset
                ' passed to GetHttpPage below.
                str = "http://www.baidu.com/s?wd=site:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            Case "link"
                str = "http://www.baidu.com/s?wd=domain:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            Case Else
                str = "http://www.baidu.com/s?wd=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        End Select
        ' An empty page is the only fetch-failure signal checked, and it goes straight to
        ' GetBaidu1 without parsing.
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetBaidu = GetBaidu1(q, s)
            Exit Function
        ElseIf InStr(gs, "抱歉，没有找到与") <> 0 Then
            GetBaidu = "0"
            Exit Function
        Else
            ' Filler characters and thousands commas are removed so IsNumeric can accept the
            ' result; for example "约1,230,000" becomes "1230000".
            GetBaidu = Trim(BaseFun.GetMemo(gs, "找到相关网页", "篇"))
            GetBaidu = Replace(GetBaidu, "约", "")
            GetBaidu = Replace(GetBaidu, "数", "")
            GetBaidu = Replace(GetBaidu, ",", "")
        End If
        ' The second marker pair is tried only when the first gave nothing numeric, covering a
        ' second page layout.
        If Checknum(GetBaidu) = False Then
            GetBaidu = Trim(BaseFun.GetMemo(gs, "找到相关结果", "个"))
            GetBaidu = Replace(GetBaidu, "约", "")
            GetBaidu = Replace(GetBaidu, "数", "")
            GetBaidu = Replace(GetBaidu, ",", "")
        End If
        ' Neither layout gave a number, so the same query is retried on the next endpoint.
        If Checknum(GetBaidu) = False Or GetBaidu Is Nothing Then
            GetBaidu = GetBaidu1(q, s)
        End If
    End Function
    ''' <summary>
    ''' Second step of the Baidu chain: same URL forms and parsing against a numeric-host endpoint,
    ''' handing off to GetBaidu2 on an empty page or unparseable count.
    ''' </summary>
    Public Function GetBaidu1(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Select Case s
            Case "site"
                str = "http://202.108.22.5/s?wd=site:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            Case "link"
                str = "http://202.108.22.5/s?wd=domain:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            Case Else
                str = "http://202.108.22.5/s?wd=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        End Select
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetBaidu1 = GetBaidu2(q, s)
            Exit Function
        ElseIf InStr(gs, "抱歉，没有找到与") <> 0 Then
            GetBaidu1 = "0"
            Exit Function
        Else
            GetBaidu1 = Trim(BaseFun.GetMemo(gs, "找到相关网页", "篇"))
            GetBaidu1 = Replace(GetBaidu1, "约", "")
            GetBaidu1 = Replace(GetBaidu1, "数", "")
            GetBaidu1 = Replace(GetBaidu1, ",", "")
        End If
        If Checknum(GetBaidu1) = False Then
            GetBaidu1 = Trim(BaseFun.GetMemo(gs, "找到相关结果", "个"))
            GetBaidu1 = Replace(GetBaidu1, "约", "")
            GetBaidu1 = Replace(GetBaidu1, "数", "")
            GetBaidu1 = Replace(GetBaidu1, ",", "")
        End If
        If Checknum(GetBaidu1) = False Then
            GetBaidu1 = GetBaidu2(q, s)
        End If
    End Function
    ''' <summary>
    ''' Last step of the Baidu chain, with no further fallback: an empty page or a value no marker
    ''' pair turns into a number gives "0".
    ''' </summary>
    Public Function GetBaidu2(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Select Case s
            Case "site"
                str = "http://119.75.213.61/s?wd=site:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            Case "link"
                str = "http://119.75.213.61/s?wd=domain:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            Case Else
                str = "http://119.75.213.61/s?wd=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        End Select
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetBaidu2 = "0"
        Else
            GetBaidu2 = Trim(BaseFun.GetMemo(gs, "找到相关网页", "篇"))
            GetBaidu2 = Replace(GetBaidu2, "约", "")
            GetBaidu2 = Replace(GetBaidu2, "数", "")
            GetBaidu2 = Replace(GetBaidu2, ",", "")
            If Checknum(GetBaidu2) = False Then
                GetBaidu2 = Trim(BaseFun.GetMemo(gs, "找到相关结果", "个"))
                GetBaidu2 = Replace(GetBaidu2, "约", "")
                GetBaidu2 = Replace(GetBaidu2, "数", "")
                GetBaidu2 = Replace(GetBaidu2, ",", "")
            End If
            If Checknum(GetBaidu2) = False Then GetBaidu2 = "0"
        End If
    End Function
    ''' <summary>
    ''' Counts site: results with lm appended unescaped as the lm parameter. Unlike the chain above
    ''' it has no fallback, and returns "-" for an empty page but "0" when the page has no readable
    ''' count, so callers can tell the two apart.
    ''' </summary>
    Public Function GetBaiduZd(ByVal q As String, ByVal lm As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        str = "http://www.baidu.com/s?wd=site:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312")) & "&lm=" & lm
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetBaiduZd = "-"
        Else
            GetBaiduZd = Trim(BaseFun.GetMemo(gs, "找到相关网页", "篇"))
            GetBaiduZd = Replace(GetBaiduZd, "约", "")
            GetBaiduZd = Replace(GetBaiduZd, "数", "")
            GetBaiduZd = Replace(GetBaiduZd, ",", "")
            If Checknum(GetBaiduZd) = False Then
                GetBaiduZd = Trim(BaseFun.GetMemo(gs, "找到相关结果", "个"))
                GetBaiduZd = Replace(GetBaiduZd, "约", "")
                GetBaiduZd = Replace(GetBaiduZd, "数", "")
                GetBaiduZd = Replace(GetBaiduZd, ",", "")
            End If
            If Checknum(GetBaiduZd) = False Then GetBaiduZd = "0"
        End If
    End Function
    ''' <summary>
    ''' First step of the Baidu snapshot chain: looks for a date in two places of the plain-query
    ''' results page and falls through to GetBaiduSnap1 when neither holds one.
    ''' </summary>
    Public Function GetBaiduSnap(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Dim t As String
        Dim ty() As String
        str = "http://www.baidu.com/s?wd=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetBaiduSnap = "-"
        Else
            ' The last space-separated token of the green font fragment is taken, so a date at the
            ' end of that line is found regardless of what precedes it.
            t = Trim(BaseFun.GetMemo(gs, "<font color=""#008000"">", "</font"))
            ty = Split(t.Trim, " ")
            t = ty(UBound(ty))
            If IsDate(t) Then
                ' CDate yields a Date, which is converted back to String for the return value in
                ' the current culture's format.
                GetBaiduSnap = CDate(t)
            Else
                ' Second place tried: the token at index 1 of the span fragment, that is, the
                ' second space-separated word.
                t = Trim(BaseFun.GetMemo(gs, "<br><span", "</span")).Split(" "c)(1)
                If IsDate(t) = False Then
                    GetBaiduSnap = GetBaiduSnap1(q)
                Else
                    GetBaiduSnap = CDate(t)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Second step of the snapshot chain, identical parsing against a numeric-host endpoint,
    ''' falling through to GetBaiduSnap2.
    ''' </summary>
    Public Function GetBaiduSnap1(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Dim t As String
        Dim ty() As String
        str = "http://202.108.22.5/s?wd=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetBaiduSnap1 = "-"
        Else
            t = Trim(BaseFun.GetMemo(gs, "<font color=""#008000"">", "</font"))
            ty = Split(t.Trim, " ")
            t = ty(UBound(ty))
            If IsDate(t) Then
                GetBaiduSnap1 = CDate(t)
            Else
                t = Trim(BaseFun.GetMemo(gs, "<br><span", "</span")).Split(" "c)(1)
                If IsDate(t) = False Then
                    GetBaiduSnap1 = GetBaiduSnap2(q)
                Else
                    GetBaiduSnap1 = CDate(t)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Last snapshot step: "-" for an empty page, "-1" when neither place holds a date.
    ''' </summary>
    Public Function GetBaiduSnap2(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Dim t As String
        Dim ty() As String
        str = "http://119.75.213.61/s?wd=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetBaiduSnap2 = "-"
        Else
            t = Trim(BaseFun.GetMemo(gs, "<font color=""#008000"">", "</font"))
            ty = Split(t.Trim, " ")
            t = ty(UBound(ty))
            If IsDate(t) Then
                GetBaiduSnap2 = CDate(t)
            Else
                t = Trim(BaseFun.GetMemo(gs, "<br><span", "</span")).Split(" "c)(1)
                If IsDate(t) = False Then
                    GetBaiduSnap2 = "-1"
                Else
                    GetBaiduSnap2 = CDate(t)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Has no empty-page check; every branch ends at the final Checknum, so a missing or unreadable
    ''' count, or a skipped error, gives "0". The site and default forms try two marker pairs, the
    ''' link form only one.
    ''' </summary>
    Public Function GetGoogle(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Select Case s
            Case "site"
                str = "http://www.Google.com.hk/search?hl=zh-CN&q=site%3A" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
                gs = BaseFun.GetHttpPage(str, "gb2312", 10)
                ' LCase runs before the tag removals so upper-case tags such as "<B>" are removed
                ' as well. For example "约 <b>1,250</b>" becomes " 1250", and the Trim below leaves
                ' "1250".
                GetGoogle = LCase(Trim(BaseFun.GetMemo(gs, "获得", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
                If Checknum(GetGoogle) = False Then GetGoogle = LCase(Trim(BaseFun.GetMemo(gs, "找到", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
            Case "link"
                str = "http://www.Google.com.hk/search?hl=zh-CN&q=link%3A" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
                gs = BaseFun.GetHttpPage(str, "gb2312", 10)
                GetGoogle = LCase(Trim(BaseFun.GetMemo(gs, "有", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
            Case Else
                str = "http://www.Google.com.hk/search?hl=zh-CN&q=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
                gs = BaseFun.GetHttpPage(str, "gb2312", 10)
                GetGoogle = LCase(Trim(BaseFun.GetMemo(gs, "获得", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
                If Checknum(GetGoogle) = False Then
                    GetGoogle = LCase(Trim(BaseFun.GetMemo(gs, "找到", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
                    GetGoogle = Replace(GetGoogle, ",", "")
                End If
        End Select
        ' Removing tags and filler can leave spaces around the digits, which this Trim clears
        ' before the numeric check.
        GetGoogle = Trim(GetGoogle)
        If Checknum(GetGoogle) = False Then GetGoogle = "0"

    End Function
    ''' <summary>
    ''' Counts site: results with lm passed as the as_qdr parameter and num=100 in the query.
    ''' Returns "-" for an empty page and "0" when neither marker pair yields a number.
    ''' </summary>
    Public Function GetGoogleZd(ByVal q As String, ByVal lm As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        str = "http://www.google.com.hk/search?hl=zh-CN&newwindow=1&q=site:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312")) & "&as_qdr=" & lm & "&num=100"
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetGoogleZd = "-"
        Else
            ' The markers include the preceding ">" so the match starts right after a tag, and
            ' spaces are stripped along with commas and 约.
            GetGoogleZd = Trim(BaseFun.GetMemo(gs, ">获得", "条"))
            GetGoogleZd = Replace(GetGoogleZd, ",", "")
            GetGoogleZd = Replace(GetGoogleZd, " ", "")
            GetGoogleZd = Replace(GetGoogleZd, "约", "")
            If Checknum(GetGoogleZd) = False Then
                GetGoogleZd = Trim(BaseFun.GetMemo(gs, ">找到", "条"))
                GetGoogleZd = Replace(GetGoogleZd, ",", "")
                GetGoogleZd = Replace(GetGoogleZd, " ", "")
                GetGoogleZd = Replace(GetGoogleZd, "约", "")
            End If
            If Checknum(GetGoogleZd) = False Then GetGoogleZd = "0"
        End If
    End Function

    ''' <summary>
    ''' Only "site" changes the query; every other value of s, including "link", searches with the
    ''' domain: prefix. q is escaped as UTF-8, matching the page charset.
    ''' </summary>
    Public Function GetYahoo(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Select Case s
            Case "site"
                str = "http://www.yahoo.cn/s?q=site:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
            Case Else
                str = "http://www.yahoo.cn/s?q=domain:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
        End Select

        gs = BaseFun.GetHttpPage(str, "utf-8", 10)
        If gs = "" Then
            GetYahoo = "0"
        ElseIf InStr(gs, "抱歉，没有找到与") <> 0 Then
            GetYahoo = "0"
        Else
            ' A single marker pair is read; anything not numeric after the cleanup becomes "0".
            GetYahoo = LCase(Trim(BaseFun.GetMemo(gs, "找到相关网页", "条"))).Replace("<b>", "").Replace("</b>", "").Replace(",", "").Replace("约", "").Replace("<strong>", "").Replace("</strong>", "")
            If Checknum(GetYahoo) = False Then GetYahoo = "0"
        End If
    End Function
    ''' <summary>
    ''' Reads the count that follows "共 &lt;strong&gt;" up to the next tag; an empty page or the
    ''' error-page phrase gives "0".
    ''' </summary>
    Public Function GetYahooLink(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        str = "http://sitemap.cn.yahoo.com/search?bwm=i&p=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
        gs = BaseFun.GetHttpPage(str, "utf-8", 10)
        If gs = "" Then
            GetYahooLink = "0"
        ElseIf InStr(gs, "对不起， 你的请求") <> 0 Then
            GetYahooLink = "0"
        Else
            GetYahooLink = Trim(BaseFun.GetMemo(gs, "共 <strong>", "<"))
            GetYahooLink = Replace(GetYahooLink, "约", "")
            GetYahooLink = Replace(GetYahooLink, ",", "")
            If Checknum(GetYahooLink) = False Then GetYahooLink = "0"
        End If
    End Function
    ''' <summary>
    ''' Has no empty-page check: an empty fetch leaves dt empty, IsDate rejects it, and the result
    ''' is "-".
    ''' </summary>
    Public Function GetYahooSnap(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        str = "http://search.cn.yahoo.com/s?p=site:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8")) & "&v=web"
        Dim dt As String
        Dim t As String

        gs = BaseFun.GetHttpPage(str, "utf-8", 10)
        dt = Trim(BaseFun.GetMemo(gs, "<span class=""cdate"">", "</span>"))
        ' A value ending in 天前 is taken as a number of days before today, as the DateAdd shows:
        ' "3天前" gives today minus three days.
        If InStr(dt, "天前") <> 0 Then
            dt = Replace(dt, "天前", "")
            dt = Trim(dt)
            If IsNumeric(dt) Then
                t = DateAdd("d", -CLng(dt), Date.Today)
            Else
                ' "X" is set so IsDate fails below and the result becomes "-".
                t = "X"
            End If
        Else
            t = dt
        End If
        If IsDate(t) Then
            GetYahooSnap = CDate(t)
        Else
            GetYahooSnap = "-"
        End If

    End Function
    ''' <summary>
    ''' Returns "0" for an empty page, the no-results phrase, or a value after "resultbarnum:" that
    ''' is not numeric after the cleanup.
    ''' </summary>
    Public Function GetSogou(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Select Case s
            Case "site"
                str = "http://www.sogou.com/web?query=site:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            Case "link"
                str = "http://www.sogou.com/web?query=link:" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            Case Else
                str = "http://www.sogou.com/web?query=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        End Select
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetSogou = "0"
        ElseIf InStr(gs, "对不起，没有找到") <> 0 Then
            GetSogou = "0"
        Else
            GetSogou = Trim(BaseFun.GetMemo(gs, "resultbarnum:", "--"))
            GetSogou = Replace(GetSogou, "约", "")
            GetSogou = Replace(GetSogou, ",", "")
            If Checknum(GetSogou) = False Then GetSogou = "0"
        End If
    End Function
    ''' <summary>
    ''' Returns "-" for an empty page or the no-results phrase; otherwise the value is worked out
    ''' from the cite text as described below.
    ''' </summary>
    Public Function GetSogouSnap(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Dim t As String
        Dim ty() As String

        str = "http://www.sogou.com/web?query=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetSogouSnap = "-"
        ElseIf InStr(gs, "对不起，没有找到") <> 0 Then
            GetSogouSnap = "-"
        Else
            t = Trim(BaseFun.GetMemo(gs, "cite", "</cite"))
            ' Takes the last "&nbsp;-&nbsp;"-separated part of the cite text. A value containing
            ' 小时 (an age in hours) becomes today. Otherwise only values passing IsNumeric are
            ' kept, and anything else becomes "-".
            ty = Split(t, "&nbsp;-&nbsp;")
            GetSogouSnap = ty(UBound(ty))
            If InStr(GetSogouSnap, "小时") <> 0 Then
                GetSogouSnap = Date.Today
            ElseIf Checknum(GetSogouSnap) = False Then
                GetSogouSnap = "-"
            End If
        End If
    End Function
    ''' <summary>
    ''' Count from the text between 搜索到 and 项, with "0" for an empty page, the no-results phrase or
    ''' a non-numeric value.
    ''' </summary>
    Public Function GetSoso(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Select Case s
            Case "site"
                str = "http://www.soso.com/q?w=site%3A" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            Case "link"
                str = "http://www.soso.com/q?w=link%3A" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            Case Else
                str = "http://www.soso.com/q?w=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        End Select
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetSoso = "0"
        ElseIf InStr(gs, "抱歉，找不到") <> 0 Then
            GetSoso = "0"
        Else
            GetSoso = Trim(BaseFun.GetMemo(gs, "搜索到", "项"))
            GetSoso = Replace(GetSoso, "约", "")
            GetSoso = Replace(GetSoso, ",", "")
            If Checknum(GetSoso) = False Then GetSoso = "0"
        End If
    End Function
    ''' <summary>
    ''' Uses the same query address and cite marker as GetSogouSnap but splits on "&amp;nbsp;"
    ''' alone, so only the text after the last "&amp;nbsp;" is kept.
    ''' </summary>
    Public Function GetSosoSnap(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Dim t As String
        Dim ty() As String

        str = "http://www.sogou.com/web?query=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetSosoSnap = "-"
        ElseIf InStr(gs, "对不起，没有找到") <> 0 Then
            GetSosoSnap = "-"
        Else
            t = Trim(BaseFun.GetMemo(gs, "cite", "</cite"))
            ty = Split(t, "&nbsp;")
            GetSosoSnap = ty(UBound(ty))
            If InStr(GetSosoSnap, "小时") <> 0 Then
                GetSosoSnap = Date.Today
            ElseIf Checknum(GetSosoSnap) = False Then
                GetSosoSnap = "-"
            End If
        End If
    End Function
    ''' <summary>
    ''' q is escaped as UTF-8 and the count is read between `"&gt;共` and 条. Checknum is applied only
    ''' inside the 万 branch, so a plain count is returned after the comma and 约 cleanup as it
    ''' stands.
    ''' </summary>
    Public Function GetYoudao(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Dim ty() As String
        Select Case s
            Case "site"
                str = "http://www.youdao.com/search?q=site%3A" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
            Case "link"
                str = "http://www.youdao.com/search?q=link%3A" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
            Case Else
                str = "http://www.youdao.com/search?q=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
        End Select
        gs = BaseFun.GetHttpPage(str, "utf-8", 10)
        If gs = "" Then
            GetYoudao = "0"
        ElseIf InStr(gs, "抱歉，没有找到") <> 0 Then
            GetYoudao = "0"
        Else
            GetYoudao = Trim(BaseFun.GetMemo(gs, """>共", "条"))
            GetYoudao = Replace(GetYoudao, "约", "")
            GetYoudao = Replace(GetYoudao, ",", "")
            ' 万 is a ten-thousand multiplier. For example, "12万" gives 12 * 10000 = 120000, and
            ' "12万3456" splits into "12" and "3456" and gives 12 * 10000 + 3456 = 123456.
            If InStr(GetYoudao, "万") <> 0 Then
                ty = Split(GetYoudao, "万")
                If UBound(ty) >= 1 AndAlso Trim(ty(1)) <> "" Then
                    GetYoudao = CInt(ty(0)) * 10000 + CInt(ty(1))
                Else
                    GetYoudao = CInt(ty(0)) * 10000
                End If
                If Checknum(GetYoudao) = False Then GetYoudao = "0"
            End If
        End If
    End Function
    ''' <summary>
    ''' Takes the last " - "-separated piece of the span text; a piece containing 小时 becomes today's
    ''' date, and any other piece is returned as extracted, without a date or number check.
    ''' </summary>
    Public Function GetYoudaoSnap(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Dim t As String
        Dim ty() As String

        str = "http://www.youdao.com/search?q=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
        gs = BaseFun.GetHttpPage(str, "utf-8", 10)
        If gs = "" Then
            GetYoudaoSnap = "-"
        ElseIf InStr(gs, "对不起，没有找到") <> 0 Then
            GetYoudaoSnap = "-"
        Else
            t = Trim(BaseFun.GetMemo(gs, "<span class=""l"">", "</span>"))
            ty = Split(t, " - ")
            GetYoudaoSnap = ty(UBound(ty))
            If InStr(GetYoudaoSnap, "小时") <> 0 Then GetYoudaoSnap = Date.Today
        End If
    End Function
    ''' <summary>
    ''' Only "site" changes the query; any other s searches q directly. The count is read between "共
    ''' " and 条, with "0" for an empty page or the no-results heading.
    ''' </summary>
    Public Function GetBing(ByVal q As String, Optional ByVal s As String = "") As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        Select Case s
            Case "site"
                str = "http://www.live.com/search?q=site%3A" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
            Case Else
                str = "http://www.live.com/search?q=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
        End Select
        gs = BaseFun.GetHttpPage(str, "utf-8", 10)
        If gs = "" Then
            GetBing = "0"
        ElseIf InStr(gs, "<h1>找不到包含") <> 0 Then
            GetBing = "0"
        Else
            GetBing = Trim(BaseFun.GetMemo(gs, "共 ", "条"))
            GetBing = Replace(GetBing, "约", "")
            GetBing = Replace(GetBing, ",", "")
            If Checknum(GetBing) = False Then GetBing = "0"
        End If
    End Function
    ''' <summary>
    ''' Posts q unescaped as the url form field. An empty reply or the timeout phrase hands off to
    ''' GetAlexa1; otherwise the first "*"-separated field is returned, so a reply "123*..." gives
    ''' "123". Only a "-" field is mapped to "0", without a Checknum.
    ''' </summary>
    Public Function GetAlexa(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        str = "url=" & q
        gs = BaseFun.PostHttpPage("http://alexa.cn/api.php", "gb2312", str, "", 10)
        ' InStr returns a position, and any nonzero position counts as true in this Or.
        If gs = "" Or InStr(gs, "操作超时") Then
            GetAlexa = GetAlexa1(q)
        Else
            GetAlexa = Split(gs, "*")(0)
        End If
        If GetAlexa = "-" Then GetAlexa = "0"

    End Function
    ''' <summary>
    ''' A separate Alexa path, not called by GetAlexa, that reads the rank link text from a search
    ''' page and uses GetAlexa1 when the page or the rank is missing.
    ''' </summary>
    Public Function GetAlexa2(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        str = "http://cn.alexa.com/search?q=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
        gs = BaseFun.GetHttpPage(str, "utf-8", 10)
        If gs = "" Or InStr(gs, "操作超时") Then
            GetAlexa2 = GetAlexa1(q)
        Else
            GetAlexa2 = BaseFun.GetMemo(gs, "网站流量排名：</span>", "</a")
            ' Keeps the text after the first ">", the anchor's content; a fragment "<a
            ' href=x>12,345" gives "12,345", which becomes 12345 below.
            GetAlexa2 = Split(GetAlexa2, ">")(1)
            If GetAlexa2 = "" Or InStr(GetAlexa2, "无相关数据") Then
                GetAlexa2 = GetAlexa1(q)
            Else
                GetAlexa2 = CInt(Replace(GetAlexa2, ",", ""))
            End If
        End If
    End Function
    ''' <summary>
    ''' Last Alexa fallback: reads the value between ` TEXT="` and the next quote from a
    ''' fixed-parameter query, removes commas, and returns "0" for an empty page or a non-numeric
    ''' value.
    ''' </summary>
    Public Function GetAlexa1(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        str = "http://data.alexa.com/data/YOUR_ALEXA_CLIENT_ID?cli=10&dat=snba&ver=7.0&cdt=alx_vw=20&wid=16865&act=00000000000&ss=1024x768&bw=775&t=0&ttl=1125&vis=1&rq=2&url=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("utf-8"))
        gs = BaseFun.GetHttpPage(str, "utf-8", 10)
        If gs <> "" Then
            GetAlexa1 = BaseFun.GetMemo(gs, """ TEXT=""", """")
            GetAlexa1 = Replace(GetAlexa1, ",", "")
        Else
            GetAlexa1 = "0"
        End If
        If Not Checknum(GetAlexa1) Then GetAlexa1 = "0"
    End Function
    ''' <summary>
    ''' Makes two requests: a link: search on q decides whether to continue, and only when it is
    ''' neither empty nor contains the marker phrase is the rank endpoint fetched.
    ''' </summary>
    Public Function GetSogouRank(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        str = "http://www.sogou.com/web?query=link%3A" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetSogouRank = "0"
        ElseIf InStr(gs, "是不是想直接访问") <> 0 Then
            GetSogouRank = "0"
        Else
            str = "http://rank.ie.sogou.com/sogourank.php?ur=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
            gs = BaseFun.GetHttpPage(str, "gb2312", 10)
            ' The piece between the first and second "=" is taken, so a reply "r=7" gives "7". A
            ' reply with no "=" throws on the index, the assignment is skipped, and Checknum turns
            ' the unset result into "0".
            GetSogouRank = Split(gs, "=")(1)
            If Checknum(GetSogouRank) = False Then GetSogouRank = "0"
        End If
    End Function

    ''' <summary>
    ''' Reads the rank number that follows the marked span on the page, giving "0" for an empty page
    ''' or a non-numeric value.
    ''' </summary>
    Public Function GetCnRank(ByVal q As String) As String
        On Error Resume Next
        Dim gs As String
        Dim str As String
        str = "http://www.chinarank.org.cn/overview/Info.do?url=" & HttpUtility.UrlEncode(q, Encoding.GetEncoding("gb2312"))
        gs = BaseFun.GetHttpPage(str, "gb2312", 10)
        If gs = "" Then
            GetCnRank = "0"
        Else
            GetCnRank = BaseFun.GetMemo(gs, "当前排名：</span><span class=""rank_font_y2"">", "<")
            If Checknum(GetCnRank) = False Then GetCnRank = "0"
        End If
    End Function
    ''' <summary>
    ''' Passes whatever VB's IsNumeric accepts, so a passing value need not be plain digits; an
    ''' empty string or Nothing fails, which is what triggers the "0", "-" and fallback paths above.
    ''' </summary>
    Private Function Checknum(ByVal v As String) As Boolean
        If Not IsNumeric(v) Then
            Return False
        End If
        Return True
    End Function
End Class
End Namespace
