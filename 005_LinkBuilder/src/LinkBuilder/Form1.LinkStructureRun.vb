' Handles a form's link-management and link-check controls. Delete buttons remove checked rows
' from a ListView and the matching OleDb table. Check-all buttons toggle every row. Resize
' handlers lay out child controls inside their containers. Button38 runs a depth-limited crawl: it
' starts or resumes thread t1 on BackgroundProcess1111, then calls FillNode1 once per depth level
' on the UI thread. The handlers and the looping workers share list, listCheck, listPr,
' listLink111, checkbadgo and chkurl, and status1.Text set to "已暂停" serves as the pause flag read
' by Button38 and Button14.
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Threading
Imports System.Collections.Generic
Imports LinkBuilder.BaseFun
Imports System.web

Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button38 assigns t1 to BackgroundProcess1111, and BackgroundProcessCheck1 and
    ''' BackgroundProcessCheck2 abort t1 and t2 when a pass finds nothing to claim. Button14 tests
    ''' all six for IsAlive before aborting them.
    ''' </summary>
    Dim t1, t2, t3, t4, t5, t6 As Thread


    ''' <summary>
    ''' Holds the trimmed URL from ComboBox9 for the current run. The check workers copy it into
    ''' Links.Url before each CheckLinkDetail.
    ''' </summary>
    Dim chkurl As String
    ''' <summary>
    ''' URL of the previous start. When it is non-empty and differs from chkurl, Button38 wipes
    ''' earlier results first. Button38 and Button14 reset it to "" at the end of a run, so the next
    ''' start counts as fresh.
    ''' </summary>
    Dim oldchkurl As String

    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents lblcheckdate As System.Windows.Forms.Label
    Friend WithEvents lblchecklink As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Groupbox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button15 As System.Windows.Forms.Button

    ''' <summary>
    ''' Deletes checked links one at a time. Each deletion removes the list item and jumps back to
    ''' nextc1, because removal shifts indices and the For bound was fixed at loop entry. Example:
    ''' with items 0..3 and items 1 and 3 checked, the first pass deletes item 1; the rescan then
    ''' finds the old item 3 at index 2.
    ''' </summary>
    Private Sub Button104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button104.Click
        ' Errors are swallowed. Only the delete call is checked, through Err.Clear before it and
        ' Err.Number after it.
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim mycmd As New OleDbCommand
        mycmd.Connection = myConn
        Dim sq As String
        ' Declared above the label, so it keeps the user's Yes across GoTo restarts and the
        ' confirmation is asked only once.
        Dim osure As Integer
nextc1:
        Dim i1 As Integer = 0
        ' Has no initializer, so it stays True after the first restart. Once the last checked row
        ' is gone, the second loop finds nothing and the sub ends without the "please select"
        ' message.
        Dim ok1 As Boolean
        For i1 = 0 To ListView25.Items.Count - 1
            If ListView25.Items(i1).Checked = True Then
                ok1 = True
                Exit For
            End If
        Next
        If ok1 = True Then
            If osure < 1 Then
                Dim osure1 As MsgBoxResult
                osure1 = MsgBox("确实要删除这些链接吗？", MsgBoxStyle.YesNo, "提示")
                If osure1 = MsgBoxResult.Yes Then
                    osure = 1
                Else
                    Exit Sub
                End If
            End If
            For i1 = 0 To ListView25.Items.Count - 1
                If ListView25.Items(i1).Checked = True Then
                    If osure > 0 Then
                        sq = "delete * from links where id = ?"
                        mycmd.CommandText = sq
                        mycmd.Parameters.Clear()
                        ' The item's Tag carries the row id, passed through OleDb's positional "?"
                        ' parameter.
                        mycmd.Parameters.AddWithValue("?", ListView25.Items(i1).Tag)
                        Err.Clear()
                        mycmd.ExecuteNonQuery()
                        ' A failed delete exits before the item is removed, so the list keeps
                        ' showing the row that is still in the table.
                        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "提示") : Exit Sub
                        ListView25.Items.Remove(ListView25.Items(i1))
                        GoTo nextc1
                    End If
                End If
            Next
        Else
            MsgBox("请选择您要删除的链接(列表打钩)！", MsgBoxStyle.Information, "提示")
        End If

    End Sub
    ''' <summary>
    ''' The button caption is the toggle state. "全选" checks every row and flips the caption to
    ''' "全不选", and the other caption unchecks every row and flips it back.
    ''' </summary>
    Private Sub Button105_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button105.Click
        Dim i1 As Integer
        If Button105.Text = "全选" Then
            For i1 = 0 To ListView25.Items.Count - 1
                ListView25.Items(i1).Checked = True
            Next
            Button105.Text = "全不选"
        Else

            For i1 = 0 To ListView25.Items.Count - 1
                ListView25.Items(i1).Checked = False
            Next
            Button105.Text = "全选"
        End If

    End Sub

    ''' <summary>
    ''' Same caption-driven check-all toggle, applied to ListView21.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i1 As Integer
        If Button3.Text = "全选" Then
            For i1 = 0 To ListView21.Items.Count - 1
                ListView21.Items(i1).Checked = True
            Next
            Button3.Text = "全不选"
        Else

            For i1 = 0 To ListView21.Items.Count - 1
                ListView21.Items(i1).Checked = False
            Next
            Button3.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Same delete-and-restart pattern as Button104, against the seohis table and ListView20.
    ''' </summary>
    Private Sub Button99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button99.Click
        On Error Resume Next
        If BaseFun.myConn.State = ConnectionState.Closed Then
            BaseFun.myConn.Open()
        End If
        Dim mycmd As New OleDbCommand
        mycmd.Connection = BaseFun.myConn
        Dim sq As String
        Dim osure As Integer
nextc1:
        Dim i1 As Integer = 0
        Dim ok1 As Boolean
        For i1 = 0 To ListView20.Items.Count - 1
            If ListView20.Items(i1).Checked = True Then
                ok1 = True
                Exit For
            End If
        Next
        If ok1 = True Then
            If osure < 1 Then
                Dim osure1 As MsgBoxResult
                osure1 = MsgBox("确实要删除这些历史记录吗？", MsgBoxStyle.YesNo, "提示")
                If osure1 = MsgBoxResult.Yes Then
                    osure = 1
                Else
                    Exit Sub
                End If
            End If
            For i1 = 0 To ListView20.Items.Count - 1
                If ListView20.Items(i1).Checked = True Then
                    If osure > 0 Then
                        sq = "delete * from seohis where id = ?"
                        mycmd.CommandText = sq
                        mycmd.Parameters.Clear()
                        mycmd.Parameters.AddWithValue("?", ListView20.Items(i1).Tag)
                        ' There is no Err check here. Under On Error Resume Next a failed delete
                        ' still removes the item from the view.
                        mycmd.ExecuteNonQuery()
                        ListView20.Items.Remove(ListView20.Items(i1))
                        GoTo nextc1
                    End If
                End If
            Next
        Else
            MsgBox("请选择您要删除的历史记录(列表前打钩)！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Caption-driven check-all toggle for ListView20.
    ''' </summary>
    Private Sub Button100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button100.Click
        Dim i1 As Integer
        If Button100.Text = "全选" Then
            For i1 = 0 To ListView20.Items.Count - 1
                ListView20.Items(i1).Checked = True
            Next
            Button100.Text = "全不选"
        Else

            For i1 = 0 To ListView20.Items.Count - 1
                ListView20.Items(i1).Checked = False
            Next
            Button100.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Removes checked ListView21 items from the view only, with no database call. It restarts the
    ''' scan after each removal because indices shift.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim i As Integer
        Dim oks As Boolean
timflag:
        For i = 0 To ListView21.Items.Count - 1
            If ListView21.Items(i).Checked = True Then
                oks = True
                Exit For
            End If
        Next
        If oks = True Then
            For i = 0 To ListView21.Items.Count - 1
                If ListView21.Items(i).Checked Then
                    ListView21.Items.Remove(ListView21.Items(i))
                    GoTo timflag
                End If
            Next
        Else
            MsgBox("请选择你要删除的记录？", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Keeps ListView1 filling Panel1 and the three buttons 30 px below it. Example: a 400×300
    ''' panel gives a 394×240 list with buttons at top 270.
    ''' </summary>
    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        On Error Resume Next
        ListView1.Width = Panel1.Width - 6
        ListView1.Height = Panel1.Height - 60
        Button4.Top = ListView1.Height + 30
        Button5.Top = ListView1.Height + 30
        Button8.Top = ListView1.Height + 30
    End Sub


    ''' <summary>
    ''' ListView3 takes the box height minus 380 (for example 600 → 220). Both lists take the box
    ''' width minus 12.
    ''' </summary>
    Private Sub GroupBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Resize
        On Error Resume Next

        ListView3.Height = GroupBox1.Height - 380
        ListView3.Width = GroupBox1.Width - 12
        ListView2.Width = GroupBox1.Width - 12
    End Sub

    ''' <summary>
    ''' Stores the selected date, trimmed and lower-cased, in lblcheckdate before calling
    ''' GetLinkCheckHis.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If ListView2.SelectedItems.Count > 0 Then
            lblcheckdate.Text = ListView2.SelectedItems(0).Text.Trim.ToLower
            BaseLink.GetLinkCheckHis()
        End If
    End Sub
    ''' <summary>
    ''' Stores the selected link, trimmed and lower-cased, in lblchecklink before calling
    ''' GetLinkCheckHis.
    ''' </summary>
    Private Sub ListView3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView3.SelectedIndexChanged
        If ListView3.SelectedItems.Count > 0 Then
            lblchecklink.Text = ListView3.SelectedItems(0).Text.Trim.ToLower
            BaseLink.GetLinkCheckHis()
        End If
    End Sub

    ''' <summary>
    ''' Deletes linkcheck rows whose checktime equals a checked item's text, restarting after each
    ''' removal. The "所有日期" row is never deleted, so when it is the only checked row the loop simply
    ''' ends.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        On Error Resume Next
        If BaseFun.myConn.State = ConnectionState.Closed Then
            BaseFun.myConn.Open()
        End If
        Dim mycmd As New OleDbCommand
        mycmd.Connection = BaseFun.myConn
        Dim sq As String
        Dim osure As Integer
nextc1:
        Dim i1 As Integer = 0
        Dim ok1 As Boolean
        For i1 = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i1).Checked = True Then
                ok1 = True
                Exit For
            End If
        Next
        If ok1 = True Then
            If osure < 1 Then
                Dim osure1 As MsgBoxResult
                osure1 = MsgBox("确实要删除这些时间段的历史记录吗？", MsgBoxStyle.YesNo, "提示")
                If osure1 = MsgBoxResult.Yes Then
                    osure = 1
                Else
                    Exit Sub
                End If
            End If
            For i1 = 0 To ListView2.Items.Count - 1
                If ListView2.Items(i1).Checked = True Then
                    If osure > 0 And Not ListView2.Items(i1).Text = "所有日期" Then
                        sq = "delete * from linkcheck where checktime = ?"
                        mycmd.CommandText = sq
                        mycmd.Parameters.Clear()
                        mycmd.Parameters.AddWithValue("?", ListView2.Items(i1).Text.Trim)
                        mycmd.ExecuteNonQuery()
                        ListView2.Items.Remove(ListView2.Items(i1))
                        GoTo nextc1
                    End If
                End If
            Next
        Else
            MsgBox("请选择您要删除的网站(列表打钩)！", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    ''' <summary>
    ''' Panel2 stays 250 px narrower and 80 px shorter than the tab page.
    ''' </summary>
    Private Sub TabPage10_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage10.Resize
        Panel2.Width = TabPage10.Width - 250
        Panel2.Height = TabPage10.Height - 80
    End Sub


    ''' <summary>
    ''' Start, resume and pause share one button, told apart by its caption. The "开始检测" branch
    ''' starts or resumes the crawl, and the Else branch pauses it.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        On Error Resume Next

        If ComboBox9.Text.Trim = "" Then
            MsgBox("必须要输入检测的网址！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If Button38.Text = "开始检测" Then
            ' When nothing has been collected yet, both buttons are disabled during the first
            ' pass. DoEvents then repaints the new caption.
            If list.Count = 0 Then
                Button14.Enabled = False
                Button38.Enabled = False
                Button38.Text = "请稍等..."
            End If
            My.Application.DoEvents()
            checkbadgo = True
            ' v1 and v2 record list.Count before and after each depth pass. They decide whether a
            ' deeper pass is worth running.
            Dim v1, v2 As Long
            v1 = 0
            v2 = 0

            chkurl = ComboBox9.Text.Trim
            ' A changed URL discards the previous site's trees, lists and collections and rebuilds
            ' allhtm.
            If chkurl <> oldchkurl Then
                If oldchkurl <> "" Then
                    listLink111.Clear()
                    list.Clear()
                    TreeView1.Nodes.Clear()
                    TreeView6.Nodes.Clear()
                    ListView4.Items.Clear()
                    t1.Resume()
                    allhtm = "#http://" & ComboBox9.Text.Trim.ToLower().Replace("http://", "")
                End If
            End If
            oldchkurl = chkurl


            ' A paused run resumes t1 and keeps its collected data. Otherwise everything is
            ' cleared and a new t1 is started on BackgroundProcess1111.
            If status1.Text = "已暂停" Then
                Button38.Text = "暂停检测"
                t1.Resume()
            Else
                TreeView1.Nodes.Clear()
                TreeView6.Nodes.Clear()
                ListView4.Items.Clear()
                listLink111.Clear()
                allhtm = "#http://" & ComboBox9.Text.Trim.ToLower().Replace("http://", "")
                t1 = New Thread(AddressOf BackgroundProcess1111)
                t1.Start()
            End If
            status1.Text = "进行中..."
            Dim i As Integer
            ' Runs up to NumericUpDown5.Value + 1 passes. Example: a value of 2 allows passes 1–3.
            ' If pass 1 leaves list at 5, pass 2 runs and sets v1 = 5; if pass 2 leaves it at 5,
            ' pass 3 is skipped.
            For i = 1 To NumericUpDown5.Value + 1
                ' checkbadgo is cleared by the pause branch below. The loop then leaves with t1
                ' suspended and the collections intact for a later resume.
                If checkbadgo = False Then
                    Button38.Text = "开始检测"
                    Button38.Enabled = True
                    If list.Count > 0 Then
                        t1.Suspend()
                    End If
                    Exit Sub
                End If
                ' Pass 1 seeds the crawl only when list is empty. Later passes expand from the
                ' first root node, and only when the previous pass grew list.
                If i = 1 Then
                    If list.Count = 0 Then
                        FillNode1(Nothing, i)
                    End If
                    v2 = list.Count
                Else
                    If v2 > v1 Then
                        v1 = v2
                        FillNode1(Me.TreeView1.Nodes(0), i)
                        v2 = list.Count
                    End If
                End If
            Next
            ' After the last pass the worker is aborted and oldchkurl is cleared, so the next
            ' click starts afresh. "检测完毕" appears only if something was collected.
            t1.Abort()

            listLink111.Clear()
            oldchkurl = ""
            Button38.Text = "开始检测"
            Button38.Enabled = True
            Button14.Enabled = False
            status1.Text = "就绪"
            If list.Count > 0 Then
                list.Clear()
                MsgBox("检测完毕", MsgBoxStyle.Information, "提示")
            End If
        Else
            ' Pausing sets the status text that later calls test, suspends t1, and disables the
            ' button until the running loop sees checkbadgo = False.
            status1.Text = "已暂停"
            t1.Suspend()
            checkbadgo = False
            Button38.Text = "正在暂停"
            Button38.Enabled = False

        End If
    End Sub


    ''' <summary>
    ''' Shows the clicked node's Tag.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        MsgBox(e.Node.Tag)

    End Sub
    ''' <summary>
    ''' Expands everything under the first root. On Error Resume Next covers an empty tree.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error Resume Next

        TreeView1.Nodes(0).ExpandAll()

    End Sub

    ''' <summary>
    ''' Collapses the first root. An empty tree raises an error that is ignored.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error Resume Next
        TreeView1.Nodes(0).Collapse()
    End Sub
    Private Sub TreeView1_NodeMouseClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        MsgBox(e.Node.Tag)
    End Sub
    ''' <summary>
    ''' The node Tag is a "$"-joined list of links, and empty pieces are skipped (for example
    ''' "a$$b$" gives a and b). The links fill the badlink dialog, which opens modally.
    ''' </summary>
    Private Sub TreeView6_NodeMouseClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView6.NodeMouseClick
        Dim i As Integer
        Dim vs As Object
        vs = Split(CStr(e.Node.Tag), "$")
        badlink.ListView1.Items.Clear()
        For i = 0 To UBound(vs)
            If vs(i) <> "" Then
                badlink.ListView1.Items.Add(vs(i))
                My.Application.DoEvents()
            End If
        Next
        badlink.ShowDialog()
    End Sub
    ''' <summary>
    ''' TreeView1 fills Groupbox3 minus 10 by 55 px, with Button15 25 px below it.
    ''' </summary>
    Private Sub Groupbox3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Groupbox3.Resize
        TreeView1.Width = Groupbox3.Width - 10
        TreeView1.Height = Groupbox3.Height - 55
        Button15.Top = TreeView1.Height + 25
    End Sub

    ''' <summary>
    ''' TreeView6 and ListView4 get the same rectangle, and the three buttons sit 25 px below
    ''' ListView4.
    ''' </summary>
    Private Sub Groupbox4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Groupbox4.Resize
        TreeView6.Width = GroupBox4.Width - 10
        TreeView6.Height = GroupBox4.Height - 55
        ListView4.Width = GroupBox4.Width - 10
        ListView4.Height = GroupBox4.Height - 55
        Button43.Top = ListView4.Height + 25
        Button44.Top = ListView4.Height + 25
        Button48.Top = ListView4.Height + 25
    End Sub


    ''' <summary>
    ''' Fills the badlink dialog with the item's "$"-separated links and an eight-row property
    ''' table. URL comes from the item text, status from subitem 2 and depth from subitem 1. The
    ''' remaining rows come from the HTTP header dictionary listH returns for the URL.
    ''' </summary>
    Private Sub ListView4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView4.DoubleClick
        On Error Resume Next
        Dim aaur As String
        aaur = ListView4.SelectedItems(0).Text
        Dim i As Integer
        Dim idx As Integer
        idx = ListView4.SelectedItems(0).Index
        Dim d As Dictionary(Of String, String)
        Dim vs As Object
        vs = Split(CStr(ListView4.Items(idx).Tag), "$")
        badlink.ListView1.Items.Clear()
        For i = 0 To UBound(vs)
            If vs(i) <> "" Then
                badlink.ListView1.Items.Add(vs(i))
                My.Application.DoEvents()
            End If
        Next
        For i = 0 To TreeView6.Nodes(idx).Nodes.Count - 1
            My.Application.DoEvents()
        Next
        ' Dictionary lookups throw on a missing header key. Under On Error Resume Next that row is
        ' left without a value.
        d = listH(aaur)
        badlink.ListView4.Items.Clear()
        badlink.ListView4.Items.Add("链接URL")
        badlink.ListView4.Items.Add("链接状态")
        badlink.ListView4.Items.Add("链接深度")
        badlink.ListView4.Items.Add("网页大小")
        badlink.ListView4.Items.Add("网页类型")
        badlink.ListView4.Items.Add("网页服务器时间")
        badlink.ListView4.Items.Add("网页最后更新时间")
        badlink.ListView4.Items.Add("网页服务器类型")
        badlink.ListView4.Items(0).SubItems.Add(ListView4.Items(idx).Text)
        badlink.ListView4.Items(1).SubItems.Add(ListView4.Items(idx).SubItems(2).Text)
        badlink.ListView4.Items(2).SubItems.Add(ListView4.Items(idx).SubItems(1).Text)

        badlink.ListView4.Items(3).SubItems.Add(d("Content-Length"))
        badlink.ListView4.Items(4).SubItems.Add(d("Content-Type"))
        badlink.ListView4.Items(5).SubItems.Add(d("Date"))
        badlink.ListView4.Items(6).SubItems.Add(d("Last-Modified"))
        badlink.ListView4.Items(7).SubItems.Add(d("Server"))
        badlink.ShowDialog()
    End Sub

    ''' <summary>
    ''' Stops all six worker threads. A paused thread is resumed before Abort so Abort is not called
    ''' on a suspended thread. Errors from a thread field still Nothing are ignored.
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

        ' Resets shared crawl state and returns the buttons and status to ready, so the next
        ' Button38 click starts a fresh run.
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


    ''' <summary>
    ''' Swaps the selected image key when a node collapses ("root") or expands ("gen").
    ''' </summary>
    Private Sub TreeView3_AfterCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        e.Node.SelectedImageKey = "root"
    End Sub

    Private Sub TreeView3_AfterExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        e.Node.SelectedImageKey = "gen"
    End Sub


    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick

    End Sub

    ''' <summary>
    ''' Polls list and fills in ranks for sites whose listPr entry is "-", passing each result to
    ''' SetPR1.
    ''' </summary>
    Private Sub BackgroundProcessPR1()
        On Error Resume Next
        Dim i As Integer
        Dim osite As String
        Dim prr As String
        Dim ipr As New PR
nextw:
        ' This loop never ends by itself. It rescans list, fetching a rank only for sites still
        ' marked "-", and stops only when the thread is aborted (AbortRequested).
        If AbortRequested() Then Exit Sub
        ' The bound is read once per pass, so sites appended to list during a pass are handled on
        ' the next one.
        For i = 0 To list.Count - 1
            osite = list(i)
            If listPr(osite) = "-" Then
                prr = ipr.GetPageRank(osite, -1)
                SetPR1(osite, prr)
            End If
        Next
        GoTo nextw

    End Sub

    ''' <summary>
    ''' Each pass handles only sites that ClaimCheck accepts. It gathers the Baidu site count, the
    ''' rank, the Baidu snapshot and the Alexa and Google figures, checks the site's link to chkurl,
    ''' and then marks the site "ok" in listCheck.
    ''' </summary>
    Private Sub BackgroundProcessCheck1()
        On Error Resume Next
        Dim i As Integer
        Dim osite As String
        Dim mysite, mypr As String
        Dim chklink1 As New LinkBase.Links
        Dim mm As Integer
        Dim chktp As String
        Dim linkz, linkt As String
        Dim iseo As [CSeo]
        iseo = New CSeo
        Dim ipr As New PR
checknext1:
        If AbortRequested() Then Exit Sub
        For i = 0 To list.Count - 1
            osite = list(i)
            If ClaimCheck(listCheck, osite) Then
                mysite = iseo.GetBaidu(osite, "site")
                mypr = ipr.GetPageRank(osite, -1)
                chktp = iseo.GetBaiduSnap(osite)
                ' A snapshot result of "-1" is displayed as "-". An Alexa reply containing "无相关数据"
                ' becomes "0".
                If chktp = "-1" Then
                    chktp = "-"
                End If
                SetCheck1(osite, mypr, mysite, chktp)
                linkz = iseo.GetAlexa(osite)
                If InStr(linkz, "无相关数据") <> 0 Then
                    linkz = "0"
                End If
                linkt = iseo.GetGoogle(osite, "site")
                SetAlexa(osite, linkt, linkz)
                chklink1.Url = chkurl
                ' Allows CheckLinkDetail 10 tries. The second SetCheck1 call reports the found
                ' link as url(text), its position over the link count, and whether nofollow was
                ' found.
                chklink1.TryTime = 10
                chklink1.CheckLinkDetail(osite)
                SetCheck1(osite, chklink1.linkurl & "(" & chklink1.linktxt & ")", chklink1.linkpos & "/" & chklink1.linknum, IIf(chklink1.linknofollow, "发现", "未发现"))
                listCheck(osite) = "ok"
                mm = mm + 1
            End If
        Next
        ' A pass that claimed no site aborts t1 and returns. Otherwise the counter resets and the
        ' scan repeats.
        If mm = 0 Then
            t1.Abort()
            Exit Sub
        End If
        mm = 0

        GoTo checknext1
    End Sub
    ''' <summary>
    ''' Identical to BackgroundProcessCheck1, except that a pass claiming nothing aborts t2.
    ''' </summary>
    Private Sub BackgroundProcessCheck2()
        On Error Resume Next
        Dim i As Integer
        Dim osite As String
        Dim mysite, mypr As String
        Dim chklink1 As New LinkBase.Links
        Dim mm As Integer
        Dim chktp As String
        Dim linkz, linkt As String
        Dim iseo As [CSeo]
        iseo = New CSeo
        Dim ipr As New PR
checknext2:
        If AbortRequested() Then Exit Sub
        For i = 0 To list.Count - 1
            osite = list(i)
            If ClaimCheck(listCheck, osite) Then
                mysite = iseo.GetBaidu(osite, "site")
                mypr = ipr.GetPageRank(osite, -1)
                chktp = iseo.GetBaiduSnap(osite)
                If chktp = "-1" Then
                    chktp = "-"
                End If
                SetCheck1(osite, mypr, mysite, chktp)
                linkz = iseo.GetAlexa(osite)
                If InStr(linkz, "无相关数据") <> 0 Then
                    linkz = "0"
                End If
                linkt = iseo.GetGoogle(osite, "site")
                SetAlexa(osite, linkt, linkz)
                chklink1.Url = chkurl
                chklink1.TryTime = 10
                chklink1.CheckLinkDetail(osite)
                SetCheck1(osite, chklink1.linkurl & "(" & chklink1.linktxt & ")", chklink1.linkpos & "/" & chklink1.linknum, IIf(chklink1.linknofollow, "发现", "未发现"))
                listCheck(osite) = "ok"
                mm = mm + 1
            End If
        Next
        ' With nothing claimed in this pass, t2 is aborted and the loop ends.
        If mm = 0 Then
            t2.Abort()
            Exit Sub
        End If
        mm = 0
        GoTo checknext2
    End Sub

End Class
End Namespace
