' Stand-in for the web (stubs/web): the pages computed for each host from the corpus and the request
' alone (nothing canned): the search engines' result pages (counts, paging, site:/domain:/link:,
' snapshot dates, Baidu's ads, related searches), Baidu news, blog search and Zhidao, and the corpus
' sites' own pages. Each page carries the markers and the charset that the callers' parsers read.
' A host with its own service is one Case line in Answer and one function here.

Public Class Engines
    Private Shared ReadOnly BaiduHosts As String() = {"www.baidu.com", "baidu.com", "202.108.22.5", "119.75.213.61", "119.75.218.45",
        "119.75.217.109", "119.75.218.77", "119.75.217.56", "119.75.218.70"}
    ''' <summary>The kinds of page a web search finds (ads only show as ads).</summary>
    Private Shared ReadOnly Web As String() = {"page", "news", "blog", "question"}

    ''' <summary>The page computed for this request, or Nothing when the host/path is no service.</summary>
    Public Shared Function Answer(req As Request, c As Corpus) As Reply
        Dim h = req.Host, p = req.Path.ToLowerInvariant()
        Select Case True
            Case BaiduHosts.Contains(h) AndAlso p = "/s" : Return Baidu(req, c)
            Case h = "news.baidu.com" AndAlso p = "/ns" : Return BaiduNews(req, c)
            Case h = "blogsearch.baidu.com" AndAlso p = "/s" : Return BaiduBlog(req, c)
            Case h = "zhidao.baidu.com" AndAlso p = "/q" : Return Zhidao(req, c)
            Case h.StartsWith("www.google.") AndAlso p = "/search" : Return Google(req, c)
            Case (h = "www.yahoo.cn" Or h = "search.cn.yahoo.com") AndAlso p = "/s" : Return Yahoo(req, c)
            Case h = "sitemap.cn.yahoo.com" AndAlso p = "/search" : Return YahooLinks(req, c)
            Case h = "www.sogou.com" AndAlso p = "/web" : Return Sogou(req, c)
            Case h = "www.soso.com" AndAlso p = "/q" : Return Soso(req, c)
            Case h = "www.youdao.com" AndAlso p = "/search" : Return Youdao(req, c)
            Case (h = "cn.bing.com" Or h = "www.bing.com" Or h = "www.live.com") AndAlso p = "/search" : Return Bing(req, c)
        End Select
        Return Nothing
    End Function

#Region "Baidu"
    ' www.baidu.com/s?wd=Q[&rn=N][&pn=OFFSET][&lm=DAYS], gb2312. Result tables carry id="1".."rn" on
    ' each page and sit between ">来百度推广" and ">下一页&gt" / ">下一页<"; ads are <table id="300N">
    ' with a baidu.php link, the shown host in <font color="#008000"> and ">推广链接<".
    Private Shared Function Baidu(req As Request, c As Corpus) As Reply
        Dim q = req.Param("wd")
        Dim rn = Clamp(req.Num("rn", 10), 1, 100), pn = Math.Max(0, req.Num("pn", 0))
        Dim found = c.Search(q, Web, req.Num("lm", 0))
        Dim terms = Corpus.Terms(q)
        Dim sb As New StringBuilder(Head("gb2312", "百度搜索_" & Esc(q)))
        sb.Append("<div id=""u""><a href=""http://www.baidu.com/gaoji/preferences.html"">搜索设置</a> | <a href=""http://passport.baidu.com/"">登录</a></div>")
        sb.Append("<table id=""head""><tr><td><a href=""/""><img src=""http://www.baidu.com/img/baidu_sylogo1.gif"" width=""137"" height=""46"" border=""0""></a></td>")
        sb.Append("<td><form name=""f"" action=""/s""><input name=""wd"" id=""kw"" size=""42"" value=""" & Esc(q) & """><input type=""submit"" value=""百度一下""></form></td></tr></table>")
        If found.Count = 0 Then
            sb.Append("<div id=""nors""><p>抱歉，没有找到与<font color=""#c60a00"">" & Quoted(q) & "</font>相关的网页。</p>")
            sb.Append("<p>建议：请检查输入字词有无错误，或换用较常见的字词。</p></div>")
        Else
            ' The count is the exact number of corpus matches and the time is always 0.001
            ' seconds. The live engine shows an estimated count and a measured time instead.
            sb.Append("<p id=""tool"">百度一下，找到相关网页约" & Num(found.Count) & "篇，用时0.001秒</p>")
            sb.Append("<div id=""ec""><a href=""http://e.baidu.com/?refer=888"" target=""_blank"">来百度推广</a></div>")
            If pn = 0 AndAlso Not q.Contains(":") Then
                Dim i = 0
                For Each ad In c.Search(q, {"ad"})
                    i += 1
                    sb.Append("<table id=""300" & i & """ width=""100%"" cellpadding=""0"" cellspacing=""0"" bgcolor=""#f5f5f5""><tr><td class=""f EC_PP"">")
                    sb.Append("<a href=""http://www.baidu.com/baidu.php?url=" & Uri.EscapeDataString(ad.Url) & """ target=""_blank""><font size=""3"">" & Hl(ad.Title, terms, "<font color=""#c60a00"">", "</font>") & "</font></a><br>")
                    sb.Append("<font size=""-1"">" & Snip(ad, terms, "<font color=""#c60a00"">", "</font>") & "</font><br>")
                    sb.Append("<font color=""#008000"">" & Shown(ad) & " " & Day(ad) & "</font> <font color=""#666666"">推广链接</font></td></tr></table><br>")
                Next
            End If
            Dim pageItems = found.Skip(pn).Take(rn).ToList()
            For i = 0 To pageItems.Count - 1
                Dim p = pageItems(i)
                sb.Append("<table cellpadding=""0"" cellspacing=""0"" class=""result"" id=""" & (i + 1) & """><tr><td class=f>")
                sb.Append("<h3 class=""t""><a href=""" & Esc(p.Url) & """ target=""_blank""><font size=""3"">" & Hl(p.Title, terms, "<em>", "</em>") & "</font></a></h3>")
                sb.Append("<font size=-1>" & Snip(p, terms, "<em>", "</em>") & "<br><span class=""g"">" & Shown(p) & " " & Day(p) & "  </span> - ")
                sb.Append("<a href=""http://cache.baidu.com/c?url=" & Uri.EscapeDataString(p.Url) & """ target=""_blank"" class=""m"">百度快照</a></font></td></tr></table><br>")
            Next
            Dim more = pn + rn < found.Count
            Dim nextUrl = "s?wd=" & Uri.EscapeDataString(q) & "&amp;rn=" & rn & "&amp;pn=" & (pn + rn)
            sb.Append("<p id=""page"">")
            ' This writes one page link per results page with no upper limit, so 95 results at
            ' rn=10 give (95-1)\10+1 = ten links. The live engine shows only a window of page
            ' numbers around the current one.
            For k = 0 To (found.Count - 1) \ rn
                If k * rn = pn Then sb.Append("<strong>" & (k + 1) & "</strong> ") Else sb.Append("<a href=""s?wd=" & Uri.EscapeDataString(q) & "&amp;rn=" & rn & "&amp;pn=" & (k * rn) & """>[" & (k + 1) & "]</a> ")
            Next
            sb.Append(If(more, "<a href=""" & nextUrl & """ class=""n"">下一页&gt;</a>", "<span class=""n"">下一页&gt;</span>") & "</p>")
            sb.Append("<p id=""page2"">" & If(more, "<a href=""" & nextUrl & """>下一页</a>", "<span>下一页</span>") & "</p>")
        End If
        Dim rel = c.Related(q)
        If rel.Count > 0 Then
            sb.Append("<div id=""rs""><table cellpadding=""0""><tr><th>相关搜索</th>")
            For Each w In rel
                sb.Append("<th><a href=""s?wd=" & Uri.EscapeDataString(w) & """>" & Esc(w) & "</a></th>")
            Next
            sb.Append("</tr></table></div>")
        End If
        sb.Append("<div id=""ft"">&copy;2011 Baidu <a href=""http://www.baidu.com/duty/"">使用百度前必读</a></div></body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ' news.baidu.com/ns?word=Q[&rn=N][&pn=OFFSET], gb2312 (009 spider: td class="text"><a, <span><b>,
    ' <nobr>source time</nobr>, <font size=-1>summary).
    Private Shared Function BaiduNews(req As Request, c As Corpus) As Reply
        Dim q = req.Param("word")
        Dim rn = Clamp(req.Num("rn", 20), 1, 100), pn = Math.Max(0, req.Num("pn", 0))
        Dim found = c.Search(q, {"news"})
        Dim terms = Corpus.Terms(q)
        Dim sb As New StringBuilder(Head("gb2312", "百度新闻搜索_" & Esc(q)))
        sb.Append("<form name=""f"" action=""/ns""><input name=""word"" value=""" & Esc(q) & """><input type=""submit"" value=""百度一下""></form>")
        If found.Count = 0 Then
            sb.Append("<div id=""noresult"">抱歉，没有找到与" & Quoted(q) & "相关的新闻。</div>")
        Else
            sb.Append("<div id=""header_top_bar"">找到相关新闻约" & Num(found.Count) & "篇</div>")
            For Each p In found.Skip(pn).Take(rn)
                sb.Append("<table cellspacing=0 cellpadding=2><tr><td class=""text""><a href=""" & Esc(p.Url) & """ target=""_blank""><span><b>" &
                          Hl(p.Title, terms, "<font color=#C60A00>", "</font>") & "</b></span></a> <font color=#666666><nobr>" &
                          Esc(If(p.Source <> "", p.Source, p.Host)) & " " & p.Date.ToString("yyyy-M-d HH:mm", CultureInfo.InvariantCulture) & "</nobr></font><br>")
                sb.Append("<font size=-1>" & Esc(Left(p.Text, 100)) & "... <a href=""/ns?word=" & Uri.EscapeDataString(p.Title) & "&amp;cl=2"" class=""c"">相同新闻</a></font></td></tr></table><br>")
            Next
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ' blogsearch.baidu.com/s?wd=Q[&rn=N][&pn=OFFSET], gb2312 (009 spider: <li class="d", href, _blank">
    ' title, </a> <span>time</span>, <dd>summary<a).
    Private Shared Function BaiduBlog(req As Request, c As Corpus) As Reply
        Dim q = req.Param("wd")
        Dim rn = Clamp(req.Num("rn", 10), 1, 100), pn = Math.Max(0, req.Num("pn", 0))
        Dim found = c.Search(q, {"blog"})
        Dim terms = Corpus.Terms(q)
        Dim sb As New StringBuilder(Head("gb2312", "百度博客搜索_" & Esc(q)))
        sb.Append("<form name=""f"" action=""/s""><input name=""wd"" value=""" & Esc(q) & """><input type=""submit"" value=""百度一下""></form>")
        If found.Count = 0 Then
            sb.Append("<div id=""noresult"">抱歉，没有找到与" & Quoted(q) & "相关的博客文章。</div>")
        Else
            sb.Append("<div id=""tool"">找到相关博客文章约" & Num(found.Count) & "篇</div><ul id=""results"">")
            For Each p In found.Skip(pn).Take(rn)
                sb.Append("<li class=""d""><dl><dt><a href=""" & Esc(p.Url) & """ target=""_blank"">" & Hl(p.Title, terms, "<font color=""#c60a00"">", "</font>") &
                          "</a> <span>" & p.Date.ToString("yyyy-M-d HH:mm", CultureInfo.InvariantCulture) & "</span></dt>")
                sb.Append("<dd>" & Esc(Left(p.Text, 100)) & "... <a href=""http://" & p.Host & "/"" target=""_blank"" class=""u"">" & p.Host & "</a></dd></dl></li>")
            Next
            sb.Append("</ul>")
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ' zhidao.baidu.com/q?word=Q[&pn=OFFSET], gb2312, ten a page (009 spider: the td class=f table,
    ' the question's relative address, "</a> - time -").
    Private Shared Function Zhidao(req As Request, c As Corpus) As Reply
        Dim q = req.Param("word")
        Dim pn = Math.Max(0, req.Num("pn", 0))
        Dim found = c.Search(q, {"question"})
        Dim terms = Corpus.Terms(q)
        Dim sb As New StringBuilder(Head("gb2312", "百度知道搜索_" & Esc(q)))
        sb.Append("<form name=""f"" action=""/q""><input name=""word"" value=""" & Esc(q) & """><input type=""submit"" value=""搜索答案""></form>")
        If found.Count = 0 Then
            sb.Append("<div id=""noresult"">抱歉，没有找到与" & Quoted(q) & "相关的问题。</div>")
        Else
            sb.Append("<div id=""search-info"">共找到相关问题约" & Num(found.Count) & "个</div>")
            For Each p In found.Skip(pn).Take(10)
                sb.Append("<table border=0 cellpadding=0 cellspacing=0><tr><td class=f><a href=""" & Esc(p.Path.TrimStart("/"c)) & """ target=""_blank"">" &
                          Hl(p.Title, terms, "<font color=#C60A00>", "</font>") & "</a> - " & p.Date.ToString("yyyy/M/d", CultureInfo.InvariantCulture) &
                          " - 回答：1<br><span class=""search_content"">" & Esc(Left(p.Text, 80)) & "</span></td></tr></table><br>")
            Next
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function
#End Region

#Region "Other engines"
    ' google.*/search?q=Q[&start=OFFSET][&num=N][&as_qdr=d|w|m|y[N]], gb2312 (results under
    ' <h3 class='r'>, count "获得约 <b>N</b> 条结果").
    Private Shared Function Google(req As Request, c As Corpus) As Reply
        Dim q = req.Param("q")
        Dim size = Clamp(req.Num("num", 10), 1, 100), start = Math.Max(0, req.Num("start", 0))
        Dim found = c.Search(q, Web, QdrDays(req.Param("as_qdr")))
        Dim terms = Corpus.Terms(q)
        Dim sb As New StringBuilder(Head("gb2312", Esc(q) & " - Google 搜索"))
        sb.Append("<form action=""/search"" name=""gs""><input name=""q"" value=""" & Esc(q) & """><input type=""submit"" value=""Google 搜索""></form>")
        If found.Count = 0 Then
            sb.Append("<div id=""res""><p>找不到和您的查询 ""<b>" & Esc(q) & "</b>"" 相符的网页。</p></div>")
        Else
            ' As on the Baidu page, the count is exact and the time is fixed, here at 0.01
            ' seconds. The live engine reports an estimate and the measured time.
            sb.Append("<div id=""resultStats"">获得约 <b>" & Num(found.Count) & "</b> 条结果<nobr>（用时 0.01 秒）</nobr></div><div id=""res""><ol>")
            For Each p In found.Skip(start).Take(size)
                sb.Append("<li class=""g""><h3 class='r'><a href=""" & Esc(p.Url) & """ class=l>" & Hl(p.Title, terms, "<em>", "</em>") & "</a></h3>")
                sb.Append("<div class=""s"">" & Snip(p, terms, "<em>", "</em>") & "<br><span class=""f"">" & Shown(p) & " - " & Day(p) & "</span> - ")
                sb.Append("<a href=""/search?q=cache:" & Uri.EscapeDataString(Corpus.Bare(p.Url)) & """>网页快照</a></div></li>")
            Next
            sb.Append("</ol></div>")
            If start + size < found.Count Then sb.Append("<p id=""nav""><a href=""/search?q=" & Uri.EscapeDataString(q) & "&amp;start=" & (start + size) & """>下一页</a></p>")
        End If
        Dim rel = c.Related(q)
        If rel.Count > 0 Then
            sb.Append("<div id=""brs""><h3><em>" & Esc(q) & "</em>的相关搜索</h3><div>")
            For Each w In rel
                sb.Append("<p><a href=""/search?q=" & Uri.EscapeDataString(w) & """>" & Esc(w) & "</a></p>")
            Next
            sb.Append("</div></div>")
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ' www.yahoo.cn/s?p=Q (or q=Q)[&b=OFFSET], search.cn.yahoo.com/s, utf-8 (each result's <h3> link
    ' with })" href=, its <span class="cdate">, and >快照</a></em>).
    Private Shared Function Yahoo(req As Request, c As Corpus) As Reply
        Dim q = If(req.Param("p") <> "", req.Param("p"), req.Param("q"))
        Dim b = Math.Max(0, req.Num("b", 0))
        Dim found = c.Search(q, Web)
        Dim terms = Corpus.Terms(q)
        Dim sb As New StringBuilder(Head("utf-8", Esc(q) & " - 雅虎搜索"))
        sb.Append("<form action=""/s""><input name=""p"" value=""" & Esc(q) & """><input type=""submit"" value=""搜 索""></form>")
        If found.Count = 0 Then
            sb.Append("<div class=""no_result"">抱歉，没有找到与" & Quoted(q) & "相关的网页。</div>")
        Else
            sb.Append("<div class=""s_info"">找到相关网页约" & Num(found.Count) & "条</div><ul>")
            Dim i = b
            For Each p In found.Skip(b).Take(10)
                i += 1
                sb.Append("<li><div class=""res""><h3><a onclick=""return ycl({pos:" & i & "})"" href=""" & Esc(p.Url) & """ target=""_blank"">" & Hl(p.Title, terms, "<b>", "</b>") & "</a></h3>")
                sb.Append("<div class=""abstr"">" & Snip(p, terms, "<b>", "</b>") & "</div><span class=""url"">" & Shown(p) & "</span> - <span class=""cdate"">" & Day(p) & "</span> - ")
                sb.Append("<em><a href=""/cache?u=" & Uri.EscapeDataString(Corpus.Bare(p.Url)) & """ target=""_blank"">快照</a></em></div></li>")
            Next
            sb.Append("</ul>")
            If b + 10 < found.Count Then sb.Append("<div id=""pg""><a href=""/s?p=" & Uri.EscapeDataString(q) & "&amp;b=" & (b + 10) & """>下一页</a></div>")
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "utf-8")
    End Function

    ' sitemap.cn.yahoo.com/search?p=SITE: the pages of other sites that link to SITE, utf-8
    ' ("共 <strong>N</strong>").
    Private Shared Function YahooLinks(req As Request, c As Corpus) As Reply
        Dim q = req.Param("p")
        Dim found = If(q.Trim() = "", New List(Of Page), c.Search("link:" & q.Trim(), Web))
        Dim sb As New StringBuilder(Head("utf-8", "雅虎站长工具 - " & Esc(q)))
        If found.Count = 0 Then
            sb.Append("<div class=""err"">对不起， 你的请求没有找到相关结果。</div>")
        Else
            sb.Append("<div class=""info"">共 <strong>" & Num(found.Count) & "</strong> 条结果</div><ul>")
            For Each p In found.Take(50)
                sb.Append("<li><a href=""" & Esc(p.Url) & """ target=""_blank"">" & Esc(p.Title) & "</a> <span>" & Shown(p) & "</span></li>")
            Next
            sb.Append("</ul>")
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "utf-8")
    End Function

    ' www.sogou.com/web?query=Q[&page=N] (page numbers from 1), gb2312 (results after class="ff",
    ' <!--resultbarnum:N-->, <cite>host&nbsp;-&nbsp;date</cite>, <caption>相关搜索</caption>).
    Private Shared Function Sogou(req As Request, c As Corpus) As Reply
        Dim q = req.Param("query")
        Dim page = Math.Max(1, req.Num("page", 1))
        Dim found = c.Search(q, Web)
        Dim terms = Corpus.Terms(q)
        Dim sb As New StringBuilder(Head("gb2312", Esc(q) & " - 搜狗搜索"))
        sb.Append("<form action=""/web""><input name=""query"" value=""" & Esc(q) & """><input type=""submit"" value=""搜狗搜索""></form>")
        If found.Count = 0 Then
            sb.Append("<div class=""no-result"">对不起，没有找到与" & Quoted(q) & "相关的网页。</div>")
            Dim site = If(q.Length > 5, q.Substring(5).Trim(), "")
            If q.ToLowerInvariant().StartsWith("link:") AndAlso site <> "" Then
                sb.Append("<p>您是不是想直接访问：<a href=""http://" & Esc(site) & """>" & Esc(site) & "</a></p>")
            End If
        Else
            sb.Append("<!--resultbarnum:" & Num(found.Count) & "--><div id=""stats"">搜狗已为您找到约" & Num(found.Count) & "条相关结果</div><div class=""results"">")
            Dim i = 0
            For Each p In found.Skip((page - 1) * 10).Take(10)
                sb.Append("<div class=""rb""><h3 class=""pt""><a name=""dttl"" class=""ff"" href=""" & Esc(p.Url) & """ target=""_blank"" id=""uigs_" & i & """>" & Hl(p.Title, terms, "<em>", "</em>") & "</a></h3>")
                sb.Append("<div class=""ft"">" & Snip(p, terms, "<em>", "</em>") & "</div><div class=""fb""><cite id=""cacheresult_info_" & i & """>" & Shown(p) & "&nbsp;-&nbsp;" & Day(p) & "</cite> - ")
                sb.Append("<a href=""/websnapshot?url=" & Uri.EscapeDataString(p.Url) & """ target=""_blank"">快照</a></div></div>")
                i += 1
            Next
            sb.Append("</div>")
            If page * 10 < found.Count Then sb.Append("<div id=""pagebar""><a id=""sogou_next"" href=""/web?query=" & Uri.EscapeDataString(q) & "&amp;page=" & (page + 1) & """>下一页</a></div>")
        End If
        Dim rel = c.Related(q)
        If rel.Count > 0 Then
            sb.Append("<table id=""hint_container""><caption>相关搜索</caption><tr>")
            For Each w In rel
                sb.Append("<td><a href=""/web?query=" & Uri.EscapeDataString(w) & """>" & Esc(w) & "</a></td>")
            Next
            sb.Append("</tr></table>")
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ' www.soso.com/q?w=Q[&pg=N] (page numbers from 1), gb2312 (results after ><h3><a, "搜索到约N项",
    ' <cite>host&nbsp;date</cite>).
    Private Shared Function Soso(req As Request, c As Corpus) As Reply
        Dim q = req.Param("w")
        Dim page = Math.Max(1, req.Num("pg", 1))
        Dim found = c.Search(q, Web)
        Dim terms = Corpus.Terms(q)
        Dim sb As New StringBuilder(Head("gb2312", "搜搜_" & Esc(q)))
        sb.Append("<form action=""/q""><input name=""w"" value=""" & Esc(q) & """><input type=""submit"" value=""搜搜""></form>")
        If found.Count = 0 Then
            sb.Append("<div id=""noresult"">抱歉，找不到与" & Quoted(q) & "相关的网页。</div>")
        Else
            sb.Append("<div id=""sInfo"">搜索到约" & Num(found.Count) & "项结果</div><ol>")
            For Each p In found.Skip((page - 1) * 10).Take(10)
                sb.Append("<li><h3><a href=""" & Esc(p.Url) & """ target=""_blank"">" & Hl(p.Title, terms, "<em>", "</em>") & "</a></h3>")
                sb.Append("<p class=""ds"">" & Snip(p, terms, "<em>", "</em>") & "</p><div class=""result_summary""><cite>" & Shown(p) & "&nbsp;" & Day(p) & "</cite> - ")
                sb.Append("<a href=""/snapshot?u=" & Uri.EscapeDataString(p.Url) & """ target=""_blank"">快照</a></div></li>")
            Next
            sb.Append("</ol>")
            If page * 10 < found.Count Then sb.Append("<div id=""page""><a href=""/q?w=" & Uri.EscapeDataString(q) & "&amp;pg=" & (page + 1) & """>下一页</a></div>")
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ' www.youdao.com/search?q=Q[&start=OFFSET], utf-8 (the result title links are the page's only
    ' <a href="http links; "共约N条", <cite>host - date</cite>, <span class="l">, 相关搜索：</th>).
    Private Shared Function Youdao(req As Request, c As Corpus) As Reply
        Dim q = req.Param("q")
        Dim start = Math.Max(0, req.Num("start", 0))
        Dim found = c.Search(q, Web)
        Dim terms = Corpus.Terms(q)
        Dim sb As New StringBuilder(Head("utf-8", Esc(q) & " - 有道搜索"))
        sb.Append("<form action=""/search""><input name=""q"" value=""" & Esc(q) & """><input type=""submit"" value=""有道一下""></form>")
        If found.Count = 0 Then
            sb.Append("<div id=""noresult"">抱歉，没有找到与" & Quoted(q) & "相关的网页。</div>")
        Else
            sb.Append("<div id=""resultStats"">共约" & Num(found.Count) & "条结果</div><ol id=""results"">")
            For Each p In found.Skip(start).Take(10)
                sb.Append("<li class=""res-list""><h3><a href=""" & Esc(p.Url) & """ target=""_blank"">" & Hl(p.Title, terms, "<em>", "</em>") & "</a></h3>")
                sb.Append("<p>" & Snip(p, terms, "<em>", "</em>") & "</p><p class=""rs""><cite>" & Shown(p) & " - " & Day(p) & "</cite> <span class=""l"">网页快照 - " & Day(p) & "</span> ")
                sb.Append("<a href=""/cache?url=" & Uri.EscapeDataString(p.Url) & """ target=""_blank"">快照</a></p></li>")
            Next
            sb.Append("</ol>")
            If start + 10 < found.Count Then sb.Append("<div class=""c-pages""><a href=""/search?q=" & Uri.EscapeDataString(q) & "&amp;start=" & (start + 10) & """>下一页</a></div>")
        End If
        Dim rel = c.Related(q)
        If rel.Count > 0 Then
            sb.Append("<table id=""rel""><tbody><tr><th>相关搜索：</th>")
            For Each w In rel
                sb.Append("<td><a onclick=""rel(this)"" href=""/search?q=" & Uri.EscapeDataString(w) & """>" & Esc(w) & "</a></td>")
            Next
            sb.Append("</tr></tbody></table>")
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "utf-8")
    End Function

    ' cn.bing.com/search?q=Q[&first=N] (first result from 1), www.live.com/search, utf-8 (the
    ' result title links are the page's only <a href="http links, each followed by its address in
    ' <cite>; "共 N 条").
    Private Shared Function Bing(req As Request, c As Corpus) As Reply
        Dim q = req.Param("q")
        Dim first = Math.Max(1, req.Num("first", 1))
        Dim found = c.Search(q, Web)
        Dim terms = Corpus.Terms(q)
        Dim sb As New StringBuilder(Head("utf-8", Esc(q) & " - 必应"))
        sb.Append("<form action=""/search""><input name=""q"" value=""" & Esc(q) & """><input type=""submit"" value=""搜索""></form>")
        If found.Count = 0 Then
            sb.Append("<div id=""no_results""><h1>找不到包含 <strong>" & Esc(q) & "</strong> 的结果</h1></div>")
        Else
            sb.Append("<span class=""sb_count"" id=""count"">共 " & Num(found.Count) & " 条</span><ul id=""wg0"">")
            Dim i = first
            For Each p In found.Skip(first - 1).Take(10)
                sb.Append("<li class=""sa_wr""><div class=""sb_tlst""><h3><a href=""" & Esc(p.Url) & """ h=""ID=SERP," & i & """>" & Hl(p.Title, terms, "<strong>", "</strong>") & "</a></h3></div>")
                sb.Append("<p>" & Snip(p, terms, "<strong>", "</strong>") & "</p><div class=""sb_meta""><cite><a target=""_blank"" href=""" & Esc(p.Url) & """>" & Shown(p) & "</a></cite> · ")
                sb.Append("<a href=""/cache.aspx?d=" & i & "&amp;w=" & Uri.EscapeDataString(Corpus.Bare(p.Url)) & """>网页快照</a></div></li>")
                i += 1
            Next
            sb.Append("</ul>")
            If first + 9 < found.Count Then sb.Append("<div class=""sb_pag""><a href=""/search?q=" & Uri.EscapeDataString(q) & "&amp;first=" & (first + 10) & """>下一页</a></div>")
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "utf-8")
    End Function
#End Region

#Region "The corpus sites' own pages"
    ''' <summary>
    ''' A corpus page in its own charset: meta keywords/description, the site's navigation (relative
    ''' links), the text, and its outbound links. Zhidao questions and the blog hosts that 009 reads
    ''' by their own markers get those markers.
    ''' </summary>
    Public Shared Function SitePage(p As Page, c As Corpus) As String
        Dim sb As New StringBuilder
        sb.Append("<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=" & p.Charset & """>")
        sb.Append("<title>" & Esc(p.Title) & "</title>")
        sb.Append("<meta name=keywords content=""" & Esc(String.Join(",", p.Keywords)) & """>")
        sb.Append("<meta name=description content=""" & Esc(Left(p.Text, 60)) & """>")
        sb.Append("<style type=""text/css"">" & Css & "</style></head><body>")
        Dim home = c.Find(p.Host, "/")
        sb.Append("<div id=""top""><a href=""/"">" & Esc(If(home IsNot Nothing, home.Title, p.Host)) & "</a>")
        For Each o In c.Pages.Where(Function(x) x.Host = p.Host AndAlso x.Path <> "/")
            sb.Append(" | <a href=""" & Esc(o.Path) & """>" & Esc(o.Title) & "</a>")
        Next
        sb.Append("</div><div id=""main""><h1>" & Esc(p.Title) & "</h1><div class=""info"">" & p.Date.ToString("yyyy-MM-dd HH:mm", CultureInfo.InvariantCulture) & "</div>")
        Dim paras = String.Concat(p.Paras.Select(Function(x) "<p>" & Esc(x) & "</p>"))
        If p.Host = "zhidao.baidu.com" Then
            sb.Append("<div id=""question-content"">" & Esc(p.Paras.FirstOrDefault()) & "</div>")
            If p.Paras.Count > 1 Then sb.Append("<div id=""question-suply"">" & Esc(String.Join(" ", p.Paras.Skip(1))) & "</div>")
            sb.Append("<h2>最佳答案</h2><div id=""best-answer-content"">" & Esc(p.Answer) & "</div>")
        ElseIf p.Host = "blog.sina.com.cn" Then
            sb.Append("<!-- 正文开始 --><div class=""articalContent"">" & paras & "</div><!-- 正文结束 -->")
        ElseIf p.Host = "blog.163.com" Then
            sb.Append("<div class=""nbw-blog ztag"">" & paras & "</div>")
        ElseIf p.Host = "hi.baidu.com" Then
            sb.Append("<div id=""main-content"">" & paras & "</div><div id=""miniAd""></div>")
        Else
            sb.Append("<div id=""content"">" & paras & "</div>")
        End If
        sb.Append("</div>")
        If p.Links.Count > 0 Then
            sb.Append("<div id=""links"">相关链接：")
            For Each l In p.Links
                sb.Append("<a href=""" & Esc(l.Url) & """ target=""_blank""" & If(l.Nofollow, " rel=""nofollow""", "") & ">" & Esc(l.Anchor) & "</a> ")
            Next
            sb.Append("</div>")
        End If
        sb.Append("<div id=""foot"">Copyright &copy; " & p.Host & "</div></body></html>")
        Return sb.ToString()
    End Function
#End Region

#Region "Helpers"
    ' The style sheet every page carries (the callers want a page of some length: 003 CSeo asks
    ' Baidu for at least 1000 characters, 009 GetContent looks for the text after the first 1000).
    Private Const Css As String = "body{margin:0;padding:0;font:12px/1.8 SimSun,Arial,sans-serif;color:#333;background:#fff}" &
        "a{color:#00c;text-decoration:underline}a:visited{color:#551a8b}a:hover{color:#f60}" &
        "h1{font-size:20px;margin:12px 0}h2{font-size:16px}h3{font-size:14px;font-weight:normal;margin:0}" &
        "p{margin:4px 0 8px 0}ul,ol{margin:0;padding:0;list-style:none}li{margin:0 0 14px 0}" &
        "table{border-collapse:collapse}td{vertical-align:top}form{margin:8px 0}" &
        "input{font-size:14px;padding:2px}#u{text-align:right;padding:4px 8px}#head{margin:6px 0 0 8px}" &
        "#top{height:28px;line-height:28px;padding:0 10px;border-bottom:1px solid #ddd;background:#f7f7f7}" &
        "#main{width:760px;margin:0 auto;padding:10px}#content{font-size:14px;line-height:2}" &
        "#links{width:760px;margin:10px auto;border-top:1px dashed #ccc;padding-top:6px}" &
        "#foot,#ft{clear:both;text-align:center;color:#666;padding:16px 0}.info{color:#999}" &
        ".g{color:#008000}.m{color:#666}.f{font-size:13px}.n{font-size:14px}#page,#page2{margin:10px 0;font-size:14px}" &
        "#rs th{font-weight:normal;padding-right:10px}#tool,#ec{padding:4px 8px;color:#666}"

    Private Shared Function Head(charset As String, title As String) As String
        Return "<html><head><meta http-equiv=""content-type"" content=""text/html;charset=" & charset & """><title>" & title &
            "</title><style type=""text/css"">" & Css & "</style></head><body>"
    End Function

    ''' <summary>The query in Chinese quotes, as no-result notices show it.</summary>
    Private Shared Function Quoted(q As String) As String
        Return ChrW(&H201C) & Esc(q) & ChrW(&H201D)
    End Function

    Private Shared Function Esc(s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
    End Function

    ''' <summary>The text, escaped, with each query term wrapped in the engine's highlight tags.</summary>
    Private Shared Function Hl(s As String, terms As List(Of String), open As String, close As String) As String
        Dim e = Esc(s)
        For Each t In terms
            If Esc(t) <> "" Then e = Regex.Replace(e, Regex.Escape(Esc(t)), open & "$0" & close, RegexOptions.IgnoreCase)
        Next
        Return e
    End Function

    Private Shared Function Snip(p As Page, terms As List(Of String), open As String, close As String) As String
        Return Hl(Left(p.Text, 80), terms, open, close) & "..."
    End Function

    Private Shared Function Left(s As String, n As Integer) As String
        If s Is Nothing Then Return ""
        Return If(s.Length > n, s.Substring(0, n), s)
    End Function

    ''' <summary>The address as engines show it: without "http://".</summary>
    Private Shared Function Shown(p As Page) As String
        ' The whole address is shown however long it is, whereas live result pages usually shorten
        ' long addresses.
        Return Esc(p.Url.Substring(If(p.Url.ToLowerInvariant().StartsWith("http://"), 7, 0)))
    End Function

    ''' <summary>The snapshot date as engines show it: 2011-5-3.</summary>
    Private Shared Function Day(p As Page) As String
        ' The date shown is the record's own date field. The live engines show when they last
        ' fetched the page.
        Return p.Date.ToString("yyyy-M-d", CultureInfo.InvariantCulture)
    End Function

    Private Shared Function Num(n As Integer) As String
        Return n.ToString("#,0", CultureInfo.InvariantCulture)
    End Function

    Private Shared Function Clamp(v As Integer, lo As Integer, hi As Integer) As Integer
        Return Math.Max(lo, Math.Min(hi, v))
    End Function

    ''' <summary>Google's as_qdr (d, w, m, y, optionally with a count, e.g. d3) in days; 0 = any time.</summary>
    Private Shared Function QdrDays(v As String) As Integer
        If v = "" Then Return 0
        Dim n = 1
        If v.Length > 1 AndAlso Not Integer.TryParse(v.Substring(1), n) Then n = 1
        Select Case v(0)
            Case "d"c : Return n
            Case "w"c : Return 7 * n
            Case "m"c : Return 31 * n
            Case "y"c : Return 365 * n
        End Select
        Return 0
    End Function
#End Region
End Class
