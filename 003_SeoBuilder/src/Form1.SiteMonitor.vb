' Runs the site-monitoring tabs: one button starts an SEO-metric query, a friendly-link check or a
' keyword-rank check on worker threads, and a second button stops whichever one was started. The
' caption of Button127, set by TabControl19 when a tab is chosen, selects the mode for both
' buttons. Work is handed to the threads through the form-level collections list, list1, listw and
' listchkkws and the field checkkeypos, which are filled here before each thread starts. The
' remaining handlers manage the site, link and history lists, delete link and SEO-history rows
' from the OleDb database through myConn, and toggle check marks.
Imports System.Threading
Imports System.Timers
Imports Microsoft.Win32
Imports System.Windows.Forms.VisualStyles
Imports System.Management
Imports System.Web
Imports System.Data.OleDb
Imports System.Data

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Caption of Button127 when the current check was started.
    Private startedMode As String

    ''' <summary>
    ''' Dispatches on Button127's caption: "开始查询SEO指数" queries metrics for checked sites, "开始检测友情链接"
    ''' checks the selected site's checked links, and any other caption (in practice the
    ''' keyword-rank caption) checks keyword rankings. Each branch switches TabControl19 to the
    ''' matching result tab, validates the selection, fills the shared collections and then starts
    ''' its thread or threads.
    ''' </summary>
    Private Sub Button127_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button127.Click
        On Error Resume Next
        Dim i As Integer
        Dim sCol As String
        Dim j As Integer
        Dim ischked As Boolean

        ' Recorded before any branch runs so Button128 can stop the right work even after a tab
        ' change has rewritten Button127's caption.
        startedMode = Button127.Text

        If Button127.Text = "开始查询SEO指数" Then
            TabControl19.SelectedIndex = 0

            ' Removing the sorter keeps result rows in the order they are added while the worker
            ' fills the list.
            ListView19.ListViewItemSorter = Nothing


            ' Any one checked site sets ischked; it is never reset, so a single checked item is
            ' enough to pass the test below.
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items(i).Checked Then
                    ischked = True
                End If
            Next

            If ischked = True Then
                ' Column 0 holds the site and every later column names a metric to query, so a
                ' count of one or less means no metric has been chosen.
                If ListView19.Columns.Count <= 1 Then
                    MsgBox("请至少选择一个需要检测SEO指数的项目。", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If

                status1.Text = "进行中..."
                ' list is the work queue read by the SEO thread, so it is emptied before being
                ' refilled; ListView22 keeps the full per-site results that ListView14's selection
                ' handler later copies back into ListView19.
                list.Clear()
                list1.Clear()
                ListView19.Items.Clear()
                ListView22.Items.Clear()

            Else
                MsgBox("请钩选一个需要查询SEO指数的网站！", MsgBoxStyle.Information, "提示")
                Exit Sub

            End If

            ' Builds one queue entry per checked site: the site name followed by each metric
            ' column's caption in lower case, joined by "~".
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items(i).Checked Then
                    sCol = ListView14.Items(i).Text.Trim
                    ListView19.Items.Add(ListView14.Items(i).Text.Trim)
                    ListView22.Items.Add(ListView14.Items(i).Text.Trim)

                    ' For site "a.com" with metric columns "PR" and "Alexa", the entry becomes
                    ' "a.com~pr~alexa".
                    For j = 1 To ListView19.Columns.Count - 1
                        sCol = sCol & "~" & ListView19.Columns(j).Text.ToLower
                    Next

                    list.Add(sCol)
                    sCol = ""
                End If
            Next

            ' Site and option controls are locked while the thread runs, and only Button128 can be
            ' pressed until the run is stopped.
            GroupBox19.Enabled = False

            Button127.Enabled = False
            Button128.Enabled = True

            Timer4.Enabled = True

            ' A single thread does the SEO query; the link check below may use up to ten.
            t1 = New Thread(AddressOf BackgroundProcessSeo)
            t1.Start()


        ElseIf Button127.Text = "开始检测友情链接" Then
            TabControl19.SelectedIndex = 2

            Dim gpt As String = GroupBox35.Text
            Dim sid As String
            ' The caption has the form "<site>的友情链接", so the text before the first "的" is the
            ' site; a caption starting with "网站" means no site has been chosen yet. For example,
            ' "a.com的友情链接" gives "a.com".
            sid = gpt.Split("的")(0)
            If sid = "网站" Then
                MsgBox("请选择一个需要检测友情链接的网站！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If


            ListView21.Items.Clear()

            ' Each checked link is shown in ListView21, queued in list and added to listw keyed by
            ' its text with an empty value, for the checker threads to fill in.
            For i = 0 To ListView25.Items.Count - 1
                If ListView25.Items(i).Checked Then
                    ischked = True
                    ListView21.Items.Add(ListView25.Items(i).Text)
                    list.Add(ListView25.Items(i).Text)
                    listw.Add(ListView25.Items(i).Text, "")

                End If
            Next

            ListView21.ListViewItemSorter = Nothing

            If ischked = True Then
                status1.Text = "进行中..."
                GroupBox34.Enabled = False

                Timer3.Enabled = True
                Button127.Enabled = False
                Button128.Enabled = True

                ' Starts NumericUpDown8.Value threads, all running BackgroundProcessCheckLink on
                ' the same shared collections. For example, a value of 3 starts t1, t2 and t3;
                ' values above 10 start no further threads because only cases 1 to 10 exist.
                For i = 1 To NumericUpDown8.Value

                    Select Case i
                        Case 1
                            t1 = New Thread(AddressOf BackgroundProcessCheckLink)
                            t1.Start()
                        Case 2
                            t2 = New Thread(AddressOf BackgroundProcessCheckLink)
                            t2.Start()
                        Case 3
                            t3 = New Thread(AddressOf BackgroundProcessCheckLink)
                            t3.Start()
                        Case 4
                            t4 = New Thread(AddressOf BackgroundProcessCheckLink)
                            t4.Start()
                        Case 5
                            t5 = New Thread(AddressOf BackgroundProcessCheckLink)
                            t5.Start()
                        Case 6
                            t6 = New Thread(AddressOf BackgroundProcessCheckLink)
                            t6.Start()
                        Case 7
                            t7 = New Thread(AddressOf BackgroundProcessCheckLink)
                            t7.Start()
                        Case 8
                            t8 = New Thread(AddressOf BackgroundProcessCheckLink)
                            t8.Start()
                        Case 9
                            t9 = New Thread(AddressOf BackgroundProcessCheckLink)
                            t9.Start()
                        Case 10
                            t10 = New Thread(AddressOf BackgroundProcessCheckLink)
                            t10.Start()
                    End Select

                Next



            Else
                ' When nothing was checked, an empty link list gets its own message asking the
                ' user to add links first.
                If ListView25.Items.Count = 0 Then
                    MsgBox("请先添加该网站的友情链接，然后在选择检测！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If

                MsgBox("请选择一个需要检测的友情链接！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

        Else
            ' Keyword-rank mode. The buttons are swapped before validation, so the early exit at
            ' the missing-site check has to restore them.
            TabControl19.SelectedIndex = 4

            Button127.Enabled = False
            Button128.Enabled = True

            listw.Clear()
            listchkkws.Clear()

            ' seook1 is cleared before each run and is then left to the rank thread.
            seook1 = False

            ' With CheckBox1 cleared, only the site named in GroupBox13's caption ("<site>的关键词列表")
            ' is checked; with it checked, every checked site in ListView14 is queued instead.
            If CheckBox1.Checked = False Then
                Dim gpt As String = GroupBox13.Text
                Dim sid1 As String
                sid1 = gpt.Split("的")(0)
                If sid1 = "网站" Then
                    MsgBox("必须要先选定一个网站！", MsgBoxStyle.Information, "提示")
                    Button127.Enabled = True
                    Button128.Enabled = False
                    Exit Sub
                End If
                ' listchkkws holds the sites whose keywords the rank thread will check.
                listchkkws.Add(sid1)
            Else
                '全选关键词

                For i = 0 To ListView14.Items.Count - 1
                    ' Site names are trimmed, matching how the SEO branch reads ListView14.
                    If ListView14.Items(i).Checked Then
                        listchkkws.Add(ListView14.Items(i).Text.Trim)
                    End If
                Next


            End If

            ' Sorting is switched off and the old rows cleared so the rank thread's results appear
            ' in arrival order.
            ListView26.ListViewItemSorter = Nothing

            ListView26.Items.Clear()


            Timer4.Enabled = True

            ' The ComboBox8 selection is copied to a field because the worker thread reads
            ' checkkeypos instead of the control.
            checkkeypos = ComboBox8.Text

            ' Held in its own field so Button128 can abort it.
            tCheckKeyRank = New Thread(AddressOf CheckKeyRank)
            tCheckKeyRank.Start()
        End If


    End Sub

    ''' <summary>
    ''' Keeps ListView20 filling the tab, with a 15-pixel margin on the width and 70 pixels left at
    ''' the bottom, and places the three buttons 40 pixels below the list's bottom edge.
    ''' </summary>
    Private Sub TabPage30_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage30.Resize
        On Error Resume Next

        ListView20.Width = TabPage30.Width - 15
        ListView20.Height = TabPage30.Height - 70

        Button98.Top = ListView20.Height + 40
        Button99.Top = ListView20.Height + 40
        Button100.Top = ListView20.Height + 40

    End Sub

    ''' <summary>
    ''' Reloads the active tab's contents for the site selected in ListView14. It does nothing while
    ''' status1 shows "进行中...", so a running check's lists are not replaced.
    ''' </summary>
    Private Sub ListView14_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView14.SelectedIndexChanged
        On Error Resume Next
        '选择项目 
        Dim i As Integer

        If ListView14.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        If status1.Text = "进行中..." Then
            Exit Sub
        End If

        Select Case TabControl19.SelectedIndex
            Case 0
                ' Rebuilds ListView19 from ListView22 for the selected site only, copying every
                ' subitem from column 1 up to the last column.
                ListView19.Items.Clear()

                Dim j As Integer
                For i = 0 To ListView22.Items.Count - 1
                    If ListView22.Items(i).Text = ListView14.SelectedItems(0).Text Then
                        ListView19.Items.Add(ListView22.Items(i).Text)
                        For j = 1 To ListView22.Columns.Count - 1
                            ListView19.Items(ListView19.Items.Count - 1).SubItems.Add(ListView22.Items(i).SubItems(j).Text)
                        Next
                    End If

                Next


            Case 1
                ' lblsite holds the site that SeoHis works with, so it is set before the call.
                lblsite.Text = ListView14.SelectedItems(0).Text
                SeoHis()

            Case 2

                GroupBox35.Text = ListView14.SelectedItems(0).Text & "的友情链接"
                ' DoEvents repaints the new caption before the possibly slow load; the caption is
                ' also where the link buttons later read the site name.
                Application.DoEvents()

                GetLinks(ListView14.SelectedItems(0).Text.ToLower.Trim)
            Case 3
                ' The caption doubles as a record of which site's history is loaded, so choosing
                ' the same site again skips the reload.
                If ListView14.SelectedItems(0).Text & "友链检测记录过滤" = GroupBox1.Text Then
                    Exit Sub
                End If

                GroupBox1.Text = ListView14.SelectedItems(0).Text & "友链检测记录过滤"
                Application.DoEvents()

                GetLinkCheckInit()

                GetLinkCheckHis()
            Case 4

                GroupBox13.Text = ListView14.SelectedItems(0).Text & "的关键词列表"
                Application.DoEvents()

                ' The site name is passed in lower case and trimmed.
                GetKws(ListView14.SelectedItems(0).Text.ToLower.Trim)

            Case 5
                ' Same caption check as the link history: no reload when this site's keyword-rank
                ' history is already shown.
                If ListView14.SelectedItems(0).Text & "关键词排名记录过滤" = GroupBox16.Text Then
                    Exit Sub
                End If

                GroupBox16.Text = ListView14.SelectedItems(0).Text & "关键词排名记录过滤"
                Application.DoEvents()

                GetKwsCheckInit()

                GetKwsCheckHis()
        End Select

    End Sub

    ''' <summary>
    ''' Sets Button127's caption, and with it the mode Button127_Click will run: tabs 0 and 1 query
    ''' SEO metrics, tabs 2 and 3 check links, and tabs 4 and 5 check keyword ranks. It also reloads
    ''' the new tab for the selected site and shows CheckBox1 only on tab 4 and Panel14 only on tab
    ''' 0.
    ''' </summary>
    Private Sub TabControl19_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl19.SelectedIndexChanged
        ' Focus goes back to the site list so the user can keep picking sites after switching
        ' tabs.
        ListView14.Select()
        ListView14.Focus()

        Select Case TabControl19.SelectedIndex
            Case 0
                Button127.Text = "开始查询SEO指数"
                CheckBox1.Visible = False

                Panel14.Visible = True

            Case 1
                If ListView14.SelectedItems.Count > 0 Then
                    lblsite.Text = ListView14.SelectedItems(0).Text

                    SeoHis()
                End If

                Button127.Text = "开始查询SEO指数"
                CheckBox1.Visible = False
                Panel14.Visible = False

            Case 2
                Button127.Text = "开始检测友情链接"
                If ListView14.SelectedItems.Count > 0 Then

                    GroupBox35.Text = ListView14.SelectedItems(0).Text & "的友情链接"

                    ' The site is taken back out of the caption just written, in the same
                    ' "<site>的友情链接" form that Button127_Click parses.
                    GetLinks(GroupBox35.Text.Split("的")(0))
                End If
                CheckBox1.Visible = False
                Panel14.Visible = False


            Case 3
                Button127.Text = "开始检测友情链接"
                If ListView14.SelectedItems.Count > 0 Then
                    ' Tabs 3 and 5 reload history only when the caption names a different site,
                    ' using the same caption check as ListView14's selection handler.
                    If ListView14.SelectedItems(0).Text & "友链检测记录过滤" <> GroupBox1.Text Then
                        GroupBox1.Text = ListView14.SelectedItems(0).Text & "友链检测记录过滤"
                        Application.DoEvents()

                        GetLinkCheckInit()

                        GetLinkCheckHis()

                    End If
                End If
                CheckBox1.Visible = False
                Panel14.Visible = False

            Case 4
                Button127.Text = "开始查询关键词排名"
                If ListView14.SelectedItems.Count > 0 Then

                    GroupBox13.Text = ListView14.SelectedItems(0).Text & "的关键词列表"


                    GetKws(ListView14.SelectedItems(0).Text)

                End If

                ' The "all checked sites" option is shown only on the keyword-list tab, which is
                ' where Button127_Click reads it.
                CheckBox1.Visible = True
                Panel14.Visible = False

            Case 5
                Button127.Text = "开始查询关键词排名"
                If ListView14.SelectedItems.Count > 0 Then
                    If ListView14.SelectedItems(0).Text & "关键词排名记录过滤" <> GroupBox16.Text Then
                        GroupBox16.Text = ListView14.SelectedItems(0).Text & "关键词排名记录过滤"
                        Application.DoEvents()

                        GetKwsCheckInit()

                        GetKwsCheckHis()
                    End If
                End If
                CheckBox1.Visible = False
                Panel14.Visible = False
        End Select
    End Sub

    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        ' With the sorter removed, SeoHis's rows keep the order in which they are added.
        ListView20.ListViewItemSorter = Nothing

        SeoHis()
    End Sub

    ''' <summary>
    ''' Stops the running check. It chooses the mode from startedMode, not from the current caption,
    ''' because the user may have changed tabs during the run. "暂停查询" is also treated as the
    ''' keyword-rank mode.
    ''' </summary>
    Private Sub Button128_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button128.Click

        On Error Resume Next

        ' The mode is the caption Button127 had when the check was started.
        If startedMode = "开始查询SEO指数" Then
            Timer4.Enabled = False

            ' Under On Error Resume Next, an abort that fails does not stop the controls from
            ' being restored below.
            t1.Abort()

            ' Clearing the queue leaves nothing behind for the next SEO run.
            list.Clear()

            GroupBox19.Enabled = True
            Button128.Enabled = False
            Button127.Text = "开始查询SEO指数"
            Button127.Enabled = True

            status1.Text = "就绪"

            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")


        ElseIf startedMode = "开始检测友情链接" Then
            Timer3.Enabled = False

            ' Aborts the same number of threads that Button127_Click started, walking t1 to t10 in
            ' the same order.
            For i As Integer = 1 To NumericUpDown8.Value
                Select Case i
                    Case 1
                        t1.Abort()
                    Case 2
                        t2.Abort()
                    Case 3
                        t3.Abort()
                    Case 4
                        t4.Abort()
                    Case 5
                        t5.Abort()
                    Case 6
                        t6.Abort()
                    Case 7
                        t7.Abort()
                    Case 8
                        t8.Abort()
                    Case 9
                        t9.Abort()
                    Case 10
                        t10.Abort()
                End Select
            Next

            list.Clear()
            ' listw is cleared along with list, so the next link check starts with empty
            ' collections.
            listw.Clear()

            Button128.Enabled = False
            Button127.Text = "开始检测友情链接"

            Button127.Enabled = True
            status1.Text = "就绪"
            GroupBox34.Enabled = True
            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")

        ElseIf startedMode = "开始查询关键词排名" Or startedMode = "暂停查询" Then
            Button127.Text = "开始查询关键词排名"
            Button127.Enabled = True
            Button128.Enabled = False

            ' Keyword-rank mode has a single thread; its controls are reset before the abort.
            tCheckKeyRank.Abort()

            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")


        End If

    End Sub


    ''' <summary>
    ''' Toggles the check mark on every row of ListView19 and flips the caption, so the caption
    ''' itself records which action comes next.
    ''' </summary>
    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        If Button53.Text = "全选" Then
            For i = 0 To ListView19.Items.Count - 1

                ListView19.Items(i).Checked = True

            Next
            Button53.Text = "全不选"
        Else
            For i = 0 To ListView19.Items.Count - 1
                ListView19.Items(i).Checked = False

            Next
            Button53.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Removes checked rows from ListView19 and their matching stored rows from ListView22. After
    ''' each removal the scan restarts from the top, because removing a row shifts the later
    ''' indexes.
    ''' </summary>
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        On Error Resume Next
        Dim i As Integer

        While True

            ' A Dim without an initializer inside the loop keeps its value between passes. Once a
            ' row has been removed, later passes skip the "nothing selected" message and leave the
            ' loop when no checked rows remain.
            Dim delindx As Boolean
            For i = 0 To ListView19.Items.Count - 1
                If ListView19.Items(i).Checked = True Then
                    delindx = True
                    Exit For
                End If
            Next

            If delindx = True Then
                For i = 0 To ListView19.Items.Count - 1
                    If ListView19.Items(i).Checked = True Then
                        ' FindItemWithText matches the first item whose text equals this
                        ' text. That keeps the stored results in ListView22 in step with the
                        ' display.
                        ListView22.FindItemWithText(ListView19.Items(i).Text, False, 0, False).Remove()
                        ListView19.Items.Remove(ListView19.Items(i))
                        Continue While
                    End If
                Next

            Else
                MsgBox("请选择你要删除的记录？", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Exit While
        End While
    End Sub

    ''' <summary>
    ''' Opens the context menu at the click point, given relative to the button.
    ''' </summary>
    Private Sub Button103_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button103.MouseDown

        ContextMenuStrip3.Show(Button103, e.Location)

    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        On Error Resume Next
        '添加友情链接
        Dim sid As String = Split(GroupBox35.Text, "的友情链接")(0)
        If sid = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", vbInformation, "提示")
            Exit Sub
        End If

        Dim gp As String
        Dim url As String
        Dim tit As String
        gp = InputBox("格式为：链接网站URL#链接网站名称" & vbNewLine & "示例：www.sohu.com#搜狐", "请输入链接网站url和名称", , , )
        If gp = "" Then
            Exit Sub
        End If
        ' tit starts as "" because input without "#" makes the Split(1) on the title line fail;
        ' under On Error Resume Next that line is skipped and the title stays empty.
        tit = ""
        url = ""

        url = gp.Split("#")(0)
        If InStr(url, ".") <= 0 Then
            MsgBox("URL格式不正确", vbInformation, "提示")
            Exit Sub
        End If
        tit = gp.Split("#")(1)

        url = Replace(url.Trim.ToLower, "http://", "")

        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If

        Dim cmd As New OleDbCommand
        cmd.Connection = myConn

        Dim sSQL As String
        ' OleDb binds "?" placeholders by position, not by name, so the order of the AddWithValue
        ' calls must match the order of the placeholders.
        sSQL = "select * from links where linkurl = ? and website = ?"
        cmd.CommandText = sSQL
        cmd.Parameters.AddWithValue("@linkurl", url.Trim.ToLower)
        cmd.Parameters.AddWithValue("@website", sid)
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader

        If dr.HasRows Then
            MsgBox("您添加的链接网站url已经存在，请换一个！", MsgBoxStyle.Information, "提示")
        Else
            sSQL = "insert into links (website,linkurl,linktitle) values (?,?,?)"
            ' The reader is closed before the insert because the connection is reused by the same
            ' command.
            dr.Close()
            cmd.CommandText = sSQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@website", sid)
            cmd.Parameters.AddWithValue("@linkurl", url.Trim.ToLower)
            cmd.Parameters.AddWithValue("@linktitle", tit.Trim.ToLower)
            cmd.ExecuteNonQuery()

            ListView25.Items.Add(url)
            ListView25.Items(ListView25.Items.Count - 1).SubItems.Add(tit)
            ' The Tag keeps the value returned by GetMaxLinkId; Button104 deletes rows by this Tag
            ' as the row id.
            ListView25.Items(ListView25.Items.Count - 1).Tag = GetMaxLinkId()

        End If

        dr.Close()
        cmd.Dispose()
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Dim sid As String = Split(GroupBox35.Text, "的友情链接")(0)
        If sid = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", vbInformation, "提示")
            Exit Sub
        End If

        ' Presets TextBox2 on the Addsite dialog to "2" before showing it modally; this happens
        ' only after a site has been chosen.
        Addsite.TextBox2.Text = "2"
        Addsite.ShowDialog()
    End Sub

    ''' <summary>
    ''' Deletes checked links from the links table by the id held in each row's Tag, then removes
    ''' the row. delok makes the confirmation appear only once per click, even though the loop
    ''' restarts after every removal.
    ''' </summary>
    Private Sub Button104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button104.Click
        Dim i As Integer
        Dim delok As Integer
        On Error Resume Next

        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If

        Dim cmd As New OleDbCommand
        cmd.Connection = myConn

        Dim sSQL As String
        While True
            Dim delindx As Boolean
            For i = 0 To ListView25.Items.Count - 1
                If ListView25.Items(i).Checked = True Then
                    delindx = True
                    Exit For
                End If
            Next

            If delindx = True Then
                If delok < 1 Then
                    If MsgBox("确实要删除这些链接吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                        delok = 1
                    Else
                        Exit Sub
                    End If
                End If
                For i = 0 To ListView25.Items.Count - 1
                    If ListView25.Items(i).Checked = True Then
                        If delok > 0 Then
                            sSQL = "delete * from links where id = ?"

                            cmd.CommandText = sSQL
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@id", CInt(ListView25.Items(i).Tag))
                            ' Err is cleared right before the delete so that, under On Error
                            ' Resume Next, Err.Number reflects only this call; on failure the
                            ' handler stops and the row stays in the list.
                            Err.Clear()
                            cmd.ExecuteNonQuery()
                            If Err.Number <> 0 Then
                                MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
                                Exit Sub
                            End If

                            ' The row is removed only after its database row is gone, then the
                            ' scan restarts because the indexes have shifted.
                            ListView25.Items.Remove(ListView25.Items(i))
                            Continue While
                        End If
                    End If
                Next
            Else
                MsgBox("请选择您要删除的链接(列表打钩)！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Exit While
        End While
    End Sub


    ''' <summary>
    ''' Same caption-driven check/uncheck toggle, applied to the link list ListView25.
    ''' </summary>
    Private Sub Button105_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button105.Click
        Dim i As Integer

        If Button105.Text = "全选" Then
            For i = 0 To ListView25.Items.Count - 1

                ListView25.Items(i).Checked = True

            Next
            Button105.Text = "全不选"
        Else
            For i = 0 To ListView25.Items.Count - 1
                ListView25.Items(i).Checked = False

            Next
            Button105.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Shows the About dialog modally.
    ''' </summary>
    Private Sub chkpr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpr.Click
        About.ShowDialog()

    End Sub

    ''' <summary>
    ''' Closes this form.
    ''' </summary>
    Private Sub chkalexa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkalexa.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles check marks on the link-check results in ListView21, using the caption as the toggle
    ''' state.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        Dim i As Integer

        If Button3.Text = "全选" Then
            For i = 0 To ListView21.Items.Count - 1

                ListView21.Items(i).Checked = True

            Next
            Button3.Text = "全不选"
        Else
            For i = 0 To ListView21.Items.Count - 1
                ListView21.Items(i).Checked = False

            Next
            Button3.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Deletes checked SEO-history rows from the seohis table by the id in each row's Tag. It
    ''' follows the same confirm-once and restart-after-removal pattern as the link deletion, and
    ''' stops at the first failed delete.
    ''' </summary>
    Private Sub Button99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button99.Click
        On Error Resume Next
        Dim i As Integer
        Dim delok As Integer

        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If


        Dim cmd As New OleDbCommand
        cmd.Connection = myConn

        Dim sSQL As String
        While True
            Dim delindx As Boolean
            For i = 0 To ListView20.Items.Count - 1
                If ListView20.Items(i).Checked = True Then
                    delindx = True
                    Exit For
                End If
            Next

            If delindx = True Then
                If delok < 1 Then
                    If MsgBox("确实要删除这些历史记录吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                        delok = 1
                    Else
                        Exit Sub
                    End If
                End If
                For i = 0 To ListView20.Items.Count - 1
                    If ListView20.Items(i).Checked = True Then
                        If delok > 0 Then
                            sSQL = "delete * from seohis where id = ?"

                            cmd.CommandText = sSQL
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@id", CInt(ListView20.Items(i).Tag))
                            Err.Clear()
                            cmd.ExecuteNonQuery()
                            If Err.Number <> 0 Then
                                MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
                                Exit Sub
                            End If

                            ListView20.Items.Remove(ListView20.Items(i))
                            Continue While
                        End If
                    End If
                Next
            Else
                MsgBox("请选择您要删除的历史记录(列表前打钩)！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Exit While
        End While
    End Sub

    ''' <summary>
    ''' Toggles check marks on the SEO history list ListView20.
    ''' </summary>
    Private Sub Button100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button100.Click

        Dim i As Integer

        If Button100.Text = "全选" Then
            For i = 0 To ListView20.Items.Count - 1

                ListView20.Items(i).Checked = True

            Next
            Button100.Text = "全不选"
        Else
            For i = 0 To ListView20.Items.Count - 1
                ListView20.Items(i).Checked = False

            Next
            Button100.Text = "全选"
        End If

    End Sub

    ''' <summary>
    ''' Removes checked rows from ListView21 only; no database rows are touched. The scan restarts
    ''' after each removal, and the flag carries over between passes as in Button55_Click.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        Dim i As Integer

        While True

            Dim delindx As Boolean
            For i = 0 To ListView21.Items.Count - 1
                If ListView21.Items(i).Checked = True Then
                    delindx = True
                    Exit For
                End If
            Next

            If delindx = True Then
                For i = 0 To ListView21.Items.Count - 1
                    If ListView21.Items(i).Checked = True Then
                        ListView21.Items.Remove(ListView21.Items(i))
                        Continue While
                    End If
                Next
            Else
                MsgBox("请选择你要删除的记录？", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Exit While
        End While
    End Sub


End Class
