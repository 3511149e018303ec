' Stand-in for the web (stubs/web): the services other than search that the programs ask, each page
' computed from the corpus and the request (nothing canned), in the markup and charset that its
' caller's parser reads (shared/notes/hosts.md 1.2; the code is the authority): the vendor's licence
' checks (which always refuse) and the rank services (PageRank, Alexa, Sogou rank, chinarank). A
' service is one Case line in Answer and one function here.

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
        End Select
        Return Nothing
    End Function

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
        Dim host = target.Split("/"c)(0)
        Dim n = Math.Min(10, c.Pages.Where(Function(x) x.Kind <> "ad" AndAlso x.Host <> host AndAlso x.Links.Any(Function(l) Not l.Nofollow AndAlso Corpus.Bare(l.Url) = target)).Count())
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
    ' The licence servers: 003 (Form1.10.vb checkhtmlogin) reads a date as success and "no" as a wrong
    ' name or password; 004 (BaseFun.checkhtmlogin) and 005 (Form1.14.vb checkhtmlogin) read an answer
    ' without "expdate=" as a refusal. No licence exists here, so every login is refused.
    Private Shared Function Refuse() As Reply
        Return Reply.Text("no", "gb2312", "text/plain")
    End Function
#End Region
End Class
