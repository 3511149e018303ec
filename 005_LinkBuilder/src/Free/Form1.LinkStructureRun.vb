' Manages a form's link and history lists and a background link-structure check. The delete
' handlers remove checked ListView rows from the links, seohis and linkcheck tables over the
' shared OleDb connection, and rescan the list after each removal; the toggle buttons check or
' uncheck every row. The start/pause handler runs thread t1, then grows TreeView1 one level at a
' time while the shared list fills, and the stop handler aborts threads t1 to t6 and resets the
' shared state. Worker loops poll list together with the string-keyed listPr and listCheck
' markers, and pass results to Set* methods that re-invoke themselves on the UI thread before they
' touch any control.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Threading
Imports LinkBase

Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '删除记录
    Private Sub Button104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Errors here do not stop the handler; the only error check is the explicit Err.Number
        ' test after the delete.
        On Error Resume Next
        ' BaseFun.myConn is shared, so it is opened only when it is closed, and it is left open
        ' after the deletes.
        If BaseFun.myConn.State = ConnectionState.Closed Then
            BaseFun.myConn.Open()
        End If
        Dim oleComm As OleDbCommand = New OleDbCommand
        oleComm.Connection = BaseFun.myConn
        ' Execution jumps back here after each deletion, because Remove shifts the later rows down
        ' and the For loop's indexes would no longer match them.
        Start:
        Dim i As Integer = 0
        Dim str As String
        Dim go As Boolean
        ' The first pass only finds out whether any row is checked, so that the user can be asked
        ' to confirm before anything is deleted.
        For i = 0 To ListView25.Items.Count - 1
            If ListView25.Items(i).Checked = True Then
                go = True
                Exit For
            End If
        Next
        ' b has no initializer, so jumping back to Start keeps its value of 1, and the
        ' confirmation box appears only once per click.
        Dim b As Integer
        If go Then
            If b < 1 Then
                If MsgBox("确实要删除这些链接吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    b = 1
                Else
                    Exit Sub
                End If
            End If
            ' Example: rows 0 to 3 with rows 1 and 2 checked. Row 1 is deleted and the scan
            ' restarts; the old row 2 is now at index 1, is deleted, and the next scan finds
            ' nothing checked.
            For i = 0 To ListView25.Items.Count - 1
                If ListView25.Items(i).Checked = True Then
                    If b > 0 Then
                        ' OleDb parameters are bound by position, so the "?" name has no effect;
                        ' the row's Tag holds the record id.
                        str = "delete * from links where id = ?"
                        oleComm.CommandText = str
                        oleComm.Parameters.Clear()
                        oleComm.Parameters.AddWithValue("?", ListView25.Items(i).Tag)
                        Err.Clear()
                        oleComm.ExecuteNonQuery()
                        ' If the delete fails, the row stays in the list and the remaining checked
                        ' rows are not processed.
                        If Err.Number <> 0 Then
                            MsgBox(Err.Description, MsgBoxStyle.Critical, "提示")
                            Exit Sub
                        End If
                        ListView25.Items.Remove(ListView25.Items(i))
                        GoTo Start
                    End If
                End If
            Next
        Else
            MsgBox("请选择您要删除的链接(列表打钩)！", MsgBoxStyle.Information, "提示")
        End If


    End Sub
    '全选
    Private Sub Button105_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The button caption also holds the toggle state: while it reads 全选 the click checks every
        ' row, otherwise it unchecks every row.
        If Button105.Text = "全选" Then
            Dim i As Integer
            For i = 0 To ListView25.Items.Count - 1 Step 1
                ListView25.Items(i).Checked = True
            Next
            Button105.Text = "全不选"
        Else
            Dim i As Integer
            For i = 0 To ListView25.Items.Count - 1 Step 1
                ListView25.Items(i).Checked = False
            Next
            Button105.Text = "全选"
        End If
    End Sub

#Region "点击上下文菜单时选择"
    ''' <summary>
    ''' Each click flips the item's own Checked state, so the context-menu entry acts as an on/off
    ''' option.
    ''' </summary>
    Private Sub chkpr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpr.Click
        chkpr.Checked = Not chkpr.Checked
    End Sub

    Private Sub chkalexa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkalexa.Click
        chkalexa.Checked = Not chkalexa.Checked
    End Sub

    Private Sub chkbaidus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbaidus.Click
        chkbaidus.Checked = Not chkbaidus.Checked
    End Sub

    Private Sub chkbaidusnap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbaidusnap.Click
        chkbaidusnap.Checked = Not chkbaidusnap.Checked
    End Sub

    Private Sub chkgoogles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkgoogles.Click
        chkgoogles.Checked = Not chkgoogles.Checked
    End Sub

    Private Sub chksitelink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksitelink.Click
        chksitelink.Checked = Not chksitelink.Checked
    End Sub

#End Region
    ''' <summary>
    ''' Check-all toggle for ListView21; it works the same way as the other caption-driven toggles.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Button3.Text = "全选" Then
            Dim i As Integer
            For i = 0 To ListView21.Items.Count - 1 Step 1
                ListView21.Items(i).Checked = True
            Next
            Button3.Text = "全不选"
        Else
            Dim i As Integer
            For i = 0 To ListView21.Items.Count - 1 Step 1
                ListView21.Items(i).Checked = False
            Next
            Button3.Text = "全选"
        End If
    End Sub

    '删除记录
    Private Sub Button99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If BaseFun.myConn.State = ConnectionState.Closed Then
            BaseFun.myConn.Open()
        End If
        Dim oleComm As OleDbCommand = New OleDbCommand
        oleComm.Connection = BaseFun.myConn
        ' Restarts the scan after each removal, as in the links delete above; d has no
        ' initializer, so the confirmation is asked only once.
        Start:
        Dim i As Integer = 0
        Dim str As String
        Dim go As Boolean
        For i = 0 To ListView20.Items.Count - 1
            If ListView20.Items(i).Checked = True Then
                go = True
                Exit For
            End If
        Next
        Dim d As Integer
        If go Then
            If d < 1 Then
                If MsgBox("确实要删除这些历史记录吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    d = 1
                Else
                    Exit Sub
                End If
            End If
            For i = 0 To ListView20.Items.Count - 1
                If ListView20.Items(i).Checked = True Then
                    If d > 0 Then
                        str = "delete * from seohis where id = ?"
                        oleComm.CommandText = str
                        oleComm.Parameters.Clear()
                        oleComm.Parameters.AddWithValue("?", ListView20.Items(i).Tag)
                        ' Unlike the links delete, the error number is not checked here, so the
                        ' row is removed from the list whether or not the delete ran.
                        oleComm.ExecuteNonQuery()
                        ListView20.Items.Remove(ListView20.Items(i))
                        GoTo Start
                    End If
                End If
            Next
        Else
            MsgBox("请选择您要删除的历史记录(列表前打钩)！", MsgBoxStyle.Information, "提示")
        End If

    End Sub
    '全选
    Private Sub Button100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Check-all toggle for ListView20, driven by the button caption.
        If Button100.Text = "全选" Then
            Dim i As Integer
            For i = 0 To ListView20.Items.Count - 1 Step 1
                ListView20.Items(i).Checked = True
            Next
            Button100.Text = "全不选"
        Else
            Dim i As Integer
            For i = 0 To ListView20.Items.Count - 1 Step 1
                ListView20.Items(i).Checked = False
            Next
            Button100.Text = "全选"
        End If
    End Sub
    '删除
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' t has no initializer and is not reset by the GoTo, so it stays True after the first
        ' removal; the second loop then simply finds nothing left to remove.
        Dim t As Boolean
        Start:
        Dim i As Integer = 0
        For i = 0 To ListView21.Items.Count - 1
            If ListView21.Items(i).Checked = True Then
                t = True
                Exit For
            End If
        Next
        If t = True Then
            ' Rows are removed only from the list; no database table is changed.
            For i = 0 To ListView21.Items.Count - 1
                If ListView21.Items(i).Checked = True Then
                    ListView21.Items.Remove(ListView21.Items(i))
                    GoTo Start
                End If
            Next
        Else
            MsgBox("请选择你要删除的记录？", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    Private Sub Panel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' Example: a panel 400 high gives a list 340 high and buttons at top 370, which keeps them
        ' inside the 60 pixels left below the list.
        ListView1.Width = Panel1.Width - 6
        ListView1.Height = Panel1.Height - 60
        Button4.Top = ListView1.Height + 30
        Button5.Top = ListView1.Height + 30
        Button8.Top = ListView1.Height + 30
    End Sub

    Private Sub GroupBox1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Resize
        ' 380 pixels of the group's height are kept for the other controls, and both lists leave a
        ' 12-pixel margin.
        ListView3.Height = GroupBox1.Height - 380
        ListView3.Width = GroupBox1.Width - 12
        ListView2.Width = GroupBox1.Width - 12
    End Sub


    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If ListView2.SelectedItems.Count > 0 Then
            ' The trimmed, lower-cased date is put into lblcheckdate before
            ' BaseLink.GetLinkCheckHis is called, so the label holds the current selection when
            ' that call runs.
            lblcheckdate.Text = ListView2.SelectedItems(0).Text.Trim.ToLower
            BaseLink.GetLinkCheckHis()
        End If
    End Sub

    Private Sub ListView3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.SelectedIndexChanged
        If ListView3.SelectedItems.Count > 0 Then
            ' Same as for the date list, but the selected link goes into lblchecklink before the
            ' history is loaded.
            lblchecklink.Text = ListView3.SelectedItems(0).Text.Trim.ToLower
            BaseLink.GetLinkCheckHis()
        End If
    End Sub

    '删除记录
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        On Error Resume Next
        If BaseFun.myConn.State = ConnectionState.Closed Then
            BaseFun.myConn.Open()
        End If
        Dim oleComm As OleDbCommand = New OleDbCommand
        oleComm.Connection = BaseFun.myConn
        Start:
        Dim i As Integer = 0
        Dim str As String
        Dim go As Boolean
        ' Same checked-row scan and restart-after-remove pattern as the other deletes, keyed by
        ' the check time instead of an id.
        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Checked = True Then
                go = True
                Exit For
            End If
        Next
        Dim c As Integer
        If go Then
            If c < 1 Then
                If MsgBox("确实要删除这些时间段的历史记录吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    c = 1
                Else
                    Exit Sub
                End If
            End If
            For i = 0 To ListView2.Items.Count - 1
                If ListView2.Items(i).Checked = True Then
                    ' The 所有日期 row is never deleted; if it is the only checked row, the scan finds
                    ' nothing to remove and the handler ends.
                    If c > 0 And ListView2.Items(i).Text <> "所有日期" Then
                        str = "delete * from linkcheck where checktime = ?"
                        oleComm.CommandText = str
                        oleComm.Parameters.Clear()
                        oleComm.Parameters.AddWithValue("?", ListView2.Items(i).Text.Trim)
                        oleComm.ExecuteNonQuery()
                        ListView2.Items.Remove(ListView2.Items(i))
                        GoTo Start
                    End If
                End If
            Next
        Else
            MsgBox("请选择您要删除的网站(列表打钩)！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub TabPage10_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage10.Resize
        Panel2.Width = TabPage10.Width - 250
        Panel2.Height = TabPage10.Height - 80
    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        On Error Resume Next

        ' An empty address stops the check before any state or thread changes.
        If ComboBox9.Text.Trim = "" Then
            MsgBox("必须要输入检测的网址！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' The caption decides the action: 开始检测 starts or resumes the check, and any other caption
        ' pauses it.
        If Button38.Text = "开始检测" Then
            If list.Count = 0 Then
                Button14.Enabled = False
                Button38.Enabled = False
                Button38.Text = "请稍等..."
            End If
            ' Lets the disabled buttons and the wait caption repaint before the long work below.
            My.Application.DoEvents()
            checkbadgo = True
            Dim n As Long = 0, c As Long = 0
            chkurl = ComboBox9.Text.Trim
            If chkurl <> oldchkurl Then
                If oldchkurl <> "" Then
                    listLink111.Clear()
                    list.Clear()
                    TreeView1.Nodes.Clear()
                    TreeView6.Nodes.Clear()
                    ListView4.Items.Clear()
                    t1.Resume()
                    allhtm = "#http://" & ComboBox9.Text.Trim.ToLower.Replace("http://", "")
                End If
            End If
            oldchkurl = chkurl
            ' After a pause the existing t1 is resumed; otherwise the views are cleared and a new
            ' t1 is started on BackgroundProcess1111.
            If status1.Text = "已暂停" Then
                Button38.Text = "暂停检测"
                t1.Resume()
            Else
                TreeView1.Nodes.Clear()
                TreeView6.Nodes.Clear()
                ListView4.Items.Clear()
                listLink111.Clear()
                allhtm = "#http://" & ComboBox9.Text.Trim.ToLower.Replace("http://", "")
                t1 = New Thread(AddressOf BackgroundProcess1111)
                t1.Start()
            End If
            status1.Text = "进行中..."
            Dim i As Integer
            ' Runs NumericUpDown5.Value + 1 tree levels. Before each level the loop reads
            ' checkbadgo, which the pause branch sets to False.
            For i = 1 To NumericUpDown5.Value + 1
                ' On pause, the caption and button are restored, and t1 is suspended only when the
                ' list already has entries.
                If checkbadgo = False Then
                    Button38.Text = "开始检测"
                    Button38.Enabled = True
                    If list.Count > 0 Then
                        t1.Suspend()
                    End If
                    Exit Sub
                Else
                    ' Level 1 builds the root from an empty list; every later level is built only
                    ' if the previous level made the list grow (c > n).
                    If i = 1 Then
                        If list.Count = 0 Then
                            FillNode1(Nothing, i)
                        End If
                        c = list.Count
                    ElseIf c > n Then
                        n = c
                        FillNode1(TreeView1.Nodes(0), i)
                        c = list.Count
                    End If
                End If
            Next

            ' Once every level has been built, the worker thread is aborted and the shared state
            ' is reset for the next run.
            t1.Abort()
            listLink111.Clear()
            oldchkurl = ""
            Button38.Text = "开始检测"
            Button38.Enabled = True
            Button14.Enabled = False
            status1.Text = "就绪"
            ' The completion message is shown only when the check found entries; list is cleared
            ' at the same time.
            If list.Count > 0 Then
                list.Clear()
                MsgBox("检测完毕", MsgBoxStyle.Information, "提示")
            End If

        Else
            ' Pause branch: t1 is suspended and checkbadgo is cleared. The button stays disabled
            ' with 正在暂停 until a running level loop sees the flag and restores it.
            status1.Text = "已暂停"
            t1.Suspend()
            checkbadgo = False
            Button38.Text = "正在暂停"
            Button38.Enabled = False
        End If

    End Sub


    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        MsgBox(e.Node.Tag)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error Resume Next
        TreeView1.Nodes(0).ExpandAll()
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error Resume Next
        TreeView1.Nodes(0).Collapse()
    End Sub
    Private Sub TreeView1_NodeMouseClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        MsgBox(e.Node.Tag)
    End Sub

    Private Sub TreeView6_NodeMouseClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView6.NodeMouseClick
        Dim i As Integer
        ' The node Tag holds bad links joined by "$"; empty pieces are skipped, so "a$b$" gives
        ' the two rows a and b.
        Dim s = Split(e.Node.Tag, "$")
        badlink.ListView1.Items.Clear()
        For i = 0 To UBound(s)
            If s(i) <> "" Then
                badlink.ListView1.Items.Add(s(i))
                My.Application.DoEvents()
            End If
        Next
        ' The bad-link list is filled first and then shown as a modal dialog.
        badlink.ShowDialog()
    End Sub

    Private Sub Groupbox3_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Groupbox3.Resize
        ' The tree keeps a 10-pixel side margin, and Button15 sits 25 pixels below it.
        TreeView1.Width = Groupbox3.Width - 10
        TreeView1.Height = Groupbox3.Height - 55
        Button15.Top = TreeView1.Height + 25
    End Sub

    Private Sub Groupbox4_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Resize
        ' TreeView6 and ListView4 get the same size, so whichever is showing fills the group box,
        ' and the three buttons sit below it.
        TreeView6.Width = GroupBox4.Width - 10
        TreeView6.Height = GroupBox4.Height - 55
        ListView4.Width = GroupBox4.Width - 10
        ListView4.Height = GroupBox4.Height - 55
        Button43.Top = ListView4.Height + 25
        Button44.Top = ListView4.Height + 25
        Button48.Top = ListView4.Height + 25
    End Sub

    Private Sub ListView4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView4.DoubleClick

    End Sub

    ''' <summary>
    ''' Stops every worker thread that is alive. When the check is paused, each thread is resumed
    ''' before Abort, so the abort reaches a running thread and not a suspended one.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        On Error Resume Next
        If t1.IsAlive Then
            If status1.Text = "已暂停" Then
                t1.Resume()
            End If
            t1.Abort()
        End If
        If t2.IsAlive Then
            If status1.Text = "已暂停" Then
                t2.Resume()
            End If
            t2.Abort()
        End If
        If t3.IsAlive Then
            If status1.Text = "已暂停" Then
                t3.Resume()
            End If
            t3.Abort()
        End If
        If t4.IsAlive Then
            If status1.Text = "已暂停" Then
                t4.Resume()
            End If
            t4.Abort()
        End If
        If t5.IsAlive Then
            If status1.Text = "已暂停" Then
                t5.Resume()
            End If
            t5.Abort()
        End If
        If t6.IsAlive Then
            If status1.Text = "已暂停" Then
                t6.Resume()
            End If
            t6.Abort()
        End If

        ' Resets the same state as a finished run, so the next start begins from an empty list.
        checkbadgo = False
        oldchkurl = ""
        listLink111.Clear()
        list.Clear()
        Button14.Enabled = False
        Button38.Enabled = True
        Button38.Text = "开始检测"
        status1.Text = "就绪"
        MsgBox("检测完毕！", MsgBoxStyle.Information, "提示")

    End Sub

    Private Sub TreeView3_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView3.AfterCollapse
        ' Changes the selected image when a node collapses or expands, so the icon shows the
        ' node's state.
        e.Node.SelectedImageKey = "root"
    End Sub

    Private Sub TreeView3_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView3.AfterExpand
        e.Node.SelectedImageKey = "gen"
    End Sub


    Private Sub TreeView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick

    End Sub
    ''' <summary>
    ''' Never returns on its own; it loops over list forever and ends only when its thread is
    ''' aborted.
    ''' </summary>
    Private Sub BackgroundProcessPR()
        On Error Resume Next
        Dim i As Integer
        Dim url1, rank As String
        Dim u As New PR
        Do While True
            For i = 0 To list.Count - 1
                url1 = list.Item(i)
                ' An empty listPr entry means no rank is known yet. A failed lookup leaves it
                ' empty, so the URL is tried again on the next pass.
                If listPr(url1) = "" Then
                    Err.Clear()
                    rank = u.GetPageRank(url1, 0)
                    If Err.Number = 0 Then
                        listPr(url1) = rank
                        SetPR(url1, rank)
                    End If
                End If
            Next
        Loop
    End Sub
    Private Sub BackgroundProcessPR1()
        On Error Resume Next
        Dim i As Integer
        Dim url1, rank As String
        Dim u As New PR
        Do While True
            For i = 0 To list.Count - 1
                url1 = list.Item(i)
                ' The "-" marker means a pending rank. SetPR1 replaces it in listPr only after it
                ' updates a matching ListView5 row, so URLs without a matching row are looked up
                ' again.
                If listPr(url1) = "-" Then
                    Err.Clear()
                    rank = u.GetPageRank(url1, -1)
                    If Err.Number = 0 Then SetPR1(url1, rank)
                End If
            Next
        Loop
    End Sub
    Private Sub BackgroundProcessCheck1()
        On Error Resume Next
        Dim i As Integer
        Dim p1, p2, p3, url1 As String
        Dim link As New LinkBase.Links
        Dim s As New CSeo
        Dim u As New PR
        Do While True
            For i = 0 To list.Count - 1
                url1 = list.Item(i)
                If listCheck(url1) = "" Then
                    ' The entry is set to "do" before the slow lookups, so later passes skip this
                    ' URL while it is being checked; it becomes "ok" once every result has been
                    ' posted.
                    listCheck(url1) = "do"
                    p2 = s.GetBaidu(url1, "site")
                    p1 = u.GetPageRank(url1, -1)
                    p3 = s.GetBaiduSnap(url1)
                    SetCheck1(url1, p1, p2, p3)
                    p1 = s.GetAlexa(url1)
                    ' InStr returns the match position and any non-zero value counts as True, so a
                    ' "no data" reply is stored as 0.
                    If InStr(p1, "无相关数据") Then
                        p1 = "0"
                    End If
                    p3 = s.GetGoogle(url1, "site")
                    ' Google's site count is passed before the Alexa value, so SetAlexa appends
                    ' the Google column first and the Alexa column after it.
                    SetAlexa(url1, p3, p1)
                    link.Url = chkurl
                    ' Checks how url1 links to the site under test (chkurl) and reports the link
                    ' as "url(text)", the position as "pos/count", and whether nofollow was found.
                    link.TryTime = 10
                    link.CheckLinkDetail(url1)
                    SetCheck1(url1, link.linkurl & "(" & link.linktxt & ")", link.linkpos & "/" & link.linknum, IIf(link.linknofollow, "发现", "未发现"))
                    listCheck(url1) = "ok"
                End If
            Next
        Loop
    End Sub

    Private Sub BackgroundProcessCheck()
        On Error Resume Next
        Dim i As Integer
        Dim url1 As String
        Dim link As New LinkBase.Links
        Do While True
            For i = 0 To list.Count - 1
                url1 = list.Item(i)
                If listCheck(url1) = "" Then
                    Err.Clear()
                    link.CheckBadLink("http://" & url1)
                    If Err.Number = 0 Then
                        listCheck(url1) = IIf(link.linkerr, "no", "ok")
                        SetCheck(url1, IIf(link.linkerr, "no", "ok"))
                    End If
                End If
            Next
        Loop
    End Sub
    '设置TreeView3中的标签
    Private Sub SetCheck(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        ' Called from worker threads: Invoke runs this same method with the same arguments on the
        ' UI thread and waits until it finishes.
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf Me.SetCheck)
            Me.Invoke(d, New Object() {v0, v1})
        Else
            Dim i, n As Integer
            For i = 0 To TreeView3.Nodes.Count - 1
                ' With CheckBox8 checked, URLs are matched against second-level nodes, otherwise
                ' against top-level nodes. Every match is updated, and its icon key becomes "ok"
                ' or "no".
                If CheckBox8.Checked Then
                    For n = 0 To TreeView3.Nodes(i).Nodes.Count - 1
                        If TreeView3.Nodes(i).Nodes(n).Tag = v0.Trim Then
                            TreeView3.Nodes(i).Nodes(n).ImageKey = v1
                            TreeView3.Nodes(i).Nodes(n).SelectedImageKey = v1
                        End If
                    Next
                Else
                    If TreeView3.Nodes(i).Tag = v0.Trim Then
                        TreeView3.Nodes(i).ImageKey = v1
                        TreeView3.Nodes(i).SelectedImageKey = v1
                    End If
                End If

            Next
        End If

    End Sub
    '设置TreeView3中的标签
    Private Sub SetPR(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf Me.SetPR)
            Me.Invoke(d, New Object() {v0, v1})
        Else
            Dim i, n As Integer
            For i = 0 To TreeView3.Nodes.Count - 1
                If CheckBox8.Checked Then
                    For n = 0 To TreeView3.Nodes(i).Nodes.Count - 1
                        If TreeView3.Nodes(i).Nodes(n).Tag = v0.Trim Then
                            ' Appends the rank to the node text: a node "a.com" with rank 3
                            ' becomes "a.com [PR=3]".
                            TreeView3.Nodes(i).Nodes(n).Text &= " [PR=" & v1 & "]"
                        End If
                    Next
                Else
                    If TreeView3.Nodes(i).Tag = v0.Trim Then
                        TreeView3.Nodes(i).Text &= " [PR=" & v1 & "]"
                    End If
                End If

            Next
        End If

    End Sub
    '设置ListView5中的PR
    Private Sub SetPR1(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf Me.SetPR1)
            Me.Invoke(d, New Object() {v0, v1})
        Else
            Dim i As Integer
            For i = 0 To ListView5.Items.Count - 1
                If ListView5.Items(i).Text.Trim = v0.Trim Then
                    ' Only rows with six subitems whose last column still holds "-" are updated.
                    ' Removing index 5 and then adding puts the new rank back at index 5.
                    If ListView5.Items(i).SubItems.Count = 6 Then
                        If ListView5.Items(i).SubItems(5).Text = "-" Then
                            ListView5.Items(i).SubItems.RemoveAt(5)
                            ListView5.Items(i).SubItems.Add(v1)
                            ' Replacing the "-" marker in listPr stops BackgroundProcessPR1 from
                            ' fetching this URL again.
                            Me.listPr.Item(v0) = v1
                        End If
                    End If
                End If
            Next
        End If

    End Sub
    '设置ListView8中的标签（Alexa等）
    Private Sub SetAlexa(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            ' Uses the three-argument delegate to marshal this call to the UI thread.
            Dim d As New SetTextDelegate1(AddressOf Me.SetAlexa)
            Me.Invoke(d, New Object() {v0, v1, v2})
        Else
            Dim i As Integer
            Dim url As String
            For i = 0 To ListView8.Items.Count - 1
                If CheckBox7.Checked Then
                    ' With CheckBox7 checked, the row text carries a suffix in parentheses, so
                    ' only the part before "(" is compared: "a.com(text)" is matched as "a.com".
                    url = ListView8.Items(i).Text.ToString.Trim.Split("(")(0)
                Else
                    url = ListView8.Items(i).Text.ToString.Trim
                End If
                If url = v0 Then
                    ListView8.Items(i).SubItems.Add(v1)
                    ListView8.Items(i).SubItems.Add(v2)
                    ' Only the first matching row gets the two new columns.
                    Exit For
                End If
            Next
        End If

    End Sub


End Class
End Namespace
