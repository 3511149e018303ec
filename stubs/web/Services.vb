' Stand-in for the web (stubs/web): the services other than search that the programs ask, each page
' computed from the corpus and the request (nothing canned), in the markup and charset that its
' caller's parser reads: the vendor's licence checks (which always refuse), the rank services
' (PageRank, Alexa, Sogou rank, chinarank), the Baidu index, the site tools (ip138, whois, same-IP
' sites, zbole, CNNIC's deleted domains), the four link markets and Baidu's buzz lists. A service is one Case line in Answer and one function here.

Public Class Services
    ''' <summary>The page computed for this request, or Nothing when the host/path is no service here.</summary>
    Public Shared Function Answer(req As Request, c As Corpus) As Reply
        Dim h = req.Host, p = req.Path.ToLowerInvariant()
        Select Case True
            Case h = "www.softvendor.example" AndAlso p = "/chckusrlgin.asp" : Return Refuse()
            Case h = "login.keyservice.example" AndAlso p = "/checklogin2.asp" : Return Refuse()
            Case h = "www.vendor.example" AndAlso p = "/linkbuilder_user.html" AndAlso req.Query.ContainsKey("u") : Return Refuse()
            Case (h = "toolbarqueries.google.com" AndAlso p = "/tbr") OrElse (h = "www.google.com" AndAlso p = "/search" AndAlso req.Param("client") = "navclient-auto")
                Return PageRank(req, c)
            Case (h = "alexa.cn" Or h = "www.alexa.cn") AndAlso p = "/api.php" : Return AlexaApi(req, c)
            Case h = "data.alexa.com" AndAlso p.StartsWith("/data") : Return AlexaData(req, c)
            Case h = "rank.ie.sogou.com" AndAlso p = "/sogourank.php" : Return SogouRank(req, c)
            Case h = "www.chinarank.org.cn" AndAlso p = "/overview/info.do" : Return ChinaRank(req, c)
            Case h = "index.baidu.com" AndAlso p = "/main/word.php" : Return BaiduIndex(req, c)
            Case h = "www.ip138.com" AndAlso p = "/ips.asp" : Return Ip138(req, c)
            Case h = "tool.114la.com" AndAlso p.StartsWith("/whois/") : Return Whois(req.Path.Substring(7).Trim("/"c), c)
            Case h = "www.114best.com" AndAlso p = "/ip/114.aspx" : Return SameIp(req, c)
            Case h = "tool.zbole.com" AndAlso p.StartsWith("/baidu/") : Return Zbole(req.Path.Substring(7).Trim("/"c), c)
            Case h = "www.cnnic.cn" AndAlso p.StartsWith("/download/registar_list/") AndAlso p.EndsWith("todaydel.txt") : Return Deleted(p, c)
            Case h = "www.384.cc" AndAlso {"/jiaohuan.asp", "/chushou.asp", "/goumai.asp"}.Contains(p) : Return Market384(req, c)
            Case h = "www.zzzhu.net" AndAlso {"/exchange.php", "/sell.php", "/buy.php"}.Contains(p) : Return MarketZzzhu(req, c)
            Case h = "jy.chinaz.com" AndAlso p = "/" AndAlso req.Param("o") = "list" : Return MarketChinaz(req, c)
            Case h = "www.ruuhu.com" AndAlso {"/exchange.asp", "/sell.asp", "/buy.asp"}.Contains(p) : Return MarketRuuhu(req, c)
            Case h = "top.baidu.com" AndAlso p.StartsWith("/buzz/") AndAlso p.EndsWith(".html") : Return Buzz(p.Substring(6, p.Length - 11), c)
        End Select
        Return Nothing
    End Function

#Region "Link markets"
    ' The four link markets list the corpus sites whose home record carries "market: HOST TYPE | QQ"
    ' (TYPE exchange, sell or buy), PerPage a page in corpus order; a page past the last lists none
    ' (005's scrapers read every page up to their fixed last page number, Form1.LinkMarkets.vb Button23). The
    ' figures of a listing are the site's: PR and Alexa as above, Baidu's and Google's count of its
    ' pages (site: search of the corpus), the date of its newest page as the snapshot date.
    Private Const PerPage As Integer = 2

    Private Class Listing
        Public Home As Page
        Public Name, Qq, Snap As String
        Public Pr, Alexa, Count As Integer
    End Class

    Private Shared Function Listings(market As String, type As String, page As Integer, c As Corpus) As List(Of Listing)
        Dim all As New List(Of Listing)
        For Each home In Homes(c)
            For Each m In If(home.Facts.ContainsKey("market"), home.Facts("market"), New List(Of String))
                Dim parts = m.Split("|"c), what = parts(0).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If what.Length < 2 OrElse what(0).ToLowerInvariant() <> market OrElse what(1).ToLowerInvariant() <> type Then Continue For
                Dim pages = c.Search("site:" & home.Host, {"page", "news", "blog", "question"})
                all.Add(New Listing With {.Home = home, .Name = home.Title.Split(New String() {" - "}, StringSplitOptions.None)(0).Trim(),
                    .Qq = If(parts.Length > 1, parts(1).Trim(), ""), .Pr = LinkCount(Corpus.Bare(home.Url), c), .Alexa = Alexa(home.Host, c),
                    .Count = pages.Count, .Snap = pages.Max(Function(x) x.Date).ToString("yyyy-M-d", CultureInfo.InvariantCulture)})
            Next
        Next
        Return all.Skip((Math.Max(1, page) - 1) * PerPage).Take(PerPage).ToList()
    End Function

    Private Shared Function MarketType(name As String) As String
        Select Case name
            Case "jiaohuan", "exchange" : Return "exchange"
            Case "chushou", "sell" : Return "sell"
            Case Else : Return "buy"
        End Select
    End Function

    Private Shared Function PageName(req As Request) As String
        Dim f = req.Path.ToLowerInvariant().TrimStart("/"c)
        Return f.Substring(0, f.IndexOf("."c))
    End Function

    ' www.384.cc/{jiaohuan,chushou,goumai}.asp?p=N, gb2312: rows from '<td width="140"><a' with title=,
    ' /jh/HOST.html, images/pagerankN.gif, class="green" cells (Baidu, Google), the 4th td the snapshot,
    ' the 7th the Alexa rank, &uin=QQ& (GetGo9Go).
    Private Shared Function Market384(req As Request, c As Corpus) As Reply
        Dim sb As New StringBuilder(Head("gb2312", "友情链接交易 - 384.cc"))
        sb.Append("<table class=""list""><tr><th>网站</th><th>PR</th><th>百度</th><th>谷歌</th><th>快照</th><th>网址</th><th>类型</th><th>Alexa</th><th>联系</th></tr>")
        Dim type = MarketType(PageName(req))
        For Each l In Listings("www.384.cc", type, req.Num("p", 1), c)
            sb.Append("<tr><td width=""140""><a href=""/jh/" & l.Home.Host & ".html"" title=""" & Esc(l.Name) & """ target=""_blank"">" & Esc(l.Name) & "</a></td>" &
                      "<td><img src=""images/pagerank" & l.Pr & ".gif""></td><td class=""green"">" & l.Count & "</td><td class=""green"">" & l.Count & "</td>" &
                      "<td>" & l.Snap & "</td><td>" & l.Home.Host & "</td><td>" & type & "</td><td>" & l.Alexa & "</td>" &
                      "<td><a href=""tencent://message/?Menu=yes&uin=" & l.Qq & "&Site=384.cc"">QQ交谈</a></td></tr>")
        Next
        sb.Append("</table></body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ' www.zzzhu.net/{exchange,sell,buy}.php?p=N, gb2312: rows from "display.php?id=" with title=,
    ' go('URL'), pagerankN.gif, greenalexa">, 百度详细收录" class="green">, GOOGLE详细收录"  class="green">,
    ' 百度快照" class="green">, uin=QQ& (GetZzZhu).
    Private Shared Function MarketZzzhu(req As Request, c As Corpus) As Reply
        Dim sb As New StringBuilder(Head("gb2312", "站长之家链接交易 - zzzhu.net"))
        sb.Append("<table class=""list"">")
        Dim page = req.Num("p", 1), i = (Math.Max(1, page) - 1) * PerPage
        For Each l In Listings("www.zzzhu.net", MarketType(PageName(req)), page, c)
            i += 1
            sb.Append("<tr><td><a href=""display.php?id=" & i & """ title=""" & Esc(l.Name) & """ target=""_blank"">" & Esc(l.Name) & "</a> " &
                      "<a href=""javascript:void(0)"" onclick=""go('" & l.Home.Url & "')"">" & l.Home.Host & "</a></td>" &
                      "<td><img src=""images/pagerank" & l.Pr & ".gif""></td><td><span class=""greenalexa"">" & l.Alexa & "</span></td>" &
                      "<td><a href=""http://www.baidu.com/s?wd=site:" & l.Home.Host & """ title=""百度详细收录"" class=""green"">" & l.Count & "</a></td>" &
                      "<td><a href=""http://www.google.com/search?q=site:" & l.Home.Host & """ title=""GOOGLE详细收录""  class=""green"">" & l.Count & "</a></td>" &
                      "<td><a href=""http://cache.baidu.com/c?url=" & l.Home.Host & """ title=""百度快照"" class=""green"">" & l.Snap & "</a></td>" &
                      "<td><a href=""tencent://message/?uin=" & l.Qq & "&Site=zzzhu.net"">QQ</a></td></tr>")
        Next
        sb.Append("</table></body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ' jy.chinaz.com/?o=list&type=link&module={exchange,sell,buy}&page=N, utf-8: rows from 'width="140">'
    ' with title=, /?wd=HOST", images/pr0N.gif, class="lan">BAIDU<, Google收录：N<, td>Alexa排名：N<,
    ' lan" title="SNAPSHOT" (GetChinaZ).
    Private Shared Function MarketChinaz(req As Request, c As Corpus) As Reply
        Dim sb As New StringBuilder(Head("utf-8", "链接交易 - 站长之家"))
        sb.Append("<table class=""list"">")
        For Each l In Listings("jy.chinaz.com", MarketType(req.Param("module").ToLowerInvariant()), req.Num("page", 1), c)
            sb.Append("<tr><td width=""140""><a href=""" & l.Home.Url & """ title=""" & Esc(l.Name) & """ target=""_blank"">" & Esc(l.Name) & "</a></td>" &
                      "<td><a href=""http://seo.chinaz.com/?wd=" & l.Home.Host & """ target=""_blank"">" & l.Home.Host & "</a></td>" &
                      "<td><img src=""images/pr0" & l.Pr & ".gif""></td><td>百度收录：<a class=""lan"">" & l.Count & "</a></td>" &
                      "<td>Google收录：" & l.Count & "</td><td>Alexa排名：" & l.Alexa & "</td><td><span class=""lan"" title=""" & l.Snap & """>快照</span></td></tr>")
        Next
        sb.Append("</table></body></html>")
        Return Reply.Text(sb.ToString(), "utf-8")
    End Function

    ' www.ruuhu.com/{exchange,sell,buy}.asp?p=N, gb2312: rows from '<tr class="tr1" id="tr1' with title=,
    ' green"  >HOST<, /pagerankN.gif, then three class="green" cells (Baidu, Google, Alexa), alt="QQ:N"
    ' (GetIpLink).
    Private Shared Function MarketRuuhu(req As Request, c As Corpus) As Reply
        Dim sb As New StringBuilder(Head("gb2312", "链接交换 - ruuhu.com"))
        sb.Append("<table class=""list"">")
        Dim page = req.Num("p", 1), i = (Math.Max(1, page) - 1) * PerPage
        For Each l In Listings("www.ruuhu.com", MarketType(PageName(req)), page, c)
            i += 1
            sb.Append("<tr class=""tr1"" id=""tr1" & i & """><td><a href=""" & l.Home.Url & """ title=""" & Esc(l.Name) & """ target=""_blank"">" & Esc(l.Name) & "</a></td>" &
                      "<td class=""green""  >" & l.Home.Host & "</td><td><img src=""images/pagerank" & l.Pr & ".gif""></td>" &
                      "<td class=""green"">" & l.Count & "</td><td class=""green"">" & l.Count & "</td><td class=""green"">" & l.Alexa & "</td>" &
                      "<td><img src=""images/qq.gif"" alt=""QQ:" & l.Qq & """></td></tr>")
        Next
        sb.Append("</table></body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function
#End Region

#Region "Baidu buzz"
    ' top.baidu.com/buzz/NAME.html, gb2312: a category's words, most searched first. The time lists
    ' take the corpus pages' keywords by date (top10: a day, weekhotspot and shijian: 7 days,
    ' shijian_lastweek: 7-14 days ago, shijian_lastmonth: 14-31 days ago, shishuoxinchi: words on no
    ' page older than 7 days, top_keyword: all); any other name takes the keywords of the pages whose
    ' home record says "buzz: NAME". 今日搜索 is 100 a mention in the corpus, 七日累计 seven times that
    ' plus 100 a mention on pages of the last 7 days. 004 reads the word after '<td class="key">' and
    ' the figures between "></a></td>" and "<td><a" (MainForm.ListExport.vb Button50).
    Private Shared Function Buzz(name As String, c As Corpus) As Reply
        Dim today = DateTime.Today
        Dim pages = c.Pages.Where(Function(x) x.Kind <> "deleted" AndAlso x.Kind <> "ad").ToList()
        Dim within = Function(lo As Integer, hi As Integer) pages.Where(Function(x) x.Date >= today.AddDays(-hi) AndAlso x.Date < today.AddDays(1 - lo)).ToList()
        Dim chosen As List(Of Page)
        Select Case name
            Case "top10" : chosen = within(0, 1)
            Case "weekhotspot", "shijian" : chosen = within(0, 7)
            Case "shijian_lastweek" : chosen = within(8, 14)
            Case "shijian_lastmonth" : chosen = within(15, 31)
            Case "top_keyword", "shishuoxinchi" : chosen = pages
            Case Else
                chosen = pages.Where(Function(x) Homes(c).Any(Function(hp) hp.Host = x.Host AndAlso If(hp.Facts.ContainsKey("buzz"), hp.Facts("buzz"), New List(Of String)).Contains(name))).ToList()
        End Select
        Dim words = chosen.SelectMany(Function(x) x.Keywords).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
        If name = "shishuoxinchi" Then words = words.Where(Function(w) Not pages.Any(Function(x) x.Date < today.AddDays(-7) AndAlso x.Keywords.Contains(w))).ToList()
        Dim rows = words.Select(Function(w) New With {.Word = w, .Day = 100 * Mentions(w, c).Sum(Function(x) x.Value),
            .Week = 700 * Mentions(w, c).Sum(Function(x) x.Value) + 100 * Mentions(w, c).Where(Function(x) x.Key.Date >= today.AddDays(-7)).Sum(Function(x) x.Value)}).
            OrderByDescending(Function(x) x.Day).ThenBy(Function(x) x.Word, StringComparer.Ordinal).ToList()
        Dim sb As New StringBuilder(Head("gb2312", "百度风云榜 - " & Esc(name)))
        sb.Append("<table class=""list""><tr><th>排名</th><th>关键词</th><th>趋势</th><th>今日搜索</th><th>最近七日</th><th>相关链接</th></tr>")
        For i = 0 To rows.Count - 1
            Dim w = Uri.EscapeDataString(rows(i).Word)
            sb.Append("<tr><td class=""first"">" & (i + 1) & "</td><td class=""key""><a href=""http://www.baidu.com/s?wd=" & w & """ target=""_blank"">" & Esc(rows(i).Word) & "</a> " &
                      "<a href=""http://news.baidu.com/ns?word=" & w & """ target=""_blank""><img src=""http://top.baidu.com/img/news.gif""></a></td>" &
                      "<td class=""icon""><img src=""http://top.baidu.com/img/up.gif""></td><td>" & rows(i).Day & "</td><td>" & rows(i).Week & "</td>" &
                      "<td><a href=""http://news.baidu.com/ns?word=" & w & """>新闻</a></td></tr>")
        Next
        sb.Append("</table></body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function
#End Region

#Region "Site tools"
    ' The site tools read the facts on a site's home page record (ip, place, registrar, registrant,
    ' email, created, expires, dns; see Corpus.vb) and the corpus' pages and links.

    ' www.ip138.com/ips.asp?ip=SITE-OR-IP&action=2, gb2312: "<font color="blue">SITE >> IP</font>" and
    ' "<li>本站主数据：PLACE</li>" (003 Form1.WebmasterTools.vb Button15, Form1.SiteCheckup.vb BackgroundProcessCheck1). An IP
    ' is placed by the sites on it; an unknown site or IP gets the page without them.
    Private Shared Function Ip138(req As Request, c As Corpus) As Reply
        Dim q = Corpus.Bare(req.Param("ip")).Split("/"c)(0)
        Dim home = HomeOf(q, c)
        If home Is Nothing Then home = Homes(c).FirstOrDefault(Function(x) x.Fact("ip") = q)
        Dim sb As New StringBuilder(Head("gb2312", "IP查询(搜索IP地址的地理位置)"))
        sb.Append("<form action=""ips.asp""><input name=""ip"" value=""" & Esc(q) & """><input type=""hidden"" name=""action"" value=""2""><input type=""submit"" value=""查询""></form>")
        If home Is Nothing OrElse home.Fact("ip") = "" Then
            sb.Append("<h1><font color=""blue"">" & Esc(q) & "</font></h1><ul class=""ul1""><li>查询结果：无法解析此域名或IP地址</li></ul>")
        Else
            sb.Append("<h1><font color=""blue"">" & Esc(q) & " >> " & home.Fact("ip") & "</font></h1>")
            sb.Append("<ul class=""ul1""><li>本站主数据：" & Esc(home.Fact("place")) & "</li><li>参考数据一：" & Esc(home.Fact("place")) & "</li></ul>")
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ' tool.114la.com/whois/DOMAIN, utf-8: the record in <pre>...</pre> (003 Form1.WebmasterTools.vb Button14).
    Private Shared Function Whois(q As String, c As Corpus) As Reply
        Dim home = HomeOf(q, c)
        Dim domain = Corpus.Bare(q).Split("/"c)(0)
        If domain.StartsWith("www.") Then domain = domain.Substring(4)
        Dim sb As New StringBuilder(Head("utf-8", Esc(domain) & " whois查询"))
        sb.Append("<div class=""whois""><pre>")
        If home Is Nothing OrElse home.Fact("registrar") = "" Then
            sb.Append("No matching record.")
        Else
            sb.Append("Domain Name: " & domain & vbLf & "Registrant: " & Esc(home.Fact("registrant")) & vbLf &
                      "Registrant Contact Email: " & Esc(home.Fact("email")) & vbLf & "Sponsoring Registrar: " & Esc(home.Fact("registrar")) & vbLf)
            For Each ns In home.Fact("dns").Split(","c)
                If ns.Trim() <> "" Then sb.Append("Name Server: " & ns.Trim() & vbLf)
            Next
            sb.Append("Registration Date: " & home.Fact("created") & vbLf & "Expiration Date: " & home.Fact("expires"))
        End If
        sb.Append("</pre></div></body></html>")
        Return Reply.Text(sb.ToString(), "utf-8")
    End Function

    ' www.114best.com/ip/114.aspx?w=SITE-OR-IP, utf-8: the sites on the same IP in <div id="rl">, each
    ' "<span><a ...>SITE</a><br>PLACE<br></span>" (003 Form1.WebmasterTools.vb Button25 and SetAdvTj4).
    Private Shared Function SameIp(req As Request, c As Corpus) As Reply
        Dim q = Corpus.Bare(req.Param("w")).Split("/"c)(0)
        Dim home = HomeOf(q, c)
        Dim ip = If(home IsNot Nothing, home.Fact("ip"), q)
        Dim sb As New StringBuilder(Head("utf-8", "同IP站点查询 - " & Esc(q)))
        Dim same = If(ip = "", New List(Of Page), Homes(c).Where(Function(x) x.Fact("ip") = ip).ToList())
        sb.Append("<p class=""info"">" & Esc(q) & " 的IP：" & Esc(ip) & "，共有 " & same.Count & " 个站点</p><div id=""rl"">")
        For Each s In same
            sb.Append("<span><a href=""http://" & s.Host & "/"" target=""_blank"">" & s.Host & "</a><br>" & Esc(s.Fact("place")) & "<br></span>")
        Next
        sb.Append("</div></body></html>")
        Return Reply.Text(sb.ToString(), "utf-8")
    End Function

    ' tool.zbole.com/baidu/SITE/, utf-8: the words the site ranks for on Baidu (its pages' keywords,
    ' ranked by the Baidu stand-in's search, the first 50 results), between '<li class="l4b">网页标题</li>'
    ' and "<!--翻页-->", a row each: l1 the word (in a link), l3 its Baidu index, l4 the ranking page,
    ' l5 the rank (003 Form1.SiteCheckup.vb BackgroundProcessCheck4/SetAdvTj1).
    Private Shared Function Zbole(q As String, c As Corpus) As Reply
        Dim home = HomeOf(q, c)
        Dim sb As New StringBuilder(Head("utf-8", Esc(q) & "百度关键词排名"))
        sb.Append("<div class=""tit""><ul><li class=""l1b"">关键词</li><li class=""l3b"">百度指数</li><li class=""l4b"">网页标题</li><li class=""l5b"">排名</li></ul>")
        If home IsNot Nothing Then
            Dim words = c.Pages.Where(Function(x) x.Host = home.Host).SelectMany(Function(x) x.Keywords).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
            Dim rows As New List(Of String)
            For Each w In words
                Dim found = c.Search(w, {"page", "news", "blog", "question"}).Take(50).ToList()
                Dim i = found.FindIndex(Function(x) x.Host = home.Host)
                If i < 0 Then Continue For
                Dim index = 100 * Mentions(w, c).Sum(Function(x) x.Value)
                rows.Add("<ul><li class=""l1""><a href=""http://www.baidu.com/s?wd=" & Uri.EscapeDataString(w) & """ target=""_blank"">" & Esc(w) & "</a></li><li class=""l3"">" & index &
                         "</li><li class=""l4"">" & Esc(found(i).Title) & "</li><li class=""l5"">" & (i + 1) & "</li></ul>")
            Next
            sb.Append(String.Concat(rows))
        End If
        sb.Append("</div><!--翻页--><div class=""page"">共1页</div></body></html>")
        Return Reply.Text(sb.ToString(), "utf-8")
    End Function

    ' www.cnnic.cn/download/registar_list/{1,2,3,future1,future2}todayDel.txt, gb2312: the corpus'
    ' dropped domains on that list, each "[domain]" (003 Form1.WebmasterTools.vb Button16).
    Private Shared Function Deleted(p As String, c As Corpus) As Reply
        Dim list = p.Substring(p.LastIndexOf("/"c) + 1).Replace("todaydel.txt", "")
        Dim names = c.Pages.Where(Function(x) x.Kind = "deleted" AndAlso x.Fact("deleted").ToLowerInvariant() = list).
            Select(Function(x) "[" & If(x.Host.StartsWith("www."), x.Host.Substring(4), x.Host) & "]")
        Return Reply.Text(String.Concat(names), "gb2312", "text/plain")
    End Function

    ''' <summary>The home page record of a corpus site named by an address or domain, Nothing when none.</summary>
    Private Shared Function HomeOf(q As String, c As Corpus) As Page
        Dim host = SiteOf(q, c)
        Return If(host = "", Nothing, c.Find(host, "/"))
    End Function

    Private Shared Function Homes(c As Corpus) As List(Of Page)
        Return Sites(c).Select(Function(x) c.Find(x, "/")).Where(Function(x) x IsNot Nothing).ToList()
    End Function
#End Region

#Region "Baidu index"
    Private Shared ReadOnly AgeGroups As String() = {"19岁及以下", "20-29岁", "30-39岁", "40-49岁", "50岁及以上"}
    Private Shared ReadOnly JobGroups As String() = {"IT", "学生", "教育", "服务业", "制造业", "其他"}
    Private Shared ReadOnly EduGroups As String() = {"高中及以下", "大专", "本科", "硕士及以上"}

    ' index.baidu.com/main/word.php?word=W (gb2312). The index of a word is computed from its mentions in
    ' the corpus (titles, text, keywords): 月平均值 is 100 a mention, 昨日 adds 100 a mention on pages
    ' dated yesterday or today; each page mentioning it puts its mentions into one age, job and
    ' education group (by its address), shown as the bars' widths. 004 reads "月平均值：N<", "昨日：N<"
    ' (baiduindex.GetIndex), ".swf" (a word with an index, MainForm.InfoCheckers.vb) and per group ">年龄分布"/
    ' ">职业分布"/">学历分布" ... "</table>" with rows td class="no", <td>name<, tdkey">name<, "width:N%"
    ' (MainForm.IndexQuery.vb). A word without mentions gets the page without figures.
    Private Shared Function BaiduIndex(req As Request, c As Corpus) As Reply
        Dim w = req.Param("word").Trim()
        Dim sb As New StringBuilder(Head("gb2312", Esc(w) & "_百度指数"))
        sb.Append("<form action=""/main/word.php""><input name=""word"" value=""" & Esc(w) & """><input type=""submit"" value=""查看指数""></form>")
        Dim hits = If(w = "", New List(Of KeyValuePair(Of Page, Integer)), Mentions(w, c))
        Dim total = hits.Sum(Function(x) x.Value)
        If total = 0 Then
            sb.Append("<div class=""noresult"">抱歉，没有找到与""" & Esc(w) & """相关的指数数据。</div></body></html>")
            Return Reply.Text(sb.ToString(), "gb2312")
        End If
        Dim recent = hits.Where(Function(x) x.Key.Date >= DateTime.Today.AddDays(-1)).Sum(Function(x) x.Value)
        sb.Append("<div id=""flashbox""><embed src=""http://index.baidu.com/static/swf/trend.swf?word=" & Uri.EscapeDataString(w) & """ width=""900"" height=""300""></div>")
        sb.Append("<div class=""info""><span>月平均值：" & (100 * total).ToString("#,0", CultureInfo.InvariantCulture) & "</span> <span>昨日：" &
                  (100 * (total + recent)).ToString("#,0", CultureInfo.InvariantCulture) & "</span></div>")
        For Each g In {New With {.Name = "年龄分布", .Groups = AgeGroups}, New With {.Name = "职业分布", .Groups = JobGroups}, New With {.Name = "学历分布", .Groups = EduGroups}}
            Dim parts(g.Groups.Length - 1) As Integer
            For Each hp In hits
                parts(hp.Key.Url.Sum(Function(ch) AscW(ch)) Mod g.Groups.Length) += hp.Value
            Next
            sb.Append("<div class=""box""><h3>" & g.Name & "</h3><table class=""dist"">")
            For i = 0 To g.Groups.Length - 1
                sb.Append("<tr><td class=""no"">" & (i + 1) & "</td><td>" & g.Groups(i) & "</td><td class=""tdkey"">" & g.Groups(i) &
                          "</td><td><div class=""bar"" style=""width:" & (100 * parts(i) \ total) & "%""></div></td></tr>")
            Next
            sb.Append("</table></div>")
        Next
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ''' <summary>The corpus pages that mention a word (title, text, keywords; no case), with how often.</summary>
    Friend Shared Function Mentions(w As String, c As Corpus) As List(Of KeyValuePair(Of Page, Integer))
        Dim lw = w.ToLowerInvariant()
        Dim list As New List(Of KeyValuePair(Of Page, Integer))
        For Each p In c.Pages.Where(Function(x) x.Kind <> "deleted")
            Dim s = (p.Title & " " & p.Text & " " & String.Join(",", p.Keywords)).ToLowerInvariant()
            Dim n = 0, i = s.IndexOf(lw)
            While i >= 0
                n += 1
                i = s.IndexOf(lw, i + lw.Length)
            End While
            If n > 0 Then list.Add(New KeyValuePair(Of Page, Integer)(p, n))
        Next
        Return list
    End Function
#End Region

#Region "Ranks"
    ' The figures come from the corpus' links: a page's PageRank is the number of pages of other sites
    ' that link to it (nofollow left out), at most 10; a site's weight is its own pages plus the pages of
    ' other sites linking anywhere on it, and its Alexa rank falls with the square of that weight, its
    ' Sogou rank (0-100) rises ten a unit, its chinarank is its place among the corpus' sites by weight.

    ' toolbarqueries.google.com/tbr?...&features=Rank&q=info:URL (and www.google.com/search?client=
    ' navclient-auto...), a line "Rank_1:D:N" (D digits; 004 PR.vb GetPageRank); nothing for an unknown page.
    Private Shared Function PageRank(req As Request, c As Corpus) As Reply
        Dim q = req.Param("q")
        If q.ToLowerInvariant().StartsWith("info:") Then q = q.Substring(5)
        Dim target = Corpus.Bare(q)
        If target = "" OrElse Not c.Pages.Any(Function(x) x.Kind <> "deleted" AndAlso (Corpus.Bare(x.Url) = target Or x.Host = target)) Then Return Reply.Text("", "us-ascii", "text/plain")
        Dim n = LinkCount(target, c)
        Return Reply.Text("Rank_1:" & n.ToString().Length & ":" & n & vbLf, "us-ascii", "text/plain")
    End Function

    ' POST alexa.cn/api.php, body url=SITE: "RANK*SITE*DAY" ("-" for a site the corpus lacks), gb2312
    ' (CSeo.GetAlexa: Split(s, "*")(0)).
    Private Shared Function AlexaApi(req As Request, c As Corpus) As Reply
        Dim host = SiteOf(req.Param("url"), c)
        Dim rank = If(host = "", "-", Alexa(host, c).ToString())
        Return Reply.Text(rank & "*" & If(host = "", req.Param("url"), host) & "*" & DateTime.Today.ToString("yyyy-MM-dd"), "gb2312", "text/plain")
    End Function

    ' data.alexa.com/data/...&url=SITE: the XML with <POPULARITY URL="site/" TEXT="RANK"/> (CSeo.GetAlexa1:
    ' the first " TEXT="...").
    Private Shared Function AlexaData(req As Request, c As Corpus) As Reply
        Dim host = SiteOf(req.Param("url"), c)
        Dim sb As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<ALEXA VER=""0.9"" URL=""" & Esc(If(host = "", req.Param("url"), host)) & "/"" HOME=""0"" AID=""="">")
        If host <> "" Then sb.Append("<SD><POPULARITY URL=""" & host & "/"" TEXT=""" & Alexa(host, c) & """/></SD>")
        sb.Append("</ALEXA>")
        Return Reply.Text(sb.ToString(), "utf-8", "text/xml")
    End Function

    ' rank.ie.sogou.com/sogourank.php?ur=SITE: "sogourank=N" (CSeo.GetSogouRank: Split(s, "=")(1)).
    Private Shared Function SogouRank(req As Request, c As Corpus) As Reply
        Dim host = SiteOf(req.Param("ur"), c)
        Return Reply.Text("sogourank=" & If(host = "", 0, Math.Min(100, 10 * Weight(host, c))), "gb2312", "text/plain")
    End Function

    ' www.chinarank.org.cn/overview/Info.do?url=SITE, gb2312: "当前排名：</span><span class="rank_font_y2">N<"
    ' (CSeo.GetCnRank); a site the corpus lacks gets the page without a rank.
    Private Shared Function ChinaRank(req As Request, c As Corpus) As Reply
        Dim host = SiteOf(req.Param("url"), c)
        Dim sb As New StringBuilder(Head("gb2312", "ChinaRank - " & Esc(req.Param("url"))))
        If host = "" Then
            sb.Append("<div class=""err"">没有该网站的排名数据。</div>")
        Else
            Dim order = Sites(c).OrderByDescending(Function(x) Weight(x, c)).ThenBy(Function(x) x, StringComparer.Ordinal).ToList()
            sb.Append("<div class=""overview""><span class=""rank_title"">" & host & "</span><br><span>当前排名：</span><span class=""rank_font_y2"">" & (order.IndexOf(host) + 1) & "</span></div>")
        End If
        sb.Append("</body></html>")
        Return Reply.Text(sb.ToString(), "gb2312")
    End Function

    ''' <summary>A page's PageRank: the pages of other sites linking to it (nofollow left out), at most 10.</summary>
    Private Shared Function LinkCount(target As String, c As Corpus) As Integer
        Dim host = target.Split("/"c)(0)
        Return Math.Min(10, c.Pages.Where(Function(x) x.Kind <> "ad" AndAlso x.Host <> host AndAlso x.Links.Any(Function(l) Not l.Nofollow AndAlso Corpus.Bare(l.Url) = target)).Count())
    End Function

    Private Shared Function Alexa(host As String, c As Corpus) As Integer
        Dim w = Weight(host, c)
        Return 20000000 \ (w * w)
    End Function

    ''' <summary>A site's own pages plus the pages of other sites that link anywhere on it (at least 1).</summary>
    Private Shared Function Weight(host As String, c As Corpus) As Integer
        Dim own = c.Pages.Where(Function(x) x.Host = host AndAlso x.Kind <> "deleted").Count()
        Dim inbound = c.Pages.Where(Function(x) x.Kind <> "ad" AndAlso x.Host <> host AndAlso x.Links.Any(Function(l) Corpus.Bare(l.Url).Split("/"c)(0) = host)).Count()
        Return Math.Max(1, own + inbound)
    End Function
#End Region

#Region "Helpers"
    ''' <summary>The corpus sites' hosts (the hosts with pages of their own).</summary>
    Private Shared Function Sites(c As Corpus) As List(Of String)
        Return c.Pages.Where(Function(x) x.Kind = "page").Select(Function(x) x.Host).Distinct().ToList()
    End Function

    ''' <summary>The corpus host that an address or domain names (with or without "www."), "" when none.</summary>
    Private Shared Function SiteOf(q As String, c As Corpus) As String
        Dim h = Corpus.Bare(q).Split("/"c)(0)
        If h = "" Then Return ""
        For Each cand In {h, "www." & h}
            Dim x = cand
            If c.Pages.Any(Function(p) p.Host = x AndAlso p.Kind <> "deleted") Then Return x
        Next
        Return ""
    End Function

    Private Shared Function Head(charset As String, title As String) As String
        Return "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=" & charset & """><title>" & title & "</title></head><body>"
    End Function

    Private Shared Function Esc(s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
    End Function
#End Region

#Region "Licence"
    ' The licence servers: 003 (Form1.Login.vb checkhtmlogin) reads a date as success and "no" as a wrong
    ' name or password; 004 (BaseFun.checkhtmlogin) and 005 (Form1.LinkMarkets.vb checkhtmlogin) read an answer
    ' without "expdate=" as a refusal. No licence exists here, so every login is refused.
    Private Shared Function Refuse() As Reply
        Return Reply.Text("no", "gb2312", "text/plain")
    End Function
#End Region
End Class
