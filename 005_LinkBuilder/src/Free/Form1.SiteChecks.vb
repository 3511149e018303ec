' Runs SEO-metric queries and friend-link checks for the sites listed in ListView14.
' Button127_Click reads the checked sites or links into the shared list (plus list1 or listW),
' adds one row per item to the result ListViews, and starts worker threads. Button128_Click aborts
' those threads and resets the controls. In link mode each BackgroundProcessCheckLink thread
' claims links through TakeCheckLink and hands the values it gathers to ListView21 through
' SetCheckLink0 and then SetCheckLink1. Button127's caption, set by
' TabControl19_SelectedIndexChanged, decides which mode both buttons run.
Imports System.Data.OleDb
Imports System.Management
Imports System.Threading
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Web.HttpUtility

Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts either an SEO-metric query or a friend-link check. Which one runs depends only on
    ''' Button127's caption, so the caption and the selected tab must agree.
    ''' </summary>
    Private Sub Button127_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim i As Integer
        Dim mya As Boolean
        ' Any caption other than the SEO one, including both friend-link captions set elsewhere in
        ' this class, falls through to link-check mode.
        If Button127.Text = "开始查询SEO指数" Then
            ' Only records whether any site is checked. A run with nothing checked stops at the
            ' message box before any list or view is cleared.
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items(i).Checked = True Then mya = True
            Next
            If mya = True Then
                Me.status1.Text = "进行中..."
                ' The shared list and list1 are emptied so that threads started below see only
                ' this run's work items.
                list.Clear()
                list1.Clear()
                Me.ListView19.Items.Clear()
                Me.ListView13.Items.Clear()
                Me.ListView18.Items.Clear()
                Me.ListView15.Items.Clear()
            Else
                MsgBox("请选择一个需要查询SEO指数的网站！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            Dim ii As String
            Dim myindex As String
            Dim mysnap As String
            Dim myzd As String
            Dim mypr As String
            Dim myalexa As String
            Dim mysogouranking As String
            Dim mycnranking As String

            ' Each checkbox becomes one character. For example, seoindex on, seolink off, seosnap
            ' on and seozd on give the engine suffix "1011".
            If seoindex.Checked = True Then
                ii = "1"
            Else
                ii = "0"
            End If
            If seolink.Checked = True Then
                myindex = "1"
            Else
                myindex = "0"
            End If
            If seosnap.Checked = True Then
                mysnap = "1"
            Else
                mysnap = "0"
            End If
            If seozd.Checked = True Then
                myzd = "1"
            Else
                myzd = "0"
            End If
            If seopr.Checked = True Then
                mypr = "1"
            Else
                mypr = "0"
            End If
            If seoalexa.Checked = True Then
                myalexa = "1"
            Else
                myalexa = "0"
            End If
            If seosogourank.Checked = True Then
                mysogouranking = "1"
            Else
                mysogouranking = "0"
            End If
            If seocnrank.Checked = True Then
                mycnranking = "1"
            Else
                mycnranking = "0"
            End If

            ' For each checked site, each ticked engine adds a row to ListView19 and an identical
            ' row to ListView13. ListView13 keeps every row, because
            ' ListView14_SelectedIndexChanged later rebuilds ListView19 from it.
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items(i).Checked = True Then
                    If seobaidu.Checked = True Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("百度")

                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("百度")

                        ' Work items look like site|engine|flags. With the flags above, an entry
                        ' reads something like "a.com|百度|1011".
                        list.Add(ListView14.Items(i).Text & "|百度|" & ii & myindex & mysnap & myzd)
                    End If
                    If seogoogle.Checked = True Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("谷歌")

                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("谷歌")

                        list.Add(ListView14.Items(i).Text & "|谷歌|" & ii & myindex & mysnap & myzd)
                    End If
                    If seoyahoo.Checked = True Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("雅虎")

                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("雅虎")

                        list.Add(ListView14.Items(i).Text & "|雅虎|" & ii & myindex & mysnap & myzd)
                    End If
                    If seosogou.Checked = True Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("搜狗")

                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("搜狗")

                        list.Add(ListView14.Items(i).Text & "|搜狗|" & ii & myindex & mysnap & myzd)
                    End If
                    If seososo.Checked = True Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("搜搜")

                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("搜搜")

                        list.Add(ListView14.Items(i).Text & "|搜搜|" & ii & myindex & mysnap & myzd)
                    End If
                    If seoyoudao.Checked = True Then
                        ListView19.Items.Add(ListView14.Items(i).Text)
                        ListView19.Items(ListView19.Items.Count - 1).SubItems.Add("有道")

                        ListView13.Items.Add(ListView14.Items(i).Text)
                        ListView13.Items(ListView13.Items.Count - 1).SubItems.Add("有道")

                        list.Add(ListView14.Items(i).Text & "|有道|" & ii & myindex & mysnap & myzd)
                    End If


                    ' ListView18 and ListView15 get one row per checked site regardless of
                    ' engines. ListView15 is the full copy that tab 0 later filters into
                    ' ListView18.
                    ListView18.Items.Add(ListView14.Items(i).Text)

                    ListView15.Items.Add(ListView14.Items(i).Text)

                    ' Engine-independent flags, in order pr, alexa, Sogou rank, cn rank. For
                    ' example "a.com|1001" when only pr and cn rank are ticked.
                    list1.Add(ListView14.Items(i).Text & "|" & mypr & myalexa & mysogouranking & mycnranking)


                End If
            Next
            ' Disabling Start and enabling Stop keeps a second run from overwriting t1 and t2
            ' while they are alive.
            Button127.Enabled = False
            Button128.Enabled = True
            Timer6.Enabled = True

            ' Two threads are started, BackgroundProcessSeo and BackgroundProcessSeo1.
            ' Button128_Click aborts exactly these two in SEO mode.
            t1 = New System.Threading.Thread(AddressOf BackgroundProcessSeo)
            t1.Start()

            t2 = New System.Threading.Thread(AddressOf BackgroundProcessSeo1)
            t2.Start()

        Else
            ' The site is the group-box caption up to the first "的". When that part is still "网站",
            ' no site has been picked through tab 2.
            Dim myestr As String = GroupBox35.Text
            Dim mysiteurl As String = myestr.Split("的")(0)
            If mysiteurl <> "网站" Then
                ListView21.Items.Clear()
                For i = 0 To ListView25.Items.Count - 1
                    If ListView25.Items(i).Checked = True Then
                        mya = True
                        ' Each checked link gets a row in ListView21 whose only text is the link.
                        ' SetCheckLink0 and SetCheckLink1 later find the row by this text.
                        ListView21.Items.Add(ListView25.Items(i).Text)

                        list.Add(ListView25.Items(i).Text)
                        ' An empty value in listW marks the link as unclaimed for TakeCheckLink.
                        listW.Add(ListView25.Items(i).Text, "")
                    End If
                Next

                If mya = True Then  '判断是否有选中某友情连接
                    Timer5.Enabled = True  '刷新检测进度

                    Button127.Enabled = False
                    Button128.Enabled = True

                    GroupBox34.Enabled = False

                    status1.Text = "进行中..."
                    Dim t As Integer
                    ' The loop starts one BackgroundProcessCheckLink thread per value from 1 up to
                    ' the spinner value. Zero starts none, and values above 10 still start only t1
                    ' to t10. Every thread scans the same list, so the count sets parallelism, not
                    ' how the work is split.
                    Dim i2 As Integer = Convert.ToInt32(NumericUpDown8.Value) '同时进行的任务
                    For t = 1 To i2
                        Select Case t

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
                    '提示要选择一个允许检测的友情链接
                End If
            Else
                MsgBox("请选择一个需要检测友情链接的网站！", MsgBoxStyle.Information, "提示")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes the first three result columns for link v0. It calls itself on the UI thread through
    ''' Invoke when reached from a worker.
    ''' </summary>
    Private Sub SetCheckLink0(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim myd As New SetTextDelegate2(AddressOf SetCheckLink0)
            Me.Invoke(myd, New Object() {v0, v1, v2, v3})
        Else
            ' The match is on trimmed row text, and the loop stops at the first match. A link
            ' listed twice only ever updates its first row.
            For i = 0 To ListView21.Items.Count - 1
                If ListView21.Items(i).Text.ToString.Trim = v0 Then
                    ' A fresh row has one sub-item, its text, so the count is 1. Adding v1, v2 and
                    ' v3 raises it to 4. A repeated call finds 4 and does nothing, so the columns
                    ' cannot be added twice.
                    If ListView21.Items(i).SubItems.Count < 3 Then
                        ListView21.Items(i).SubItems.Add(v1)
                        ListView21.Items(i).SubItems.Add(v2)
                        ListView21.Items(i).SubItems.Add(v3)
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends the last three columns and marks the row's status. It must follow SetCheckLink0 for
    ''' the same link.
    ''' </summary>
    Private Sub SetCheckLink1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim myd As New SetTextDelegate2(AddressOf SetCheckLink1)
            Me.Invoke(myd, New Object() {v0, v1, v2, v3})
        Else
            For i = 0 To ListView21.Items.Count - 1
                If ListView21.Items(i).Text.ToString.Trim = v0 Then
                    ' The count is at least 3 only after SetCheckLink0 has filled the row. A call
                    ' that comes too early is ignored rather than putting values in the wrong
                    ' columns.
                    If ListView21.Items(i).SubItems.Count >= 3 Then
                        ListView21.Items(i).SubItems.Add(v1)
                        ListView21.Items(i).SubItems.Add(v2)
                        ' Not-found, "error" and empty results all mark the row red with the "no"
                        ' image. Any other text counts as a found link and gets "ok".
                        If v3 = "未发现本站链接" Or v3 = "error" Or v3 = "" Then
                            ListView21.Items(i).ForeColor = Color.Red
                            ListView21.Items(i).ImageKey = "no"
                        Else
                            ListView21.Items(i).ImageKey = "ok"
                        End If
                        ' Empty and "error" results are then shown as an unreachable-site message.
                        ' The not-found text is kept as it is.
                        If v3 = "" Or v3 = "error" Then
                            v3 = "对方网站无法打开"
                        End If
                        ListView21.Items(i).SubItems.Add(v3)
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Worker body shared by all link-check threads. Each pass over list handles only links this
    ''' thread manages to claim, so concurrent threads never check the same link twice.
    ''' </summary>
    Private Sub BackgroundProcessCheckLink()
        On Error Resume Next
        Dim srb As String
        Dim srg As String
        Dim mypr As String

        Dim sl1 As String
        Dim sl2 As String
        Dim sl3 As String

        Dim i As Integer

        Dim Links As New LinkBase.Links
        Dim mylink0 As String
        Dim result As String
        ' Read once at thread start. Changing the selected site during a run does not affect
        ' threads that are already running.
        Dim mysiteurl As String = GroupBox35.Text.Split("的")(0)

        Dim myseo As CSeo = New CSeo
        Dim mypagerank As PR = New PR


        ' The Do loop has no exit. The thread keeps rescanning list until Button128_Click aborts
        ' it, and later passes skip every link already claimed.
        Do
            For i = 0 To list.Count - 1

                mylink0 = list(i)
                If TakeCheckLink(mylink0) Then
                    ' mypr holds the value returned by PR.GetPageRank for the link. It goes to
                    ' ListView21 through SetCheckLink0 and also into the saved result line.
                    mypr = mypagerank.GetPageRank(mylink0, -1)
                    sl1 = myseo.GetAlexa(mylink0)
                    sl2 = myseo.GetBaidu(mylink0, "site")
                    ' An Alexa reply containing the no-data phrase is stored as "0", so the column
                    ' always holds a value.
                    If InStr(sl1, "无相关数据") <> 0 Then sl1 = "0"

                    ' The first three columns are shown before the slower fetches below, so the
                    ' row fills in two steps.
                    SetCheckLink0(mylink0, mypr, sl1, sl2)

                    srb = myseo.GetBaiduSnap(mylink0)
                    srg = myseo.GetGoogle(mylink0, "site")


                    Links.Url = mysiteurl
                    Links.TryTime = 10
                    sl3 = Links.CheckLinkDetail(mylink0)
                    ' If the link fetch fails, sl3 becomes "error". SetCheckLink1 then shows it as
                    ' unreachable.
                    If Links.linkerr Then sl3 = "error"   '获取友链地址如果出现异常，将检测结果设为error

                    SetCheckLink1(mylink0, srb, srg, sl3)
                    ' "ok" replaces "do" in listW once the row is done.
                    SetCheckLinkState(mylink0, "ok")


                    If Links.linkerr Then
                        ' Result lines join seven fields with "||": link, mypr, Alexa, Baidu site,
                        ' Baidu snapshot, Google site, detail. For example,
                        ' "a.com||3||0||12||…||…||ok text" is a line for a reachable site.
                        result = mylink0 & "||" & mypr & "||" & sl1 & "||" & sl2 & "||" & srb & "||" & srg & "||对方网站无法访问，原因:" & sl3
                    Else
                        result = mylink0 & "||" & mypr & "||" & sl1 & "||" & sl2 & "||" & srb & "||" & srg & "||" & sl3
                    End If
                    AppendCheckResult(result)
                End If

            Next

        Loop
    End Sub

    ''' <summary>
    ''' One lock guards both listW and alltags, which every link-check thread reads and writes.
    ''' </summary>
    Private ReadOnly checkLinkLock As New Object

    ''' <summary>
    ''' Claims a link atomically. It returns True only for the first caller that sees an empty
    ''' state, setting the state to "do". Any later caller, in any thread, gets False.
    ''' </summary>
    Private Function TakeCheckLink(ByVal mylink As String) As Boolean
        SyncLock checkLinkLock
            If listW(mylink) = "" Then
                listW(mylink) = "do"
                Return True
            End If
        End SyncLock
        Return False
    End Function

    Private Sub SetCheckLinkState(ByVal mylink As String, ByVal mystate As String)
        SyncLock checkLinkLock
            listW(mylink) = mystate
        End SyncLock
    End Sub

    ''' <summary>
    ''' Appends one result line to alltags under the lock, with CRLF between lines. The first line
    ''' is stored without a leading break.
    ''' </summary>
    Private Sub AppendCheckResult(ByVal result As String)
        SyncLock checkLinkLock
            If alltags = "" Then
                alltags = result
            Else
                alltags = alltags & vbCrLf & result
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Keeps ListView20 15 px narrower and 70 px shorter than the tab, with the three buttons 40 px
    ''' below the list's height. A 600×400 tab gives a 585×330 list and buttons at top 370.
    ''' </summary>
    Private Sub TabPage30_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ListView20.Width = TabPage30.Width - 15
        ListView20.Height = TabPage30.Height - 70
        Button98.Top = ListView20.Height + 40
        Button99.Top = ListView20.Height + 40
        Button100.Top = ListView20.Height + 40
    End Sub
    Private Sub ListView14_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim i, j As Integer
        If ListView14.SelectedItems.Count = 0 Then Exit Sub
        ' While a run is in progress the handler does nothing, so the views that workers are
        ' filling are not cleared.
        If status1.Text = "进行中..." Then Exit Sub
        Select Case TabControl19.SelectedIndex
            Case 0
                ListView19.Items.Clear()
                ListView18.Items.Clear()
                ' Tab 0 shows only the selected site by copying its matching rows from the full
                ' lists. ListView13 rows copy sub-items 1 to 5, and ListView15 rows copy sub-items
                ' 1 to 4.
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
                '选择指数显示的网站
            Case 1
                lblsite.Text = ListView14.SelectedItems(0).Text

                SeoHis()
                '历史信息显示的网站
            Case 2
                ' The caption is set to "<site>的友情链接". Button127_Click, BackgroundProcessCheckLink
                ' and ToolStripMenuItem5_Click all take the site back out of this caption.
                GroupBox35.Text = ListView14.SelectedItems(0).Text & "的友情链接"
                ' DoEvents lets the new caption paint before GetLinks runs on the UI thread.
                Application.DoEvents()

                GetLinks(ListView14.SelectedItems(0).Text.ToLower.Trim)

            Case 3
                '友链检测记录显示的网站
                '过滤
                If ListView14.SelectedItems(0).Text & "友链检测记录过滤" <> GroupBox1.Text Then
                    ' The history reloads only when the caption shows a different site.
                    ' Re-selecting the same site keeps the current filter view.
                    GroupBox1.Text = ListView14.SelectedItems(0).Text & "友链检测记录过滤"
                    Application.DoEvents()
                    GetLinkCheckInit()
                    GetLinkCheckHis()
                End If

        End Select
    End Sub

    Private Sub TabControl19_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Focus returns to the site list so the per-tab refresh below acts on its current
        ' selection.
        ListView14.Select()
        ListView14.Focus()
        If TabControl19.SelectedIndex = 0 Then
            ' Tabs 0 and 1 set the SEO caption, and tabs 2 and 3 set the link caption. This
            ' caption is what Button127_Click and Button128_Click test to pick their mode.
            Button127.Text = "开始查询SEO指数"
        ElseIf TabControl19.SelectedIndex = 1 Then
            If ListView14.SelectedItems.Count > 0 Then
                lblsite.Text = ListView14.SelectedItems(0).Text
                SeoHis()
            End If
            Button127.Text = "开始查询SEO指数"
        ElseIf TabControl19.SelectedIndex = 2 Then
            Button127.Text = "开始查询友情链接"
            If ListView14.SelectedItems.Count > 0 Then
                GroupBox35.Text = ListView14.SelectedItems(0).Text & "的友情链接"
                ' The site name is read back from the caption just built, which is the text before
                ' "的".
                GetLinks(GroupBox35.Text.Split("的")(0))
            End If
        ElseIf TabControl19.SelectedIndex = 3 Then
            Button127.Text = "开始查询友情链接"
            If ListView14.SelectedItems.Count > 0 Then
                If ListView14.SelectedItems(0).Text & "友链检测记录过滤" <> GroupBox1.Text Then
                    GroupBox1.Text = ListView14.SelectedItems(0).Text & "友链检测记录过滤"
                    Application.DoEvents()
                    GetLinkCheckInit()
                    GetLinkCheckHis()
                End If
            End If
        End If
    End Sub
    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SeoHis()
    End Sub

    ''' <summary>
    ''' Stops the running mode. The caption test must match the one in Button127_Click so that the
    ''' threads that were started are the ones aborted.
    ''' </summary>
    Private Sub Button128_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Button127.Text = "开始查询SEO指数" Then
            Timer6.Enabled = False
            t1.Abort()
            t2.Abort()
            list.Clear()

            Button128.Enabled = False
            Button127.Text = "开始查询SEO指数"
            Button127.Enabled = True
            Me.status1.Text = "就绪"
            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")

        Else
            Timer5.Enabled = False '关闭更新进度的定时器
            Dim t As Integer
            Dim i2 As Integer = Convert.ToInt32(NumericUpDown8.Value) '同时进行的任务
            ' This depends on NumericUpDown8 still holding the value used at start. A larger value
            ' here reaches thread fields that this run never assigned.
            For t = 1 To i2

                Select Case t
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
            ' Clearing listW drops every claim, so the next run starts with all links unclaimed.
            listW.Clear()

            GroupBox34.Enabled = True

            Button128.Enabled = False
            ' This caption differs from the tab-2 caption but is still not the SEO caption, so the
            ' next click again runs link mode.
            Button127.Text = "开始检测友情链接"
            Button127.Enabled = True
            Me.status1.Text = "就绪"
            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        ' The button caption doubles as the toggle state. Each click flips every row's check and
        ' swaps the caption.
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
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim mya As Boolean
' After each removal the scan restarts from the top, because removing a row shifts later indexes.
' It ends when a full pass finds nothing checked.
AgainBlockName1:
        For i = 0 To ListView19.Items.Count - 1
            If ListView19.Items(i).Checked = True Then
                mya = True
                Exit For
            End If
        Next
        ' mya is only True when the first scan finds a checked row. Later jumps back to the label
        ' never reset it, and the removal loop then finds nothing more to remove.
        If mya = True Then
            For i = 0 To ListView19.Items.Count - 1
                If ListView19.Items(i).Checked = True Then
                    ListView19.Items.Remove(ListView19.Items(i))
                    GoTo AgainBlockName1
                End If
            Next
        Else
            MsgBox("请选择你要删除的记录？", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        ' Same caption-driven select-all toggle as Button53_Click, applied to ListView18.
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

    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim mya As Boolean
' Same restart-after-remove pattern as Button55_Click, applied to ListView18.
AgainBlockName1:
        For i = 0 To ListView18.Items.Count - 1
            If ListView18.Items(i).Checked = True Then
                mya = True
                Exit For
            End If
        Next
        If mya = True Then
            For i = 0 To ListView18.Items.Count - 1
                If ListView18.Items(i).Checked = True Then
                    ListView18.Items.Remove(ListView18.Items(i))
                    GoTo AgainBlockName1
                End If
            Next
        Else
            MsgBox("请选择你要删除的记录？", MsgBoxStyle.Information, "提示")
        End If
    End Sub
    Private Sub Button103_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The menu opens where the mouse was pressed, since e.Location is relative to Button103.
        ContextMenuStrip3.Show(Button103, e.Location)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        On Error Resume Next
        ' The site is the caption text before "的友情链接". "网站" means no site has been chosen yet.
        Dim myestr As String = Split(GroupBox35.Text, "的友情链接")(0)
        '网站列表里的网站
        If myestr = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' The expected input is URL#name. Only the first "#" separates the URL from the name, and
        ' any later "#" text is dropped from the name.
        Dim url As String = InputBox("格式为：链接网站URL#链接网站名称" & vbCrLf & "示例：www.sohu.com#搜狐", "请输入链接网站url和名称")

        If url <> "" Then
            Dim mytitle As String = ""
            Dim myfriendlinkurl As String = ""
            myfriendlinkurl = url.Split("#")(0)
            ' A URL part without "." or an input without "#" is rejected.
            If InStr(myfriendlinkurl, ".") > 0 AndAlso InStr(url, "#") > 0 Then

                mytitle = url.Split("#")(1)
                myfriendlinkurl = Replace(myfriendlinkurl.Trim.ToLower, "http://", "")
                ' The shared connection is opened on demand and left open for later use.
                If myConn.State = ConnectionState.Closed Then
                    myConn.Open()
                End If
                Dim myc As OleDbCommand = New OleDbCommand
                myc.Connection = myConn

                ' OleDb binds "?" placeholders by position, so the parameters must be added in
                ' column order. Their names do not matter.
                Dim myt As String = "select * from links where website = ? and linkurl = ?"
                myc.CommandText = myt
                myc.Parameters.AddWithValue("@website", myestr)
                myc.Parameters.AddWithValue("@linkurl", myfriendlinkurl.Trim.ToLower)
                Dim myr As OleDbDataReader = myc.ExecuteReader
                ' A matching site and URL pair already in the table blocks the insert, which keeps
                ' each link unique per site.
                If myr.HasRows = True Then
                    MsgBox("您添加的链接网站url已经存在，请换一个！", MsgBoxStyle.Information, "提示")
                Else
                    myt = "insert into links (website,linkurl,linktitle) values (?,?,?)"
                    ' The reader must be closed before the same command runs the insert on this
                    ' connection.
                    myr.Close()
                    myc.CommandText = myt
                    myc.Parameters.Clear()
                    myc.Parameters.AddWithValue("@website", myestr)
                    myc.Parameters.AddWithValue("@linkurl", myfriendlinkurl.Trim.ToLower)
                    ' The stored title is trimmed and lower-cased, while the new ListView25 row
                    ' shows the title as typed.
                    myc.Parameters.AddWithValue("@linktitle", mytitle.Trim.ToLower)
                    myc.ExecuteNonQuery()

                    ListView25.Items.Add(myfriendlinkurl)
                    ListView25.Items(ListView25.Items.Count - 1).SubItems.Add(mytitle)
                    ' The row's Tag is set to the value returned by GetMaxSiteId right after the
                    ' insert.
                    ListView25.Items(ListView25.Items.Count - 1).Tag = GetMaxSiteId()


                End If
                myr.Close()

                myc.Dispose()
            Else
                MsgBox("URL格式不正确", MsgBoxStyle.Information, "提示")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Dim myestr As String = Split(GroupBox35.Text, "的友情链接")(0)
        '网站列表里的网站
        If myestr = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Addsite's TextBox2 is set to "2" before the dialog opens. This handler has the same
        ' no-site guard as ToolStripMenuItem5_Click.
        Addsite.TextBox2.Text = "2"
        Addsite.ShowDialog()
    End Sub

End Class
End Namespace
