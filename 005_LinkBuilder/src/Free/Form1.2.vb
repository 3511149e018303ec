Imports LinkBase
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Graphics
Imports System.Drawing
Imports System.Management
Imports System.Net.Mail
Imports System.Web.HttpUtility
Imports System.IO
Imports System.Security.Cryptography

Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox22 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents compr1 As System.Windows.Forms.ComboBox
    Private WithEvents msdoc As System.Windows.Forms.HtmlDocument

    Private Sub TreeView2_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseClick
        ' The guard compares against the literal status text "进行中...", so changing that label text
        ' anywhere else silently disables this check.
        If status1.Text = "进行中..." Then MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If CheckThread() = False Then Exit Sub
        Dim mynode As System.Windows.Forms.TreeNode = e.Node
        ' Index is the position within the parent's collection, so a child node at position 0–3
        ' takes the same branch as the root node with that position.
        Dim mynodeindex = mynode.Index
        Select Case mynodeindex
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
                txtHelp1.Text = "本功能可以根据您选择或输入的网址、快速获取该网站的所有外链以及外链的相关信息，由于外链信息的获取是基于搜索引擎分析获得，因此可能存在一定的误差。"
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
                TreeView2.Nodes(2).BackColor = Color.White
                TreeView2.Nodes(0).ForeColor = Color.Black
                TreeView2.Nodes(1).ForeColor = Color.Black
                TreeView2.Nodes(2).ForeColor = Color.Black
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

    End Sub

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
    ''' End stops the whole process, so any Dispose of this form, including the one after starting
    ''' the updater, exits the application.
    ''' </summary>
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        End
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MessageBox.Show("您确定要退出系统吗！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then

            ' The exit prompt comes first; the running-operation check only applies after the user
            ' confirms, and it cancels the close.
            If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : e.Cancel = True : Exit Sub
            ' End skips normal form cleanup, so the tray icon is released here first.
            NotifyIcon1.Dispose()
            End
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure below, such as no database, a combo index out of range or no network, is
        ' skipped and loading carries on.
        On Error Resume Next
        TabControl1.Location = New System.Drawing.Point(2, 26)
        TabControl1.SelectedIndex = 0
        GetConnected()

        ' Both names hold the same connection object.
        dbconn = myConn

        ' Top-level categories are the rows whose parentid is "0".
        FillNode("0")

        Timer1.Enabled = False
        ' Each index assumes the combo already has that many items; otherwise the error is
        ' swallowed and the selection is left unchanged.
        ComboBox23.SelectedIndex = 3
        ComboBox18.SelectedIndex = 1
        ComboBox7.SelectedIndex = 0
        compr1.SelectedIndex = 0
        ComboBox14.SelectedIndex = 1
        ComboBox15.SelectedIndex = 1
        ComboBox16.SelectedIndex = 1
        ComboBox17.SelectedIndex = 0
        ComboBox22.SelectedIndex = 0

        ListView6.Items.Clear()
        ' Each row is name, language and entry count; the counts are fixed text, not read from
        ' data.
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
        NotifyIcon1.Text = SoftName & BaseName & "V" & ver & "_免费版"
        Text = SoftName & BaseName & " V" & ver & "_免费版"
        '链接

        WebBrowser1.Navigate(SoftUrl)

        ' Any command-line argument starts the reduced mode: no tray icon, no print or about
        ' items, and tab 2 open.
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

        ' Lets the form draw before the update check, which waits here for the page.
        My.Application.DoEvents()

        Dim UpdateUrl As String
        Dim msg As String

        ' An empty SoftKey uses the shared version page; otherwise the key selects its own folder.
        If SoftKey = "" Then
            UpdateUrl = "http://update.example/linkbuilder/freever.htm"
        Else
            UpdateUrl = "http://update.example/linkbuilder/" + SoftKey + "/freever.htm"
        End If
        msg = GetHttpPage(UpdateUrl, "gb2312", 10)
        ' The markers pick out the value attribute that follows name="ver".
        remotever = GetMemo(msg, "name=""ver"" value=""", """")

        ' A failed fetch or a missing marker gives a non-numeric value, and the check is skipped.
        If IsNumeric(remotever) Then
            ' Versions compare as numbers, so "2.10" reads as 2.1 and counts as older than "2.9".
            If CDbl(remotever) > CDbl(ver) Then
                If MsgBox("发现新版本可用，是否现在升级？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ' Shell does not wait for the updater; the Dispose below then ends this
                    ' process.
                    Shell(Application.StartupPath & "\在线升级.exe", AppWinStyle.NormalFocus)
                    Me.Dispose()

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Recursively adds every category under pid, depth first, to TreeView7 or under the given
    ''' node. A parentid chain that loops back recurses without end.
    ''' </summary>
    Private Sub FillNode(ByVal pid As String, Optional ByVal node As TreeNode = Nothing) '关键词库
        On Error Resume Next
        Dim myNode As TreeNode
        ' The connection is opened once and left open for the recursive calls and later use.
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim oleCmd As New OleDbCommand

        oleCmd.Connection = myConn
        Dim oleReader As OleDbDataReader
        Dim sqlstr As String
        ' OLE DB placeholders are positional; the "@pid" name is ignored and only the order of
        ' added parameters counts.
        sqlstr = "select * from siteclass where parentid = ?"
        oleCmd.CommandText = sqlstr
        oleCmd.Parameters.AddWithValue("@pid", pid)

        oleReader = oleCmd.ExecuteReader()

        While oleReader.Read

            myNode = New TreeNode
            ' This relies on the column order of select *: column 1 is the display text and column
            ' 0 is the id.
            myNode.Text = oleReader.Item(1)
            myNode.Name = oleReader.Item(0)
            If node Is Nothing Then
                TreeView7.Nodes.Add(myNode)
            Else
                node.Nodes.Add(myNode)
            End If

            ' Column 0 is used as the parentid to load this row's children before the next sibling
            ' is read.
            FillNode(oleReader.Item(0), myNode)
        End While

    End Sub


End Class
End Namespace
