' Fills Form1's list views from an OLE DB database reached through the shared connection myConn,
' and runs two long loops that fetch figures and store them: QuerySeo writes the seohis table and
' CheckLinks writes the linkcheck table. Each of these loops reads the shared flag isdoing before
' every item, so the form can stop a run between items. Every query binds its values through
' AddParam, which fills positional "?" placeholders, so each AddParam call must come in the same
' order as the placeholders in the SQL. CheckLinks asks CheckLinkSave whether to add a new
' linkcheck row or overwrite the newest one. CheckLinkSave decides from website.lastlinktime,
' which CheckLinks stamps when it finishes. GetLinkCheckHis later splits the text that CheckLinks
' stored back into rows of ListView1.
Imports System.Data.OleDb

Module BaseLink
    ''' <summary>
    ''' Run flag shared by QuerySeo and CheckLinks. When it is False at the top of an iteration, the
    ''' loop marks the status as paused, swaps the Button128/Button127 enabled states and leaves.
    ''' </summary>
    Public isdoing As Boolean
    ''' <summary>
    ''' Lists the seohis rows for the site shown in lblsite, newest first, limited to the days
    ''' picked in dt1 and dt2. It shows a message and stops when no site is selected ("-" or empty
    ''' label).
    ''' </summary>
    Public Sub SeoHis()
        ' Any runtime error skips just that statement and the method carries on. A failed read can
        ' therefore leave ListView20 partly filled without any message.
        On Error Resume Next
        If Form1.lblsite.Text = "-" Or Form1.lblsite.Text = "" Then MsgBox("请先选择一个网站列表，再查询SEO指数历史！", MsgBoxStyle.Information, "提示") : Exit Sub

        ' The connection is opened on demand and left open, so the other methods here can reuse
        ' it.
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim da As New OleDbCommand
        da.Connection = myConn

        Dim dr As OleDbDataReader, sql As String
        ' Three cases. When dt1 and dt2 fall on the same day, addtime must equal that day. When
        ' dt2 is later, both ends are included, e.g. for days 1 and 5, datediff(addtime, day 1) <=
        ' 0 means addtime >= day 1 and datediff(addtime, day 5) >= 0 means addtime <= day 5. When
        ' dt2 is earlier, the method exits.
        If Form1.dt1.Value.Date = Form1.dt2.Value.Date Then
            sql = "select * from seohis where siteurl = ? and addtime = '" & Form1.dt1.Value.Date & "' order by addtime desc"
        ElseIf Form1.dt2.Value > Form1.dt1.Value Then
            sql = "select * from seohis where siteurl = ? and datediff('d',addtime,'" & Form1.dt1.Value.Date & "')<=0 and datediff('d',addtime,'" & Form1.dt2.Value.Date & "')>=0 order by addtime desc"
        Else
            ' This exit comes before the Clear below, so a reversed range leaves the previous
            ' results on screen.
            Exit Sub
        End If
        Form1.ListView20.Items.Clear()
        da.CommandText = sql
        ' The site URL is the only bound value; the dates sit in the SQL text as literals.
        AddParam(da, Form1.lblsite.Text)
        dr = da.ExecuteReader
        Form1.status1.Text = "进行中..."
        Form1.status2.Text = "正在读取网站SEO指数历史数据"
        While dr.Read
            ' Each record becomes one row: addtime as the item text, then 25 subitems in this
            ' fixed order. The order of these Add calls decides which column every figure appears
            ' under.
            Form1.ListView20.Items.Add(dr("addtime"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("baidus"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("baidud"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("baidusnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("baiduzd7"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("baiduzd30"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("baiduzd365"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("googles"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("googled"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("googlezd7"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("googlezd30"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("googlezd365"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("yahoos"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("yahoosnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("sogous"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("sogoud"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("sogousnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("sosos"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("sososnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("youdaos"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("youdaod"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("youdaosnap"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("pr"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("alexa"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("sogourank"))
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr("siteurl"))
            ' Tag keeps the record's first field, which QuerySeo also reads as the seohis id.
            Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).Tag = dr(0)
        End While
        Form1.status1.Text = "就绪"
        Form1.status2.Text = ""
        ' The reader is closed only after the loop has consumed every row.
        dr.Close()
        da.Dispose()
    End Sub
    ''' <summary>
    ''' For each checked site in ListView14 that ListView19 does not yet list, it adds one row per
    ''' enabled engine, made of engine name, index, links, snapshot, trend and site. It then saves
    ''' that day's figures to seohis, updating today's row when one exists and inserting one
    ''' otherwise. Any figure that is switched off or not fetched holds "-".
    ''' </summary>
    Public Sub QuerySeo()
        Dim sql As String, sitename As String
        Dim googles As String, googled As String, googlezd30 As String, googlezd7 As String, googlezd365 As String, yahoos As String, yahood As String, yahoosnap As String
        ' Nothing in this method assigns alexa, cnrank or sogourank. So the update below never
        ' writes those columns, and an insert stores "-" in them.
        Dim pr1 As String, sogourank As String = "-", cnrank As String = "-", alexa As String = "-"
        Dim sogous As String, sogoud As String, baidus As String, baidud As String, sogousnap As String, sosos As String, sososnap As String, baidusnap As String
        Dim baiduzd7 As String, baiduzd30 As String, baiduzd365 As String, youdaos As String, youdaod As String, youdaosnap As String
        ' The two fetch objects are created once and reused for every site in the loop.
        Dim objx As New CSeo, newpr As New PR
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim da As New OleDbCommand, dr As OleDbDataReader
        da.Connection = myConn
        For i As Integer = 0 To Form1.ListView14.Items.Count - 1
            ' The pause check runs only between sites. A site that has started is fetched and
            ' saved in full before the loop can stop.
            If isdoing = False Then Form1.Button128.Enabled = False : Form1.Button127.Enabled = True : Form1.status1.Text = "已暂停" : Exit Sub
            If Form1.ListView14.Items(i).Checked = True Then
                sitename = Form1.ListView14.Items(i).Text
                ' CheckInSeo compares against ListView19's site column. A site already listed, or
                ' a blank one, is skipped entirely, so it is not fetched again and not saved
                ' again.
                If CheckInSeo(sitename, Form1.ListView19) = False Then
                    If Form1.seobaidu.Checked = True Then
                        ' The engine name is the row text. Each figure is saved to the seohis column
                        ' of its own name.
                        Form1.ListView19.Items.Add("百度") : Application.DoEvents()
                        If Form1.seoindex.Checked = True Then baidus = objx.GetBaidu(sitename, "site", 0) Else baidus = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(baidus) : Application.DoEvents()
                        If Form1.seolink.Checked = True Then baidud = objx.GetBaidu(sitename, "link", 0) Else baidud = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(baidud) : Application.DoEvents()
                        If Form1.seosnap.Checked = True Then baidusnap = objx.GetBaiduSnap(sitename) Else baidusnap = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(baidusnap) : Application.DoEvents()
                        ' Trend figures need three calls with "7", "30" and "365". They are shown
                        ' in one cell as week, month and year (e.g. "周:5 月:20 年:300"), but saved
                        ' to three separate columns.
                        If Form1.seozd.Checked = True Then
                            baiduzd7 = objx.GetBaiduZd(sitename, "7")
                            baiduzd30 = objx.GetBaiduZd(sitename, "30")
                            baiduzd365 = objx.GetBaiduZd(sitename, "365")
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("周:" & baiduzd7 & " 月:" & baiduzd30 & " 年:" & baiduzd365)
                        Else
                            baiduzd7 = "-"
                            baiduzd30 = "-"
                            baiduzd365 = "-"
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sitename) : Application.DoEvents()
                    Else
                        ' With this engine off, all of its figures are "-". The update branch then
                        ' leaves its columns untouched, and the insert branch stores "-".
                        baidus = "-"
                        baidud = "-"
                        baidusnap = "-"
                        baiduzd7 = "-"
                        baiduzd30 = "-"
                        baiduzd365 = "-"
                    End If


                    ' The third cell of this row is a fixed "-" because no snapshot is fetched for
                    ' this engine. Its trend calls pass "w", "m" and "y" instead of day counts.
                    If Form1.seogoogle.Checked = True Then
                        Form1.ListView19.Items.Add("谷歌") : Application.DoEvents()
                        If Form1.seoindex.Checked = True Then googles = objx.GetGoogle(sitename, "site") Else googles = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(googles) : Application.DoEvents()
                        If Form1.seolink.Checked = True Then googled = objx.GetGoogle(sitename, "link") Else googled = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(googled) : Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-") : Application.DoEvents()
                        If Form1.seozd.Checked = True Then
                            googlezd7 = objx.GetGoogleZd(sitename, "w")
                            googlezd30 = objx.GetGoogleZd(sitename, "m")
                            googlezd365 = objx.GetGoogleZd(sitename, "y")
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("周:" & googlezd7 & " 月:" & googlezd30 & " 年:" & googlezd365)
                        Else
                            googlezd7 = "-"
                            googlezd30 = "-"
                            googlezd365 = "-"
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                        End If
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sitename) : Application.DoEvents()
                    Else
                        googles = "-"
                        googled = "-"
                        googlezd7 = "-"
                        googlezd30 = "-"
                        googlezd365 = "-"
                    End If


                    ' This engine has no trend fetch, so its trend cell is always "-", and only
                    ' three of its figures reach the database.
                    If Form1.seoyahoo.Checked = True Then
                        Form1.ListView19.Items.Add("雅虎") : Application.DoEvents()
                        If Form1.seoindex.Checked = True Then yahoos = objx.GetYahoo(sitename, "site") Else yahoos = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(yahoos) : Application.DoEvents()
                        If Form1.seolink.Checked = True Then yahood = objx.GetYahoo(sitename, "link") Else yahood = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(yahood) : Application.DoEvents()
                        If Form1.seosnap.Checked = True Then yahoosnap = objx.GetYahooSnap(sitename) Else yahoosnap = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(yahoosnap) : Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")  '周指数
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sitename) : Application.DoEvents()
                    Else
                        yahoos = "-"
                        yahood = "-"
                        yahoosnap = "-"
                    End If

                    If Form1.seosogou.Checked = True Then
                        Form1.ListView19.Items.Add("搜狗") : Application.DoEvents()
                        If Form1.seoindex.Checked = True Then sogous = objx.GetSogou(sitename, "site") Else sogous = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sogous) : Application.DoEvents()
                        If Form1.seolink.Checked = True Then sogoud = objx.GetSogou(sitename, "link") Else sogoud = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sogoud) : Application.DoEvents()
                        If Form1.seosnap.Checked = True Then sogousnap = objx.GetSogouSnap(sitename) Else sogousnap = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sogousnap) : Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sitename) : Application.DoEvents()
                    Else
                        sogous = "-"
                        sogoud = "-"
                        sogousnap = "-"
                    End If


                    ' No link count is fetched for this engine, so its links cell is a fixed "-"
                    ' and no variable for it is saved.
                    If Form1.seososo.Checked = True Then
                        Form1.ListView19.Items.Add("搜搜") : Application.DoEvents()
                        If Form1.seoindex.Checked = True Then sosos = objx.GetSoso(sitename, "site") Else sosos = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sosos) : Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-") : Application.DoEvents()
                        If Form1.seosnap.Checked = True Then sososnap = objx.GetSosoSnap(sitename) Else sososnap = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sososnap) : Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sitename) : Application.DoEvents()
                    Else
                        sosos = "-"
                        sososnap = "-"
                    End If

                    ' Same shape as the blocks above: index, links and snapshot can each be
                    ' switched off, and the trend cell is a fixed "-".
                    If Form1.seoyoudao.Checked = True Then
                        Form1.ListView19.Items.Add("有道") : Application.DoEvents()
                        If Form1.seoindex.Checked = True Then youdaos = objx.GetYoudao(sitename, "site") Else youdaos = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(youdaos) : Application.DoEvents()
                        If Form1.seolink.Checked = True Then youdaod = objx.GetYoudao(sitename, "link") Else youdaod = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(youdaod) : Application.DoEvents()
                        If Form1.seosnap.Checked = True Then youdaosnap = objx.GetYoudaoSnap(sitename) Else youdaosnap = "-"
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(youdaosnap) : Application.DoEvents()
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                        Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sitename) : Application.DoEvents()
                    Else
                        youdaos = "-"
                        youdaod = "-"
                        youdaosnap = "-"
                    End If

                    ' This figure gets no row of its own in ListView19. It only reaches the seohis
                    ' column pr.
                    If Form1.seopr.Checked = True Then pr1 = newpr.GetPageRank(sitename, 0) Else pr1 = "-"

                    ' Looks up today's row for the site. Running again on the same day therefore
                    ' updates that row instead of adding a second one.
                    sql = "select * from seohis where siteurl = ? and addtime = '" & Date.Today & "'"
                    da.CommandText = sql
                    If da.Connection Is Nothing Then da.Connection = myConn
                    ' The same command object serves every site, so old parameters must be
                    ' cleared, or they would pile up ahead of the new ones.
                    da.Parameters.Clear()
                    AddParam(da, sitename)
                    dr = da.ExecuteReader
                    ' After Read, dr(0) is the id of the first matching row. That id is used in
                    ' the WHERE clause further down, so the reader stays open until then.
                    dr.Read()
                    If dr.HasRows Then
                        da.Parameters.Clear()
                        ' The SET list holds only the figures that are not "-", and each figure
                        ' binds its parameter in the same order as its "?". Example: only baidus =
                        ' "12" and pr1 = "3" give "set baidus = ?, pr = ?,  where id = 7". The
                        ' Replace below turns that into "pr = ? where id = 7".
                        sql = "update seohis set "
                        If Not baidus = "-" Then sql &= "baidus = ?, " : AddParam(da, baidus)
                        If Not baidud = "-" Then sql &= "baidud = ?, " : AddParam(da, baidud)
                        If Not baidusnap = "-" Then sql &= "baidusnap = ?, " : AddParam(da, baidusnap)
                        If Not baiduzd7 = "-" Then sql &= "baiduzd7 = ?, " : AddParam(da, baiduzd7)
                        If Not baiduzd30 = "-" Then sql &= "baiduzd30 = ?, " : AddParam(da, baiduzd30)
                        If Not baiduzd365 = "-" Then sql &= "baiduzd365 = ?, " : AddParam(da, baiduzd365)
                        If Not googles = "-" Then sql &= "googles = ?, " : AddParam(da, googles)
                        If Not googled = "-" Then sql &= "googled = ?, " : AddParam(da, googled)
                        If Not googlezd7 = "-" Then sql &= "googlezd7 = ?, " : AddParam(da, googlezd7)
                        If Not googlezd30 = "-" Then sql &= "googlezd30 = ?, " : AddParam(da, googlezd30)
                        If Not googlezd365 = "-" Then sql &= "googlezd365 = ?, " : AddParam(da, googlezd365)
                        If Not yahoos = "-" Then sql &= "yahoos = ?, " : AddParam(da, yahoos)
                        If Not yahood = "-" Then sql &= "yahood = ?, " : AddParam(da, yahood)
                        If Not yahoosnap = "-" Then sql &= "yahoosnap = ?, " : AddParam(da, yahoosnap)
                        If Not sogous = "-" Then sql &= "sogous = ?, " : AddParam(da, sogous)
                        If Not sogoud = "-" Then sql &= "sogoud = ?, " : AddParam(da, sogoud)
                        If Not sogousnap = "-" Then sql &= "sogousnap = ?, " : AddParam(da, sogousnap)
                        If Not sosos = "-" Then sql &= "sosos = ?, " : AddParam(da, sosos)
                        If Not sososnap = "-" Then sql &= "sososnap = ?, " : AddParam(da, sososnap)
                        If Not youdaos = "-" Then sql &= "youdaos = ?, " : AddParam(da, youdaos)
                        If Not youdaod = "-" Then sql &= "youdaod = ?, " : AddParam(da, youdaod)
                        If Not youdaosnap = "-" Then sql &= "youdaosnap = ?, " : AddParam(da, youdaosnap)
                        If Not pr1 = "-" Then sql &= "pr = ?, " : AddParam(da, pr1)
                        If Not alexa = "-" Then sql &= "alexa = ?, " : AddParam(da, alexa)
                        If Not cnrank = "-" Then sql &= "cnrank = ?, " : AddParam(da, cnrank)
                        ' This is the last possible column, so it carries no trailing comma. When
                        ' it is present, the Replace below has nothing to remove.
                        If Not sogourank = "-" Then sql &= "sogourank = ?" : AddParam(da, sogourank)
                        sql &= " where id = " & dr(0)
                        sql = Replace(sql, ",  where", " where")
                        ' The reader has to be closed before the connection can run another
                        ' command; the id was already copied into the SQL text above.
                        dr.Close()
                        da.CommandText = sql
                        ' When every figure is "-", nothing was bound and the SET list would be
                        ' empty, so the update is skipped.
                        If da.Parameters.Count > 0 Then da.ExecuteNonQuery()
                    Else
                        ' The reader is closed before the command is reused for the insert on the
                        ' same connection.
                        dr.Close()
                        da.Parameters.Clear()
                        sql = "insert into seohis(baidus,baidud,baidusnap,baiduzd7,baiduzd30,baiduzd365,googles,googled,googlezd7,googlezd30,googlezd365,yahoos,yahood,yahoosnap,sogous,sogoud,sogousnap,sosos,sososnap,youdaos,youdaod,youdaosnap,pr,alexa,sogourank,cnrank,siteurl,addtime) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,'" & Date.Today & "')"
                        ' The twenty-seven values must line up one to one with the twenty-seven "?"
                        ' placeholders; addtime is a literal, not a parameter. Unlike the update
                        ' branch, "-" values are stored as they are here.
                        For Each value As String In New String() {baidus, baidud, baidusnap, baiduzd7, baiduzd30, baiduzd365, googles, googled, googlezd7, googlezd30, googlezd365, yahoos, yahood, yahoosnap, sogous, sogoud, sogousnap, sosos, sososnap, youdaos, youdaod, youdaosnap, pr1, alexa, sogourank, cnrank, sitename}
                            AddParam(da, value)
                        Next
                        da.CommandText = sql
                        da.ExecuteNonQuery()
                    End If


                    da.Dispose()
                End If
            End If

        Next
        ' Reached only when every row has been processed without a pause. It shows the run as
        ' finished and restores the same button states as a pause.
        Form1.status1.Text = "已完成"
        Form1.Button128.Enabled = False : Form1.Button127.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks each checked link in ListView25 against the site chksite, and adds one ListView21 row
    ''' per new link with an "ok" or "no" icon. Every result is also joined into the text chksr,
    ''' which is saved to linkcheck at the end or when the run is paused.
    ''' </summary>
    Public Sub CheckLinks(ByVal chksite As String)
        Dim alexars As String, wzrs As String, linkurl As String, baidusnap As String
        Dim chksr As String, pagerank As String, googles As String, linkr As String, chkstr As String
        Dim objx As New CSeo, LinkObj As New LinkBase.Links, newpr As New PR
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim da As New OleDbCommand, dr As OleDbDataReader, sql As String
        da.Connection = myConn
        ' Collects one line per checked link, lines separated by CRLF, in the form
        ' url||pr||alexa||index||snapshot||googleIndex||detail. GetLinkCheckHis splits on these
        ' same separators, so the field order must not change.
        chksr = ""
        For i As Integer = 0 To Form1.ListView25.Items.Count - 1
            ' On a pause, the partial results are inserted only when CheckLinkSave allows a new
            ' row. Otherwise they are dropped. In both cases website.lastlinktime is left
            ' unchanged.
            If isdoing = False Then
                Form1.Button128.Enabled = False
                Form1.Button127.Enabled = True
                Form1.status1.Text = "已暂停"
                If CheckLinkSave(chksite) Then
                    sql = "INSERT into linkcheck (website,checktime,checkstr) values (?,'" & Now() & "',?)"
                    da.CommandText = sql
                    If da.Connection Is Nothing Then da.Connection = myConn
                    da.Parameters.Clear()
                    AddParam(da, chksite)
                    AddParam(da, chksr)
                    da.ExecuteNonQuery()
                End If
                Exit Sub
            End If
            If Form1.ListView25.Items(i).Checked = True Then
                linkurl = Form1.ListView25.Items(i).Text
                Form1.status2.Text = "当前检测链接：" & linkurl
                ' The progress count rises for every checked link, including links skipped below
                ' as already listed.
                Form1.statuspg.Value += 1
                Form1.status3.Text = Form1.statuspg.Value & "/" & Form1.statuspg.Maximum
                ' Matched against the item text of ListView21, ignoring case and spaces. A
                ' duplicate gets no row, no fetch and no line in chksr.
                If Not CheckInLink(linkurl, Form1.ListView21) Then
                    Form1.ListView21.Items.Add(linkurl)
                    ' The two figures fetched first can be switched off and then hold "-". The
                    ' three fetched after them are always requested.
                    If Form1.chkpr.Checked = True Then
                        Form1.status4.Text = "正在检测PR"
                        My.Application.DoEvents()
                        pagerank = newpr.GetPageRank(linkurl, 0)
                    Else
                        pagerank = "-"
                    End If
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(pagerank)

                    If Form1.chkalexa.Checked = True Then
                        Form1.status4.Text = "正在检测Alexa"
                        My.Application.DoEvents()
                        alexars = objx.GetAlexa(linkurl)
                    Else
                        alexars = "-"
                    End If
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(alexars)


                    Form1.status4.Text = "正在检测百度收录"
                    My.Application.DoEvents()
                    wzrs = objx.GetBaidu(linkurl, "site", 0)
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(wzrs)

                    Form1.status4.Text = "正在检测百度快照"
                    My.Application.DoEvents()
                    baidusnap = objx.GetBaiduSnap(linkurl)
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(baidusnap)

                    Form1.status4.Text = "正在检测谷歌收录"
                    My.Application.DoEvents()
                    googles = objx.GetGoogle(linkurl, "site")
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(googles)

                    Form1.status4.Text = "正在检测本站链接详情"
                    My.Application.DoEvents()
                    ' The own site is set before every call, so CheckLinkDetail looks at linkurl
                    ' in relation to chksite.
                    LinkObj.Url = chksite
                    linkr = LinkObj.CheckLinkDetail(linkurl)

                    ' When the link's site can't be reached, the detail field starts with
                    ' "对方网站无法访问，原因:". GetLinkCheckHis uses that prefix to mark the row "no" again
                    ' when it reloads it.
                    If LinkObj.linkerr Then
                        chkstr = linkurl & "||" & pagerank & "||" & alexars & "||" & wzrs & "||" & baidusnap & "||" & googles & "||对方网站无法访问，原因:" & linkr
                        Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "no"
                    Else
                        ' An empty result, or the exact text "未发现本站链接", means the link back was
                        ' not found, so the row gets the "no" icon.
                        If linkr = "未发现本站链接" Or linkr = "" Then
                            Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "no"
                        Else
                            Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "ok"
                        End If
                        chkstr = linkurl & "||" & pagerank & "||" & alexars & "||" & wzrs & "||" & baidusnap & "||" & googles & "||" & linkr
                    End If
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(linkr)
                    ' The first line is stored with no leading CRLF, so splitting the text later
                    ' gives no empty first entry.
                    If chksr = "" Then chksr = chkstr Else chksr = chksr & vbCrLf & chkstr
                    Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).Tag = chkstr
                    My.Application.DoEvents()
                End If
            End If
        Next
        ' When CheckLinkSave allows it, a new row stamped Now is inserted. Otherwise the newest
        ' row for the site (highest id) is overwritten, keeping its old checktime. Example: with a
        ' 24-hour interval and a last check 5 hours ago, the latest row is replaced.
        If CheckLinkSave(chksite) Then
            sql = "INSERT into linkcheck (website,checktime,checkstr) values (?,'" & Now() & "',?)"
            da.CommandText = sql
            If da.Connection Is Nothing Then da.Connection = myConn
            da.Parameters.Clear()
            AddParam(da, chksite)
            AddParam(da, chksr)
            da.ExecuteNonQuery()
        Else
            sql = "select top 1 id from linkcheck where website = ? order by id desc"
            da.CommandText = sql
            If da.Connection Is Nothing Then da.Connection = myConn
            da.Parameters.Clear()
            AddParam(da, chksite)
            dr = da.ExecuteReader
            dr.Read()
            ' The id goes into the SQL text before the reader closes, because the reader must be
            ' closed before the update can run.
            sql = "update linkcheck set checkstr = ? where id =" & dr(0)
            dr.Close()
            da.CommandText = sql
            da.Parameters.Clear()
            AddParam(da, chksr)
            da.ExecuteNonQuery()
        End If
        ' The finish time is stamped here, and CheckLinkSave compares against it on the next run.
        ' Only a finished run reaches this line, not a paused one.
        sql = "update website set lastlinktime = '" & Now() & "' where url = ?"
        da.CommandText = sql
        da.Parameters.Clear()
        AddParam(da, chksite)
        da.ExecuteNonQuery()
        da.Dispose()
        Form1.status1.Text = "已完成"
        Form1.status2.Text = ""
        Form1.status3.Text = ""
        Form1.status4.Text = ""
        Form1.Button128.Enabled = False : Form1.Button127.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads the stored links of one website into ListView25 in id order and checks every row, so a
    ''' following CheckLinks run covers all of them unless the user unchecks some. The placeholder
    ''' text "网站" means no site is selected.
    ''' </summary>
    Public Sub GetLinks(ByVal siteurl As String)
        On Error Resume Next
        If siteurl = "网站" Then Exit Sub
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim da As New OleDbCommand, dr As OleDbDataReader, sql As String
        da.Connection = myConn
        sql = "select * from links where website = ? order by id"
        da.CommandText = sql
        AddParam(da, siteurl)
        dr = da.ExecuteReader

        ' The list is cleared only after the query has run; on an error the old rows may still be
        ' cleared while no new ones come in.
        Form1.ListView25.Items.Clear()

        While dr.Read
            Form1.ListView25.Items.Add(dr("linkurl"))
            Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).SubItems.Add(dr("linktitle"))
            ' Tag holds the links record's first field.
            Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Tag = dr(0)
            Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Checked = True
        End While
        dr.Close()
        da.Dispose()
    End Sub
    ''' <summary>
    ''' The site name is the part of GroupBox16's caption before the first "关" (e.g. "a.com关键词"
    ''' gives "a.com"). An empty name or the placeholder "网站" leaves the list as it is.
    ''' </summary>
    Public Sub GetKwsCheckInit()
        On Error Resume Next
        If Form1.GroupBox16.Text.Split("关")(0) <> "" And Form1.GroupBox16.Text.Split("关")(0) <> "网站" Then
            If myConn.State = ConnectionState.Closed Then myConn.Open()
            Dim da As New OleDbCommand, dr As OleDbDataReader, sql As String
            da.Connection = myConn
            sql = "select id,txt from kws where se = ?"
            da.CommandText = sql
            AddParam(da, Form1.GroupBox16.Text.Split("关")(0))
            dr = da.ExecuteReader
            Form1.ListView29.Items.Clear()
            ' The "所有关键词" entry comes first and is selected. GetKwsCheckHis reads that text as a
            ' request for every keyword.
            Form1.ListView29.Items.Add("所有关键词")
            Form1.ListView29.Items(0).Selected = True
            While dr.Read
                Form1.ListView29.Items.Add(dr(1))
                ' Tag holds the kws id; the keyword text itself is the item text.
                Form1.ListView29.Items(Form1.ListView29.Items.Count - 1).Tag = dr(0)
            End While
            dr.Close()
            da.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Lists keyword-rank records for the site in GroupBox16's caption into ListView28, newest id
    ''' first. It filters by the selected keyword, by the date choice in ComboBox4, and by the
    ''' engine check boxes.
    ''' </summary>
    Public Sub GetKwsCheckHis()
        On Error Resume Next
        If Form1.GroupBox16.Text.Split("关")(0) <> "" And Form1.GroupBox16.Text.Split("关")(0) <> "网站" Then
            ' The sorter is removed so the rows keep the query's id order and are not re-sorted as
            ' each one is added.
            Form1.ListView28.ListViewItemSorter = Nothing
            Form1.status1.Text = "进行中..."
            Form1.status2.Text = "正在获取关键词排名历史数据"
            Dim id As Integer, sitename As String = Form1.GroupBox16.Text.Split("关")(0)
            If sitename = "" Then Exit Sub
            If myConn.State = ConnectionState.Closed Then myConn.Open()
            Dim da As New OleDbCommand, dr As OleDbDataReader, sql As String
            da.Connection = myConn
            If Form1.ListView29.SelectedItems(0).Text.Trim = "所有关键词" Then
                ' In this code, keys holds the site, monthrank the keyword, and googlenum the
                ' date. ComboBox4 index 0 applies no date filter, 1 means today only, 2 within
                ' three days, and 3 within seven days. A row from 3 days ago gives datediff 3 and
                ' is kept; one from 4 days ago is dropped.
                If Form1.ComboBox4.SelectedIndex = 0 Then
                    sql = "select * from keywords where keys = ? order by id desc"
                ElseIf Form1.ComboBox4.SelectedIndex = 1 Then
                    sql = "select * from keywords where keys = ? and googlenum = '" & Date.Today & "' order by id desc"
                ElseIf Form1.ComboBox4.SelectedIndex = 2 Then
                    sql = "select * from keywords where keys = ? and datediff('d',googlenum,'" & Date.Today & "')<=3 order by id desc"
                ElseIf Form1.ComboBox4.SelectedIndex = 3 Then
                    sql = "select * from keywords where keys = ? and datediff('d',googlenum,'" & Date.Today & "')<=7 order by id desc"
                ElseIf Form1.ComboBox4.SelectedIndex = 4 Then
                    sql = "select * from keywords where keys = ? and datediff('d',googlenum,'" & Date.Today & "')<=3 order by id desc"
                Else
                    ' Custom range from the two pickers: the same day matches exactly, a later end
                    ' includes both ends, and an end before the start drops the date filter
                    ' altogether.
                    If DateDiff("d", Form1.DateTimePicker1.Value, Form1.DateTimePicker2.Value) = 0 Then
                        sql = "select * from keywords where keys = ? and googlenum = '" & Form1.DateTimePicker1.Value.Date & "' order by id desc"
                    ElseIf DateDiff("d", Form1.DateTimePicker1.Value, Form1.DateTimePicker2.Value) > 0 Then
                        sql = "select * from keywords where keys = ? and datediff('d',googlenum,'" & Form1.DateTimePicker1.Value.Date & "')<=0 and datediff('d',googlenum,'" & Form1.DateTimePicker2.Value.Date & "')>=0 order by id desc"
                    Else
                        sql = "select * from keywords where keys = ? order by id desc"
                    End If
                End If
            Else
                If Form1.ComboBox4.SelectedIndex = 0 Then
                    sql = "select * from keywords where keys = ? and monthrank = ? order by id desc"
                ElseIf Form1.ComboBox4.SelectedIndex = 1 Then
                    sql = "select * from keywords where keys = ? and monthrank = ? and googlenum = '" & Date.Today & "' order by id desc"
                ElseIf Form1.ComboBox4.SelectedIndex = 2 Then
                    sql = "select * from keywords where keys = ? and monthrank = ? and datediff('d',googlenum,'" & Date.Today & "')<=3 order by id desc"
                ElseIf Form1.ComboBox4.SelectedIndex = 3 Then
                    sql = "select * from keywords where keys = ? and monthrank = ? and datediff('d',googlenum,'" & Date.Today & "')<=7 order by id desc"
                ElseIf Form1.ComboBox4.SelectedIndex = 4 Then
                    sql = "select * from keywords where keys = ? and monthrank = ? and datediff('d',googlenum,'" & Date.Today & "')<=3 order by id desc"
                Else
                    If DateDiff("d", Form1.DateTimePicker1.Value, Form1.DateTimePicker2.Value) = 0 Then
                        sql = "select * from keywords where keys = ? and monthrank = ? and googlenum = '" & Form1.DateTimePicker1.Value.Date & "' order by id desc"
                    ElseIf DateDiff("d", Form1.DateTimePicker1.Value, Form1.DateTimePicker2.Value) > 0 Then
                        sql = "select * from keywords where keys = ? and monthrank = ? and datediff('d',googlenum,'" & Form1.DateTimePicker1.Value.Date & "')<=0 and datediff('d',googlenum,'" & Form1.DateTimePicker2.Value.Date & "')>=0 order by id desc"
                    Else
                        sql = "select * from keywords where keys = ? and monthrank = ? order by id desc"
                    End If
                End If
            End If

            da.CommandText = sql
            ' Parameter order follows the SQL: the site first, then the keyword, which is bound
            ' only when a single keyword is selected.
            AddParam(da, sitename)
            If Form1.ListView29.SelectedItems(0).Text.Trim <> "所有关键词" Then AddParam(da, Form1.ListView29.SelectedItems(0).Text.Trim)
            dr = da.ExecuteReader
            Form1.ListView28.Items.Clear()
            While dr.Read
                ' Counts the rows read; it is used only to pace the DoEvents call below.
                id += 1
                ' dayrank holds the engine name. Each check box admits only rows of its own
                ' engine, and the icon key names that engine. Since the names differ, a row passes
                ' at most one of these blocks.
                If Form1.cks_baidu.Checked = True Then
                    If dr("dayrank") = "百度" Then
                        Form1.ListView28.Items.Add(dr("dayrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("keys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("monthrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("baidunum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("parentkeys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("googlenum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr(0)
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "baidu"
                    End If
                End If
                If Form1.cks_google.Checked = True Then
                    If dr("dayrank") = "谷歌" Then
                        Form1.ListView28.Items.Add(dr("dayrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("keys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("monthrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("baidunum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("parentkeys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("googlenum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr(0)
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "google"
                    End If
                End If
                If Form1.cks_yahoo.Checked = True Then
                    If dr("dayrank") = "雅虎" Then
                        Form1.ListView28.Items.Add(dr("dayrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("keys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("monthrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("baidunum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("parentkeys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("googlenum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr(0)
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "yahoo"
                    End If
                End If
                If Form1.cks_sogou.Checked = True Then
                    If dr("dayrank") = "搜狗" Then
                        Form1.ListView28.Items.Add(dr("dayrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("keys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("monthrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("baidunum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("parentkeys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("googlenum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr(0)
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "sogou"
                    End If
                End If
                If Form1.cks_soso.Checked = True Then
                    If dr("dayrank") = "搜搜" Then
                        Form1.ListView28.Items.Add(dr("dayrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("keys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("monthrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("baidunum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("parentkeys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("googlenum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr(0)
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "soso"
                    End If
                End If
                If Form1.cks_youdao.Checked = True Then
                    If dr("dayrank") = "有道" Then
                        Form1.ListView28.Items.Add(dr("dayrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("keys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("monthrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("baidunum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("parentkeys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("googlenum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr(0)
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "youdao"
                    End If
                End If
                If Form1.cks_bing.Checked = True Then
                    If dr("dayrank") = "必应" Then
                        Form1.ListView28.Items.Add(dr("dayrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("keys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("monthrank"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("baidunum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("parentkeys"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr("googlenum"))
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr(0)
                        Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "bing"
                    End If
                End If
                ' Yields to the UI every tenth row, so long result sets don't freeze the form.
                If id Mod 10 = 0 Then My.Application.DoEvents()
            End While
            dr.Close()
            da.Dispose()
            Form1.status1.Text = "就绪"
            Form1.status2.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' The site name is the part of GroupBox1's caption before the first "友". ListView2 gets "所有日期"
    ''' followed by every check time, with the linkcheck id in each Tag. ListView3 gets "所有网站"
    ''' followed by every stored link and its title. Those two "all" texts are the same ones
    ''' LinkCheckHisGo treats as "no filter".
    ''' </summary>
    Public Sub GetLinkCheckInit()
        On Error Resume Next
        If Form1.GroupBox1.Text.Split("友")(0) <> "" And Form1.GroupBox1.Text.Split("友")(0) <> "网站" Then
            If myConn.State = ConnectionState.Closed Then myConn.Open()
            Dim da As New OleDbCommand, dr As OleDbDataReader, sql As String
            da.Connection = myConn
            sql = "select id,checktime from linkcheck where website = ?"
            da.CommandText = sql
            AddParam(da, Form1.GroupBox1.Text.Split("友")(0))
            dr = da.ExecuteReader
            Form1.ListView2.Items.Clear()
            Form1.ListView2.Items.Add("所有日期")
            While dr.Read
                Form1.ListView2.Items.Add(dr(1))
                Form1.ListView2.Items(Form1.ListView2.Items.Count - 1).Tag = dr(0)
            End While
            dr.Close()

            sql = "select linkurl,linktitle from links where website = ?"
            da.CommandText = sql
            ' The command is reused for the second query, so the site parameter is cleared and
            ' bound again.
            da.Parameters.Clear()
            AddParam(da, Form1.GroupBox1.Text.Split("友")(0))
            dr = da.ExecuteReader
            Form1.ListView3.Items.Clear()
            Form1.ListView3.Items.Add("所有网站")
            While dr.Read
                Form1.ListView3.Items.Add(dr(0))
                Form1.ListView3.Items(Form1.ListView3.Items.Count - 1).SubItems.Add(dr(1))
            End While
            dr.Close()
            da.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from every linkcheck row of the site, newest check first. Each stored
    ''' line becomes one list row after LinkCheckHisGo accepts its link and check time.
    ''' </summary>
    Public Sub GetLinkCheckHis()
        On Error Resume Next
        If Form1.GroupBox1.Text.Split("友")(0) <> "" And Form1.GroupBox1.Text.Split("友")(0) <> "网站" Then
            Form1.ListView1.ListViewItemSorter = Nothing
            Form1.status1.Text = "进行中..."
            Form1.status2.Text = "正在获取友链检测历史数据"
            Dim chkstr As String, chksite As String = Form1.GroupBox1.Text.Split("友")(0)
            If myConn.State = ConnectionState.Closed Then myConn.Open()
            Dim da As New OleDbCommand, dr As OleDbDataReader, sql As String, linkarr
            da.Connection = myConn
            sql = "select * from linkcheck where website = ? order by checktime desc"
            da.CommandText = sql
            AddParam(da, chksite)
            dr = da.ExecuteReader
            Form1.ListView1.Items.Clear()
            While dr.Read
                ' Column 3 holds the CRLF-joined text written by CheckLinks.
                chkstr = dr(3)
                Dim linkvalue As String, chkvalue
                linkarr = Split(chkstr, vbCrLf)
                ' Blank lines and lines with an empty URL field are skipped.
                For i = 0 To UBound(linkarr)
                    If linkarr(i) <> "" Then
                        linkvalue = linkarr(i)
                        chkvalue = Split(linkvalue, "||")
                        If chkvalue(0) <> "" Then
                            If LinkCheckHisGo(chkvalue(0), dr("checktime")) Then
                                Form1.ListView1.Items.Add(chkvalue(0))
                                ' Fields 1 onward become subitems in stored order, with an empty
                                ' field shown as "-". The check time is appended after them as one
                                ' more subitem.
                                For i2 As Integer = 1 To UBound(chkvalue)
                                    If chkvalue(i2) <> "" Then
                                        Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add(chkvalue(i2))
                                    Else
                                        Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add("-")
                                    End If
                                Next
                                Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add(dr("checktime"))
                                Dim checkkey As String = Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text
                                ' SubItems(6) is the detail field, the seventh "||" field.
                                ' Example: "a.com||3||-||120||x||45||未发现本站链接" matches "未发现本站" and
                                ' gets "no", as does a detail starting "对方网站无法". Any other detail
                                ' gets "ok".
                                If InStr(Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text, "对方网站无法") Then
                                    Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "no"
                                Else
                                    If InStr(Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text, "未发现本站") Then
                                        Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "no"
                                    Else
                                        Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "ok"
                                    End If
                                End If
                                ' Every line from the same linkcheck row gets the same Tag, that
                                ' row's id.
                                Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).Tag = dr(0)
                            End If
                        End If
                    End If
                Next
            End While
            dr.Close()
            da.Dispose()
            Form1.status1.Text = "就绪"
            Form1.status2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Decides whether a history line is shown, based on the link and date filters in lblchecklink
    ''' and lblcheckdate. "所有网站" or "所有日期" turns off the matching filter. Comparisons trim spaces
    ''' and ignore case, and the check time is compared as text.
    ''' </summary>
    Private Function LinkCheckHisGo(ByVal linkurl As String, ByVal checktime As String) As Boolean
        If Form1.lblcheckdate.Text = "所有日期" And Form1.lblchecklink.Text = "所有网站" Then
            Return True
        ElseIf Form1.lblcheckdate.Text = "所有日期" Then
            If linkurl.Trim.ToLower = Form1.lblchecklink.Text.Trim.ToLower Then
                Return True
            Else
                Return False
            End If
        ElseIf Form1.lblchecklink.Text = "所有网站" Then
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
    End Function

    ''' <summary>
    ''' Returns True when the site has no lastlinktime, or when more whole hours have passed than
    ''' ComboBox23 names. The "小时" suffix is stripped first, so "12小时" gives 12. Example: with a
    ''' last check 13 hours ago, 13 &gt; 12 gives True; at exactly 12 hours it gives False.
    ''' </summary>
    Public Function CheckLinkSave(ByVal chksite As String) As Boolean
        ' When no website row matches, reading dr(0) fails and is skipped, so lastchk stays
        ' Nothing and the function returns True.
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim da As New OleDbCommand, dr As OleDbDataReader, sql As String, lastchk As String
        da.Connection = myConn
        sql = "select lastlinktime from website where url = ?"
        da.CommandText = sql
        AddParam(da, chksite)
        dr = da.ExecuteReader
        dr.Read()
        If Not IsDBNull(dr(0)) Then lastchk = dr(0)
        dr.Close()
        da.Dispose()
        If lastchk Is Nothing Then
            Return True
        Else
            ' DateDiff with "h" counts hour boundaries crossed between lastchk and now, not
            ' elapsed minutes divided by 60.
            If DateDiff("h", lastchk, Now) > CInt(Form1.ComboBox23.Text.Replace("小时", "")) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' True when strs is blank, or when any ListView19 row has it in SubItems(5), the site cell
    ''' (text is the engine, subitems 1 to 4 are the figures). Comparison ignores case and
    ''' surrounding spaces.
    ''' </summary>
    Private Function CheckInSeo(ByVal strs As String, ByVal lvw As ListView) As Boolean
        If Trim(strs) = "" Then Return True
        For i As Integer = 0 To lvw.Items.Count - 1
            If lvw.Items(i).SubItems(5).Text.Trim.ToLower = LCase(Trim(strs)) Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Same test as CheckInSeo, but against the item text, which holds the link URL in ListView21.
    ''' </summary>
    Private Function CheckInLink(ByVal strs As String, ByVal lvw As ListView) As Boolean
        If Trim(strs) = "" Then Return True
        For i As Integer = 0 To lvw.Items.Count - 1
            If lvw.Items(i).Text.Trim.ToLower = LCase(Trim(strs)) Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns the largest id in website. It does not open myConn, so the connection has to be open
    ''' already.
    ''' </summary>
    Public Function GetMaxSiteId() As Integer
        Dim da As New OleDbCommand, dr As OleDbDataReader, sql As String
        da.Connection = myConn
        sql = "select max(id) from website "
        da.CommandText = sql
        dr = da.ExecuteReader
        dr.Read()
        GetMaxSiteId = dr(0)
        dr.Close()
        da.Dispose()
    End Function
    ''' <summary>
    ''' Same as GetMaxSiteId but for the links table; it also needs myConn open.
    ''' </summary>
    Public Function GetMaxLinkId() As Integer
        Dim da As New OleDbCommand, dr As OleDbDataReader, sql As String
        da.Connection = myConn
        sql = "select max(id) from links "
        da.CommandText = sql
        dr = da.ExecuteReader
        dr.Read()
        GetMaxLinkId = dr(0)
        dr.Close()
        da.Dispose()
    End Function
    ''' <summary>
    ''' Same as GetMaxSiteId but for the kws table; it also needs myConn open.
    ''' </summary>
    Public Function GetMaxKwsId() As Integer
        Dim da As New OleDbCommand, dr As OleDbDataReader, sql As String
        da.Connection = myConn
        sql = "select max(id) from kws "
        da.CommandText = sql
        dr = da.ExecuteReader
        dr.Read()
        GetMaxKwsId = dr(0)
        dr.Close()
        da.Dispose()
    End Function

    ''' <summary>
    ''' OLE DB binds "?" parameters by position, not by name, so the call order alone decides which
    ''' placeholder gets which value. Nothing is bound as an empty string, and every value is bound
    ''' as text.
    ''' </summary>
    Private Sub AddParam(ByVal cmd As OleDbCommand, ByVal value As String)
        cmd.Parameters.AddWithValue("?", If(value, ""))
    End Sub
End Module
