Imports System.Net.Mail
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Threading
Imports System.Text
Imports System.Drawing


Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' maxnum is the last page number fetched by the scraping loops.
    ''' </summary>
    Dim maxnum As Integer


    ''' <summary>
    ''' Starts one link-market scrape on a worker thread. The click locks the source list, the
    ''' options and the button, clears the result list, then picks a page template containing "[#]"
    ''' and a last page number. SetLinkMarket adds rows during the run, and SetLinkMarketOK
    ''' re-enables Button23 and GroupBox10 at the end. It does not re-enable ListView9; Button49
    ''' does that.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        On Error Resume Next
        ' The guard only checks that something is selected. The Select below reads only the first
        ' selected item, so selecting several sources still runs just one.
        If ListView9.SelectedItems.Count = 0 Then MsgBox("请至少选择一个数据源！", MsgBoxStyle.Information, "提示") : Exit Sub
        ListView9.Enabled = False
        ' Rows from an earlier search are dropped before the new thread starts adding rows, so the
        ' two runs never mix in the list.
        ListView11.Items.Clear()
        Button23.Enabled = False
        GroupBox10.Enabled = False
        status1.Text = "进行中..."
        Dim url As String
        ' Indexes 0 to 3 each start a different scraper. Any other index starts no thread, so
        ' nothing would ever call SetLinkMarketOK, and the controls disabled above would stay
        ' disabled until Button49 is used.
        Select Case ListView9.SelectedItems(0).Index
            Case 0
                ' Index 0 and 1 pick the first two templates. Every other value, including -1 when
                ' nothing is chosen, falls to Case Else.
                Select Case ComboBox13.SelectedIndex
                    Case 0
                        ' maxnum is a shared form field that the scraper reads as its last page.
                        ' It is assigned before Start, so the worker never sees a value left from
                        ' an earlier search.
                        maxnum = 400
                        url = "http://www.384.cc/jiaohuan.asp?p=[#]"
                    Case 1
                        maxnum = 22
                        url = "http://www.384.cc/chushou.asp?p=[#]"
                    Case Else
                        maxnum = 7
                        url = "http://www.384.cc/goumai.asp?p=[#]"
                End Select
                ' tCheck is the same field that CheckThread and Button49 inspect, so the other
                ' menu handlers refuse to switch views while this thread is alive.
                ' Thread.Start(Object) hands the URL template to the Run wrapper as its Object
                ' argument.
                tCheck = New Thread(AddressOf RunGo9Go)
                tCheck.Start(url)
            Case 1
                Select Case ComboBox13.SelectedIndex
                    Case 0
                        maxnum = 1528
                        url = "http://www.zzzhu.net/exchange.php?p=[#]"
                    Case 1
                        maxnum = 96
                        url = "http://www.zzzhu.net/sell.php?p=[#]"
                    Case Else
                        maxnum = 25
                        url = "http://www.zzzhu.net/buy.php?p=[#]"
                End Select
                ' Same pattern as the first source: maxnum and url are set above, then the
                ' matching wrapper is started on tCheck.
                tCheck = New Thread(AddressOf RunZzZhu)
                tCheck.Start(url)
            Case 2
                Select Case ComboBox13.SelectedIndex
                    Case 0
                        maxnum = 1288
                        url = "http://jy.chinaz.com/?o=list&type=link&module=exchange&page=[#]"
                    Case 1
                        maxnum = 287
                        url = "http://jy.chinaz.com/?o=list&type=link&module=sell&page=[#]"
                    Case Else
                        maxnum = 36
                        url = "http://jy.chinaz.com/?o=list&type=link&module=buy&page=[#]"
                End Select
                ' Same pattern, but this scraper decodes its pages as utf-8.
                tCheck = New Thread(AddressOf RunChinaZ)
                tCheck.Start(url)
            Case 3
                Select Case ComboBox13.SelectedIndex
                    Case 0
                        maxnum = 186
                        url = "http://www.ruuhu.com/exchange.asp?p=[#]"
                    Case 1
                        maxnum = 9
                        url = "http://www.ruuhu.com/sell.asp?p=[#]"
                    Case Else
                        maxnum = 6
                        url = "http://www.ruuhu.com/buy.asp?p=[#]"
                End Select
                ' Same pattern, handled by GetIpLink.
                tCheck = New Thread(AddressOf RunIpLink)
                tCheck.Start(url)
        End Select
    End Sub

    ' Thread starts for Button23, one per link market.
    Private Sub RunGo9Go(ByVal o As Object)
        ' Each wrapper fits the Sub(Object) shape that a parameterized thread start needs. It
        ' passes the Object on to a scraper that takes a String, so the template is converted to a
        ' String at this call.
        GetGo9Go(o)
    End Sub

    Private Sub RunZzZhu(ByVal o As Object)
        GetZzZhu(o)
    End Sub

    Private Sub RunChinaZ(ByVal o As Object)
        GetChinaZ(o)
    End Sub

    Private Sub RunIpLink(ByVal o As Object)
        GetIpLink(o)
    End Sub

    ''' <summary>
    ''' Until a login sets lbluser to the user name, its "-" text sends every tab change back to tab
    ''' 0. Each visit to tab 2 reloads the site URLs from the database.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        On Error Resume Next
        If lbluser.Text = "-" Then
            TabControl1.SelectedIndex = 0
        End If
        If TabControl1.SelectedIndex = 2 Then
            Dim rd As OleDbDataReader
            ' Ordering by id gives the same order on each reload.
            Dim sql As String = "select url from website order by id"
            rd = DbFun.db_record(sql)
            ' The four combos are cleared before the refill so that repeated visits to the tab do
            ' not pile up duplicate entries. All four then receive the same rows in the same
            ' order.
            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()
            ComboBox8.Items.Clear()
            ComboBox9.Items.Clear()
            Do While rd.Read()
                ComboBox1.Items.Add(rd(0))
                ComboBox2.Items.Add(rd(0))
                ComboBox8.Items.Add(rd(0))
                ComboBox9.Items.Add(rd(0))
            Loop
            ' The reader is closed after the loop, which releases it before the next visit opens a
            ' new one.
            rd.Close()
        End If
    End Sub

    ''' <summary>
    ''' Handles the login form in the embedded HTML document. Fields are read by their position
    ''' among the page's input elements: 0 is the user, 2 the password, 3 the machine code, and 7
    ''' and 8 are checkboxes. If the page's inputs are reordered, the wrong values are read.
    ''' </summary>
    Private Sub msdoc_Click(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles msdoc.Click
        On Error Resume Next
        If msdoc.ActiveElement IsNot Nothing Then
            If msdoc.ActiveElement.Name = "login" Then
                Dim field6, autoFlag As String
                Dim autoChecked, saveChecked As Boolean
                Dim machineCode, saveFlag As String
                Dim user As String = msdoc.GetElementsByTagName("input")(0).GetAttribute("value")
                Dim pass As String = msdoc.GetElementsByTagName("input")(2).GetAttribute("value")
                machineCode = msdoc.GetElementsByTagName("input")(3).GetAttribute("value")
                field6 = msdoc.GetElementsByTagName("input")(6).GetAttribute("value")
                saveChecked = CBool(msdoc.GetElementsByTagName("input")(7).GetAttribute("checked"))
                autoChecked = CBool(msdoc.GetElementsByTagName("input")(8).GetAttribute("checked"))
                ' The two checkbox states are turned into the words "save" and "auto", or into
                ' empty strings, before the login call.
                If saveChecked Then
                    saveFlag = "save"
                Else
                    saveFlag = ""
                End If
                If autoChecked Then
                    autoFlag = "auto"
                Else
                    autoFlag = ""
                End If
                ' An empty user name or password stops before any network call and puts the focus
                ' back on the empty field.
                If user = "" Then
                    MsgBox("必须输入用户名！")
                    msdoc.GetElementsByTagName("input")(0).Focus()
                    Exit Sub
                End If
                If pass = "" Then
                    MsgBox("必须输入用户密码！")
                    msdoc.GetElementsByTagName("input")(2).Focus()
                    Exit Sub
                End If
                ' The "infotxt" element is shown, then DoEvents lets the browser paint it before
                ' the blocking login call. It is hidden again once the call returns.
                msdoc.GetElementById("infotxt").Style = "display:block"
                Application.DoEvents()
                BaseFun.checksqllogin(user, pass, machineCode, saveFlag, autoFlag)
                msdoc.GetElementById("infotxt").Style = "display:none"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the login request with s=2. The user name is URL-encoded as gb2312, and the password
    ''' and machine code are appended exactly as given. A response that contains "expdate=" counts
    ''' as success, and the function then fills BaseFun, unlocks the UI and returns "ok". Any other
    ''' response is returned unchanged so the caller can show it.
    ''' </summary>
    Private Function checkhtmlogin(ByVal u As String, ByVal p As String, ByVal m As String, ByVal issave As String, ByVal autologin As String) As String
        Dim html As String = ""
        Dim url, errCode, msg As String
        url = BaseFun.chkloginUrl & "?s=2&u=" & System.Web.HttpUtility.UrlEncode(u, Encoding.GetEncoding("gb2312")) & "&p=" & p & "&m=" & m
        html = BaseFun.GetHttpPage(url, "gb2312", 10)
        If html.IndexOf("expdate=") >= 0 Then
            ' errCode is all the text after the first "&errcode=", so a successful response must
            ' contain that marker after "expdate=".
            errCode = Split(html, "&errcode=")(1)
            ' Codes 0 to 3 only show a warning box. The login still completes for every code, and
            ' an unknown code shows no box.
            Select Case errCode
                Case "0"
                    msg = "对不起，您的账户当天累积登录软件的次数超过了限制，暂时被屏蔽！"
                Case "1"
                    msg = "对不起，您的账户当天累积登录软件的次数超过了20次，达到30次将被屏蔽，请不要频繁登录软件！"
                Case "2"
                    msg = "对不起，您的账户当天累积登录软件的IP数超过了限制，暂时被屏蔽！"
                Case "3"
                    msg = "对不起，您的账户当天累积登录软件的IP超过了15个，达到25个将被屏蔽，请不要频繁换IP登录软件！"
                Case Else
                    msg = ""
            End Select
            If msg <> "" Then MsgBox(msg, MsgBoxStyle.Information, "提示")
            ' All five BaseFun settings are assigned before SetRegUser is called. expdate is the
            ' text between "expdate=" and the next "&", so "expdate=X&errcode=1" gives "X".
            BaseFun.setting_user = u
            BaseFun.setting_pass = p
            BaseFun.expdate = BaseFun.GetMemo(html, "expdate=", "&")
            BaseFun.setting_issave = issave
            BaseFun.setting_autologin = autologin
            BaseFun.SetRegUser()
            ' These lines unlock the toolbar and the tabs. lbluser gets the user name, which also
            ' clears the "-" lock that TabControl1 checks.
            ToolStrip1.Enabled = True
            TabControl1.Enabled = True
            GroupBox12.Visible = True
            lbluser.Text = u
            lbluser.Visible = True
            ' Setting lblver to a value other than "免费版" is what allows the export buttons to run.
            lblver.Text = "正式版"
            lblexp.Text = BaseFun.expdate
            文件FToolStripMenuItem.Visible = True
            Application.DoEvents()
            WebBrowser1.Navigate(BaseFun.chkloginUrl)
            Application.DoEvents()
            Return "ok"
        Else
            Return html
        End If
    End Function

    ''' <summary>
    ''' Returns False and shows a message as soon as any of t1 to t10, tCheck or tPr is alive.
    ''' Threads still Nothing are skipped. Returns True only when none of the twelve is alive. A
    ''' suspended thread still reports IsAlive, so a paused run also blocks.
    ''' </summary>
    Private Function CheckThread() As Boolean
        On Error Resume Next
        If t1 IsNot Nothing Then
            If t1.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If t2 IsNot Nothing Then
            If t2.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If t3 IsNot Nothing Then
            If t3.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If t4 IsNot Nothing Then
            If t4.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If t6 IsNot Nothing Then
            If t6.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If t5 IsNot Nothing Then
            If t5.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If t7 IsNot Nothing Then
            If t7.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If t8 IsNot Nothing Then
            If t8.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If t9 IsNot Nothing Then
            If t9.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If t10 IsNot Nothing Then
            If t10.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If tCheck IsNot Nothing Then
            If tCheck.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        If tPr IsNot Nothing Then
            If tPr.IsAlive Then
                MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示")
                CheckThread = False
                Exit Function
            End If
        End If
        ' This is reached only when no tracked thread is running.
        CheckThread = True
    End Function

    Private Sub 重复RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重复RToolStripMenuItem.Click
        About.ShowDialog()
    End Sub

    Private Sub 软件基本设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 软件基本设置ToolStripMenuItem.Click
        BaseSetting.ShowDialog()
    End Sub


    ''' <summary>
    ''' A paused run has status "已暂停", so it passes the text test. CheckThread still stops it,
    ''' because the suspended workers are alive.
    ''' </summary>
    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim rs As Boolean
        If status1.Text = "进行中..." Then MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        rs = CheckThread()
        If rs = True Then
            TabControl1.SelectedIndex = 1
        End If
    End Sub


#Region "第一区域-友链分析"

    ''' <summary>
    ''' The four handlers in this region share a pattern: refuse while a run is active, show tab 2
    ''' with the matching sub-tab, colour the matching TreeView2 node blue on white text, reset the
    ''' other three, and fill in the help text. A new node would need every handler updated.
    ''' </summary>
    Private Sub 百度指数查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 百度指数查询ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If CheckThread() = False Then
            Exit Sub
        End If
        TabControl1.SelectedIndex = 2
        TabControl3.SelectedIndex = 0

        ' The node index here matches the TabControl3 index set just above.
        TreeView2.Nodes(0).BackColor = Color.Blue
        TreeView2.Nodes(0).ForeColor = Color.White
        TreeView2.Nodes(1).BackColor = Color.White
        TreeView2.Nodes(1).ForeColor = Color.Black
        TreeView2.Nodes(2).BackColor = Color.White
        TreeView2.Nodes(2).ForeColor = Color.Black
        TreeView2.Nodes(3).BackColor = Color.White
        TreeView2.Nodes(3).ForeColor = Color.Black
        Label62.Text = "网站友链分析-功能介绍"

        txtHelp1.Text = "本功能可以根据您选择或输入的网址，快速分析基于该网址的所有友情链接的相关参数（pr,收录，是否正确做我站链接等）。"
    End Sub


    Private Sub 百度竞争度分析ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 百度竞争度分析ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If CheckThread() = False Then
            Exit Sub
        End If
        TabControl1.SelectedIndex = 2
        TabControl3.SelectedIndex = 1
        TreeView2.Nodes(1).BackColor = Color.Blue
        TreeView2.Nodes(1).ForeColor = Color.White
        TreeView2.Nodes(0).BackColor = Color.White
        TreeView2.Nodes(0).ForeColor = Color.Black
        TreeView2.Nodes(2).BackColor = Color.White
        TreeView2.Nodes(2).ForeColor = Color.Black
        TreeView2.Nodes(3).BackColor = Color.White
        TreeView2.Nodes(3).ForeColor = Color.Black
        Label62.Text = "网站外链分析-功能介绍"
        txtHelp1.Text = "本功能可以根据您选择或输入的网址、快速获取该网站的所有外链以及外链的相关信息，由于外链信息的获取是基于搜索引擎分析获得，因此可能存在一定的误差。"
    End Sub


    Private Sub 关键词排名查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关键词排名查询ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If CheckThread() = False Then
            Exit Sub
        End If
        TabControl1.SelectedIndex = 2
        TabControl3.SelectedIndex = 2
        TreeView2.Nodes(2).BackColor = Color.Blue
        TreeView2.Nodes(2).ForeColor = Color.White
        TreeView2.Nodes(0).BackColor = Color.White
        TreeView2.Nodes(0).ForeColor = Color.Black
        TreeView2.Nodes(1).BackColor = Color.White
        TreeView2.Nodes(1).ForeColor = Color.Black
        TreeView2.Nodes(3).BackColor = Color.White
        TreeView2.Nodes(3).ForeColor = Color.Black
        Label62.Text = "整站死链接检测-功能介绍"
        txtHelp1.Text = "本功能检测网站所有页面的链接有效性（死链接），支持多线程检测，效率较高。注意：检测深度越大，检测将越耗时。线程越大，速度将提升，同时会更加占用系统资源。"
    End Sub

  
    Private Sub 关键词对比分析ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关键词对比分析ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If CheckThread() = False Then
            Exit Sub
        End If
        TabControl1.SelectedIndex = 2
        TabControl3.SelectedIndex = 3
        TreeView2.Nodes(3).BackColor = Color.Blue
        TreeView2.Nodes(3).ForeColor = Color.White
        TreeView2.Nodes(0).BackColor = Color.White
        TreeView2.Nodes(0).ForeColor = Color.Black
        TreeView2.Nodes(1).BackColor = Color.White
        TreeView2.Nodes(1).ForeColor = Color.Black
        TreeView2.Nodes(2).BackColor = Color.White
        TreeView2.Nodes(2).ForeColor = Color.Black
        Label62.Text = "整站链接结构分析-功能介绍"
        txtHelp1.Text = "本功能检测网站所有页面的链接结构，并用树形目录显示，同时可以检测网站的死链接。注意，本查询效率较低，占资源且耗时，如果只希望检测死链接，请用[整站死链接检测]功能"
    End Sub

#End Region

    ''' <summary>
    ''' Same pattern for tab 3, with the two nodes of TreeView4.
    ''' </summary>
    Private Sub 数据库查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据库查询ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If CheckThread() = False Then
            Exit Sub
        End If
        TabControl1.SelectedIndex = 3
        TabControl4.SelectedIndex = 0

        TreeView4.Nodes(0).BackColor = Color.Blue
        TreeView4.Nodes(0).ForeColor = Color.White
        TreeView4.Nodes(1).BackColor = Color.White
        TreeView4.Nodes(1).ForeColor = Color.Black
        Label64.Text = "网站友链分析-功能介绍"
        TextBox28.Text = "本工具包含了共七大类涵盖中英文网站的共计一万多个可以获取外链的网站资源。站长们可以根据自己的网站特性，挑选合适的资源快速增加外链。特别提醒：此功能只是提供获取外链的资源的网址，并不提供针对这些网址的群发服务。"
    End Sub


    ''' <summary>
    ''' The handler only shows a notice and performs no backup.
    ''' </summary>
    Private Sub 数据库备份ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据库备份ToolStripMenuItem.Click
        MsgBox("本功能暂时失效，将在3.0正式版中推出。")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Exports are blocked while lblver reads "免费版". FileName is reset to "" before the dialog, so
    ''' an empty name afterwards means the user cancelled. The open prompt appears only when
    ''' ListviewToExcel reports True.
    ''' </summary>
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        Dim fname, eb, eb1, eb2 As String, HWND As IntPtr
        SaveFileDialog1.Filter = "Microsoft Excel (*.xls)|*.xls"
        ' Without this reset, a name left from an earlier export would survive a cancel, and the
        ' export would run anyway.
        SaveFileDialog1.FileName = ""

        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        fname = SaveFileDialog1.FileName
        If fname = "" Then Exit Sub
        If ListviewToExcel(ListView5, fname) = True Then
            If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                HWND = Me.Handle
                ' ShellExecute with "Open" opens the file in whatever program the shell associates
                ' with its extension.
                ShellExecute(HWND.ToInt32(), "Open", fname, "", "", 1)
            End If
        End If
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        Dim fname, eb, eb1, eb2 As String, HWND As IntPtr
        SaveFileDialog1.Filter = "HTML网页 (*.htm)|*.htm"
        SaveFileDialog1.FileName = ""

        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        fname = SaveFileDialog1.FileName
        If fname = "" Then Exit Sub
        ' The False argument goes with the HTML filter, and True with the text filter in the next
        ' handler. The return value is not checked here, so the open prompt follows every export.
        ListviewToHtml(ListView5, fname, False, 5)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            HWND = Me.Handle
            ShellExecute(HWND.ToInt32(), "Open", fname, "", "", 1)
        End If

    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        Dim fname, eb, eb1, eb2 As String, HWND As IntPtr
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        fname = SaveFileDialog1.FileName
        If fname = "" Then Exit Sub
        ' Same export of ListView5, with True for the plain-text form.
        ListviewToHtml(ListView5, fname, True, 5)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            HWND = Me.Handle
            ShellExecute(HWND.ToInt32(), "Open", fname, "", "", 1)
        End If

    End Sub
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        Dim fname, eb, eb1, eb2 As String
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        fname = SaveFileDialog1.FileName
        ' ListView8 is exported as text. This handler has no second empty-name check, so it relies
        ' on the check above.
        ListviewToHtml(ListView8, fname, True, 6)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ' The path is wrapped in quotes so that a path with spaces reaches notepad as one
            ' argument.
            Shell("notepad """ & fname & """", AppWinStyle.NormalFocus)
        End If

    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        Dim fname, eb, eb1, eb2 As String, HWND As IntPtr
        SaveFileDialog1.Filter = "HTML网页 (*.htm)|*.htm"
        SaveFileDialog1.FileName = ""

        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        fname = SaveFileDialog1.FileName
        ' Same as the ListView5 HTML export, but for ListView8.
        ListviewToHtml(ListView8, fname, False, 6)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            HWND = Me.Handle
            ShellExecute(HWND.ToInt32(), "Open", fname, "", "", 1)
        End If
    End Sub


    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        Dim fname As String, HWND As IntPtr
        SaveFileDialog1.Filter = "HTML网页 (*.htm)|*.htm"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        fname = SaveFileDialog1.FileName
        ' HTML export of ListView17, opened through the shell association.
        ListviewToHtml(ListView17, fname, False, 12)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            HWND = Me.Handle
            ShellExecute(HWND.ToInt32(), "Open", fname, "", "", 1)
        End If
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        Dim fname As String
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        fname = SaveFileDialog1.FileName
        ' Text export of ListView17, opened in notepad.
        ListviewToHtml(ListView17, fname, True, 12)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            Shell("notepad """ & fname & """", AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        Dim fname, eb, eb1, eb2 As String, HWND As IntPtr
        SaveFileDialog1.Filter = "Microsoft Excel (*.xls)|*.xls"
        SaveFileDialog1.FileName = ""

        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        fname = SaveFileDialog1.FileName
        ' Excel export of ListView8. The open prompt appears only when ListviewToExcel reports
        ' True.
        If ListviewToExcel(ListView8, fname) = True Then
            If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                HWND = Me.Handle
                ShellExecute(HWND.ToInt32(), "Open", fname, "", "", 1)
            End If
        End If
    End Sub

    Private Sub 帮助HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帮助HToolStripMenuItem.Click
        ' This menu item closes the main form.
        Me.Close()
    End Sub

    Private Sub Button98_MouseDown(sender As Object, e As MouseEventArgs) Handles Button98.MouseDown
        ' Each MouseDown records its list in lastexport before showing the one shared menu, so the
        ' value is already set when a menu item is clicked. e.Location is relative to the button,
        ' which is what Show(control, point) expects, so the menu opens at the cursor.
        lastexport = "listview20"
        ContextMenuStrip5.Show(Button98, e.Location)
    End Sub

    Private Sub Button1_MouseDown(sender As Object, e As MouseEventArgs) Handles Button1.MouseDown
        lastexport = "listview21"
        ContextMenuStrip5.Show(Button1, e.Location)
    End Sub

    Private Sub Button4_MouseDown(sender As Object, e As MouseEventArgs) Handles Button4.MouseDown
        lastexport = "listview1"
        ContextMenuStrip5.Show(Button4, e.Location)
    End Sub

    Private Sub Button57_MouseDown(sender As Object, e As MouseEventArgs) Handles Button57.MouseDown
        lastexport = "listview19"
        ContextMenuStrip5.Show(Button57, e.Location)
    End Sub

    Private Sub Button58_MouseDown(sender As Object, e As MouseEventArgs) Handles Button58.MouseDown
        lastexport = "listview18"
        ContextMenuStrip5.Show(Button58, e.Location)
    End Sub
 
    ''' <summary>
    ''' Fetches pages 1 to maxnum by replacing "[#]" in the URL template with the page number. With
    ''' maxnum = 3 it reads three pages. With maxnum &lt; 1 nothing is fetched, but the controls are
    ''' still re-enabled.
    ''' </summary>
    Public Sub GetChinaZ(ByVal chku As String)
        ' Fetches each page from 1 to maxnum and adds one row per listing. AbortRequested is
        ' checked before each page, so a stop takes effect between pages. An aborted run exits
        ' without calling SetLinkMarketOK, so this method leaves the controls as they are.
        On Error Resume Next

        Dim pagenum As Integer = 1
        Dim nku As String
        Dim splitstr As Object
        Dim k As Integer
        Dim h As Integer
        Dim chuang, liuliang, shoulu, renqi, pingfen, riqi, lianjie, qq As String
        For k = pagenum To maxnum
            If AbortRequested() Then Exit Sub
            ' "[#]" becomes the page number, so the template with k = 3 gives the URL for page 3.
            lianjie = chku.Replace("[#]", k)
            nku = BaseFun.GetHttpPage(lianjie, "utf-8", 10)
            ' The page is split on the cell marker that opens each listing, so every element after
            ' index 0 holds one listing's markup.
            splitstr = Split(nku, "width=""140"">")
            ' Index 0 is the text before the first listing marker, so listings start at 1. A page
            ' with no marker adds nothing.
            For h = 1 To UBound(splitstr)
                ' The row is built from chuang (the title attribute), liuliang, riqi (from the
                ' image name), renqi, shoulu, the date and pingfen, in that order, as list columns
                ' 0, 1 and 3 to 7.
                chuang = BaseFun.GetMemo(splitstr(h), "title=""", """")
                liuliang = BaseFun.GetMemo(splitstr(h), "/?wd=", """")
                shoulu = BaseFun.GetMemo(splitstr(h), "class=""lan"">", "<")
                ' Non-numeric counts are stored as "0" so the numeric column sort sees a number.
                If Not IsNumeric(shoulu) Then shoulu = "0"
                pingfen = BaseFun.GetMemo(splitstr(h), "Google收录：", "<")
                If Not IsNumeric(pingfen) Then pingfen = "0"
                renqi = BaseFun.GetMemo(splitstr(h), "td>Alexa排名：", "<")
                If Not IsNumeric(renqi) Then renqi = "0"
                ' The number is the text between "images/pr0" and ".gif" in the image name, e.g.
                ' "images/pr05.gif" gives "5".
                riqi = BaseFun.GetMemo(splitstr(h), "images/pr0", ".gif")
                If Not IsNumeric(riqi) Then riqi = "0"
                lianjie = BaseFun.GetMemo(splitstr(h), "lan"" title=""", """")
                ' lianjie is reused here for the listing date. It falls back to today when the
                ' text does not parse as a date, and is overwritten with the next page URL at the
                ' top of the outer loop.
                If Not IsDate(lianjie) Then lianjie = Date.Today
                ' The argument order is not the order in which the fields are read. riqi is v2 and
                ' goes to column 3, and the date is v5 and goes to column 6.
                SetLinkMarket(chuang, liuliang, riqi, renqi, shoulu, lianjie, pingfen, qq)
            Next h
        Next k
        SetLinkMarketOK()
    End Sub

    ''' <summary>
    ''' Same paging scheme as GetChinaZ, but pages are decoded as gb2312 and each listing row starts
    ''' at a "tr1" table row.
    ''' </summary>
    Public Sub GetIpLink(ByVal chku As String)
        ' Pages are fetched the same way as in GetChinaZ, but each listing starts at a "tr1" row
        ' and the three counts are taken by marker position.
        On Error Resume Next

        Dim pagenum As Integer = 1
        Dim nku As String
        Dim splitstr, split2 As Object
        Dim k As Integer
        Dim h As Integer
        Dim chuang, liuliang, shoulu, renqi, pingfen, riqi, lianjie, qq As String
        For k = pagenum To maxnum
            If AbortRequested() Then Exit Sub
            lianjie = chku.Replace("[#]", k)
            nku = BaseFun.GetHttpPage(lianjie, "gb2312", 10)
            ' Element 0 is the page head before the first listing row, so the loop below starts at
            ' 1.
            splitstr = Split(nku, "<tr class=""tr1"" id=""tr1")
            For h = 1 To UBound(splitstr)
                chuang = BaseFun.GetMemo(splitstr(h), "title=""", """")
                liuliang = BaseFun.GetMemo(splitstr(h), "green""  >", "<")
                ' The counts are taken from the text after the second, third and fourth `green"`
                ' markers in the row.
                split2 = Split(splitstr(h), "green""")
                ' Index 1 is the text after the first marker, so it is skipped. Indexes 2, 3 and 4
                ' each give the text between the next ">" and "<".
                shoulu = BaseFun.GetMemo(split2(2), ">", "<")
                pingfen = BaseFun.GetMemo(split2(3), ">", "<")
                renqi = BaseFun.GetMemo(split2(4), ">", "<")
                ' The rank is the text between "/pagerank" and ".gif", and is stored as "0" when
                ' that text is not a number.
                riqi = BaseFun.GetMemo(splitstr(h), "/pagerank", ".gif")
                If Not IsNumeric(riqi) Then riqi = "0"
                ' These listings carry no date, so "-" fills that column.
                lianjie = "-"
                ' The last column is filled from an alt attribute value that starts with "QQ:".
                qq = BaseFun.GetMemo(splitstr(h), "alt=""QQ:", """")
                SetLinkMarket(chuang, liuliang, riqi, renqi, shoulu, lianjie, pingfen, qq)
            Next h
        Next k
        SetLinkMarketOK()
    End Sub
    ''' <summary>
    ''' Runs once after all pages are scraped and re-enables the search button and options, on the
    ''' UI thread.
    ''' </summary>
    Private Sub SetLinkMarketOK()
        ' A call from the worker is marshalled to the UI thread. Invoke waits until it has run, so
        ' the controls are enabled before the scraping thread ends.
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate0(AddressOf SetLinkMarketOK)
            Invoke(d, String.Empty, String.Empty)
        Else
            Button23.Text = "开始搜索"
            Button23.Enabled = True
            GroupBox10.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Builds one ListView11 row. The columns are v0, v1, a fixed "0", then v2 to v7, so list
    ''' column n+1 holds argument vn for n ≥ 2. The column-click sort types below depend on this
    ''' layout.
    ''' </summary>
    Private Sub SetLinkMarket(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String, ByVal v7 As String)
        On Error Resume Next
        ' Called from the scraping thread, so the call is re-run on the UI thread with the
        ' matching eight-string delegate.
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate6(AddressOf SetLinkMarket)
            ' Invoke is synchronous, so every row is added before the worker reads the next
            ' listing, and the rows appear in scrape order.
            Invoke(d, v0, v1, v2, v3, v4, v5, v6, v7)
        Else
            ListView11.Items.Add(v0)
            ' Items.Count - 1 is the row just added. No other row can be added in between, because
            ' this branch runs only on the UI thread.
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(v1)
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add("0")
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(v2)
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(v3)
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(v4)
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(v5)
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(v6)
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(v7)
        End If
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets the status and controls reset even if the worker thread was never
    ''' started or is Nothing.
    ''' </summary>
    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        On Error Resume Next
        status1.Text = "就绪"
        ' Unlike SetLinkMarketOK, this handler leaves GroupBox10 and the Button23 caption as they
        ' are. It re-enables ListView9, which the end of a normal run does not.
        tCheck.Abort()
        ListView9.Enabled = True
        Button23.Enabled = True
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        ' Select-all for ListView11 goes through the same BaseFun helper as the one for ListView7,
        ' with the button passed in.
        BaseFun.SelectAll(Button51, ListView7)
    End Sub

    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        BaseFun.DelListDb(ListView7, "")
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        BaseFun.SelectAll(Button63, ListView11)
    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        BaseFun.DelListDb(ListView11, "")
    End Sub

    ''' <summary>
    ''' Pages are fetched as in the other scrapers. Each listing is cut into class="green" segments
    ''' and "&lt;td" cells. The row is built from the name, the link text between "/jh/" and
    ''' ".html", the rank, cell values and the uin, which fill columns 0, 1 and 3 to 8.
    ''' </summary>
    Public Sub GetGo9Go(ByVal chku As String)
        Dim allPageMemo
        Dim i, ii As Integer
        Dim urlstr As String
        Dim temppagerank, tempWzName, tempWzLink, tempAlexa, tempJh As String
        Dim tempallpage, summary
        Dim tempresult, tempUin As String
        On Error Resume Next
        ' Pages 1 to maxnum are fetched. "[#]" in chku becomes the page number, so "list_[#].html" on
        ' page 3 becomes "list_3.html".
        For i = 1 To maxnum
            If AbortRequested() Then Exit Sub
            ' tempresult first holds the page URL. Later in each listing it is overwritten with a
            ' cell value, which is safe because the URL is rebuilt for every page.
            tempresult = chku.Replace("[#]", CStr(i))
            temppagerank = GetHttpPage(tempresult, "gb2312", 10)
            ' Element 0 is the text before the first listing marker, so the loop below starts at 1.
            allPageMemo = Split(temppagerank, "<td width=""140""><a")
            For ii = 1 To UBound(allPageMemo)
                tempWzName = GetMemo(allPageMemo(ii), "title=""", """")
                tempWzLink = GetMemo(allPageMemo(ii), "/jh/", ".html")
                ' Element 0 is the text before the first green marker. Indexes 1, 2 and 3 give the
                ' next three values, each taken between ">" and "<".
                tempallpage = Split(allPageMemo(ii), "class=""green")
                tempJh = GetMemo(tempallpage(1), ">", "<")
                tempAlexa = GetMemo(tempallpage(2), ">", "<")
                urlstr = GetMemo(tempallpage(3), ">", "<")
                ' temppagerank is reused: it first held the page HTML and now holds the rank taken from
                ' the image name.
                temppagerank = GetMemo(allPageMemo(ii), "images/pagerank", ".gif")
                ' The listing marker has already used up the first "<td", so element k (k ≥ 1) is
                ' the row's cell k + 1. summary(4) is the fifth cell and summary(7) the eighth.
                summary = Split(allPageMemo(ii), "<td")
                tempresult = GetMemo(summary(4), ">", "<")
                urlstr = GetMemo(summary(7), ">", "<")
                ' The uin is the text between "&uin=" and the next "&". It fills the last column.
                tempUin = GetMemo(allPageMemo(ii), "&uin=", "&")
                ' On Error Resume Next skips failing lookups. If a row's markup is short, values kept from
                ' an earlier row can be passed on.
                SetLinkMarket(tempWzName, tempWzLink, temppagerank, urlstr, tempJh, tempresult, tempAlexa, tempUin)
            Next
        Next
        ' Called once, after all pages have been processed.
        SetLinkMarketOK()
    End Sub

    ''' <summary>
    ''' Each listing starts at "display.php?id=", so element 0 (the page head) is skipped. The link
    ''' is the quoted text between "('" and "')". Every count that does not parse becomes "0", and
    ''' the row gets rank, tempAlexa, tempJh, the date and tempresult in columns 3 to 7. That column
    ''' order differs from the other sources.
    ''' </summary>
    Public Sub GetZzZhu(ByVal chku As String)
        Dim allPageMemo
        Dim i, ii As Integer
        Dim urlstr As String
        Dim temppagerank, tempWzName, tempWzLink, tempAlexa, tempJh As String
        Dim tempresult, tempUin As String
        On Error Resume Next
        For i = 1 To maxnum
            If AbortRequested() Then Exit Sub
            tempresult = chku.Replace("[#]", CStr(i))
            ' temppagerank holds the page HTML until it is reused for the rank inside the loop.
            temppagerank = GetHttpPage(tempresult, "gb2312", 10)
            allPageMemo = Split(temppagerank, "display.php?id=")
            For ii = 1 To UBound(allPageMemo)
                tempWzName = GetMemo(allPageMemo(ii), "title=""", """")
                tempWzLink = GetMemo(allPageMemo(ii), "('", "')")
                tempJh = GetMemo(allPageMemo(ii), "百度详细收录"" class=""green"">", "<")
                ' Counts that are not numeric are stored as "0".
                If Not IsNumeric(tempJh) Then
                    tempJh = "0"
                End If
                tempresult = GetMemo(allPageMemo(ii), "GOOGLE详细收录""  class=""green"">", "<")
                If Not IsNumeric(tempresult) Then
                    tempresult = "0"
                End If
                tempAlexa = GetMemo(allPageMemo(ii), "greenalexa"">", "<")
                If Not IsNumeric(tempAlexa) Then
                    tempAlexa = "0"
                End If
                temppagerank = GetMemo(allPageMemo(ii), "pagerank", ".gif")
                If Not IsNumeric(temppagerank) Then
                    temppagerank = "0"
                End If
                urlstr = GetMemo(allPageMemo(ii), "百度快照"" class=""green"">", "<")
                ' A snapshot date that cannot be parsed falls back to today's date.
                If Not IsDate(urlstr) Then
                    ' CStr formats today's date in the current culture, so this column's text
                    ' depends on the system's regional settings.
                    urlstr = CStr(Date.Today)
                End If
                tempUin = GetMemo(allPageMemo(ii), "uin=", "&")

                SetLinkMarket(tempWzName, tempWzLink, temppagerank, tempAlexa, tempJh, urlstr, tempresult, tempUin)
            Next
        Next
        ' Like the other scrapers, this is reached only when all pages ran without an abort
        ' request.
        SetLinkMarketOK()
    End Sub

End Class
End Namespace
