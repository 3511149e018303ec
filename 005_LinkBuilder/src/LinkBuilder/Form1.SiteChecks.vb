' Runs two jobs from one pair of buttons: an SEO-index query for the ticked sites, and a
' friend-link check for the ticked links of the site named in GroupBox35. Button127's caption
' picks the job. The start handler fills the shared list (plus list1 or listW), seeds the result
' ListViews, enables a timer and starts worker threads kept in t1..t10; Button128 aborts those
' threads and resets the shared state and the buttons. Each link worker writes its row in two
' stages through SetCheckLink0 and then SetCheckLink1, and appends a "||"-joined record to alltags
' under the listW lock. Other handlers refill views for the selected site and tab, toggle or
' delete checked rows, lay out a tab page, and add link records to the links table through OleDb.
Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Button127 starts both jobs. The caption "开始查询SEO指数" means an SEO query; any other caption
    ''' means a link check. With On Error Resume Next, a failing statement is skipped and the
    ''' handler carries on.
    ''' </summary>
    Private Sub Button127_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button127.Click
        Dim i As Integer, b As Boolean
        On Error Resume Next
        Dim sPr$, sAlexa$, sSogou$, sCn$, sIndex$, sLink$, sSnap$, sZd$, domain$
        If Button127.Text = "开始查询SEO指数" Then
            ' This first pass only decides whether any site is ticked. Previous results are
            ' cleared only when one is, so a click with nothing ticked leaves the old views
            ' intact.
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items(i).Checked = True Then b = True
            Next
            If b Then
                status1.Text = "进行中..."
                list.Clear()
                list1.Clear()
                ListView19.Items.Clear()
                ListView13.Items.Clear()
                ListView18.Items.Clear()
                ListView15.Items.Clear()
            Else
                MsgBox("请选择一个需要查询SEO指数的网站！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' Each option becomes "1" or "0", and the four are joined in a fixed order. For
            ' example, index and snapshot ticked with link and zd unticked gives "1010", which the
            ' engine entries below carry.
            If seoindex.Checked Then
                sIndex = "1"
            Else
                sIndex = "0"
            End If
            If seolink.Checked Then
                sLink = "1"
            Else
                sLink = "0"
            End If
            If seosnap.Checked Then
                sSnap = "1"
            Else
                sSnap = "0"
            End If
            If seozd.Checked Then
                sZd = "1"
            Else
                sZd = "0"
            End If
            If seopr.Checked Then
                sPr = "1"
            Else
                sPr = "0"
            End If
            If seoalexa.Checked Then
                sAlexa = "1"
            Else
                sAlexa = "0"
            End If
            If seosogourank.Checked Then
                sSogou = "1"
            Else
                sSogou = "0"
            End If
            If seocnrank.Checked Then
                sCn = "1"
            Else
                sCn = "0"
            End If
            ' Each ticked site gets one row per chosen engine in both ListView19 and ListView13,
            ' plus one list entry shaped "site|engine|flags", e.g. "a.com|百度|1010". ListView13
            ' keeps the full set, which the selection handler later filters back into ListView19.
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items(i).Checked = True Then
                    If seobaidu.Checked Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("百度")
                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("百度")
                        list.Add(ListView14.Items(i).Text & "|百度|" & sIndex & sLink & sSnap & sZd)
                    End If
                    If seogoogle.Checked Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("谷歌")
                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("谷歌")
                        list.Add(ListView14.Items(i).Text & "|谷歌|" & sIndex & sLink & sSnap & sZd)
                    End If
                    If seoyahoo.Checked Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("雅虎")
                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("雅虎")
                        list.Add(ListView14.Items(i).Text & "|雅虎|" & sIndex & sLink & sSnap & sZd)
                    End If
                    If seosogou.Checked Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("搜狗")
                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("搜狗")
                        list.Add(ListView14.Items(i).Text & "|搜狗|" & sIndex & sLink & sSnap & sZd)
                    End If
                    If seososo.Checked Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("搜搜")
                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("搜搜")
                        list.Add(ListView14.Items(i).Text & "|搜搜|" & sIndex & sLink & sSnap & sZd)
                    End If
                    If seoyoudao.Checked Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("有道")
                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("有道")
                        list.Add(ListView14.Items(i).Text & "|有道|" & sIndex & sLink & sSnap & sZd)
                    End If
                    ' Every ticked site, whatever engines are chosen, gets one row in ListView18
                    ' and ListView15 and one list1 entry "site|" followed by the PR, Alexa, Sogou
                    ' and Cn flags, e.g. "a.com|1100".
                    ListView18.Items.Add(ListView14.Items(i).Text)
                    ListView15.Items.Add(ListView14.Items(i).Text)
                    list1.Add(ListView14.Items(i).Text & "|" & sPr & sAlexa & sSogou & sCn)
                End If
            Next
            ' Button128 becomes the stop button. The two threads are kept in t1 and t2 so that the
            ' SEO branch of Button128 can abort them.
            Button127.Enabled = False
            Button128.Enabled = True
            Timer6.Enabled = True
            t1 = New System.Threading.Thread(AddressOf BackgroundProcessSeo)
            t1.Start()
            t2 = New System.Threading.Thread(AddressOf BackgroundProcessSeo1)
            t2.Start()
        Else
            ' The domain is the text before the first "的" in the caption that the selection
            ' handlers set to site + "的友情链接". For example, "a.com的友情链接" gives "a.com". A prefix of
            ' "网站" means no site has been chosen yet.
            domain = GroupBox35.Text.Split("的")(0)
            If domain <> "网站" Then
                ' Each ticked link goes into ListView21, into list, and into listW with the empty
                ' state "" that marks it as not yet taken.
                ListView21.Items.Clear()
                For i = 0 To ListView25.Items.Count - 1
                    If ListView25.Items(i).Checked = True Then
                        b = True
                        ListView21.Items.Add(ListView25.Items(i).Text)
                        list.Add(ListView25.Items(i).Text)
                        listW.Add(ListView25.Items(i).Text, "")
                    End If
                Next
                ' Only a run with a ticked link starts, so that Timer5 never stores an empty run over the
                ' last check.
                If b Then
                    Timer5.Enabled = True
                    Button127.Enabled = False
                    Button128.Enabled = True
                    GroupBox34.Enabled = False
                    status1.Text = "进行中..."
                    ' The thread count comes from NumericUpDown8, and only the values 1 to 10 map
                    ' to the fields t1..t10. For example, 3 starts t1, t2 and t3, all running the
                    ' same worker.
                    For i = 1 To Convert.ToInt32(NumericUpDown8.Value)
                        Select Case i
                            Case 1
                                t1 = New System.Threading.Thread(AddressOf BackgroundProcessCheckLink)
                                t1.Start()
                            Case 2
                                t2 = New System.Threading.Thread(AddressOf BackgroundProcessCheckLink)
                                t2.Start()
                            Case 3
                                t3 = New System.Threading.Thread(AddressOf BackgroundProcessCheckLink)
                                t3.Start()
                            Case 4
                                t4 = New System.Threading.Thread(AddressOf BackgroundProcessCheckLink)
                                t4.Start()
                            Case 5
                                t5 = New System.Threading.Thread(AddressOf BackgroundProcessCheckLink)
                                t5.Start()
                            Case 6
                                t6 = New System.Threading.Thread(AddressOf BackgroundProcessCheckLink)
                                t6.Start()
                            Case 7
                                t7 = New System.Threading.Thread(AddressOf BackgroundProcessCheckLink)
                                t7.Start()
                            Case 8
                                t8 = New System.Threading.Thread(AddressOf BackgroundProcessCheckLink)
                                t8.Start()
                            Case 9
                                t9 = New System.Threading.Thread(AddressOf BackgroundProcessCheckLink)
                                t9.Start()
                            Case 10
                                t10 = New System.Threading.Thread(AddressOf BackgroundProcessCheckLink)
                                t10.Start()
                        End Select
                    Next
                Else
                    MsgBox("请选择一个需要检测的友情链接！", MsgBoxStyle.Information, "提示")
                End If
            Else
                MsgBox("请选择一个需要检测友情链接的网站！", MsgBoxStyle.Information, "提示")
            End If
        End If
    End Sub

    ''' <summary>
    ''' This writes the first half of a link's row. It finds the first ListView21 row whose trimmed
    ''' text equals v0 and adds three cells, which the worker fills with PageRank, Alexa and the
    ''' Baidu site count. The cells are added only while the row has fewer than 3 subitems, counting
    ''' the item text itself, so a repeated call does not add them twice.
    ''' </summary>
    Private Sub SetCheckLink0(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
        Dim i As Integer
        On Error Resume Next
        ' From a worker thread, Invoke re-enters this method on the UI thread and blocks the
        ' worker until the row is updated.
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate2(AddressOf SetCheckLink0)
            Me.Invoke(d, New Object() {v0, v1, v2, v3})
        Else
            For i = 0 To ListView21.Items.Count - 1
                If ListView21.Items.Item(i).Text.ToString.Trim = v0 Then
                    If ListView21.Items.Item(i).SubItems.Count < 3 Then
                        ListView21.Items.Item(i).SubItems.Add(v1)
                        ListView21.Items.Item(i).SubItems.Add(v2)
                        ListView21.Items.Item(i).SubItems.Add(v3)
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' This writes the second half of the row and acts only on rows that already have at least 3
    ''' subitems, so SetCheckLink0 must run first for the same link. Its three cells are Baidu
    ''' snapshot, Google site count and the link-check result.
    ''' </summary>
    Private Sub SetCheckLink1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
        Dim i As Integer
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate2(AddressOf SetCheckLink1)
            Me.Invoke(d, New Object() {v0, v1, v2, v3})
        Else
            For i = 0 To ListView21.Items.Count - 1
                If ListView21.Items.Item(i).Text.ToString.Trim = v0 Then
                    If ListView21.Items.Item(i).SubItems.Count >= 3 Then
                        ListView21.Items.Item(i).SubItems.Add(v1)
                        ListView21.Items.Item(i).SubItems.Add(v2)
                        ' The result "未发现本站链接", "error" or an empty string turns the row red with
                        ' the "no" image; any other result gets the "ok" image. The last two
                        ' results are then shown as "对方网站无法打开".
                        If v3 = "未发现本站链接" Or v3 = "error" Or v3 = "" Then
                            ListView21.Items(i).ForeColor = Color.Red
                            ListView21.Items(i).ImageKey = "no"
                        Else
                            ListView21.Items(i).ImageKey = "ok"
                        End If
                        If v3 = "" Or v3 = "error" Then v3 = "对方网站无法打开"
                        ListView21.Items.Item(i).SubItems.Add(v3)
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Link-check worker; several copies run at once over the same list. A link is taken only while
    ''' its listW state is "", then marked "do" while running and "ok" when done; the test and the
    ''' mark are one step under a lock, so each link is handled by one thread.
    ''' </summary>
    Private Sub BackgroundProcessCheckLink()
        Dim i%
        On Error Resume Next
        Dim v0$, v1$, v2$, link$
        Dim v4$
        Dim myfl As New LinkBase.Links
        Dim v5$
        Dim PRObject As PR
        Dim Clink$
        Dim seo As New CSeo
        PRObject = New PR
        ' The group box caption is read once per worker and split the same way as in the click
        ' handler, so every worker checks against the same domain.
        Dim bg$ = GroupBox35.Text
        Dim tags$
        Dim domain$ = bg.Split("的")(0)
' The worker scans the whole list and then jumps back to L01. It ends only when AbortRequested
' returns true or the thread is aborted, so after every link is done it keeps rescanning until
' Button128 stops it.
L01:
        If AbortRequested() Then Exit Sub
        For i = 0 To list.Count - 1
            link = list.Item(i)
            ' Read apart from the If: a key missing from listW raises here and leaves take False.
            Dim take As Boolean = False
            take = ClaimCheck(listW, link)
            If take Then
                ' The first three metrics are gathered together. An Alexa answer containing
                ' "无相关数据" is stored as "0".
                v4 = PRObject.GetPageRank(link, -1)
                v1 = seo.GetAlexa(link)
                v0 = seo.GetBaidu(link, "site")
                If InStr(v1, "无相关数据") <> 0 Then v1 = "0"

                ' The first half of the row is posted before the snapshot, Google and link-check
                ' calls, so the row fills in two visible stages.
                SetCheckLink0(link, v4, v1, v0)
                v2 = seo.GetBaiduSnap(link)
                v5 = seo.GetGoogle(link, "site")
                ' The check looks for the group's own domain on the linked site and makes up to 10
                ' attempts, as set by TryTime. When linkerr is set, the result is replaced by
                ' "error", which SetCheckLink1 shows as a red row.
                myfl.Url = domain
                myfl.TryTime = 10
                Clink = myfl.CheckLinkDetail(link)
                If myfl.linkerr = True Then Clink = "error"

                SetCheckLink1(link, v2, v5, Clink)
                ' The link is marked "ok" only after both halves of its row are written.
                SyncLock listW
                    listW(link) = "ok"
                End SyncLock
                ' The record is link||PR||Alexa||Baidu site||Baidu snapshot||Google site||result.
                ' On linkerr the result carries the prefix "对方网站无法访问，原因:", and because Clink was
                ' already set to "error", the text reads "对方网站无法访问，原因:error".
                If myfl.linkerr = True Then
                    tags = link & "||" & v4 & "||" & v1 & "||" & v0 & "||" & v2 & "||" & v5 & "||" & "对方网站无法访问，原因:" & Clink

                Else
                    tags = link & "||" & v4 & "||" & v1 & "||" & v0 & "||" & v2 & "||" & v5 & "||" & Clink

                End If
                ' Records are joined into alltags with CrLf, with no separator before the first.
                ' The same listW lock serialises this among the workers.
                SyncLock listW
                    If alltags = "" Then
                        alltags = tags
                    Else
                        alltags = alltags + vbCrLf + tags
                    End If
                End SyncLock

            End If
        Next
        GoTo L01
    End Sub
    ''' <summary>
    ''' The list fills the tab less 15 px of width and 70 px of height, and the three buttons sit 40
    ''' px below the list's height. For example, a tab 400 high gives a list 330 high and buttons at
    ''' top 370.
    ''' </summary>
    Private Sub TabPage30_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage30.Resize
        ListView20.Width = Me.TabPage30.Width - 15
        ListView20.Height = Me.TabPage30.Height - 70
        Button98.Top = ListView20.Height + 40
        Button99.Top = ListView20.Height + 40
        Button100.Top = ListView20.Height + 40
    End Sub

    ''' <summary>
    ''' Selecting a site refreshes the view for the current tab. Nothing happens while the status
    ''' reads "进行中...", so a running query's views are left alone.
    ''' </summary>
    Private Sub ListView14_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView14.SelectedIndexChanged
        Dim i%, j%
        On Error Resume Next

        If ListView14.SelectedItems.Count = 0 Then Exit Sub
        If status1.Text = "进行中..." Then Exit Sub
        ' Tab 0 rebuilds ListView19 from the ListView13 rows for the selected site, copying cells
        ' 1 to 5, and ListView18 from the ListView15 rows, copying cells 1 to 4.
        Select Case TabControl19.SelectedIndex
            Case 0
                ListView19.Items.Clear()
                ListView18.Items.Clear()
                For i = 0 To ListView13.Items.Count - 1
                    If ListView13.Items(i).Text = ListView14.SelectedItems(0).Text Then
                        ListView19.Items.Add(ListView13.Items(i).Text)
                        For j = 1 To 5
                            ListView19.Items(ListView19.Items.Count - 1).SubItems.Add(ListView13.Items(i).SubItems(j).Text)
                        Next
                    End If
                Next
                For i = 0 To ListView15.Items.Count - 1
                    If ListView15.Items(i).Text = ListView14.SelectedItems(0).Text Then
                        ListView18.Items.Add(ListView15.Items(i).Text)
                        For j = 1 To 4
                            ListView18.Items(ListView18.Items.Count - 1).SubItems.Add(ListView15.Items(i).SubItems(j).Text)
                        Next
                    End If
                Next
            Case 1
                lblsite.Text = ListView14.SelectedItems(0).Text
                SeoHis()
            Case 2
                ' This caption is what Button127 and ToolStripMenuItem5 later split to find the
                ' site. DoEvents repaints it before GetLinks runs.
                GroupBox35.Text = ListView14.SelectedItems(0).Text + "的友情链接"
                Application.DoEvents()
                GetLinks(ListView14.SelectedItems(0).Text.ToLower.Trim)
            Case 3
                ' History reloads only when the caption would change, so reselecting the same site
                ' does not reload it.
                If ListView14.SelectedItems(0).Text + "友链检测记录过滤" <> GroupBox1.Text Then
                    GroupBox1.Text = ListView14.SelectedItems(0).Text + "友链检测记录过滤"
                    Application.DoEvents()

                    GetLinkCheckInit()
                    GetLinkCheckHis()

                End If
        End Select
    End Sub

    ''' <summary>
    ''' Switching tabs sets Button127's caption, and that caption is what both Button127 and
    ''' Button128 test to choose between the SEO branch and the link branch.
    ''' </summary>
    Private Sub TabControl19_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl19.SelectedIndexChanged
        On Error Resume Next
        ListView14.Select()
        ListView14.Focus()
        Select Case TabControl19.SelectedIndex
            Case 0
                Button127.Text = "开始查询SEO指数"
            Case 1
                If ListView14.SelectedItems.Count > 0 Then
                    lblsite.Text = ListView14.SelectedItems(0).Text
                    SeoHis()
                End If
                Button127.Text = "开始查询SEO指数"
            Case 2
                Button127.Text = "开始查询友情链接"
                If ListView14.SelectedItems.Count > 0 Then
                    GroupBox35.Text = ListView14.SelectedItems(0).Text + "的友情链接"
                    ' Here GetLinks gets the caption prefix as it stands, while the selection
                    ' handler passes the lowercased, trimmed item text.
                    GetLinks(GroupBox35.Text.Split("的")(0))
                End If
            Case 3
                Button127.Text = "开始查询友情链接"
                If ListView14.SelectedItems.Count > 0 Then
                    If ListView14.SelectedItems(0).Text + "友链检测记录过滤" <> GroupBox1.Text Then
                        GroupBox1.Text = ListView14.SelectedItems(0).Text + "友链检测记录过滤"
                        Application.DoEvents()

                        GetLinkCheckInit()
                        GetLinkCheckHis()

                    End If
                End If
        End Select
    End Sub

    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        SeoHis()
    End Sub

    ''' <summary>
    ''' The stop branch is chosen by the same caption test as the start. The SEO branch aborts t1
    ''' and t2 and clears list.
    ''' </summary>
    Private Sub Button128_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button128.Click
        Dim i%
        If Button127.Text = "开始查询SEO指数" Then
            Timer6.Enabled = False
            t1.Abort()
            t2.Abort()
            list.Clear()
            Button128.Enabled = False
            Button127.Text = "开始查询SEO指数"
            Button127.Enabled = True
            status1.Text = "就绪"
            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
        Else
            Timer5.Enabled = False
            ' This loops over the current NumericUpDown8 value to abort the same t1..tN fields
            ' that the start loop filled.
            For i = 1 To Convert.ToInt32(NumericUpDown8.Value)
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
            ' Clearing listW drops every link state, so the next run starts with fresh "" entries.
            ' Re-enabling GroupBox34 undoes the lock-out set at start.
            list.Clear()
            listW.Clear()
            GroupBox34.Enabled = True
            Button128.Enabled = False
            Button127.Text = "开始检测友情链接"
            Button127.Enabled = True
            status1.Text = "就绪"
            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        Dim i%
        ' The button's caption holds the toggle state: "全选" ticks every row and switches the
        ' caption to "全不选", and the reverse unticks them all.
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
    ''' After each removal the scan restarts at L0, because removing a row shifts the indices. b
    ''' stays True once set, so the loop ends when a pass finds no ticked row. The message appears
    ''' only when nothing was ticked on the first pass.
    ''' </summary>
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        Dim i As Integer, b As Boolean
        On Error Resume Next
L0:
        Do
            For i = 0 To ListView19.Items.Count - 1
                If ListView19.Items(i).Checked = True Then b = True : Exit For
            Next
            If b Then
                For i = 0 To ListView19.Items.Count - 1
                    If ListView19.Items(i).Checked = True Then
                        ListView19.Items.Remove(ListView19.Items(i))
                        GoTo L0
                    End If
                Next
            Else
                MsgBox("请选择你要删除的记录？", MsgBoxStyle.Information, "提示")
            End If
            Exit Do
        Loop
    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        Dim i%
        If Button54.Text = "全选" Then
            For i = 0 To ListView18.Items.Count - 1
                ListView18.Items(i).Checked = True
            Next
            Button54.Text = "全不选"
        Else
            For i = 0 To ListView18.Items.Count - 1
                ListView18.Items(i).Checked = False
            Next
            Button54.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' This works the same way as Button55, applied to ListView18.
    ''' </summary>
    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click
        Dim i As Integer, b As Boolean
        On Error Resume Next
L0:
        Do
            For i = 0 To ListView18.Items.Count - 1
                If ListView18.Items(i).Checked = True Then b = True : Exit For
            Next
            If b Then
                For i = 0 To ListView18.Items.Count - 1
                    If ListView18.Items(i).Checked = True Then
                        ListView18.Items.Remove(ListView18.Items(i))
                        GoTo L0
                    End If
                Next
            Else
                MsgBox("请选择你要删除的记录？", MsgBoxStyle.Information, "提示")
            End If
            Exit Do
        Loop
    End Sub

    Private Sub Button103_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button103.MouseDown
        ' The menu opens at the pointer's position on the button, whatever mouse button was
        ' pressed.
        ContextMenuStrip3.Show(Button103, e.Location)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        On Error Resume Next
        ' The site is the caption text before "的友情链接". A result of "网站" means no site was
        ' selected.
        Dim sitename As String = Split(GroupBox35.Text, "的友情链接")(0)
        If sitename = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
        Else
            Dim url$ = InputBox("格式为：链接网站URL#链接网站名称" + vbCrLf + "示例：www.sohu.com#搜狐", "请输入链接网站url和名称")
            If url <> "" Then
                Dim mytitle$ = ""
                Dim myurl$ = ""
                myurl = url.Split("#")(0)
                ' A URL with no dot, or an input with no "#", is rejected before anything reaches
                ' the database.
                If InStr(myurl, ".") <= 0 OrElse InStr(url, "#") = 0 Then
                    MsgBox("URL格式不正确", MsgBoxStyle.Information, "提示")
                Else
                    mytitle = url.Split("#")(1)
                    myurl = Replace(myurl.Trim.ToLower, "http://", "")
                    ' The shared connection is opened only when it is closed, and it is left open
                    ' afterwards.
                    If myConn.State = ConnectionState.Closed Then myConn.Open()
                    Dim cmd As New OleDb.OleDbCommand
                    Dim dr As OleDb.OleDbDataReader
                    cmd.Connection = myConn
                    ' Both queries use positional OleDb "?" parameters, so values must be added in
                    ' the column order of the statement.
                    Dim sql$ = "select * from links where website = ? and linkurl = ?"
                    cmd.CommandText = sql
                    cmd.Parameters.AddWithValue("?", sitename)
                    cmd.Parameters.AddWithValue("?", myurl.Trim.ToLower)
                    dr = cmd.ExecuteReader
                    ' A row with the same website and linkurl already present blocks the insert.
                    If dr.HasRows Then
                        MsgBox("您添加的链接网站url已经存在，请换一个！", MsgBoxStyle.Information, "提示")
                    Else
                        sql = "insert into links (website,linkurl,linktitle) values (?,?,?)"
                        ' The reader must be closed before the same command and connection run the
                        ' insert.
                        dr.Close()
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("?", sitename)
                        cmd.Parameters.AddWithValue("?", myurl.Trim.ToLower)
                        cmd.Parameters.AddWithValue("?", mytitle.Trim.ToLower)
                        cmd.ExecuteNonQuery()
                        ListView25.Items.Add(myurl)
                        ListView25.Items(ListView25.Items.Count - 1).SubItems.Add(mytitle)
                        ' The new row's Tag takes the value returned by GetMaxSiteId after the
                        ' insert.
                        ListView25.Items(ListView25.Items.Count - 1).Tag = GetMaxSiteId()
                    End If
                    dr.Close()
                    cmd.Dispose()
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        ' This uses the same "网站" guard as ToolStripMenuItem5: TextBox2 is set to "2" before
        ' Addsite is shown modally, and only once a site is selected.
        Dim sitename As String = Split(GroupBox35.Text, "的友情链接")(0)
        If sitename = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
        Else
            Addsite.TextBox2.Text = "2"
            Addsite.ShowDialog()
        End If
    End Sub

End Class
End Namespace
