' Gathers search-engine statistics for a list of sites in two background passes, shows each result
' in the form and records it in the seohis table, one row per site per day. BackgroundProcessSeo
' reads entries of the form url|engine|flags from list and, for the named engine, fetches site,
' link, snapshot and recent-index counts through CSeo. BackgroundProcessSeo1 reads url|flags
' entries from list1 and fetches PageRank, Alexa and Sogou rank. Each flag character set to 1
' turns on one lookup, and a lookup that is off is stored and shown as a dash. Both passes write
' through SqlQuote with the same today-keyed update-or-insert, each touching only its own columns,
' and each sets its own completion field once its loop ends.
Imports System.Management
Imports LinkBase.DataTool
Imports LinkBase.Global_Variables
Imports LinkBase.DbFun
Imports LinkBase.Encrypt
Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "定义变量"


    ''' <summary>
    ''' seook1 is set True when BackgroundProcessSeo finishes its loop, and seook2 when
    ''' BackgroundProcessSeo1 does; nothing here sets them back to False.
    ''' </summary>
    Dim seook1, seook2 As Boolean
#End Region
#Region "SEO"
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
    ''' it's becomes it''s. CStr lets the Object results of the fetches pass through it as well.
    ''' </summary>
    Private Shared Function SqlQuote(ByVal value As Object) As String
        Return Replace(CStr(value), "'", "''")
    End Function

    ''' <summary>
    ''' Fills the rank columns for each list1 entry and shows the values through SetSeo1 before the
    ''' database write.
    ''' </summary>
    Private Sub BackgroundProcessSeo1()
        ' A failing fetch, split or database call skips only that statement, and the loop goes on
        ' to the next entry. The fetched values start empty for each entry, so a failed fetch
        ' leaves its value empty.
        On Error Resume Next
        Dim pr1, alexa1, sogourank1, cnrank1, siteurl As String
        Dim siteno As String
        Dim ii As Integer
        Dim prTool As PR
        Dim seo As CSeo = New CSeo
        Dim sql As String
        prTool = New PR
        ' Entries are processed in list order, and ii is also the row index passed to SetSeo1.
        For ii = 0 To list1.Count - 1
            siteno = list1(ii)
            siteurl = Split(siteno, "|")(0)
            ' The second field is a flag string read one character per lookup: position 1 is
            ' PageRank, 2 Alexa, 3 Sogou rank and 4 cnrank. For flags 1101, PageRank, Alexa and
            ' cnrank are on and Sogou rank is off. If the string is shorter than four characters,
            ' Mid returns an empty string for the missing positions, which counts as off.
            pr1 = Mid(Split(siteno, "|")(1).ToString(), 1, 1)
            alexa1 = Mid(Split(siteno, "|")(1).ToString(), 2, 1)
            sogourank1 = Mid(Split(siteno, "|")(1).ToString(), 3, 1)
            cnrank1 = Mid(Split(siteno, "|")(1).ToString(), 4, 1)
            ' With no initialiser, these locals keep their values across passes, so they are
            ' emptied here.
            Dim prValue, alexa, sogourank, cnrank As Object
            prValue = "" : alexa = "" : sogourank = "" : cnrank = ""
            If pr1 = "1" Then
                prValue = prTool.GetPageRank(siteurl, -1)
            Else
                prValue = "-"
            End If
            If alexa1 = "1" Then
                alexa = seo.GetAlexa(siteurl)
            Else
                alexa = "-"
            End If
            If sogourank1 = "1" Then
                sogourank = seo.GetSogou(siteurl, "")
            Else
                sogourank = "-"
            End If
            ' The cnrank flag fetches nothing: when it is on the value recorded is 0, and when it
            ' is off it is a dash.
            If cnrank1 = "1" Then
                cnrank = "0"
            Else
                cnrank = "-"
            End If

            SetSeo1(ii, prValue, alexa, sogourank, cnrank)
            ' Today's row for the site is updated if the select finds one and inserted otherwise.
            ' The update sets only the four rank columns, so values that BackgroundProcessSeo
            ' wrote to the same row are kept.
            If db_check("select * from seohis where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'") Then
                sql = "update seohis set pr = '" & SqlQuote(prValue) & "',alexa = '" & SqlQuote(alexa) & "',sogourank = '" & SqlQuote(sogourank) & "',cnrank = '" & SqlQuote(cnrank) & "' where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'"
            Else
                sql = "insert into seohis (pr,alexa,sogourank,cnrank,siteurl,addtime) values ('" & SqlQuote(prValue) & "','" & SqlQuote(alexa) & "','" & SqlQuote(sogourank) & "','" & SqlQuote(cnrank) & "','" & SqlQuote(siteurl) & "','" & Date.Today & "')"
            End If
            db_do(sql)
        Next
        ' Set after every entry has been tried, whether or not any of its statements failed.
        seook2 = True
    End Sub
    ''' <summary>
    ''' Handles list entries of the form url|engine|flags. The engine field picks one Select Case
    ''' branch, and for an engine that matches no Case nothing is written or shown for that entry.
    ''' </summary>
    Private Sub BackgroundProcessSeo()
        Dim baidus As String
        Dim baiduzd As String
        Dim yahoot As String
        Dim soogous1 As String
        Dim soosos1 As String
        Dim youdaos1 As String
        Dim baidud As String
        Dim yahood As String
        Dim baidusnap As String
        Dim yahoosnap As String
        Dim soogousnap As String
        Dim sososnap As String
        Dim siteurl, siteyuming, siteno As String
        Dim seo As CSeo = New CSeo
        Dim sql As String
        Dim it As Integer = 0
        ' it is both the position in list and the row index passed to SetSeo.
        For it = 0 To list.Count - 1
            Try
            siteno = list(it)
            siteurl = Split(siteno, "|")(0)
            siteyuming = Split(siteno, "|")(1)
            ' Every engine shares the same flag positions: 1 is the site count, 2 the link count,
            ' 3 the snapshot and 4 the recent-index counts. Only the GetBaiduSnap branch checks
            ' the snapshot flag.
            baidus = Mid(Split(siteno, "|")(2).ToString(), 1, 1)
            baidud = Mid(Split(siteno, "|")(2).ToString(), 2, 1)
            baidusnap = Mid(Split(siteno, "|")(2).ToString(), 3, 1)
            baiduzd = Mid(Split(siteno, "|")(2).ToString(), 4, 1)

            Select Case siteyuming
                Case "百度"
                    Dim s, d, snap, zd7, zd30, zd365 As String
                    If baidus = "1" Then
                        s = seo.GetBaidu(siteurl, "site")
                    Else
                        s = "-"
                    End If
                    If baidud = "1" Then
                        d = seo.GetBaidu(siteurl, "link")
                    Else
                        d = "-"
                    End If
                    If baidusnap = "1" Then
                        snap = seo.GetBaiduSnap(siteurl)
                    Else
                        snap = "-"
                    End If
                    ' One flag turns on all three period lookups. Baidu is passed 7, 30 and 365,
                    ' while the Google branch passes w, m and y for the same three columns.
                    If baiduzd = "1" Then
                        zd7 = seo.GetBaiduZd(siteurl, "7")
                        zd30 = seo.GetBaiduZd(siteurl, "30")
                        zd365 = seo.GetBaiduZd(siteurl, "365")
                    Else
                        zd7 = "-"
                        zd30 = "-"
                        zd365 = "-"
                    End If
                    ' Uses the same update-or-insert as BackgroundProcessSeo1, but the update sets
                    ' only the Baidu columns, so values already on today's row from other engines
                    ' and from the rank pass are kept.
                    If db_check("select * from seohis where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'") Then
                        sql = "update seohis set baidus = '" & SqlQuote(s) & "',baidud = '" & SqlQuote(d) & "',baidusnap = '" & SqlQuote(snap) & "',baiduzd7 = '" & SqlQuote(zd7) & "',baiduzd30 = '" & SqlQuote(zd30) & "',baiduzd365 = '" & SqlQuote(zd365) & "' where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'"
                    Else
                        sql = "insert into seohis (baidus,baidud,baidusnap,baiduzd7,baiduzd30,baiduzd365,siteurl,addtime) values ('" & SqlQuote(s) & "','" & SqlQuote(d) & "','" & SqlQuote(snap) & "','" & SqlQuote(zd7) & "','" & SqlQuote(zd30) & "','" & SqlQuote(zd365) & "','" & SqlQuote(siteurl) & "','" & Date.Today & "')"
                    End If
                    db_do(sql)
                    SetSeo(it, s, d, snap, zd7, zd30, zd365)
                Case "谷歌"
                    Dim s, d, snap, zd7, zd30, zd365 As String
                    If baidus = "1" Then
                        s = seo.GetGoogle(siteurl, "site")
                    Else
                        s = "-"
                    End If
                    If baidud = "1" Then
                        d = seo.GetGoogle(siteurl, "link")
                    Else
                        d = "-"
                    End If
                    ' The Google branch never fetches a snapshot; it passes a dash to SetSeo and
                    ' writes no snapshot column.
                    snap = "-"
                    If baiduzd = "1" Then
                        zd7 = seo.GetGoogleZd(siteurl, "w")
                        zd30 = seo.GetGoogleZd(siteurl, "m")
                        zd365 = seo.GetGoogleZd(siteurl, "y")
                    Else
                        zd7 = "-"
                        zd30 = "-"
                        zd365 = "-"
                    End If
                    If db_check("select * from seohis where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'") Then
                        sql = "update seohis set googles = '" & SqlQuote(s) & "',googled = '" & SqlQuote(d) & "',googlezd7 = '" & SqlQuote(zd7) & "',googlezd30 = '" & SqlQuote(zd30) & "',googlezd365 = '" & SqlQuote(zd365) & "' where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'"
                    Else
                        sql = "insert into seohis (googles,googled,googlezd7,googlezd30,googlezd365,siteurl,addtime) values ('" & SqlQuote(s) & "','" & SqlQuote(d) & "','" & SqlQuote(zd7) & "','" & SqlQuote(zd30) & "','" & SqlQuote(zd365) & "','" & SqlQuote(siteurl) & "','" & Date.Today & "')"
                    End If
                    db_do(sql)
                    SetSeo(it, s, d, snap, zd7, zd30, zd365)
                Case "雅虎"
                    If baidus = "1" Then
                        yahoot = seo.GetYahoo(siteurl, "site")
                    Else
                        yahoot = "-"
                    End If
                    If baidud = "1" Then
                        yahood = seo.GetYahoo(siteurl, "link")
                    Else
                        yahood = "-"
                    End If
                    ' The Yahoo snapshot is fetched on every pass, whatever the third flag says.
                    ' yahoot, yahood and yahoosnap are declared at method level and are assigned
                    ' on each pass through this branch.
                    yahoosnap = seo.GetYahooSnap(siteurl)
                    If db_check("select * from seohis where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'") Then
                        sql = "update seohis set yahoos = '" & SqlQuote(yahoot) & "',yahood = '" & SqlQuote(yahood) & "',yahoosnap = '" & SqlQuote(yahoosnap) & "' where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'"
                    Else
                        sql = "insert into seohis (yahoos,yahood,yahoosnap,siteurl,addtime) values ('" & SqlQuote(yahoot) & "','" & SqlQuote(yahood) & "','" & SqlQuote(yahoosnap) & "','" & SqlQuote(siteurl) & "','" & Date.Today & "')"
                    End If
                    db_do(sql)

                    ' Engines with no period counts show dashes in the last three SetSeo slots.
                    SetSeo(it, yahoot, yahood, yahoosnap, "-", "-", "-")
                Case "搜狗"
                    Dim ss As String
                    If baidus = "1" Then
                        soogous1 = seo.GetSogou(siteurl, "site")
                    Else
                        soogous1 = "-"
                    End If
                    If baidud = "1" Then
                        ss = seo.GetSogou(siteurl, "link")
                    Else
                        ss = "-"
                    End If
                    ' The Sogou snapshot is not fetched; a dash is stored and shown instead.
                    soogousnap = "-"
                    If db_check("select * from seohis where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'") Then
                        sql = "update seohis set sogous = '" & SqlQuote(soogous1) & "',sogoud = '" & SqlQuote(ss) & "',sogousnap = '" & SqlQuote(soogousnap) & "' where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'"
                    Else
                        sql = "insert into seohis (sogous,sogoud,sogousnap,siteurl,addtime) values ('" & SqlQuote(soogous1) & "','" & SqlQuote(ss) & "','" & SqlQuote(soogousnap) & "','" & SqlQuote(siteurl) & "','" & Date.Today & "')"
                    End If
                    db_do(sql)

                    SetSeo(it, soogous1, ss, soogousnap, "-", "-", "-")
                Case "搜搜"
                    Dim x As String
                    If baidus = "1" Then
                        soosos1 = seo.GetSoso(siteurl, "site")
                    Else
                        soosos1 = "-"
                    End If
                    If baidud = "1" Then
                        x = seo.GetSoso(siteurl, "link")
                    Else
                        x = "-"
                    End If
                    sososnap = "-"
                    If db_check("select * from seohis where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'") Then
                        sql = "update seohis set sosos = '" & SqlQuote(soosos1) & "',sosod = '" & SqlQuote(x) & "',sososnap = '" & SqlQuote(sososnap) & "' where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'"
                    Else
                        sql = "insert into seohis (sosos,sosod,sososnap,siteurl,addtime) values ('" & SqlQuote(soosos1) & "','" & SqlQuote(x) & "','" & SqlQuote(sososnap) & "','" & SqlQuote(siteurl) & "','" & Date.Today & "')"
                    End If
                    db_do(sql)

                    SetSeo(it, soosos1, x, sososnap, "-", "-", "-")
                Case "有道"
                    Dim x As String
                    If baidus = "1" Then
                        youdaos1 = seo.GetYoudao(siteurl, "site")
                    Else
                        youdaos1 = "-"
                    End If
                    If baidud = "1" Then
                        x = seo.GetYoudao(siteurl, "link")
                    Else
                        x = "-"
                    End If
                    ' The Youdao branch reuses sososnap for its dash snapshot value, which goes to
                    ' the youdaosnap column.
                    sososnap = "-"
                    If db_check("select * from seohis where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'") Then
                        sql = "update seohis set youdaos = '" & SqlQuote(youdaos1) & "',youdaod = '" & SqlQuote(x) & "',youdaosnap = '" & SqlQuote(sososnap) & "' where siteurl = '" & SqlQuote(siteurl) & "' and addtime = '" & Date.Today & "'"
                    Else
                        sql = "insert into seohis (youdaos,youdaod,youdaosnap,siteurl,addtime) values ('" & SqlQuote(youdaos1) & "','" & SqlQuote(x) & "','" & SqlQuote(sososnap) & "','" & SqlQuote(siteurl) & "','" & Date.Today & "')"
                    End If
                    db_do(sql)

                    SetSeo(it, youdaos1, x, sososnap, "-", "-", "-")
            End Select
            Catch ex As Exception
                ' A failing entry is skipped, so nothing is written for it and the loop goes on.
                System.Diagnostics.Debug.WriteLine(ex.ToString())
            End Try
        Next
        ' Set once the loop ends, including when some entries failed and were skipped.
        seook1 = True
    End Sub
#End Region

End Class
End Namespace
