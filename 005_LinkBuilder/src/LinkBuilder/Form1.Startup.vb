' Drives the main form's startup, navigation and shutdown, plus a group of link-string helpers.
' The load handler connects to the database, builds the keyword-class tree recursively from the
' siteclass table, sets default combo selections and seeds a fixed category list, then loads the
' login page and requests a version page for the update check. Tab-switching handlers share one
' rule: nothing changes while status1 shows the in-progress text, and nothing changes unless
' CheckThread returns True, so a running job is never left on a hidden tab. Closing asks for
' confirmation and ends the process only when no operation is running. The region helpers resolve
' links relative to a page address, decide whether a link is filtered, and search tree nodes and
' combo items for duplicates.
Imports System.Threading
Imports System.Web
Imports LinkBuilder.LinkBase
Imports System.Windows.Forms
Imports Microsoft.Win32


Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader63 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader79 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 软件桌面ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip6 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents ListView16 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader80 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader81 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader82 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader83 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader89 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader90 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader96 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader97 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader112 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox22 As System.Windows.Forms.ComboBox
    Friend WithEvents ListView17 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader113 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader119 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader121 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser

    Private WithEvents msdoc As HtmlDocument      'HTML文档对象
    ''' <summary>
    ''' When True, checkurl also compares links against the last two dot-separated labels of the
    ''' page's host, so other subdomains of the same site count as matches.
    ''' </summary>
    Private chkdomain As Boolean


    ''' <summary>
    ''' Picks the TabControl3 page for the clicked node index and shows that feature's title and
    ''' help text. It then resets the other nodes to white on black so the clicked node is the only
    ''' one that can keep any highlight. Indexes outside 0 to 3 do nothing, and On Error Resume Next
    ''' lets any failing line be skipped without stopping the handler.
    ''' </summary>
    Private Sub TreeView2_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseClick
        On Error Resume Next
        ' A status text equal to the in-progress marker means a job is running, and changing the
        ' page would hide it.
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If CheckThread() = True Then

            Select Case e.Node.Index
                Case 0
                    TabControl3.SelectedIndex = 0
                    Label62.Text = "网站友链分析-功能介绍"
                    txtHelp1.Text = "本功能可以根据您选择或输入的网址，快速分析基于该网址的所有友情链接的相关参数（pr,收录，是否正确做我站链接等）。"
                    TreeView2.Nodes(1).BackColor = Color.White
                    TreeView2.Nodes(2).BackColor = Color.White
                    TreeView2.Nodes(3).BackColor = Color.White
                    TreeView2.Nodes(1).ForeColor = Color.Black
                    TreeView2.Nodes(2).ForeColor = Color.Black
                    TreeView2.Nodes(3).ForeColor = Color.Black
                Case 1
                    TabControl3.SelectedIndex = 1
                    Label62.Text = "网站外链分析-功能介绍"
                    txtHelp1.Text = "强大的外链分析功能，可以一次获取某个网站的所有外部链接，不再有任何限制，竞争对手的外链情况一目了然。"
                    TreeView2.Nodes(0).BackColor = Color.White
                    TreeView2.Nodes(2).BackColor = Color.White
                    TreeView2.Nodes(3).BackColor = Color.White
                    TreeView2.Nodes(0).ForeColor = Color.Black
                    TreeView2.Nodes(2).ForeColor = Color.Black
                    TreeView2.Nodes(3).ForeColor = Color.Black
                Case 2
                    TabControl3.SelectedIndex = 2
                    Label62.Text = "整站死链接检测-功能介绍"
                    txtHelp1.Text = "本功能检测网站所有页面的链接有效性（死链接），支持多线程检测，效率较高。注意：检测深度越大，检测将越耗时。线程越大，速度将提升，同时会更加占用系统资源。"
                    TreeView2.Nodes(0).BackColor = Color.White
                    TreeView2.Nodes(1).BackColor = Color.White
                    TreeView2.Nodes(3).BackColor = Color.White
                    TreeView2.Nodes(0).ForeColor = Color.Black
                    TreeView2.Nodes(1).ForeColor = Color.Black
                    TreeView2.Nodes(3).ForeColor = Color.Black
                ' Unlike the other cases, this one resets all four nodes, including the clicked
                ' node.
                Case 3
                    TabControl3.SelectedIndex = 3
                    Label62.Text = "整站链接结构分析-功能介绍"
                    txtHelp1.Text = "本功能检测网站所有页面的链接结构，并用树形目录显示，同时可以检测网站的死链接。注意，本查询效率较低，占资源且耗时，如果只希望检测死链接，请用[整站死链接检测]功能"
                    TreeView2.Nodes(0).BackColor = Color.White
                    TreeView2.Nodes(1).BackColor = Color.White
                    TreeView2.Nodes(2).BackColor = Color.White
                    TreeView2.Nodes(3).BackColor = Color.White
                    TreeView2.Nodes(0).ForeColor = Color.Black
                    TreeView2.Nodes(1).ForeColor = Color.Black
                    TreeView2.Nodes(2).ForeColor = Color.Black
                    TreeView2.Nodes(3).ForeColor = Color.Black

            End Select
        End If


    End Sub

    ''' <summary>
    ''' Each of the three toolbar buttons opens the TabControl1 page with its own number, under the
    ''' same two guards as the tree click; page 0 is the one chosen at load.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        If status1.Text = "进行中..." Then MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If CheckThread() = False Then Exit Sub
        TabControl1.SelectedIndex = 1
    End Sub


    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If status1.Text = "进行中..." Then MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If CheckThread() = False Then Exit Sub
        TabControl1.SelectedIndex = 2
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If status1.Text = "进行中..." Then MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If CheckThread() = False Then Exit Sub
        TabControl1.SelectedIndex = 3
    End Sub

    ''' <summary>
    ''' Confirmation comes first, then the running check; if a job is running the close is cancelled
    ''' even though the user confirmed.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MessageBox.Show("您确定要退出系统吗！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then

            If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : e.Cancel = True : Exit Sub
            ' The tray icon is disposed before End because End stops the process at once, without
            ' further form events, and the icon would otherwise stay in the tray.
            NotifyIcon1.Dispose()
            End
        Else
            ' Cancelling keeps the form open when the user declines the confirmation.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The order matters: GetConnected runs before dbconn is assigned and before FillNode, which
    ''' reads myConn. Because of On Error Resume Next, a failure in any step, such as a missing
    ''' database, does not stop the steps after it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        TabControl1.SelectedIndex = 0
        GetConnected()

        ' dbconn and myConn refer to the same connection object from here on.
        dbconn = myConn

        ' "0" is the parentid of top-level rows, so this call fills TreeView7's root level and
        ' then recurses into each child level.
        FillNode("0")

        Timer1.Enabled = False
        ' These indexes pick each combo's default entry; an index past a combo's item count raises
        ' an error that Resume Next skips.
        ComboBox23.SelectedIndex = 3
        ComboBox18.SelectedIndex = 1
        ComboBox7.SelectedIndex = 0
        compr1.SelectedIndex = 0
        ComboBox14.SelectedIndex = 1
        ComboBox15.SelectedIndex = 1
        ComboBox16.SelectedIndex = 1
        ComboBox17.SelectedIndex = 0
        ComboBox22.SelectedIndex = 0

        ' Each row holds a category name, a language label and a count stored as text, in three
        ' columns; the list is cleared first so the nine rows are not duplicated.
        ListView6.Items.Clear()
        ListView6.Items.Add("博客托管网站")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("中文")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("202")

        ListView6.Items.Add("站长论坛")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("中文")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("57")

        ListView6.Items.Add("搜索引擎登陆口")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("中文")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("18")

        ListView6.Items.Add("分类目录")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("中文")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("56")


        ListView6.Items.Add("友情链接网站")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("中文")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("107")

        ListView6.Items.Add("网摘/网络书签")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("中文")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("34")

        ListView6.Items.Add("Blog Service Provider")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("英文")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("38")
        ListView6.Items.Add("Social Bookmarks")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("英文")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("155")

        ListView6.Items.Add("Web Directory")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("英文")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("7300")
        InitSoft()
        InitReg()
        ' The tray tooltip and the window title are built from SoftName, BaseName and ver after
        ' InitSoft and InitReg have run.
        NotifyIcon1.Text = SoftName & BaseName & "V" & ver
        Text = SoftName & BaseName & " V" & ver
        '链接

        WebBrowser1.Navigate(Application.StartupPath & "\loginweb\login.html")

        ' Any command-line argument starts a reduced mode: the tray icon, print entry and about
        ' entry are hidden, the form opens directly on tab 2, and the title depends on SoftName.
        If My.Application.CommandLineArgs.Count > 0 Then
            NotifyIcon1.Visible = False
            If SoftName = "亿奇SEO工具" Then
                Me.Text = "链接优化工具 - " & SoftName
            Else

                Text = "链接优化工具 - " & SoftName & "SEO建设者"
            End If

            打印PToolStripMenuItem.Visible = False
            AboutSoft.Visible = False
            TabControl1.SelectedIndex = 2

        End If

        ' Lets the form draw before the update check; WebBrowser2_DocumentCompleted reads the page.
        My.Application.DoEvents()

        ' With an empty SoftKey the shared version page is requested; otherwise the key becomes a
        ' directory name just before ver.htm, so each key can get its own version page.
        Dim UpdateUrl As String

        If SoftKey = "" Then
            UpdateUrl = "http://update.example/linkbuilder/ver.htm"
        Else
            UpdateUrl = "http://update.example/linkbuilder/" + SoftKey + "/ver.htm"
        End If
        WebBrowser2.Navigate(UpdateUrl)
    End Sub

    ''' <summary>
    ''' Depth-first loader. Each row with parentid equal to pid becomes a node, with column 1 as its
    ''' text and column 0 as its name. The loader then calls itself with that id, so the row's
    ''' children attach under the new node. With node Nothing, the row goes to TreeView7's root. For
    ''' example, a row (5, "A", parent 0) yields root node A, and FillNode("5", A) then loads the
    ''' rows whose parentid is 5 under A.
    ''' </summary>
    Private Sub FillNode(ByVal pid As String, Optional ByVal node As TreeNode = Nothing) '关键词库
        On Error Resume Next
        Dim myNode As TreeNode
        ' The connection is opened only when closed, so the recursive calls reuse the one already
        ' open.
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim oleCmd As New OleDbCommand

        oleCmd.Connection = myConn
        Dim oleReader As OleDbDataReader
        Dim sqlstr As String
        sqlstr = "select * from siteclass where parentid = ?"
        oleCmd.CommandText = sqlstr
        ' OleDb binds ? placeholders by position, so the parameter name is not used and only the
        ' order of additions matters.
        oleCmd.Parameters.AddWithValue("@pid", pid)

        oleReader = oleCmd.ExecuteReader()
        ' db.db can't be read: a While on a Nothing reader under Resume Next never ends.
        If oleReader Is Nothing Then Exit Sub

        While oleReader.Read

            myNode = New TreeNode
            myNode.Text = oleReader.Item(1)
            myNode.Name = oleReader.Item(0)
            If node Is Nothing Then
                TreeView7.Nodes.Add(myNode)
            Else
                node.Nodes.Add(myNode)
            End If

            FillNode(oleReader.Item(0), myNode)
        End While

    End Sub

#Region "无关功能"
    ''返回正确的http地址
    Private Function GetTrueUrl(ByVal p As String, ByVal u As String) As String
        On Error Resume Next
        If InStr(p, "/tool/wea") <> 0 Then Debug.Print("1")
        If Strings.Left(u, 1) = "?" Then
            If InStr(p, "?") <> 0 Then
                Return Split(p, "?")(0) & u
            Else
                Return p & u
            End If
        End If
        If InStr(p.ToLower, "http://") <> 0 Then p = p.ToLower.Replace("http://", "")
        Dim domain As String
        Dim path As String = ""
        ' The domain is everything before the first slash, for example "a.com" from
        ' "a.com/b/c.htm".
        If InStr(p, "/") <> 0 Then
            domain = Split(p, "/")(0)
        Else
            domain = p
        End If
        If Strings.Right(domain, 1) = "/" Then domain = Strings.Left(domain, domain.Length - 1)
        ' A root-relative link is joined to the domain alone: p "a.com/b/c.htm" with u "/d.htm"
        ' gives "a.com/d.htm".
        If Strings.Left(u, 1) = "/" Then
            GetTrueUrl = domain & u
        Else
            Dim ubound1, ubound2, i As Integer
            Dim up(), pp() As String
            If InStr(u, "../") <> 0 Then
                up = Strings.Split(u, "../") '实际上应喊为目录个数
                pp = Strings.Split(u, "/")
                ubound1 = UBound(up)
                ubound2 = UBound(pp)
                For i = 0 To ubound2 - ubound1
                    path = path & pp(i) & "/"
                Next
                GetTrueUrl = path & u
            Else
                ' When p has more than one segment and its last segment has a dot after its first
                ' character or contains "?", that segment is treated as a file name. Replace
                ' removes every occurrence of it, then u is appended: p "a.com/b/c.htm" with u
                ' "d.htm" gives "a.com/b/d.htm". Otherwise u is added after a slash: p "a.com/b"
                ' gives "a.com/b/d.htm".
                Dim uia As Object = Split(p, "/")
                If (uia(UBound(uia)).ToString.IndexOf(".") > 0 Or uia(UBound(uia)).ToString.IndexOf("?") >= 0) And UBound(uia) > 0 Then
                    GetTrueUrl = Replace(p, uia(UBound(uia)).ToString, "") & u
                Else
                    GetTrueUrl = p & "/" & u

                End If

            End If
        End If
        Return "http://" & GetTrueUrl.Replace("//", "/")
    End Function

    '检查是否是要过滤掉的地址
    Private Function checkurl(ByVal p As String, ByVal u As String) As String
        On Error Resume Next
        p = p.ToLower.Replace("http://", "")
        u = u.ToLower.Replace("http://", "")
        If InStr(u, "baidu.com") <> 0 Then Debug.Print("1")
        If InStr(u, "=" & p) <> 0 Then
            Return True
        End If
        checkurl = False
        If InStr(u, p) <> 0 Then
            Return False
        End If
        checkurl = True
        If chkdomain = True Then
            If Strings.Right(p, 1) = "/" Then p = Strings.Left(p, p.Length - 1)
            If InStr(p, "/") <> 0 Then
                p = Split(p, "/")(0)
            End If
            Dim ppa() As String = Strings.Split(p, ".")
            Dim mp As String = ppa(UBound(ppa) - 1) & "." & ppa(UBound(ppa))
            If InStr(u, "=" & mp) <> 0 Then
                Return True
            End If
            checkurl = False
            If InStr(u, mp) <> 0 Then
                checkurl = False
            Else
                checkurl = True
            End If
        End If

    End Function

    '检查重复
    Private Function checkdup(ByVal u As String) As TreeNode
        ' Searches only TreeView6's top-level nodes for an exact, case-sensitive text match and
        ' returns the first one, or Nothing when none matches.
        Dim i As Integer
        For i = 0 To (TreeView6.Nodes.Count - 1)
            If TreeView6.Nodes(i).Text = u Then
                Return TreeView6.Nodes(i)
            End If
        Next
        Return Nothing
    End Function

    '检查不和谐
    Private Function checkbad(ByVal u As String) As String
        ' Unlike checkdup, this is a substring match: the first top-level node whose text contains
        ' u gives its ImageKey, and an empty string means no node matched.
        Dim i As Integer
        For i = 0 To (TreeView6.Nodes.Count - 1)
            If InStr(TreeView6.Nodes(i).Text, u) <> 0 Then
                Return TreeView6.Nodes(i).ImageKey
            End If
        Next
        Return ""
    End Function

    '检查重复，针对子节点
    Private Function checkmult(ByVal u As String, ByVal nodex As TreeNode) As Boolean
        ' Looks only at nodex's direct children and compares trimmed, lowercased text, so " A.com"
        ' matches "a.com".
        Dim i As Integer
        For i = 0 To (nodex.Nodes.Count - 1)
            If nodex.Nodes(i).Text.Trim.ToLower = u.Trim.ToLower Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Items in ComboBox3 are read as "left$right"; when the part after the first "$" equals u,
    ''' trimmed and lowercased, the lowercased part before it is returned. For example, item
    ''' "Name$a.com" with u "A.COM " returns "name", and no match returns an empty string.
    ''' </summary>
    Private Function checkmult1(ByVal u As String) As String
        On Error Resume Next
        Dim i As Integer
        For i = 0 To (Me.ComboBox3.Items.Count - 1)
            If Split(Me.ComboBox3.Items(i).ToString.ToLower.Trim, "$")(1) = u.ToLower.Trim Then
                Return Split(Me.ComboBox3.Items(i).ToString.ToLower.Trim, "$")(0)
            End If
        Next
        Return ""
    End Function
#End Region

End Class
End Namespace
