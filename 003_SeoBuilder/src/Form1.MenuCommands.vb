' Handles the main form's menu, toolbar, export and timer events. Launcher handlers start
' companion executables in subfolders of the startup path, passing setting_user, setting_pass and
' lblexp.Text as command-line arguments. Tab handlers refuse to switch while status1 shows an
' operation in progress. The export handlers depend on a MouseDown handler having first stored a
' list view key in lastexport before the shared context menu opens. Timers poll shared completion
' flags, then abort the t1… threads, restore the controls and, for the link check, write the
' results to the database; the conversion buttons push TextBox5 through a page in WebBrowser3 and
' read the result into TextBox6.
Imports System.Data.OleDb
Imports System.Web.HttpUtility
Imports linkbase
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' On Error Resume Next turns a missing executable into a click that silently does nothing.
        On Error Resume Next
        ' Shell returns at once without waiting for the child, and the three values are joined by
        ' single spaces without quoting, so the receiving program sees them as separate positional
        ' arguments.
        Shell(Application.StartupPath & "\linkbuilder\外链建设者.exe " & setting_user & " " & setting_pass & " " & lblexp.Text, AppWinStyle.NormalFocus)
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        On Error Resume Next
        ' Same launch pattern as ToolStripButton6, targeting the wyc subfolder;
        ' 打印PToolStripMenuItem below starts the same executable.
        Shell(Application.StartupPath & "\wyc\伪原创.exe " & setting_user & " " & setting_pass & " " & lblexp.Text, AppWinStyle.NormalFocus)
    End Sub

    Private Sub 新建NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建NToolStripMenuItem.Click
        ' Shared guard: status1.Text equal to "进行中..." marks a running operation, and switching
        ' tabs is refused with a message box so the running work keeps its page.
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示")
        Else
            TabControl1.SelectedIndex = 1
        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        On Error Resume Next
        ' A non-empty SoftKey selects the 深度 variant of the executable; an empty SoftKey falls
        ' back to the other one, with identical arguments.
        If SoftKey <> "" Then
            Shell(Application.StartupPath & "\baidukey\深度百度关键词助手.exe " & setting_user & " " & setting_pass & " " & lblexp.Text, AppWinStyle.NormalFocus)
        Else
            Shell(Application.StartupPath & "\baidukey\百度关键词助手.exe " & setting_user & " " & setting_pass & " " & lblexp.Text, AppWinStyle.NormalFocus)
        End If

    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        On Error Resume Next
        ' Duplicates ToolStripButton6_Click, so the toolbar button and this menu item launch the
        ' same program.
        Shell(Application.StartupPath & "\linkbuilder\外链建设者.exe " & setting_user & " " & setting_pass & " " & lblexp.Text, AppWinStyle.NormalFocus)
    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        On Error Resume Next
        Shell(Application.StartupPath & "\wyc\伪原创.exe " & setting_user & " " & setting_pass & " " & lblexp.Text, AppWinStyle.NormalFocus)
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示")
        Else
            ' Opens page 3 without choosing an inner tab, unlike the two handlers below which also
            ' set TabControl4.
            TabControl1.SelectedIndex = 3
        End If
    End Sub


    Private Sub 数据库查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据库查询ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示")
        Else
            ' There is no error trap here, so TreeView4 must hold at least two root nodes or the
            ' Nodes(1) lines below throw.
            TabControl1.SelectedIndex = 3

            TabControl4.SelectedIndex = 0
            ' Highlighting node 0 and resetting node 1 keeps the tree's selection look in step
            ' with inner tab 0, since the tree is recoloured by hand rather than selected.
            TreeView4.Nodes(0).BackColor = Color.Blue
            TreeView4.Nodes(0).ForeColor = Color.White
            TreeView4.Nodes(1).BackColor = Color.White
            TreeView4.Nodes(1).ForeColor = Color.Black

            Label64.Text = "基本体检-功能介绍"
            TextBox28.Text = "SEO基本体检：可以同时检测网站及所在服务器基本信息、网站首页Meta信息分析、网站排名及其网页评级信息、网站在各大搜索引擎的收录反链以及指定日期的收录等基本的SEO信息。"
        End If
    End Sub

    Private Sub 数据库备份ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据库备份ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示")
        Else
            ' Mirror image of the handler above: inner tab 1 with node 1 highlighted, and the
            ' description text swapped for this page.
            TabControl1.SelectedIndex = 3
            TabControl4.SelectedIndex = 1

            TreeView4.Nodes(1).BackColor = Color.Blue
            TreeView4.Nodes(1).ForeColor = Color.White
            TreeView4.Nodes(0).BackColor = Color.White
            TreeView4.Nodes(0).ForeColor = Color.Black

            Label64.Text = "高级体检-功能介绍"
            TextBox28.Text = "SEO高级体检：可以自动获取网站主要的关键词在百度、谷歌两大搜索引擎的网站排名，可以自动分析网站首页的友情链接的基本情况以及是否正确做本站链接，可以分析网站所在服务器IP下的所有其他网站的基本收录情况。"
        End If
    End Sub

    Private Sub 重复RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重复RToolStripMenuItem.Click
        About.ShowDialog()
    End Sub

    Private Sub 撤消UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 撤消UToolStripMenuItem.Click
        ' ShellExecute with the "Open" verb hands the address to the shell's default handler; IIf
        ' substitutes a fixed address only when SoftUrl is empty.
        ShellExecute(Handle.ToInt32, "Open", IIf(SoftUrl = "", "http://www.ralvitro.com", SoftUrl), "", "", 1)
    End Sub

    Private Sub 帮助HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帮助HToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub 软件基本设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 软件基本设置ToolStripMenuItem.Click
        BaseSetting.ShowDialog()
    End Sub


    Private Sub Button98_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button98.MouseDown
        ' lastexport must be set before the menu is shown, because the export items in
        ' ContextMenuStrip5 read it to pick the list view; e.Location places the menu at the click
        ' point relative to the button.
        lastexport = "listview20"
        ContextMenuStrip5.Show(Button98, e.Location)
    End Sub

    Private Sub Button1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseDown
        ' Same as Button98_MouseDown, but the key selects ListView21.
        lastexport = "listview21"
        ContextMenuStrip5.Show(Button1, e.Location)
    End Sub

    Private Sub Button4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseDown
        lastexport = "listview1"
        ContextMenuStrip5.Show(Button4, e.Location)
    End Sub

    Private Sub Button57_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        lastexport = "listview19"
        ContextMenuStrip5.Show(Button57, e.Location)
    End Sub

    ''' <summary>
    ''' Text export uses the same ListviewToHtml helper as HTML export, with True as the third
    ''' argument and a per-list-view number as the fourth (8, 7, 9, 10, 12, 12).
    ''' </summary>
    Private Sub mnu_ExportTxt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExportTxt1.Click
        On Error Resume Next
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        ' Clearing FileName before showing the dialog is what makes the empty check below detect
        ' Cancel; without it a previous path would be reused.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        Dim filename As String = SaveFileDialog1.FileName
        ' A lastexport value that matches no case exports nothing, and the prompt below is still
        ' shown.
        Select Case lastexport
            Case "listview1"
                ListviewToHtml(ListView1, filename, True, 8)
            Case "listview21"
                ListviewToHtml(ListView21, filename, True, 7)
            Case "listview20"
                ListviewToHtml(ListView20, filename, True, 9)
            Case "listview19"
                ListviewToHtml(ListView19, filename, True, 10)
            Case "listview26"
                ListviewToHtml(ListView26, filename, True, 12)
            Case "listview28"
                ListviewToHtml(ListView28, filename, True, 12)
        End Select
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ' The doubled quotes wrap the path in quotation marks, so a path containing spaces
            ' reaches notepad as one argument.
            Shell("notepad """ & filename & """", AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub mnu_ExportHtm1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExportHtm1.Click
        ' HTML and Excel export are refused when lblver shows "免费版"; text export above has no such
        ' check.
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能,请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        SaveFileDialog1.Filter = "HTML网页 (*.htm)|*.htm"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        Dim filename As String = SaveFileDialog1.FileName
        Select Case lastexport
            Case "listview1"
                ' Same list view to number mapping as the text export, but with False as the third
                ' argument of ListviewToHtml.
                ListviewToHtml(ListView1, filename, False, 8)
            Case "listview21"
                ListviewToHtml(ListView21, filename, False, 7)
            Case "listview20"
                ListviewToHtml(ListView20, filename, False, 9)
            Case "listview19"
                ListviewToHtml(ListView19, filename, False, 10)
            Case "listview26"
                ListviewToHtml(ListView26, filename, False, 12)
            Case "listview28"
                ListviewToHtml(ListView28, filename, False, 12)
        End Select
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ' ShellExecute opens the saved .htm file with whatever program the shell associates
            ' with it.
            ShellExecute(Handle.ToInt32, "Open", filename, "", "", 1)
        End If

    End Sub

    Private Sub mnu_ExportExcel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExportExcel1.Click
        ' Ok starts False and stays False when lastexport matches no case, so the open prompt only
        ' follows a True result from ListviewToExcel.
        Dim Ok As Boolean
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能,请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        SaveFileDialog1.Filter = "Microsoft Excel (*.xls)|*.xls"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        Dim filename As String = SaveFileDialog1.FileName
        Select Case lastexport
            Case "listview1"
                Ok = ListviewToExcel(ListView1, filename)
            Case "listview21"
                Ok = ListviewToExcel(ListView21, filename)
            Case "listview20"
                Ok = ListviewToExcel(ListView20, filename)
            Case "listview19"
                Ok = ListviewToExcel(ListView19, filename)
            Case "listview26"
                Ok = ListviewToExcel(ListView26, filename)
            Case "listview28"
                Ok = ListviewToExcel(ListView28, filename)
        End Select
        If Ok Then
            If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                ShellExecute(Handle.ToInt32, "Open", filename, "", "", 1)
            End If
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        ' The basic check is finished only when all three flags are True; if any thread has not
        ' set its flag, the tick does nothing and the timer keeps polling.
        If tjok1 And tjok2 And tjok3 Then
            ' The flags are cleared first so the next run starts from False; disabling the timer
            ' stops further ticks once the threads are aborted.
            tjok1 = False : tjok2 = False : tjok3 = False
            ' Abort errors, for example on threads that have already ended, are skipped by On
            ' Error Resume Next.
            t1.Abort()
            t2.Abort()
            t3.Abort()
            Timer1.Enabled = False
            ComboBox2.Enabled = True
            Button45.Enabled = False
            Button19.Enabled = True
            Button19.Text = "开始体检"
            MsgBox("基本体检完成！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error Resume Next
        ' Completion needs gjok1 to gjok3, yet five threads are aborted below, so t4 and t5 stop
        ' whenever the first three finish.
        If gjok1 And gjok2 And gjok3 Then
            Timer2.Enabled = False
            Button20.Enabled = False
            Button22.Enabled = True
            Button22.Text = "开始体检"
            t1.Abort()
            t2.Abort()
            t3.Abort()
            t4.Abort()
            t5.Abort()
            gjok1 = False : gjok2 = False : gjok3 = False
            ComboBox3.Enabled = True
            MsgBox("高级体检完成！", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        On Error Resume Next
        Dim i As Integer
        Dim n As Integer
        ' Counts the sites in list whose entry in listw is "ok". For example, with three sites and
        ' two marked "ok", n is 2 and the timer keeps waiting; once the third is marked, n equals
        ' 3 and the wrap-up runs.
        For i = 0 To list.Count - 1
            If listw.Item(list.Item(i)) = "ok" Then
                n = n + 1
            End If
        Next
        ' An empty list gives n = 0 = list.Count, so the wrap-up runs on the first tick.
        If n = list.Count Then
            ' j runs from 1 to 5, so only t1 to t5 are aborted here.
            For j = 1 To 5
                Select Case j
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
                    Case 10
                        t10.Abort()
                End Select
            Next
            ' The site name is the part of GroupBox35's caption before the first "的"; with no such
            ' character the whole caption is used.
            Dim website = GroupBox35.Text.Split("的"c)(0)
            Dim sql As String
            ' When CheckLinkSave returns True a new linkcheck row is inserted; otherwise the row
            ' for this site with the highest id is overwritten with the new alltags text.
            If CheckLinkSave(website) Then
                ' Single quotes are doubled so the values stay inside the SQL string literals; Now
                ' is turned into text using the current culture's date format.
                sql = "INSERT into linkcheck (website,checktime,checkstr) values ('" & Replace(website, "'", "''") & "','" & Now & "','" & Replace(alltags, "'", "''") & "')"
                db_do(sql)
            Else
                sql = "select top 1 id from linkcheck where website = '" & Replace(website, "'", "''") & "' order by id desc"
                Dim dtr As OleDb.OleDbDataReader = db_record(sql)
                ' The update below relies on this Read finding a row, since dtr(0) supplies the
                ' id.
                dtr.Read()
                sql = "update linkcheck set checkstr = '" & Replace(alltags, "'", "''") & "' where id =" & dtr(0)
                db_do(sql)
                dtr.Close()
            End If
            ' alltags is cleared only after it has been stored, so the next check collects its
            ' tags from empty.
            alltags = ""
            ' Stamps the site's row in website with the time of this check, matched by exact url.
            sql = "update website set lastlinktime = '" & Now & "' where url ='" & Replace(website, "'", "''") & "'"
            db_do(sql)
            ' Emptying list and listw resets the completion count for the next link check.
            list.Clear()
            listw.Clear()

            Timer3.Enabled = False
            Button128.Enabled = False
            Button127.Text = "开始检测友情链接"
            Button127.Enabled = True
            status1.Text = "就绪"
            GroupBox34.Enabled = True
            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
        End If
    End Sub



    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        On Error Resume Next
        ' What counts as done depends on which TabControl19 page is selected when the tick fires;
        ' only pages 0 and 4 are handled, and on any other page the timer keeps ticking.
        Select Case TabControl19.SelectedIndex
            Case 0
                If seook1 Then
                    Timer4.Enabled = False
                    ' seook2 is reset together with seook1 here, and list is emptied before t1 is
                    ' aborted, so the next query starts with no leftover state.
                    seook1 = False
                    seook2 = False
                    list.Clear()
                    t1.Abort()
                    GroupBox19.Enabled = True
                    Button128.Enabled = False
                    Button127.Text = "开始查询SEO指数"
                    Button127.Enabled = True
                    status1.Text = "就绪"
                    MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
                End If
            Case 4
                If seook1 Then
                    Timer4.Enabled = False
                    seook1 = False
                    ' The rank check keeps its state in listw and listchkkws and runs on
                    ' tCheckKeyRank, so those are what get cleared and aborted here.
                    listw.Clear()
                    listchkkws.Clear()
                    tCheckKeyRank.Abort()
                    Button127.Enabled = True
                    Button128.Enabled = False
                    status1.Text = "就绪"
                    MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
                End If

        End Select

    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        On Error Resume Next
        ' If StrConv raises an error, On Error Resume Next skips the assignment and TextBox6 keeps
        ' its previous text.
        TextBox6.Text = StrConv(TextBox5.Text, vbTraditionalChinese)
    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        On Error Resume Next
        TextBox6.Text = StrConv(TextBox5.Text, vbSimplifiedChinese)
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        On Error Resume Next
        ' Works only once WebBrowser3 has loaded the conversion page; each failing statement is
        ' skipped by On Error Resume Next.
        Dim htmlDoc As HtmlDocument = WebBrowser3.Document
        Dim htmlElm As HtmlElement = Nothing
        Dim i As Integer
        ' Puts TextBox5 into the first TEXTAREA named "txt" and stops looking after it.
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "TEXTAREA" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.Name = "txt" Then
                    htmlElm.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        ' Clicks every INPUT whose value is "8进制加密"; there is no Exit For here, so duplicate
        ' buttons would each be clicked.
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "INPUT" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.GetAttribute("value") = "8进制加密" Then
                    htmlElm.InvokeMember("click")
                End If
            End If
        Next
        ' Reading the value straight after the click assumes the page's handler has already
        ' rewritten the "txt" area by the time InvokeMember returns.
        TextBox6.Text = htmlDoc.All("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same steps as Button23_Click, but clicks the "8进制解密" input.
    ''' </summary>
    Private Sub Button35_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        On Error Resume Next
        Dim htmlDoc As HtmlDocument = WebBrowser3.Document
        Dim htmlElm As HtmlElement = Nothing
        Dim i As Integer
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "TEXTAREA" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.Name = "txt" Then
                    htmlElm.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "INPUT" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.GetAttribute("value") = "8进制解密" Then
                    htmlElm.InvokeMember("click")
                End If
            End If
        Next
        TextBox6.Text = htmlDoc.All("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same steps as Button23_Click, but clicks the "10进制加密" input.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        On Error Resume Next
        Dim htmlDoc As HtmlDocument = WebBrowser3.Document
        Dim htmlElm As HtmlElement = Nothing
        Dim i As Integer
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "TEXTAREA" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.Name = "txt" Then
                    htmlElm.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "INPUT" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.GetAttribute("value") = "10进制加密" Then
                    htmlElm.InvokeMember("click")
                End If
            End If
        Next
        TextBox6.Text = htmlDoc.All("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same steps as Button23_Click, but clicks the "10进制解密" input.
    ''' </summary>
    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        On Error Resume Next
        Dim htmlDoc As HtmlDocument = WebBrowser3.Document
        Dim htmlElm As HtmlElement = Nothing
        Dim i As Integer
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "TEXTAREA" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.Name = "txt" Then
                    htmlElm.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "INPUT" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.GetAttribute("value") = "10进制解密" Then
                    htmlElm.InvokeMember("click")
                End If
            End If
        Next
        TextBox6.Text = htmlDoc.All("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same steps as Button23_Click, but clicks the "16进制加密" input.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        On Error Resume Next
        Dim htmlDoc As HtmlDocument = WebBrowser3.Document
        Dim htmlElm As HtmlElement = Nothing
        Dim i As Integer
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "TEXTAREA" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.Name = "txt" Then
                    htmlElm.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "INPUT" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.GetAttribute("value") = "16进制加密" Then
                    htmlElm.InvokeMember("click")
                End If
            End If
        Next
        TextBox6.Text = htmlDoc.All("txt").GetAttribute("value")
    End Sub

    ''' <summary>
    ''' Same steps as Button23_Click, but clicks the "16进制解密" input.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        On Error Resume Next
        Dim htmlDoc As HtmlDocument = WebBrowser3.Document
        Dim htmlElm As HtmlElement = Nothing
        Dim i As Integer
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "TEXTAREA" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.Name = "txt" Then
                    htmlElm.SetAttribute("value", TextBox5.Text)
                    Exit For
                End If
            End If
        Next
        For i = 0 To htmlDoc.All().Count - 1
            If htmlDoc.All(i).TagName = "INPUT" Then
                htmlElm = htmlDoc.All(i)
                If htmlElm.GetAttribute("value") = "16进制解密" Then
                    htmlElm.InvokeMember("click")
                End If
            End If
        Next
        TextBox6.Text = htmlDoc.All("txt").GetAttribute("value")
    End Sub


End Class
