' Drives a converter web page shown in WebBrowser3, and also handles list sorting, deletion of
' history rows, text export, a thread guard, a purchase link, renaming a category and layout on
' resize. The converter handlers put TextBox5's text into a textarea on the loaded page, click the
' page's input whose value equals a fixed caption, and copy the "txt" field's value back into
' TextBox6. The page must therefore be loaded and contain those controls before any of these
' buttons is used. The four column-click handlers share the single comparer obj, so its column and
' its Ascending/None toggle carry over between lists. Several handlers refuse to run while status1
' shows the in-progress text "进行中...".
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '格式化代码
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ' With On Error Resume Next, a missing document, element or attribute only skips the
        ' failing statement. If the "txt" field cannot be read, TextBox6 keeps its old text and no
        ' error is shown.
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        ' The first pass writes the input into the first TEXTAREA whose name is "txt". Exit For
        ' stops at that match, so a later textarea with the same name is left untouched.
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Name = "txt" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        ' The second pass has no Exit For, so it clicks every INPUT whose value equals the
        ' caption, in document order. The result is read right after this loop, so it holds only
        ' what the page has put into "txt" by the time the click calls return.
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                ' The caption must match the button's value attribute exactly. If the page renames
                ' its button, nothing is clicked and TextBox6 just receives the unchanged input.
                If h.GetAttribute("value") = "Escape加密" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same flow as Button27_Click, but it clicks the input captioned "Unescape解密", so the page's
    ''' output in "txt" replaces TextBox6.
    ''' </summary>
    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Name = "txt" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                ' A page with no input carrying this value leaves "txt" holding the text just
                ' written, so the output equals the input.
                If h.GetAttribute("value") = "Unescape解密" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same flow as Button27_Click, with the caption "UrlEncode加密".
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Name = "txt" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                If h.GetAttribute("value") = "UrlEncode加密" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same flow as Button27_Click, with the caption "UrlEncode解密".
    ''' </summary>
    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Name = "txt" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                If h.GetAttribute("value") = "UrlEncode解密" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same flow as Button27_Click, with the caption "HtmlToJs".
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Name = "txt" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                If h.GetAttribute("value") = "HtmlToJs" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same flow as Button27_Click, with the caption "JsToHtml".
    ''' </summary>
    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Name = "txt" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                If h.GetAttribute("value") = "JsToHtml" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same flow as Button27_Click, with the caption "HtmlEncode".
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Name = "txt" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                If h.GetAttribute("value") = "HtmlEncode" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same flow as Button27_Click, with the caption "HtmlDecode".
    ''' </summary>
    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Name = "txt" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                If h.GetAttribute("value") = "HtmlDecode" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same flow as Button27_Click, with the caption "base64encode", which is lower case here.
    ''' </summary>
    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Name = "txt" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                If h.GetAttribute("value") = "base64encode" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same flow as Button27_Click, with the caption "base64decode".
    ''' </summary>
    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Name = "txt" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                If h.GetAttribute("value") = "base64decode" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Unlike the handlers above, this one writes the input into the textarea whose id is
    ''' "Hsource", not the one named "txt", and then clicks "HTML2UBB".
    ''' </summary>
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                ' The result is still read from "txt", so TextBox6 gets the converted text only if
                ' the page's HTML2UBB button writes its output there.
                If h.Id = "Hsource" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                If h.GetAttribute("value") = "HTML2UBB" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Mirrors Button33_Click. The input goes into the textarea with id "Usource" and the
    ''' "UBB2HTML" button is clicked, while the output is again read from "txt".
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        On Error Resume Next
        Dim myd As HtmlDocument
        Dim i As Integer
        Dim h As HtmlElement = Nothing
        myd = WebBrowser3.Document
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "TEXTAREA" Then 'TEXTAREA文本框
                h = myd.All.Item(i)
                If h.Id = "Usource" Then
                    h.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To myd.All.Count - 1
            If myd.All.Item(i).TagName = "INPUT" Then
                h = myd.All.Item(i)
                If h.GetAttribute("value") = "UBB2HTML" Then
                    h.InvokeMember("click")
                End If
            End If
        Next
        '读取网页元素值
        TextBox6.Text = myd.All.Item("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Double-clicking the splitter flips Panel10 between shown and hidden.
    ''' </summary>
    Private Sub Splitter4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Splitter4.DoubleClick
        If Panel10.Visible = False Then
            Panel10.Visible = True
        Else
            Panel10.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps Panel12 10 pixels narrower than Panel10. For example, if Panel10 is 220 wide, Panel12
    ''' becomes 210.
    ''' </summary>
    Private Sub Splitter4_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Splitter4.Resize
        Panel12.Width = Panel10.Width - 10
    End Sub

    Private Sub Splitter4_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter4.SplitterMoved

    End Sub

    ''' <summary>
    ''' Clicking the group box returns to the first tab, and the MouseMove handler below shows a
    ''' hand cursor so the box looks clickable.
    ''' </summary>
    Private Sub GroupBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox12.Click
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub GroupBox12_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox12.MouseMove
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
    End Sub

    ''' <summary>
    ''' The guard compares status1's exact text, so the switch to the first tab is blocked only
    ''' while that label reads "进行中...".
    ''' </summary>
    Private Sub 软件桌面ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 软件桌面ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 0
    End Sub

    '导出Txt文件
    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        ' Writes the checked rows of ListView14 to a text file, one "first column#second column"
        ' line each, ending in CRLF. For example, a row "abc" whose second column is "def" gives
        ' "abc#def" plus a line break.
        Dim FileName As String
        Dim TK As Boolean = BaseFun.CheckLvSel(ListView14)
        If TK = True Then '判断Listview中是否有已经勾选的项
            ' Clearing the name first means a cancelled dialog leaves FileName empty, so nothing
            ' is written instead of reusing the previous file name.
            SaveFileDialog1.FileName = "" '初始化保存窗口文件名
            SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
            SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
            SaveFileDialog1.ShowDialog()
            FileName = SaveFileDialog1.FileName
            Dim s As String = ""
            If FileName <> "" Then
                ' SubItems(1) requires every checked row to have at least a second column.
                ' DoEvents keeps the window responsive while the string grows.
                For i As Integer = 0 To ListView14.Items.Count - 1  '逐行读取Listview的内容
                    If ListView14.Items(i).Checked Then
                        s = s & ListView14.Items(i).Text & "#" & ListView14.Items(i).SubItems(1).Text & vbCrLf
                        My.Application.DoEvents()
                    End If
                Next
                ' The whole text is saved in one call, and the file is then opened with its
                ' default program; the show-window value 1 is passed to ShellExecute.
                BaseFun.SaveToFile(s, FileName)
                MsgBox("导出完成！", MsgBoxStyle.Information)
                ShellExecute(Me.Handle.ToInt32, "Open", FileName, "", "", 1)
            End If
        Else
            MsgBox("请至少选择一个友情链接导出！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    '检查线程
    Private Function CheckThread() As Boolean
        ' Checks t1 to t5 in that order and stops at the first live one. It returns False after
        ' showing the message, and returns True only when each of the five is Nothing or no longer
        ' alive. Callers must check the result before starting a new query thread.
        On Error Resume Next
        If Not t1 Is Nothing Then
            If t1.IsAlive = True Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If Not t2 Is Nothing Then
            If t2.IsAlive = True Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If Not t3 Is Nothing Then
            If t3.IsAlive = True Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If

        If Not t4 Is Nothing Then
            If t4.IsAlive = True Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If

        If Not t5 Is Nothing Then
            If t5.IsAlive = True Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If

        CheckThread = True
    End Function

    ''' <summary>
    ''' Aborts t1, t2 and t3 only; t4 and t5 are not touched here. On Error Resume Next lets a
    ''' thread that is still Nothing be skipped without stopping the later aborts.
    ''' </summary>
    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        On Error Resume Next
        t1.Abort()
        t2.Abort()
        t3.Abort()
        ' After the aborts the controls are put back in their idle state: the timer is off, the
        ' combo box and start button are enabled, and this stop button is disabled. The completion
        ' message is shown whether or not any thread was running.
        Timer1.Enabled = False
        ComboBox2.Enabled = True
        Button45.Enabled = False
        Button19.Enabled = True
        Button19.Text = "开始体检"
        MsgBox("基本体检完成", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub 系统基本设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 系统基本设置ToolStripMenuItem.Click
        ' This menu item closes the form.
        Me.Close()
    End Sub


    '在线更新
    Private Sub AutoUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoUpdate.Click
        ' Only a Yes answer launches the updater executable from the startup folder and then
        ' disposes the form. Because errors are resumed, Dispose still runs if Shell fails.
        On Error Resume Next
        If MsgBox("在线更新前，将会先关闭本软件，确实要更新吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Shell(Application.StartupPath & "/在线升级.exe", AppWinStyle.NormalFocus)
            Me.Dispose()
        End If
    End Sub

    Private Sub 全选AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全选AToolStripMenuItem.Click
        ' When BaseFun.SoftKey is non-empty, the purchase page is built from BaseFun.SoftUrl;
        ' otherwise the fixed address below is opened.
        If BaseFun.SoftKey <> "" Then
            ShellExecute(Me.Handle.ToInt32, "Open", BaseFun.SoftUrl & "/buy.html", "", "", 1)
            Exit Sub
        End If
        ShellExecute(Me.Handle.ToInt32, "Open", "http://www.ralvitro.com/buy.html", "", "", 1)
    End Sub

    '修改分类
    Private Sub mnuEditNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditNode.Click
        ' InputBox returns an empty string on Cancel or blank input, and then nothing is changed.
        Dim nTitle As String = InputBox("请输入新的分类名称！", "修改网站分类")
        If nTitle <> "" Then
            ' The selected node's Name must hold the numeric record id for CInt, and a node must
            ' be selected. This handler has no error trap, so either failure raises an exception.
            ' Straight quotes are turned into the full-width ’ so the title stays inside the
            ' quoted SQL literal.
            Dim sqlc As String = "update siteclass set title = '" & nTitle.Replace("'", "’") & "' where id = " & CInt(TreeView7.SelectedNode.Name)
            DbFun.db_do(sqlc)
            ' The tree text is updated after the database call, so the node shows the typed title,
            ' not the stored one with its quotes replaced.
            TreeView7.SelectedNode.Text = nTitle
        End If
    End Sub

    '热门关键词对ListView进行排序关键词查询
    Private Sub ListView19_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView19.ColumnClick
        ' Sorting is refused while status1 shows the in-progress text, which keeps the rows in
        ' place while another operation may still be changing them.
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' obj is shared with ListView1, ListView20 and ListView21, so setting it here also carries
        ' this column and sort state into the next sort of those lists.
        ListView19.ListViewItemSorter = obj
        ' The comparison type is chosen by header text. Renaming a header drops that column back
        ' to IsString.
        Select Case ListView19.Columns(e.Column).Text
            Case "查询网站"
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case "百度快照"
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
            Case "雅虎快照"
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
            Case "搜狗快照"
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
            Case "搜搜快照"
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
            Case "有道快照"
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsString
        End Select
        ' The toggle does not look at which column was clicked. Right after an ascending sort,
        ' clicking a different column sets None rather than Ascending.
        obj.Column = e.Column
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView19.Sort()
    End Sub

    '自定义采集规则对ListView进行排序
    Private Sub ListView20_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView20.ColumnClick
        ' Same guard and shared comparer as ListView19_ColumnClick.
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView20.ListViewItemSorter = obj
        ' The type is chosen by column index, so reordering columns changes which one is compared
        ' as IsNumeric.
        Select Case e.Column
            Case 0, 3
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsString
        End Select
        ' As in the other lists, Sorting flips between Ascending and None, and the state is left
        ' over from whichever list was sorted last.
        obj.Column = e.Column
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView20.Sort()
    End Sub

    '热门关键词对ListView进行排序关键词查询
    Private Sub ListView21_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView21.ColumnClick
        ' Same guard and shared comparer as ListView19_ColumnClick.
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView21.ListViewItemSorter = obj
        ' Column 0 uses IsString, column 4 uses IsNumeric, and the rest use IsString.
        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case 4
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsString
        End Select
        ' The column index is stored on the comparer so that it compares the subitems at that
        ' index.
        obj.Column = e.Column
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView21.Sort()
    End Sub

    '历史记录对ListView进行排序
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Same guard and shared comparer as ListView19_ColumnClick, here for the history list.
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView1.ListViewItemSorter = obj
        ' Column 0 uses IsString, columns 4 and 7 use IsNumeric, and the rest use IsString.
        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case 4, 7
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsString
        End Select
        ' Repeated clicks alternate Ascending and None, so a third click sorts ascending again.
        obj.Column = e.Column
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView1.Sort()
    End Sub

    '历史记录中掉全选，反选，全不选
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' BaseFun.SelectAll is given both the button and the history list, and the Chinese comment
        ' above names its select-all, invert and select-none modes.
        BaseFun.SelectAll(Button8, ListView1)
    End Sub

    '删除选中的历史记录
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' good is set outside the restart loop, so the confirmation is asked only once, even
        ' though the code jumps back to LblLeft1 after every deleted row.
        Dim good As Integer
        On Error Resume Next
        ' The shared connection is opened only if it is closed, and it is left open afterwards for
        ' other users of BaseFun.myConn.
        If BaseFun.myConn.State = ConnectionState.Closed Then BaseFun.myConn.Open()
        Dim mycomm As New OleDbCommand
        mycomm.Connection = BaseFun.myConn
' Removing a row shifts the indices of the rows after it, so after each deletion the scan starts
' again from the top. For example, with rows 1, 3 and 4 checked, row 1 goes first, then the old
' rows 3 and 4 are found at indices 2 and 3.
LblLeft1:
        Dim i As Integer
        Dim TK As Boolean
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Checked Then TK = True : Exit For
        Next
        If TK = True Then
            If good < 1 Then
                If MsgBox("确实要删除这些历史记录吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    good = 1
                Else
                    Exit Sub
                End If
            End If
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    If good > 0 Then
                        ' OleDb binds "?" parameters by position, so the "@id" name has no effect.
                        ' The row's Tag must hold the record id.
                        Dim sql As String = "delete * from linkcheck where id = ?"
                        mycomm.CommandText = sql
                        mycomm.Parameters.Clear()
                        mycomm.Parameters.AddWithValue("@id", ListView1.Items(i).Tag)
                        ' Clearing Err just before the call makes Err.Number reflect only this
                        ' delete. On failure the handler stops, and the row stays in the list with
                        ' later checked rows unprocessed.
                        Err.Clear()
                        mycomm.ExecuteNonQuery()
                        If Err.Number <> 0 Then
                            MsgBox("删除失败：" & Err.Description, MsgBoxStyle.Exclamation, "提示")
                            Exit Sub
                        End If
                        ' The row is removed from the list only after its database delete has
                        ' succeeded, so the list and the table stay matched.
                        ListView1.Items.Remove(ListView1.Items(i))
                        GoTo LblLeft1
                    End If
                End If
            Next
        Else
            ' This message appears only when no row was checked at the start.
            MsgBox("请选择您要删除的历史记录(列表前打钩)！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    '关键词查询自适应
    Private Sub Panel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.Resize
        ' The list fills the panel minus 6 pixels of width and 40 of height, leaving a strip for
        ' the three buttons, each placed at the list height plus 12. For example, a panel 500 high
        ' gives a list 460 high and a button Top of 472.
        On Error Resume Next
        ListView26.Width = Panel2.Width - 6
        ListView26.Height = Panel2.Height - 40
        Button46.Top = ListView26.Height + 12
        Button48.Top = ListView26.Height + 12
        Button49.Top = ListView26.Height + 12
    End Sub

    '关键词查询自适应
    Private Sub Panel8_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel8.Resize
        ' Same layout as Panel2_Resize, applied to ListView28 and its three buttons inside Panel8.
        On Error Resume Next
        ListView28.Width = Panel8.Width - 6
        ListView28.Height = Panel8.Height - 40
        Button64.Top = ListView28.Height + 12
        Button65.Top = ListView28.Height + 12
        Button66.Top = ListView28.Height + 12
    End Sub
End Class
