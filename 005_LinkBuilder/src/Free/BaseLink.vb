' Handles the database work and exports behind Form1, all through the shared OleDb connection
' myConn, which each method opens only if it is closed and then leaves open. SeoHis shows stored
' seohis rows for a site. QuerySeo gathers metrics for each checked site and keeps one seohis row
' per site per day. CheckLinks checks a site's outbound links and saves a "||"-separated report to
' linkcheck. GetLinkCheckInit, GetLinkCheckHis and LinkCheckHisGo read those reports back and
' filter them. Long loops call DoEvents and test the shared isdoing flag before each item, so a
' button handler can stop a run. A value that was not requested is always stored and shown as "-".
Imports System.Data.OleDb

Namespace Free
Module BaseLink
    ''' <summary>
    ''' Run flag read by QuerySeo and CheckLinks before each item. Nothing in this module sets it to
    ''' True, so code that starts a run must set it first. When it is False, those loops restore
    ''' Button128 and Button127, set the paused status and return early. Results already written
    ''' stay in the database.
    ''' </summary>
    Public isdoing As Boolean

    ''' <summary>
    ''' ANSI entry point into shell32. The export methods call it with the "Open" verb and show
    ''' command 1, which opens the saved file in whatever application is associated with its
    ''' extension. The return value is not checked.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Int32, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Int32) As Int32

    ''' <summary>
    ''' Fills ListView20 with the stored seohis rows for the site named in lblsite, newest first. It
    ''' reads either the single day in dt1 or the inclusive range dt1..dt2. Under On Error Resume
    ''' Next, any failing statement is skipped and the method carries on.
    ''' </summary>
    Public Sub SeoHis()
        On Error Resume Next
        Dim strsql As String
        ' A label of "-" or an empty label means no site has been chosen, so the method warns the
        ' user and stops before it touches the database.
        If Form1.lblsite.Text = "-" Or Form1.lblsite.Text = "" Then MsgBox("请先选择一个网站列表，再查询SEO指数历史！", MsgBoxStyle.Information, "提示") : Exit Sub
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myComm As New OleDbCommand
        myComm.Connection = myConn
        Dim objReader As OleDbDataReader
        ' When both pickers show the same day, the query uses exact text equality on addtime. This
        ' matches because QuerySeo stores addtime as CStr of a Date, which is the same text form
        ' built here.
        If Form1.dt1.Value.Date = Form1.dt2.Value.Date Then
            strsql = "select * from seohis where siteurl = ? and addtime = ? order by addtime desc"
            myComm.Parameters.AddWithValue("@siteurl", Form1.lblsite.Text)
            myComm.Parameters.AddWithValue("@addtime", CStr(Form1.dt1.Value.Date))
        Else
            If Form1.dt2.Value > Form1.dt1.Value Then
                ' OleDb placeholders are positional, so the parameters must be added in this
                ' order. datediff('d',addtime,date1)<=0 keeps rows on or after dt1, and
                ' datediff('d',addtime,date2)>=0 keeps rows on or before dt2. For example, with
                ' dt1 on day 1, dt2 on day 5 and a row dated day 3, the results are -2 and 2, so
                ' the row is kept.
                strsql = "select * from seohis where siteurl = ? and datediff('d',addtime,?)<=0 and datediff('d',addtime,?)>=0 order by addtime desc"
                myComm.Parameters.AddWithValue("@siteurl", Form1.lblsite.Text)
                myComm.Parameters.AddWithValue("@date1", CStr(Form1.dt1.Value.Date))
                myComm.Parameters.AddWithValue("@date2", CStr(Form1.dt2.Value.Date))
            Else
                ' If dt2 is earlier than dt1, the method returns silently and ListView20 keeps
                ' whatever it showed before.
                Exit Sub
            End If
        End If
        ' The list is cleared only after a valid query exists, so a rejected date range does not
        ' blank the view.
        Form1.ListView20.Items.Clear()
        myComm.CommandText = strsql
        objReader = myComm.ExecuteReader
        Form1.status1.Text = "进行中..."
        Form1.status2.Text = "正在读取网站SEO指数历史数据"
        While (objReader.Read())
            ' The first column shows addtime. The subitems below follow a fixed order that must
            ' match ListView20's columns, and that order ends by repeating siteurl and addtime.
            Form1.ListView20.Items.Add(objReader("addtime"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("baidus"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("baidud"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("baidusnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("baiduzd7"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("baiduzd30"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("baiduzd365"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("googles"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("googled"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("googlezd7"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("googlezd30"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("googlezd365"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("yahoos"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("yahood"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("yahoosnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("sogous"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("sogoud"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("sogousnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("sosos"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("sososnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("youdaos"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("youdaod"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("youdaosnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("pr"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("alexa"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("sogourank"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("cnrank"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("siteurl"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(objReader("addtime"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).Checked = True
            ' Tag holds column 0 of the row. QuerySeo uses that same column as the seohis id.
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).Tag = objReader(0)
            ' DoEvents on each row keeps the window repainting while a long history loads.
            Application.DoEvents()
        End While
        Form1.status1.Text = "就绪"
        Form1.status2.Text = ""
        ' The reader is closed before the command is released, so that the next command on the
        ' shared connection can run.
        objReader.Close()
        myComm.Dispose()
    End Sub

    '查询SEO指数
    Public Sub QuerySeo()
        ' For each checked site in ListView14 that ListView19 does not already list, this calls
        ' CSeo and PR for each enabled engine. It adds one ListView19 row per engine and one
        ' ListView18 row for the rank values. It then either updates today's seohis row for the
        ' site or inserts a new one. Under On Error Resume Next, a failed lookup or SQL call is
        ' skipped and the loop moves on.
        On Error Resume Next
        Dim i As Integer
        Dim chksite As String
        Dim seoTool As New CSeo
        Dim prTool As New PR
        ' VB gives every name in a Dim list the trailing type, so all of these are Strings. They
        ' are declared once, outside the loop. Each site's pass assigns every one of them in
        ' either the enabled or the disabled branch, so no value carries over from the previous
        ' site.
        Dim chkBaidus, chkBaidud, chkBaidusnap, chkBaiduzd7, chkBaiduzd30, chkBaiduzd365 As String
        Dim chkGoogles, chkGoogled, chkGooglezd7, chkGooglezd30, chkGooglezd365 As String
        Dim chkYahoos, chkYahood, chkYahoosnap As String
        Dim chkSogous, chkSogoud, chkSogousnap As String
        Dim chkSosos, chkSososnap As String
        Dim chkYoudaos, chkYoudaod, chkYoudaosnap As String
        Dim chkPR, chkalexa, chkSogourank, chkcnrank As String
        Dim strsql As String
        '保存数据
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myComm As New OleDbCommand
        myComm.Connection = myConn
        For i = 0 To Form1.ListView14.Items.Count - 1
            ' The stop flag is checked before each site, so a pause takes effect between sites,
            ' never in the middle of one.
            If isdoing = False Then
                Form1.Button128.Enabled = False
                Form1.Button128.Text = "暂 停"
                Form1.Button127.Enabled = True
                Form1.status1.Text = "已暂停"
                Exit Sub
            End If
            If Form1.ListView14.Items(i).Checked = True Then
                chksite = Form1.ListView14.Items(i).Text
                ' CheckInSeo matches this site against SubItems(5) of ListView19. A site that is
                ' already listed is skipped entirely and is not saved again. A blank site also
                ' counts as listed, so it is skipped too.
                If CheckInSeo(chksite, Form1.ListView19) = True Then Continue For
                ' Every engine row added below fills exactly SubItems 1 to 5, with the site at
                ' index 5. Metrics an engine lacks are padded with "-" so that CheckInSeo always
                ' finds the site in the same column.
                If Form1.seobaidu.Checked = True Then
                    Form1.ListView19.Items.Add("百度")
                    Application.DoEvents()
                    ' The second argument picks the kind of count from the same GetBaidu call:
                    ' "site" for the index count and "link" for the link count.
                    If Form1.seoindex.Checked = True Then chkBaidus = seoTool.GetBaidu(chksite, "site") Else chkBaidus = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkBaidus)
                    Application.DoEvents()
                    If Form1.seolink.Checked = True Then chkBaidud = seoTool.GetBaidu(chksite, "link") Else chkBaidud = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkBaidud)
                    Application.DoEvents()
                    If Form1.seosnap.Checked = True Then chkBaidusnap = seoTool.GetBaiduSnap(chksite) Else chkBaidusnap = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkBaidusnap)
                    Application.DoEvents()
                    ' Three periods are requested, "7", "30" and "365", and shown together in one
                    ' cell. They are kept in separate variables because seohis stores each in its
                    ' own column.
                    If Form1.seozd.Checked = True Then
                        chkBaiduzd7 = seoTool.GetBaiduZd(chksite, "7")
                        chkBaiduzd30 = seoTool.GetBaiduZd(chksite, "30")
                        chkBaiduzd365 = seoTool.GetBaiduZd(chksite, "365")
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("周:" & chkBaiduzd7 & " 月:" & chkBaiduzd30 & " 年:" & chkBaiduzd365)
                    Else
                        chkBaiduzd7 = "-"
                        chkBaiduzd30 = "-"
                        chkBaiduzd365 = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                    End If
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chksite)
                    Application.DoEvents()
                Else
                    ' With this engine off, every one of its values becomes "-". The update below
                    ' then leaves the stored columns untouched, and an insert stores "-".
                    chkBaidus = "-" : chkBaidud = "-" : chkBaidusnap = "-" : chkBaiduzd7 = "-" : chkBaiduzd30 = "-" : chkBaiduzd365 = "-"
                End If
                If Form1.seogoogle.Checked = True Then
                    Form1.ListView19.Items.Add("谷歌")
                    Application.DoEvents()
                    If Form1.seoindex.Checked = True Then chkGoogles = seoTool.GetGoogle(chksite, "site") Else chkGoogles = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkGoogles)
                    Application.DoEvents()
                    If Form1.seolink.Checked = True Then chkGoogled = seoTool.GetGoogle(chksite, "link") Else chkGoogled = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkGoogled)
                    Application.DoEvents()
                    ' No snapshot value is fetched for this engine, so "-" fills column 3 to keep
                    ' the site at index 5.
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                    Application.DoEvents()
                    If Form1.seozd.Checked = True Then
                        ' GetGoogleZd takes the period codes "w", "m" and "y", where GetBaiduZd
                        ' takes day counts. The results go to the zd7, zd30 and zd365 columns in
                        ' the same order.
                        chkGooglezd7 = seoTool.GetGoogleZd(chksite, "w")
                        chkGooglezd30 = seoTool.GetGoogleZd(chksite, "m")
                        chkGooglezd365 = seoTool.GetGoogleZd(chksite, "y")
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("周:" & chkGooglezd7 & " 月:" & chkGooglezd30 & " 年:" & chkGooglezd365)
                    Else
                        chkGooglezd7 = "-"
                        chkGooglezd30 = "-"
                        chkGooglezd365 = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                    End If
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chksite)
                    Application.DoEvents()
                Else
                    chkGoogles = "-" : chkGoogled = "-" : chkGooglezd7 = "-" : chkGooglezd30 = "-" : chkGooglezd365 = "-"
                End If
                If Form1.seoyahoo.Checked = True Then
                    Form1.ListView19.Items.Add("雅虎")
                    Application.DoEvents()
                    If Form1.seoindex.Checked = True Then chkYahoos = seoTool.GetYahoo(chksite, "site") Else chkYahoos = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkYahoos)
                    Application.DoEvents()
                    If Form1.seolink.Checked = True Then chkYahood = seoTool.GetYahoo(chksite, "link") Else chkYahood = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkYahood)
                    Application.DoEvents()
                    If Form1.seosnap.Checked = True Then chkYahoosnap = seoTool.GetYahooSnap(chksite) Else chkYahoosnap = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkYahoosnap)
                    Application.DoEvents()
                    ' No period counts are requested for this engine, so column 4 gets a "-"
                    ' placeholder.
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chksite)
                    Application.DoEvents()
                Else
                    chkYahoos = "-" : chkYahood = "-" : chkYahoosnap = "-"
                End If
                If Form1.seosogou.Checked = True Then
                    Form1.ListView19.Items.Add("搜狗")
                    Application.DoEvents()
                    If Form1.seoindex.Checked = True Then chkSogous = seoTool.GetSogou(chksite, "site") Else chkSogous = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkSogous)
                    Application.DoEvents()
                    If Form1.seolink.Checked = True Then chkSogoud = seoTool.GetSogou(chksite, "link") Else chkSogoud = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkSogoud)
                    Application.DoEvents()
                    If Form1.seosnap.Checked = True Then chkSogousnap = seoTool.GetSogouSnap(chksite) Else chkSogousnap = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkSogousnap)
                    Application.DoEvents()
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chksite)
                    Application.DoEvents()
                Else
                    chkSogous = "-" : chkSogoud = "-" : chkSogousnap = "-"
                End If
                If Form1.seososo.Checked = True Then
                    Form1.ListView19.Items.Add("搜搜")
                    Application.DoEvents()
                    If Form1.seoindex.Checked = True Then chkSosos = seoTool.GetSoso(chksite, "site") Else chkSosos = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkSosos)
                    Application.DoEvents()
                    ' No link count is requested for this engine, so column 2 is padded with "-".
                    ' Its link value is never stored, and seohis has no column for it.
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                    Application.DoEvents()
                    If Form1.seosnap.Checked = True Then chkSososnap = seoTool.GetSosoSnap(chksite) Else chkSososnap = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkSososnap)
                    Application.DoEvents()
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chksite)
                    Application.DoEvents()
                Else
                    chkSosos = "-" : chkSososnap = "-"
                End If
                If Form1.seoyoudao.Checked = True Then
                    Form1.ListView19.Items.Add("有道")
                    Application.DoEvents()
                    If Form1.seoindex.Checked = True Then chkYoudaos = seoTool.GetYoudao(chksite, "site") Else chkYoudaos = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkYoudaos)
                    Application.DoEvents()
                    If Form1.seolink.Checked = True Then chkYoudaod = seoTool.GetYoudao(chksite, "link") Else chkYoudaod = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkYoudaod)
                    Application.DoEvents()
                    If Form1.seosnap.Checked = True Then chkYoudaosnap = seoTool.GetYoudaoSnap(chksite) Else chkYoudaosnap = "-"
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chkYoudaosnap)
                    Application.DoEvents()
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                    Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(chksite)
                    Application.DoEvents()
                Else
                    chkYoudaos = "-" : chkYoudaod = "-" : chkYoudaosnap = "-"
                End If
                ' The ListView18 row starts with PR, then adds Alexa, the Sogou rank, the cn rank
                ' and finally the site, in that column order.
                If Form1.seopr.Checked = True Then chkPR = prTool.GetPageRank(chksite, 0) Else chkPR = "-"
                Form1.ListView18.Items.Add(chkPR)
                Application.DoEvents()
                If Form1.seoalexa.Checked = True Then chkalexa = seoTool.GetAlexa(chksite) Else chkalexa = "-"
                Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(chkalexa)
                Application.DoEvents()
                If Form1.seosogourank.Checked = True Then chkSogourank = seoTool.GetSogouRank(chksite) Else chkSogourank = "-"
                Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(chkSogourank)
                Application.DoEvents()
                If Form1.seocnrank.Checked = True Then chkcnrank = seoTool.GetCnRank(chksite) Else chkcnrank = "-"
                Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(chkcnrank)
                Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(chksite)
                '数据操作
                strsql = "select * from seohis where siteurl = ? and addtime = ?"
                ' This looks for an existing row for this site and today's date. The date uses the
                ' same CStr text that the insert below writes, so one row per site per day is
                ' kept.
                myComm.CommandText = strsql
                ' Parameters are cleared because the command object is reused for every site and
                ' every statement.
                myComm.Parameters.Clear()
                myComm.Parameters.AddWithValue("@siteurl", chksite)
                myComm.Parameters.AddWithValue("@addtime", CStr(Date.Today))
                If myComm.Connection Is Nothing Then myComm.Connection = myConn
                Dim myReader As OleDbDataReader = myComm.ExecuteReader()
                ' Read moves to the first match, so myReader(0) below refers to that row's id.
                ' HasRows tells whether there was a match.
                myReader.Read()
                If myReader.HasRows = True Then
                    ' The SET list is built only from values that were actually fetched, so an
                    ' earlier reading from the same day is not overwritten with "-". Each value's
                    ' parameter is appended right after its placeholder, which keeps the
                    ' positional order correct.
                    strsql = "update seohis set "
                    myComm.Parameters.Clear()
                    If chkBaidus <> "-" Then strsql = strsql & "baidus = ?, " : myComm.Parameters.AddWithValue("@baidus", chkBaidus)
                    If chkBaidud <> "-" Then strsql = strsql & "baidud = ?, " : myComm.Parameters.AddWithValue("@baidud", chkBaidud)
                    If chkBaidusnap <> "-" Then strsql = strsql & "baidusnap = ?, " : myComm.Parameters.AddWithValue("@baidusnap", chkBaidusnap)
                    If chkBaiduzd7 <> "-" Then strsql = strsql & "baiduzd7 = ?, " : myComm.Parameters.AddWithValue("@baiduzd7", chkBaiduzd7)
                    If chkBaiduzd30 <> "-" Then strsql = strsql & "baiduzd30 = ?, " : myComm.Parameters.AddWithValue("@baiduzd30", chkBaiduzd30)
                    If chkBaiduzd365 <> "-" Then strsql = strsql & "baiduzd365 = ?, " : myComm.Parameters.AddWithValue("@baiduzd365", chkBaiduzd365)
                    If chkGoogles <> "-" Then strsql = strsql & "googles = ?, " : myComm.Parameters.AddWithValue("@googles", chkGoogles)
                    If chkGoogled <> "-" Then strsql = strsql & "googled = ?, " : myComm.Parameters.AddWithValue("@googled", chkGoogled)
                    If chkGooglezd7 <> "-" Then strsql = strsql & "googlezd7 = ?, " : myComm.Parameters.AddWithValue("@googlezd7", chkGooglezd7)
                    If chkGooglezd30 <> "-" Then strsql = strsql & "googlezd30 = ?, " : myComm.Parameters.AddWithValue("@googlezd30", chkGooglezd30)
                    If chkGooglezd365 <> "-" Then strsql = strsql & "googlezd365 = ?, " : myComm.Parameters.AddWithValue("@googlezd365", chkGooglezd365)
                    If chkYahoos <> "-" Then strsql = strsql & "yahoos = ?, " : myComm.Parameters.AddWithValue("@yahoos", chkYahoos)
                    If chkYahood <> "-" Then strsql = strsql & "yahood = ?, " : myComm.Parameters.AddWithValue("@yahood", chkYahood)
                    If chkYahoosnap <> "-" Then strsql = strsql & "yahoosnap = ?, " : myComm.Parameters.AddWithValue("@yahoosnap", chkYahoosnap)
                    If chkSogous <> "-" Then strsql = strsql & "sogous = ?, " : myComm.Parameters.AddWithValue("@sogous", chkSogous)
                    If chkSogoud <> "-" Then strsql = strsql & "sogoud = ?, " : myComm.Parameters.AddWithValue("@sogoud", chkSogoud)
                    If chkSogousnap <> "-" Then strsql = strsql & "sogousnap = ?, " : myComm.Parameters.AddWithValue("@sogousnap", chkSogousnap)
                    If chkSosos <> "-" Then strsql = strsql & "sosos = ?, " : myComm.Parameters.AddWithValue("@sosos", chkSosos)
                    If chkSososnap <> "-" Then strsql = strsql & "sososnap = ?, " : myComm.Parameters.AddWithValue("@sososnap", chkSososnap)
                    If chkYoudaos <> "-" Then strsql = strsql & "youdaos = ?, " : myComm.Parameters.AddWithValue("@youdaos", chkYoudaos)
                    If chkYoudaod <> "-" Then strsql = strsql & "youdaod = ?, " : myComm.Parameters.AddWithValue("@youdaod", chkYoudaod)
                    If chkYoudaosnap <> "-" Then strsql = strsql & "youdaosnap = ?, " : myComm.Parameters.AddWithValue("@youdaosnap", chkYoudaosnap)
                    If chkPR <> "-" Then strsql = strsql & "pr = ?, " : myComm.Parameters.AddWithValue("@pr", chkPR)
                    If chkalexa <> "-" Then strsql = strsql & "alexa = ?, " : myComm.Parameters.AddWithValue("@alexa", chkalexa)
                    If chkcnrank <> "-" Then strsql = strsql & "cnrank = ?, " : myComm.Parameters.AddWithValue("@cnrank", chkcnrank)
                    ' The sogourank fragment is the only one without a trailing comma, which is
                    ' why it comes last. When it is "-", the string ends in ", " and is tidied by
                    ' the Replace below.
                    If chkSogourank <> "-" Then strsql = strsql & "sogourank = ?" : myComm.Parameters.AddWithValue("@sogourank", chkSogourank)
                    ' The id is read into the SQL text while the reader is still open. The reader
                    ' must not be closed before this line.
                    strsql = strsql & " where id = " & myReader(0)
                    ' Every fragment except the last ends in ", ". Adding " where" after one of
                    ' them produces ",  where" with two spaces, and this Replace removes that
                    ' comma. For example, "set baidus = ?,  where id = 7" becomes "set baidus = ?
                    ' where id = 7".
                    strsql = Replace(strsql, ",  where", " where")
                    ' The reader is closed before ExecuteNonQuery runs on the same connection.
                    myReader.Close()
                    myComm.CommandText = strsql
                    myComm.ExecuteNonQuery()
                Else
                    myReader.Close()
                    ' Twenty-eight columns and twenty-eight placeholders, filled in the same order below.
                    ' Unqueried values are stored as the text "-".
                    strsql = "insert into seohis(baidus,baidud,baidusnap,baiduzd7,baiduzd30,baiduzd365,googles,googled,googlezd7,googlezd30,googlezd365,yahoos,yahood,yahoosnap,pr,alexa,sogourank,cnrank,siteurl,addtime,sogous,sogoud,sogousnap,sosos,sososnap,youdaos,youdaod,youdaosnap) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    ' This removes the two lookup parameters. Note that siteurl and addtime sit at
                    ' positions 19 and 20 of the column list, between cnrank and sogous, not at
                    ' either end.
                    myComm.Parameters.Clear()
                    myComm.Parameters.AddWithValue("@baidus", chkBaidus)
                    myComm.Parameters.AddWithValue("@baidud", chkBaidud)
                    myComm.Parameters.AddWithValue("@baidusnap", chkBaidusnap)
                    myComm.Parameters.AddWithValue("@baiduzd7", chkBaiduzd7)
                    myComm.Parameters.AddWithValue("@baiduzd30", chkBaiduzd30)
                    myComm.Parameters.AddWithValue("@baiduzd365", chkBaiduzd365)
                    myComm.Parameters.AddWithValue("@googles", chkGoogles)
                    myComm.Parameters.AddWithValue("@googled", chkGoogled)
                    myComm.Parameters.AddWithValue("@googlezd7", chkGooglezd7)
                    myComm.Parameters.AddWithValue("@googlezd30", chkGooglezd30)
                    myComm.Parameters.AddWithValue("@googlezd365", chkGooglezd365)
                    myComm.Parameters.AddWithValue("@yahoos", chkYahoos)
                    myComm.Parameters.AddWithValue("@yahood", chkYahood)
                    myComm.Parameters.AddWithValue("@yahoosnap", chkYahoosnap)
                    myComm.Parameters.AddWithValue("@pr", chkPR)
                    myComm.Parameters.AddWithValue("@alexa", chkalexa)
                    myComm.Parameters.AddWithValue("@sogourank", chkSogourank)
                    myComm.Parameters.AddWithValue("@cnrank", chkcnrank)
                    myComm.Parameters.AddWithValue("@siteurl", chksite)
                    myComm.Parameters.AddWithValue("@addtime", CStr(Date.Today))
                    myComm.Parameters.AddWithValue("@sogous", chkSogous)
                    myComm.Parameters.AddWithValue("@sogoud", chkSogoud)
                    myComm.Parameters.AddWithValue("@sogousnap", chkSogousnap)
                    myComm.Parameters.AddWithValue("@sosos", chkSosos)
                    myComm.Parameters.AddWithValue("@sososnap", chkSososnap)
                    myComm.Parameters.AddWithValue("@youdaos", chkYoudaos)
                    myComm.Parameters.AddWithValue("@youdaod", chkYoudaod)
                    myComm.Parameters.AddWithValue("@youdaosnap", chkYoudaosnap)
                    myComm.CommandText = strsql
                    myComm.ExecuteNonQuery()
                End If
                myComm.Dispose()
            End If
        Next
        ' Reaching this line means every item was visited. The buttons are reset the same way as
        ' on the pause path, and the status changes to completed.
        Form1.status1.Text = "已完成"
        Form1.Button128.Text = "暂 停"
        Form1.Button128.Enabled = False
        Form1.Button127.Enabled = True
    End Sub

    ''' <summary>
    ''' For each checked link of chksite in ListView25 that ListView21 does not yet show, this
    ''' gathers the selected metrics and can check the target page for links back to chksite. It
    ''' adds a ListView21 row and appends one report line to linklist. On a pause, or at the end,
    ''' the report goes to linkcheck. At the end only, website.lastlinktime is also stamped. There
    ''' is no On Error handler here, so any exception reaches the caller.
    ''' </summary>
    Public Sub CheckLinks(ByVal chksite As String) '检测链接
        Dim i As Integer
        Dim seoTool As New CSeo
        Dim links As New LinkBase.Links
        Dim prTool As New PR
        Dim chkPR, chkalexa, chkBaidus, chkBaidud, chkBaidusnap, chkGoogles, chkGoogled, chkCheck, strsql, linklist, linkstr As String
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myComm As New OleDbCommand
        myComm.Connection = myConn
        Dim objReader As OleDbDataReader
        ' Report lines are joined with CRLF. An empty linklist means no link was checked yet.
        linklist = ""
        For i = 0 To Form1.ListView25.Items.Count - 1
            If isdoing = False Then
                Form1.Button128.Enabled = False
                Form1.Button128.Text = "暂 停"
                Form1.Button127.Enabled = True
                Form1.status1.Text = "已暂停"
                ' On a pause, the partial report is saved only when CheckLinkSave allows a new
                ' record. Otherwise nothing is written and the method returns. lastlinktime is not
                ' touched on this path.
                If CheckLinkSave(chksite) = True Then
                    strsql = "INSERT into linkcheck (website,checktime,checkstr) values (?,?,?)"
                    myComm.CommandText = strsql
                    myComm.Parameters.Clear()
                    myComm.Parameters.AddWithValue("@website", chksite)
                    myComm.Parameters.AddWithValue("@checktime", CStr(Now()))
                    myComm.Parameters.AddWithValue("@checkstr", linklist)
                    If myComm.Connection Is Nothing Then myComm.Connection = myConn
                    myComm.ExecuteNonQuery()
                End If
                Exit Sub
            End If
            If Form1.ListView25.Items(i).Checked = True Then
                Dim clurl As String = Form1.ListView25.Items(i).Text
                Form1.status2.Text = "当前检测链接：" & clurl
                ' This advances the progress bar once per checked link and shows "value/max" in
                ' status3. The caller is expected to set statuspg's Maximum and Value before the
                ' run.
                Form1.statuspg.Value = Form1.statuspg.Value + 1
                Form1.status3.Text = Form1.statuspg.Value & "/" & Form1.statuspg.Maximum
                ' Links already in ListView21, compared trimmed and case-insensitively, are
                ' skipped. They add no row and no report line.
                If CheckInLink(clurl, Form1.ListView21) = False Then
                    Form1.ListView21.Items.Add(clurl)
                    If Form1.chkpr.Checked = True Then
                        Form1.status4.Text = "正在检测PR"
                        My.Application.DoEvents()
                        chkPR = prTool.GetPageRank(clurl, 0)
                    Else
                        chkPR = "-"
                    End If
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(chkPR)
                    If Form1.chkalexa.Checked = True Then
                        Form1.status4.Text = "正在检测Alexa"
                        My.Application.DoEvents()
                        chkalexa = seoTool.GetAlexa(clurl)
                    Else
                        chkalexa = "-"
                    End If
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(chkalexa)
                    If Form1.chkbaidus.Checked = True Then
                        Form1.status4.Text = "正在检测百度收录"
                        My.Application.DoEvents()
                        chkBaidus = seoTool.GetBaidu(clurl, "site")
                    Else
                        chkBaidus = "-"
                    End If
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(chkBaidus)
                    If Form1.chkbaidusnap.Checked = True Then
                        Form1.status4.Text = "正在检测百度快照"
                        My.Application.DoEvents()
                        chkBaidusnap = seoTool.GetBaiduSnap(clurl)
                    Else
                        chkBaidusnap = "-"
                    End If
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(chkBaidusnap)
                    If Form1.chkgoogles.Checked = True Then
                        Form1.status4.Text = "正在检测谷歌收录"
                        My.Application.DoEvents()
                        chkGoogles = seoTool.GetGoogle(clurl, "site")
                    Else
                        chkGoogles = "-"
                    End If
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(chkGoogles)
                    If Form1.chksitelink.Checked = True Then
                        Form1.status4.Text = "正在检测本站链接详情"
                        My.Application.DoEvents()
                        ' Url must be set to the site being checked before CheckLinkDetail runs.
                        ' The call's outcome is then read from its return text and from the
                        ' linkerr flag it leaves behind.
                        links.Url = chksite
                        chkCheck = links.CheckLinkDetail(clurl)
                        If links.linkerr = True Then
                            ' Each report line has seven "||"-separated fields: url, PR, Alexa,
                            ' Baidu index, Baidu snapshot, Google index and link detail. For an
                            ' unreachable page, the detail starts with a fixed marker text, and
                            ' GetLinkCheckHis later searches for that marker to choose the icon.
                            linkstr = clurl & "||" & chkPR & "||" & chkalexa & "||" & chkBaidus & "||" & chkBaidusnap & "||" & chkGoogles & "||对方网站不可达到，原因:" & chkCheck
                            Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "no"
                        Else
                            ' The not-found text, or an empty result, gets the "no" icon. Any
                            ' other detail means a link back was found and gets "ok".
                            If chkCheck = "未发现本站链接" Or chkCheck = "" Then
                                Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "no"
                            Else
                                Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "ok"
                            End If

                            linkstr = clurl & "||" & chkPR & "||" & chkalexa & "||" & chkBaidus & "||" & chkBaidusnap & "||" & chkGoogles & "||" & chkCheck
                        End If
                    Else
                        chkCheck = "-"
                        ' With the detail check off, the detail field is "-", and the row keeps
                        ' whatever icon the list assigns by default.
                        linkstr = clurl & "||" & chkPR & "||" & chkalexa & "||" & chkBaidus & "||" & chkBaidusnap & "||" & chkGoogles & "||" & chkCheck
                    End If
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(chkCheck)
                    If linklist = "" Then
                        linklist = linkstr
                    Else
                        linklist = linklist & vbCrLf & linkstr
                    End If
                    ' Tag keeps the full report line so the row can be related to what is saved.
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).Tag = linkstr
                    My.Application.DoEvents()
                End If
            End If
        Next
        ' A new linkcheck record is written when CheckLinkSave says enough time has passed.
        ' Otherwise the site's newest record, the highest id, is overwritten with this run's
        ' report, so repeated runs inside the interval keep a single record.
        If CheckLinkSave(chksite) = True Then
            strsql = "INSERT into linkcheck (website,checktime,checkstr) values (?,?,?)"
            myComm.CommandText = strsql
            myComm.Parameters.Clear()
            myComm.Parameters.AddWithValue("@website", chksite)
            myComm.Parameters.AddWithValue("@checktime", CStr(Now()))
            myComm.Parameters.AddWithValue("@checkstr", linklist)
            If myComm.Connection Is Nothing Then myComm.Connection = myConn
            myComm.ExecuteNonQuery()
        Else
            strsql = "select top 1 id from linkcheck where website = ? order by id desc"
            myComm.CommandText = strsql
            myComm.Parameters.Clear()
            myComm.Parameters.AddWithValue("@website", chksite)
            If myComm.Connection Is Nothing Then myComm.Connection = myConn
            objReader = myComm.ExecuteReader()
            objReader.Read()
            ' The id is read into the SQL text before the reader is closed, because the reader
            ' must be closed before the update runs on the shared connection.
            strsql = "update linkcheck set checkstr = ? where id =" & objReader(0)
            objReader.Close()
            myComm.CommandText = strsql
            myComm.Parameters.Clear()
            myComm.Parameters.AddWithValue("@checkstr", linklist)
            myComm.ExecuteNonQuery()
        End If
        ' lastlinktime is stamped after either branch, so the next CheckLinkSave call measures its
        ' interval from this run.
        strsql = "update website set lastlinktime = ? where url = ?"
        myComm.CommandText = strsql
        myComm.Parameters.Clear()
        myComm.Parameters.AddWithValue("@lastlinktime", CStr(Now()))
        myComm.Parameters.AddWithValue("@url", chksite)
        myComm.ExecuteNonQuery()
        myComm.Dispose()

        Form1.status1.Text = "已完成"
        Form1.status2.Text = ""
        Form1.status3.Text = ""
        Form1.status4.Text = ""
        Form1.Button128.Text = "暂 停"
        Form1.Button128.Enabled = False
        Form1.Button127.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads every links row for siteurl into ListView25 in id order. Each row is pre-checked, with
    ''' its first column in Tag, ready for CheckLinks. The fixed header text passed instead of a
    ''' site makes the method return without touching the list.
    ''' </summary>
    Public Sub GetLinks(ByVal siteurl As String) '本站链接列表
        On Error Resume Next
        If siteurl = "网站" Then Exit Sub
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myComm As New OleDbCommand
        myComm.Connection = myConn
        Dim strsql As String = "select * from links where website = ? order by id"
        myComm.CommandText = strsql
        myComm.Parameters.AddWithValue("@website", siteurl)
        Dim objReader As OleDbDataReader = myComm.ExecuteReader
        Form1.ListView25.Items.Clear()
        While (objReader.Read())
            Form1.ListView25.Items.Add(objReader("linkurl"))
            Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).SubItems.Add(objReader("linktitle"))
            Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Tag = objReader(0)
            Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Checked = True
        End While
        objReader.Close()
        myComm.Dispose()
    End Sub

    '初始化
    Public Sub GetLinkCheckInit()
        ' The site is the text of GroupBox1 before its first "友" character, so an empty prefix
        ' means no site and the method stops. ListView2 gets a no-filter entry followed by each
        ' check time, with the record id in Tag. ListView3 gets a no-filter entry followed by each
        ' link url and title. Those two entry texts are the same ones LinkCheckHisGo treats as
        ' matching everything.
        On Error Resume Next
        Dim siteurl As String = Form1.GroupBox1.Text
        If siteurl.Split("友")(0) = "" Then Exit Sub
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myComm As New OleDbCommand
        myComm.Connection = myConn
        Dim objReader As OleDbDataReader
        Dim strsql As String
        strsql = "select id,checktime from linkcheck where website = ?"
        myComm.CommandText = strsql
        myComm.Parameters.Clear()
        myComm.Parameters.AddWithValue("@website", Form1.GroupBox1.Text.Split("友")(0))
        objReader = myComm.ExecuteReader
        Form1.ListView2.Items.Clear()
        Form1.ListView2.Items.Add("所有日期")
        While (objReader.Read())
            Form1.ListView2.Items.Add(objReader(1))
            Form1.ListView2.Items(Form1.ListView2.Items.Count - 1).Tag = objReader(0)
        End While
        objReader.Close()

        strsql = "select linkurl,linktitle from links where website = ?"
        myComm.CommandText = strsql
        myComm.Parameters.Clear()
        myComm.Parameters.AddWithValue("@website", Form1.GroupBox1.Text.Split("友")(0))
        objReader = myComm.ExecuteReader
        Form1.ListView3.Items.Clear()
        Form1.ListView3.Items.Add("所有网站")
        While (objReader.Read())
            Form1.ListView3.Items.Add(objReader(0))
            Form1.ListView3.Items(Form1.ListView3.Items.Count - 1).SubItems.Add(objReader(1))
        End While
        objReader.Close()
        myComm.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from every linkcheck report for the site, newest first. Each report is
    ''' split into lines on CRLF and each line into fields on "||", in the format CheckLinks writes.
    ''' Each line that LinkCheckHisGo accepts becomes one row: url, the remaining fields with "-"
    ''' for empty ones, then the check time.
    ''' </summary>
    Public Sub GetLinkCheckHis() '查询检测历史
        On Error Resume Next
        Dim chkstr As String = Form1.GroupBox1.Text
        If chkstr.Split("友")(0) = "" Then Exit Sub
        Form1.status1.Text = "进行中..."
        Form1.status2.Text = "正在获取友链检测历史数据"
        Dim chkstr2 As String
        Dim chkstr4 As String
        Dim i, j As Integer
        Dim chkarr, chkarr2
        Dim chksite As String = Form1.GroupBox1.Text.Split("友")(0)
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myComm As New OleDbCommand
        myComm.Connection = myConn
        Dim objReader As OleDbDataReader
        Dim strsql As String = "select * from linkcheck where website = ? order by checktime desc"
        myComm.CommandText = strsql
        myComm.Parameters.AddWithValue("@website", chksite)
        objReader = myComm.ExecuteReader
        Form1.ListView1.Items.Clear()
        While (objReader.Read())
            ' Column 3 of "select *" is taken to be the checkstr text, so this depends on the
            ' linkcheck table's column order.
            chkstr = objReader(3)
            chkarr = Split(chkstr, vbCrLf)
            For i = 0 To UBound(chkarr)
                ' Blank lines and lines with an empty url are skipped, so a report saved with no
                ' links adds nothing.
                If chkarr(i) <> "" Then
                    chkstr2 = chkarr(i)
                    chkarr2 = Split(chkstr2, "||")
                    If chkarr2(0) <> "" Then
                        If LinkCheckHisGo(chkarr2(0), objReader("checktime")) = True Then
                            Form1.ListView1.Items.Add(chkarr2(0))
                            For j = 1 To UBound(chkarr2)
                                If chkarr2(j) <> "" Then
                                    Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add(chkarr2(j))
                                Else
                                    Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add("-")
                                End If
                            Next

                            ' The check time is appended after the report fields. For a
                            ' seven-field line, that puts the link detail at SubItems(6) and the
                            ' time at SubItems(7).
                            Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add(objReader("checktime"))

                            chkstr4 = Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text
                            ' The icon comes from the detail field at SubItems(6). The unreachable
                            ' marker or the not-found text gives "no", and anything else gives
                            ' "ok". For example, "a.com||3||-||120||-||-||" followed by the
                            ' not-found text gets "no".
                            If InStr(Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text, "对方网站不可达到") <> 0 Then
                                Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "no"

                            ElseIf InStr(Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text, "未发现本站") <> 0 Then
                                Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "no"

                            Else
                                Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "ok"

                            End If
                        End If
                    End If
                End If
            Next
        End While
        objReader.Close()
        myComm.Dispose()
        Form1.status1.Text = "就绪"
        Form1.status2.Text = ""
    End Sub

    ''' <summary>
    ''' Filter for history rows. Each label either holds its no-filter text or a value that must
    ''' match exactly, after trimming and ignoring case. The four combinations are: both open, link
    ''' only, date only, or both set. The date is compared as text, so it matches only when the
    ''' stored checktime string is identical.
    ''' </summary>
    Private Function LinkCheckHisGo(ByVal linkurl As String, ByVal checktime As String) As Boolean '查询检测历史筛选
        If Form1.lblcheckdate.Text = "所有日期" And Form1.lblchecklink.Text = "所有网站" Then Return True
        If Form1.lblcheckdate.Text = "所有日期" Then
            If linkurl.Trim.ToLower = Form1.lblchecklink.Text.Trim.ToLower Then Return True
            Return False
        Else
            If Form1.lblchecklink.Text = "所有网站" Then
                If checktime.Trim.ToLower = Form1.lblcheckdate.Text.Trim.ToLower Then Return True
                Return False
            Else
                If checktime.Trim.ToLower = Form1.lblcheckdate.Text.Trim.ToLower And linkurl.Trim.ToLower = Form1.lblchecklink.Text.Trim.ToLower Then Return True
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True when the site has never been checked (lastlinktime is NULL) or when its last
    ''' check is more than N hours old. N is the number in ComboBox23 with its hour suffix removed.
    ''' For example, with 24 and a check 30 hours ago, DateDiff gives 30, which is more than 24, so
    ''' the result is True. With a check 5 hours ago, the result is False.
    ''' </summary>
    Public Function CheckLinkSave(ByVal chksite As String) As Boolean
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myComm As New OleDbCommand
        myComm.Connection = myConn
        Dim objReader As OleDbDataReader
        Dim strsql As String = "select lastlinktime from website where url = ?"
        Dim ltime As String
        myComm.CommandText = strsql
        myComm.Parameters.AddWithValue("@url", chksite)
        objReader = myComm.ExecuteReader
        objReader.Read()
        If IsDBNull(objReader(0)) = True Then
            objReader.Close()
            Return True
        Else
            ltime = objReader(0)
            objReader.Close()
            If DateDiff("h", ltime, Now) > CInt(Form1.ComboBox23.Text.Replace("小时", "")) Then
                Return True
            Else
                Return False
            End If
        End If

    End Function


    ''' <summary>
    ''' Reports whether strs already appears as the site in SubItems(5) of any row, compared trimmed
    ''' and case-insensitively. A blank strs returns True, so callers skip it as if it were already
    ''' present.
    ''' </summary>
    Private Function CheckInSeo(ByVal strs As String, ByVal lvw As ListView) As Boolean
        Dim i As Integer
        If Trim(strs) = "" Then Return True
        For i = 0 To lvw.Items.Count - 1
            If lvw.Items(i).SubItems(5).Text.Trim.ToLower = LCase(Trim(strs)) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same test as CheckInSeo, but against each row's main text, the link url in ListView21. Blank
    ''' input again counts as present.
    ''' </summary>
    Private Function CheckInLink(ByVal strs As String, ByVal lvw As ListView) As Boolean
        Dim i As Integer
        If Trim(strs) = "" Then Return True
        For i = 0 To lvw.Items.Count - 1
            If lvw.Items(i).Text.Trim.ToLower = LCase(Trim(strs)) Then Return True
        Next
        Return False
    End Function


    ''' <summary>
    ''' Returns the highest website id. The method does not open myConn, so the connection must
    ''' already be open. On an empty table, max(id) is NULL and converting it to Integer throws to
    ''' the caller.
    ''' </summary>
    Public Function GetMaxSiteId() As Integer
        Dim myComm As New OleDbCommand
        myComm.Connection = myConn
        Dim strsql As String = "select max(id) from website "
        Dim objReader As OleDbDataReader
        myComm.CommandText = strsql
        objReader = myComm.ExecuteReader
        objReader.Read()
        Dim mids As Integer = objReader(0)
        objReader.Close()
        myComm.Dispose()
        Return mids
    End Function

    ''' <summary>
    ''' Returns the highest links id, with the same conditions as GetMaxSiteId: myConn must already
    ''' be open, and an empty table throws on the NULL result.
    ''' </summary>
    Public Function GetMaxLinkId() As Integer
        Dim myComm As New OleDbCommand
        myComm.Connection = myConn
        Dim strsql As String = "select max(id) from links "
        Dim objReader As OleDbDataReader
        myComm.CommandText = strsql
        objReader = myComm.ExecuteReader
        objReader.Read()
        Dim mids As Integer = objReader(0)
        objReader.Close()
        myComm.Dispose()
        Return mids
    End Function

    ''' <summary>
    ''' Writes the tree's top-level nodes and their direct children, indented four spaces, one per
    ''' line to a user-chosen .txt file, then opens that file. Deeper levels are not written. An
    ''' empty tree or a cancelled dialog ends the method before any file is written.
    ''' </summary>
    Public Sub TreeviewToTxt(ByVal tv As TreeView) '导出为txt文本
        On Error Resume Next
        Dim tvstr As String
        Dim i, j As Integer
        If tv.Nodes.Count = 0 Then
            MsgBox("没有数据需要导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Form1.SaveFileDialog1.FileName = ""
        Form1.SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        Form1.SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        Form1.SaveFileDialog1.ShowDialog()
        Dim filename As String = Form1.SaveFileDialog1.FileName
        If filename = "" Then Exit Sub

        tvstr = ""
        For i = 0 To tv.Nodes.Count - 1
            tvstr = tvstr & tv.Nodes(i).Text & vbCrLf
            If tv.Nodes(i).Nodes.Count > 0 Then
                For j = 0 To tv.Nodes(i).Nodes.Count - 1
                    tvstr = tvstr & "    " & tv.Nodes(i).Nodes(j).Text & vbCrLf
                Next
            End If
        Next
        SaveToFile(tvstr, filename)
        MsgBox("导出完成！", MsgBoxStyle.Information)
        Call ShellExecute(Form1.Handle.ToInt32(), "Open", filename, "", "", 1)
    End Sub

    Public Sub TreeviewToHtm(ByVal tv As TreeView) '导出为htm
        On Error Resume Next
        Dim tvstr As String
        Dim i, j As Integer
        If tv.Nodes.Count = 0 Then
            MsgBox("没有数据需要导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Form1.SaveFileDialog1.FileName = ""
        Form1.SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        Form1.SaveFileDialog1.Filter = "网页文档(*.htm)|*.htm"
        Form1.SaveFileDialog1.ShowDialog()
        Dim filename As String = Form1.SaveFileDialog1.FileName
        If filename = "" Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        tvstr = "<html><title>外链分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body>"
        For i = 0 To tv.Nodes.Count - 1
            tvstr = tvstr & "<a href = http://" & tv.Nodes(i).Text & " target=_blank>" & tv.Nodes(i).Text & "</a><br/>"
            If tv.Nodes(i).Nodes.Count > 0 Then
                For j = 0 To tv.Nodes(i).Nodes.Count - 1
                    tvstr = tvstr & "&nbsp;&nbsp;&nbsp;&nbsp;<a href =  http://" & tv.Nodes(i).Nodes(j).Text & " target=_blank>" & tv.Nodes(i).Nodes(j).Text & "</a><br/>"
                Next
            End If
        Next
        SaveToFile(tvstr, filename)
        Cursor.Current = Cursors.Arrow
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            Call ShellExecute(Form1.Handle.ToInt32(), "Open", filename, "", "", 1)
        End If
    End Sub

    ''' <summary>
    ''' HTML export for trees up to five levels deep, covering nodes i, j, k, l and m. Each level
    ''' below the top is indented two more non-breaking spaces: 2, 4, 6 and 8. Nodes below the fifth
    ''' level are not written.
    ''' </summary>
    Public Sub TreeviewToHtm1(ByVal tv As TreeView) '导出为htm 3级
        On Error Resume Next
        Dim tvstr As String
        Dim i, j, k, l, m As Integer
        If tv.Nodes.Count = 0 Then
            MsgBox("没有数据需要导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Form1.SaveFileDialog1.FileName = ""
        Form1.SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        Form1.SaveFileDialog1.Filter = "网页文档(*.htm)|*.htm"
        Form1.SaveFileDialog1.ShowDialog()
        Dim filename As String = Form1.SaveFileDialog1.FileName
        If filename = "" Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        tvstr = "<html><title>外链分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body>"
        For i = 0 To tv.Nodes.Count - 1
            tvstr = tvstr & "<a href = http://" & tv.Nodes(i).Text & " target=_blank>" & tv.Nodes(i).Text & "</a><br/>"
            If tv.Nodes(i).Nodes.Count > 0 Then
                For j = 0 To tv.Nodes(i).Nodes.Count - 1
                    tvstr = tvstr & "&nbsp;&nbsp;<a href =  http://" & tv.Nodes(i).Nodes(j).Text & " target=_blank>" & tv.Nodes(i).Nodes(j).Text & "</a><br/>"

                    If tv.Nodes(i).Nodes(j).Nodes.Count > 0 Then
                        For k = 0 To tv.Nodes(i).Nodes(j).Nodes.Count - 1
                            tvstr = tvstr & "&nbsp;&nbsp;&nbsp;&nbsp;<a href =  http://" & tv.Nodes(i).Nodes(j).Nodes(k).Text & " target=_blank>" & tv.Nodes(i).Nodes(j).Nodes(k).Text & "</a><br/>"
                            If tv.Nodes(i).Nodes(j).Nodes(k).Nodes.Count > 0 Then
                                For l = 0 To tv.Nodes(i).Nodes(j).Nodes(k).Nodes.Count - 1
                                    tvstr = tvstr & "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<a href =  http://" & tv.Nodes(i).Nodes(j).Nodes(k).Nodes(l).Text & " target=_blank>" & tv.Nodes(i).Nodes(j).Nodes(k).Nodes(l).Text & "</a><br/>"
                                    If tv.Nodes(i).Nodes(j).Nodes(k).Nodes(l).Nodes.Count > 0 Then
                                        For m = 0 To tv.Nodes(i).Nodes(j).Nodes(k).Nodes(l).Nodes.Count - 1
                                            tvstr = tvstr & "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<a href =  http://" & tv.Nodes(i).Nodes(j).Nodes(k).Nodes(l).Nodes(m).Text & " target=_blank>" & tv.Nodes(i).Nodes(j).Nodes(k).Nodes(l).Nodes(m).Text & "</a><br/>"
                                        Next
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
            End If
        Next
        SaveToFile(tvstr, filename)
        Cursor.Current = Cursors.Arrow
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            Call ShellExecute(Form1.Handle.ToInt32(), "Open", filename, "", "", 1)
        End If
    End Sub

    ''' <summary>
    ''' Exports the top level and direct children to an .xls file through late-bound Excel
    ''' automation. Children are prefixed with three spaces. Error 429 from CreateObject means no
    ''' Excel automation server could be created, so the user is told and nothing is written.
    ''' </summary>
    Public Sub TreeviewToExcel(ByVal tv As TreeView) '导出为excel
        On Error Resume Next
        Dim i, j As Integer
        Dim k, m1, l, n As Object
        Dim filename As String
        Dim aRows As Integer
        If tv.Nodes.Count = 0 Then
            MsgBox("没有数据需要导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Form1.SaveFileDialog1.FileName = ""
        Form1.SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        Form1.SaveFileDialog1.Filter = "Excel文档(*.xls)|*.xls"
        Form1.SaveFileDialog1.ShowDialog()
        filename = Form1.SaveFileDialog1.FileName
        If filename = "" Then Exit Sub

        n = CreateObject("Excel.Application")
        If Err.Number = 429 Then
            MsgBox("未检测到您的电脑安装Excel,请安装后再使用本功能！")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        If n.Visible = True Then
            n.Visible = False
        End If
        k = n.Workbooks.Add()
        m1 = k.Sheets(1)
        ' l is row 1, and Cells(aRows, 1) on that row reaches sheet row aRows in column A, so each
        ' node lands on its own row starting at 1. The 12-point font applies to row 1 only.
        l = m1.rows(1)
        l.Font.Size = 12
        aRows = 0
        For i = 0 To tv.Nodes.Count - 1
            aRows = aRows + 1
            l.cells(aRows, 1) = tv.Nodes(i).Text
            If tv.Nodes(i).Nodes.Count > 0 Then
                For j = 0 To tv.Nodes(i).Nodes.Count - 1
                    aRows = aRows + 1
                    l.cells(aRows, 1) = "   " & tv.Nodes(i).Nodes(j).Text
                Next
            End If
        Next
        m1.Columns.AutoFit()
        m1.SaveAs(filename)
        ' Excel is closed after saving and the object references are cleared, so no hidden Excel
        ' instance is left running by this export.
        n.Quit()
        l = Nothing
        m1 = Nothing
        k = Nothing
        n = Nothing
        Cursor.Current = Cursors.Arrow
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            Call ShellExecute(Form1.Handle.ToInt32(), "Open", filename, "", "", 1)
        End If
    End Sub
End Module
End Namespace
