Imports System.Web

Public Class KwsRank
    Private vUrl As String
    Private vKeyword As String
    ''' <summary>
    ''' GetBaiduRank treats this as a result count, where 1000 selects eight 100-result pages. The
    ''' other engines treat it as the exclusive upper bound of the zero-based page indices they
    ''' scan.
    ''' </summary>
    Private vMaxnum As Integer
    ''' <summary>
    ''' Seconds to pause between steps; it is multiplied by 1000 for Thread.Sleep, so 2 gives a 2000
    ''' ms wait.
    ''' </summary>
    Private vDelay As Integer
    ''' <summary>
    ''' Each engine has three outputs. The *str field holds a search URL for viewing the result and
    ''' *UrlStr the matched link in normalized form. *UrlPage holds the zero-based page index of the
    ''' hit, or Maxnum when nothing matched (Baidu never sets its page field). Every Get*Rank method
    ''' clears its first two fields on entry.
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

    Public Property Url() As String
        Get
            Return vUrl
        End Get
        Set(ByVal Value As String)
            vUrl = Value
        End Set
    End Property

    ''' <summary>
    ''' Each Get*Rank method encodes this with its own charset: GB2312 for Baidu, Sogou and SoSo,
    ''' UTF-8 for Google, Yahoo, Youdao and Bing.
    ''' </summary>
    Public Property Keyword() As String
        Get
            Return vKeyword
        End Get
        Set(ByVal Value As String)
            vKeyword = Value
        End Set
    End Property

    Public Property Delay() As Integer
        Get
            Return vDelay
        End Get
        Set(ByVal Value As Integer)
            vDelay = Value
        End Set
    End Property

    Public Property Maxnum() As Integer
        Get
            Return vMaxnum
        End Get
        Set(ByVal Value As Integer)
            vMaxnum = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the 1-based position of the first result whose link matches Url, or 0. The jq flag
    ''' selects exact equality instead of substring matching. Results are located by their numbered
    ''' id attribute rather than by splitting the page, unlike the other engines.
    ''' </summary>
    Public Function GetBaiduRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False, Optional ByVal istg As Boolean = False) As Integer
        Dim u, str, i, j, yhdm As String
        Dim a, b, c, k As Integer
        Dim boolstr As Boolean
        ' A statement that raises an error is skipped and execution continues with the next one,
        ' so a failed fetch or parse does not throw to the caller.
        On Error Resume Next
        Dim keyword1 As String
        BaiduUrlStr = ""
        Baidustr = ""
        yhdm = ""
        keyword1 = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("gb2312"))
        a = 0
        ' A value of 1000 switches to paging: eight requests with rn=100 and pn offsets 0, 100, up
        ' to 700. Any other value uses one request.
        If vMaxnum = 1000 Then
            For b = 1 To 8
                If b = 1 Then
                    str = "http://www.baidu.com/s?wd=" & keyword1 & "&rn=100"
                Else
                    str = "http://www.baidu.com/s?wd=" & keyword1 & "&rn=100&pn=" & (b - 1) * 100
                End If
                u = BaseFun.GetHttpPage(str, "gb2312")
                ' Only the region between the two page markers is searched, so results outside it
                ' are never examined.
                yhdm = BaseFun.GetMemo(u, ">来百度推广", ">下一页<")
                For c = 1 To vMaxnum
                    ' For result number c, the block runs from its id="c" attribute to the next
                    ' "</table". Ids beyond what the page holds yield no block and so no link.
                    i = BaseFun.GetMemo(yhdm, "id=""" & c & """", "</table")

                    ' Emphasis and font tags are removed from the block before the href is taken,
                    ' so the extracted link has no markup left inside it.
                    i = i.Replace("<em>", "")
                    i = i.Replace("</em>", "")
                    i = i.Replace("<font size=""3"">", "")
                    i = i.Replace("<font size=""3"" >", "")
                    i = i.Replace("<font size=3 >", "")
                    i = i.Replace("<font size=3>", "")
                    i = i.Replace("</font>", "")


                    j = BaseFun.GetMemo(i, "href=""", """")
                    j = j.Replace("http://", "")
                    If Right(j, 1) = "/" Then j = Left(j, Len(j) - 1)
                    If istg = True Then
                        k = 1
                    Else
                        k = 0
                    End If

                    If jq = True Then
                        If j = vUrl Then boolstr = True
                    Else
                        If InStr(j, vUrl) <> 0 Then boolstr = True
                    End If
                    If boolstr = True Then
                        Baidustr = "http://www.baidu.com/s?lm=0&ie=gb2312&ct=0&wd=" & keyword1 & "&pn=" & (b - 1) * 100 & "&rn=100"

                        ' The position adds the page offset. A hit at id 5 on the third request (b
                        ' = 3) gives 5 + 200 = 205.
                        a = c + (b - 1) * 100
                        BaiduUrlStr = j
                        Return a
                    End If
                    ' The pause is taken after every non-matching result, not once per page, so
                    ' Maxnum = 1000 with Delay = 1 can wait up to 1000 seconds per page.
                    System.Threading.Thread.Sleep(Delay * 1000)
                Next
            Next
        Else
            ' A single request asks for Maxnum results on one page through rn=Maxnum.
            str = "http://www.baidu.com/s?wd=" & keyword1 & "&rn=" & vMaxnum
            u = BaseFun.GetHttpPage(str, "gb2312")
            yhdm = BaseFun.GetMemo(u, ">来百度推广", ">下一页<")
            For c = 1 To vMaxnum
                i = BaseFun.GetMemo(yhdm, "id=""" & c & """", "</table")
                i = i.Replace("<em>", "")
                i = i.Replace("</em>", "")
                i = i.Replace("<font size=""3"">", "")
                i = i.Replace("<font size=""3"" >", "")
                i = i.Replace("<font size=3 >", "")
                i = i.Replace("<font size=3>", "")
                i = i.Replace("</font>", "")
                j = BaseFun.GetMemo(i, "href=""", """")
                j = j.Replace("http://", "")
                If Right(j, 1) = "/" Then j = Left(j, Len(j) - 1)
                If istg = True Then
                    k = 1
                Else
                    k = 0
                End If

                If jq = True Then
                    If j = vUrl Then boolstr = True
                Else
                    If InStr(j, vUrl) <> 0 Then boolstr = True
                End If
                If boolstr = True Then
                    ' The pn offset is the start of the ten-result page holding the hit. A hit at
                    ' c = 37 links to pn=30.
                    Baidustr = "http://www.baidu.com/s?lm=0&ie=gb2312&ct=0&wd=" & keyword1 & "&pn=" & ((c - 1) - ((c - 1) Mod 10))
                    a = c
                    BaiduUrlStr = j
                    Return a
                End If
            Next


        End If
        ' With no hit, Baidustr still gets a plain search URL for the keyword, and the method
        ' returns 0.
        If Baidustr = "" Then Baidustr = "http://www.baidu.com/s?lm=0&ie=gb2312&ct=0&wd=" & keyword1
        a = 0
        Return a
    End Function

    ''' <summary>
    ''' Scans page indices from s through Maxnum - 1 at ten results per page, using start = 10 * b.
    ''' It returns the first matching position greater than rank, so passing an earlier position
    ''' skips hits at or before it. It returns 0 when no such hit exists.
    ''' </summary>
    Public Function GetGoogleRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        Dim str, j As String
        Dim yhdm As Object
        Dim a, b, c, k As Integer
        Dim tmpurl As String
        Dim keyword1 As String
        Dim boolstr As Boolean
        On Error Resume Next

        keyword1 = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8"))

        GoogleUrlStr = ""
        a = 0
        Googlestr = ""
        For b = s To vMaxnum - 1

            k = 10 * b
            str = "http://www.google.com.hk/search?q=" & keyword1 & "&hl=zh-CN&newwindow=1&start=" & k & "&sa=N"
            j = BaseFun.GetHttpPage(str, "gb2312")
            ' Results are split on the h3 heading marker, and three quote styles are tried in
            ' turn. A style is kept once it yields at least six pieces (UBound of 5 or more).
            ' Piece 0 is the text before the first heading, which is why the loop starts at 1.
            yhdm = Split(j, "<h3 class=r>")
            If UBound(yhdm) < 5 Then yhdm = Split(j, "<h3 class=""r"">")
            If UBound(yhdm) < 5 Then yhdm = Split(j, "<h3 class='r'>")
            For c = 1 To UBound(yhdm)
                ' A quick substring test on the whole piece comes first, and only pieces that
                ' contain Url have their href extracted and normalized.
                If InStr(yhdm(c), vUrl) <> 0 Then
                    tmpurl = BaseFun.GetMemo(yhdm(c), "href=""", """")
                    boolstr = False

                    ' InStr returns a position, and any nonzero position counts as True here. The
                    ' link is lowercased only inside these two branches.
                    If InStr(LCase(tmpurl), "http://") Then
                        tmpurl = Replace(LCase(tmpurl), "http://", "")
                    End If
                    If Right(LCase(tmpurl), 1) = "/" Then
                        tmpurl = Left(LCase(tmpurl), Len(tmpurl) - 1)
                    End If
                    If jq = True Then
                        If tmpurl = vUrl Then boolstr = True
                    Else
                        If InStr(tmpurl, vUrl) >= 1 Then boolstr = True
                    End If
                    If boolstr = True Then
                        Googlestr = str
                        ' The position is the page offset plus the heading index: the third
                        ' heading on page b = 2 gives 23.
                        a = (b * 10) + c
                        ' A match at or below rank is not returned, but Googlestr already holds
                        ' its page URL and the scan continues.
                        If a > rank Then
                            GoogleUrlStr = tmpurl
                            GoogleUrlPage = b
                            yhdm = vbNullString
                            Return a
                        End If
                    End If
                End If

            Next
        Next

        ' Googlestr keeps the page of the last match that was not above rank. It falls back to the
        ' plain search URL only when no match occurred at all.
        If Googlestr = "" Then Googlestr = "http://www.google.com.hk/search?q=" & keyword1 & "&hl=zh-CN&newwindow=1&sa=N"
        a = 0
        ' After a full scan without a qualifying hit, the page field equals Maxnum.
        GoogleUrlPage = vMaxnum
        Return a
    End Function

    Public Function GetYahooRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        Dim str, j As String
        Dim yhdm As Object
        Dim a, b, c, k As Integer
        Dim tmpurl As String
        Dim keyword1 As String
        Dim boolstr As Boolean
        On Error Resume Next
        keyword1 = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8"))
        YahooUrlStr = ""
        a = 0
        Yahoostr = ""

        For b = s To vMaxnum - 1

            k = 10 * b
            ' The b parameter is the result offset, 10 per page index, so index 3 requests results
            ' starting at 30.
            str = "http://www.yahoo.cn/s?p=" & keyword1 & "&v=web&b=" & k
            j = BaseFun.GetHttpPage(str, "utf-8")
            ' Splitting after each result's snapshot link ends every piece with one result. The
            ' text after the last marker holds no result, so the loop runs from 0 to UBound - 1.
            yhdm = Split(j, ">快照</a></em>")
            For c = 0 To UBound(yhdm) - 1
                ' Only the h3 title part of the piece is checked for Url, not the whole piece.
                If InStr(BaseFun.GetMemo(yhdm(c), "<h3>", "</h3>"), vUrl) <> 0 Then
                    ' The link is the href that follows the "})"" text inside the result piece.
                    tmpurl = BaseFun.GetMemo(yhdm(c), "})"" href=""", """")
                    boolstr = False

                    If InStr(LCase(tmpurl), "http://") Then
                        tmpurl = Replace(LCase(tmpurl), "http://", "")
                    End If
                    If Right(LCase(tmpurl), 1) = "/" Then
                        tmpurl = Left(LCase(tmpurl), Len(tmpurl) - 1)
                    End If
                    If jq = True Then
                        If tmpurl = vUrl Then boolstr = True
                    Else
                        If InStr(tmpurl, vUrl) >= 1 Then boolstr = True
                    End If
                    If boolstr = True Then
                        Yahoostr = str
                        ' Pieces are zero-based, so one is added: piece c = 0 on page b = 1 gives
                        ' 11.
                        a = (b * 10) + c + 1
                        If a > rank Then
                            YahooUrlStr = tmpurl
                            YahooUrlPage = b
                            yhdm = vbNullString
                            Return a
                        End If
                    End If
                End If

            Next
            System.Threading.Thread.Sleep(Delay * 1000)
        Next

        If Yahoostr = "" Then Yahoostr = "http://www.yahoo.cn/s?p=" & keyword1 & "&v=web"
        a = 0
        YahooUrlPage = vMaxnum
        Return a
    End Function

    ''' <summary>
    ''' Same search-and-rank contract as GetGoogleRank, but against Sogou with GB2312 encoding and
    ''' one-based page numbers in the query.
    ''' </summary>
    Public Function GetSogouRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        Dim u, str As String
        Dim yhdm As Object
        Dim a, b, c, k As Integer
        Dim tmpurl As String
        Dim keyword1 As String
        Dim boolstr As Boolean
        On Error Resume Next
        keyword1 = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("gb2312"))
        SogouUrlStr = ""
        Sogoustr = ""
        a = 0
        For b = s To vMaxnum - 1

            ' The query's page parameter is 1-based, so page index b requests page b + 1.
            ' Positions still count ten per page index.
            k = b + 1
            str = "http://www.sogou.com/web?query=" & keyword1 & "&page=" & k
            u = BaseFun.GetHttpPage(str, "gb2312")
            ' Each piece after the first begins at a result link marked with the " class="ff" "
            ' attribute. Piece c is the c-th such link on the page.
            yhdm = Split(u, " class=""ff"" ")
            For c = 1 To UBound(yhdm)
                If InStr(yhdm(c), vUrl) <> 0 Then
                    tmpurl = BaseFun.GetMemo(yhdm(c), "href=" & ControlChars.Quote, ControlChars.Quote)
                    boolstr = False

                    If InStr(LCase(tmpurl), "http://") Then
                        tmpurl = Replace(LCase(tmpurl), "http://", "")
                    End If
                    If Right(LCase(tmpurl), 1) = "/" Then
                        tmpurl = Left(LCase(tmpurl), Len(tmpurl) - 1)
                    End If
                    If jq = True Then
                        If tmpurl = vUrl Then boolstr = True
                    Else
                        If InStr(tmpurl, vUrl) >= 1 Then boolstr = True
                    End If
                    If boolstr = True Then
                        Sogoustr = str
                        ' Example: the fourth marked link (c = 4) on page index 0 gives position
                        ' 4, and on index 2 it gives 24.
                        a = (b * 10) + c
                        If a > rank Then
                            SogouUrlStr = tmpurl
                            SogouUrlPage = b
                            yhdm = vbNullString
                            Return a
                        End If
                    End If
                End If
            Next
            ' A match on this page whose rank was not above the rank argument is cleared, and the
            ' scan goes on to the next page.
            If boolstr = True Then
                boolstr = False
            End If


            System.Threading.Thread.Sleep(Delay * 1000)
        Next

        If Sogoustr = "" Then Sogoustr = "http://www.sogou.com/web?query=" & keyword1
        a = 0
        SogouUrlPage = vMaxnum
        Return a
    End Function

    ''' <summary>
    ''' Same contract as GetSogouRank, against SoSo with a 1-based pg parameter.
    ''' </summary>
    Public Function GetSoSoRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        Dim u, str As String
        Dim yhdm As Object
        Dim a, b, c, k As Integer
        Dim tmpurl As String
        Dim keyword1 As String
        Dim boolstr As Boolean
        On Error Resume Next
        keyword1 = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("gb2312"))
        SoSoUrlStr = ""
        SoSostr = ""
        a = 0
        For b = s To vMaxnum - 1

            k = b + 1
            str = "http://www.soso.com/q?w=" & keyword1 & "&pg=" & k
            u = BaseFun.GetHttpPage(str, "gb2312")
            ' Each piece after the first starts at a link inside an h3 heading, so c counts those
            ' headings in page order.
            yhdm = Split(u, "><h3><a")
            For c = 1 To UBound(yhdm)
                If InStr(yhdm(c), vUrl) <> 0 Then
                    tmpurl = BaseFun.GetMemo(yhdm(c), "href=" & ControlChars.Quote, ControlChars.Quote)
                    boolstr = False

                    If InStr(LCase(tmpurl), "http://") Then
                        tmpurl = Replace(LCase(tmpurl), "http://", "")
                    End If
                    If Right(LCase(tmpurl), 1) = "/" Then
                        tmpurl = Left(LCase(tmpurl), Len(tmpurl) - 1)
                    End If
                    If jq = True Then
                        If tmpurl = vUrl Then boolstr = True
                    Else
                        If InStr(tmpurl, vUrl) >= 1 Then boolstr = True
                    End If
                    If boolstr = True Then
                        SoSostr = str
                        ' The position is ten per page index plus the heading count: the second
                        ' heading on page index 1 gives 12.
                        a = (b * 10) + c
                        If a > rank Then
                            SoSoUrlStr = tmpurl
                            SoSoUrlPage = b
                            yhdm = vbNullString
                            Return a
                        End If
                    End If
                End If
            Next
            If boolstr = True Then
                boolstr = False
            End If


            System.Threading.Thread.Sleep(Delay * 1000)
        Next

        If SoSostr = "" Then SoSostr = "http://www.soso.com/q?w=" & keyword1
        a = 0
        SoSoUrlPage = vMaxnum
        Return a
    End Function

    ''' <summary>
    ''' Same contract as GetGoogleRank, against Youdao with a start offset and UTF-8 encoding.
    ''' </summary>
    Public Function GetYoudaoRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        Dim u, str As String
        Dim yhdm As Object
        Dim a, b, c, k As Integer
        Dim tmpurl As String
        Dim keyword1 As String
        Dim boolstr As Boolean
        On Error Resume Next
        keyword1 = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8"))
        YoudaoUrlStr = ""
        Youdaostr = ""
        a = 0
        For b = s To vMaxnum - 1

            k = 10 * b
            str = "http://www.youdao.com/search?q=" & keyword1 & "&start=" & k
            u = BaseFun.GetHttpPage(str, "utf-8")
            ' Splitting on the opening of every absolute link makes c count all such links on the
            ' page, in order, not only result titles.
            yhdm = Split(u, "<a href=""http")
            For c = 1 To UBound(yhdm)
                If InStr(yhdm(c), vUrl) <> 0 Then
                    ' The split consumed each link's leading "http", so the text between "://" and
                    ' the closing quote is the host and path.
                    tmpurl = BaseFun.GetMemo(yhdm(c), "://", """")
                    boolstr = False

                    If InStr(LCase(tmpurl), "http://") Then
                        tmpurl = Replace(LCase(tmpurl), "http://", "")
                    End If
                    If Right(LCase(tmpurl), 1) = "/" Then
                        tmpurl = Left(LCase(tmpurl), Len(tmpurl) - 1)
                    End If
                    If jq = True Then
                        If tmpurl = vUrl Then boolstr = True
                    Else
                        If InStr(tmpurl, vUrl) >= 1 Then boolstr = True
                    End If
                    If boolstr = True Then
                        Youdaostr = str
                        ' The position follows link order: the seventh absolute link on page index
                        ' 1 gives 17.
                        a = (b * 10) + c
                        If a > rank Then
                            YoudaoUrlStr = tmpurl
                            YoudaoUrlPage = b
                            yhdm = vbNullString
                            Return a
                        End If
                    End If
                End If
            Next
            If boolstr = True Then
                boolstr = False
            End If


            System.Threading.Thread.Sleep(Delay * 1000)
        Next

        If Youdaostr = "" Then Youdaostr = "http://www.youdao.com/search?q=" & keyword1
        a = 0
        YoudaoUrlPage = vMaxnum
        Return a
    End Function

    ''' <summary>
    ''' Same contract as GetYoudaoRank, against Bing with a first offset.
    ''' </summary>
    Public Function GetBingRank(ByVal s As Integer, ByVal rank As Integer, Optional ByVal jq As Boolean = False) As Integer
        Dim u, str As String
        Dim yhdm As Object
        Dim a, b, c, k As Integer
        Dim tmpurl As String
        Dim keyword1 As String
        Dim boolstr As Boolean
        On Error Resume Next
        keyword1 = HttpUtility.UrlEncode(vKeyword, System.Text.Encoding.GetEncoding("utf-8"))
        BingUrlStr = ""
        Bingstr = ""
        a = 0
        For b = s To vMaxnum - 1

            k = 10 * b
            ' The first parameter is ten times the page index, so index 0 requests offset 0 and
            ' index 2 requests offset 20.
            str = "http://cn.bing.com/search?q=" & keyword1 & "&first=" & k
            u = BaseFun.GetHttpPage(str, "utf-8")
            yhdm = Split(u, "<a href=""http")
            For c = 1 To UBound(yhdm)
                If InStr(yhdm(c), vUrl) <> 0 Then
                    ' As for Youdao, the split removed the link's opening "http".
                    tmpurl = BaseFun.GetMemo(yhdm(c), "://", """")
                    boolstr = False

                    If InStr(LCase(tmpurl), "http://") Then
                        tmpurl = Replace(LCase(tmpurl), "http://", "")
                    End If
                    If Right(LCase(tmpurl), 1) = "/" Then
                        tmpurl = Left(LCase(tmpurl), Len(tmpurl) - 1)
                    End If
                    If jq = True Then
                        If tmpurl = vUrl Then boolstr = True
                    Else
                        If InStr(tmpurl, vUrl) >= 1 Then boolstr = True
                    End If
                    If boolstr = True Then
                        Bingstr = str
                        ' As for Youdao, c counts every absolute link on the page, so the tenth
                        ' link on page index 0 gives position 10.
                        a = (b * 10) + c
                        If a > rank Then
                            BingUrlStr = tmpurl
                            BingUrlPage = b
                            yhdm = vbNullString
                            Return a
                        End If
                    End If
                End If
            Next
            If boolstr = True Then
                boolstr = False
            End If


            System.Threading.Thread.Sleep(Delay * 1000)
        Next

        ' With no match recorded, Bingstr falls back to a plain search URL for the keyword.
        If Bingstr = "" Then Bingstr = "http://www.Bing.com/search?q=" & keyword1
        a = 0
        BingUrlPage = vMaxnum
        Return a
    End Function
End Class
