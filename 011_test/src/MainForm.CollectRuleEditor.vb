Imports LinkBase
Imports System.IO
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares text for a single-quoted MySQL literal by doubling each backslash and each single
    ''' quote, so "it's" becomes "it''s" and "a\b" becomes "a\\b"; Nothing becomes an empty string,
    ''' so every column in the insert always gets a literal.
    ''' </summary>
    Private Function SqlEscape(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Reads every file in the chosen folder, parses its sections into the local variables below,
    ''' and inserts a spiderule row plus a list item only when no row already has that title; the
    ''' count of inserts is shown at the end.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ' With this in force, a statement that throws is skipped and the next one runs, so a
        ' failed parse step leaves its variable at the value it held before, possibly the value
        ' from the previous file.
        On Error Resume Next
        Me.FolderBrowserDialog1.Description = "选择一个目标文件夹,软件将导入该文件夹下的所有txt文件,文件名为采集规则的标题,文件内容为采集规则的内容。"
        ' Clearing the path means a cancelled dialog leaves SelectedPath empty, which the check
        ' below treats as nothing to import.
        FolderBrowserDialog1.SelectedPath = ""
        FolderBrowserDialog1.ShowDialog()
        FolderBrowserDialog1.ShowNewFolderButton = True
        Dim filepath As String = FolderBrowserDialog1.SelectedPath
        Dim titlename, zhengze1, zhengze2, timespan, Charset1, Charset2, zhengze1b As String
        Dim i, ii As Integer
        Dim rsx As New LinkBase.Links
        Dim h As Integer
        Dim classname As String
        If filepath <> "" Then
            Dim listArr As Object
            Dim path As New DirectoryInfo(filepath)
            Dim fileinfo As FileInfo
            Dim sqlstr As String
            Dim listitem As ListViewItem
            Dim importCount As Integer
            ' GetFiles is called without a pattern, so every file in the folder is read, whatever
            ' its extension.
            For Each fileinfo In path.GetFiles()
                Err.Clear()
                titlename = fileinfo.Name
                ' Only the text before the first dot is kept, so "news.rule.txt" gives the title
                ' "news".
                titlename = titlename.Split("."c)(0).Trim
                Dim content As String
                content = BaseFun.LoadFile(fileinfo.FullName)
                ' The first three CRLF-separated lines are positional: line one holds two
                ' comma-separated values, line two the timespan and line three the class name.
                listArr = Split(content, vbCrLf)
                zhengze1 = Split(listArr(0), ",")(0)
                Charset1 = Split(listArr(0), ",")(1)
                timespan = listArr(1)
                classname = listArr(2)

                Dim urllist As String = BaseFun.GetMemo(content, "[列表页]" & vbCrLf, "[/列表页]")


                zhengze2 = BaseFun.GetMemo(content, "[内容页网址规则-", "//*//]")
                ' Two passes: the first takes the whole section between the opening and closing
                ' markers, the second keeps only the text between the header's closing "]" and the
                ' next "[", which is the body lines.
                zhengze1b = BaseFun.GetMemo(content, "内容页网址规则-", "/内容页网址规则")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa1, bb1 As String
                aa1 = ""
                bb1 = ""
                Dim first1 As Boolean = True
                For ii = 0 To UBound(listArr)
                    If listArr(ii) <> "" Then
                        ' first1 marks the first entry, so no leading CRLF is added; it is
                        ' cleared once any line is taken, even one whose left part is empty.
                        If first1 Then
                            aa1 = aa1 & Split(listArr(ii), "//*//")(0)
                            bb1 = bb1 & Split(listArr(ii), "//*//")(1)
                            first1 = False
                        Else
                            aa1 = aa1 & vbCrLf & Split(listArr(ii), "//*//")(0)
                            bb1 = bb1 & vbCrLf & Split(listArr(ii), "//*//")(1)
                        End If
                    End If
                Next
                ' This value comes from the header of the closing marker, read the same way as the
                ' opening header above.
                Charset2 = BaseFun.GetMemo(content, "[/内容页网址规则-", "//*//]")
                Dim titlezhengze As String
                titlezhengze = BaseFun.GetMemo(content, "[文章标题-", "//*//]")
                zhengze1b = BaseFun.GetMemo(content, "文章标题-", "/文章标题")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa2, bb2 As String
                aa2 = ""
                bb2 = ""
                Dim first2 As Boolean = True
                ' The same left/right split as for the content-page section, collecting title
                ' rules into aa2 and bb2.
                For i = 0 To UBound(listArr)
                    If listArr(i) <> "" Then
                        If first2 Then
                            aa2 = aa2 & Split(listArr(i), "//*//")(0)
                            bb2 = bb2 & Split(listArr(i), "//*//")(1)
                            first2 = False
                        Else
                            aa2 = aa2 & vbCrLf & Split(listArr(i), "//*//")(0)
                            bb2 = bb2 & vbCrLf & Split(listArr(i), "//*//")(1)
                        End If
                    End If
                Next
                Dim titlezhengze2 As String = BaseFun.GetMemo(content, "[/文章标题-", "//*//]")

                Dim htmlzhengze1 As String = BaseFun.GetMemo(content, "[文章内容-", "//*//]")
                zhengze1b = BaseFun.GetMemo(content, "文章内容-", "/文章内容")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa3, bb3 As String
                aa3 = ""
                bb3 = ""
                Dim first3 As Boolean = True
                For ii = 0 To UBound(listArr)
                    If listArr(ii) <> "" Then
                        If first3 Then
                            aa3 = aa3 & Split(listArr(ii), "//*//")(0)
                            bb3 = bb3 & Split(listArr(ii), "//*//")(1)
                            first3 = False
                        Else
                            aa3 = aa3 & vbCrLf & Split(listArr(ii), "//*//")(0)
                            bb3 = bb3 & vbCrLf & Split(listArr(ii), "//*//")(1)
                        End If
                    End If
                Next
                Dim htmlzhengze2 As String = BaseFun.GetMemo(content, "[/文章内容-", "//*//]")

                ' Unlike the other headers, this one ends at the first "]" and is later stored
                ' through Val, so "5" gives 5 and text without a leading number gives 0.
                Dim timezhengze1 As String = BaseFun.GetMemo(content, "[文章时间-", "]")
                zhengze1b = BaseFun.GetMemo(content, "文章时间-", "/文章时间")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa4, bb4 As String
                aa4 = ""
                bb4 = ""
                Dim first4 As Boolean = True
                For ii = 0 To UBound(listArr)
                    If listArr(ii) <> "" Then
                        If first4 Then
                            aa4 = aa4 & Split(listArr(ii), "//*//")(0)
                            bb4 = bb4 & Split(listArr(ii), "//*//")(1)
                            first4 = False
                        Else
                            aa4 = aa4 & vbCrLf & Split(listArr(ii), "//*//")(0)
                            bb4 = bb4 & vbCrLf & Split(listArr(ii), "//*//")(1)
                        End If
                    End If
                Next

                ' The source and author sections below repeat the same header, body and
                ' closing-header pattern as the title and content sections.
                Dim fromzhengze1, fromzhengze2 As String
                fromzhengze1 = BaseFun.GetMemo(content, "[文章来源-", "//*//]")
                zhengze1b = BaseFun.GetMemo(content, "文章来源-", "/文章来源")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa5, bb5 As String
                aa5 = ""
                bb5 = ""
                Dim first5 As Boolean = True
                For ii = 0 To UBound(listArr)
                    If listArr(ii) <> "" Then
                        If first5 Then
                            aa5 = aa5 & Split(listArr(ii), "//*//")(0)
                            bb5 = bb5 & Split(listArr(ii), "//*//")(1)
                            first5 = False
                        Else
                            aa5 = aa5 & vbCrLf & Split(listArr(ii), "//*//")(0)
                            bb5 = bb5 & vbCrLf & Split(listArr(ii), "//*//")(1)
                        End If
                    End If
                Next
                fromzhengze2 = BaseFun.GetMemo(content, "[/文章来源-", "//*//]")

                Dim authorzhengze1, authorzhengze2 As String
                authorzhengze1 = BaseFun.GetMemo(content, "[文章作者-", "//*//]")
                zhengze1b = BaseFun.GetMemo(content, "文章作者-", "/文章作者")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa6, bb6 As String
                aa6 = ""
                bb6 = ""
                Dim first6 As Boolean = True
                For ii = 0 To UBound(listArr)
                    If listArr(ii) <> "" Then
                        If first6 Then
                            aa6 = aa6 & Split(listArr(ii), "//*//")(0)
                            bb6 = bb6 & Split(listArr(ii), "//*//")(1)
                            first6 = False
                        Else
                            aa6 = aa6 & vbCrLf & Split(listArr(ii), "//*//")(0)
                            bb6 = bb6 & vbCrLf & Split(listArr(ii), "//*//")(1)
                        End If
                    End If
                Next
                authorzhengze2 = BaseFun.GetMemo(content, "[/文章作者-", "//*//]")
                ' A file is imported only when its parse raised no error and no spiderule row has
                ' its title. The lookup, the insert and the list item all use the trimmed title.
                If Err.Number = 0 AndAlso DbFun.db_check("select id from spiderule where title = '" & SqlEscape(titlename.Trim) & "'") = False Then
                    ' The values follow the column list in order. timespan and the time header go
                    ' in unquoted through Val, so "30" gives 30 and an empty string gives 0; every
                    ' other value is quoted through SqlEscape.
                    sqlstr = "insert into spiderule (" _
   & "title,charset1,charset2,timespan,saveclass," _
   & "urllist,cturlbeginhtm,cturlendhtm,ctbeginhtm,ctendhtm," _
   & "titlebeginhtm,titleendhtm,titlemustin,titlenotin," _
   & "contentbeginhtm,contentendhtm,contentmustin,contentnotin," _
   & "timebeginhtm,timeendhtm,timemustin," _
   & "frombeginhtm,fromendhtm,frommustin,fromnotin," _
   & "authorbeginhtm,authorendhtm,authormustin,authornotin" _
   & ") values ('" _
   & SqlEscape(titlename) & "','" & SqlEscape(zhengze1) & "','" & SqlEscape(Charset1) & "'," & Val(timespan) & ",'" & SqlEscape(classname) & "','" _
   & SqlEscape(urllist) & "','" & SqlEscape(aa1) & "','" & SqlEscape(bb1) & "','" & SqlEscape(zhengze2) & "','" & SqlEscape(Charset2) & "'," _
   & "'" & SqlEscape(aa2) & "','" & SqlEscape(bb2) & "','" & SqlEscape(titlezhengze) & "','" & SqlEscape(titlezhengze2) & "'," _
   & "'" & SqlEscape(aa3) & "','" & SqlEscape(bb3) & "','" & SqlEscape(htmlzhengze1) & "','" & SqlEscape(htmlzhengze2) & "'," _
   & "'" & SqlEscape(aa4) & "','" & SqlEscape(bb4) & "'," & Val(timezhengze1) & "," _
   & "'" & SqlEscape(aa5) & "','" & SqlEscape(bb5) & "','" & SqlEscape(fromzhengze1) & "','" & SqlEscape(fromzhengze2) & "'," _
   & "'" & SqlEscape(aa6) & "','" & SqlEscape(bb6) & "','" & SqlEscape(authorzhengze1) & "','" & SqlEscape(authorzhengze2) & "')"
                    DbFun.db_do(sqlstr)
                    listitem = New ListViewItem
                    listitem.Text = titlename
                    listitem.SubItems.Add(classname)
                    ' Tag gets whatever db_maxid returns for spiderule.id right after the insert,
                    ' and that value is used as the new row's id.
                    h = CInt(DbFun.db_maxid("spiderule", "id"))
                    listitem.Tag = h
                    ListView4.Items.Add(listitem)
                    ' Only inserted rules are counted; files whose title already exists are
                    ' skipped without a message.
                    importCount = importCount + 1
                End If
            Next

            ' The message appears once per run, even when the count is zero.
            MsgBox("成功导入" & importCount & "条数据！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' The spiderule columns in the order of Button27_Click's insert, and the boxes of the rule pages (TabPage18-25)
    ''' that hold them; Nothing where the value is not a box's text (timespan, the list pages, the time limit).
    ''' </summary>
    Private Const RuleCols As String = "title,charset1,charset2,timespan,saveclass,urllist,cturlbeginhtm,cturlendhtm,ctbeginhtm,ctendhtm,titlebeginhtm,titleendhtm,titlemustin,titlenotin,contentbeginhtm,contentendhtm,contentmustin,contentnotin,timebeginhtm,timeendhtm,timemustin,frombeginhtm,fromendhtm,frommustin,fromnotin,authorbeginhtm,authorendhtm,authormustin,authornotin"
    Private Function RuleBoxes() As Control()
        Return New Control() {TextBox8, ComboBox70, ComboBox18, Nothing, ComboBox21, Nothing, TextBox9, TextBox10, TextBox12, TextBox11, TextBox15, TextBox13, TextBox16, TextBox17, TextBox21, TextBox20, TextBox19, TextBox18, TextBox27, TextBox26, Nothing, TextBox31, TextBox30, TextBox29, TextBox28, TextBox35, TextBox34, TextBox33, TextBox32}
    End Function

    ''' <summary>
    ''' Saves the rule on the form as a new spiderule row listed in ListView4 or, after ListView4_DoubleClick
    ''' ("保存修改"), updates the row whose id is in txtruleid.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        On Error Resume Next
        If TextBox8.Text.Trim = "" Then
            MsgBox("必须输入规则名称！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim cols = Split(RuleCols, ","), boxes = RuleBoxes(), urllist As String = ""
        For Each it As ListViewItem In ListView5.Items
            urllist = urllist & it.Text & vbCrLf
        Next
        If dbconn.State = ConnectionState.Closed Then dbconn.Open()
        Dim cmd As New OleDb.OleDbCommand("", dbconn)
        For i As Integer = 0 To UBound(cols)
            cmd.Parameters.AddWithValue(cols(i), If(boxes(i) Is Nothing, "", boxes(i).Text.Trim))
        Next
        cmd.Parameters(3).Value = NumericUpDown1.Value
        cmd.Parameters(5).Value = urllist
        cmd.Parameters(20).Value = ComboBox19.SelectedIndex
        If Button29.Text = "确定添加" Then
            cmd.CommandText = "insert into spiderule (" & RuleCols & ") values (" & System.Text.RegularExpressions.Regex.Replace(RuleCols, "\w+", "?") & ")"
            cmd.ExecuteNonQuery()
            ListView4.Items.Insert(0, TextBox8.Text.Trim).SubItems.Add(ComboBox21.Text.Trim)
            ListView4.Items(0).Tag = CInt(db_maxid("spiderule", "id"))
            MsgBox("添加成功！", MsgBoxStyle.Information, "提示")
        Else
            cmd.CommandText = "update spiderule set " & System.Text.RegularExpressions.Regex.Replace(RuleCols, "\w+", "$0=?") & " where id = ?"
            cmd.Parameters.AddWithValue("id", CInt(txtruleid.Text))
            cmd.ExecuteNonQuery()
            For Each it As ListViewItem In ListView4.Items
                If CInt(it.Tag) = CInt(txtruleid.Text) Then
                    it.Text = TextBox8.Text.Trim
                    it.SubItems(1).Text = ComboBox21.Text.Trim
                End If
            Next
            MsgBox("修改成功！", MsgBoxStyle.Information, "提示")
        End If
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the double-clicked rule into the rule pages and switches them to edit mode (Label53 goes back).
    ''' </summary>
    Private Sub ListView4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView4.DoubleClick
        On Error Resume Next
        If ListView4.SelectedItems.Count = 0 Then Exit Sub
        If dbconn.State = ConnectionState.Closed Then dbconn.Open()
        Dim cmd As New OleDb.OleDbCommand("select * from spiderule where id = ?", dbconn)
        cmd.Parameters.AddWithValue("id", CInt(ListView4.SelectedItems(0).Tag))
        Dim rs As OleDb.OleDbDataReader = cmd.ExecuteReader()
        If rs.Read() Then
            Dim cols = Split(RuleCols, ","), boxes = RuleBoxes()
            For i As Integer = 0 To UBound(cols)
                If boxes(i) IsNot Nothing Then boxes(i).Text = rs(cols(i)) & ""
            Next
            NumericUpDown1.Value = Val(rs("timespan") & "")
            ComboBox19.SelectedIndex = CInt(Val(rs("timemustin") & ""))
            CheckBox4.Checked = TextBox12.Text <> "" Or TextBox11.Text <> ""
            ListView5.Items.Clear()
            For Each u As String In Split(rs("urllist") & "", vbCrLf)
                If u <> "" Then ListView5.Items.Add(u).SubItems.Add(IIf(InStr(u, "[#]") > 0, "批量", "单个"))
            Next
            txtruleid.Text = rs("id")
            Button29.Text = "保存修改"
            Label53.Visible = True
            GroupBox13.Text = "修改采集规则"
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' Back to add mode: the name, the list pages and the loaded id are cleared.
    ''' </summary>
    Private Sub Label53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label53.Click
        Label53.Visible = False
        Button29.Text = "确定添加"
        GroupBox13.Text = "添加采集规则"
        TextBox8.Text = ""
        txtruleid.Text = ""
        ListView5.Items.Clear()
    End Sub

    ''' <summary>
    ''' Adds a list page address, or edits the selected one; a batch address has a [#] and its
    ''' (x-start-end-mode-step-pad) part, as BackgroundProcessRule reads it.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Dim it As ListViewItem = If(ListView5.SelectedItems.Count > 0, ListView5.SelectedItems(0), Nothing)
        Dim u As String = InputBox("单个网址如：http://www.abc.com/list.html" & vbCrLf & "批量网址如：http://www.abc.com/list_[#].html(x-1-10-0-1-false)", "文章列表页网址", If(it Is Nothing, "http://", it.Text)).Trim
        If u = "" Or u = "http://" Then Exit Sub
        If it Is Nothing Then it = ListView5.Items.Add(u) : it.SubItems.Add("")
        it.Text = u
        it.SubItems(1).Text = IIf(InStr(u, "[#]") > 0, "批量", "单个")
    End Sub

    Private Sub ListView5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView5.DoubleClick
        Button25_Click(sender, e)
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        TextBox12.Enabled = CheckBox4.Checked
        TextBox11.Enabled = CheckBox4.Checked
    End Sub

    ''' <summary>
    ''' Tries the rule on the form without saving anything: the first list page, its first article link, and
    ''' that article's title and body, logged in TextBox22 as the collection logs them.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        On Error Resume Next
        If ListView5.Items.Count = 0 Then
            MsgBox("请先添加文章列表页网址！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim url As String = ListView5.Items(0).Text
        If InStr(url, "(") <> 0 Then url = Split(url, "(")(0).Replace("[#]", Split(GetMemo(url, "(", ")"), "-")(1))
        SetRuleTxt1(url, "")
        Dim page As String = GetHttpPage(url, ComboBox70.Text.Trim, 10)
        If TextBox12.Text <> "" And TextBox11.Text <> "" Then page = GetMemo(page, filterrule(TextBox12.Text.Trim), filterrule(TextBox11.Text.Trim))
        Dim link As String = GetMemo(page, trimreg(filterrule(TextBox9.Text.Trim)), trimreg(filterrule(TextBox10.Text.Trim))).Trim("""", "'")
        Dim title As String = "", body As String = ""
        If link <> "" Then
            link = New Uri(New Uri(url), link).ToString()
            page = GetHttpPage(link, ComboBox18.Text.Trim, 10)
            title = GetMemo(page, filterrule(TextBox15.Text.Trim), filterrule(TextBox13.Text.Trim))
            body = GetMemo(page, filterrule(TextBox21.Text.Trim), filterrule(TextBox20.Text.Trim))
        End If
        If title = "" Or body = "" Then
            SetRuleTxt2(IIf(link = "", url, link), TextBox8.Text.Trim, "内容或标题为空")
        Else
            SetRuleTxt(title & "（" & Len(ClearHtml(body)) & "字）", TextBox8.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Stops rule collection: the rule side of Button99_Click and of Timer2_Tick's end of run.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        On Error Resume Next
        Dim ts() As Threading.Thread = {t1, t2, t3, t4, t5, t6, t7, t8, t9, t10}
        For i As Integer = 0 To Math.Min(Convert.ToInt32(NumericUpDown3.Value), 10) - 1
            If status1.Text = "已暂停" Then ts(i).Resume()
            ts(i).Abort()
        Next
        listrule.Clear()
        listrulestat.Clear()
        Timer2.Enabled = False
        Button100.Text = "开始采集"
        Button20.Enabled = False
        status1.Text = "已完成"
        MsgBox("采集完毕！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        DelListDb(ListView4, "delete * from spiderule where id =")
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        SelectAll(Button24, ListView4)
    End Sub

    ''' <summary>
    ''' The tabs fill the window below the tool strip and above the status strip; the user panel keeps to the
    ''' right edge (also once shown, after the form has scaled its controls to the screen's font). The handlers
    ''' below keep each page's lists and buttons inside it, with the designer's margins.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize, Me.Shown
        On Error Resume Next
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        TabControl1.Width = Me.ClientSize.Width
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top - StatusStrip1.Height
        GroupBox32.Left = Me.ClientSize.Width - GroupBox32.Width - 24
    End Sub

    Private Sub Panel18_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel18.Resize
        GroupBox13.Width = Panel18.Width - 9
        GroupBox31.Width = Panel18.Width - 9
        GroupBox10.Width = Panel18.Width - 9
        GroupBox10.Height = Math.Max(Panel18.Height - 436, 67)
    End Sub

    Private Sub Panel19_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel19.Resize
        GroupBox14.Height = Math.Max(Panel19.Height - 83, 120)
    End Sub

    Private Sub GroupBox10_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox10.Resize
        TextBox22.Width = GroupBox10.Width - 20
        TextBox22.Height = GroupBox10.Height - 30
    End Sub

    Private Sub GroupBox13_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox13.Resize
        TabControl6.Width = GroupBox13.Width - 12
        TabControl6.Height = GroupBox13.Height - 59
        Button28.Top = GroupBox13.Height - 34
        Button29.Top = GroupBox13.Height - 34
        Label53.Top = GroupBox13.Height - 18
    End Sub

    Private Sub GroupBox14_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox14.Resize
        ListView4.Height = GroupBox14.Height - 62
        For Each b As Button In New Button() {Button24, Button23, Button27, Button16, Button100, Button20}
            b.Top = GroupBox14.Height - 36
        Next
    End Sub

    Private Sub TabPage20_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage20.Resize
        TabControl7.Width = TabPage20.Width - 12
        TabControl7.Height = TabPage20.Height - 5
    End Sub

    Private Sub TabPage17_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage17.Resize
        ListView10.Width = TabPage17.Width - 84
        ListView10.Height = Math.Max(TabPage17.Height - 292, 60)
        Panel23.Top = ListView10.Bottom + 11
    End Sub

    Private Sub TabPage26_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage26.Resize
        ListView11.Width = TabPage26.Width - 84
        ListView11.Height = Math.Max(TabPage26.Height - 292, 60)
        Panel24.Top = ListView11.Bottom + 11
    End Sub

End Class
