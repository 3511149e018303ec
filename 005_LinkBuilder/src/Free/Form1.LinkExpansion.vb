' Backs the link-resource and link-market pages of the main form, along with menu navigation, list
' export and the guard against starting work while queries run. One path loads a chosen resource
' category from a SQL Server table into ListView7 over a connection that is opened once and kept
' in DbFun.SqlConn. Another path starts one background thread per link-market site, passing it a
' paged URL template and setting the shared maxnum field first. The status label text "进行中..." and
' the thread fields checked by CheckThread act as shared busy state: menu and tree handlers refuse
' to switch pages while either shows work in progress. Export buttons write a list view to a
' user-chosen text file and offer to open it.
Imports System.Data.SqlClient
Imports System.Threading

Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the right-hand pane according to the clicked node of TreeView4, but only when no
    ''' operation is marked as running. Node 0 shows the resource introduction on tab 0. Node 1
    ''' rebuilds the market source list and shows tab 1. Clicks on any other node change nothing.
    ''' </summary>
    Private Sub TreeView4_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseClick
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub

        Select Case e.Node.Index
            Case 0
                Label64.Text = "网站友链分析-功能介绍"
                TextBox28.Text = "本工具包含了共七大类涵盖中英文网站的共计一万多个可以获取外链的网站资源。站长们可以根据自己的网站特性，挑选合适的资源快速增加外链。特别提醒：此功能只是提供获取外链的资源的网址，并不提供针对这些网址的群发服务。"
                TabControl4.SelectedIndex = 0
            Case 1
                Label64.Text = "友链市场-功能介绍"
                TextBox28.Text = "本工具可以快速查询多个知名友情链接市场的友链信息，可以对链接信息对比排序，自由导出，方便找到最合适的友链信息。"
                ' The list is cleared before refilling so that repeated clicks do not duplicate
                ' rows. The row order here is the index that Button23_Click switches on: row 0 is
                ' the 384 site, row 1 zzzhu, row 2 chinaz and row 3 ruuhu.
                ListView9.Items.Clear()
                ListView9.Items.Add("www.384.cc")
                ListView9.Items(ListView9.Items.Count - 1).SubItems.Add("384友情链接平台")
                ListView9.Items.Add("www.zzzhu.net")
                ListView9.Items(ListView9.Items.Count - 1).SubItems.Add("站长助链接平台")
                ListView9.Items.Add("jy.chinaz.com")
                ListView9.Items(ListView9.Items.Count - 1).SubItems.Add("ChinaZ链接平台")
                ListView9.Items.Add("www.ruuhu.com")
                ListView9.Items(ListView9.Items.Count - 1).SubItems.Add("儒虎友情链接平台")
                TabControl4.SelectedIndex = 1
                ' Resets the listing type to its first entry (case 0 in Button23_Click) each time
                ' this page is opened.
                ComboBox13.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' Keeps ListView11 filling the tab minus a 300-pixel margin on the right and 110 pixels below,
    ''' and lines the five buttons up 20 pixels under the list. For example, a tab 500 pixels high
    ''' gives a list 390 high and buttons with Top 410.
    ''' </summary>
    Private Sub TabPage14_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage14.Resize
        ListView11.Width = TabPage14.Width - 300
        ListView11.Height = TabPage14.Height - 110
        Button29.Top = ListView11.Height + 20
        Button37.Top = ListView11.Height + 20
        Button39.Top = ListView11.Height + 20
        Button59.Top = ListView11.Height + 20
        Button63.Top = ListView11.Height + 20
    End Sub

    ''' <summary>
    ''' Keeps at most one item checked: it finds the first checked item and unchecks every later
    ''' one. For example, if items 1 and 3 are checked, item 3 is unchecked and item 1 stays
    ''' checked. Button19_Click relies on this, because it reads only the first checked item.
    ''' </summary>
    Private Sub ListView6_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs)
        For i As Integer = 0 To ListView6.Items.Count - 1
            If ListView6.Items(i).Checked Then
                Dim k As Integer = i
                For j = k + 1 To ListView6.Items.Count - 1
                    If ListView6.Items(j).Checked Then ListView6.Items(j).Checked = False
                Next
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Makes the selection drive the check mark. Every item is unchecked, then the first selected
    ''' item is checked, so clicking a row picks that category. With no selection, nothing stays
    ''' checked.
    ''' </summary>
    Private Sub ListView6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        For i As Integer = 0 To ListView6.Items.Count - 1
            ListView6.Items(i).Checked = False
        Next
        If ListView6.SelectedItems.Count > 0 Then ListView6.SelectedItems(0).Checked = True
    End Sub

    Private Sub chglist(ByVal Index As Integer)
        Select Case Index
            Case 1
                ' Fetches the list page as GB2312 text, using 10 as the last argument of
                ' GetHttpPage.
                Dim cl As String = GetHttpPage("http://links.example/sublist.asp", "gb2312", 10)
                ' Drops the final character before splitting on "~". For example, "a~b~" becomes
                ' "a~b" and splits into two parts. An empty response would give a length of -1,
                ' which Left rejects with an error.
                cl = Microsoft.VisualBasic.Left(cl, Microsoft.VisualBasic.Len(cl) - 1)
                Dim ch() As String = Split(cl, "~")
                For i As Integer = 0 To UBound(ch) - 1
                Next
            Case 3
        End Select
    End Sub

    ''' <summary>
    ''' Loads every resource row of the checked category into ListView7.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A failing statement stops the load, and its message is shown to the user.
        On Error GoTo LoadFailed
        ' -1 means no category is checked; otherwise it holds the index of the first checked item
        ' in ListView6.
        Dim sCurListItem As Integer = -1
        For i As Integer = 0 To ListView6.Items.Count - 1
            If ListView6.Items(i).Checked Then
                sCurListItem = i
                Exit For
            End If
        Next

        If sCurListItem = -1 Then
            MsgBox("请选择一个资源分类！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' lasttype holds the category last loaded. The list is cleared before every load.
        ListView7.Items.Clear()
        lasttype = sCurListItem

        ' The connection is created and opened only once, on the first load, and is kept in
        ' DbFun.SqlConn for later loads. DoEvents lets the status text repaint while the form
        ' waits.
        If DbFun.SqlConn Is Nothing Then
            status1.Text = "正在连接服务器"
            Dim strConn As String
            strConn = "Server=203.0.113.10;User ID=<db-user>;Password=<db-password>;Database=dalrenix"
            DbFun.SqlConn = New SqlConnection(strConn)
            DbFun.SqlConn.Open()
            My.Application.DoEvents()
        End If
        ' A connection that was created earlier but has since closed is reopened here, so each
        ' load finds it open.
        If DbFun.SqlConn.State = ConnectionState.Closed Then DbFun.SqlConn.Open()
        Dim sqlcmd As New SqlCommand
        Dim sqlstr As String
        ' The button is disabled during the load so the user cannot start a second reader on the
        ' same connection. The success path and the error path both enable it again.
        Button19.Enabled = False
        ' Maps the list position to the cid value stored in the table; the two are not equal. For
        ' example, the item at index 1 loads cid 10 and the item at index 4 loads cid 9.
        Select Case sCurListItem
            Case 0
                sqlstr = "select * from linkres  where cid =1"
            Case 1
                sqlstr = "select * from linkres  where cid =10"
            Case 2
                sqlstr = "select * from linkres  where cid =11"
            Case 3
                sqlstr = "select * from linkres  where cid =3"
            Case 4
                sqlstr = "select * from linkres  where cid =9"
            Case 5
                sqlstr = "select * from linkres  where cid =5"
            Case 6
                sqlstr = "select * from linkres  where cid =6"
            Case 7
                sqlstr = "select * from linkres  where cid =7"
            Case 8
                sqlstr = "select * from linkres  where cid =8"
        End Select
        sqlcmd.CommandText = sqlstr
        sqlcmd.Connection = DbFun.SqlConn
        Dim sdr As SqlDataReader = sqlcmd.ExecuteReader
        status1.Text = "正在获取数据..."
        My.Application.DoEvents()
        While sdr.Read
            ' Rows whose column 1 is null are skipped entirely. For kept rows, columns 1, 2 and 4
            ' fill the item text and two sub-items, and a null in column 2 or 4 is shown as an
            ' empty string.
            If Not IsDBNull(sdr(1)) Then
                ListView7.Items.Add(IIf(IsDBNull(sdr(1)), "", sdr(1)))
                ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(sdr(2)), "", sdr(2)))
                ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(sdr(4)), "", sdr(4)))
            End If
        End While
        ' The reader is closed before the next command is run on this shared connection; an open
        ' reader would block later commands on it.
        sdr.Close()
        sqlcmd.Dispose()
        status1.Text = "就绪"
        Button19.Enabled = True
        Exit Sub
' Puts the reader, status label and button back into their idle state before showing the error
' text, so the user can retry.
LoadFailed:
        If sdr IsNot Nothing Then sdr.Close()
        status1.Text = "就绪"
        Button19.Enabled = True
        MsgBox(Err.Description, MsgBoxStyle.Critical, "提示")
    End Sub

    ''' <summary>
    ''' Exports ListView11 to a text file chosen by the user, passing 2 as the last argument of
    ''' ListviewToHtml. If the user agrees, the file is then opened in Notepad.
    ''' </summary>
    Private Sub Button39_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        ' The file name is cleared before the dialog opens, so a cancelled dialog leaves it empty
        ' and the early exit applies. Without this, the previous file name would remain and
        ' cancelling would still export.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        Dim sFile As String = SaveFileDialog1.FileName
        ListviewToHtml(Me.ListView11, sFile, True, 2)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then Shell("notepad """ & sFile & """", AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Starts a background fetch from the market selected in ListView9, for the listing type chosen
    ''' in ComboBox13. Errors are ignored and execution continues with the next statement.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If ListView9.SelectedItems.Count = 0 Then MsgBox("请至少选择一个数据源！", MsgBoxStyle.Information, "提示") : Exit Sub

        ListView9.Enabled = False

        ListView11.Items.Clear()
        Button23.Enabled = False
        GroupBox10.Enabled = False
        ' This status text is the busy flag that the tree and menu handlers test before switching
        ' pages.
        status1.Text = "进行中..."

        ' Each source index picks a URL template that still contains the [#] token, and a maxnum
        ' value. The template goes to the thread as its start argument; maxnum is set in the
        ' shared field before the thread starts. For example, source 2 with ComboBox13 index 1
        ' sets maxnum to 287 and uses the module=sell template.
        Select Case ListView9.SelectedItems(0).Index
            Case 0
                Dim sUrl As String
                Select Case ComboBox13.SelectedIndex
                    Case 0
                        maxnum = 400
                        sUrl = "http://www.384.cc/jiaohuan.asp?p=[#]"
                    Case 1
                        maxnum = 22
                        sUrl = "http://www.384.cc/chushou.asp?p=[#]"
                    ' Any ComboBox13 index other than 0 or 1 falls into this case, including -1
                    ' when nothing is selected.
                    Case Else
                        maxnum = 7
                        sUrl = "http://www.384.cc/goumai.asp?p=[#]"
                End Select
                ' The thread is kept in tCheck, so CheckThread sees it as running work and blocks
                ' page switches until it ends.
                tCheck = New Thread(AddressOf f)
                tCheck.Start(sUrl)
            Case 1
                Dim sUrl As String
                Select Case ComboBox13.SelectedIndex
                    Case 0
                        maxnum = 1528
                        sUrl = "http://www.zzzhu.net/exchange.php?p=[#]"
                    Case 1
                        maxnum = 96
                        sUrl = "http://www.zzzhu.net/sell.php?p=[#]"
                    Case Else
                        maxnum = 25
                        sUrl = "http://www.zzzhu.net/buy.php?p=[#]"
                End Select
                tCheck = New Thread(AddressOf g)
                tCheck.Start(sUrl)
            Case 2
                Dim sUrl As String
                Select Case ComboBox13.SelectedIndex
                    Case 0
                        maxnum = 1288
                        sUrl = "http://jy.chinaz.com/?o=list&type=link&module=exchange&page=[#]"
                    Case 1
                        maxnum = 287
                        sUrl = "http://jy.chinaz.com/?o=list&type=link&module=sell&page=[#]"
                    Case Else
                        maxnum = 36
                        sUrl = "http://jy.chinaz.com/?o=list&type=link&module=buy&page=[#]"
                End Select
                tCheck = New Thread(AddressOf h)
                tCheck.Start(sUrl)
            Case 3
                Dim sUrl As String
                Select Case ComboBox13.SelectedIndex
                    Case 0
                        maxnum = 186
                        sUrl = "http://www.ruuhu.com/exchange.asp?p=[#]"
                    Case 1
                        maxnum = 9
                        sUrl = "http://www.ruuhu.com/sell.asp?p=[#]"
                    Case Else
                        maxnum = 6
                        sUrl = "http://www.ruuhu.com/buy.asp?p=[#]"
                End Select
                tCheck = New Thread(AddressOf i)
                tCheck.Start(sUrl)
        End Select
    End Sub

    ''' <summary>
    ''' Each time tab 2 is selected, refills four combo boxes with the url column of the website
    ''' table, ordered by id. The boxes are cleared first so that re-selecting the tab does not add
    ''' the entries twice.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 2 Then
            Dim sql As String = "select url from website order by id"
            Dim rs As OleDb.OleDbDataReader = db_record(sql)
            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()
            ComboBox8.Items.Clear()
            ComboBox9.Items.Clear()
            While rs.Read
                ComboBox1.Items.Add(rs(0))
                ComboBox2.Items.Add(rs(0))
                ComboBox8.Items.Add(rs(0))
                ComboBox9.Items.Add(rs(0))
            End While
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns False and shows a message at the first thread field, in the order checked, that
    ''' refers to a live thread. It returns True only when all twelve fields are Nothing or refer to
    ''' finished threads. Errors are ignored, so a failing check moves on to the next field.
    ''' </summary>
    Private Function CheckThread() As Boolean
        On Error Resume Next
        If Not t1 Is Nothing Then
            If t1.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not t2 Is Nothing Then
            If t2.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not t3 Is Nothing Then
            If t3.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not t4 Is Nothing Then
            If t4.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not t6 Is Nothing Then
            If t6.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not t5 Is Nothing Then
            If t5.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not t7 Is Nothing Then
            If t7.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not t8 Is Nothing Then
            If t8.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not t9 Is Nothing Then
            If t9.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not t10 Is Nothing Then
            If t10.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not tCheck Is Nothing Then
            If tCheck.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        If Not tPr Is Nothing Then
            If tPr.IsAlive Then MsgBox("请先停止正在进行的查询！", MsgBoxStyle.Information, "提示") : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Opens the About dialog modally.
    ''' </summary>
    Private Sub 重复RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重复RToolStripMenuItem.Click
        About.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the BaseSetting dialog modally.
    ''' </summary>
    Private Sub 软件基本设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 软件基本设置ToolStripMenuItem.Click
        BaseSetting.ShowDialog()
    End Sub

    ''' <summary>
    ''' Switches to tab 1, but only when the status label does not show a running operation and
    ''' CheckThread finds no live thread.
    ''' </summary>
    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示") : Exit Sub

        If CheckThread() Then TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Opens tab 2 at sub-tab 0. The page opens only when both the status-label check and the
    ''' thread check pass.
    ''' </summary>
    Private Sub 百度指数查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 百度指数查询ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If Not CheckThread() Then Exit Sub
        TabControl1.SelectedIndex = 2
        TabControl3.SelectedIndex = 0

        ' Highlights node 0 in blue and white and resets the other three nodes to white and black.
        ' The four menu handlers here follow this same pattern, one node each.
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

    ''' <summary>
    ''' Opens tab 2 at sub-tab 1, highlights TreeView2 node 1 and shows its description. It uses the
    ''' same two busy checks as the handler above.
    ''' </summary>
    Private Sub 百度竞争度分析ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 百度竞争度分析ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If Not CheckThread() Then Exit Sub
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

    ''' <summary>
    ''' Opens tab 2 at sub-tab 2, highlights node 2 and shows its description.
    ''' </summary>
    Private Sub 关键词排名查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关键词排名查询ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If Not CheckThread() Then Exit Sub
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

    ''' <summary>
    ''' Opens tab 2 at sub-tab 3, highlights node 3 and shows its description.
    ''' </summary>
    Private Sub 关键词对比分析ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关键词对比分析ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If Not CheckThread() Then Exit Sub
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

    ''' <summary>
    ''' Opens the resource page, tab 3 with sub-tab 0, and selects TreeView4 node 0. It shows the
    ''' same text that clicking that node sets in TreeView4_NodeMouseClick.
    ''' </summary>
    Private Sub 数据库查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据库查询ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示") : Exit Sub
        If Not CheckThread() Then Exit Sub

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
    ''' Shows only an information message and does nothing else.
    ''' </summary>
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("免费版不具备此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("免费版不具备此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Exports ListView5 with 5 as the last argument of ListviewToHtml. It opens the file through
    ''' ShellExecute with the "Open" verb, so the file's registered program is used instead of
    ''' Notepad.
    ''' </summary>
    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If

        Dim sFile As String = SaveFileDialog1.FileName
        ' Repeats the empty-name check above; both checks lead to the same early exit.
        If sFile = "" Then Exit Sub
        ListviewToHtml(Me.ListView5, sFile, True, 5)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then ShellExecute(Me.Handle.ToInt32(), "Open", sFile, "", "", 1)
    End Sub

    ''' <summary>
    ''' Exports ListView8 with 6 as the last argument of ListviewToHtml, then offers to open the
    ''' file in Notepad. The file name is quoted so paths with spaces still work.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        Dim sFile As String = SaveFileDialog1.FileName
        ListviewToHtml(Me.ListView8, sFile, True, 6)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then Shell("notepad """ & sFile & """", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        MsgBox("免费版不具备此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        MsgBox("免费版不具备此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Closes the main form.
    ''' </summary>
    Private Sub 帮助HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帮助HToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the shared lastexport tag, then shows ContextMenuStrip5 at the click point relative to
    ''' the button. The same menu opens from all five MouseDown handlers here; only the tag and the
    ''' anchor button differ.
    ''' </summary>
    Private Sub Button98_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        lastexport = "listview20"
        Me.ContextMenuStrip5.Show(Button98, e.Location)
    End Sub

    Private Sub Button1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseDown
        lastexport = "listview21"
        Me.ContextMenuStrip5.Show(Button1, e.Location)
    End Sub

    Private Sub Button4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseDown
        lastexport = "listview1"
        Me.ContextMenuStrip5.Show(Button4, e.Location)
    End Sub

    Private Sub Button57_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        lastexport = "listview19"
        Me.ContextMenuStrip5.Show(Button57, e.Location)
    End Sub

    Private Sub Button58_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        lastexport = "listview18"
        Me.ContextMenuStrip5.Show(Button58, e.Location)
    End Sub
End Class
End Namespace
