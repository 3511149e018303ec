' Sets up and runs the main window of a keyword tool. On load it connects through BaseFun, fills
' the filter combo boxes, builds a two-level category tree and resets three filter forms. It then
' calls BaseFun.InitSoft and InitReg, and only after that builds the window and tray titles from
' BaseFun values. Last, it starts CheckUpdate on a worker thread, which compares a remote version
' number with BaseFun.ver and can launch an updater. The closing handler asks for confirmation and
' refuses to close while status1 shows the in-progress text. The resize handler keeps the tab
' control and browser sized to the form.
Imports System.IO.File
Imports ADODB
Imports System.Management
Imports System.Threading
Imports System.Web
Imports System.Data.SqlClient

Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography


Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control fields declared WithEvents, so Handles clauses can attach event handlers to these
    ''' list views, headers, buttons and text boxes.
    ''' </summary>
    Friend WithEvents ColumnHeader74 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader75 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader76 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader77 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader78 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader87 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents ListView8 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView26 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader84 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader85 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader86 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader88 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtLastKey As System.Windows.Forms.TextBox

    Private WithEvents msdoc As HtmlDocument


    ''' <summary>
    ''' On Error Resume Next skips any statement that throws and carries on with the next one. A
    ''' failed connection or a bad control setting therefore never stops the rest of the setup.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        TabControl1.Location = New Point(2, 26)
        WebBrowser1.ScriptErrorsSuppressed = False
        TabControl1.SelectedIndex = 0


        BaseFun.GetConnected()

        ' Each text-match combo box offers "contains" and "does not contain" and starts on
        ' "contains". Each numeric combo box offers >, < and = and starts on >.
        ComboBox3.Items.Add("包含")
        ComboBox3.Items.Add("不包含")
        ComboBox3.SelectedIndex = 0


        ComboBox4.Items.Add(">")
        ComboBox4.Items.Add("<")
        ComboBox4.Items.Add("=")
        ComboBox4.SelectedIndex = 0

        ComboBox5.Items.Add(">")
        ComboBox5.Items.Add("<")
        ComboBox5.Items.Add("=")
        ComboBox5.SelectedIndex = 0

        ComboBox6.Items.Add(">")
        ComboBox6.Items.Add("<")
        ComboBox6.Items.Add("=")
        ComboBox6.SelectedIndex = 0

        ComboBox7.Items.Add(">")
        ComboBox7.Items.Add("<")
        ComboBox7.Items.Add("=")
        ComboBox7.SelectedIndex = 0

        ' Output format choice: Txt, Html, Excel or no saving. Index 0 makes Txt the default.
        ComboBox1.Items.Add("Txt")
        ComboBox1.Items.Add("Html")
        ComboBox1.Items.Add("Excel")
        ComboBox1.Items.Add("不保存")
        ComboBox1.SelectedIndex = 0


        ' Count choices are stored as strings and default to "10", the first entry.
        ComboBox8.Items.Add("10")
        ComboBox8.Items.Add("50")
        ComboBox8.Items.Add("100")
        ComboBox8.Items.Add("200")
        ComboBox8.Items.Add("500")
        ComboBox8.SelectedIndex = 0

        ComboBox16.Items.Add("包含")
        ComboBox16.Items.Add("不包含")
        ComboBox16.SelectedIndex = 0


        ComboBox15.Items.Add(">")
        ComboBox15.Items.Add("<")
        ComboBox15.Items.Add("=")
        ComboBox15.SelectedIndex = 0

        ComboBox14.Items.Add(">")
        ComboBox14.Items.Add("<")
        ComboBox14.Items.Add("=")
        ComboBox14.SelectedIndex = 0

        ComboBox13.Items.Add(">")
        ComboBox13.Items.Add("<")
        ComboBox13.Items.Add("=")
        ComboBox13.SelectedIndex = 0

        ComboBox12.Items.Add(">")
        ComboBox12.Items.Add("<")
        ComboBox12.Items.Add("=")
        ComboBox12.SelectedIndex = 0


        ComboBox35.Items.Add("包含")
        ComboBox35.Items.Add("不包含")
        ComboBox35.SelectedIndex = 0


        ComboBox34.Items.Add(">")
        ComboBox34.Items.Add("<")
        ComboBox34.Items.Add("=")
        ComboBox34.SelectedIndex = 0

        ComboBox32.Items.Add(">")
        ComboBox32.Items.Add("<")
        ComboBox32.Items.Add("=")
        ComboBox32.SelectedIndex = 0


        ComboBox33.Items.Add(">")
        ComboBox33.Items.Add("<")
        ComboBox33.Items.Add("=")
        ComboBox33.SelectedIndex = 0

        ComboBox31.Items.Add(">")
        ComboBox31.Items.Add("<")
        ComboBox31.Items.Add("=")
        ComboBox31.SelectedIndex = 0

        '初始化最新热点
        TabControl2.SelectedIndex = 2
        ' Top-level nodes get string keys node1 to node11, and the child blocks below look their
        ' parents up by these keys. Renaming a key here would make TreeView3.Nodes("nodeN") return
        ' Nothing for its children. Each node uses image 0 and selected image 1.
        TreeView3.Nodes.Add("node1", "综合", 0, 1)
        TreeView3.Nodes.Add("node2", "事件", 0, 1)
        TreeView3.Nodes.Add("node3", "人物", 0, 1)
        TreeView3.Nodes.Add("node4", "娱乐", 0, 1)
        TreeView3.Nodes.Add("node5", "生活", 0, 1)
        TreeView3.Nodes.Add("node6", "汽车", 0, 1)
        TreeView3.Nodes.Add("node7", "游戏", 0, 1)
        TreeView3.Nodes.Add("node8", "电脑", 0, 1)
        TreeView3.Nodes.Add("node9", "教育", 0, 1)
        TreeView3.Nodes.Add("node10", "金融", 0, 1)
        TreeView3.Nodes.Add("node11", "手机", 0, 1)

        '第一层1-1 1-2 1-3 1-4
        TreeView3.Nodes("node1").Nodes.Add("node1-1", "实时热点", 0, 1)
        TreeView3.Nodes("node1").Nodes.Add("node1-2", "七日关注", 0, 1)
        TreeView3.Nodes("node1").Nodes.Add("node1-3", "热门搜索", 0, 1)
        TreeView3.Nodes("node1").Nodes.Add("node1-4", "世说新词", 0, 1)
        ' Only the first two categories are expanded at start. The other parents stay collapsed.
        TreeView3.Nodes("node1").Expand()


        '第二层分类
        TreeView3.Nodes("node2").Nodes.Add("node2-1", "最近", 0, 1)
        TreeView3.Nodes("node2").Nodes.Add("node2-2", "上周", 0, 1)
        TreeView3.Nodes("node2").Nodes.Add("node2-3", "上月", 0, 1)
        TreeView3.Nodes("node2").Expand()
        '第三层分类
        TreeView3.Nodes("node3").Nodes.Add("node3-1", "热点人物", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-2", "美女", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-3", "帅哥", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-4", "女明星", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-5", "男明星", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-5", "女歌手", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-7", "男歌手", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-8", "互联网人物", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-9", "体坛人物", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-10", "政坛人物", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-11", "历史人物", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-12", "财经人物", 0, 1)
        TreeView3.Nodes("node3").Nodes.Add("node3-13", "富豪", 0, 1)
        '第四层娱乐
        TreeView3.Nodes("node4").Nodes.Add("node4-1", "快乐男声", 0, 1)
        TreeView3.Nodes("node4").Nodes.Add("node4-2", "电影", 0, 1)
        TreeView3.Nodes("node4").Nodes.Add("node4-3", "电视剧", 0, 1)
        TreeView3.Nodes("node4").Nodes.Add("node4-4", "综艺", 0, 1)
        TreeView3.Nodes("node4").Nodes.Add("node4-5", "体育热点", 0, 1)
        TreeView3.Nodes("node4").Nodes.Add("node4-6", "动漫卡通", 0, 1)
        TreeView3.Nodes("node4").Nodes.Add("node4-8", "小说", 0, 1)
        TreeView3.Nodes("node4").Nodes.Add("node4-9", "书籍", 0, 1)

        '第五层生活
        TreeView3.Nodes("node5").Nodes.Add("node5-1", "风景名胜", 0, 1)
        TreeView3.Nodes("node5").Nodes.Add("node5-2", "宠物", 0, 1)
        TreeView3.Nodes("node5").Nodes.Add("node5-3", "数码产品", 0, 1)
        TreeView3.Nodes("node5").Nodes.Add("node5-4", "房地产", 0, 1)
        TreeView3.Nodes("node5").Nodes.Add("node5-5", "化妆品品牌", 0, 1)
        TreeView3.Nodes("node5").Nodes.Add("node5-6", "高校", 0, 1)
        TreeView3.Nodes("node5").Nodes.Add("node5-7", "软件", 0, 1)
        TreeView3.Nodes("node5").Nodes.Add("node5-8", "服饰品牌", 0, 1)
        TreeView3.Nodes("node5").Nodes.Add("node5-9", "运动服饰品牌", 0, 1)
        '第6层 汽车
        TreeView3.Nodes("node6").Nodes.Add("node6-1", "微型车", 0, 1)
        TreeView3.Nodes("node6").Nodes.Add("node6-2", "小型车", 0, 1)
        TreeView3.Nodes("node6").Nodes.Add("node6-3", "紧凑型车", 0, 1)
        TreeView3.Nodes("node6").Nodes.Add("node6-4", "中级车", 0, 1)
        TreeView3.Nodes("node6").Nodes.Add("node6-5", "中高级车", 0, 1)
        TreeView3.Nodes("node6").Nodes.Add("node6-6", "豪华车", 0, 1)
        TreeView3.Nodes("node6").Nodes.Add("node6-7", "SUV", 0, 1)
        TreeView3.Nodes("node6").Nodes.Add("node6-8", "MPV", 0, 1)
        TreeView3.Nodes("node6").Nodes.Add("node6-9", "跑车", 0, 1)
        TreeView3.Nodes("node6").Nodes.Add("node6-10", "汽车品牌", 0, 1)

        '第7层 游戏
        TreeView3.Nodes("node7").Nodes.Add("node7-1", "网游", 0, 1)
        TreeView3.Nodes("node7").Nodes.Add("node7-2", "网页游戏", 0, 1)
        TreeView3.Nodes("node7").Nodes.Add("node7-3", "休闲游戏", 0, 1)
        TreeView3.Nodes("node7").Nodes.Add("node7-4", "魔幻RPG", 0, 1)
        TreeView3.Nodes("node7").Nodes.Add("node7-5", "武侠RPG", 0, 1)
        TreeView3.Nodes("node7").Nodes.Add("node7-6", "神话RPG", 0, 1)
        TreeView3.Nodes("node7").Nodes.Add("node7-7", "历史RPG", 0, 1)
        TreeView3.Nodes("node7").Nodes.Add("node7-8", "科幻RPG", 0, 1)
        TreeView3.Nodes("node7").Nodes.Add("node7-9", "网游运营商", 0, 1)
        TreeView3.Nodes("node7").Nodes.Add("node7-10", "网页游戏平台", 0, 1)

        '第8层 电脑
        TreeView3.Nodes("node8").Nodes.Add("node8-1", "PC品牌", 0, 1)
        TreeView3.Nodes("node8").Nodes.Add("node8-2", "笔记本品牌", 0, 1)
        TreeView3.Nodes("node8").Nodes.Add("node8-3", "台式机品牌", 0, 1)
        TreeView3.Nodes("node8").Nodes.Add("node8-4", "台式机产品", 0, 1)
        '第9层 教育
        TreeView3.Nodes("node9").Nodes.Add("node9-1", "语言培训", 0, 1)
        TreeView3.Nodes("node9").Nodes.Add("node9-2", "英语培训", 0, 1)
        TreeView3.Nodes("node9").Nodes.Add("node9-3", "职业培训", 0, 1)
        TreeView3.Nodes("node9").Nodes.Add("node9-4", "基础教育", 0, 1)
        TreeView3.Nodes("node9").Nodes.Add("node9-5", "留学机构", 0, 1)

        '第10层 金融
        TreeView3.Nodes("node10").Nodes.Add("node10-1", "中资银行", 0, 1)
        TreeView3.Nodes("node10").Nodes.Add("node10-2", "外资银行", 0, 1)
        TreeView3.Nodes("node10").Nodes.Add("node10-3", "基金公司", 0, 1)
        TreeView3.Nodes("node10").Nodes.Add("node10-4", "开放式基金", 0, 1)
        TreeView3.Nodes("node10").Nodes.Add("node10-5", "封闭式基金", 0, 1)
        '第11层 手机
        TreeView3.Nodes("node11").Nodes.Add("node11-1", "手机品牌", 0, 1)
        TreeView3.Nodes("node11").Nodes.Add("node11-2", "手机产品", 0, 1)
        TreeView3.Nodes("node11").Nodes.Add("node11-3", "滑盖手机", 0, 1)
        TreeView3.Nodes("node11").Nodes.Add("node11-4", "翻盖手机", 0, 1)
        TreeView3.Nodes("node11").Nodes.Add("node11-5", "直板手机", 0, 1)
        TreeView3.Nodes("node11").Nodes.Add("node11-6", "诺基亚手机", 0, 1)
        TreeView3.Nodes("node11").Nodes.Add("node11-7", "三星手机", 0, 1)

        '初始化过滤器
        FrmFilter0.ComboBox1.SelectedIndex = 0
        FrmFilter0.ComboBox2.SelectedIndex = 0

        FrmFilter1.ComboBox1.SelectedIndex = 0
        FrmFilter1.ComboBox2.SelectedIndex = 0

        FrmFilter2.ComboBox1.SelectedIndex = 0
        FrmFilter2.ComboBox2.SelectedIndex = 0

        '加载
        BaseFun.InitSoft()
        BaseFun.InitReg()

        '设置软件标题
        NotifyIcon1.Text = BaseFun.SoftName & BaseFun.BaseName & "V" & BaseFun.ver & "_免费版"
        Me.Text = BaseFun.SoftName & BaseFun.BaseName & " V" & BaseFun.ver & "_免费版"

        ' The buy label appears only when Softqq is non-empty, and the value is appended to the
        ' label's existing text.
        If BaseFun.Softqq <> "" Then
            buyqq.Visible = True
            buyqq.Text = buyqq.Text + BaseFun.Softqq

        Else
            buyqq.Visible = False
        End If

        ' An empty TextBox9 is filled with the program's startup folder.
        If TextBox9.Text = "" Then
            TextBox9.Text = Application.StartupPath
        End If

        ' Clears slots 0 to 2 of the four BaseKws arrays, so each array must have at least three
        ' elements.
        For i = 0 To 2
            BaseKws.aa(i) = ""
            BaseKws.bb(i) = ""
            BaseKws.cc(i) = ""
            BaseKws.oldkw(i) = ""
        Next

        ' isload is set only after all controls above have been filled.
        isload = True


        WebBrowser1.Navigate(BaseFun.IntroUrl)
        ' When the program is started with any command-line argument, it runs in a reduced mode.
        ' The tray icon, print item and About item are hidden, the title is replaced, and the
        ' second tab is selected.
        If My.Application.CommandLineArgs.Count > 0 Then
            NotifyIcon1.Visible = False

            ' The title suffix depends on whether SoftName equals one fixed name.
            If BaseFun.SoftName = "亿奇SEO工具" Then

                Me.Text = "关键词优化工具 - " + BaseFun.SoftName
            Else
                Me.Text = "关键词优化工具 - " + BaseFun.SoftName + "SEO建设者"
            End If

            打印PToolStripMenuItem.Visible = False
            AboutSoft.Visible = False
            TabControl1.SelectedIndex = 1

        End If
        ' DoEvents processes the queued window messages before the update-check thread is created.
        My.Application.DoEvents()

        ' CheckUpdate runs off the UI thread, so the HTTP request does not block loading.
        Dim ThreadChk As New Thread(AddressOf CheckUpdate)
        ThreadChk.Start()

    End Sub
    ''' <summary>
    ''' Runs on the worker thread started by MainForm_Load. It stores the remote version in
    ''' BaseFun.remotever and offers an upgrade only when that value is numeric and larger than the
    ''' local one. With On Error Resume Next, a failed request or parse simply leads to no prompt.
    ''' </summary>
    Private Sub CheckUpdate()
        On Error Resume Next
        Dim remoteurl As String
        ' An empty SoftKey uses the shared version page. Otherwise the key becomes an extra path
        ' segment, giving each key its own version page.
        If BaseFun.SoftKey = "" Then

            remoteurl = "http://update.example/baidukey/ver.htm"
        Else
            remoteurl = "http://update.example/baidukey/" + BaseFun.SoftKey + "/ver.htm"

        End If

        Dim Page As String
        Page = BaseFun.GetHttpPage(remoteurl, "gb2312", 0)
        ' The version is the text that GetMemo returns for the two markers: the start of a
        ' name="ver" value attribute and the closing quote.
        BaseFun.remotever = BaseFun.GetMemo(Page, "name=""ver"" value=""", """")
        ' The IsNumeric check keeps CDbl from getting empty or non-numeric text. Versions compare
        ' as numbers, so remote "1.5" beats local "1.4". Because of this, "1.10" counts as 1.1 and
        ' is lower than "1.5".
        If IsNumeric(BaseFun.remotever) Then
            If CDbl(BaseFun.remotever) > CDbl(BaseFun.ver) Then
                If (MsgBox("发现新版本可用，是否现在升级？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes) Then
                    ' Shell starts update.exe from the startup folder, and End stops this process
                    ' at once without running any more form code.
                    Shell(Application.StartupPath + "\update.exe", AppWinStyle.NormalFocus) '升级
                    End
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Cancel at the first prompt keeps the form open. OK still keeps it open if status1 shows the
    ''' in-progress text, so the user must stop the running task first. Only then is the form
    ''' disposed.
    ''' </summary>
    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MessageBox.Show("您确定要退出系统吗！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            If (status1.Text = "进行中...") Then
                MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示")
                e.Cancel = True
            Else
                Me.Dispose()
            End If
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Sizes follow the form's outer size. For an 800 by 600 form, TabControl1 becomes 790 by 580
    ''' and WebBrowser1 520 high.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        TabControl1.Width = Me.Width - 10
        TabControl1.Height = Me.Height - 20
        WebBrowser1.Height = Me.Height - 80

        ' GroupBox2 stays 30 pixels from the form's right edge, whatever its own width is.
        GroupBox2.Left = Me.Width - GroupBox2.Width - 30
    End Sub

End Class
End Namespace
