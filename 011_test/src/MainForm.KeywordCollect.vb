Imports System.Threading


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs keyword-driven article collection on background threads and reports progress on the
    ''' form's thread. The worker loop walks the keyword list and claims each waiting keyword by
    ''' changing its status entry. It then fetches search results for that keyword's source type and
    ''' filters each result by date, title uniqueness and text length. Articles that pass are
    ''' inserted with SQL built through SqlText, and the SetKwsTxt helpers log each outcome by
    ''' marshalling onto the form's thread with Invoke. Two timers poll the keyword and rule status
    ''' maps; once every entry is finished they abort the worker threads, clear the shared
    ''' collections and reset the controls.
    ''' </summary>
    Friend WithEvents Button6 As System.Windows.Forms.Button

    ''' <summary>
    ''' Worker thread slots that the timers abort by position: slots 1 to 9 match t1 to t9, and
    ''' every position from 10 up maps to t10.
    ''' </summary>
    Dim t1 As Thread
    Dim t2 As Thread
    Dim t3 As Thread
    Dim t4 As Thread
    Dim t5 As Thread
    Dim t6 As Thread
    Dim t7 As Thread
    Dim t8 As Thread
    Dim t9 As Thread
    Dim t10 As Thread

#Region "关键词采集"
    ''' <summary>
    ''' When True, a title already found in the content table stops the article; the lookup runs
    ''' only while this flag is set.
    ''' </summary>
    Dim chkkwsmustin As Boolean
    ''' <summary>
    ''' When True, the article text with HTML cleared must be strictly longer than
    ''' chkkwsmustoversize. With a size of 300, a 300-character text is rejected and a 301-character
    ''' text is kept.
    ''' </summary>
    Dim chkkwsmustover As Boolean
    Dim chkkwsmustoversize As Integer
#End Region

#Region "规则采集"
#End Region

#Region "关键词采集历遍"
    ''' <summary>
    ''' Rescans the keyword list until Timer1 or Button99 clears it (or aborts the thread), then
    ''' returns; a keyword no longer in the status map is not taken. With On Error Resume Next, a failed fetch, parse or
    ''' database call skips that statement and runs the next one, so variables keep whatever values
    ''' they held before.
    ''' </summary>
    Private Sub BackgroundProcessKws()
        On Error Resume Next
        Dim chkexist As Boolean
        Dim kws As New kwspider.spider
        Dim chk As Boolean
        Dim ff As Boolean
        Dim link As New LinkBase.Links
        Dim htm As String,title As String,htmurl As String,content As String,kwsstr As String,dt As String,header As String,sql As String,cls As String,chkstr As String,httpcontent As String
        Dim count As Integer,currentpage As Integer
        Dim nextpage As Boolean
        While listkws.Count > 0
            For u = 0 To listkws.Count - 1
                kwsstr = listkws(u)
                ' Only waiting keywords are taken. Setting the status to 1 before any network work
                ' means the next pass over the list skips this keyword even while it is still
                ' being processed.
                ' Read apart from the If: a keyword the timer has just cleared raises here and leaves
                ' waiting False, where an error inside the If condition would resume into its body.
                Dim waiting As Boolean = False
                waiting = listkwsstat(kwsstr) = 0
                If waiting Then
                    listkwsstat(kwsstr) = 1
                    Dim kwsarr As List(Of String)
                    kwsarr = listkwsinfo(kwsstr)

                    Select Case kwsarr(0)
                        Case "新闻"
                            SetKwsTxt1(kwsstr, "新闻")
                            htm = kws.GetBaiduNewsContent(kwsstr)
                            Dim newsarr = kws.GetBaiduNewsSp(htm)
                            ' The quota arrives as a string and converts implicitly to Integer. It
                            ' is then capped to the last index of the result array, so a quota of
                            ' 10 with results at indexes 0 to 6 gives a count of 6.
                            count = kwsarr(1)
                            If UBound(newsarr) < count Then
                                count = UBound(newsarr)
                            End If
                            ' Starts at 1, so element 0 of the result array is never treated as an
                            ' article.
                            For v = 1 To count
                                If currentpage < count Then
                                    htmurl = kws.GetBaiduNewsUrl(newsarr(v))
                                    title = kws.GetBaiduNewsTitle(newsarr(v))
                                    dt = kws.GetBaiduNewsTime(newsarr(v))
                                    ' checkdate receives the raw date text and the rule from index
                                    ' 2. A False result logs the date reason, and nothing is
                                    ' fetched for that item.
                                    ff = kws.checkdate(dt,kwsarr(2))
                                    If ff Then
                                        header = kws.GetBaiduNewsHeader(newsarr(v))
                                        cls = kwsarr(3)
                                        SQL = "select * from content where title = '" & SqlText(title) & "'"
                                        If chkkwsmustin Then
                                            ' A False result from db_check lets the article
                                            ' through; a True result is logged as a duplicate
                                            ' title.
                                            If db_check(sql) = False Then
                                                chkexist = True
                                            Else
                                                chkexist = False
                                            End If
                                        Else
                                            chkexist = True
                                        End If
                                        If chkexist Then
                                            ' The check string comes from the result header. When
                                            ' it is empty, the page is not downloaded and the item
                                            ' is logged as having empty content.
                                            chkstr = kws.GetChkstr(header)
                                            If chkstr = "" Then
                                                content = ""
                                            Else
                                                httpcontent = link.GetHttpPage(htmurl, "")
                                                ' The page HTML is lower-cased before extraction, so
                                                ' the extractor works on lower-case markup.
                                                content = kws.GetContent(LCase(httpcontent),chkstr,htmurl)
                                            End If
                                            If content <> "" Then
                                                If chkkwsmustover Then
                                                    If Len(BaseFun.ClearHtml(content)) > chkkwsmustoversize Then
                                                        chk = True
                                                    Else
                                                        chk = False
                                                    End If
                                                Else
                                                    chk = True
                                                End If
                                                ' Whitespace-only titles or bodies are refused here
                                                ' even after the length check passes, and they are
                                                ' logged under the length reason.
                                                If chk And title.Trim <> "" And content.Trim <> "" Then
                                                    ' Straight apostrophes are swapped for the
                                                    ' full-width ’ before escaping, so saved titles and
                                                    ' bodies never contain an ASCII apostrophe. The
                                                    ' date, URL and class are only trimmed and escaped.
                                                    SQL = "insert into content (content,title,dt,adddt,htmurl,cls) values ('" & SqlText(content.Trim.Replace("'", "’")) & "','" & SqlText(title.Trim.Replace("'", "’")) & "','" & Now & "','" & SqlText(dt.Trim) & "','" & SqlText(htmurl.Trim) & "','" & SqlText(cls.Trim) & "')"
                                                    db_do(SQL)
                                                    SetKwsTxt(title,kwsstr)
                                                    ' currentpage counts saved articles, not result
                                                    ' rows, so rejected items do not use up the quota.
                                                    currentpage += 1
                                                Else
                                                    SetKwsTxt2(title,kwsstr,"文章内容字数不符合")
                                                End If
                                            Else
                                                SetKwsTxt2(title,kwsstr,"文章内容为空")
                                            End If
                                        Else
                                            SetKwsTxt2(title,kwsstr,"同名文章已存在")
                                        End If
                                    Else
                                        SetKwsTxt2(title,kwsstr,"文章时间不符合")
                                    End If
                                Else
                                    Exit For
                                End If
                            Next
                            ' Status 2 is what Timer1 counts; without it the run would never be
                            ' reported as finished.
                            listkwsstat(kwsstr) = 2
                            currentpage = 0
                        ' Blog results are tried from three hosts in turn: sina, then 163, then
                        ' baidu, each with its own URL filter and page encoding. When the quota is
                        ' reached inside one host, nextpage is set and the later hosts are
                        ' skipped. Blog rejections are not logged.
                        Case "博客"
                            SetKwsTxt1(kwsstr, "博客")
                            count = kwsarr(1)
                            ' The quota is passed into the search request and is also used as the
                            ' loop limit.
                            htm = kws.GetBaiduBlogContent(kwsstr,"sina",count)
                            Dim blogarr = kws.GetBaiduBlogSp(htm)
                            For v = 1 To UBound(blogarr)
                                If currentpage < count Then
                                    ' Clears the per-item values so that a result skipped by the
                                    ' URL filter does not carry over the previous article's
                                    ' header, page, title or date.
                                    header = "" : httpcontent = "" : title = "" : dt = ""
                                    ' Results containing the closed-blog marker are skipped before
                                    ' any page is fetched.
                                    If InStr(blogarr(v),"- 博客已被关闭") = 0 Then
                                        htmurl = kws.GetBaiduBlogUrl(blogarr(v))
                                        ' Only URLs containing /blog_ are fetched; other results
                                        ' are passed over without counting toward the quota.
                                        If InStr(htmurl,"/blog_") <> 0 Then
                                            header = kws.GetBaiduBlogHeader(blogarr(v))
                                            cls = kwsarr(3)
                                            ' Sina pages are decoded as UTF-8, and the third
                                            ' argument, 15, is passed unchanged to GetHttpPage.
                                            httpcontent = BaseFun.GetHttpPage(htmurl,"utf-8",15)
                                            ' Title and date come from the downloaded page rather
                                            ' than from the search result, so both are empty if
                                            ' the download returns nothing.
                                            title = kws.GetBlogTitle(httpcontent,"sina")
                                            dt = kws.GetBlogDt(httpcontent,"sina")
                                            ff = kws.checkdate(dt,kwsarr(2))
                                            If ff Then
                                                SQL = "select * from content where  title = '" & SqlText(title) & "'"
                                                If chkkwsmustin Then
                                                    If db_check(sql) = False Then
                                                        chkexist = True
                                                    Else
                                                        chkexist = False
                                                    End If
                                                Else
                                                    chkexist = True
                                                End If
                                                If chkexist Then
                                                    ' Extraction from the downloaded page is guided by
                                                    ' the search-result header and the host name.
                                                    content = kws.GetBlogContent(httpcontent,header,"sina")
                                                    If content <> "" Then
                                                        If chkkwsmustover Then
                                                            If Len(BaseFun.ClearHtml(content)) > chkkwsmustoversize Then
                                                                chk = True
                                                            Else
                                                                chk = False
                                                            End If
                                                        Else
                                                            chk = True
                                                        End If
                                                    Else
                                                        ' Empty extracted content fails the same gate as a
                                                        ' too-short text, so nothing is inserted.
                                                        chk = False
                                                    End If
                                                    If chk And title.Trim <> "" And content.Trim <> "" Then
                                                        SQL = "insert into content (content,title,dt,adddt,htmurl,cls) values ('" & SqlText(content.Trim.Replace("'", "’")) & "','" & SqlText(title.Trim.Replace("'", "’")) & "','" & Now & "','" & SqlText(dt.Trim) & "','" & SqlText(htmurl.Trim) & "','" & SqlText(cls.Trim) & "')"
                                                        db_do(SQL)
                                                        SetKwsTxt(title,kwsstr)
                                                        currentpage += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Else
                                    ' The quota is reached, so nextpage tells the following 163
                                    ' and baidu blocks not to run.
                                    nextpage = True
                                    Exit For
                                End If
                            Next
                            If Not nextpage Then
                                ' The 163 pass repeats the search with the same quota. currentpage
                                ' carries over from the sina pass, so the quota is shared across
                                ' hosts: with a quota of 5 and 3 saved from sina, only 2 more are
                                ' taken here.
                                htm = kws.GetBaiduBlogContent(kwsstr,"163",count)
                                blogarr = kws.GetBaiduBlogSp(htm)
                                For v = 1 To UBound(blogarr)
                                    If currentpage < count Then
                                        header = "" : httpcontent = "" : title = "" : dt = ""
                                        htmurl = kws.GetBaiduBlogUrl(blogarr(v))
                                        ' 163 result URLs must contain /blog/. A trailing slash is
                                        ' added when missing, and the page is requested with
                                        ' GB2312 decoding.
                                        If InStr(htmurl,"/blog/") > 0 Then
                                            If Strings.Right(htmurl,1) <> "/" Then
                                                htmurl = htmurl & "/"
                                            End If
                                            header = kws.GetBaiduBlogHeader(blogarr(v))
                                            cls = kwsarr(3)
                                            httpcontent = BaseFun.GetHttpPage(htmurl,"gb2312",15)
                                            title = kws.GetBlogTitle(httpcontent,"163")
                                            dt = kws.GetBlogDt(httpcontent,"163")
                                            ff = kws.checkdate(dt,kwsarr(2))
                                            If ff Then
                                                SQL = "select * from content where  title = '" & SqlText(title) & "'"
                                                If chkkwsmustin Then
                                                    If db_check(sql) = False Then
                                                        chkexist = True
                                                    Else
                                                        chkexist = False
                                                    End If
                                                Else
                                                    chkexist = True
                                                End If
                                                If chkexist Then
                                                    ' Same extraction call as the sina block, with the
                                                    ' host name selecting the 163 page layout.
                                                    content = kws.GetBlogContent(httpcontent,header,"163")
                                                    If content <> "" Then
                                                        If chkkwsmustover Then
                                                            If Len(BaseFun.ClearHtml(content)) > chkkwsmustoversize Then
                                                                chk = True
                                                            Else
                                                                chk = False
                                                            End If
                                                        Else
                                                            chk = True
                                                        End If
                                                    Else
                                                        chk = False
                                                    End If
                                                    If chk And title.Trim <> "" And content.Trim <> "" Then
                                                        SQL = "insert into content (content,title,dt,adddt,htmurl,cls) values ('" & SqlText(content.Trim.Replace("'", "’")) & "','" & SqlText(title.Trim.Replace("'", "’")) & "','" & Now & "','" & SqlText(dt.Trim) & "','" & SqlText(htmurl.Trim) & "','" & SqlText(cls.Trim) & "')"
                                                        db_do(SQL)
                                                        SetKwsTxt(title,kwsstr)
                                                        currentpage += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        nextpage = True
                                        Exit For
                                    End If
                                Next
                            End If
                            If Not nextpage Then
                                ' The last host is searched only if the sina and 163 passes
                                ' together stayed below the quota.
                                htm = kws.GetBaiduBlogContent(kwsstr,"baidu",count)
                                blogarr = kws.GetBaiduBlogSp(htm)
                                For v = 1 To UBound(blogarr)
                                    If currentpage < count Then
                                        header = "" : httpcontent = "" : title = "" : dt = ""
                                        htmurl = kws.GetBaiduBlogUrl(blogarr(v))
                                        ' Baidu result URLs must contain /item/, and those pages
                                        ' are decoded as GB2312.
                                        If InStr(htmurl,"/item/") > 0 Then
                                            header = kws.GetBaiduBlogHeader(blogarr(v))
                                            cls = kwsarr(3)
                                            httpcontent = BaseFun.GetHttpPage(htmurl,"gb2312",15)
                                            title = kws.GetBlogTitle(httpcontent,"baidu")
                                            dt = kws.GetBlogDt(httpcontent,"baidu")
                                            ff = kws.checkdate(dt,kwsarr(2))
                                            If ff Then
                                                SQL = "select * from content where  title = '" & SqlText(title) & "'"
                                                If chkkwsmustin Then
                                                    If db_check(sql) = False Then
                                                        chkexist = True
                                                    Else
                                                        chkexist = False
                                                    End If
                                                Else
                                                    chkexist = True
                                                End If
                                                If chkexist Then
                                                    content = kws.GetBlogContent(httpcontent,header,"baidu")
                                                    If content <> "" Then
                                                        If chkkwsmustover Then
                                                            If Len(BaseFun.ClearHtml(content)) > chkkwsmustoversize Then
                                                                chk = True
                                                            Else
                                                                chk = False
                                                            End If
                                                        Else
                                                            chk = True
                                                        End If
                                                    Else
                                                        chk = False
                                                    End If
                                                    If chk And title.Trim <> "" And content.Trim <> "" Then
                                                        SQL = "insert into content (content,title,dt,adddt,htmurl,cls) values ('" & SqlText(content.Trim.Replace("'", "’")) & "','" & SqlText(title.Trim.Replace("'", "’")) & "','" & Now & "','" & SqlText(dt.Trim) & "','" & SqlText(htmurl.Trim) & "','" & SqlText(cls.Trim) & "')"
                                                        db_do(SQL)
                                                        SetKwsTxt(title,kwsstr)
                                                        currentpage += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        nextpage = True
                                        Exit For
                                    End If
                                Next
                            End If
                            ' Marks the keyword finished for Timer1 and resets the saved-article
                            ' counter and the quota flag for the next keyword.
                            listkwsstat(kwsstr) = 2
                            currentpage = 0
                            nextpage = False
                        ' Q&A walks result pages for the keyword, checking each entry's date and,
                        ' while CheckBox1 is ticked, its title against the content table.
                        Case "问答"
                            count = kwsarr(1)
                            For i = 1 To 100
                                ' Each page index i is passed to the search, so up to 100 result
                                ' pages are requested for one keyword, until the quota is saved.
                                If currentpage >= count Then Exit For
                                htm = kws.GetBaiduZhidaoContent(kwsstr,i)
                                Dim zhidaoarr = kws.GetBaiduZhidaoSp(htm)
                                For v = 1 To UBound(zhidaoarr)
                                    If currentpage < count Then
                                        htmurl = kws.GetBaiduZhidaoUrl(zhidaoarr(v))
                                        title = kws.GetBaiduZhidaoTitle(zhidaoarr(v))
                                        dt = kws.GetBaiduZhidaoTime(zhidaoarr(v))
                                        ff = kws.checkdate(dt,kwsarr(2))
                                        If ff Then
                                            cls = kwsarr(3)
                                            SQL = "select * from content where  title = '" & SqlText(title) & "'"
                                            If chkkwsmustin Then
                                                If db_check(sql) = False Then
                                                    chkexist = True
                                                Else
                                                    chkexist = False
                                                End If
                                            Else
                                                chkexist = True
                                            End If
                                            If chkexist Then
                                                content = kws.GetZhidaoContent(htmurl)
                                                Dim cmd As New OleDb.OleDbCommand("insert into content (content,title,dt,adddt,htmurl,cls) values (?,?,?,?,?,?)", dbconn)
                                                For Each p In New Object() {content.Trim.Replace("'", "’"), title.Trim.Replace("'", "’"), CStr(Now), dt.Trim, htmurl.Trim, cls.Trim}
                                                    cmd.Parameters.AddWithValue("p" & cmd.Parameters.Count, p)
                                                Next
                                                cmd.ExecuteNonQuery()
                                                SetKwsTxt(title,kwsstr)
                                                currentpage += 1
                                            Else
                                                SetKwsTxt2(title,kwsstr,"同名文章已存在")
                                            End If
                                        End If
                                    Else
                                        Exit For
                                    End If
                                Next
                           Next
                            listkwsstat(kwsstr) = 2
                            currentpage = 0
                    End Select
                End If
            Next
        End While
    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing; otherwise it doubles every backslash and every
    ''' apostrophe, so O'Neil\ becomes O''Neil\\.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function
#End Region

#Region "定时跟踪"
    ''' <summary>
    ''' Logs a saved article. When called from a worker thread, it re-invokes itself on the form's
    ''' thread through Invoke with the same arguments, and the worker waits until the text is
    ''' updated. Each new line is prepended, so the newest entry is at the top.
    ''' </summary>
    Private Sub SetKwsTxt(v0 As String, v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf SetKwsTxt)
            Me.Invoke(d, New Object() {v0, v1})
        Else
            TextBox57.Text = Now & " 抓取成功 [" & v1 & "]：" & v0 & vbCrLf & TextBox57.Text
        End If
    End Sub
    ''' <summary>
    ''' Announces the keyword and the source type about to be fetched. It uses the same marshalling
    ''' and prepend pattern as SetKwsTxt, but adds no timestamp.
    ''' </summary>
    Private Sub SetKwsTxt1(v0 As String, v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf SetKwsTxt1)
            Me.Invoke(d, New Object() {v0, v1})
        Else
            TextBox57.Text = "正在准备抓取关键词[" & v0 & "]的相关" & v1 & vbCrLf & TextBox57.Text
        End If
    End Sub
    ''' <summary>
    ''' Logs a rejected article with its title, keyword and reason, using the three-argument
    ''' delegate because it takes one more string.
    ''' </summary>
    Private Sub SetKwsTxt2(v0 As String, v1 As String, v2 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate1(AddressOf SetKwsTxt2)
            Me.Invoke(d, New Object() {v0, v1, v2})
        Else
            TextBox57.Text = Now & " 抓取失败 [" & v1 & "]：" & v0 & "[原因：" & v2 & "]" & vbCrLf & TextBox57.Text
        End If
    End Sub
    ''' <summary>
    ''' Counts keywords whose status is above 1 and finishes only when that count equals the list
    ''' size. An empty list gives 0 = 0 and finishes on the first tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim chk As Integer
        For i = 0 To listkws.Count - 1
            Dim kws As String = listkws(i)
            If listkwsstat(kws) > 1 Then
                chk = chk + 1
            End If
        Next
        ' The thread count set on NumericUpDown2 decides how many slots are aborted. A value of 3
        ' aborts t1, t2 and t3.
        Dim tt As Integer = Convert.ToInt32(NumericUpDown2.Value)
        If chk = listkws.Count Then
            For u = 1 To tt
                Select Case u
                    Case 1
                        t1.Abort()
                    Case 2
                        t2.Abort()
                    Case 3
                        t3.Abort()
                    Case 4
                        t4.Abort()
                    Case 5
                        t5.Abort()
                    Case 6
                        t6.Abort()
                    Case 7
                        t7.Abort()
                    Case 8
                        t8.Abort()
                    Case 9
                        t9.Abort()
                    Case Else
                        t10.Abort()
                End Select
            Next
            ' Clearing the three keyword collections resets the keyword state for the next run.
            listkws.Clear()
            listkwsinfo.Clear()
            listkwsstat.Clear()
            ' The timer is disabled before the modal MsgBox, so later ticks do not rerun this
            ' block while the box is open.
            Timer1.Enabled = False
            Button6.Text = "开始采集"
            Button99.Enabled = False
            status1.Text = "已完成"
            MsgBox("采集完毕！", MsgBoxStyle.Information, "提示")
        End If
    End Sub
    ''' <summary>
    ''' Applies the same completion test to listrule, with NumericUpDown3 giving the thread count
    ''' and Button100 and Button20 being reset instead.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Dim chk As Integer
        For i = 0 To listrule.Count - 1
            Dim rul As String = listrule(i)
            If listrulestat(rul) > 1 Then
                chk = chk + 1
            End If
        Next
        Dim tt As Integer = Convert.ToInt32(NumericUpDown3.Value)
        If chk = listrule.Count Then
            For u = 1 To tt
                Select Case u
                    Case 1
                        t1.Abort()
                    Case 2
                        t2.Abort()
                    Case 3
                        t3.Abort()
                    Case 4
                        t4.Abort()
                    Case 5
                        t5.Abort()
                    Case 6
                        t6.Abort()
                    Case 7
                        t7.Abort()
                    Case 8
                        t8.Abort()
                    Case 9
                        t9.Abort()
                    Case Else
                        t10.Abort()
                End Select
            Next
            ' Rule state is cleared the same way, while the keyword collections are left
            ' untouched.
            listrule.Clear()
            listrulestat.Clear()
            Timer2.Enabled = False
            Button100.Text = "开始采集"
            Button20.Enabled = False
            status1.Text = "已完成"
            MsgBox("采集完毕！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

#End Region

End Class
