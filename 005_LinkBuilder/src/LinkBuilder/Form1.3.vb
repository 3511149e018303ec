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

    Private Sub TreeView2_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseClick
        ' Any runtime error on a line is skipped and the next line runs, so a missing node or tab
        ' index leaves the view partly updated instead of stopping the handler.
        On Error Resume Next
        ' This must match the exact status text set while a task runs; if that text changes
        ' anywhere, clicks are no longer blocked during a run.
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Nothing on the page changes unless CheckThread returns True.
        If CheckThread() = True Then

            ' Node.Index is the position within the parent's collection, so a child node at
            ' position 0 to 3 also selects the matching page.
            Select Case e.Node.Index
                Case 0
                    ' The tree node order and the TabControl3 tab order must stay the same, since
                    ' the node index is used directly as the tab index.
                    TabControl3.SelectedIndex = 0
                    Label62.Text = "网站友链分析-功能介绍"
                    txtHelp1.Text = "本功能可以根据您选择或输入的网址，快速分析基于该网址的所有友情链接的相关参数（pr,收录，是否正确做我站链接等）。"
                    ' Only the other menu nodes are reset to white on black; the clicked node
                    ' keeps whatever colours it already has.
                    TreeView2.Nodes(1).BackColor = Color.White
                    TreeView2.Nodes(2).BackColor = Color.White
                    TreeView2.Nodes(3).BackColor = Color.White
                    TreeView2.Nodes(1).ForeColor = Color.Black
                    TreeView2.Nodes(2).ForeColor = Color.Black
                    TreeView2.Nodes(3).ForeColor = Color.Black
                Case 1
                    ' If TabControl3 has fewer tabs than this index, the error is skipped and the
                    ' label and help text still change.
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
                    TreeView2.Nodes(2).BackColor = Color.White
                    TreeView2.Nodes(0).ForeColor = Color.Black
                    TreeView2.Nodes(1).ForeColor = Color.Black
                    TreeView2.Nodes(2).ForeColor = Color.Black
                ' This case resets all four nodes, the clicked one included, unlike the cases
                ' above it.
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

End Class
End Namespace
