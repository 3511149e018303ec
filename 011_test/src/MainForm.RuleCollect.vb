Imports System.Data.OleDb

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	''关键字
	''判断采集器状态

	''--------------------------------------规则采集----------------------------------------

	''' <summary>
	''' Worker body run by each started thread. Every thread walks the whole rule list and takes any
	''' rule still at state 0, marking it 1. It then expands the rule's list-page lines into
	''' concrete URLs and hands each one to rulespider along with the rule's open reader.
	''' </summary>
	Private Sub BackgroundProcessRule()
		' A failing step, such as a missing rule row or a malformed page spec, does not stop the
		' thread; execution continues at the next statement.
		On Error Resume Next
		Dim i As Integer = 0
		Dim c, ex, q As Integer
        Dim urls, ruletitle As String
        Dim SpiderRule As OleDbDataReader
        For i = 0 To listrule.Count - 1
            ruletitle = listrule(i)
            ' The rule is marked as taken before the slow page work begins, so threads that scan
            ' past it later see 1 and skip it.
            Dim claimed As Boolean = False
            SyncLock listrulestat
                If listrulestat(ruletitle) = 0 Then
                    listrulestat(ruletitle) = 1
                    claimed = True
                End If
            End SyncLock
            If claimed Then
                Dim myTags As String()

                ' Single quotes in the title are doubled so the rule name fits inside the SQL
                ' string literal.
                Dim s1 As String = "select * from spiderule where title = '" & Replace(ruletitle, "'", "''") & "'"
                SpiderRule = DbFun.db_record(s1)
                ' Positions the reader on the rule row. rulespider reads its columns, so the
                ' reader stays open until every list page of this rule is done.
                SpiderRule.Read()
                Dim urllist As String = SpiderRule("urllist")
                ' The urllist column holds one list page per line; blank lines are skipped below.
                myTags = Split(urllist, vbCrLf)
                For c = 0 To UBound(myTags)
                    If myTags(c) <> "" Then
                        ' A line containing a bracket is a pattern: the text before the first "("
                        ' holds a [#] placeholder, and the bracketed spec says what replaces it.
                        If InStr(myTags(c), "(") <> 0 Then
                            Dim a As String
                            a = Split(myTags(c), "(")(0)
                            Dim b As String
                            Dim d As Integer
                            Dim e As Integer
                            b = GetMemo(myTags(c), "(", ")")
                            ' Spec fields after splitting on "-": index 1 is the start, 2 the end,
                            ' 3 the mode (0 for numbers, otherwise characters), 4 the step and 5
                            ' whether to pad with zeros. Index 0 is not read.
                            Dim z = Split(b, "-")
                            e = CInt(z(1))
                            d = CInt(z(2))
                            If z(3) = 0 Then
                                Dim np As Integer
                                np = z(4)
                                Dim lg As Boolean
                                If z(5) = "false" Then
                                    lg = False
                                Else
                                    lg = True
                                End If
                                ' Example: list_[#].html with start 1, end 12, step 1 and padding
                                ' true gives list_01.html up to list_12.html. With padding false
                                ' it gives list_1.html up to list_12.html.
                                For ex = e To d Step np


                                    Dim addzero As String = ""

                                    Dim t As Integer = 0
                                    ' Zeros pad the number to the digit count of the end value, so
                                    ' with end 100 the value 7 becomes 007.
                                    If Len(CStr(ex)) < Len(CStr(d)) Then
                                        t = Len(CStr(d)) - Len(CStr(ex))
                                    End If
                                    If lg = True Then
                                        For q = 1 To t
                                            addzero &= "0"
                                        Next

                                    End If
                                    urls = a.Replace("[#]", addzero & ex)
                                    rulespider(urls, SpiderRule)
                                Next
                            Else

                                ' Character mode ignores step and padding and inserts Chr of each
                                ' code, so start 97 and end 99 give a, b and c.
                                For ex = e To d
                                    urls = a.Replace("[#]", Chr(ex))
                                    rulespider(urls, SpiderRule)
                                Next

                            End If
                        Else
                            ' A line without a bracket is used as the list page URL unchanged.
                            urls = myTags(c)

                            rulespider(urls, SpiderRule)
                        End If
                    End If
                Next
                SpiderRule.Close()
                ' Marks the rule finished once all its list pages have been visited.
                listrulestat(ruletitle) = 2
            End If
        Next

    End Sub
    ''' <summary>
    ''' 规则采集
    ''' </summary>
    Private Sub rulespider(ByVal urls As String, ByVal dr As OleDbDataReader)
        ' Fetches one list page and cuts out each article link between the rule's link markers,
        ' resolving relative links. It then fetches each article and pulls title, body, date,
        ' source and author with the rule's markers, and either inserts a content row or logs a
        ' failure. The reader must already be positioned on the rule row.
        On Error Resume Next
        Dim page, contentpage, arurlfrom, arurlauthor, baseurl As String
        Dim ifcontinue As Boolean = True
		' Column values are copied into locals on every call; the same reader serves all list
		' pages of the rule.
		Dim ctbeginhtm As String = dr("ctbeginhtm")
		Dim ctendhtm As String = dr("ctendhtm")
		Dim cturlbeginhtm As String = dr("cturlbeginhtm")
		Dim cturlendhtm As String = dr("cturlendhtm")
		Dim charset1 As String = dr("charset1")
		Dim charset2 As String = dr("charset2")
		Dim titlebeginhtm As String = dr("titlebeginhtm")
		Dim titleendhtm As String = dr("titleendhtm")
        Dim titlemustin As String = dr("titlemustin")
        Dim titlenotin As String = dr("titlenotin")
        Dim contentbeginhtm, contentendhtm, contentmustin, contentnotin, timeendhtm, timebeginhtm, timemustin, fromendhtm, frombeginhtm, authorbeginhtm, authorendhtm, filterstart, filterend, saveclass As String
        Dim timehtm, fromhtm, authorhtm As String
        contentbeginhtm = dr("contentbeginhtm")
        contentendhtm = dr("contentendhtm")
        contentmustin = dr("contentmustin")
        contentnotin = dr("contentnotin")
        timebeginhtm = dr("timebeginhtm")
        timeendhtm = dr("timeendhtm")
        timemustin = dr("timemustin")
        frombeginhtm = dr("frombeginhtm")
        fromendhtm = dr("fromendhtm")
        authorbeginhtm = dr("authorbeginhtm")
        authorendhtm = dr("authorendhtm")
        saveclass = dr("saveclass")

        SetRuleTxt1(urls, "")
        '页面采集
        contentpage = GetHttpPage(urls, charset1.Trim, 10)
        ' The page is narrowed to the region between the two markers only when both are set;
        ' otherwise links are sought in the whole page.
        If ctbeginhtm <> "" And ctendhtm <> "" Then
            contentpage = GetMemo(contentpage, filterrule(ctbeginhtm.Trim), filterrule(ctendhtm.Trim))
        End If

        ' The start and end link markers pass through the same two helpers, and the split below
        ' uses the results as plain text separators.
        filterstart = filterrule(cturlbeginhtm.Trim)
        filterstart = trimreg(filterstart)

        filterend = filterrule(cturlendhtm.Trim)
        filterend = trimreg(filterend)

        ' The split happens once, so contentpage can be reused for each article below without
        ' losing the remaining links.
        Dim myTags = Split(contentpage, filterstart)
        Dim myTags2 As String()
        Dim j As Integer
        ' Index 0 is the text before the first start marker and holds no link, so the loop starts
        ' at 1.
        For j = 1 To UBound(myTags)
            '属地区分
            ifcontinue = True
            contentpage = ""
            timehtm = ""
            fromhtm = ""
            authorhtm = ""
            myTags2 = Split(myTags(j), filterend)
            arurlfrom = myTags2(0)
            ' A link that opens with a quote loses both its first and last characters, so "a.html"
            ' becomes a.html.
            If Strings.Left(arurlfrom, 1) = """" Or Strings.Left(arurlfrom, 1) = "'" Then
                arurlfrom = Mid(arurlfrom, 2, Len(arurlfrom) - 2)
            End If
            If InStr(LCase(arurlfrom), "http://") <> 0 Or InStr(LCase(arurlfrom), "https://") <> 0 Then
            Else
                myTags2 = Split(Replace(LCase(urls), "http://", ""), "/")
                If Strings.Left(arurlfrom, 1) = "/" Then
                    ' A link starting with / is resolved against the host alone, which is the
                    ' first segment of the address without its scheme. The shortened base is
                    ' kept in baseurl, so urls stays the list page address for later links.
                    baseurl = myTags2(0)
                Else
                    arurlauthor = myTags2(UBound(myTags2))
                    baseurl = Replace(urls, arurlauthor, "")
                End If

                ' The base part is lower-cased by this join; the link part keeps its case.
                arurlfrom = Replace(LCase(baseurl), "http://", "") & "/" & arurlfrom
                arurlfrom = arurlfrom.Replace("///", "/")
                arurlfrom = arurlfrom.Replace("//", "/")
                arurlfrom = "http://" & arurlfrom
            End If

            ' contentpage now holds the whole article page, which is later cut down to the body.
            contentpage = GetHttpPage(arurlfrom, charset2.Trim, 10)
            '提取标题
            Dim s1 As String = ""
            s1 = GetMemo(contentpage, filterrule(titlebeginhtm.Trim), filterrule(titleendhtm.Trim))
            If titlemustin <> "" Then
                If InStr(s1, titlemustin) = 0 Then
                    ifcontinue = False
                End If
            End If
            If titlenotin <> "" Then
                If InStr(s1, titlenotin) > 0 Then
                    ifcontinue = False
                End If
            End If
            '文章内容
            contentpage = GetMemo(contentpage, filterrule(contentbeginhtm.Trim), filterrule(contentendhtm.Trim))
            If contentmustin <> "" Then
                If InStr(contentpage, contentmustin) = 0 Then
                    ifcontinue = False
                End If
            End If
            If contentnotin <> "" Then
                If InStr(contentpage, contentnotin) > 0 Then
                    ifcontinue = False
                End If
            End If
            If timebeginhtm <> "" And timeendhtm <> "" Then
                timehtm = GetMemo(contentpage, filterrule(timebeginhtm.Trim), filterrule(timeendhtm.Trim))
                ' timemustin selects the allowed age: 0 is one day, 1 three days, 2 seven days and
                ' 3 thirty days. DateDiff counts the days from the extracted date to today.
                If CInt(timemustin) >= 0 Then
                    Select Case CInt(timemustin)
                        Case 0
                            If DateDiff("d", CDate(timehtm), Today) > 1 Then ifcontinue = False
                        Case 1
                            If DateDiff("d", CDate(timehtm), Today) > 3 Then ifcontinue = False
                        Case 2
                            If DateDiff("d", CDate(timehtm), Today) > 7 Then ifcontinue = False
                        Case 3
                            If DateDiff("d", CDate(timehtm), Today) > 30 Then ifcontinue = False
                    End Select
                End If
            Else
                timehtm = ""
            End If
            If frombeginhtm <> "" And fromendhtm <> "" Then
                ' Unlike the other fields, the source and author markers are used as trimmed text
                ' without going through filterrule.
                fromhtm = GetMemo(contentpage, frombeginhtm.Trim, fromendhtm.Trim)
            Else
                fromhtm = ""
            End If
            If authorbeginhtm <> "" And authorendhtm <> "" Then
                authorhtm = GetMemo(contentpage, authorbeginhtm.Trim, authorendhtm.Trim)
            Else
                authorhtm = ""
            End If

            If s1 = "" Or contentpage = "" Then
                ifcontinue = False
            End If

            If ifcontinue = True Then
                ' Title and body have single quotes swapped for the full-width ’, while source,
                ' author and class have them doubled. dt is the fetch time from Now, not the
                ' article date.
                Dim att As String = "insert into content(title,content,dt,fromwhere,author,cls) values ('" & s1.Replace("'", "’") & "','" & contentpage.Replace("'", "’") & "','" & Now & "','" & Replace(fromhtm, "'", "''") & "','" & Replace(authorhtm, "'", "''") & "','" & Replace(saveclass, "'", "''") & "')"
                DbFun.db_do(att)
                ' The success line names the article title and the rule title.
                SetRuleTxt(s1, dr("title"))
            Else
                SetRuleTxt2(s1, dr("title"), "内容或标题为空")
            End If
        Next


    End Sub
	''' <summary>
	''' Prepends a success line to TextBox22. It is called from worker threads, so when
	''' InvokeRequired is true it re-enters itself through Invoke on the UI thread.
	''' </summary>
	Private Sub SetRuleTxt(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf SetRuleTxt)
            Me.Invoke(d, New Object() {v0, v1})
        Else
            TextBox22.Text = Now & " 抓取成功 [" & v1 & "]：" & v0 & vbCrLf & TextBox22.Text
        End If
    End Sub
	''' <summary>
	''' Logs the list page about to be fetched, newest line on top, marshalled to the UI thread the
	''' same way; v1 is not used.
	''' </summary>
	Private Sub SetRuleTxt1(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf SetRuleTxt1)
            Me.Invoke(d, New Object() {v0, v1})
        Else

            TextBox22.Text = "正在准备抓取列表页[" & v0 & "]的相关数据" & vbCrLf & TextBox22.Text
        End If
    End Sub
	''' <summary>
	''' Failure log with a reason. It takes three arguments, so it goes through SetTextDelegate1
	''' rather than SetTextDelegate.
	''' </summary>
	Private Sub SetRuleTxt2(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
			Dim d As New SetTextDelegate1(AddressOf SetRuleTxt2)
			Me.Invoke(d, New Object() {v0, v1, v2})
        Else
            TextBox22.Text = Now & " 抓取失败 [" & v1 & "]：" & v0 & "[原因：" & v2 & "]" & vbCrLf & TextBox22.Text
        End If
    End Sub

	''' <summary>
	''' Stops collection for as many threads as NumericUpDown3 shows; every count above 9 maps to
	''' t10. A paused thread is resumed first, because Abort on a suspended thread raises a
	''' ThreadStateException, and is then aborted.
	''' </summary>
	Private Sub Button99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button99.Click
		On Error Resume Next
        Dim i, ss As Integer
        ss = Convert.ToInt32(NumericUpDown3.Value)
        For i = 1 To ss
            Select Case i
                Case 1
                    If status1.Text = "已暂停" Then
                        t1.Resume()
                    End If
                    t1.Abort()
                Case 2
                    If status1.Text = "已暂停" Then
                        t2.Resume()
                    End If
                    t2.Abort()
                Case 3
                    If status1.Text = "已暂停" Then
                        t3.Resume()
                    End If
                    t3.Abort()
                Case 4
                    If status1.Text = "已暂停" Then
                        t4.Resume()
                    End If
                    t4.Abort()
                Case 5
                    If status1.Text = "已暂停" Then
                        t5.Resume()
                    End If
                    t5.Abort()
                Case 6
                    If status1.Text = "已暂停" Then
                        t6.Resume()
                    End If
                    t6.Abort()
                Case 7
                    If status1.Text = "已暂停" Then
                        t7.Resume()
                    End If
                    t7.Abort()
                Case 8
                    If status1.Text = "已暂停" Then
                        t8.Resume()
                    End If
                    t8.Abort()
                Case 9
                    If status1.Text = "已暂停" Then
                        t9.Resume()
                    End If
                    t9.Abort()
                Case Else
                    If status1.Text = "已暂停" Then
                        t10.Resume()
                    End If
                    t10.Abort()
            End Select


        Next
        ' Once the threads are gone, the keyword collections are emptied and Timer1 is switched
        ' off.
        listkws.Clear()
        listkwsinfo.Clear()
        listkwsstat.Clear()
        status1.Text = "已停止"
        Button6.Text = "开始采集"
        status1.Text = "已完成"
        Timer1.Enabled = False
        MsgBox("采集完毕！", MsgBoxStyle.Information, "提示")
	End Sub


	Private Sub MnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuExit.Click
		Me.Close()
	End Sub

	''' <summary>
	''' One button toggles between start or resume and pause, tracked by its own caption. The thread
	''' count is read from NumericUpDown3 on every click and indexes the thread fields directly.
	''' </summary>
	Private Sub Button100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button100.Click
		On Error Resume Next
		Dim i, gd As Integer
		gd = Convert.ToInt32(NumericUpDown3.Value)
		If Button100.Text = "开始采集" Then
			Button20.Enabled = True
			status1.Text = "进行中..."
            ' A non-empty rule list means a run was already set up and then paused, so the
            ' existing threads are resumed rather than new ones started.
            If listrule.Count > 0 Then
                For i = 1 To gd
                    Select Case i
                        Case 1
                            t1.Resume()
                        Case 2
                            t2.Resume()
                        Case 3
                            t3.Resume()
                        Case 4
                            t4.Resume()
                        Case 5
                            t5.Resume()
                        Case 6
                            t6.Resume()
                        Case 7
                            t7.Resume()
                        Case 8
                            t8.Resume()
                        Case 9
                            t9.Resume()
                        Case Else
                            t10.Resume()
                    End Select
                Next
            Else

                ' When CheckLvSel returns False, the controls are reset and the handler leaves
                ' before any thread starts.
                If CheckLvSel(ListView4) = False Then
                    Button20.Enabled = False
                    status1.Text = "就绪"
                    MsgBox("请至少选中一个要采集的规则！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                Dim j As Integer
                For j = 0 To ListView4.Items.Count - 1
                    If ListView4.Items(j).Checked = True Then
                        ' Every checked rule enters with state 0. A duplicate title makes Add
                        ' fail; the error is skipped and the title is queued twice. Any worker
                        ' reaching the second copy finds the state already non-zero, because it
                        ' claimed or passed the first copy earlier in the same list.
                        listrulestat.Add(ListView4.Items(j).Text.Trim, 0)
                        listrule.Add(ListView4.Items(j).Text.Trim)
                    End If
                Next
                For i = 1 To gd
                    Select Case i
                        Case 1
                            ' All threads run the same BackgroundProcessRule and share out the
                            ' rules through listrulestat.
                            t1 = New Threading.Thread(AddressOf BackgroundProcessRule)
                            t1.Start()
                        Case 2
                            t2 = New Threading.Thread(AddressOf BackgroundProcessRule)
                            t2.Start()
                        Case 3
                            t3 = New Threading.Thread(AddressOf BackgroundProcessRule)
                            t3.Start()
                        Case 4
                            t4 = New Threading.Thread(AddressOf BackgroundProcessRule)
                            t4.Start()
                        Case 5
                            t5 = New Threading.Thread(AddressOf BackgroundProcessRule)
                            t5.Start()
                        Case 6
                            t6 = New Threading.Thread(AddressOf BackgroundProcessRule)
                            t6.Start()
                        Case 7
                            t7 = New Threading.Thread(AddressOf BackgroundProcessRule)
                            t7.Start()
                        Case 8
                            t8 = New Threading.Thread(AddressOf BackgroundProcessRule)
                            t8.Start()
                        Case 9
                            t9 = New Threading.Thread(AddressOf BackgroundProcessRule)
                            t9.Start()
                        Case Else
                            t10 = New Threading.Thread(AddressOf BackgroundProcessRule)
                            t10.Start()
                    End Select
                Next
                Timer2.Enabled = True
            End If
			Button100.Text = "暂停采集"
		Else
			' Pausing suspends the same number of threads as the current NumericUpDown3 value.
			status1.Text = "已暂停"
			Button20.Enabled = True
			Button100.Text = "开始采集"
			For i = 1 To gd
				Select Case i
					Case 1
						t1.Suspend()
					Case 2
						t2.Suspend()
					Case 3
						t3.Suspend()
					Case 4
						t4.Suspend()
					Case 5
						t5.Suspend()
					Case 6
						t6.Suspend()
					Case 7
						t7.Suspend()
					Case 8
						t8.Suspend()
					Case 9
						t9.Suspend()
					Case Else
						t10.Suspend()
				End Select
			Next
		End If
	End Sub

	Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
		DelListDb(ListView5, "")

	End Sub

	''' <summary>
	''' Exports checked articles. Each one goes into a folder named after its category from the
	''' second column, as a .txt file named after its title; the body is fetched using the id stored
	''' in the item's Tag.
	''' </summary>
	Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
		On Error Resume Next
		Dim i As Integer
		Dim cls, c As String
		FolderBrowserDialog1.Description = "选择一个目标文件夹，导出结果将按每篇文章的分类, 以文本文件(txt)的格式保存在以分类命名的文件夹中,文章标题为文件名，文章内容为文件内容。"
		FolderBrowserDialog1.SelectedPath = ""
		FolderBrowserDialog1.ShowDialog()
		FolderBrowserDialog1.ShowNewFolderButton = True
		Dim sPath As String = FolderBrowserDialog1.SelectedPath
        ' Cancelling the dialog leaves SelectedPath empty, since it was cleared before the dialog
        ' was shown.
        If sPath = "" Then Exit Sub
        If CheckLvSel(ListView1) = False Then
            MsgBox("请至少选择一条数据！", MsgBoxStyle.Information, "提示")
        Else
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked = True Then
                    cls = ListView1.Items(i).SubItems(1).Text
                    Dim clsPath As String = sPath & "\" & cls
                    Dim txtPath As String = sPath & "\" & cls & "\" & ListView1.Items(i).Text.Trim & ".txt"
                    ' Items whose category or title would resolve outside the chosen folder, such
                    ' as a title containing ..\, are skipped without a message.
                    If IsInFolder(sPath, clsPath) AndAlso IsInFolder(sPath, txtPath) Then
                        If IO.Directory.Exists(clsPath) = False Then IO.Directory.CreateDirectory(clsPath)
                        c = DbFun.db_query("content", "content", "id = " & ListView1.Items(i).Tag)
                        BaseFun.SaveToFile(c, txtPath)
                    End If
                End If
                ' DoEvents keeps the form responsive during long exports.
                My.Application.DoEvents()
            Next
            MsgBox("导出完成！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    '内容管理 获取数据
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Button14.Enabled = False
        BaseFun.GetContent(ListView1, ComboBox17.Text, ComboBox2.Text)
        Button14.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads the double-clicked article (Tag is the content id) into the edit boxes and, through
    ''' blankpage.htm, into WebBrowser1's HtmlEditor frame, which Button36 saves from.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error Resume Next
        If ListView1.SelectedItems.Count > 0 Then
            If dbconn.State = ConnectionState.Closed Then dbconn.Open()
            Dim cmd As New OleDbCommand("select * from content where id = ?", dbconn)
            cmd.Parameters.AddWithValue("id", ListView1.SelectedItems(0).Tag)
            Dim dr As OleDbDataReader = cmd.ExecuteReader()
            dr.Read()
            txtdocid.Text = dr("id").ToString
            TextBox2.Text = dr("title").ToString
            olddoctitle.Text = TextBox2.Text
            TextBox14.Text = dr("fromwhere").ToString
            TextBox23.Text = dr("author").ToString
            TextBox24.Text = dr("adddt").ToString
            TextBox25.Text = dr("dt").ToString
            Dim strh As String
            strh = "<style> " & vbNewLine & _
                "body{font-size:12px;padding-top:3px;padding-left:3px;padding-right:0px;margin:0px}" & vbNewLine & _
                "p {margin:0;padding:0;}</style>" & vbNewLine & "<body>" & vbNewLine & dr("content").ToString.Replace("’", "'") & vbNewLine & "</body>"
            dr.Close()
            SaveToFile(strh, Application.StartupPath & "\HTMLedit\blankpage.htm")
            WebBrowser1.Refresh()
        End If
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        GroupBox16.Visible = Not GroupBox16.Visible
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        DelListDb(ListView1, "delete * from content where id =")
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        SelectAll(Button19, ListView1)
    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        GroupBox16.Visible = False
    End Sub

    ''' <summary>
    ''' Moves every checked article to the category in ComboBox1 (empty: the default category), then
    ''' reloads the list.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        On Error Resume Next
        If CheckLvSel(ListView1) = False Then
            MsgBox("请至少选中一条记录进行操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If dbconn.State = ConnectionState.Closed Then dbconn.Open()
        Dim cmd As New OleDbCommand("update content set cls = ? where id = ?", dbconn)
        For i As Integer = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Checked = True Then
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("cls", IIf(ComboBox1.Text.Trim = "", "默认分类", ComboBox1.Text.Trim))
                cmd.Parameters.AddWithValue("id", ListView1.Items(i).Tag)
                cmd.ExecuteNonQuery()
            End If
        Next
        cmd.Dispose()
        BaseFun.GetContent(ListView1, ComboBox17.Text, ComboBox2.Text)
        MsgBox("更改分类成功！", MsgBoxStyle.Information, "提示")
        GroupBox16.Visible = False
    End Sub

    ''' <summary>
    ''' Both paths are made absolute and given exactly one trailing separator, so a base of out
    ''' matches out\a but not output\a. The comparison ignores case, and the base itself counts as
    ''' inside.
    ''' </summary>
    Private Shared Function IsInFolder(ByVal baseDir As String, ByVal target As String) As Boolean
        Dim root As String = IO.Path.GetFullPath(baseDir).TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
        Dim full As String = IO.Path.GetFullPath(target).TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
        Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

End Class
