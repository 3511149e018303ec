' Moves data between the shared OleDb connection myConn and the list views and controls on Form1.
' The loaders read the links, kws, keywords, linkcheck and seohis tables into lists. QuerySeo and
' CheckLinks walk the checked items of a list, fill values from calls on CSeo, PR and
' LinkBase.Links objects, show those values, and write them to seohis or linkcheck. Those two long
' loops share the isdoing flag and call DoEvents, so the window stays live and a pause can stop
' them between items. Every command binds positional ? parameters, and the Init loaders fill the
' choices that the history readers later filter by.
Imports SeoBuilder
Imports System.Data.OleDb

Namespace Global.Free
Module BaseLink

    ''' <summary>
    ''' Shared stop flag that QuerySeo and CheckLinks read at the start of every list item. When it
    ''' reads False they set the button pair, show a paused status and return. Neither procedure in
    ''' this module sets it, so a run that begins with it False stops at the first item. The
    ''' DoEvents calls inside the loops are what let a UI handler clear it during a run.
    ''' </summary>
    Public isdoing As Boolean
    ''' <summary>
    ''' 查询指数历史
    ''' </summary>
    Public Sub SeoHis()
        ' Fills ListView20 with the seohis rows for the site shown in lblsite, filtered by the dt1
        ' to dt2 date range, newest first. On Error Resume Next makes a failing statement continue
        ' at the next one instead of raising to the caller.
        On Error Resume Next
        ' Both "-" and an empty caption mean no site has been chosen. The message asks the user to
        ' pick a site list first, and nothing is queried.
        If Form1.lblsite.Text = "-" Or Form1.lblsite.Text = "" Then
            MsgBox("请先选择一个网站列表，再查询SEO指数历史！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Uses the module-wide connection and opens it only when it is closed, so repeated calls
        ' share one open connection.
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myOleDbCommand As New OleDb.OleDbCommand
        Dim dr0 As OleDb.OleDbDataReader
        Dim sqlstr As String
        With myOleDbCommand
            .Connection = myConn
            ' Only the .Date parts are compared, so pickers on the same day with different times
            ' still take the single-day branch. That branch matches addtime against that day's
            ' date string exactly.
            If Form1.dt1.Value.Date = Form1.dt2.Value.Date Then
                sqlstr = "select * from seohis where siteurl = ? and addtime = ? order by addtime desc"
                ' OleDb binds ? markers by position, not by name, so parameters must be added in
                ' the order the markers appear: the site first, then the date or dates.
                .Parameters.AddWithValue("?", Form1.lblsite.Text)
                ' CStr of a Date gives the culture's short date text. The equality works only when
                ' addtime holds the same text, which is the form QuerySeo writes with
                ' CStr(Date.Today).
                .Parameters.AddWithValue("?", CStr(Form1.dt1.Value.Date))
            Else
                ' This is a full DateTime comparison. Same-day values were handled above, so it is
                ' true when dt2 falls on a later day. A dt2 before dt1 returns without clearing
                ' the list, so the previous results stay on screen.
                If Form1.dt2.Value > Form1.dt1.Value Then
                    ' datediff('d',addtime,dt1)<=0 keeps rows on or after dt1, and
                    ' datediff('d',addtime,dt2)>=0 keeps rows on or before dt2. Example: dt1 on
                    ' the 1st, dt2 on the 10th and addtime on the 5th give -4 and 5, so the row is
                    ' kept. An addtime on the 11th gives -1 for the second test and is dropped.
                    sqlstr = "select * from seohis where siteurl = ? and datediff('d',addtime,?)<=0 and datediff('d',addtime,?)>=0 order by addtime desc"
                    .Parameters.AddWithValue("?", Form1.lblsite.Text)
                    .Parameters.AddWithValue("?", CStr(Form1.dt1.Value.Date))
                    .Parameters.AddWithValue("?", CStr(Form1.dt2.Value.Date))
                Else
                    Exit Sub
                End If
            End If
            ' The list is cleared only after the date check passes, so a reversed range never
            ' wipes the results already shown.
            Form1.ListView20.Items.Clear()
            .CommandText = sqlstr
            dr0 = .ExecuteReader()
            Form1.status1.Text = "进行中..."
            Form1.status2.Text = "正在读取网站SEO指数历史数据"
            ' Each row becomes one ListView20 item. addtime is the item text, followed by the
            ' stored columns in a fixed order that the list's columns must follow. addtime appears
            ' twice: once as the text and again as the last subitem, after siteurl.
            Do While dr0.Read
                Form1.ListView20.Items.Add(dr0("addtime"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("baidus"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("baidud"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("baidusnap"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("baiduzd7"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("baiduzd30"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("baiduzd365"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("googles"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("googled"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("googlezd7"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("googlezd30"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("googlezd365"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("yahoos"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("yahood"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("yahoosnap"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("sogous"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("sogoud"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("sogousnap"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("sosos"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("sososnap"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("youdaos"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("youdaod"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("youdaosnap"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("pr"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("alexa"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("sogourank"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("cnrank"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("siteurl"))
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).SubItems.Add(dr0("addtime"))
                ' Every loaded row starts checked. Tag keeps the row's first column so later
                ' actions on the item can find its database row.
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).Checked = True
                Form1.ListView20.Items(Form1.ListView20.Items.Count - 1).Tag = dr0(0)

            Loop
            ' The ready status is set only after the reader has been read to its end, and the
            ' status line is then emptied.
            Form1.status1.Text = "就绪"
            Form1.status2.Text = ""
            dr0.Close()
            myOleDbCommand.Dispose()
        End With
    End Sub
    ''' <summary>
    ''' 查询SEO
    ''' </summary>
    Public Sub QuerySeo()
        ' Walks the checked sites in ListView14. For each site not already shown in ListView19 it
        ' fetches the values whose option checkboxes are ticked, adds one ListView19 row per
        ' ticked group and one ListView18 row, and then saves the results to seohis for today. Any
        ' value not fetched holds "-", and the save step uses that marker to decide which columns
        ' to write.
        Dim baidus, baidud, baidusnap, yahoos, yahood, yahoosnap, sogous, sogoud, sogousnap, sosos, sososnap, googles, googled As String
        Dim baiduzd7, baiduzd30, baiduzd365, googlezd7, googlezd30, googlezd365, prstr, alexastr As String
        Dim youdaos, youdaod, youdaosnap, sorank, cnrank As String
        ' One CSeo object and one PR object are created per run and reused for every site.
        Dim CSeo = New CSeo
        Dim Rank = New PR
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myOleDbCommand As New OleDb.OleDbCommand
        Dim dr0 As OleDb.OleDbDataReader
        Dim sqlstr As String
        With myOleDbCommand
            .Connection = myConn
            ' The loop visits every item but acts only on checked ones. The isdoing test comes
            ' first, so a pause takes effect before the next site starts and the sites already
            ' done stay saved.
            For i As Integer = 0 To Form1.ListView14.Items.Count - 1
                If isdoing = False Then
                    ' This is the same button state the method sets at normal completion; only the
                    ' status text differs.
                    Form1.Button128.Enabled = False
                    Form1.Button127.Enabled = True
                    Form1.status1.Text = "已暂停"
                    Exit Sub
                End If
                If Form1.ListView14.Items(i).Checked = True Then
                    Dim linktemp As String = Form1.ListView14.Items(i).Text
                    ' CheckInSeo looks for linktemp in subitem 5 of every ListView19 row, where
                    ' each group's row puts the site. A site already shown is skipped entirely,
                    ' including its database write. A blank site text also counts as present and
                    ' is skipped.
                    If CheckInSeo(linktemp, Form1.ListView19) = False Then
                        ' Each group follows one pattern. It adds a row labelled with the group's
                        ' text, fills subitems 1 to 4 from the seoindex, seolink, seosnap and
                        ' seozd options (or "-"), and puts the site in subitem 5. That layout must
                        ' be kept, because CheckInSeo reads index 5.
                        If Form1.seobaidu.Checked Then
                            Form1.ListView19.Items.Add("百度")
                            ' DoEvents after each step repaints the list and processes clicks,
                            ' which is how a pause request can clear isdoing. The flag itself is
                            ' read only when the next site starts.
                            Application.DoEvents()
                            If Form1.seoindex.Checked Then
                                baidus = CSeo.GetBaidu(linktemp, "site")
                            Else
                                baidus = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(baidus)
                            Application.DoEvents()
                            If Form1.seolink.Checked Then
                                baidud = CSeo.GetBaidu(linktemp, "link")
                            Else
                                baidud = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(baidud)
                            Application.DoEvents()
                            If Form1.seosnap.Checked Then
                                baidusnap = CSeo.GetBaiduSnap(linktemp)
                            Else
                                baidusnap = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(baidusnap)
                            Application.DoEvents()
                            ' The three periods are fetched separately with "7", "30" and "365"
                            ' and shown together in one cell. They stay in three separate
                            ' variables so each one goes to its own seohis column.
                            If Form1.seozd.Checked Then
                                baiduzd7 = CSeo.GetBaiduZd(linktemp, "7")
                                baiduzd30 = CSeo.GetBaiduZd(linktemp, "30")
                                baiduzd365 = CSeo.GetBaiduZd(linktemp, "365")
                                Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("周:" & baiduzd7 & " 月:" & baiduzd30 & " 年:" & baiduzd365)
                            Else
                                baiduzd7 = "-"
                                baiduzd30 = "-"
                                baiduzd365 = "-"
                                Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(linktemp)
                            Application.DoEvents()
                        Else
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
                                googles = CSeo.GetGoogle(linktemp, "site")
                            Else
                                googles = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(googles)
                            Application.DoEvents()
                            If Form1.seolink.Checked Then
                                googled = CSeo.GetGoogle(linktemp, "link")
                            Else
                                googled = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(googled)
                            Application.DoEvents()
                            ' This group has no snapshot fetch, so subitem 3 is a fixed "-" to
                            ' keep the site at index 5.
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                            Application.DoEvents()
                            If Form1.seozd.Checked Then
                                ' GetGoogleZd takes "w", "m" and "y" where GetBaiduZd takes day
                                ' counts. The results still land in googlezd7, googlezd30 and
                                ' googlezd365.
                                googlezd7 = CSeo.GetGoogleZd(linktemp, "w")
                                googlezd30 = CSeo.GetGoogleZd(linktemp, "m")
                                googlezd365 = CSeo.GetGoogleZd(linktemp, "y")
                                Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("周:" & googlezd7 & " 月:" & googlezd30 & " 年:" & googlezd365)
                            Else
                                googlezd7 = "-"
                                googlezd30 = "-"
                                googlezd365 = "-"
                                Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(linktemp)
                            Application.DoEvents()
                        Else
                            googles = "-"
                            googled = "-"
                            googlezd7 = "-"
                            googlezd30 = "-"
                            googlezd365 = "-"
                        End If
                        If Form1.seoyahoo.Checked Then
                            Form1.ListView19.Items.Add("雅虎")
                            Application.DoEvents()
                            If Form1.seoindex.Checked Then
                                yahoos = CSeo.GetYahoo(linktemp, "site")
                            Else
                                yahoos = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(yahoos)
                            Application.DoEvents()
                            If Form1.seolink.Checked Then
                                yahood = CSeo.GetYahoo(linktemp, "link")
                            Else
                                yahood = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(yahood)
                            Application.DoEvents()
                            If Form1.seosnap.Checked Then
                                yahoosnap = CSeo.GetYahooSnap(linktemp)
                            Else
                                yahoosnap = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(yahoosnap)
                            Application.DoEvents()
                            ' This group has no period values, so subitem 4 is a fixed "-" placed
                            ' before the site.
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(linktemp)
                            Application.DoEvents()
                        Else
                            yahoos = "-"
                            yahood = "-"
                            yahoosnap = "-"
                        End If
                        If Form1.seosogou.Checked Then
                            Form1.ListView19.Items.Add("搜狗")
                            Application.DoEvents()
                            If Form1.seoindex.Checked Then
                                sogous = CSeo.GetSogou(linktemp, "site")
                            Else
                                sogous = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sogous)
                            Application.DoEvents()
                            If Form1.seolink.Checked Then
                                sogoud = CSeo.GetSogou(linktemp, "link")
                            Else
                                sogoud = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sogoud)
                            Application.DoEvents()
                            If Form1.seosnap.Checked Then
                                sogousnap = CSeo.GetSogouSnap(linktemp)
                            Else
                                sogousnap = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sogousnap)
                            Application.DoEvents()
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(linktemp)
                            Application.DoEvents()
                        Else
                            sogous = "-"
                            sogoud = "-"
                            sogousnap = "-"
                        End If
                        If Form1.seososo.Checked Then
                            Form1.ListView19.Items.Add("搜搜")
                            Application.DoEvents()
                            If Form1.seoindex.Checked Then
                                sosos = CSeo.GetSoso(linktemp, "site")
                            Else
                                sosos = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sosos)
                            Application.DoEvents()
                            ' Only the seoindex value and the snapshot are fetched for this group.
                            ' Subitems 2 and 4 are fixed "-" so the site still sits at index 5.
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                            Application.DoEvents()
                            If Form1.seosnap.Checked Then
                                sososnap = CSeo.GetSosoSnap(linktemp)
                            Else
                                sososnap = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(sososnap)
                            Application.DoEvents()
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(linktemp)
                            Application.DoEvents()
                        Else
                            sosos = "-"
                            sososnap = "-"
                        End If
                        If Form1.seoyoudao.Checked Then
                            Form1.ListView19.Items.Add("有道")
                            Application.DoEvents()
                            If Form1.seoindex.Checked Then
                                youdaos = CSeo.GetYoudao(linktemp, "site")
                            Else
                                youdaos = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(youdaos)
                            Application.DoEvents()
                            If Form1.seolink.Checked Then
                                youdaod = CSeo.GetYoudao(linktemp, "link")
                            Else
                                youdaod = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(youdaod)
                            Application.DoEvents()
                            If Form1.seosnap.Checked Then
                                youdaosnap = CSeo.GetYoudaoSnap(linktemp)
                            Else
                                youdaosnap = "-"
                            End If
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(youdaosnap)
                            Application.DoEvents()
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add("-")
                            Form1.ListView19.Items(Form1.ListView19.Items.Count - 1).SubItems.Add(linktemp)
                            Application.DoEvents()
                        Else
                            youdaos = "-"
                            youdaod = "-"
                            youdaosnap = "-"
                        End If
                        ' The four site-wide values go to ListView18 instead: one row per site
                        ' holding prstr, alexastr, sorank, cnrank and the site. Rank.GetPageRank
                        ' is called with 0 as its second argument.
                        If Form1.seopr.Checked Then
                            prstr = Rank.GetPageRank(linktemp, 0)
                        Else
                            prstr = "-"
                        End If
                        Form1.ListView18.Items.Add(prstr)
                        Application.DoEvents()
                        If Form1.seoalexa.Checked Then
                            alexastr = CSeo.GetAlexa(linktemp)
                        Else
                            alexastr = "-"
                        End If
                        Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(alexastr)
                        Application.DoEvents()
                        If Form1.seosogourank.Checked Then
                            sorank = CSeo.GetSogouRank(linktemp)
                        Else
                            sorank = "-"
                        End If
                        Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(sorank)
                        Application.DoEvents()
                        If Form1.seocnrank.Checked Then
                            cnrank = CSeo.GetCnRank(linktemp)
                        Else
                            cnrank = "-"
                        End If
                        Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(cnrank)
                        Form1.ListView18.Items(Form1.ListView18.Items.Count - 1).SubItems.Add(linktemp)
                        ' Looks for a seohis row for this site dated today, using the same
                        ' CStr(Date.Today) text that the insert below writes. A second run on the
                        ' same day therefore updates that row instead of adding another.
                        sqlstr = "select * from seohis where siteurl = ? and addtime = ?"
                        ' The same command object is reused for every site, so the previous site's
                        ' parameters must be cleared before the new ones are bound.
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", linktemp)
                        .Parameters.AddWithValue("?", CStr(Date.Today))
                        .CommandText = sqlstr
                        ' Re-attaches the shared connection if the command's Connection is
                        ' Nothing, since the same command keeps being used after the Dispose at
                        ' the end of each site.
                        If .Connection Is Nothing Then .Connection = myConn
                        dr0 = .ExecuteReader()
                        ' Read moves to the first match, if there is one. HasRows then chooses
                        ' between update and insert, and dr0(0) stays readable for the update key
                        ' while the reader is open.
                        dr0.Read()
                        If dr0.HasRows Then
                            ' siteurl = siteurl is a no-op first assignment, so the SET list is
                            ' never empty even when every value is "-". Each real value adds one
                            ' clause and one parameter together, so parameter positions always
                            ' line up with the ? markers.
                            sqlstr = "update seohis set siteurl = siteurl, "
                            .Parameters.Clear()
                            ' Only fetched values are written, so a later run with some options
                            ' off keeps the values an earlier run that day stored for those
                            ' columns.
                            If baidus <> "-" Then
                                sqlstr = sqlstr & "baidus = ?, "
                                .Parameters.AddWithValue("?", baidus)
                            End If
                            If baidud <> "-" Then
                                sqlstr = sqlstr & "baidud = ?, "
                                .Parameters.AddWithValue("?", baidud)
                            End If
                            If baidusnap <> "-" Then
                                sqlstr = sqlstr & "baidusnap = ?, "
                                .Parameters.AddWithValue("?", baidusnap)
                            End If
                            If baiduzd7 <> "-" Then
                                sqlstr = sqlstr & "baiduzd7 = ?, "
                                .Parameters.AddWithValue("?", baiduzd7)
                            End If
                            If baiduzd30 <> "-" Then
                                sqlstr = sqlstr & "baiduzd30 = ?, "
                                .Parameters.AddWithValue("?", baiduzd30)
                            End If
                            If baiduzd365 <> "-" Then
                                sqlstr = sqlstr & "baiduzd365 = ?, "
                                .Parameters.AddWithValue("?", baiduzd365)
                            End If
                            If googles <> "-" Then
                                sqlstr = sqlstr & "googles = ?, "
                                .Parameters.AddWithValue("?", googles)
                            End If
                            If googled <> "-" Then
                                sqlstr = sqlstr & "googled = ?, "
                                .Parameters.AddWithValue("?", googled)
                            End If
                            If googlezd7 <> "-" Then
                                sqlstr = sqlstr & "googlezd7 = ?, "
                                .Parameters.AddWithValue("?", googlezd7)
                            End If
                            If googlezd30 <> "-" Then
                                sqlstr = sqlstr & "googlezd30 = ?, "
                                .Parameters.AddWithValue("?", googlezd30)
                            End If
                            If googlezd365 <> "-" Then
                                sqlstr = sqlstr & "googlezd365 = ?, "
                                .Parameters.AddWithValue("?", googlezd365)
                            End If
                            If yahoos <> "-" Then
                                sqlstr = sqlstr & "yahoos = ?, "
                                .Parameters.AddWithValue("?", yahoos)
                            End If
                            If yahood <> "-" Then
                                sqlstr = sqlstr & "yahood = ?, "
                                .Parameters.AddWithValue("?", yahood)
                            End If
                            If yahoosnap <> "-" Then
                                sqlstr = sqlstr & "yahoosnap = ?, "
                                .Parameters.AddWithValue("?", yahoosnap)
                            End If
                            If sogous <> "-" Then
                                sqlstr = sqlstr & "sogous = ?, "
                                .Parameters.AddWithValue("?", sogous)
                            End If
                            If sogoud <> "-" Then
                                sqlstr = sqlstr & "sogoud = ?, "
                                .Parameters.AddWithValue("?", sogoud)
                            End If
                            If sogousnap <> "-" Then
                                sqlstr = sqlstr & "sogousnap = ?, "
                                .Parameters.AddWithValue("?", sogousnap)
                            End If
                            If sosos <> "-" Then
                                sqlstr = sqlstr & "sosos = ?, "
                                .Parameters.AddWithValue("?", sosos)
                            End If
                            If sososnap <> "-" Then
                                sqlstr = sqlstr & "sososnap = ?, "
                                .Parameters.AddWithValue("?", sososnap)
                            End If
                            If youdaos <> "-" Then
                                sqlstr = sqlstr & "youdaos = ?, "
                                .Parameters.AddWithValue("?", youdaos)
                            End If
                            If youdaod <> "-" Then
                                sqlstr = sqlstr & "youdaod = ?, "
                                .Parameters.AddWithValue("?", youdaod)
                            End If
                            If youdaosnap <> "-" Then
                                sqlstr = sqlstr & "youdaosnap = ?, "
                                .Parameters.AddWithValue("?", youdaosnap)
                            End If
                            If prstr <> "-" Then
                                sqlstr = sqlstr & "pr = ?, "
                                .Parameters.AddWithValue("?", prstr)
                            End If
                            If alexastr <> "-" Then
                                sqlstr = sqlstr & "alexa = ?, "
                                .Parameters.AddWithValue("?", alexastr)
                            End If
                            If cnrank <> "-" Then
                                sqlstr = sqlstr & "cnrank = ?, "
                                .Parameters.AddWithValue("?", cnrank)
                            End If
                            ' Unlike the other clauses this one has no trailing comma, because it
                            ' is the last optional clause before the key clause.
                            If sorank <> "-" Then
                                sqlstr = sqlstr & "sogourank = ?"
                                .Parameters.AddWithValue("?", sorank)
                            End If
                            sqlstr = sqlstr & " where id = ?"
                            ' The key is bound last because its ? is the last marker. dr0(0) is
                            ' read here, while the reader is still open.
                            .Parameters.AddWithValue("?", dr0(0))
                            ' Each SET clause ends in ", " and the key clause is joined as "
                            ' where". A trailing comma therefore shows up as ",  where" with two
                            ' spaces, and this removes it. Example: "update seohis set siteurl =
                            ' siteurl, pr = ?,  where id = ?" becomes "... pr = ? where id = ?". When
                            ' sogourank is set it is the last clause and carries no comma, so
                            ' nothing is replaced.
                            sqlstr = Replace(sqlstr, ",  where", " where")
                            ' The reader is closed before the same command runs the update.
                            dr0.Close()
                            .CommandText = sqlstr
                            .ExecuteNonQuery()
                        Else
                            ' When no row exists for today, the reader is closed first and a full
                            ' insert writes every column, including "-" for anything not fetched.
                            dr0.Close()
                            ' There are 28 columns and 28 markers. The parameters below follow the
                            ' column list exactly, with sogourank before cnrank and siteurl and
                            ' today's date last.
                            sqlstr = "insert into seohis(baidus,baidud,baidusnap,baiduzd7,baiduzd30,baiduzd365,googles,googled,googlezd7,googlezd30,googlezd365,yahoos,yahood,yahoosnap,sogous,sogoud,sogousnap,sosos,sososnap,youdaos,youdaod,youdaosnap,pr,alexa,sogourank,cnrank,siteurl,addtime) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", baidus)
                            .Parameters.AddWithValue("?", baidud)
                            .Parameters.AddWithValue("?", baidusnap)
                            .Parameters.AddWithValue("?", baiduzd7)
                            .Parameters.AddWithValue("?", baiduzd30)
                            .Parameters.AddWithValue("?", baiduzd365)
                            .Parameters.AddWithValue("?", googles)
                            .Parameters.AddWithValue("?", googled)
                            .Parameters.AddWithValue("?", googlezd7)
                            .Parameters.AddWithValue("?", googlezd30)
                            .Parameters.AddWithValue("?", googlezd365)
                            .Parameters.AddWithValue("?", yahoos)
                            .Parameters.AddWithValue("?", yahood)
                            .Parameters.AddWithValue("?", yahoosnap)
                            .Parameters.AddWithValue("?", sogous)
                            .Parameters.AddWithValue("?", sogoud)
                            .Parameters.AddWithValue("?", sogousnap)
                            .Parameters.AddWithValue("?", sosos)
                            .Parameters.AddWithValue("?", sososnap)
                            .Parameters.AddWithValue("?", youdaos)
                            .Parameters.AddWithValue("?", youdaod)
                            .Parameters.AddWithValue("?", youdaosnap)
                            .Parameters.AddWithValue("?", prstr)
                            .Parameters.AddWithValue("?", alexastr)
                            .Parameters.AddWithValue("?", sorank)
                            .Parameters.AddWithValue("?", cnrank)
                            .Parameters.AddWithValue("?", linktemp)
                            .Parameters.AddWithValue("?", CStr(Date.Today))
                            .CommandText = sqlstr
                            .ExecuteNonQuery()
                        End If
                        ' The command is disposed after each site's write but is still used for
                        ' the next site inside the With block. The Connection check before the
                        ' lookup covers a cleared Connection.
                        .Dispose()
                    End If
                End If
            Next
        End With
        ' Reached when the loop has gone through every item. It sets the same button pair as the
        ' pause path, with a finished status.
        Form1.status1.Text = "已完成"
        Form1.Button128.Enabled = False
        Form1.Button127.Enabled = True
    End Sub
    ''' <summary>
    ''' 检测友链，网站
    ''' </summary>
    Public Sub CheckLinks(ByVal chksite As String)
        ' Checks each checked link in ListView25 for site chksite. It fetches the link's values,
        ' sets chksite as Links.Url, and takes a detail string from CheckLinkDetail for the link.
        ' It shows one ListView21 row per link and builds one text record per link. The records
        ' are saved to linkcheck as one block, either as a new row or over the latest row, and
        ' website.lastlinktime is stamped at the end.
        Dim linkstr, baidus, baidusnap, alexastr, prstr As String
        Dim CSeo = New CSeo
        Dim Links = New LinkBase.Links
        Dim rank = New PR
        Dim googles As String
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myOleDbCommand As New OleDb.OleDbCommand
        Dim dr0 As OleDb.OleDbDataReader
        Dim checkstr, sqlstr, checkstr1, linkdetail As String
        With myOleDbCommand
            .Connection = myConn
            ' checkstr collects one line per checked link, joined with vbCrLf. Each line has seven
            ' fields joined by "||": link, prstr, alexastr, baidus, baidusnap, googles and the
            ' detail. GetLinkCheckHis splits on exactly these separators, so the field order and
            ' count must not change.
            checkstr = ""
            For i As Integer = 0 To Form1.ListView25.Items.Count - 1
                ' On pause the partial checkstr is stored only when CheckLinkSave says a new
                ' record is due; otherwise the partial results are not written.
                ' website.lastlinktime is not updated on this path.
                If isdoing = False Then
                    Form1.Button128.Enabled = False
                    Form1.Button127.Enabled = True
                    Form1.status1.Text = "已暂停"
                    If CheckLinkSave(chksite) = True Then
                        sqlstr = "INSERT into linkcheck (website,checktime,checkstr) values (?,?,?)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", chksite)
                        .Parameters.AddWithValue("?", CStr(Now()))
                        .Parameters.AddWithValue("?", checkstr)
                        .CommandText = sqlstr
                        If .Connection Is Nothing Then .Connection = myConn
                        .ExecuteNonQuery()
                    End If
                    Exit Sub
                End If
                If Form1.ListView25.Items(i).Checked = True Then
                    linkstr = Form1.ListView25.Items(i).Text
                    Form1.status2.Text = "当前检测链接：" & linkstr
                    ' The progress bar advances by one per checked link, and status3 shows
                    ' value/maximum. Example: with a maximum of 10, the third checked link shows
                    ' 3/10.
                    Form1.statuspg.Value = Form1.statuspg.Value + 1
                    Form1.status3.Text = Form1.statuspg.Value & "/" & Form1.statuspg.Maximum
                    ' Links already in ListView21 (trimmed, case-insensitive) are skipped, and so
                    ' are blank ones. A link is therefore not checked twice while the list keeps
                    ' its earlier rows.
                    If CheckInLink(linkstr, Form1.ListView21) = False Then
                        Form1.ListView21.Items.Add(linkstr)
                        ' PR and Alexa are optional through chkpr and chkalexa and store "-" when
                        ' off. The three values after them are fetched for every link.
                        If Form1.chkpr.Checked Then
                            Form1.status4.Text = "正在检测PR"
                            My.Application.DoEvents()
                            prstr = rank.GetPageRank(linkstr, 0)
                        Else
                            prstr = "-"
                        End If
                        Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(prstr)
                        If Form1.chkalexa.Checked Then
                            Form1.status4.Text = "正在检测Alexa"
                            My.Application.DoEvents()
                            alexastr = CSeo.GetAlexa(linkstr)
                        Else
                            alexastr = "-"
                        End If
                        Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(alexastr)
                        Form1.status4.Text = "正在检测百度收录"
                        My.Application.DoEvents()
                        baidus = CSeo.GetBaidu(linkstr, "site")
                        Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(baidus)
                        Form1.status4.Text = "正在检测百度快照"
                        My.Application.DoEvents()
                        baidusnap = CSeo.GetBaiduSnap(linkstr)
                        Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(baidusnap)
                        Form1.status4.Text = "正在检测谷歌收录"
                        My.Application.DoEvents()
                        googles = CSeo.GetGoogle(linkstr, "site")
                        Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(googles)
                        Form1.status4.Text = "正在检测本站链接详情"
                        My.Application.DoEvents()
                        ' Url is set for every link before CheckLinkDetail is called. linkerr is
                        ' read straight after the call to choose the branch, so nothing that
                        ' reuses Links may run in between.
                        Links.Url = chksite
                        linkdetail = Links.CheckLinkDetail(linkstr)
                        If Links.linkerr Then
                            ' When linkerr is set, the detail is stored behind the prefix text
                            ' this line adds. GetLinkCheckHis searches for that prefix to show the
                            ' no icon.
                            checkstr1 = linkstr & "||" & prstr & "||" & alexastr & "||" & baidus & "||" & baidusnap & "||" & googles & "||对方网站无法访问，原因:" & linkdetail
                            Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "no"
                        Else
                            ' Without an error, the exact text compared here or an empty detail
                            ' gets the no icon, and anything else gets ok. GetLinkCheckHis repeats
                            ' this test with InStr on part of the same text.
                            If linkdetail = "未发现本站链接" Or linkdetail = "" Then
                                Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "no"
                            Else
                                Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).ImageKey = "ok"
                            End If
                            checkstr1 = linkstr & "||" & prstr & "||" & alexastr & "||" & baidus & "||" & baidusnap & "||" & googles & "||" & linkdetail
                        End If
                        Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).SubItems.Add(linkdetail)
                        ' The first record is taken as it is, so checkstr never starts with a line
                        ' break.
                        If checkstr = "" Then
                            checkstr = checkstr1
                        Else
                            checkstr = checkstr & vbCrLf & checkstr1
                        End If
                        ' Tag holds this link's own record line, the same text that goes into
                        ' checkstr.
                        Form1.ListView21.Items(Form1.ListView21.Items.Count - 1).Tag = checkstr1
                        My.Application.DoEvents()
                    End If
                End If
            Next
            ' CheckLinkSave compares website.lastlinktime with the hour window in ComboBox23. It
            ' must run before the lastlinktime update below, or the fresh time would always fall
            ' inside the window.
            If CheckLinkSave(chksite) = True Then
                sqlstr = "INSERT into linkcheck (website,checktime,checkstr) values (?,?,?)"
                .Parameters.Clear()
                .Parameters.AddWithValue("?", chksite)
                .Parameters.AddWithValue("?", CStr(Now()))
                .Parameters.AddWithValue("?", checkstr)
                .CommandText = sqlstr
                If .Connection Is Nothing Then .Connection = myConn
                .ExecuteNonQuery()
            Else
                ' Inside the window, the site's newest linkcheck row (highest id) has its checkstr
                ' replaced, so repeated checks within the window keep one record. The id is taken
                ' from the reader before it is closed, and the reader is closed before the update
                ' runs.
                sqlstr = "select top 1 id from linkcheck where website = ? order by id desc"
                .Parameters.Clear()
                .Parameters.AddWithValue("?", chksite)
                .CommandText = sqlstr
                If .Connection Is Nothing Then .Connection = myConn
                dr0 = .ExecuteReader()
                dr0.Read()
                sqlstr = "update linkcheck set checkstr = ? where id = ?"
                .Parameters.Clear()
                .Parameters.AddWithValue("?", checkstr)
                .Parameters.AddWithValue("?", dr0(0))
                dr0.Close()
                .CommandText = sqlstr
                .ExecuteNonQuery()
            End If
            ' The check time is stamped after saving, which starts a new window for the next
            ' CheckLinkSave. Example: with a 24-hour window, a run 25 hours after this one inserts
            ' a new record, while a run 2 hours later overwrites the latest one.
            sqlstr = "update website set lastlinktime = ? where url = ?"
            .Parameters.Clear()
            .Parameters.AddWithValue("?", CStr(Now()))
            .Parameters.AddWithValue("?", chksite)
            .CommandText = sqlstr
            .ExecuteNonQuery()
            .Dispose()
            Form1.status1.Text = "已完成"
            Form1.status2.Text = ""
            Form1.status3.Text = ""
            Form1.status4.Text = ""
            Form1.Button128.Enabled = False
            Form1.Button127.Enabled = True
        End With
    End Sub
    ''' <summary>
    ''' 获取链接
    ''' </summary>
    Public Sub GetLinks(ByVal siteurl As String)
        ' Loads every links row for siteurl into ListView25, ordered by id; this is the list
        ' CheckLinks walks. Each item shows the link and its title, and Tag is set from the first
        ' column. The literal compared below means no site is chosen, and then nothing is loaded
        ' or cleared.
        On Error Resume Next
        If siteurl = "网站" Then
            Exit Sub
        End If
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myOleDbCommand As New OleDb.OleDbCommand
        Dim dr0 As OleDb.OleDbDataReader
        Dim sqlstr As String = "select * from links where website = ? order by id"
        With myOleDbCommand
            .Connection = myConn
            .Parameters.AddWithValue("?", siteurl)
            .CommandText = sqlstr
            ' Every item starts checked, so a later CheckLinks run covers all links unless the
            ' user unticks some.
            dr0 = .ExecuteReader()
            Form1.ListView25.Items.Clear()
            Do While dr0.Read()
                Form1.ListView25.Items.Add(dr0("linkurl"))
                Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).SubItems.Add(dr0("linktitle"))
                Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Tag = dr0(0)
                Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Checked = True
            Loop
            dr0.Close()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' 获取关键词
    ''' </summary>
    Public Sub GetKws(ByVal siteurl As String)
        ' Follows the GetLinks pattern for kws. Rows whose se column equals siteurl fill
        ' ListView27 in id order, checked, showing only txt, with Tag set from the first column.
        On Error Resume Next
        If siteurl = "网站" Then
            Exit Sub
        End If
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myOleDbCommand As New OleDb.OleDbCommand
        Dim dr0 As OleDb.OleDbDataReader
        Dim sqlstr As String = "select * from kws where se = ? order by id"
        With myOleDbCommand
            .Connection = myConn
            .Parameters.AddWithValue("?", siteurl)
            .CommandText = sqlstr
            dr0 = .ExecuteReader()
            Form1.ListView27.Items.Clear()
            Do While dr0.Read()
                Form1.ListView27.Items.Add(dr0("txt"))
                Form1.ListView27.Items(Form1.ListView27.Items.Count - 1).Tag = dr0(0)
                Form1.ListView27.Items(Form1.ListView27.Items.Count - 1).Checked = True
            Loop
            dr0.Close()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' 获取关键词排名历史初始数据
    ''' </summary>
    Public Sub GetKwsCheckInit()
        On Error Resume Next
        ' The site is the text before the first "关" in GroupBox16's caption; for example, a
        ' caption "abc.com关..." gives "abc.com". If the caption has no such character, the whole
        ' caption is used. An empty prefix or the placeholder literal skips the load.
        If Form1.GroupBox16.Text.Split("关")(0) <> "" And Form1.GroupBox16.Text.Split("关")(0) <> "网站" Then
            If myConn.State = ConnectionState.Closed Then myConn.Open()
            Dim myOleDbCommand As New OleDb.OleDbCommand
            Dim sqlstr As String
            Dim dr0 As OleDb.OleDbDataReader
            With myOleDbCommand
                .Connection = myConn
                ' Only id and txt are selected and are read by position below: dr0(1) is the shown
                ' text and dr0(0) goes to Tag.
                sqlstr = "select id,txt from kws where se = ?"
                .Parameters.AddWithValue("?", Form1.GroupBox16.Text.Split("关")(0))
                .CommandText = sqlstr
                dr0 = .ExecuteReader()
                Form1.ListView29.Items.Clear()
                ' The first item is the all-keywords entry and is selected. GetKwsCheckHis reads
                ' it as no keyword filter, and it has no Tag.
                Form1.ListView29.Items.Add("所有关键词")
                Form1.ListView29.Items(0).Selected = True
                Do While dr0.Read
                    Form1.ListView29.Items.Add(dr0(1))
                    Form1.ListView29.Items(Form1.ListView29.Items.Count - 1).Tag = dr0(0)
                Loop
                dr0.Close()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' 获取关键词排名历史
    ''' </summary>
    Public Sub GetKwsCheckHis()
        ' Rebuilds ListView28 from the keywords rows for the site in GroupBox16's caption. The
        ' rows are narrowed by the selected ListView29 keyword and the ComboBox4 period, and then
        ' only rows whose dayrank text matches a ticked cks_ checkbox are kept. Each branch below
        ' picks the query text and its parameters together.
        On Error Resume Next
        If Form1.GroupBox16.Text.Split("关")(0) <> "" And Form1.GroupBox16.Text.Split("关")(0) <> "网站" Then
            Dim siteurl As String
            Dim id As Integer
            Form1.status1.Text = "进行中..."
            Form1.status2.Text = "正在获取关键词排名历史数据"
            siteurl = Form1.GroupBox16.Text.Split("关")(0)
            If siteurl = "" Then Exit Sub
            If myConn.State = ConnectionState.Closed Then myConn.Open()
            Dim myOleDbCommand As New OleDb.OleDbCommand
            Dim sqlstr As String
            Dim dr0 As OleDb.OleDbDataReader
            With myOleDbCommand
                .Connection = myConn
                ' The site is always the first positional parameter and is compared with keys. A
                ' keyword, when used, comes second and is compared with monthrank, and dates come
                ' after, so every branch must add them in that order.
                .Parameters.AddWithValue("?", siteurl)
                If Form1.ListView29.SelectedItems(0).Text.Trim = "所有关键词" Then
                    ' ComboBox4 index 0 means no date filter. Higher indexes are shifted down by
                    ' one for the Select: index 1 is today only, 2 is within 3 days, 3 within 7
                    ' days, 4 within 3 days, and 5 or more uses the two date pickers.
                    If Form1.ComboBox4.SelectedIndex = 0 Then
                        sqlstr = "select * from keywords where keys = ? order by id desc"
                    Else
                        Select Case Form1.ComboBox4.SelectedIndex - 1
                            Case 0
                                sqlstr = "select * from keywords where keys = ? and googlenum = ? order by id desc"
                                .Parameters.AddWithValue("?", CStr(Date.Today))
                            Case 1
                                ' datediff('d',googlenum,today)<=3 keeps rows whose googlenum date
                                ' is at most three days back. Example: three days ago gives 3 and
                                ' is kept, while four days ago gives 4 and is dropped. Later dates
                                ' give negative values and are kept too.
                                sqlstr = "select * from keywords where keys = ? and datediff('d',googlenum,?)<=3 order by id desc"
                                .Parameters.AddWithValue("?", CStr(Date.Today))
                            Case 2
                                sqlstr = "select * from keywords where keys = ? and datediff('d',googlenum,?)<=7 order by id desc"
                                .Parameters.AddWithValue("?", CStr(Date.Today))
                            Case 3
                                sqlstr = "select * from keywords where keys = ? and datediff('d',googlenum,?)<=3 order by id desc"
                                .Parameters.AddWithValue("?", CStr(Date.Today))
                            Case Else
                                ' Custom range, decided by the picker difference. Zero matches the
                                ' first picker's date exactly, and a positive difference gives an
                                ' inclusive range as in SeoHis. A negative difference drops the
                                ' date filter and returns all of the site's rows, whereas SeoHis
                                ' returns without querying.
                                If DateDiff("d", Form1.DateTimePicker1.Value, Form1.DateTimePicker2.Value) = 0 Then
                                    sqlstr = "select * from keywords where keys = ? and googlenum = ? order by id desc"
                                    .Parameters.AddWithValue("?", CStr(Form1.DateTimePicker1.Value.Date))
                                Else
                                    If DateDiff("d", Form1.DateTimePicker1.Value, Form1.DateTimePicker2.Value) > 0 Then
                                        sqlstr = "select * from keywords where keys = ? and datediff('d',googlenum,?)<=0 and datediff('d',googlenum,?)>=0 order by id desc"
                                        .Parameters.AddWithValue("?", CStr(Form1.DateTimePicker1.Value.Date))
                                        .Parameters.AddWithValue("?", CStr(Form1.DateTimePicker2.Value.Date))
                                    Else
                                        sqlstr = "select * from keywords where keys = ? order by id desc"
                                    End If
                                End If
                        End Select
                    End If
                Else
                    ' A specific keyword adds its trimmed text as the second parameter, right
                    ' after the site. Every query in this branch tests monthrank against it.
                    .Parameters.AddWithValue("?", Form1.ListView29.SelectedItems(0).Text.Trim)
                    If Form1.ComboBox4.SelectedIndex = 0 Then
                        ' These are the same period choices as the all-keywords branch, each with
                        ' the extra monthrank condition.
                        sqlstr = "select * from keywords where keys = ? and monthrank = ? order by id desc"
                    Else
                        Select Case Form1.ComboBox4.SelectedIndex - 1
                            Case 0
                                sqlstr = "select * from keywords where keys = ? and monthrank = ? and googlenum = ? order by id desc"
                                .Parameters.AddWithValue("?", CStr(Date.Today))
                            Case 1
                                sqlstr = "select * from keywords where keys = ? and monthrank = ? and datediff('d',googlenum,?)<=3 order by id desc"
                                .Parameters.AddWithValue("?", CStr(Date.Today))
                            Case 2
                                sqlstr = "select * from keywords where keys = ? and monthrank = ? and datediff('d',googlenum,?)<=7 order by id desc"
                                .Parameters.AddWithValue("?", CStr(Date.Today))
                            Case 3
                                sqlstr = "select * from keywords where keys = ? and monthrank = ? and datediff('d',googlenum,?)<=3 order by id desc"
                                .Parameters.AddWithValue("?", CStr(Date.Today))
                            Case Else
                                If DateDiff("d", Form1.DateTimePicker1.Value, Form1.DateTimePicker2.Value) = 0 Then
                                    sqlstr = "select * from keywords where keys = ? and monthrank = ? and googlenum = ? order by id desc"
                                    .Parameters.AddWithValue("?", CStr(Form1.DateTimePicker1.Value.Date))
                                Else
                                    If DateDiff("d", Form1.DateTimePicker1.Value, Form1.DateTimePicker2.Value) > 0 Then
                                        sqlstr = "select * from keywords where keys = ? and monthrank = ? and datediff('d',googlenum,?)<=0 and datediff('d',googlenum,?)>=0 order by id desc"
                                        .Parameters.AddWithValue("?", CStr(Form1.DateTimePicker1.Value.Date))
                                        .Parameters.AddWithValue("?", CStr(Form1.DateTimePicker2.Value.Date))
                                    Else
                                        sqlstr = "select * from keywords where keys = ? and monthrank = ? order by id desc"
                                    End If
                                End If
                        End Select
                    End If
                End If
                .CommandText = sqlstr
                dr0 = .ExecuteReader()
                ' The list is cleared once the reader is open. Each row is shown only if its
                ' dayrank text equals one of the ticked checkboxes' labels; a row can match at
                ' most one label, so it is added once or not at all.
                Form1.ListView28.Items.Clear()
                Do While dr0.Read
                    ' id counts every row read, shown or not, and it drives the DoEvents below.
                    id = id + 1
                    If Form1.cks_baidu.Checked Then
                        If dr0("dayrank") = "百度" Then
                            Form1.ListView28.Items.Add(dr0("dayrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("keys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("monthrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("baidunum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("parentkeys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("googlenum"))
                            ' Each shown row keeps the columns in the order dayrank, keys,
                            ' monthrank, baidunum, parentkeys, googlenum. Tag comes from the first
                            ' column, and ImageKey names the group.
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr0(0)
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "baidu"
                        End If
                    End If
                    If Form1.cks_google.Checked Then
                        If dr0("dayrank") = "谷歌" Then
                            Form1.ListView28.Items.Add(dr0("dayrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("keys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("monthrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("baidunum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("parentkeys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("googlenum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr0(0)
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "google"
                        End If
                    End If
                    If Form1.cks_yahoo.Checked Then
                        If dr0("dayrank") = "雅虎" Then
                            Form1.ListView28.Items.Add(dr0("dayrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("keys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("monthrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("baidunum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("parentkeys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("googlenum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr0(0)
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "yahoo"
                        End If
                    End If
                    If Form1.cks_sogou.Checked Then
                        If dr0("dayrank") = "搜狗" Then
                            Form1.ListView28.Items.Add(dr0("dayrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("keys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("monthrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("baidunum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("parentkeys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("googlenum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr0(0)
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "sogou"
                        End If
                    End If
                    If Form1.cks_soso.Checked Then
                        If dr0("dayrank") = "搜搜" Then
                            Form1.ListView28.Items.Add(dr0("dayrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("keys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("monthrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("baidunum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("parentkeys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("googlenum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr0(0)
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "soso"
                        End If
                    End If
                    If Form1.cks_youdao.Checked Then
                        If dr0("dayrank") = "有道" Then
                            Form1.ListView28.Items.Add(dr0("dayrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("keys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("monthrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("baidunum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("parentkeys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("googlenum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr0(0)
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "youdao"
                        End If
                    End If
                    If Form1.cks_bing.Checked Then
                        If dr0("dayrank") = "必应" Then
                            Form1.ListView28.Items.Add(dr0("dayrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("keys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("monthrank"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("baidunum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("parentkeys"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).SubItems.Add(dr0("googlenum"))
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).Tag = dr0(0)
                            Form1.ListView28.Items(Form1.ListView28.Items.Count - 1).ImageKey = "bing"
                        End If
                    End If
                    ' DoEvents runs on every tenth row read (10, 20, 30 and so on), keeping the
                    ' window responsive on long histories without yielding on every row.
                    If id Mod 10 = 0 Then My.Application.DoEvents()
                Loop
                dr0.Close()
                .Dispose()
                Form1.status1.Text = "就绪"
                Form1.status2.Text = ""
            End With
        End If
    End Sub
    ''' <summary>
    ''' 获取友链检测初始数据
    ''' </summary>
    Public Sub GetLinkCheckInit()
        ' Builds the two filter lists for the link-check history from the text before "友" in
        ' GroupBox1's caption. ListView2 gets the site's linkcheck times and ListView3 gets its
        ' links. Each list starts with an all entry whose text matches the literals that
        ' LinkCheckHisGo tests on lblcheckdate and lblchecklink.
        On Error Resume Next
        If Form1.GroupBox1.Text.Split("友")(0) <> "" And Form1.GroupBox1.Text.Split("友")(0) <> "网站" Then
            If myConn.State = ConnectionState.Closed Then myConn.Open()
            Dim myOleDbCommand As New OleDb.OleDbCommand
            Dim sqlstr As String
            Dim dr0 As OleDb.OleDbDataReader
            With myOleDbCommand
                .Connection = myConn
                ' There is no ORDER BY, so check times appear in whatever order the database
                ' returns them. Tag keeps each linkcheck id.
                sqlstr = "select id,checktime from linkcheck where website = ?"
                .Parameters.Clear()
                .Parameters.AddWithValue("?", Form1.GroupBox1.Text.Split("友")(0))
                .CommandText = sqlstr
                dr0 = .ExecuteReader()
                Form1.ListView2.Items.Clear()
                Form1.ListView2.Items.Add("所有日期")
                Do While dr0.Read
                    Form1.ListView2.Items.Add(dr0(1))
                    Form1.ListView2.Items(Form1.ListView2.Items.Count - 1).Tag = dr0(0)
                Loop
                ' The first reader is closed before the second query runs on the same command and
                ' connection.
                dr0.Close()
                sqlstr = "select linkurl,linktitle from links where website = ?"
                .Parameters.Clear()
                .Parameters.AddWithValue("?", Form1.GroupBox1.Text.Split("友")(0))
                .CommandText = sqlstr
                dr0 = .ExecuteReader()
                Form1.ListView3.Items.Clear()
                Form1.ListView3.Items.Add("所有网站")
                Do While dr0.Read
                    ' The link url is the item text, which is the value LinkCheckHisGo compares
                    ' with lblchecklink. The title is a subitem.
                    Form1.ListView3.Items.Add(dr0(0))
                    Form1.ListView3.Items(Form1.ListView3.Items.Count - 1).SubItems.Add(dr0(1))
                Loop
                dr0.Close()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' 获取友链检测历史
    ''' </summary>
    Public Sub GetLinkCheckHis()
        ' Expands every linkcheck record for the site into ListView1 rows, one per stored link
        ' line, with the newest checktime first. Only the lines that LinkCheckHisGo accepts for
        ' the current date and link filters are kept.
        On Error Resume Next
        If Form1.GroupBox1.Text.Split("友")(0) <> "" And Form1.GroupBox1.Text.Split("友")(0) <> "网站" Then
            Dim siteurl As String
            Dim i, j As Integer
            Dim linkarr, mycheck As Object
            Dim mycheck0, linkdetail As String
            Form1.status1.Text = "进行中..."
            Form1.status2.Text = "正在获取友链检测历史数据"
            siteurl = Form1.GroupBox1.Text.Split("友")(0)
            If myConn.State = ConnectionState.Closed Then myConn.Open()
            Dim myOleDbCommand As New OleDb.OleDbCommand
            Dim sqlstr As String
            Dim dr0 As OleDb.OleDbDataReader
            With myOleDbCommand
                .Connection = myConn
                sqlstr = "select * from linkcheck where website = ? order by checktime desc"
                .Parameters.AddWithValue("?", siteurl)
                .CommandText = sqlstr
                dr0 = .ExecuteReader()
                Form1.ListView1.Items.Clear()
                Do While dr0.Read
                    ' dr0(3) is the fourth column of linkcheck, read as the checkstr block that
                    ' CheckLinks wrote. It is split into lines on vbCrLf, and empty lines are
                    ' skipped.
                    linkdetail = dr0(3)
                    linkarr = Split(linkdetail, vbCrLf)
                    For i = 0 To UBound(linkarr)
                        If linkarr(i) <> "" Then
                            mycheck0 = linkarr(i)
                            ' Each line splits on "||" into the seven fields CheckLinks wrote.
                            ' Example: "a.com||3||-||120||2||45||detail" gives a.com as the item
                            ' text and fields 1 to 6 as subitems 1 to 6, with any empty field
                            ' shown as "-". checktime is then added as subitem 7.
                            mycheck = Split(mycheck0, "||")
                            If mycheck(0) <> "" Then
                                If LinkCheckHisGo(mycheck(0), dr0("checktime")) Then
                                    Form1.ListView1.Items.Add(mycheck(0))
                                    For j = 1 To UBound(mycheck)
                                        If mycheck(j) <> "" Then
                                            Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add( _
                                                            mycheck(j))
                                        Else
                                            Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add("-")
                                        End If
                                    Next
                                    Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems.Add(dr0("checktime"))
                                    ' SubItems(6) is the detail field, so the icon comes from the
                                    ' same texts CheckLinks used. The unreachable prefix or the
                                    ' not-found text gives no, and anything else gives ok.
                                    Dim okstr As String = Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text
                                    If InStr(Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text, "对方网站无法访问") <> 0 Then
                                        Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "no"
                                    Else
                                        If InStr(Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).SubItems(6).Text, "未发现本站") <> 0 Then
                                            Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "no"
                                        Else
                                            Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ImageKey = "ok"
                                        End If
                                    End If
                                    ' Tag holds the linkcheck record id, so several rows from one
                                    ' record share the same Tag.
                                    Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).Tag = dr0(0)
                                End If
                            End If
                        End If
                    Next
                Loop
                dr0.Close()
                .Dispose()
                Form1.status1.Text = "就绪"
                Form1.status2.Text = ""
            End With
        End If
    End Sub
    ''' <summary>
    ''' 检查时间和链接是否匹配
    ''' </summary>
    Private Function LinkCheckHisGo(ByVal linkurl As String, ByVal checktime As String) As Boolean
        ' Applies the two history filters, with the all-dates and all-sites literals meaning no
        ' filter. Values are trimmed and lower-cased before comparing, and checktime must equal
        ' the label text exactly as a string. Example: a date label holding a stored check time
        ' and a link label on the all entry accepts every link from that check only.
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
    ''' <summary>
    ''' 检查是否需要保存
    ''' </summary>
    Public Function CheckLinkSave(ByVal chksite As String) As Boolean
        ' Returns True when a new linkcheck record is due for chksite. That is when
        ' website.lastlinktime is NULL, or when more hours have passed than the number in
        ' ComboBox23 once its unit text is removed.
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myOleDbCommand As New OleDb.OleDbCommand
        Dim sqlstr As String
        Dim lastlinktime As String
        Dim dr0 As OleDb.OleDbDataReader
        With myOleDbCommand
            .Connection = myConn
            sqlstr = "select lastlinktime from website where url = ?"
            .Parameters.AddWithValue("?", chksite)
            .CommandText = sqlstr
            dr0 = .ExecuteReader()
            dr0.Read()
            If IsDBNull(dr0(0)) Then
                dr0.Close()
                Return True
            Else
                lastlinktime = dr0(0)
                dr0.Close()
                ' DateDiff with "h" counts the hour boundaries crossed between the stored time and
                ' now. Example: with ComboBox23 at 24 and the last check at 09:30 yesterday, 10:10
                ' today gives 25, which is over 24, so the result is True. 08:50 today gives 23
                ' and False, so CheckLinks overwrites the latest record.
                If DateDiff("h", lastlinktime, Now()) > CInt(Form1.ComboBox23.Text.Replace("小时", "")) Then
                    Return True
                Else
                    Return False
                End If
            End If
        End With
    End Function
    ''' <summary>
    ''' 检测数据是否存在
    ''' </summary>
    Private Function CheckInSeo(ByVal strs As String, ByVal lvw As System.Windows.Forms.ListView) As Boolean
        Dim i As Integer
        ' Returns True when strs, trimmed and case-insensitive, equals subitem 5 of any row in
        ' lvw, which in ListView19 is the site column. Blank input counts as found, so callers
        ' skip it. Every row needs at least six subitems for this lookup.
        If Trim(strs) = "" Then
            Return True
        End If
        For i = 0 To lvw.Items.Count - 1
            If lvw.Items(i).SubItems(5).Text.Trim.ToLower = LCase(Trim(strs)) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' 检测链接是否存在
    ''' </summary>
    Private Function CheckInLink(ByVal strs As String, ByVal lvw As System.Windows.Forms.ListView) As Boolean
        Dim i As Integer
        ' Follows the CheckInSeo rule but compares each row's item text, which is the link column
        ' of ListView21. A blank link also returns True.
        If Trim(strs) = "" Then
            Return True
        End If
        For i = 0 To lvw.Items.Count - 1
            If lvw.Items(i).Text.Trim.ToLower = LCase(Trim(strs)) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns max(id) of website. It neither opens myConn nor uses On Error, so the connection
    ''' must already be open and any failure reaches the caller. An empty table gives a NULL max,
    ''' which cannot be stored in the Integer result.
    ''' </summary>
    Public Function GetMaxSiteId() As Integer
        Dim myOleDbCommand As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim sqlstr As String
        Dim csid As Integer
        With myOleDbCommand
            .Connection = myConn
            sqlstr = "select max(id) from website "
            .CommandText = sqlstr
            dr = .ExecuteReader()
            dr.Read()
            csid = dr(0)
            dr.Close()
            .Dispose()
            Return csid
        End With
    End Function
    ''' <summary>
    ''' Uses the same query shape as GetMaxSiteId but for links, with the same need for an open
    ''' connection and at least one row.
    ''' </summary>
    Public Function GetMaxLinkId() As Integer
        Dim myOleDbCommand As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim sqlstr As String
        Dim csid As Integer
        With myOleDbCommand
            .Connection = myConn
            sqlstr = "select max(id) from links "
            .CommandText = sqlstr
            dr = .ExecuteReader()
            dr.Read()
            csid = dr(0)
            dr.Close()
            .Dispose()
            Return csid
        End With
    End Function
    ''' <summary>
    ''' Uses the same query shape for kws, with the same open-connection and non-empty-table
    ''' requirements.
    ''' </summary>
    Public Function GetMaxKwsId() As Integer
        Dim myOleDbCommand As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim sqlstr As String
        Dim csid As Integer
        With myOleDbCommand
            .Connection = myConn
            sqlstr = "select max(id) from kws "
            .CommandText = sqlstr
            dr = .ExecuteReader()
            dr.Read()
            csid = dr(0)
            dr.Close()
            .Dispose()
            Return csid
        End With
    End Function
End Module
End Namespace
