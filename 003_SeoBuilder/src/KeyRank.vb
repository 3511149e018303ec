' KeyRank finds the position at which the site in Url appears in the search results for Keyword on
' seven engines: Baidu, Google, Yahoo, Sogou, SoSo, Youdao and Bing. Callers set Url, Keyword and
' Maxnum first, then call a Get…Rank method. That method builds the engine's query URL, fetches
' pages with GetHttpPage and splits the HTML on an engine-specific marker. It then strips each
' candidate link and compares it with Url. A hit returns its position and fills that engine's
' public fields; no hit returns 0 and stores a plain search link. Each call writes only its own
' engine's fields.
Imports System.Windows.Forms
Imports System.Web
Imports System.Data.OleDb
Public Class KeyRank
    Private vUrl As String              '要查询的网站
    Private vKeyword As String          '要查询的关键字
    ''' <summary>
    ''' vMaxnum has two meanings. In GetBaiduRank it is the number of results asked for and the
    ''' highest result id scanned, and 1000 switches to eight 100-result requests. In the other
    ''' methods it ends the page loop: pages s to vMaxnum-1 are fetched, at ten results each as the
    ''' position math assumes. If vMaxnum is not above s, no page is fetched and 0 is returned.
    ''' </summary>
    Private vMaxnum As Integer
    ''' <summary>
    ''' Each engine has three public outputs. The *str field holds a search-page link and *UrlStr
    ''' holds the stripped link that matched; both are cleared at the start of each call. *UrlPage
    ''' is the zero-based page index of the hit, or vMaxnum when nothing matched, in every method
    ''' except GetBaiduRank, which leaves BaiduUrlPage untouched.
    ''' </summary>
    Public Baidustr As String
    Public BaiduUrlStr As String
    Public BaiduUrlPage As String
    Public Googlestr As String
    Public GoogleUrlStr As String
    Public GoogleUrlPage As String
    Public Yahoostr As String
    Public YahooUrlStr As String
    Public YahooUrlPage As String
    Public Sogoustr As String
    Public SogouUrlStr As String
    Public SogouUrlPage As String
    Public SoSostr As String
    Public SoSoUrlStr As String
    Public SoSoUrlPage As String
    Public Youdaostr As String
    Public YoudaoUrlStr As String
    Public YoudaoUrlPage As String
    Public Bingstr As String
    Public BingUrlStr As String
    Public BingUrlPage As String
    

    ''' <summary>
    ''' The three properties only pass values to and from the backing fields; the rank methods read
    ''' the fields directly.
    ''' </summary>
    Property Url() As String
        Get
            Url = vUrl
        End Get
        Set(ByVal Value As String)
            vUrl = Value
        End Set
    End Property

    Property Keyword() As String
        Get
            Keyword = vKeyword
        End Get
        Set(ByVal Value As String)
            vKeyword = Value
        End Set
    End Property

    Property Maxnum() As Integer
        Get
            Maxnum = vMaxnum
        End Get
        Set(ByVal Value As Integer)
            vMaxnum = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the one-based position of the first Baidu result whose link matches Url, or 0. With
    ''' jq True the stripped link must equal Url; otherwise Url only has to occur in it. With istg
    ''' True, entries in tables whose id begins with "400" and then "300" are checked first. Each
    ''' non-matching entry adds 1 to m, which is added to the rank. A matching entry's text becomes
    ''' BaiduUrlStr. Bflag is never cleared within a call, so such a match also ends the ordinary
    ''' scan at I=1.
    ''' </summary>
    Public Function GetBaiduRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False, Optional ByVal istg As Boolean = False) As Integer
        ' Any runtime error, such as a failed request or a bad index, moves on to the next
        ' statement instead of being raised to the caller.
        On Error Resume Next
        Dim I, J As Integer
        Dim leftstr As String
        Dim arr, value1
        Dim arr1 As String, value As String
        Dim Bflag As Boolean
        Dim Charset As String
        Dim url As String
        BaiduUrlStr = ""
        Baidustr = ""
        Dim tempurl As String = ""
        Dim baidurank As Integer = 0
        Dim m As Integer
        Dim tgurl As String = ""
        ' With vMaxnum at 1000 the results are read in eight requests of 100 each, pn stepping 0,
        ' 100, … 700; any other value makes one request asking for vMaxnum results.
        If vMaxnum = 1000 Then
            For J = 1 To 8
                url = "http://www.baidu.com/s?wd=" & HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8")) & "&rn=100&pn=" & (J - 1) * 100
                leftstr = GetHttpPage(url, "utf-8", 10)
                Charset = GetMemo(leftstr, "charset=", """")
                ' The first request is sent and read as utf-8. If the page declares any other
                ' non-empty charset, it is fetched again with the keyword encoded and the page
                ' decoded as gb2312. The comparison ignores case, so a declared "UTF-8" does not
                ' cause the second request.
                If LCase(Charset) <> "utf-8" And Charset <> "" Then
                    url = "http://www.baidu.com/s?wd=" & HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("gb2312")) & "&rn=100&pn=" & (J - 1) * 100
                    leftstr = GetHttpPage(url, "gb2312", 10)
                End If
                If istg Then
                    m = 0
                    ' Split puts the text before the first marker in arr(0), so the loop starts at
                    ' 1 and each later piece begins at one such table. In the 1000 case m is reset
                    ' for every request.
                    arr = Split(leftstr, "<table id=""400")
                    For I = 1 To UBound(arr)
                        If arr(I) <> "" Then
                            value1 = GetMemo(arr(I), "margin-left:6px;"">", "<")
                            If jq Then
                                If value1 = vUrl Then
                                    Bflag = True
                                End If
                            Else
                                If InStr(value1, vUrl) Then
                                    Bflag = True
                                End If
                            End If
                            If Bflag Then
                                tgurl = value1
                                Exit For
                            End If
                            m += 1
                        End If
                    Next I

                    ' m keeps counting from the first group, so a hit here ranks after all checked
                    ' "400" entries. Example: three unmatched "400" entries, then a hit as the
                    ' second "300" entry, leaves m=4; the ordinary scan then stops at I=1 and
                    ' returns 5 in single-request mode.
                    arr = Split(leftstr, "<table id=""300")
                    For I = 1 To UBound(arr)
                        If arr(I) <> "" Then
                            value1 = GetMemo(arr(I), "color=""#008000"">", "<")
                            value1 = Split(value1, " ")(0)
                            If jq Then
                                If value1 = vUrl Then
                                    Bflag = True
                                End If
                            Else
                                If InStr(value1, vUrl) Then
                                    Bflag = True
                                End If
                            End If
                            If Bflag Then
                                ' A link already taken from a "400" entry takes precedence.
                                If tgurl = "" Then tgurl = value1
                                Exit For
                            End If
                            m += 1
                        End If
                    Next I
                Else
                    m = 0
                End If

                arr1 = GetMemo(leftstr, ">来百度推广", ">下一页&gt")
                For I = 1 To vMaxnum
                    tempurl = GetMemo(arr1, "id=""" & I & """", "</table")
                    tempurl = tempurl.Replace("<em>", "")
                    tempurl = tempurl.Replace("</em>", "")
                    tempurl = tempurl.Replace("<font size=""3"">", "")
                    tempurl = tempurl.Replace("<font size=""3"" >", "")
                    tempurl = tempurl.Replace("<font size=3 >", "")
                    tempurl = tempurl.Replace("<font size=3>", "")
                    tempurl = tempurl.Replace("</font>", "")
                    value = GetMemo(tempurl, "href=""", """")
                    value = value.Replace("http://", "")
                    If Microsoft.VisualBasic.Right(value, 1) = "/" Then
                        value = Microsoft.VisualBasic.Left(value, Len(value) - 1)
                    End If
                    If jq Then
                        If value = vUrl Then
                            Bflag = True
                        End If
                    Else
                        ' InStr returns the one-based position or 0, and If treats any non-zero
                        ' value as True, so this is a substring test. An empty Url gives 1 and
                        ' matches the first entry checked.
                        If InStr(value, vUrl) Then
                            Bflag = True
                        End If
                    End If
                    If Bflag Then
                        ' The saved link points at the 100-result page the hit came from, with
                        ' pn=(J-1)*100.
                        Baidustr = "http://www.baidu.com/s?lm=0&ie=gb2312&ct=0&wd=" & HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8")) & "&pn=" & (J - 1) * 100 & "&rn=100"
                        ' Adds the 100 results of each earlier request and the count m. Example:
                        ' J=3, I=5 and m=2 give 5+200+2=207.
                        baidurank = I + (J - 1) * 100 + m
                        ' When a "400" or "300" entry matched, its text is reported instead of the
                        ' ordinary link.
                        If tgurl <> "" Then value = tgurl
                        BaiduUrlStr = value
                        Return baidurank
                    End If
                Next I
            Next J
        Else
            ' Single request: rn asks for vMaxnum results on one page, and ids 1 to vMaxnum are
            ' scanned in it.
            url = "http://www.baidu.com/s?wd=" & HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8")) & "&rn=" & vMaxnum
            leftstr = GetHttpPage(url, "utf-8", 10)
            Charset = GetMemo(leftstr, "charset=", """")
            If LCase(Charset) <> "utf-8" And Charset <> "" Then
                url = "http://www.baidu.com/s?wd=" & HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("gb2312")) & "&rn=" & vMaxnum
                leftstr = GetHttpPage(url, "gb2312", 10)
            End If
            If istg Then
                m = 0
                arr = Split(leftstr, "<table id=""400")
                For I = 1 To UBound(arr)
                    If arr(I) <> "" Then
                        value1 = GetMemo(arr(I), "margin-left:6px;"">", "<")
                        If jq Then
                            If value1 = vUrl Then
                                Bflag = True
                            End If
                        Else
                            If InStr(value1, vUrl) Then
                                Bflag = True
                            End If
                        End If
                        If Bflag Then
                            tgurl = value1
                            Exit For
                        End If
                        m += 1
                    End If
                Next I

                arr = Split(leftstr, "<table id=""300")
                For I = 1 To UBound(arr)
                    If arr(I) <> "" Then
                        value1 = GetMemo(arr(I), "color=""#008000"">", "<")
                        value1 = Split(value1, " ")(0)
                        If jq Then
                            If value1 = vUrl Then
                                Bflag = True
                            End If
                        Else
                            If InStr(value1, vUrl) Then
                                Bflag = True
                            End If
                        End If
                        If Bflag Then
                            If tgurl = "" Then tgurl = value1
                            Exit For
                        End If
                        m += 1
                    End If
                Next I
            Else
                m = 0
            End If


            arr1 = GetMemo(leftstr, ">来百度推广", ">下一页&gt")
            For I = 1 To vMaxnum
                tempurl = GetMemo(arr1, "id=""" & I & """", "</table")
                tempurl = tempurl.Replace("<em>", "")
                tempurl = tempurl.Replace("</em>", "")
                tempurl = tempurl.Replace("<font size=""3"">", "")
                tempurl = tempurl.Replace("<font size=""3"" >", "")
                tempurl = tempurl.Replace("<font size=3 >", "")
                tempurl = tempurl.Replace("<font size=3>", "")
                tempurl = tempurl.Replace("</font>", "")
                value = GetMemo(tempurl, "href=""", """")
                value = value.Replace("http://", "")
                If Microsoft.VisualBasic.Right(value, 1) = "/" Then
                    value = Microsoft.VisualBasic.Left(value, Len(value) - 1)
                End If
                If jq Then
                    If value = vUrl Then
                        Bflag = True
                    End If
                Else
                    If InStr(value, vUrl) Then
                        Bflag = True
                    End If
                End If
                If Bflag Then
                    ' pn is the start of the ten-result page that holds the hit. Example: I=37
                    ' gives pn=30, I=10 gives pn=0.
                    Baidustr = "http://www.baidu.com/s?lm=0&ie=gb2312&ct=0&wd=" & HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8")) & "&pn=" & (I - 1) - (I - 1) Mod 10
                    ' Example: a hit at I=12 after three unmatched extra entries (m=3) returns 15.
                    baidurank = I + m
                    If tgurl <> "" Then value = tgurl
                    BaiduUrlStr = value
                    Return baidurank
                End If
            Next I
        End If
        ' Baidustr is cleared at the start, so the plain search link is used whenever no hit was
        ' found in this call.
        If Baidustr = "" Then
            Baidustr = "http://www.baidu.com/s?lm=0&ie=gb2312&ct=0&wd=" & HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8"))
        End If
        Return 0
    End Function

    Public Function GetGoogleRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        On Error Resume Next
        Dim I, J As Integer
        Dim url As String, tempstr As String
        Dim value
        Dim Bflag As Boolean
        Dim m As Integer
        GoogleUrlStr = ""
        Dim vkey As String = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8"))
        GetGoogleRank = 0
        Googlestr = ""
        For J = s To vMaxnum - 1
            'q=mp3&hl=zh-CN&newwindow=1&rls=com.microsoft:en-us:IE-SearchBox&start=10&sa=N
            m = 10 * J
            ' Example: J=2 gives start=20, and a hit as the third heading on that page returns
            ' 2*10+3=23.
            url = "http://www.google.com.hk/search?q=" & vkey & "&hl=zh-CN&newwindow=1&start=" & m & "&sa=N"
            tempstr = GetHttpPage(url, "gb2312", 10)
            ' Three quote styles of the heading marker are tried in turn. The next style is used
            ' whenever the current split yields fewer than five markers (UBound under 5), so a
            ' page with few results ends up split on a later variant.
            value = Split(tempstr, "<h3 class=r>")
            If UBound(value) < 5 Then
                value = Split(tempstr, "<h3 class=""r"">")
            End If
            If UBound(value) < 5 Then
                value = Split(tempstr, "<h3 class='r'>")
            End If
            For I = 1 To UBound(value)
                ' This check on the whole piece means the href is read only from pieces that
                ' mention Url somewhere.
                If InStr(value(I), vUrl) <> 0 Then
                    tempstr = GetMemo(value(I), "href=""", """")
                    ' Bflag is cleared for each candidate here, so one match does not carry over
                    ' to later entries.
                    Bflag = False
                    ' The link is lowercased only when one of these two steps changes it, and Url
                    ' is never lowercased. A Url with capitals therefore matches only links that
                    ' had neither the prefix nor a trailing slash.
                    If InStr(LCase(tempstr), "http://") <> 0 Then
                        tempstr = Replace(LCase(tempstr), "http://", "")
                    End If
                    If Microsoft.VisualBasic.Right(LCase(tempstr), 1) = "/" Then
                        tempstr = Microsoft.VisualBasic.Left(LCase(tempstr), Len(tempstr) - 1)
                    End If
                    If jq Then
                        If tempstr = vUrl Then
                            Bflag = True
                        End If
                    Else
                        If InStr(tempstr, vUrl) >= 1 Then
                            Bflag = True
                        End If
                    End If

                    If Bflag Then
                        Googlestr = url
                        GetGoogleRank = J * 10 + I
                        If GetGoogleRank > rank Then
                            GoogleUrlStr = tempstr
                            ' J is the zero-based page index; when nothing matches, the page field
                            ' becomes vMaxnum.
                            GoogleUrlPage = J
                            value = Nothing
                            Return GetGoogleRank
                        End If
                    End If
                End If
            Next
        Next
        ' Googlestr is still empty only if no candidate matched at any position, and the fallback
        ' link then has no start parameter.
        If Googlestr = "" Then
            Googlestr = "http://www.google.com.hk/search?q=" & vkey & "&hl=zh-CN&newwindow=1&sa=N"
        End If
        GetGoogleRank = 0
        GoogleUrlPage = vMaxnum
        Return 0
    End Function

    Public Function GetYahooRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        On Error Resume Next
        Dim I, J As Integer
        Dim url As String, tempstr As String
        Dim value
        Dim Bflag As Boolean
        Dim m As Integer
        YahooUrlStr = ""
        Dim vkey As String = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8"))
        GetYahooRank = 0
        Yahoostr = ""
        For J = s To vMaxnum - 1
            'q=mp3&hl=zh-CN&newwindow=1&rls=com.microsoft:en-us:IE-SearchBox&start=10&sa=N
            m = 10 * J
            url = "http://www.yahoo.cn/s?p=" & vkey & "&v=web&b=" & m
            tempstr = GetHttpPage(url, "utf-8", 10)
            value = Split(tempstr, ">快照</a></em>")
            For I = 0 To UBound(value) - 1
                ' Only the heading text is checked for Url; the link itself is then read after the
                ' `})" href="` marker.
                tempstr = GetMemo(value(I), "<h3>", "</h3>")
                If InStr(tempstr, vUrl) <> 0 Then
                    tempstr = GetMemo(value(I), "})"" href=""", """")
                    Bflag = False
                    If InStr(LCase(tempstr), "http://") <> 0 Then
                        tempstr = Replace(LCase(tempstr), "http://", "")
                    End If
                    If Microsoft.VisualBasic.Right(LCase(tempstr), 1) = "/" Then
                        tempstr = Microsoft.VisualBasic.Left(LCase(tempstr), Len(tempstr) - 1)
                    End If
                    If jq Then
                        If tempstr = vUrl Then
                            Bflag = True
                        End If
                    Else
                        If InStr(tempstr, vUrl) >= 1 Then
                            Bflag = True
                        End If
                    End If

                    If Bflag Then
                        Yahoostr = url
                        GetYahooRank = J * 10 + I + 1
                        If GetYahooRank > rank Then
                            YahooUrlStr = tempstr
                            YahooUrlPage = J
                            value = Nothing
                            Return GetYahooRank
                        End If
                    End If
                End If
            Next
        Next
        If Yahoostr = "" Then
            Yahoostr = "http://www.yahoo.cn/s?p=" & vkey & "&v=web"
        End If
        GetYahooRank = 0
        YahooUrlPage = vMaxnum
        Return 0
    End Function

    ''' <summary>
    ''' Sogou pages are numbered from 1, so page=J+1 fetches zero-based page J, with the keyword
    ''' encoded and the page read as gb2312. Pieces split on ' class="ff" ' are counted from 1,
    ''' since piece 0 is the text before the first marker. Example: J=0 and I=4 return 4.
    ''' </summary>
    Public Function GetSogouRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        'q=mp3&hl=zh-CN&newwindow=1&rls=com.microsoft:en-us:IE-SearchBox&start=10&sa=N
        On Error Resume Next
        Dim I As Integer, J As Integer
        Dim url As String, tempstr As String
        Dim value
        SogouUrlStr = ""
        Sogoustr = ""
        Dim tempurl As String = ""
        Dim Bflag As Boolean
        Dim vkey As String = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("gb2312"))
        GetSogouRank = 0
        Dim m As Integer
        For J = s To vMaxnum - 1
            'q=mp3&hl=zh-CN&newwindow=1&rls=com.microsoft:en-us:IE-SearchBox&start=10&sa=N
            m = J + 1
            url = "http://www.sogou.com/web?query=" & vkey & "&page=" & m
            tempstr = GetHttpPage(url, "gb2312", 10)
            value = Split(tempstr, " class=""ff"" ")
            For I = 1 To UBound(value)
                If InStr(value(I), vUrl) <> 0 Then
                    tempurl = GetMemo(value(I), "href=""", """")
                    Bflag = False
                    If InStr(LCase(tempurl), "http://") <> 0 Then
                        tempurl = Replace(LCase(tempurl), "http://", "")
                    End If
                    If Microsoft.VisualBasic.Right(LCase(tempurl), 1) = "/" Then
                        tempurl = Microsoft.VisualBasic.Left(LCase(tempurl), Len(tempurl) - 1)
                    End If
                    If jq Then
                        If tempurl = vUrl Then
                            Bflag = True
                        End If
                    Else
                        If InStr(tempurl, vUrl) >= 1 Then
                            Bflag = True
                        End If
                    End If

                    If Bflag Then
                        Sogoustr = url
                        ' The rank assumes ten results per page, so the page number J adds J*10 to
                        ' the piece index.
                        GetSogouRank = J * 10 + I
                        If GetSogouRank > rank Then
                            SogouUrlStr = tempurl
                            SogouUrlPage = J
                            value = Nothing
                            Return GetSogouRank
                        End If
                    End If
                End If
            Next
            ' A match on this page whose rank was not above the rank argument is cleared, and the
            ' scan goes on to the next page.
            If Bflag Then Bflag = False
            m = 0
        Next
        ' Sogoustr is cleared at the start, so the plain search link is used whenever no hit was
        ' found in this call.
        If Sogoustr = "" Then
            Sogoustr = "http://www.sogou.com/web?query=" & vkey
        End If
        GetSogouRank = 0
        SogouUrlPage = vMaxnum
        Return 0
    End Function

    ''' <summary>
    ''' Same pattern as GetSogouRank, with pg=J+1 and pieces split on "&gt;&lt;h3&gt;&lt;a".
    ''' Example: J=1 and I=2 return 12.
    ''' </summary>
    Public Function GetSoSoRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        'q=mp3&hl=zh-CN&newwindow=1&rls=com.microsoft:en-us:IE-SearchBox&start=10&sa=N
        On Error Resume Next
        Dim I As Integer, J As Integer
        Dim url As String, tempstr As String
        Dim value
        SoSoUrlStr = ""
        SoSostr = ""
        Dim tempurl As String = ""
        Dim Bflag As Boolean
        Dim vkey As String = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("gb2312"))
        GetSoSoRank = 0
        Dim m As Integer
        For J = s To vMaxnum - 1
            'q=mp3&hl=zh-CN&newwindow=1&rls=com.microsoft:en-us:IE-SearchBox&start=10&sa=N
            m = J + 1
            url = "http://www.soso.com/q?w=" & vkey & "&pg=" & m
            tempstr = GetHttpPage(url, "gb2312", 10)
            value = Split(tempstr, "><h3><a")
            For I = 1 To UBound(value)
                If InStr(value(I), vUrl) <> 0 Then
                    tempurl = GetMemo(value(I), "href=""", """")
                    Bflag = False
                    If InStr(LCase(tempurl), "http://") <> 0 Then
                        tempurl = Replace(LCase(tempurl), "http://", "")
                    End If
                    If Microsoft.VisualBasic.Right(LCase(tempurl), 1) = "/" Then
                        tempurl = Microsoft.VisualBasic.Left(LCase(tempurl), Len(tempurl) - 1)
                    End If
                    If jq Then
                        If tempurl = vUrl Then
                            Bflag = True
                        End If
                    Else
                        If InStr(tempurl, vUrl) >= 1 Then
                            Bflag = True
                        End If
                    End If

                    If Bflag Then
                        SoSostr = url
                        GetSoSoRank = J * 10 + I
                        If GetSoSoRank > rank Then
                            SoSoUrlStr = tempurl
                            SoSoUrlPage = J
                            value = Nothing
                            Return GetSoSoRank
                        End If
                    End If
                End If
            Next
            If Bflag Then Bflag = False
            m = 0
        Next
        If SoSostr = "" Then
            SoSostr = "http://www.soso.com/q?w=" & vkey
        End If
        GetSoSoRank = 0
        SoSoUrlPage = vMaxnum
        Return 0
    End Function

    Public Function GetYoudaoRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        On Error Resume Next
        Dim I As Integer, J As Integer
        Dim url As String, tempstr As String
        Dim value
        YoudaoUrlStr = ""
        Youdaostr = ""
        Dim tempurl As String = ""
        Dim Bflag As Boolean
        Dim vkey As String = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8"))
        GetYoudaoRank = 0
        Dim m As Integer
        For J = s To vMaxnum - 1
            'q=mp3&hl=zh-CN&newwindow=1&rls=com.microsoft:en-us:IE-SearchBox&start=10&sa=N
            m = 10 * J
            url = "http://www.youdao.com/search?q=" & vkey & "&start=" & m
            tempstr = GetHttpPage(url, "utf-8", 10)
            value = Split(tempstr, "<a href=""http")
            For I = 1 To UBound(value)
                If InStr(value(I), vUrl) <> 0 Then
                    tempurl = GetMemo(value(I), "://", """")
                    Bflag = False
                    If InStr(LCase(tempurl), "http://") <> 0 Then
                        tempurl = Replace(LCase(tempurl), "http://", "")
                    End If
                    If Microsoft.VisualBasic.Right(LCase(tempurl), 1) = "/" Then
                        tempurl = Microsoft.VisualBasic.Left(LCase(tempurl), Len(tempurl) - 1)
                    End If
                    If jq Then
                        If tempurl = vUrl Then
                            Bflag = True
                        End If
                    Else
                        If InStr(tempurl, vUrl) >= 1 Then
                            Bflag = True
                        End If
                    End If

                    If Bflag Then
                        Youdaostr = url
                        GetYoudaoRank = J * 10 + I
                        If GetYoudaoRank > rank Then
                            YoudaoUrlStr = tempurl
                            YoudaoUrlPage = J
                            value = Nothing
                            Return GetYoudaoRank
                        End If
                    End If
                End If
            Next
            If Bflag Then Bflag = False
            m = 0
        Next
        If Youdaostr = "" Then
            Youdaostr = "http://www.youdao.com/search?q=" & vkey
        End If
        GetYoudaoRank = 0
        YoudaoUrlPage = vMaxnum
        Return 0
    End Function

    ''' <summary>
    ''' Same scan as GetYoudaoRank against cn.bing.com, paging with first=10*J and counting every
    ''' '&lt;a href="http' anchor in the position.
    ''' </summary>
    Public Function GetBingRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        On Error Resume Next
        Dim I As Integer, J As Integer
        Dim url As String, tempstr As String
        Dim value
        BingUrlStr = ""
        Bingstr = ""
        Dim tempurl As String = ""
        Dim Bflag As Boolean
        Dim vkey As String = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8"))
        GetBingRank = 0
        Dim m As Integer
        For J = s To vMaxnum - 1
            'q=mp3&hl=zh-CN&newwindow=1&rls=com.microsoft:en-us:IE-SearchBox&start=10&sa=N
            m = 10 * J
            url = "http://cn.bing.com/search?q=" & vkey & "&first=" & m
            tempstr = GetHttpPage(url, "utf-8", 10)
            value = Split(tempstr, "<a href=""http")
            For I = 1 To UBound(value)
                If InStr(value(I), vUrl) <> 0 Then
                    ' The split removed the link's opening "http", so it is read from "://".
                    tempurl = GetMemo(value(I), "://", """")
                    Bflag = False
                    If InStr(LCase(tempurl), "http://") <> 0 Then
                        tempurl = Replace(LCase(tempurl), "http://", "")
                    End If
                    If Microsoft.VisualBasic.Right(LCase(tempurl), 1) = "/" Then
                        tempurl = Microsoft.VisualBasic.Left(LCase(tempurl), Len(tempurl) - 1)
                    End If
                    If jq Then
                        If tempurl = vUrl Then
                            Bflag = True
                        End If
                    Else
                        If InStr(tempurl, vUrl) >= 1 Then
                            Bflag = True
                        End If
                    End If

                    If Bflag Then
                        Bingstr = url
                        GetBingRank = J * 10 + I
                        If GetBingRank > rank Then
                            BingUrlStr = tempurl
                            BingUrlPage = J
                            value = Nothing
                            Return GetBingRank
                        End If
                    End If
                End If
            Next
            If Bflag Then Bflag = False
            m = 0
        Next
        If Bingstr = "" Then
            Bingstr = "http://www.Bing.com/search?q=" & vkey
        End If
        GetBingRank = 0
        BingUrlPage = vMaxnum
        Return 0
    End Function


End Class
