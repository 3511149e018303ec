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

    ''' <summary>
    ''' Declaring these controls WithEvents lets any method in this partial class attach to their
    ''' events through a Handles clause, as the node-click handler does for TreeView2.
    ''' </summary>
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
    ''' <summary>
    ''' Because msdoc is WithEvents, assigning a new HtmlDocument to it moves any Handles-bound
    ''' handlers from the old document to the new one, and setting it to Nothing detaches them.
    ''' </summary>
    Private WithEvents msdoc As System.Windows.Forms.HtmlDocument

    ''' <summary>
    ''' Switches the tool area to the feature picked in TreeView2. The clicked node's index chooses
    ''' a page of TabControl3, a title for Label62 and a help text for txtHelp1, and the handler
    ''' then repaints several root nodes with a white background and black text. Both guards run
    ''' first, so while an operation is running or CheckThread refuses, clicks leave the page
    ''' unchanged.
    ''' </summary>
    Private Sub TreeView2_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseClick
        ' The guard compares against the literal status text "进行中...", so changing that label text
        ' anywhere else silently disables this check.
        If status1.Text = "进行中..." Then MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        ' A False result from CheckThread ends the handler before any tab, label or colour is
        ' touched.
        If CheckThread() = False Then Exit Sub
        ' NodeMouseClick is raised for any mouse button, so a right-click on a node switches the
        ' page as well.
        Dim mynode As System.Windows.Forms.TreeNode = e.Node
        ' Index is the position within the parent's collection, so a child node at position 0–3
        ' takes the same branch as the root node with that position.
        Dim mynodeindex = mynode.Index
        ' Only indices 0 to 3 are handled. There is no Case Else, so a node at index 4 or higher
        ' changes nothing.
        Select Case mynodeindex
            Case 0
                ' Each branch relies on TabControl3's pages being in the same order as the nodes,
                ' so index n selects page n. For example, clicking root node 1 shows page 1 with
                ' its own title and help text.
                TabControl3.SelectedIndex = 0
                Label62.Text = "网站友链分析-功能介绍"
                txtHelp1.Text = "本功能可以根据您选择或输入的网址，快速分析基于该网址的所有友情链接的相关参数（pr,收录，是否正确做我站链接等）。"
                ' These colour resets address TreeView2.Nodes directly, so the tree must hold at
                ' least four root nodes. With fewer, indexing Nodes(3) throws.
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
                ' Unlike the earlier branches, this one resets all four root nodes, including node
                ' 3 itself.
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


    ''' <summary>
    ''' End stops the whole process, so any Dispose of this form, including the one after starting
    ''' the updater, exits the application.
    ''' </summary>
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        End
    End Sub




End Class
End Namespace
