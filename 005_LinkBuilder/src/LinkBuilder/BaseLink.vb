' Runs the SEO lookup and friend-link checks of the main form, and exports link trees to text,
' HTML or Excel files. QuerySeo and CheckLinks walk the checked rows of Form1 list views and call
' CSeo, PR and LinkBase.Links for each site. They show the results in other list views and save
' them to the seohis and linkcheck tables, which SeoHis, GetLinks, GetLinkCheckInit and
' GetLinkCheckHis read back into the form. All database work shares the connection myConn, opened
' on demand, with SQL built as text and string values escaped by SqlText. A saved link check is
' one text of CRLF-separated records, each made of "||"-separated fields, which GetLinkCheckHis
' splits apart again.
Imports System.Data.OleDb

Namespace LinkBuilder
Module BaseLink
    ''' <summary>
    ''' QuerySeo and CheckLinks only read this flag, before each list row. When it is False they
    ''' reset the pause and start buttons, show the paused status and leave. It has to be True when
    ''' either run starts, or the run stops before its first row.
    ''' </summary>
    Public isdoing As Boolean '是否正在核查中，用于暂停使用

    ''' <summary>
    ''' Win32 ShellExecute, ANSI entry point. The export methods use it with the Open verb to open
    ''' the saved file in its associated program; show command 1 opens a normal window.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    '查询SEO历史
    Public Sub SeoHis()
        ' Fills ListView20 with the seohis rows of the site shown in lblsite, for one day or a day
        ' range picked with dt1 and dt2. Under On Error Resume Next a failing statement is skipped
        ' and the next one runs, so no error reaches the caller.
        On Error Resume Next
        ' lblsite holds - or nothing when no site list is chosen. In that case the user is told,
        ' and no query is run.
        If Form1.lblsite.Text = "-" Or Form1.lblsite.Text = "" Then
            MsgBox("请先选择一个网站列表，再查询SEO指数历史！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim mycmd As New OleDbCommand
        mycmd.Connection = myConn
        Dim myReader As OleDbDataReader
        Dim strsql As String

        ' When both pickers show the same calendar day, addtime must match exactly. It is compared
        ' as the date turned into text with the current culture, the same form QuerySeo writes
        ' through Date.Today.
        If Form1.dt1.Value.Date = Form1.dt2.Value.Date Then
            strsql = "select * from seohis where siteurl = '" & SqlText(Form1.lblsite.Text) & "' and addtime = '" & Form1.dt1.Value.Date & "' order by addtime desc"
        Else
            ' When dt2 is later, the first datediff test keeps rows whose addtime is on or after
            ' dt1's day, and the second keeps rows on or before dt2's day. With dt1 on the 3rd and
            ' dt2 on the 5th, rows of the 3rd, 4th and 5th match. When dt2 is earlier, the method
            ' returns without touching the list.
            If Form1.dt2.Value > Form1.dt1.Value Then

                strsql = "select * from seohis where siteurl = '" & SqlText(Form1.lblsite.Text) & "' and datediff('d',addtime,'" & Form1.dt1.Value.Date & "')<=0 and datediff('d',addtime,'" & Form1.dt2.Value.Date & "')>=0 order by addtime desc"
            Else
                Exit Sub
            End If
        End If
        ' The list is cleared only once a valid query exists, so an inverted range leaves the
        ' previous results on screen.
        Form1.ListView20.Items.Clear()
        mycmd.CommandText = strsql
        myReader = mycmd.ExecuteReader
        Form1.status1.Text = "进行中..."
        Form1.status2.Text = "正在读取网站SEO指数历史数据"
        ' Each seohis row becomes one item with addtime as its text. Subitems follow in a fixed
        ' order: per-engine index, link, snapshot and period columns, then PR, Alexa, the two rank
        ' columns, the URL and addtime again. This order has to match the columns of ListView20.
        Do While myReader.Read
            Form1.ListView20.Items.Add(myReader("addtime"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("baidus"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("baidud"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("baidusnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("baiduzd7"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("baiduzd30"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("baiduzd365"))

            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("googles"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("googled"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("googlezd7"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("googlezd30"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("googlezd365"))

            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("yahoos"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("yahood"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("yahoosnap"))

            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("sogous"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("sogoud"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("sogousnap"))

            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("sosos"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("sososnap"))

            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("youdaos"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("youdaod"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("youdaosnap"))

            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("pr"))

            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("alexa"))

            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("sogourank"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("cnrank"))

            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("siteurl"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(myReader("addtime"))

            ' Rows start checked. Tag holds the first column of the row, read by position.
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).Checked = True
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).Tag = myReader(0)
            ' Lets the form repaint and handle input while a long history loads.
            Application.DoEvents()
        Loop
        ' The status bar returns to ready after the last row. An empty result leaves the list
        ' cleared.
        Form1.status1.Text = "就绪"
        Form1.status2.Text = ""
        myReader.Close()
        mycmd.Dispose()
    End Sub
    '读取SEO信息
    Public Sub QuerySeo()
        ' For every checked site in ListView14 that ListView19 does not yet list, queries the
        ' engines and metrics ticked on the form. It shows one ListView19 row per engine plus one
        ' ListView18 row of PR, Alexa and the two ranks, then saves today's values to seohis.
        ' Errors are skipped statement by statement.
        On Error Resume Next
        Dim seo As New CSeo
        Dim prChecker As New PR
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim mycmd As New OleDbCommand
        mycmd.Connection = myConn
        ' These are declared once for all sites. Each pass assigns every one of them, in either
        ' the ticked or the unticked branch, so no value carries over from the previous site. The
        ' text "-" marks a metric that was not queried this time.
        Dim prank, alexa, baidus, baidud, baidusnap, baiduzd7, baiduzd30, baiduzd365, googles, googled, googlezd7, googlezd30, googlezd365, yahoos, yahood, yahoosnap, sogous, sogoud, sogousnap, sosos, sososnap, youdaos, youdaod, youdaosnap, sogourank, cnrank As String
        Dim i As Integer, siteurl As String
        Dim strsql As String
        Dim myReader As OleDbDataReader
        ' The pause flag is tested before each row. Sites finished before a pause are already
        ' saved; the remaining sites are left untouched.
        For i = 0 To Form1.ListView14.Items.Count - 1
            If Not isdoing Then
                Form1.Button128.Enabled = False
                Form1.Button128.Text = "暂 停"
                Form1.Button127.Enabled = True
                Form1.status1.Text = "已暂停"
                Exit Sub
            End If
            If Form1.ListView14.Items(i).Checked Then
                siteurl = Form1.ListView14.Items(i).Text
                ' CheckInSeo compares the URL with subitem 5 of each ListView19 row, which is
                ' where every engine row stores siteurl. A site already shown is therefore not
                ' queried again, and a blank URL also counts as present.
                If Not CheckInSeo(siteurl, Form1.ListView19) Then
                    ' Every engine row has the same layout: engine name, site index, links,
                    ' snapshot, period text, URL. Columns an engine does not offer get "-", so
                    ' that subitem 5 is always the URL.
                    If Form1.seobaidu.Checked Then
                        Form1.ListView19.Items.Add("百度")
                        Application.DoEvents()
                        If Form1.seoindex.Checked Then
                            ' The second argument selects which count is fetched: site gives the
                            ' value stored as baidus and link the value stored as baidud. The same
                            ' pattern holds for the other engines.
                            baidus = seo.GetBaidu(siteurl, "site")
                        Else
                            baidus = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(baidus)
                        Application.DoEvents()
                        If Form1.seolink.Checked Then
                            baidud = seo.GetBaidu(siteurl, "link")
                        Else
                            baidud = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(baidud)
                        Application.DoEvents()
                        If Form1.seosnap.Checked Then
                            baidusnap = seo.GetBaiduSnap(siteurl)
                        Else
                            baidusnap = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(baidusnap)
                        Application.DoEvents()
                        If Form1.seozd.Checked Then
                            ' Baidu's three periods are passed as 7, 30 and 365, while Google's
                            ' below are passed as w, m and y. Both are saved to the zd7, zd30 and
                            ' zd365 columns and shown as 周, 月 and 年 in a single cell.
                            baiduzd7 = seo.GetBaiduZd(siteurl, "7")
                            baiduzd30 = seo.GetBaiduZd(siteurl, "30")
                            baiduzd365 = seo.GetBaiduZd(siteurl, "365")
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("周:" & baiduzd7 & " 月:" & baiduzd30 & " 年:" & baiduzd365)
                        Else
                            baiduzd7 = "-"
                            baiduzd30 = "-"
                            baiduzd365 = "-"
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(siteurl)
                        Application.DoEvents()
                    Else
                        ' When an engine is not ticked, its values become "-". The save step then
                        ' leaves those seohis columns as they were.
                        baidus = "-"
                        baidud = "-"
                        baidusnap = "-"
                        baiduzd7 = "-"
                        baiduzd30 = "-"
                        baiduzd365 = "-"
                    End If

                    If Form1.seogoogle.Checked Then
                        Form1.ListView19.Items.Add("谷歌")
                        Application.DoEvents()
                        If Form1.seoindex.Checked Then
                            googles = seo.GetGoogle(siteurl, "site")
                        Else
                            googles = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(googles)
                        Application.DoEvents()
                        If Form1.seolink.Checked Then
                            googled = seo.GetGoogle(siteurl, "link")
                        Else
                            googled = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(googled)
                        Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-") '谷歌不查询快照
                        Application.DoEvents()
                        If Form1.seozd.Checked Then
                            googlezd7 = seo.GetGoogleZd(siteurl, "w")
                            googlezd30 = seo.GetGoogleZd(siteurl, "m")
                            googlezd365 = seo.GetGoogleZd(siteurl, "y")
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("周:" & googlezd7 & " 月:" & googlezd30 & " 年:" & googlezd365)
                        Else
                            googlezd7 = "-"
                            googlezd30 = "-"
                            googlezd365 = "-"
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(siteurl)
                        Application.DoEvents()
                    Else
                        googles = "-"
                        googled = "-"
                        googlezd7 = "-"
                        googlezd30 = "-"
                        googlezd365 = "-"
                    End If

                    If Form1.seoyahoo.Checked Then
                        ' The Yahoo row has index, links and snapshot. Its period cell is fixed at
                        ' "-", and the yahoo values are saved to the yahoo columns only.
                        Form1.ListView19.Items.Add("雅虎")
                        Application.DoEvents()
                        If Form1.seoindex.Checked Then
                            yahoos = seo.GetYahoo(siteurl, "site")
                        Else
                            yahoos = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(yahoos)
                        Application.DoEvents()
                        If Form1.seolink.Checked Then
                            yahood = seo.GetYahoo(siteurl, "link")
                        Else
                            yahood = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(yahood)
                        Application.DoEvents()
                        If Form1.seosnap.Checked Then
                            yahoosnap = seo.GetYahooSnap(siteurl)
                        Else
                            yahoosnap = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(yahoosnap)
                        Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-") '雅虎也不查询周月年指数
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(siteurl)
                        Application.DoEvents()
                    Else
                        yahoos = "-"
                        yahood = "-"
                        yahoosnap = "-"
                    End If


                    If Form1.seosogou.Checked Then
                        ' The Sogou row follows the Yahoo layout: index, links and snapshot are
                        ' queried, and the period cell is "-".
                        Form1.ListView19.Items.Add("搜狗")
                        Application.DoEvents()
                        If Form1.seoindex.Checked Then
                            sogous = seo.GetSogou(siteurl, "site")
                        Else
                            sogous = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sogous)
                        Application.DoEvents()
                        If Form1.seolink.Checked Then
                            sogoud = seo.GetSogou(siteurl, "link")
                        Else
                            sogoud = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sogoud)
                        Application.DoEvents()
                        If Form1.seosnap.Checked Then
                            sogousnap = seo.GetSogouSnap(siteurl)
                        Else
                            sogousnap = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sogousnap)
                        Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-") '搜狗不查询周月年指数
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(siteurl)
                        Application.DoEvents()
                    Else
                        sogous = "-"
                        sogoud = "-"
                        sogousnap = "-"
                    End If
                    If Form1.seososo.Checked Then
                        ' The Soso row's link cell is fixed at "-", so only the index and snapshot
                        ' are queried.
                        Form1.ListView19.Items.Add("搜搜")
                        Application.DoEvents()
                        If Form1.seoindex.Checked Then
                            sosos = seo.GetSoso(siteurl, "site")
                        Else
                            sosos = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sosos)
                        Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-") '搜搜不查询外链
                        Application.DoEvents()
                        If Form1.seosnap.Checked Then
                            sososnap = seo.GetSosoSnap(siteurl)
                        Else
                            sososnap = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sososnap)
                        Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-") '搜捜不查询周月年指数
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(siteurl)
                        Application.DoEvents()
                    Else
                        sosos = "-"
                        sososnap = "-"
                    End If
                    If Form1.seoyoudao.Checked Then
                        Form1.ListView19.Items.Add("有道")
                        Application.DoEvents()
                        If Form1.seoindex.Checked Then
                            youdaos = seo.GetYoudao(siteurl, "site")
                        Else
                            youdaos = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(youdaos)
                        Application.DoEvents()
                        If Form1.seolink.Checked Then
                            youdaod = seo.GetYoudao(siteurl, "link")
                        Else
                            youdaod = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(youdaod)
                        Application.DoEvents()
                        If Form1.seosnap.Checked Then
                            youdaosnap = seo.GetYoudaoSnap(siteurl)
                        Else
                            youdaosnap = "-"
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(youdaosnap)
                        Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-") '有道不查询周月年指数
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(siteurl)
                        Application.DoEvents()
                    Else
                        youdaos = "-"
                        youdaod = "-"
                        youdaosnap = "-"
                    End If
                    If Form1.seopr.Checked Then
                        ' PR comes from the PR class, called with 0 as its second argument; Alexa
                        ' and the two ranks come from CSeo. Together they form one ListView18 row:
                        ' PR as the item text, then Alexa, sogourank, cnrank and the URL.
                        prank = prChecker.GetPageRank(siteurl, 0)
                    Else
                        prank = "-"
                    End If
                    Form1.ListView18.Items.Add(prank)
                    Application.DoEvents()
                    If Form1.seoalexa.Checked Then
                        alexa = seo.GetAlexa(siteurl)
                    Else
                        alexa = "-"
                    End If
                    Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(alexa)
                    Application.DoEvents()
                    If Form1.seosogourank.Checked Then
                        sogourank = seo.GetSogouRank(siteurl)
                    Else
                        sogourank = "-"
                    End If
                    Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(sogourank)
                    Application.DoEvents()
                    If Form1.seocnrank.Checked Then
                        cnrank = seo.GetCnRank(siteurl)
                    Else
                        cnrank = "-"
                    End If
                    Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(cnrank)
                    Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(siteurl)
                    ' Looks up today's seohis row for the site. addtime is compared as the
                    ' culture-formatted date text, the same form the insert below writes, so one
                    ' row per site per day is kept.
                    strsql = "select * from seohis where siteurl = '" & SqlText(siteurl) & "' and addtime = '" & Date.Today & "'"
                    mycmd.CommandText = strsql
                    ' If the command has lost its connection, it is given myConn again before
                    ' reuse.
                    If mycmd.Connection Is Nothing Then
                        mycmd.Connection = myConn
                    End If
                    myReader = mycmd.ExecuteReader
                    ' Read is called before HasRows so that, when a row exists, myReader(0) below
                    ' returns its first column for the update's where clause.
                    myReader.Read()
                    If myReader.HasRows Then
                        ' When today's row exists, only columns whose new value is not "-" are
                        ' set. Metrics not queried in this run keep whatever was saved earlier the
                        ' same day.
                        strsql = "update seohis set "
                        If baidus <> "-" Then
                            strsql = strsql & "baidus = '" & SqlText(baidus) & "', "
                        End If
                        If baidud <> "-" Then
                            strsql = strsql & "baidud = '" & SqlText(baidud) & "', "
                        End If
                        If baidusnap <> "-" Then
                            strsql = strsql & "baidusnap = '" & SqlText(baidusnap) & "', "
                        End If
                        If baiduzd7 <> "-" Then
                            strsql = strsql & "baiduzd7 = '" & SqlText(baiduzd7) & "', "
                        End If
                        If baiduzd30 <> "-" Then
                            strsql = strsql & "baiduzd30 = '" & SqlText(baiduzd30) & "', "
                        End If
                        If baiduzd365 <> "-" Then
                            strsql = strsql & "baiduzd365 = '" & SqlText(baiduzd365) & "', "
                        End If
                        If googles <> "-" Then
                            strsql = strsql & "googles = '" & SqlText(googles) & "', "
                        End If
                        If googled <> "-" Then
                            strsql = strsql & "googled = '" & SqlText(googled) & "', "
                        End If
                        If googlezd7 <> "-" Then
                            strsql = strsql & "googlezd7 = '" & SqlText(googlezd7) & "', "
                        End If
                        If googlezd30 <> "-" Then
                            strsql = strsql & "googlezd30 = '" & SqlText(googlezd30) & "', "
                        End If
                        If googlezd365 <> "-" Then
                            strsql = strsql & "googlezd365 = '" & SqlText(googlezd365) & "', "
                        End If
                        If yahoos <> "-" Then
                            strsql = strsql & "yahoos = '" & SqlText(yahoos) & "', "
                        End If
                        If yahood <> "-" Then
                            strsql = strsql & "yahood = '" & SqlText(yahood) & "', "
                        End If
                        If yahoosnap <> "-" Then
                            strsql = strsql & "yahoosnap = '" & SqlText(yahoosnap) & "', "
                        End If
                        If sogous <> "-" Then
                            strsql = strsql & "sogous = '" & SqlText(sogous) & "', "
                        End If
                        If sogoud <> "-" Then
                            strsql = strsql & "sogoud = '" & SqlText(sogoud) & "', "
                        End If
                        If sogousnap <> "-" Then
                            strsql = strsql & "sogousnap = '" & SqlText(sogousnap) & "', "
                        End If
                        If sosos <> "-" Then
                            strsql = strsql & "sosos = '" & SqlText(sosos) & "', "
                        End If
                        If sososnap <> "-" Then
                            strsql = strsql & "sososnap = '" & SqlText(sososnap) & "', "
                        End If
                        If youdaos <> "-" Then
                            strsql = strsql & "youdaos = '" & SqlText(youdaos) & "', "
                        End If
                        If youdaod <> "-" Then
                            strsql = strsql & "youdaod = '" & SqlText(youdaod) & "', "
                        End If
                        If youdaosnap <> "-" Then
                            strsql = strsql & "youdaosnap = '" & SqlText(youdaosnap) & "', "
                        End If
                        If prank <> "-" Then
                            strsql = strsql & "pr = '" & SqlText(prank) & "', "
                        End If
                        If alexa <> "-" Then
                            strsql = strsql & "alexa = '" & SqlText(alexa) & "', "
                        End If
                        If cnrank <> "-" Then
                            strsql = strsql & "cnrank = '" & SqlText(cnrank) & "', "
                        End If
                        ' sogourank is the last field and gets no trailing comma. When it is "-",
                        ' the text ends in "', ", and appending " where" produces ",  where",
                        ' which the Replace turns into " where". For example, with only baidus =
                        ' 120 queried, the result is update seohis set baidus = '120' where id =
                        ' 7.
                        If sogourank <> "-" Then
                            strsql = strsql & "sogourank = '" & SqlText(sogourank) & "'"
                        End If
                        strsql = strsql & " where id = " & myReader(0)
                        strsql = Replace(strsql, ",  where", " where")
                        ' The reader is closed before ExecuteNonQuery, because an open reader on
                        ' the shared OleDb connection would block another command.
                        myReader.Close()
                        mycmd.CommandText = strsql
                        mycmd.ExecuteNonQuery()
                    Else
                        myReader.Close()
                        ' When there is no row for today, one is inserted with every value, "-"
                        ' included, and today's date as addtime.
                        strsql = "insert into seohis(baidus,baidud,baidusnap,baiduzd7,baiduzd30,baiduzd365,googles,googled,googlezd7,googlezd30,googlezd365,yahoos,yahood,yahoosnap,pr,alexa,sogourank,cnrank,siteurl,addtime) values ('" & SqlText(baidus) & "','" & SqlText(baidud) & "','" & SqlText(baidusnap) & "','" & SqlText(baiduzd7) & "','" & SqlText(baiduzd30) & "','" & SqlText(baiduzd365) & "','" & SqlText(googles) & "','" & SqlText(googled) & "','" & SqlText(googlezd7) & "','" & SqlText(googlezd30) & "','" & SqlText(googlezd365) & "','" & SqlText(yahoos) & "','" & SqlText(yahood) & "','" & SqlText(yahoosnap) & "','" & SqlText(prank) & "','" & SqlText(alexa) & "','" & SqlText(sogourank) & "','" & SqlText(cnrank) & "','" & SqlText(siteurl) & "','" & Date.Today & "')"
                        mycmd.CommandText = strsql
                        mycmd.ExecuteNonQuery()
                    End If


                    mycmd.Dispose()
                End If
            End If
        Next
        ' After the last site, the status shows done and the two buttons return to the same idle
        ' states the pause path sets.
        Form1.status1.Text = "已完成"
        Form1.Button128.Text = "暂 停"
        Form1.Button128.Enabled = False
        Form1.Button127.Enabled = True
    End Sub

    '友链监控，检测当前专题下的友链情况
    Public Sub CheckLinks(ByVal chksite As String)
        ' Checks each checked friend link of ListView25 for the site chksite. For each link it
        ' collects PR, Alexa, Baidu index and snapshot, and Google index, then asks LinkBase.Links
        ' about the link back to chksite. It shows a ListView21 row, appends a record to checkstr,
        ' saves checkstr to linkcheck and stamps website.lastlinktime. There is no error handler
        ' here, so a failing call throws to the caller.
        Dim seo As New CSeo
        Dim Links As New LinkBase.Links
        Dim prChecker As New PR

        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If

        Dim mycmd As New OleDbCommand
        mycmd.Connection = myConn
        Dim prank, alexa, baidus, baidusnap, googles, checkstr, linkstr, strsql, siteurl, siteinfo As String
        Dim i As Integer
        Dim myReader As OleDbDataReader
        ' checkstr collects one record per link checked in this run, joined by CRLF. It is the
        ' text that linkcheck stores and GetLinkCheckHis splits.
        checkstr = ""

        For i = 0 To Form1.ListView25.Items.Count - 1
            ' On pause, the records gathered so far are inserted as a new linkcheck row, but only
            ' when CheckLinkSave allows it. lastlinktime is not updated, and otherwise nothing is
            ' written.
            If Not isdoing Then
                Form1.Button128.Enabled = False
                Form1.Button128.Text = "暂 停"
                Form1.Button127.Enabled = True
                Form1.status1.Text = "已暂停"
                If CheckLinkSave(chksite) Then
                    strsql = "INSERT into linkcheck (website,checktime,checkstr) values ('" & SqlText(chksite) & "','" & Now() & "','" & SqlText(checkstr) & "')"
                    mycmd.CommandText = strsql
                    If mycmd.Connection Is Nothing Then
                        mycmd.Connection = myConn
                    End If
                    mycmd.ExecuteNonQuery()
                End If

                Exit Sub
            End If
            If Form1.ListView25.Items(i).Checked Then
                siteurl = Form1.ListView25.Items(i).Text
                Form1.status2.Text = "当前检测链接：" & siteurl
                ' The bar moves once per checked row, duplicates included. status3 shows it as
                ' value/maximum, for example 3/10.
                Form1.statuspg.Value = Form1.statuspg.Value + 1
                Form1.status3.Text = Form1.statuspg.Value & "/" & Form1.statuspg.Maximum
                ' CheckInLink compares against the item text of ListView21, which is the link URL.
                ' A URL listed twice in ListView25 is therefore checked once.
                If Not CheckInLink(siteurl, Form1.ListView21) Then
                    Form1.ListView21.Items.Add(siteurl)

                    Form1.status4.Text = "正在检测PR"
                    My.Application.DoEvents()
                    prank = prChecker.GetPageRank(siteurl, 0)
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(prank)

                    Form1.status4.Text = "正在检测Alexa"
                    My.Application.DoEvents()
                    alexa = seo.GetAlexa(siteurl)
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(alexa)

                    Form1.status4.Text = "正在检测百度收录"
                    My.Application.DoEvents()
                    baidus = seo.GetBaidu(siteurl, "site")
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(baidus)

                    Form1.status4.Text = "正在检测百度快照"
                    My.Application.DoEvents()
                    baidusnap = seo.GetBaiduSnap(siteurl)
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(baidusnap)

                    Form1.status4.Text = "正在检测谷歌收录"
                    My.Application.DoEvents()
                    googles = seo.GetGoogle(siteurl, "site")
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(googles)

                    Form1.status4.Text = "正在检测本站链接详情"
                    My.Application.DoEvents()
                    ' Url is set to the site being monitored before CheckLinkDetail is asked about
                    ' siteurl. When linkerr is set afterwards, siteinfo is stored as the reason
                    ' the partner site failed.
                    Links.Url = chksite
                    siteinfo = Links.CheckLinkDetail(siteurl)
                    If Links.linkerr Then
                        ' Each record is seven "||"-separated fields: URL, PR, Alexa, Baidu index,
                        ' Baidu snapshot, Google index and detail. GetLinkCheckHis splits on "||",
                        ' reads the detail at SubItems(6) and looks for its start "对方网站" there,
                        ' so the field order and this wording must stay in step. A value that
                        ' itself contains "||" would shift the fields.
                        linkstr = siteurl & "||" & prank & "||" & alexa & "||" & baidus & "||" & baidusnap & "||" & googles & "||对方网站不可达到，原因:" & siteinfo
                        ' The no icon marks a failed link. GetLinkCheckHis later derives the same
                        ' mark from the stored detail text.
                        Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "no"
                    Else
                        ' For a reachable partner, the "not found" text or an empty result counts
                        ' as a failure; any other detail text is shown as ok.
                        If siteinfo = "未发现本站链接" Or siteinfo = "" Then
                            Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "no"
                        Else
                            Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "ok"
                        End If
                        linkstr = siteurl & "||" & prank & "||" & alexa & "||" & baidus & "||" & baidusnap & "||" & googles & "||" & siteinfo
                    End If
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(siteinfo)
                    ' The first record starts checkstr with no leading CRLF, so splitting on CRLF
                    ' gives no empty first record.
                    If checkstr = "" Then
                        checkstr = linkstr
                    Else
                        checkstr = checkstr & vbCrLf & linkstr
                    End If
                    ' Tag keeps the full "||" record of this row.
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).Tag = linkstr
                    My.Application.DoEvents()
                End If
            End If
        Next
        '将友链检测信息写入数据库
        If CheckLinkSave(chksite) Then
            ' CheckLinkSave decides between a new history row and an overwrite. When the last
            ' check is older than the hour interval chosen in ComboBox23, or there was no check
            ' yet, a new linkcheck row is inserted with the current time.
            strsql = "INSERT into linkcheck (website,checktime,checkstr) values ('" & SqlText(chksite) & "','" & Now() & "','" & SqlText(checkstr) & "')"
            mycmd.CommandText = strsql
            If mycmd.Connection Is Nothing Then
                mycmd.Connection = myConn
            End If
            mycmd.ExecuteNonQuery()
        Else
            ' Within the interval, the newest linkcheck row of the site (highest id) has its
            ' checkstr replaced, so repeated checks inside, say, 24 hours leave one record.
            ' myReader(0) is read after Read, so such a row must exist.
            strsql = "select top 1 id from linkcheck where website = '" & SqlText(chksite) & "' order by id desc"
            mycmd.CommandText = strsql
            If mycmd.Connection Is Nothing Then
                mycmd.Connection = myConn
            End If
            myReader = mycmd.ExecuteReader
            myReader.Read()
            strsql = "update linkcheck set checkstr = '" & SqlText(checkstr) & "' where id =" & myReader(0)
            myReader.Close()
            mycmd.CommandText = strsql
            mycmd.ExecuteNonQuery()
        End If

        ' Stamping lastlinktime after saving starts the next interval that CheckLinkSave measures.
        strsql = "update website set lastlinktime = '" & Now() & "' where url ='" & SqlText(chksite) & "'"
        mycmd.CommandText = strsql
        mycmd.ExecuteNonQuery()
        mycmd.Dispose()
        Form1.status1.Text = "已完成"
        Form1.status2.Text = ""
        Form1.status3.Text = ""
        Form1.status4.Text = ""
        Form1.Button128.Text = "暂 停"
        ' The buttons return to the same idle states used by the pause path.
        Form1.Button128.Enabled = False
        Form1.Button127.Enabled = True
    End Sub

    '获取友链
    Public Sub GetLinks(ByVal siteurl As String)
        ' Reloads ListView25 with the site's links in id order, all checked, each Tag holding the
        ' row's first column. CheckLinks walks this list.
        On Error Resume Next
        ' The literal 网站 is taken as no site chosen and leaves the list unchanged.
        If siteurl = "网站" Then
            Exit Sub
        End If
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim mycmd As New OleDbCommand
        mycmd.Connection = myConn
        Dim myReader As OleDbDataReader
        Dim strsql As String
        strsql = "select * from links where website = '" & SqlText(siteurl) & "' order by id"
        mycmd.CommandText = strsql
        myReader = mycmd.ExecuteReader
        ' The list is cleared only after the query has run.
        Form1.ListView25.Items.Clear()
        Do While myReader.Read
            Form1.ListView25.Items.Add(myReader("linkurl"))
            Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).SubItems.Add(myReader("linktitle"))
            Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Tag = myReader(0)
            Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Checked = True
        Loop
        myReader.Close()
        mycmd.Dispose()
    End Sub

    '初始化友链检测数据
    Public Sub GetLinkCheckInit()
        ' Fills the two filter lists of the history view. ListView2 gets 所有日期 followed by each
        ' check time of the site, each tagged with its id. ListView3 gets 所有网站 followed by each
        ' link URL and title. These two first entries are the texts LinkCheckHisGo takes as no
        ' filter.
        On Error Resume Next
        ' The site is the GroupBox1 caption up to its first 友; for a caption abc.com友链 that is
        ' abc.com. An empty part, as when the caption starts with 友, skips the whole load.
        If Form1.GroupBox1.Text.Split("友")(0) <> "" Then
            If myConn.State = ConnectionState.Closed Then
                myConn.Open()
            End If
            Dim mycmd As New OleDbCommand
            mycmd.Connection = myConn
            Dim myReader As OleDbDataReader
            Dim strsql As String
            strsql = "select id,checktime from linkcheck where website = '" & SqlText(Form1.GroupBox1.Text.Split("友")(0)) & "'"
            mycmd.CommandText = strsql
            myReader = mycmd.ExecuteReader
            ' Both lists are cleared and rebuilt on every call, so a repeated call adds no
            ' duplicates.
            Form1.ListView2.Items.Clear()
            Form1.ListView2.Items.Add("所有日期")
            Do While myReader.Read
                Form1.ListView2.Items.Add(myReader(1))
                Form1.ListView2.Items(Form1.ListView2.Items.Count - 1).Tag = myReader(0)
            Loop
            myReader.Close()
            strsql = "select linkurl,linktitle from links where website = '" & SqlText(Form1.GroupBox1.Text.Split("友")(0)) & "'"
            mycmd.CommandText = strsql
            myReader = mycmd.ExecuteReader
            Form1.ListView3.Items.Clear()
            Form1.ListView3.Items.Add("所有网站")
            Do While myReader.Read
                Form1.ListView3.Items.Add(myReader(0))
                Form1.ListView3.Items(Form1.ListView3.Items.Count - 1).SubItems.Add(myReader(1))
            Loop
            myReader.Close()
            mycmd.Dispose()
        End If
    End Sub

    '获取友链检测的历史情况
    Public Sub GetLinkCheckHis()
        ' Lists every saved link-check record of the site in ListView1, newest check first. Only
        ' records that pass the date and link filters of LinkCheckHisGo are kept, and each is
        ' marked ok or no from its detail field.
        On Error Resume Next
        If Form1.GroupBox1.Text.Split("友")(0) <> "" Then
            Form1.status1.Text = "进行中..."
            Form1.status2.Text = "正在获取友链检测历史数据"
            Dim checkstr, siteid, myval As String
            Dim i, j As Integer
            Dim myvals, bloglink As Object
            ' siteid is the same caption prefix that GetLinkCheckInit uses, so both views refer to
            ' the same website value.
            siteid = Form1.GroupBox1.Text.Split("友")(0)
            If myConn.State = ConnectionState.Closed Then
                myConn.Open()
            End If
            Dim mycmd As New OleDbCommand
            mycmd.Connection = myConn
            Dim strsql As String
            strsql = "select * from linkcheck where website = '" & SqlText(siteid) & "' order by checktime desc"
            mycmd.CommandText = strsql
            Dim myReader As OleDbDataReader
            myReader = mycmd.ExecuteReader
            Form1.ListView1.Items.Clear()
            Do While myReader.Read
                ' The fourth column of the linkcheck row, read by position, is the stored check
                ' text.
                checkstr = myReader(3)
                ' Each CRLF-separated line is one record. Empty lines and records with an empty
                ' URL are skipped.
                myvals = Split(checkstr, vbCrLf)

                For i = 0 To UBound(myvals)
                    If myvals(i) <> "" Then
                        myval = myvals(i)
                        bloglink = Split(myval, "||")
                        If bloglink(0) <> "" Then
                            If LinkCheckHisGo(bloglink(0), myReader("checktime")) Then
                                Form1.ListView1.Items.Add(bloglink(0))
                                ' Fields after the URL become subitems 1, 2 and so on, and empty
                                ' fields are shown as "-". The check time is added as the last
                                ' subitem, so a seven-field record has its detail in subitem 6 and
                                ' its time in subitem 7.
                                For j = 1 To UBound(bloglink)
                                    If bloglink(j) <> "" Then
                                        Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add(bloglink(j))
                                    Else
                                        Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add("-")
                                    End If
                                Next
                                Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add(myReader("checktime"))
                                Dim netype As String = Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text
                                ' These texts are the ones the link checks write: the start of the
                                ' unreachable-reason prefix and the "not found" result.
                                If InStr(Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text, "对方网站") <> 0 Then
                                    Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "no"
                                Else
                                    If InStr(Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text, "未发现本站") <> 0 Then
                                        Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "no"
                                    Else
                                        Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "ok"
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Loop
            ' Both status texts return to ready. A site with no saved checks leaves ListView1
            ' empty.
            myReader.Close()
            mycmd.Dispose()
            Form1.status1.Text = "就绪"
            Form1.status2.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Filter for history records. lblcheckdate and lblchecklink each hold either the all-dates or
    ''' all-sites text, or a chosen value. A chosen value must equal the record's check time or URL
    ''' after trimming, ignoring case. For example, all dates with link abc.com passes every record
    ''' of abc.com from any check.
    ''' </summary>
    Private Function LinkCheckHisGo(ByVal linkurl As String, ByVal checktime As String) As Boolean
        If Form1.lblcheckdate.Text = "所有日期" And Form1.lblchecklink.Text = "所有网站" Then
            Return True
        Else
            If Form1.lblcheckdate.Text = "所有日期" Then
                If linkurl.Trim.ToLower = Form1.lblchecklink.Text.Trim.ToLower Then
                    Return True
                Else
                    Return False
                End If
            Else
                If Form1.lblchecklink.Text = "所有网站" Then
                    ' The time is compared as text, so the label must hold it in the same form as
                    ' the ListView2 items that GetLinkCheckInit builds from the same column.
                    If checktime.Trim.ToLower = Form1.lblcheckdate.Text.Trim.ToLower Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If checktime.Trim.ToLower = Form1.lblcheckdate.Text.Trim.ToLower And linkurl.Trim.ToLower = Form1.lblchecklink.Text.Trim.ToLower Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            End If
        End If
    End Function
    '检测链接保存信息
    Public Function CheckLinkSave(ByVal chksite As String) As Boolean
        ' Returns True when chksite has no lastlinktime yet, or its last check is more hours ago
        ' than the number in ComboBox23, whose 小时 suffix is removed before CInt. For example, with
        ' 24小时, a check 30 hours ago gives 30 > 24 and True, while 10 hours ago gives False.
        ' DateDiff counts hour boundaries crossed, so exactly 24 gives False.
        On Error Resume Next       '错误跳过
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim mycmd As New OleDbCommand
        mycmd.Connection = myConn
        Dim myReader As OleDbDataReader
        Dim strLastTime As String
        Dim strsql As String
        strsql = "select lastlinktime from website where url = '" & SqlText(chksite) & "'"
        mycmd.CommandText = strsql
        myReader = mycmd.ExecuteReader()
        myReader.Read()
        If IsDBNull(myReader(0)) Then
            myReader.Close()
            Return True
        Else
            strLastTime = myReader(0)
            myReader.Close()
            If DateDiff("h", strLastTime, Now()) > CInt(Form1.ComboBox23.Text.Replace("小时", "")) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
    '查询SEO指数的时候，判断一个网站是否已经检测
    Private Function CheckInSeo(ByVal strs As String, ByVal lvw As ListView) As Boolean
        ' Returns True when strs is blank, or equals subitem 5 of any row of lvw after trimming
        ' and ignoring case. QuerySeo passes ListView19, whose subitem 5 is the URL.
        Dim i As Integer
        If Trim(strs) = "" Then
            CheckInSeo = True
            Exit Function
        End If
        For i = 0 To lvw.Items.Count - 1
            If lvw.Items(i).SubItems(5).Text.Trim.ToLower = LCase(Trim(strs)) Then       '存在
                CheckInSeo = True
                Exit Function
            End If
        Next i
        CheckInSeo = False
    End Function
    '友链监控的时候，判断是否存在
    Private Function CheckInLink(ByVal strs As String, ByVal lvw As ListView) As Boolean
        ' Same test as CheckInSeo, but against each item's own text. A blank strs counts as
        ' present, so it is skipped.
        Dim i As Integer
        If Trim(strs) = "" Then
            CheckInLink = True
            Exit Function
        End If
        For i = 0 To lvw.Items.Count - 1
            If lvw.Items(i).Text.Trim.ToLower = LCase(Trim(strs)) Then       '存在
                CheckInLink = True
                Exit Function
            End If
        Next i
        CheckInLink = False
    End Function
    '得到最大网站ID
    Function GetMaxSiteId() As Integer
        ' Returns the highest id in website. myConn is not opened here, so it must already be
        ' open. On an empty table, max(id) is NULL, and with no error handler the Integer
        ' conversion raises an error to the caller.
        Dim mycmd As New OleDbCommand
        mycmd.Connection = myConn
        Dim maxId As Integer
        Dim strsql As String
        Dim myReader As OleDbDataReader
        strsql = "select max(id) from website "
        mycmd.CommandText = strsql
        myReader = mycmd.ExecuteReader
        myReader.Read()
        maxId = myReader(0)
        myReader.Close()
        mycmd.Dispose()
        Return maxId
    End Function
    '得到最大链接ID
    Function GetMaxLinkId() As Integer
        ' Same as GetMaxSiteId, for the links table.
        Dim mycmd As New OleDbCommand
        mycmd.Connection = myConn
        Dim maxId As Integer
        Dim strsql As String
        Dim myReader As OleDbDataReader
        strsql = "select max(id) from links "
        mycmd.CommandText = strsql
        myReader = mycmd.ExecuteReader
        myReader.Read()
        maxId = myReader(0)
        myReader.Close()
        mycmd.Dispose()
        Return maxId
    End Function
    '把网站导出到Txt
    Public Sub TreeviewToTxt(ByVal tv As TreeView)
        ' Writes the tree as plain text: each top node on its own line, with its direct children
        ' below it indented by four spaces; deeper levels are not written. The saved file is then
        ' opened through ShellExecute.
        On Error Resume Next
        Dim i, j As Integer
        Dim json As String
        If tv.Nodes.Count = 0 Then
            MsgBox("没有数据需要导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Form1.SaveFileDialog1.FileName = ""
        Form1.SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        Form1.SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        Form1.SaveFileDialog1.ShowDialog()
        Dim savefile As String
        savefile = Form1.SaveFileDialog1.FileName
        ' Cancelling the dialog leaves FileName empty, which ends the export with no file written.
        If savefile = "" Then
            Exit Sub
        End If
        json = ""

        For i = 0 To tv.Nodes.Count - 1
            json = json & tv.Nodes(i).Text & ControlChars.CrLf
            If tv.Nodes(i).Nodes.Count > 0 Then
                For j = 0 To tv.Nodes(i).Nodes.Count - 1
                    json = json & "    " & tv.Nodes(i).Nodes(j).Text & ControlChars.CrLf
                Next
            End If
        Next
        SaveToFile(json, savefile)
        MsgBox("导出完成！", MsgBoxStyle.Information)
        ' Handle.ToInt32 fits the Integer hwnd of the declaration.
        ShellExecute(Form1.Handle.ToInt32, "Open", savefile, "", "", 1) '打开文件
    End Sub

    '把网站导出到Htm
    Public Sub TreeviewToHtm(ByVal tv As TreeView)
        On Error Resume Next
        Dim i, j As Integer
        Dim json As String
        If tv.Nodes.Count = 0 Then
            MsgBox("没有数据需要导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Form1.SaveFileDialog1.FileName = ""
        Form1.SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        Form1.SaveFileDialog1.Filter = "网页文档(*.htm)|*.htm"
        Form1.SaveFileDialog1.ShowDialog()
        Dim savefile As String
        savefile = Form1.SaveFileDialog1.FileName
        If savefile = "" Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        ' json holds HTML text here. Anchors are appended to it, and the page is written as built,
        ' with no closing tags.
        json = "<html><title>外链分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body>"
        For i = 0 To tv.Nodes.Count - 1
            json = json & "<a href = http://" & tv.Nodes(i).Text & " target=_blank>" & tv.Nodes(i).Text & "</a><br/>"
            If tv.Nodes(i).Nodes.Count > 0 Then
                For j = 0 To tv.Nodes(i).Nodes.Count - 1
                    json = json & "&nbsp;&nbsp;&nbsp;&nbsp;<a href =  http://" & tv.Nodes(i).Nodes(j).Text & " target=_blank>" & tv.Nodes(i).Nodes(j).Text & "</a><br/>"
                Next
            End If
        Next
        SaveToFile(json, savefile)
        Cursor.Current = Cursors.Arrow
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ShellExecute(Form1.Handle.ToInt32, "Open", savefile, "", "", 1)
        End If
    End Sub

    '将外链分析信息导出到htm上面，带颜色
    Public Sub TreeviewToHtm1(ByVal tv As TreeView)
        On Error Resume Next
        Dim i, j, m, n, k As Integer
        Dim linkname As String
        If tv.Nodes.Count = 0 Then
            MsgBox("没有数据需要导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Form1.SaveFileDialog1.FileName = ""
        Form1.SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        Form1.SaveFileDialog1.Filter = "网页文档(*.htm)|*.htm"
        Form1.SaveFileDialog1.ShowDialog()
        Dim savefile As String
        savefile = Form1.SaveFileDialog1.FileName
        If savefile = "" Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        linkname = "<html><title>外链分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body>"
        ' Five levels are exported, each indented two more &nbsp; than its parent (0, 2, 4, 6, 8);
        ' nodes below the fifth level are left out.
        For i = 0 To tv.Nodes.Count - 1
            linkname = linkname & "<a href = " & tv.Nodes(i).Text & " target=_blank>" & tv.Nodes(i).Text & "</a><br/>"
            If tv.Nodes(i).Nodes.Count > 0 Then
                For j = 0 To tv.Nodes(i).Nodes.Count - 1
                    linkname = linkname & "&nbsp;&nbsp;<a href =  " & tv.Nodes(i).Nodes(j).Text & " target=_blank>" & tv.Nodes(i).Nodes(j).Text & "</a><br/>"
                    If tv.Nodes(i).Nodes(j).Nodes.Count > 0 Then
                        For m = 0 To tv.Nodes(i).Nodes(j).Nodes.Count - 1
                            linkname = linkname & "&nbsp;&nbsp;&nbsp;&nbsp;<a href =  " & tv.Nodes(i).Nodes(j).Nodes(m).Text & " target=_blank>" & tv.Nodes(i).Nodes(j).Nodes(m).Text & "</a><br/>"
                            If tv.Nodes(i).Nodes(j).Nodes(m).Nodes.Count > 0 Then
                                For n = 0 To tv.Nodes(i).Nodes(j).Nodes(m).Nodes.Count - 1
                                    linkname = linkname & "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<a href =  " & tv.Nodes(i).Nodes(j).Nodes(m).Nodes(n).Text & " target=_blank>" & tv.Nodes(i).Nodes(j).Nodes(m).Nodes(n).Text & "</a><br/>"
                                    If tv.Nodes(i).Nodes(j).Nodes(m).Nodes(n).Nodes.Count > 0 Then
                                        For k = 0 To tv.Nodes(i).Nodes(j).Nodes(m).Nodes(n).Nodes.Count - 1
                                            linkname = linkname & "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<a href =  " & tv.Nodes(i).Nodes(j).Nodes(m).Nodes(n).Nodes(k).Text & " target=_blank>" & tv.Nodes(i).Nodes(j).Nodes(m).Nodes(n).Nodes(k).Text & "</a><br/>"
                                        Next
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
            End If
        Next
        SaveToFile(linkname, savefile)
        Cursor.Current = Cursors.Arrow
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ShellExecute(Form1.Handle.ToInt32, "Open", savefile, "", "", 1)
        End If
    End Sub
    '把网站导出到Excel
    Public Sub TreeviewToExcel(ByVal tv As TreeView)
        ' Exports the tree into column A of a new Excel workbook through late-bound COM. Each top
        ' node gets one row, with its direct children on the following rows prefixed by three
        ' spaces; deeper levels are not written.
        On Error Resume Next
        Dim i, j As Integer
        Dim line As Integer
        If tv.Nodes.Count = 0 Then
            MsgBox("没有数据需要导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Form1.SaveFileDialog1.FileName = ""
        Form1.SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        Form1.SaveFileDialog1.Filter = "Excel文档(*.xls)|*.xls"
        Form1.SaveFileDialog1.ShowDialog()
        Dim savefile As String
        savefile = Form1.SaveFileDialog1.FileName
        If savefile = "" Then
            Exit Sub
        End If
        ' Under On Error Resume Next, a failed CreateObject leaves the error in Err. 429 is the VB
        ' error for a COM object that cannot be created, and here it is reported as Excel not
        ' installed.
        Dim MyExcel As Object = CreateObject("Excel.Application")
        If Err.Number = 429 Then
            MsgBox("未检测到您的电脑安装Excel,请安装后再使用本功能！")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        Dim MyCell, MyBook, MySheet As Object


        ' The instance stays hidden while the sheet is filled and saved.
        If MyExcel.Visible = True Then MyExcel.Visible = False
        MyBook = MyExcel.Workbooks.Add        '增加工作薄
        MySheet = MyBook.Sheets(1)        '指定操作的工作表
        MyCell = MySheet.rows(1)        '指定操作的单元格范围
        MyCell.Font.Size = 12        '指定字体大小，缺省为12
        line = 0
        For i = 0 To tv.Nodes.Count - 1
            line = line + 1
            MyCell.cells(line, 1) = tv.Nodes(i).Text
            If tv.Nodes(i).Nodes.Count > 0 Then
                For j = 0 To tv.Nodes(i).Nodes.Count - 1
                    line = line + 1
                    MyCell.cells(line, 1) = "   " & tv.Nodes(i).Nodes(j).Text
                Next
            End If
        Next

        MySheet.Columns.AutoFit()        '自动调整单元格宽度
        MySheet.SaveAs(savefile)        '保存到Excel网站
        ' Quit closes the Excel instance started above. The object variables are then cleared so
        ' the COM objects can be released.
        MyExcel.Quit()        '关闭Excel
        MyCell = Nothing
        MySheet = Nothing
        MyBook = Nothing
        MyExcel = Nothing

        Cursor.Current = Cursors.Arrow
        ' The file is opened only when the user confirms with OK.
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ShellExecute(Form1.Handle.ToInt32, "Open", savefile, "", "", 1)
        End If
    End Sub

    '拼接SQL文本时转义单引号
    Private Function SqlText(ByVal value As String) As String
        ' Doubles each single quote so the value can sit inside a '...' SQL literal: a'b becomes
        ' a''b.
        Return Replace(value, "'", "''")
    End Function
End Module
End Namespace
