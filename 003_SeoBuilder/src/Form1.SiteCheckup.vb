' Runs website checkups for the address typed into the form and shows the results in ListViews.
' Button19 starts three worker threads for the basic check (server IP and location, response
' headers, title/keywords/description, rank figures and index counts), and Button22 starts workers
' for the advanced check (indexed pages, link partners and same-IP sites). Each worker gets its
' data from CSeo, PR, Links or a fetched page and passes plain strings to a SetXxx method. When
' that method is called off the UI thread, it calls itself again on the form thread through Invoke
' before it changes any control. Workers set the tjok and gjok flags when they finish, and the
' link-check worker fills ListView21 in two steps (SetCheck0, then SetCheck1).
Imports LinkBase
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim chkurl As String
    ''' <summary>
    ''' Button19 sets this to True and Button22 sets gjtj_doing to True; neither method sets them
    ''' back to False.
    ''' </summary>
    Dim jbtj_doing As Boolean
    Dim gjtj_doing As Boolean
    ''' <summary>
    ''' Both checks share these thread fields: Button19 uses t1 to t3, and Button22 reuses t1, t3
    ''' and t4, so starting one check replaces the other's references. Button20 aborts whatever each
    ''' field currently holds.
    ''' </summary>
    Dim t1 As Thread
    Dim t2 As Thread
    Dim t3 As Thread
    Dim t4 As Thread
    ''' <summary>
    ''' Completion flags for the advanced check: SetAdvTj1 sets gjok1, BackgroundProcessCheck6 sets
    ''' gjok2 and BackgroundProcessCheck8 sets gjok3.
    ''' </summary>
    Dim gjok1, gjok2, gjok3 As Boolean

    Private Sub SetAdvTj1(ByVal v0 As String)
        ' Each failing statement is skipped and the next one runs, so a bad fragment gives partial
        ' rows instead of an exception; the other methods here that use On Error Resume Next
        ' behave the same way.
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim stcb As New SetTextDelegate(AddressOf SetAdvTj1)
            Me.Invoke(stcb, New Object() {v0})
        Else
            Dim sarr As Object, ivtmp As String, ivtmp1 As String
            ' Each record starts after a class="l1"> marker, so element 0 is the text before the
            ' first record and the loop starts at 1. For example, three markers give four elements
            ' and rows for indexes 1 to 3.
            sarr = Split(v0, "class=""l1"">")
            For ii As Integer = 1 To UBound(sarr)
                If sarr(ii) <> "" Then
                    ' The row text is the record's first text between a closing quote-bracket and
                    ' the next tag.
                    ListView9.Items.Add(GetMemo(sarr(ii), """>", "<"))
                    ListView9.Items(ListView9.Items.Count - 1).SubItems.Add(GetMemo(sarr(ii), "l5"">", "<"))
                    ivtmp = GetMemo(sarr(ii), "l3"">", "<")
                    ListView9.Items(ListView9.Items.Count - 1).SubItems.Add(ivtmp)
                    ' Finds the text that follows the l3 value's closing </li> up to the next
                    ' "/li>", and the next line takes that element's inner text.
                    ivtmp1 = GetMemo(sarr(ii), ivtmp & "</li>", "/li>")
                    ListView9.Items(ListView9.Items.Count - 1).SubItems.Add(GetMemo(ivtmp1, ">", "<"))
                    ' The l5 value is added again here, so the second and fifth columns hold the
                    ' same text.
                    ListView9.Items(ListView9.Items.Count - 1).SubItems.Add(GetMemo(sarr(ii), "l5"">", "<"))
                End If
            Next
            gjok1 = True
        End If
    End Sub

    Private Sub SetBaseTj3(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String, ByVal v7 As String, ByVal v8 As String, ByVal v9 As String, ByVal v10 As String, ByVal v11 As String, ByVal v12 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim stcb As New SetTextDelegate3(AddressOf SetBaseTj3)
            Me.Invoke(stcb, New Object() {v0, v1, v2, v3, v4, v5, v6, v7, v8, v9, v10, v11, v12})
        Else
            ' Rows are addressed by the fixed indexes 0 to 2, so the list must be empty first;
            ' Button19 clears it before the worker starts.
            ListView15.Items.Add("百度")
            ListView15.Items.Add("谷歌")
            ListView15.Items.Add("雅虎")
            ' Baidu row: site count, link count, snapshot. The Google and Yahoo rows get "-" in
            ' the snapshot column.
            ListView15.Items(0).SubItems.Add(v0)
            ListView15.Items(0).SubItems.Add(v1)
            ListView15.Items(0).SubItems.Add(v2)
            ListView15.Items(1).SubItems.Add(v3)
            ListView15.Items(1).SubItems.Add(v4)
            ListView15.Items(1).SubItems.Add("-")
            ListView15.Items(2).SubItems.Add(v5)
            ListView15.Items(2).SubItems.Add(v6)
            ListView15.Items(2).SubItems.Add("-")

            ' Each search engine row shows its site count followed by the three time-window counts
            ' that BackgroundProcessCheck3 passes in v7 to v12.
            ListView17.Items.Add("百度")
            ListView17.Items.Add("谷歌")
            ListView17.Items(0).SubItems.Add(v0)
            ListView17.Items(0).SubItems.Add(v7)
            ListView17.Items(0).SubItems.Add(v8)
            ListView17.Items(0).SubItems.Add(v9)
            ListView17.Items(1).SubItems.Add(v3)
            ListView17.Items(1).SubItems.Add(v10)
            ListView17.Items(1).SubItems.Add(v11)
            ListView17.Items(1).SubItems.Add(v12)

        End If
    End Sub

    '' ''添加基本数据信息进表格
    Private Sub SetBaseTj2(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim stcb As New SetTextDelegate2(AddressOf SetBaseTj2)
            Me.Invoke(stcb, New Object() {v0, v1, v2, v3})
        Else
            ' Four fixed rows with one value each, filled by index; this works only because
            ' Button19 clears ListView16 first.
            ListView16.Items.Add("GooglePR")
            ListView16.Items.Add("Alexa排名")
            ListView16.Items.Add("SogouRank")
            ListView16.Items.Add("中国网站排名")
            ListView16.Items(0).SubItems.Add(v0)
            ListView16.Items(1).SubItems.Add(v1)
            ListView16.Items(2).SubItems.Add(v2)
            ListView16.Items(3).SubItems.Add(v3)
        End If
    End Sub

    '' ''添加基本数据信息进表格
    Private Sub SetBaseTj1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As Dictionary(Of String, String), ByVal v3 As String, ByVal v4 As String, ByVal v5 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim stcb As New SetTextDelegate0(AddressOf SetBaseTj1)
            Me.Invoke(stcb, New Object() {v0, v1, v2, v3, v4, v5})
        Else

            ListView6.Items.Add("网站所在服务器IP")
            ListView6.Items(ListView6.Items.Count - 1).SubItems.Add(v0)
            ListView6.Items.Add("IP定位")
            ListView6.Items(ListView6.Items.Count - 1).SubItems.Add(v1)
            ListView6.Items.Add("网页大小")
            ' v2 holds the response headers. If a key is missing, Dictionary.Item throws and On
            ' Error Resume Next skips only that Add, so the row stays without a value.
            ListView6.Items(ListView6.Items.Count - 1).SubItems.Add(v2.Item("Content-Length"))
            ListView6.Items.Add("网页类型")
            ListView6.Items(ListView6.Items.Count - 1).SubItems.Add(v2.Item("Content-Type"))
            ListView6.Items.Add("网页最后更新时间")
            ListView6.Items(ListView6.Items.Count - 1).SubItems.Add(v2.Item("Last-Modified"))
            ListView6.Items.Add("网页服务器类型")
            ListView6.Items(ListView6.Items.Count - 1).SubItems.Add(v2.Item("Server"))

            ' Each meta row shows the text, getsize's result for it and a fixed limit string to
            ' compare against.
            ListView7.Items.Add("Title")
            ListView7.Items(0).SubItems.Add(v3)
            ListView7.Items(0).SubItems.Add(getsize(v3))
            ListView7.Items(0).SubItems.Add("<=80")
            ListView7.Items.Add("Keywords")
            ListView7.Items(1).SubItems.Add(v4)
            ListView7.Items(1).SubItems.Add(getsize(v4))
            ListView7.Items(1).SubItems.Add("<=100")
            ListView7.Items.Add("Descriptions")
            ListView7.Items(2).SubItems.Add(v5)
            ListView7.Items(2).SubItems.Add(getsize(v5))
            ListView7.Items(2).SubItems.Add("<=200")
        End If
    End Sub
    ' Started by SetAdvTj4 with the checked site once list2 holds the same-IP sites.
    Private Sub RunCheck8(ByVal chkurl As Object)
        ' Takes Object so it fits a parameterized thread start; the value is converted to String
        ' when it is passed on.
        BackgroundProcessCheck8(chkurl)
    End Sub
    Private Sub BackgroundProcessCheck8(ByVal chkurl As String)
        Dim s As New CSeo, ss1, ss2, ss3 As String
        ' The index ii goes to SetAdvTj5 with each same-IP site's Baidu and Google site counts, so
        ' results land in the row that matches list2's order.
        For ii As Integer = 0 To list2.Count - 1
            ss1 = list2(ii)
            ss2 = s.GetBaidu(ss1, "site", 0)
            ss3 = s.GetGoogle(ss1, "site")
            SetAdvTj5(ii, ss2, ss3)
        Next
        gjok3 = True
    End Sub
    Private Sub BackgroundProcessCheck7(ByVal chkurl As String)
        Dim s0, s1 As String
        ' Asks an IP lookup page which sites share the host's IP. The div with id rl is handed to
        ' SetAdvTj4, which starts RunCheck8.
        s0 = "http://www.114best.com/ip/114.aspx?w=" & chkurl
        s1 = GetHttpPage(s0, "utf-8", 10)
        SetAdvTj4(GetMemo(s1, "<div id=""rl"">", "</div>"))

    End Sub
    Private Sub BackgroundProcessCheck6(ByVal chkurl As String)
        On Error Resume Next
        Dim s11 As Links
        Dim s As New CSeo
        Dim vurl As String, vr, va, vb, vbs, vg As String, pr As New PR()
        Dim max As Integer
        max = 0
        Dim rr As String

        s11 = New Links
        ' list1 holds the link partners that Button22 copied from ListView10; max is 0, so every
        ' entry is checked.
        For ii As Integer = max To list1.Count - 1
            vurl = list1(ii)
            vr = pr.GetPageRank(vurl, 0)
            va = s.GetAlexa(vurl)
            vb = s.GetBaidu(vurl, "site", 0)
            vbs = s.GetBaiduSnap(vurl)
            vg = s.GetGoogle(vurl, "site")
            ' One Links object is reused for every partner, so Url and TryTime are set again
            ' before each CheckLinkDetail.
            s11.Url = chkurl
            s11.TryTime = 10
            s11.CheckLinkDetail(vurl)
            ' The result has three outcomes: the partner page failed to load (linkerr), a link
            ' back to chkurl was found (linkpos above 0), or no link was found.
            If s11.linkerr Then
                rr = "友链网站暂无法访问"
            Else
                If s11.linkpos > 0 Then
                    rr = "发现本站链接"
                Else
                    rr = "未发现本站链接"
                End If
            End If
            SetAdvTj3(ii, vr, va, vb, vbs, vg, rr)
        Next

        gjok2 = True

    End Sub
    Private Sub BackgroundProcessCheck4(ByVal chkurl As String)
        On Error Resume Next
        Dim s1, ss1(), ss2, ss3 As String
        ss1 = Split(chkurl, ".")

        ' Fetches an index listing for the host and keeps the part between the page-title header
        ' item and the paging comment; SetAdvTj1 parses that part into rows.
        ss2 = "http://tool.zbole.com/baidu/" & chkurl & "/"
        ss3 = GetHttpPage(ss2, "utf-8", 10)
        s1 = GetMemo(ss3, "<li class=""l4b"">网页标题</li>", "<!--翻页-->")
        SetAdvTj1(s1)
    End Sub
    Private Sub BackgroundProcessCheck3(ByVal chkurl As String)
        On Error Resume Next
        Dim s As New CSeo
        Dim v1, va, vbs, vg, vga As String, v2, vy As String
        Dim vb1, vb2, vb3, vg1, vg2, vg3 As String
        Dim pr As New PR()

        ' These lookups run one after another on this thread, so the table appears only after all
        ' thirteen have returned.
        v1 = s.GetBaidu(chkurl, "site", 0)
        va = s.GetBaidu(chkurl, "link", 0)
        vbs = s.GetBaiduSnap(chkurl.Trim)
        vg = s.GetGoogle(chkurl, "site")
        vga = s.GetGoogle(chkurl, "link")
        v2 = s.GetYahoo(chkurl, "site")
        vy = s.GetYahoo(chkurl, "link")

        ' Baidu index counts for the last 7, 30 and 365 days; GetGoogleZd below takes week, month
        ' and year as "w", "m" and "y".
        vb1 = s.GetBaidu(chkurl, "zd", 7)
        vb2 = s.GetBaidu(chkurl, "zd", 30)
        vb3 = s.GetBaidu(chkurl, "zd", 365)

        vg1 = s.GetGoogleZd(chkurl, "w")
        vg2 = s.GetGoogleZd(chkurl, "m")
        vg3 = s.GetGoogleZd(chkurl, "y")
        ' The argument order matters: v1 to v2 and vy fill ListView15, and the Baidu and Google
        ' site counts plus the six time-window values fill ListView17.
        SetBaseTj3(v1, va, vbs, vg, vga, v2, vy, vb1, vb2, vb3, vg1, vg2, vg3)
        tjok3 = True
    End Sub

    Private Sub BackgroundProcessCheck2(ByVal chkurl As String)
        On Error Resume Next
        Dim s As New CSeo
        Dim vr, va, vsg, vcn As String
        Dim pr As New PR()
        vr = pr.GetPageRank(chkurl, -1)
        va = s.GetAlexa(chkurl)
        ' Alexa returns "0" or "-" when it has nothing, and the table shows "No Data" instead.
        If va = "0" Or va = "-" Then va = "No Data"
        vsg = s.GetSogouRank(chkurl)
        vcn = "0"
        If vcn = "0" Then vcn = "No Data"
        SetBaseTj2(vr, va, vsg, vcn)
        tjok2 = True

    End Sub
    Private Sub BackgroundProcessCheck1(ByVal chkurl As String)
        On Error Resume Next
        Dim s As String, s1 As String, s2 As New Links, ss As String, s3 As Dictionary(Of String, String), ss1 As String
        Dim keyw As String, descr As String, t As String, t1 As String, sva As String
        ' The IP lookup page is decoded as gb2312. The server IP is the text after " >> " up to
        ' "</font", and the location comes from the main-data list item.
        s1 = "http://www.ip138.com/ips.asp?ip=" & chkurl & "&action=2"
        s = GetHttpPage(s1, "gb2312", 10)

        ss = GetMemo(s, " >> ", "</font")
        sva = GetMemo(s, "<li>本站主数据：", "</li>")

        ' The same Links object fetches the site itself; its linkheader is read only after this
        ' fetch, so it holds this response's headers.
        s = s2.GetHttpPage(chkurl, "")
        ' Title, keywords and description are all taken from a lowercased copy, so the table shows
        ' them in lower case.
        ss1 = GetMemo(LCase(s), "<title>", "</title>")

        t = GetMemo(LCase(s), "<head>", "</head>")
        ' Quotes are removed so both quoted and unquoted attributes match. For example, <meta
        ' name="keywords" content="a,b"> becomes <meta name=keywords content=a,b>, and the text
        ' after content= gives "a,b".
        s = Replace(s, """", "")
        If InStr(LCase(s), "<meta name=keywords") <> 0 Then
            keyw = GetMemo(LCase(s), "<meta name=keywords", ">")
            keyw = Trim(Split(keyw, "content=")(1))
        Else
            t1 = GetMemo(LCase(t), "<meta content=", "name=keywords")
            If InStr(t1, "content=") <> 0 Then
                keyw = Trim(Split(t1, "content=")(1))
            Else
                keyw = Trim(t1)
            End If
        End If
        If InStr(LCase(s), "<meta name=description") <> 0 Then
            descr = GetMemo(LCase(s), "<meta name=description", ">")
            descr = Trim(Split(descr, "content=")(1))
        Else
            t1 = GetMemo(LCase(t), "<meta content=", "name=description")
            If InStr(t1, "content=") <> 0 Then
                descr = Trim(Split(t1, "content=")(1))
            Else
                descr = Trim(t1)
            End If
        End If

        s3 = s2.linkheader
        SetBaseTj1(ss, sva, s3, ss1, keyw, descr)
        tjok1 = True
    End Sub
    Private Sub SetAlexa(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim stcb As New SetTextDelegate1(AddressOf SetAlexa)
            Me.Invoke(stcb, New Object() {v0, v1, v2})
        Else
            For ii As Integer = 0 To ListView8.Items.Count - 1
                ' Adds two columns to the first row whose trimmed text equals v0; if no row
                ' matches, nothing changes.
                If ListView8.Items(ii).Text.Trim = v0 Then
                    ListView8.Items(ii).SubItems.Add(v1)
                    ListView8.Items(ii).SubItems.Add(v2)
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub SetCheck0(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim stcb As New SetTextDelegate2(AddressOf SetCheck0)
            Me.Invoke(stcb, New Object() {v0, v1, v2, v3})
        Else
            For ii As Integer = 0 To ListView21.Items.Count - 1
                If ListView21.Items(ii).Text.Trim = v0 Then
                    ' A fresh row has one subitem (its text). The count test keeps a repeated call
                    ' for the same host from adding the columns twice, and it leaves four
                    ' subitems, which SetCheck1 requires.
                    If ListView21.Items(ii).SubItems.Count < 3 Then
                        ListView21.Items(ii).SubItems.Add(v1)
                        ListView21.Items(ii).SubItems.Add(v2)
                        ListView21.Items(ii).SubItems.Add(v3)
                    End If


                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub SetCheck1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim stcb As New SetTextDelegate2(AddressOf SetCheck1)
            Me.Invoke(stcb, New Object() {v0, v1, v2, v3})
        Else
            For ii As Integer = 0 To ListView21.Items.Count - 1
                If ListView21.Items(ii).Text.Trim = v0 Then
                    ' This needs the three columns from SetCheck0 to be there already, and not
                    ' yet these (two workers may check the same host). Otherwise the row is left as it is.
                    If ListView21.Items(ii).SubItems.Count = 4 Then
                        ListView21.Items(ii).SubItems.Add(v1)
                        ListView21.Items(ii).SubItems.Add(v2)
                        ' The icon and color are chosen from the raw result first; only then are
                        ' "error" and empty replaced by the display text.
                        If v3 = "未发现本站链接" Or v3 = "error" Or v3 = "" Then
                            ListView21.Items(ii).ForeColor = Color.Red
                            ListView21.Items(ii).ImageKey = "no"
                        Else
                            ListView21.Items(ii).ImageKey = "ok"
                        End If
                        If v3 = "" Or v3 = "error" Then v3 = "对方网站无法打开"
                        ListView21.Items(ii).SubItems.Add(v3)
                        ' The row's seven fields, as the stored check (linkcheck.checkstr) holds them.
                        alltags = alltags & IIf(alltags = "", "", vbCrLf) & v0 & "||" & ListView21.Items(ii).SubItems(1).Text & "||" & ListView21.Items(ii).SubItems(2).Text & "||" & ListView21.Items(ii).SubItems(3).Text & "||" & v1 & "||" & v2 & "||" & v3
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub

    ''专门查友链情况
    Private Sub BackgroundProcessCheckLink()
        On Error Resume Next
        Dim ss2, ss3, ss4, ss4a As String, s4 As Integer, l As New Links, vs5 As String
        Dim va, vb, vg As String
        Dim s As New CSeo
        Dim pr As New PR()
        ' The site whose backlinks are checked is the group box text up to the first "的".
        ss4 = GroupBox35.Text.Split("的"c)(0)
        ' Passes repeat until one pass claims no host, so hosts added to list and listw during a
        ' pass are picked up on the next pass.
        While True
            s4 = 0
            For ii As Integer = 0 To list.Count - 1
                ss4a = list(ii)
                ' An empty value marks a host still waiting. It is set to "do" before the slow
                ' lookups and to "ok" afterwards, so each pass handles a host at most once. The
                ' check and the mark are made under one lock, so no two workers take one host.
                Dim take As Boolean = False
                SyncLock listw
                    take = listw.Item(ss4a) = ""
                    If take Then listw.Item(ss4a) = "do"
                End SyncLock
                If take Then
                    s4 = s4 + 1
                    ss2 = pr.GetPageRank(ss4a, -1)
                    va = s.GetAlexa(ss4a)
                    vb = s.GetBaidu(ss4a, "site", 0)
                    ' InStr returns a position, so any nonzero result counts as True and turns the
                    ' no-data text into "0".
                    If InStr(va, "无相关数据") Then va = "0"
                    SetCheck0(ss4a, ss2, va, vb)

                    ss3 = s.GetBaiduSnap(ss4a)
                    vg = s.GetGoogle(ss4a, "site")

                    l.Url = ss4
                    l.TryTime = 10
                    vs5 = l.CheckLinkDetail(ss4a)
                    ' A load failure is reported as "error", which SetCheck1 colors red and shows
                    ' as the site being unreachable.
                    If l.linkerr Then vs5 = "error"
                    SetCheck1(ss4a, ss3, vg, vs5)
                    ' The host is marked done so that later passes skip it, since only empty
                    ' values are claimed.
                    listw.Item(ss4a) = "ok"
                End If
            Next
            If s4 = 0 Then Exit While
        End While
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        On Error Resume Next
        If ComboBox2.Text.Trim = "" Then
            MsgBox("请输入要体检的网址！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        jbtj_doing = True
        Button19.Text = "体检中..."
        Button19.Enabled = False
        ComboBox2.Enabled = False
        Button45.Enabled = True
        ' These lists must be cleared because SetBaseTj2 and SetBaseTj3 address their rows by
        ' fixed index.
        ListView6.Items.Clear()
        ListView7.Items.Clear()
        ListView16.Items.Clear()
        ListView15.Items.Clear()
        ListView17.Items.Clear()

        Timer1.Enabled = True
        t1 = New System.Threading.Thread(AddressOf Me.BackgroundProcessCheck1)
        t1.Start(Replace(LCase(ComboBox2.Text.Trim), "http://", ""))
        t2 = New System.Threading.Thread(AddressOf Me.BackgroundProcessCheck2)
        t2.Start(Replace(LCase(ComboBox2.Text.Trim), "http://", ""))
        t3 = New System.Threading.Thread(AddressOf Me.BackgroundProcessCheck3)
        t3.Start(Replace(LCase(ComboBox2.Text.Trim), "http://", ""))

    End Sub
    ''' <summary>
    ''' Set by BackgroundProcessCheck1 to 3 when each basic-check worker finishes.
    ''' </summary>
    Dim tjok1, tjok2, tjok3 As Boolean


    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        On Error Resume Next
        If ComboBox3.Text.Trim = "" Then
            MsgBox("必须要输入体检网站！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView9.Items.Clear()
        ListView10.Items.Clear()
        ListView11.Items.Clear()
        ComboBox3.Enabled = False
        gjtj_doing = True
        Button22.Text = "体检中..."
        Button22.Enabled = False
        Button20.Enabled = True
        Timer2.Enabled = True
        t1 = New System.Threading.Thread(AddressOf Me.BackgroundProcessCheck4)
        t1.Start(Replace(LCase(ComboBox3.Text.Trim), "http://", ""))
        ' CheckSiteLinks fills ListView10 on the UI thread before list1 is copied from it, so
        ' BackgroundProcessCheck6 has to start after this loop.
        CheckSiteLinks(ListView10, ComboBox3.Text.Trim, "", False, False)
        For ii As Integer = 0 To ListView10.Items.Count - 1
            list1.Add(ListView10.Items(ii).Text.Trim)
        Next
        t3 = New System.Threading.Thread(AddressOf Me.BackgroundProcessCheck6)
        t3.Start(Replace(LCase(ComboBox3.Text.Trim), "http://", ""))
        t4 = New System.Threading.Thread(AddressOf Me.BackgroundProcessCheck7)
        t4.Start(Replace(LCase(ComboBox3.Text.Trim), "http://", ""))

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        On Error Resume Next
        ' A thread field that was never assigned makes Abort fail, and On Error Resume Next skips
        ' it, so the buttons are reset in every case.
        t1.Abort()
        t2.Abort()
        t3.Abort()
        t4.Abort()
        t5.Abort()
        Timer2.Enabled = False
        ComboBox3.Enabled = True
        Button20.Enabled = False
        Button22.Enabled = True
        Button22.Text = "开始体检"
        MsgBox("体检完成", MsgBoxStyle.Information, "提示")
    End Sub

    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ListView7 As System.Windows.Forms.ListView
    Friend WithEvents ListView17 As System.Windows.Forms.ListView
    Friend WithEvents ListView15 As System.Windows.Forms.ListView
    Friend WithEvents ListView16 As System.Windows.Forms.ListView
    Friend WithEvents ListView6 As System.Windows.Forms.ListView
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents ListView21 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox

End Class
