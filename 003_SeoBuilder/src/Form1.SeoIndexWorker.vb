' Runs a per-site pass that fetches search-engine and ranking metrics through CSeo and PR and
' records each value in the seohis table, keyed by site URL and today's date. Each entry of the
' form's list names a site followed by the metric labels to fetch. Each matched label's value is
' handed to SetSeo and then written either as an update to today's row or as a new row holding
' only that column. SeoRowExists chooses between update and insert, and SqlText escapes every site
' and metric value placed inside a quoted literal. After each site the worker sleeps for the
' seconds set in NumericUpDown2, and it sets seook1 once the whole list has been walked.
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a single-quoted SQL literal without
    ''' ending it early; for example O'Neil becomes O''Neil, which the database reads back as
    ''' O'Neil. The site URL and the metric value pass through here in every statement
    ''' BackgroundProcessSeo builds, while the date text is appended without it.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' db_check for today's seohis row. A check that fails counts as no row, so the metric is
    ''' inserted rather than sent to an update that matches nothing.
    ''' </summary>
    Private Shared Function SeoRowExists(ByVal sql As String) As Boolean
        Try
            SeoRowExists = DbFun.db_check(sql)
        Catch
            SeoRowExists = False
        End Try
    End Function

    ''' <summary>
    ''' Blocks for the whole pass, including one sleep per site, and returns only after every list
    ''' entry has been visited; all fetches and database writes happen in sequence on the calling
    ''' thread.
    ''' </summary>
    Private Sub BackgroundProcessSeo()
        ' A runtime error in a fetch, in SetSeo or in a database call moves execution to the next
        ' statement instead of leaving the method, so one failing site or metric does not stop the
        ' rest of the list; the Err checks below keep a failed step from being written.
        On Error Resume Next
        ' One variable per metric kind, declared outside both loops, so each keeps its last value
        ' across labels and sites; this is why the Err check before each write matters.
        Dim tmp_google_link As String
        Dim tmp_google_site As String
        Dim tmp_baidu_site As String
        Dim tmp_baidu_link As String
        Dim tmp_baidu_snap As String
        Dim tmp_baidu_zd As String
        Dim tmp_sogou_link As String
        Dim tmp_sogou_site As String
        Dim tmp_yahoo_site As String
        Dim tmp_pr As String
        Dim tmp_seosite As String
        Dim tmp_alexa As String
        Dim tmp_google_zd As String
        Dim tmp_yahoo_snap As String
        Dim tmp_sogou_snap As String
        Dim tmp_soso_site As String
        Dim tmp_soso_snap As String
        Dim tmp_soso_link As String
        ' One CSeo and one PR instance serve every site and label of the pass.
        Dim sCSeo As New CSeo
        Dim sPR As New PR
        Dim tmpsiteInd As String
        Dim j, k As Integer
        ' ar is late-bound, so UBound(ar) and ar(j) work on the String array that Split returns.
        Dim ar As Object
        Dim sql As String
        Dim youdao_snap As String
        Dim youdao_link As String
        Dim youdao_site As String
        Dim sougouRank As String
        ' Each list entry is a tilde-separated string: element 0 is the site and elements 1 onward
        ' are metric labels, run in order. For example "example.com~pr~alexa" fetches pr, then
        ' alexa, for example.com. An entry with no tilde yields only the site, so the inner loop
        ' runs zero times but the per-site sleep still happens.
        For k = 0 To list.Count - 1
            tmpsiteInd = list(k)
            tmp_seosite = Split(tmpsiteInd, "~")(0)
            ar = Split(tmpsiteInd, "~")
            ' Starting at 1 skips the site itself; a label that matches no Case falls through the
            ' Select without a fetch or a write.
            For j = 1 To UBound(ar)
                ' Clearing here scopes Err to the current label: without it, an error left over
                ' from the previous label or site would block this label's write even when its own
                ' fetch succeeded.
                Err.Clear()
                ' Every branch follows the same four steps: fetch the metric, pass site and value
                ' to SetSeo, pick update or insert for today's seohis row, then run the statement
                ' only if nothing in those steps raised an error. Only the fetch call and the
                ' target column differ between branches.
                Select Case ar(j)
                    Case "百度收录"
                        ' GetBaidu takes a mode string plus a number; the "site" and "link" cases
                        ' pass 0, while the three "zd" cases further down pass a day count.
                        tmp_baidu_site = sCSeo.GetBaidu(tmp_seosite, "site", 0)
                        SetSeo(tmp_seosite, tmp_baidu_site)
                        ' The first label for a site on a given day finds no row and inserts one
                        ' holding only its own column plus siteurl and addtime; later labels for
                        ' that site on the same day find the row and update their column into it.
                        ' Date.Today becomes text in the current culture's date format, and the
                        ' same expression is used in the check, the update and the insert, so the
                        ' stored addtime and the where clause match.
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set baidus = '" & SqlText(tmp_baidu_site) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (baidus,siteurl,addtime) values ('" & SqlText(tmp_baidu_site) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        ' Under Resume Next a fetch that throws leaves the variable with whatever
                        ' it held before, possibly another site's value; checking Err.Number keeps
                        ' that stale value from being saved, and the metric is simply missing from
                        ' today's row.
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "百度反链"
                        tmp_baidu_link = sCSeo.GetBaidu(tmp_seosite, "link", 0)
                        SetSeo(tmp_seosite, tmp_baidu_link)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set baidud = '" & SqlText(tmp_baidu_link) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (baidud,siteurl,addtime) values ('" & SqlText(tmp_baidu_link) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "百度快照"
                        ' The snapshot fetchers, GetBaiduSnap here and the Yahoo, Sogou, Soso and
                        ' Youdao ones below, take only the site and store into the matching column
                        ' ending in snap.
                        tmp_baidu_snap = sCSeo.GetBaiduSnap(tmp_seosite)
                        SetSeo(tmp_seosite, tmp_baidu_snap)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set baidusnap = '" & SqlText(tmp_baidu_snap) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (baidusnap,siteurl,addtime) values ('" & SqlText(tmp_baidu_snap) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "百度七日收录"
                        ' The three GetBaidu "zd" cases differ only in the day count passed, 7, 30
                        ' or 365, and share tmp_baidu_zd; each writes its own column, baiduzd7,
                        ' baiduzd30 or baiduzd365, so sharing the variable never mixes columns.
                        tmp_baidu_zd = sCSeo.GetBaidu(tmp_seosite, "zd", 7)
                        SetSeo(tmp_seosite, tmp_baidu_zd)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set baiduzd7 = '" & SqlText(tmp_baidu_zd) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (baiduzd7,siteurl,addtime) values ('" & SqlText(tmp_baidu_zd) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "百度一月收录"
                        tmp_baidu_zd = sCSeo.GetBaidu(tmp_seosite, "zd", 30)
                        SetSeo(tmp_seosite, tmp_baidu_zd)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set baiduzd30 = '" & SqlText(tmp_baidu_zd) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (baiduzd30,siteurl,addtime) values ('" & SqlText(tmp_baidu_zd) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "百度一年收录"
                        tmp_baidu_zd = sCSeo.GetBaidu(tmp_seosite, "zd", 365)
                        SetSeo(tmp_seosite, tmp_baidu_zd)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set baiduzd365 = '" & SqlText(tmp_baidu_zd) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (baiduzd365,siteurl,addtime) values ('" & SqlText(tmp_baidu_zd) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "谷歌收录"
                        ' GetGoogle, GetYahoo, GetSogou, GetSoso and GetYoudao take a mode string
                        ' without GetBaidu's numeric argument; as with GetBaidu, "site" results go
                        ' to the column ending in s and "link" results to the one ending in d.
                        tmp_google_site = sCSeo.GetGoogle(tmp_seosite, "site")
                        SetSeo(tmp_seosite, tmp_google_site)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set googles = '" & SqlText(tmp_google_site) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (googles,siteurl,addtime) values ('" & SqlText(tmp_google_site) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "谷歌反链"
                        tmp_google_link = sCSeo.GetGoogle(tmp_seosite, "link")
                        SetSeo(tmp_seosite, tmp_google_link)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set googled = '" & SqlText(tmp_google_link) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (googled,siteurl,addtime) values ('" & SqlText(tmp_google_link) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "谷歌七日收录"
                        ' GetGoogleZd takes a letter instead of a day count: "w" is stored in
                        ' googlezd7, "m" in googlezd30 and "y" in googlezd365, all through the
                        ' shared tmp_google_zd.
                        tmp_google_zd = sCSeo.GetGoogleZd(tmp_seosite, "w")
                        SetSeo(tmp_seosite, tmp_google_zd)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set googlezd7 = '" & SqlText(tmp_google_zd) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (googlezd7,siteurl,addtime) values ('" & SqlText(tmp_google_zd) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "谷歌一月收录"
                        tmp_google_zd = sCSeo.GetGoogleZd(tmp_seosite, "m")
                        SetSeo(tmp_seosite, tmp_google_zd)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set googlezd30 = '" & SqlText(tmp_google_zd) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (googlezd30,siteurl,addtime) values ('" & SqlText(tmp_google_zd) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "谷歌一年收录"
                        tmp_google_zd = sCSeo.GetGoogleZd(tmp_seosite, "y")
                        SetSeo(tmp_seosite, tmp_google_zd)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set googlezd365 = '" & SqlText(tmp_google_zd) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (googlezd365,siteurl,addtime) values ('" & SqlText(tmp_google_zd) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "雅虎收录"
                        tmp_yahoo_site = sCSeo.GetYahoo(tmp_seosite, "site")
                        SetSeo(tmp_seosite, tmp_yahoo_site)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set yahoos = '" & SqlText(tmp_yahoo_site) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (yahoos,siteurl,addtime) values ('" & SqlText(tmp_yahoo_site) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "雅虎快照"
                        tmp_yahoo_snap = sCSeo.GetYahooSnap(tmp_seosite)
                        SetSeo(tmp_seosite, tmp_yahoo_snap)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set yahoosnap = '" & SqlText(tmp_yahoo_snap) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (yahoosnap,siteurl,addtime) values ('" & SqlText(tmp_yahoo_snap) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "搜狗收录"
                        tmp_sogou_site = sCSeo.GetSogou(tmp_seosite, "site")
                        SetSeo(tmp_seosite, tmp_sogou_site)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set sogous = '" & SqlText(tmp_sogou_site) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (sogous,siteurl,addtime) values ('" & SqlText(tmp_sogou_site) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "搜狗反链"
                        tmp_sogou_link = sCSeo.GetSogou(tmp_seosite, "link")
                        SetSeo(tmp_seosite, tmp_sogou_link)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set sogoud = '" & SqlText(tmp_sogou_link) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (sogoud,siteurl,addtime) values ('" & SqlText(tmp_sogou_link) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "搜狗快照"
                        tmp_sogou_snap = sCSeo.GetSogouSnap(tmp_seosite)
                        SetSeo(tmp_seosite, tmp_sogou_snap)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set sogousnap = '" & SqlText(tmp_sogou_snap) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (sogousnap,siteurl,addtime) values ('" & SqlText(tmp_sogou_snap) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "搜搜收录"
                        tmp_soso_site = sCSeo.GetSoso(tmp_seosite, "site")
                        SetSeo(tmp_seosite, tmp_soso_site)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set sosos = '" & SqlText(tmp_soso_site) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (sosos,siteurl,addtime) values ('" & SqlText(tmp_soso_site) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "搜搜反链"
                        tmp_soso_link = sCSeo.GetSoso(tmp_seosite, "link")
                        SetSeo(tmp_seosite, tmp_soso_link)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set sosod = '" & SqlText(tmp_soso_link) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (sosod,siteurl,addtime) values ('" & SqlText(tmp_soso_link) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "搜搜快照"
                        tmp_soso_snap = sCSeo.GetSosoSnap(tmp_seosite)
                        SetSeo(tmp_seosite, tmp_soso_snap)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set sososnap = '" & SqlText(tmp_soso_snap) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (sososnap,siteurl,addtime) values ('" & SqlText(tmp_soso_snap) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "有道收录"
                        youdao_site = sCSeo.GetYoudao(tmp_seosite, "site")
                        SetSeo(tmp_seosite, youdao_site)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set youdaos = '" & SqlText(youdao_site) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (youdaos,siteurl,addtime) values ('" & SqlText(youdao_site) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "有道反链"
                        youdao_link = sCSeo.GetYoudao(tmp_seosite, "link")
                        SetSeo(tmp_seosite, youdao_link)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set youdaod = '" & SqlText(youdao_link) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (youdaod,siteurl,addtime) values ('" & SqlText(youdao_link) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "有道快照"
                        youdao_snap = sCSeo.GetYoudaoSnap(tmp_seosite)
                        SetSeo(tmp_seosite, youdao_snap)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set youdaosnap = '" & SqlText(youdao_snap) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (youdaosnap,siteurl,addtime) values ('" & SqlText(youdao_snap) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "pr"
                        ' The only branch that calls sPR rather than sCSeo; -1 is passed through
                        ' unchanged as the second argument, and the result is stored as text in
                        ' the pr column like every other metric.
                        tmp_pr = sPR.GetPageRank(tmp_seosite, -1)
                        SetSeo(tmp_seosite, tmp_pr)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set pr = '" & SqlText(tmp_pr) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (pr,siteurl,addtime) values ('" & SqlText(tmp_pr) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "alexa"
                        ' GetAlexa takes only the site; its result lands in the alexa column under
                        ' the same update-or-insert rule.
                        tmp_alexa = sCSeo.GetAlexa(tmp_seosite)
                        SetSeo(tmp_seosite, tmp_alexa)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set alexa = '" & SqlText(tmp_alexa) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (alexa,siteurl,addtime) values ('" & SqlText(tmp_alexa) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                    Case "sogourank"
                        ' sougouRank is spelled differently from the sogourank label and column,
                        ' but it is the value written to that column.
                        sougouRank = sCSeo.GetSogouRank(tmp_seosite)
                        SetSeo(tmp_seosite, sougouRank)
                        If (SeoRowExists("select * from seohis where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'")) Then
                            sql = "update seohis set sogourank = '" & SqlText(sougouRank) & "' where siteurl = '" & SqlText(tmp_seosite) & "' and addtime = '" & Date.Today & "'"
                        Else
                            sql = "insert into seohis (sogourank,siteurl,addtime) values ('" & SqlText(sougouRank) & "','" & SqlText(tmp_seosite) & "','" & Date.Today & "')"
                        End If
                        If Err.Number = 0 Then DbFun.db_do(sql)
                End Select
            Next j
            ' The pause happens once per site, after all of its labels, not between labels.
            ' NumericUpDown2.Value is taken as seconds and scaled to milliseconds; Convert.ToInt32
            ' rounds a fractional decimal to the nearest whole number with halves going to even,
            ' so 2.5 gives 2 and a 2000 ms wait, and 0 gives no pause.
            Thread.Sleep(1000 * Convert.ToInt32(NumericUpDown2.Value))
        Next k
        ' Set after the outer loop ends; because of Resume Next it is reached even when fetches or
        ' writes failed along the way, so it marks that the pass finished, not that every metric
        ' was stored.
        seook1 = True
    End Sub
End Class
