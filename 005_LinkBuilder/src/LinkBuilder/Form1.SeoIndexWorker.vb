' Two worker routines look up search-engine and ranking figures for lists of sites, show each
' result through SetSeo or SetSeo1, and record it in the seohis table. BackgroundProcessSeo walks
' list, whose entries give a domain, an engine name and four flags. BackgroundProcessSeo1 walks
' list1 for PR, Alexa, Sogou and Cnrank values. Both build an update and an insert statement with
' quotes escaped by SeoSqlText, and SaveSeoHis runs one of them, so both passes fill the same
' daily row. Each routine sets its own completion flag only after its last entry.
Imports System.Data.OleDb
Imports System.Management

Namespace LinkBuilder
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Set to True by BackgroundProcessSeo once its loop over list ends; nothing here sets it back
    ''' to False.
    ''' </summary>
    Dim seook1 As Boolean
    ''' <summary>
    ''' Set to True by BackgroundProcessSeo1 once its loop over list1 ends; nothing here sets it
    ''' back to False.
    ''' </summary>
    Dim seook2 As Boolean
    ''' <summary>
    ''' Held by both query threads from a site's seohis check to its write, so they cannot both insert
    ''' today's row.
    ''' </summary>
    Private ReadOnly seohisLock As New Object

    ''' <summary>
    ''' Runs updatesql when today's seohis row for site exists and insertsql otherwise, under seohisLock.
    ''' As in the query threads, a failed statement is skipped.
    ''' </summary>
    Private Sub SaveSeoHis(ByVal site As String, ByVal updatesql As String, ByVal insertsql As String)
        On Error Resume Next
        SyncLock seohisLock
            ' The lookup joins in the same Date.Today text that the callers put into their update
            ' and insert, so the row it finds is the row the update targets.
            If DbFun.db_check("select * from seohis where siteurl = '" & SeoSqlText(site) & "' and addtime = '" & Date.Today & "'") = True Then
                DbFun.db_do(updatesql)
            Else
                DbFun.db_do(insertsql)
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil. The parameter is Object because some callers pass untyped variables.
    ''' </summary>
    Private Function SeoSqlText(ByVal value As Object) As String
        Return Replace(CStr(value), "'", "''")
    End Function

    '外链查询
    Private Sub BackgroundProcessSeo1()
        ' Works through list1, whose entries are domain|flags. Characters 1 to 4 of flags switch
        ' PR, Alexa, Sogou and Cnrank on when they are "1". With Resume Next, a failed statement
        ' is skipped. Each entry starts from empty values, so a failed lookup leaves its value
        ' empty and the loop goes on.
        On Error Resume Next
        ' Declared without a type, so these hold whatever object the lookups return.
        Dim cjalexa, cjcnrank
        Dim nm, conbb As String
        Dim cjsl, cjsf, cjss, cjse As String

        ' One CSeo and one PR instance serve every entry of the loop.
        Dim cs As New CSeo

        Dim cpr As New PR
        Dim cjpr1
        Dim cjsogourank1

        ' With an empty list1 the loop body never runs, yet seook2 is still set.
        For i As Integer = 0 To list1.Count - 1
            cjsl = "" : cjsf = "" : cjss = "" : cjse = ""
            cjpr1 = "" : cjalexa = "" : cjsogourank1 = "" : cjcnrank = ""
            nm = list1(i)
            ' For "example.com|1010", conbb is example.com and the flags are "1010", so PR and
            ' Sogou are queried while Alexa and Cnrank get "-". An entry without "|" makes the
            ' flag lines fail; the flags stay "" from the reset above, so all four values become
            ' "-".
            conbb = Split(nm, "|")(0)  '域名

            ' Mid returns "" for positions past the end, so a flags text of "1" switches on PR
            ' only.
            cjsl = Mid(Split(nm, "|")(1).ToString, 1, 1) 'PR
            cjsf = Mid(Split(nm, "|")(1).ToString, 2, 1) 'Alexa
            cjss = Mid(Split(nm, "|")(1).ToString, 3, 1) '搜狗
            cjse = Mid(Split(nm, "|")(1).ToString, 4, 1) 'Cnrank


            If cjsl = "1" Then
                cjpr1 = cpr.GetPageRank(conbb, -1)
            Else
                cjpr1 = "-"
            End If


            If cjsf = "1" Then
                cjalexa = cs.GetAlexa(conbb)
            Else
                cjalexa = "-"
            End If


            If cjss = "1" Then
                ' Here GetSogou gets an empty second argument, unlike the "site" and "link" calls
                ' in the engine pass.
                cjsogourank1 = cs.GetSogou(conbb, "")
            Else
                cjsogourank1 = "-"
            End If

            If cjse = "1" Then
                ' No Cnrank lookup is made; an enabled flag records "0" instead of "-".
                cjcnrank = "0"
            Else
                cjcnrank = "-"
            End If

            ' The values are shown before the save, so the display is updated even when the
            ' database write fails.
            SetSeo1(i, cjpr1, cjalexa, cjsogourank1, cjcnrank)


            ' The check-then-write keeps one seohis row per siteurl per day, and each pass updates
            ' only its own columns, so this pass and the engine pass can fill the same row in
            ' either order. Date.Today is joined in as text in the current culture's short date
            ' format, so addtime matching depends on the regional setting.
            '写入数据库
            SaveSeoHis(conbb, "update seohis set pr = '" & SeoSqlText(cjpr1) & "',alexa = '" & SeoSqlText(cjalexa) & "',sogourank = '" & SeoSqlText(cjsogourank1) & "',cnrank = '" & SeoSqlText(cjcnrank) & "' where siteurl = '" & SeoSqlText(conbb) & "' and addtime = '" & Date.Today & "'", _
                       "insert into seohis (pr,alexa,sogourank,cnrank,siteurl,addtime) values ('" & SeoSqlText(cjpr1) & "','" & SeoSqlText(cjalexa) & "','" & SeoSqlText(cjsogourank1) & "','" & SeoSqlText(cjcnrank) & "','" & SeoSqlText(conbb) & "','" & Date.Today & "')")

        Next

        seook2 = True
    End Sub


    '搜索引擎查询-排名查询
    Private Sub BackgroundProcessSeo()
        On Error Resume Next
        Dim cjna, cjnnb, cjnc, cjnd, cjne, cjnk, cjnm, cjnn, cjno, cjnp, cjnq, cjns, cjnu, cjnv, cjnx, cjna1, cjnbb, cjbc, cjmcs As String
        Dim cjnna, cjne1, cjbcu, cjbcc, cjbcnn As String
        Dim cjsl, cjsf, cjss, cjse As String
        Dim cs As New CSeo
        Dim conbb, cjsm As String
        Dim nm As String

        ' Entries are domain|engine|flags, where flag characters 1 to 4 switch site, link, snap
        ' and rank on when they are "1".
        For i As Integer = 0 To list.Count - 1
            ' cjno, cjnbb, cjmcs and cjbcnn are not reset here, but each branch assigns its own
            ' one before use.
            conbb = "" : cjbc = "" : cjsl = "" : cjsf = "" : cjss = "" : cjse = ""
            cjna = "" : cjnnb = "" : cjnc = "" : cjnd = "" : cjne = "" : cjnk = "" : cjnm = "" : cjnn = "" : cjnp = "" : cjnq = "" : cjns = ""
            cjnu = "" : cjnv = "" : cjnx = "" : cjna1 = "" : cjnna = "" : cjne1 = "" : cjbcu = "" : cjbcc = "" : cjsm = ""
            nm = list(i)

            conbb = Split(nm, "|")(0) '域名
            cjbc = Split(nm, "|")(1) '搜索引擎

            cjsl = Mid(Split(nm, "|")(2).ToString, 1, 1) 'Site
            cjsf = Mid(Split(nm, "|")(2).ToString, 2, 1) 'link
            cjss = Mid(Split(nm, "|")(2).ToString, 3, 1) 'snap
            cjse = Mid(Split(nm, "|")(2).ToString, 4, 1) 'rank

            ' The engine name must match one of these cases exactly; any other name saves and
            ' shows nothing for that entry.
            Select Case cjbc

                Case "百度"
                    If cjsl = "1" Then
                        cjnc = cs.GetBaidu(conbb, "site")
                    Else
                        cjnc = "-"
                    End If
                    If cjsf = "1" Then
                        cjna = cs.GetBaidu(conbb, "link")
                    Else
                        cjna = "-"
                    End If
                    If cjss = "1" Then
                        cjnnb = cs.GetBaiduSnap(conbb)
                    Else
                        cjnnb = "-"
                    End If
                    If cjse = "1" Then
                        ' The rank flag fetches three figures, passed "7", "30" and "365", which
                        ' go to baiduzd7, baiduzd30 and baiduzd365.
                        cjnd = cs.GetBaiduZd(conbb, "7")
                        cjne = cs.GetBaiduZd(conbb, "30")
                        cjnk = cs.GetBaiduZd(conbb, "365")
                    Else
                        cjnd = "-"
                        cjne = "-"
                        cjnk = "-"
                    End If

                    '写入数据库
                    SaveSeoHis(conbb, "update seohis set baidus = '" & SeoSqlText(cjnc) & "',baidud = '" & SeoSqlText(cjna) & "',baidusnap = '" & SeoSqlText(cjnnb) & "',baiduzd7 = '" & SeoSqlText(cjnd) & "',baiduzd30 = '" & SeoSqlText(cjne) & "',baiduzd365 = '" & SeoSqlText(cjnk) & "' where siteurl = '" & SeoSqlText(conbb) & "' and addtime = '" & Date.Today & "'", _
                               "insert into seohis (baidus,baidud,baidusnap,baiduzd7,baiduzd30,baiduzd365,siteurl,addtime) values ('" & SeoSqlText(cjnc) & "','" & SeoSqlText(cjna) & "','" & SeoSqlText(cjnnb) & "','" & SeoSqlText(cjnd) & "','" & SeoSqlText(cjne) & "','" & SeoSqlText(cjnk) & "','" & SeoSqlText(conbb) & "','" & Date.Today & "')")

                    ' The six display values are site, link, snap and the three period figures;
                    ' the other engines fill positions they lack with "-".
                    SetSeo(i, cjnc, cjna, cjnnb, cjnd, cjne, cjnk)
                Case "谷歌"
                    If cjsl = "1" Then
                        cjnm = cs.GetGoogle(conbb, "site")
                    Else
                        cjnm = "-"
                    End If
                    If cjsf = "1" Then
                        cjnn = cs.GetGoogle(conbb, "link")
                    Else
                        cjnn = "-"
                    End If
                    ' Google gets no snapshot lookup; this "-" fills the snap position for SetSeo
                    ' and is not saved.
                    cjno = "-"
                    If cjse = "1" Then
                        ' "w", "m" and "y" results are stored in googlezd7, googlezd30 and
                        ' googlezd365 respectively.
                        cjns = cs.GetGoogleZd(conbb, "w")
                        cjnp = cs.GetGoogleZd(conbb, "m")
                        cjnq = cs.GetGoogleZd(conbb, "y")
                    Else
                        cjns = "-"
                        cjnp = "-"
                        cjnq = "-"
                    End If

                    SaveSeoHis(conbb, "update seohis set googles = '" & SeoSqlText(cjnm) & "',googled = '" & SeoSqlText(cjnn) & "',googlezd7 = '" & SeoSqlText(cjns) & "',googlezd30 = '" & SeoSqlText(cjnp) & "',googlezd365 = '" & SeoSqlText(cjnq) & "' where siteurl = '" & SeoSqlText(conbb) & "' and addtime = '" & Date.Today & "'", _
                               "insert into seohis (googles,googled,googlezd7,googlezd30,googlezd365,siteurl,addtime) values ('" & SeoSqlText(cjnm) & "','" & SeoSqlText(cjnn) & "','" & SeoSqlText(cjns) & "','" & SeoSqlText(cjnp) & "','" & SeoSqlText(cjnq) & "','" & SeoSqlText(conbb) & "','" & Date.Today & "')")

                    SetSeo(i, cjnm, cjnn, cjno, cjns, cjnp, cjnq)
                Case "雅虎"
                    If cjsl = "1" Then
                        cjnu = cs.GetYahoo(conbb, "site")
                    Else
                        cjnu = "-"
                    End If
                    If cjsf = "1" Then
                        cjnx = cs.GetYahoo(conbb, "link")
                    Else
                        cjnx = "-"
                    End If
                    ' The Yahoo snapshot is fetched whatever the snap flag says, and the rank flag
                    ' is not used for Yahoo.
                    cjnv = cs.GetYahooSnap(conbb)

                    SaveSeoHis(conbb, "update seohis set yahoos = '" & SeoSqlText(cjnu) & "',yahood = '" & SeoSqlText(cjnx) & "',yahoosnap = '" & SeoSqlText(cjnv) & "' where siteurl = '" & SeoSqlText(conbb) & "' and addtime = '" & Date.Today & "'", _
                               "insert into seohis (yahoos,yahood,yahoosnap,siteurl,addtime) values ('" & SeoSqlText(cjnu) & "','" & SeoSqlText(cjnx) & "','" & SeoSqlText(cjnv) & "','" & SeoSqlText(conbb) & "','" & Date.Today & "')")

                    SetSeo(i, cjnu, cjnx, cjnv, "-", "-", "-")
                Case "搜狗"
                    If cjsl = "1" Then
                        cjnna = cs.GetSogou(conbb, "site")
                    Else
                        cjnna = "-"
                    End If
                    If cjsf = "1" Then
                        cjna1 = cs.GetSogou(conbb, "link")
                    Else
                        cjna1 = "-"
                    End If
                    ' Sogou always records "-" as its snapshot and ignores the rank flag; Soso and
                    ' Youdao below do the same.
                    cjnbb = "-"

                    SaveSeoHis(conbb, "update seohis set sogous = '" & SeoSqlText(cjnna) & "',sogoud = '" & SeoSqlText(cjna1) & "',sogousnap = '" & SeoSqlText(cjnbb) & "' where siteurl = '" & SeoSqlText(conbb) & "' and addtime = '" & Date.Today & "'", _
                               "insert into seohis (sogous,sogoud,sogousnap,siteurl,addtime) values ('" & SeoSqlText(cjnna) & "','" & SeoSqlText(cjna1) & "','" & SeoSqlText(cjnbb) & "','" & SeoSqlText(conbb) & "','" & Date.Today & "')")

                    SetSeo(i, cjnna, cjna1, cjnbb, "-", "-", "-")
                Case "搜搜"
                    If cjsl = "1" Then
                        cjne1 = cs.GetSoso(conbb, "site")
                    Else
                        cjne1 = "-"
                    End If
                    If cjsf = "1" Then
                        cjsm = cs.GetSoso(conbb, "link")
                    Else
                        cjsm = "-"
                    End If

                    cjmcs = "-"

                    SaveSeoHis(conbb, "update seohis set sosos = '" & SeoSqlText(cjne1) & "',sosod = '" & SeoSqlText(cjsm) & "',sososnap = '" & SeoSqlText(cjmcs) & "' where siteurl = '" & SeoSqlText(conbb) & "' and addtime = '" & Date.Today & "'", _
                               "insert into seohis (sosos,sosod,sososnap,siteurl,addtime) values ('" & SeoSqlText(cjne1) & "','" & SeoSqlText(cjsm) & "','" & SeoSqlText(cjmcs) & "','" & SeoSqlText(conbb) & "','" & Date.Today & "')")

                    SetSeo(i, cjne1, cjsm, cjmcs, "-", "-", "-")
                Case "有道"
                    If cjsl = "1" Then
                        cjbcu = cs.GetYoudao(conbb, "site")
                    Else
                        cjbcu = "-"
                    End If

                    If cjsf = "1" Then
                        cjbcc = cs.GetYoudao(conbb, "link")
                    Else
                        cjbcc = "-"
                    End If


                    cjbcnn = "-"


                    SaveSeoHis(conbb, "update seohis set youdaos = '" & SeoSqlText(cjbcu) & "',youdaod = '" & SeoSqlText(cjbcc) & "',youdaosnap = '" & SeoSqlText(cjbcnn) & "' where siteurl = '" & SeoSqlText(conbb) & "' and addtime = '" & Date.Today & "'", _
                               "insert into seohis (youdaos,youdaod,youdaosnap,siteurl,addtime) values ('" & SeoSqlText(cjbcu) & "','" & SeoSqlText(cjbcc) & "','" & SeoSqlText(cjbcnn) & "','" & SeoSqlText(conbb) & "','" & Date.Today & "')")

                    SetSeo(i, cjbcu, cjbcc, cjbcnn, "-", "-", "-")
            End Select

        Next

        ' Set even if every entry failed, since Resume Next lets the loop reach its end.
        seook1 = True
    End Sub


End Class
End Namespace
