Imports System.Net.Mail
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Threading
Imports System.Text
Imports System.Drawing


Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        On Error Resume Next
        If ListView9.SelectedItems.Count = 0 Then MsgBox("请至少选择一个数据源！", MsgBoxStyle.Information, "提示") : Exit Sub
        ListView9.Enabled = False
        ListView11.Items.Clear()
        Button23.Enabled = False
        GroupBox10.Enabled = False
        status1.Text = "进行中..."
        Dim url As String
        Select Case ListView9.SelectedItems(0).Index
            Case 0
                Select Case ComboBox13.SelectedIndex
                    Case 0
                        maxnum = 400
                        url = "http://www.384.cc/jiaohuan.asp?p=[#]"
                    Case 1
                        maxnum = 22
                        url = "http://www.384.cc/chushou.asp?p=[#]"
                    Case Else
                        maxnum = 7
                        url = "http://www.384.cc/goumai.asp?p=[#]"
                End Select
                tCheck = New Thread(AddressOf aw)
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
                tCheck = New Thread(AddressOf ax)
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
                tCheck = New Thread(AddressOf ay)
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
                tCheck = New Thread(AddressOf az)
                tCheck.Start(url)
        End Select
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        On Error Resume Next
        If lbluser.Text = "-" Then
            TabControl1.SelectedIndex = 0
        End If
        If TabControl1.SelectedIndex = 2 Then
            Dim rd As OleDbDataReader
            Dim sql As String = "select url from website order by id"
            rd = DbFun.db_record(sql)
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
        End If
    End Sub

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
                msdoc.GetElementById("infotxt").Style = "display:block"
                Application.DoEvents()
                BaseFun.checksqllogin(user, pass, machineCode, saveFlag, autoFlag)
                msdoc.GetElementById("infotxt").Style = "display:none"
            End If
        End If
    End Sub

    Private Function checkhtmlogin(ByVal u As String, ByVal p As String, ByVal m As String, ByVal issave As String, ByVal autologin As String) As String
        Dim html As String = ""
        Dim url, errCode, msg As String
        url = BaseFun.chkloginUrl & "?s=2&u=" & System.Web.HttpUtility.UrlEncode(u, Encoding.GetEncoding("gb2312")) & "&p=" & p & "&m=" & m
        html = BaseFun.GetHttpPage(url, "gb2312", 10)
        If html.IndexOf("expdate=") >= 0 Then
            errCode = Split(html, "&errcode=")(1)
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
            BaseFun.setting_user = u
            BaseFun.setting_pass = p
            BaseFun.expdate = BaseFun.GetMemo(html, "expdate=", "&")
            BaseFun.setting_issave = issave
            BaseFun.setting_autologin = autologin
            BaseFun.SetRegUser()
            ToolStrip1.Enabled = True
            TabControl1.Enabled = True
            GroupBox12.Visible = True
            lbluser.Text = u
            lbluser.Visible = True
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
        CheckThread = True
    End Function

    Private Sub 重复RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重复RToolStripMenuItem.Click
        About.ShowDialog()
    End Sub

    Private Sub 软件基本设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 软件基本设置ToolStripMenuItem.Click
        BaseSetting.ShowDialog()
    End Sub


    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim rs As Boolean
        If status1.Text = "进行中..." Then MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        rs = CheckThread()
        If rs = True Then
            TabControl1.SelectedIndex = 1
        End If
    End Sub


#Region "第一区域-友链分析"

    Private Sub 百度指数查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 百度指数查询ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If CheckThread() = False Then
            Exit Sub
        End If
        TabControl1.SelectedIndex = 2
        TabControl3.SelectedIndex = 0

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


    Private Sub 数据库备份ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据库备份ToolStripMenuItem.Click
        MsgBox("本功能暂时失效，将在3.0正式版中推出。")
        Exit Sub

    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        Dim fname, eb, eb1, eb2 As String, HWND As IntPtr
        SaveFileDialog1.Filter = "Microsoft Excel (*.xls)|*.xls"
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
                ShellExecute(HWND.ToInt32(), "Open", fname, "", "", 1)
            End If
        End If
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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
        ListviewToHtml(ListView5, fname, False, 5)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            HWND = Me.Handle
            ShellExecute(HWND.ToInt32(), "Open", fname, "", "", 1)
        End If

    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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
        ListviewToHtml(ListView8, fname, True, 6)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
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
        ListviewToHtml(ListView8, fname, False, 6)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            HWND = Me.Handle
            ShellExecute(HWND.ToInt32(), "Open", fname, "", "", 1)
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
        If ListviewToExcel(ListView8, fname) = True Then
            If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                HWND = Me.Handle
                ShellExecute(HWND.ToInt32(), "Open", fname, "", "", 1)
            End If
        End If
    End Sub

    Private Sub 帮助HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帮助HToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Button98_MouseDown(sender As Object, e As MouseEventArgs) Handles Button98.MouseDown
        lastexport = "listview20"
        ContextMenuStrip5.Show(Button98, e.Location)
    End Sub

    Private Sub Button1_MouseDown(sender As Object, e As MouseEventArgs)
        lastexport = "listview21"
        ContextMenuStrip5.Show(Button1, e.Location)
    End Sub

    Private Sub Button4_MouseDown(sender As Object, e As MouseEventArgs)
        lastexport = "listview1"
        ContextMenuStrip5.Show(Button4, e.Location)
    End Sub

    Private Sub Button57_MouseDown(sender As Object, e As MouseEventArgs)
        lastexport = "listview19"
        ContextMenuStrip5.Show(Button57, e.Location)
    End Sub

    Private Sub Button58_MouseDown(sender As Object, e As MouseEventArgs)
        lastexport = "listview18"
        ContextMenuStrip5.Show(Button58, e.Location)
    End Sub
 
End Class
End Namespace
