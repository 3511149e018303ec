' Stand-in for the web (stubs/web): the corpus of pages that the server answers from.
' Every *.txt file in the corpus folder (UTF-8) holds records of "name: value" lines; a record
' starts at its "url:" line, "#" starts a comment. Names:
'   url       the page's address (http://host/path)
'   title     its title
'   date      yyyy-MM-dd [HH:mm], or "today" / "today-N" / "today+N" [HH:mm] (days from the server's start)
'   kind      page (default), news, blog, question (a Zhidao question), ad (shown only as a Baidu ad)
'             or deleted (a dropped domain: no pages)
'   source    the news source shown by news search
'   charset   the page's own charset (default gb2312)
'   keywords  comma-separated; meta keywords of the page and the words related searches draw on
'   link      URL | anchor text [| nofollow]   (one line per outbound link)
'   text      a paragraph (one line per paragraph)
'   answer    the best answer of a question page
' Any other name is a fact about the site, kept by name (a name may repeat), and read by the site
' tools (Services.vb) on the site's home page record: ip, place, registrar, registrant, email,
' created, expires, dns, market (a link-market listing: "HOST TYPE | QQ"), buzz (the Baidu buzz
' category its pages' keywords are listed in); and on a dropped domain's record, deleted (the CNNIC
' list it is on: 1, 2, 3, future1 or future2).
Public Class Page
    Public Url As String
    Public Host As String
    Public Path As String
    Public Title As String = ""
    Public [Date] As DateTime = DateTime.Today
    Public Kind As String = "page"
    Public Source As String = ""
    Public Charset As String = "gb2312"
    Public Keywords As New List(Of String)
    Public Links As New List(Of PageLink)
    Public Paras As New List(Of String)
    Public Answer As String = ""
    Public Facts As New Dictionary(Of String, List(Of String))

    ''' <summary>The first value of a fact, "" when the record has none.</summary>
    Public Function Fact(name As String) As String
        Return If(Facts.ContainsKey(name), Facts(name)(0), "")
    End Function

    Public ReadOnly Property Text As String
        Get
            Return String.Join(" ", Paras)
        End Get
    End Property
End Class

Public Class PageLink
    Public Url As String
    Public Anchor As String
    Public Nofollow As Boolean
End Class

Public Class Corpus
    Public Pages As New List(Of Page)

    Public Shared Function Load(dir As String) As Corpus
        Dim c As New Corpus
        If Not Directory.Exists(dir) Then Return c
        For Each f In Directory.GetFiles(dir, "*.txt").OrderBy(Function(x) x, StringComparer.Ordinal)
            Dim p As Page = Nothing
            For Each raw In File.ReadAllLines(f, Encoding.UTF8)
                Dim line = raw.Trim()
                If line = "" Or line.StartsWith("#") Then Continue For
                Dim k = line.IndexOf(":"c)
                If k < 0 Then Continue For
                Dim name = line.Substring(0, k).Trim().ToLowerInvariant()
                Dim value = line.Substring(k + 1).Trim()
                If name = "url" Then
                    p = New Page With {.Url = value}
                    Dim u As New Uri(value)
                    p.Host = u.Host.ToLowerInvariant()
                    p.Path = u.AbsolutePath
                    c.Pages.Add(p)
                    Continue For
                End If
                If p Is Nothing Then Continue For
                Select Case name
                    Case "title" : p.Title = value
                    Case "date" : p.Date = ParseDate(value)
                    Case "kind" : p.Kind = value.ToLowerInvariant()
                    Case "source" : p.Source = value
                    Case "charset" : p.Charset = value.ToLowerInvariant()
                    Case "keywords"
                        For Each w In value.Split(","c)
                            If w.Trim() <> "" Then p.Keywords.Add(w.Trim())
                        Next
                    Case "link"
                        Dim parts = value.Split("|"c)
                        Dim l As New PageLink With {.Url = parts(0).Trim(), .Anchor = If(parts.Length > 1, parts(1).Trim(), "")}
                        l.Nofollow = parts.Length > 2 AndAlso parts(2).Trim().ToLowerInvariant() = "nofollow"
                        p.Links.Add(l)
                    Case "text" : p.Paras.Add(value)
                    Case "answer" : p.Answer = value
                    Case Else
                        If Not p.Facts.ContainsKey(name) Then p.Facts(name) = New List(Of String)
                        p.Facts(name).Add(value)
                End Select
            Next
        Next
        Return c
    End Function

    Private Shared Function ParseDate(v As String) As DateTime
        Dim parts = v.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim d As DateTime
        If parts(0).ToLowerInvariant().StartsWith("today") Then
            d = DateTime.Today
            Dim rest = parts(0).Substring(5)
            If rest <> "" Then d = d.AddDays(CInt(rest))
        Else
            d = DateTime.ParseExact(parts(0), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
        End If
        If parts.Length > 1 Then d = d.Add(TimeSpan.Parse(parts(1), Globalization.CultureInfo.InvariantCulture))
        Return d
    End Function

    ''' <summary>The page at this address (host and path compared without case, a final "/" ignored).</summary>
    Public Function Find(host As String, path As String) As Page
        Dim want = Trim(path)
        For Each p In Pages
            If p.Kind <> "deleted" AndAlso p.Host = host AndAlso String.Equals(Trim(p.Path), want, StringComparison.OrdinalIgnoreCase) Then Return p
        Next
        Return Nothing
    End Function

    Private Shared Function Trim(path As String) As String
        If path.Length > 1 AndAlso path.EndsWith("/") Then Return path.TrimEnd("/"c)
        Return path
    End Function

    Public Function HasHost(host As String) As Boolean
        Return Pages.Any(Function(p) p.Host = host)
    End Function

    ''' <summary>
    ''' The pages a query finds, best first. The query holds plain terms (each must be in the title,
    ''' the text or the address) and the operators site:X (pages of host X or its subdomains, or under
    ''' the address X), domain:X (pages that name X in their text or links) and link:X (pages of other
    ''' sites that link to X). kinds limits the kinds of page; days > 0 keeps pages dated within that
    ''' many days.
    ''' </summary>
    Public Function Search(query As String, kinds As String(), Optional days As Integer = 0) As List(Of Page)
        Dim terms As New List(Of String)
        Dim site = "", domain = "", link = ""
        For Each t In Words(query)
            Dim lt = t.ToLowerInvariant()
            If lt.StartsWith("site:") Then
                site = Bare(lt.Substring(5))
            ElseIf lt.StartsWith("domain:") Then
                domain = Bare(lt.Substring(7))
            ElseIf lt.StartsWith("link:") Then
                link = Bare(lt.Substring(5))
            Else
                terms.Add(lt)
            End If
        Next
        Dim found As New List(Of KeyValuePair(Of Integer, Page))
        For Each p In Pages
            If Not kinds.Contains(p.Kind) Then Continue For
            If days > 0 AndAlso p.Date < DateTime.Today.AddDays(-days) Then Continue For
            Dim addr = Bare(p.Url)
            If site <> "" Then
                If site.Contains("/") Then
                    If Not addr.StartsWith(site) Then Continue For
                ElseIf Not (p.Host = site OrElse p.Host.EndsWith("." & site)) Then
                    Continue For
                End If
            End If
            If domain <> "" Then
                Dim all = (p.Title & " " & p.Text & " " & String.Join(" ", p.Links.Select(Function(l) l.Url))).ToLowerInvariant()
                If Not all.Contains(domain) Then Continue For
            End If
            If link <> "" Then
                Dim lh = link.Split("/"c)(0)
                If p.Host = lh OrElse p.Host.EndsWith("." & lh) Then Continue For
                If Not p.Links.Any(Function(l) Bare(l.Url).Contains(link)) Then Continue For
            End If
            Dim title = p.Title.ToLowerInvariant(), text = p.Text.ToLowerInvariant()
            Dim score = 0, ok = True
            For Each t In terms
                Dim inTitle = title.Contains(t), inText = text.Contains(t), inUrl = addr.Contains(t)
                If Not (inTitle Or inText Or inUrl) Then ok = False : Exit For
                score += If(inTitle, 10, 0) + If(inUrl, 5, 0) + Math.Min(10, Count(text, t))
            Next
            If ok Then found.Add(New KeyValuePair(Of Integer, Page)(score, p))
        Next
        ' A stable sort: equal scores keep the corpus order.
        Return found.Select(Function(kv, i) New With {kv.Key, kv.Value, i}).
            OrderByDescending(Function(x) x.Key).ThenBy(Function(x) x.i).Select(Function(x) x.Value).ToList()
    End Function

    ''' <summary>Related searches: corpus keywords that contain the query, the query itself left out.</summary>
    Public Function Related(query As String) As List(Of String)
        Dim q = query.Trim().ToLowerInvariant()
        Dim list As New List(Of String)
        If q = "" OrElse q.Contains(":") Then Return list
        For Each p In Pages
            For Each k In p.Keywords
                Dim lk = k.ToLowerInvariant()
                If lk.Contains(q) AndAlso lk <> q AndAlso Not list.Any(Function(x) x.ToLowerInvariant() = lk) Then list.Add(k)
            Next
        Next
        Return list.Take(10).ToList()
    End Function

    ''' <summary>The plain terms of a query, operators left out.</summary>
    Public Shared Function Terms(query As String) As List(Of String)
        Return Words(query).Where(Function(t) Not t.Contains(":")).ToList()
    End Function

    Private Shared Function Words(query As String) As String()
        Return query.Replace(ChrW(&H3000), " ").Replace("""", " ").Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>An address without its scheme and final "/", in lower case.</summary>
    Public Shared Function Bare(url As String) As String
        Dim s = url.Trim().ToLowerInvariant()
        If s.StartsWith("http://") Then s = s.Substring(7)
        Return s.TrimEnd("/"c)
    End Function

    Private Shared Function Count(s As String, t As String) As Integer
        Dim n = 0, i = s.IndexOf(t)
        While i >= 0
            n += 1
            i = s.IndexOf(t, i + t.Length)
        End While
        Return n
    End Function
End Class
