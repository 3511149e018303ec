' Runs two keyword-mining flows on the form and the worker threads behind them. Timer1 watches a
' batch run over list: it counts keywords whose listkws entry contains "baidu" and, when figure
' checking is ticked, those marked "ok" in listkwsinfo1. It starts search and checker threads, and
' once every keyword is done or the run has idled past a limit, it aborts them and restores the
' controls. Button13, Timer3 and Button97 start, pause and end a second run that takes ListView3's
' keywords one at a time: SpiderCheckKws expands each keyword through related searches into
' listcheck and ListView4, and SpiderCheckKwsInfo fills in each word's figures from the local
' keywords table and an index service. Worker threads change controls through setters that
' re-enter themselves via Invoke, while lists and dictionaries are shared between threads, with
' values such as "", "wait", "baidu" and "ok" marking each word's progress.
Imports System.IO.FileStream
Imports System.Web
Imports System.Threading
Imports System.Data.OleDb
Imports System.Management


Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private d1 As Boolean
    Private d2 As Boolean
    Private d3 As Boolean
    ''' <summary>
    ''' Holds "begin", "suspend" or "end"; only "end" is tested, by Button13, to drop the previous
    ''' run's words before a new start.
    ''' </summary>
    Private laststate As String
    ''' <summary>
    ''' Words found for the keyword in hand, in the order found; SetCheckKws stops adding at
    ''' maxkwsnum, and SpiderCheckKws scans it pass by pass.
    ''' </summary>
    Private listcheck As New List(Of String)
    ''' <summary>
    ''' Expansion state per word: "" means not yet expanded, "wait" means being fetched, and "baidu"
    ''' means all three engines were read.
    ''' </summary>
    Private listcheckkws As New Dictionary(Of String, String)
    ''' <summary>
    ''' Per-word figures as "s|n|zs|index", starting as "-|-|-|-" and rewritten by SetKwsInfo1; this
    ''' is what SaveKwsTxt1 is given.
    ''' </summary>
    Private listcheckinfo As New Dictionary(Of String, String)
    ''' <summary>
    ''' Checker state per word: "" means pending, "wait" means taken by a SpiderCheckKwsInfo thread,
    ''' and "ok" means its figures are written.
    ''' </summary>
    Private listcheckallkws As New Dictionary(Of String, String)
    ''' <summary>
    ''' True from the moment tcheckinfo is started for lastkws until Timer3 finishes that keyword;
    ''' Timer4 restarts the checker only while it is True.
    ''' </summary>
    Private ischeckinfo As Boolean
    ''' <summary>
    ''' Taken from TextBox9 when a fresh run starts, so each keyword of the run is saved to the same
    ''' place.
    ''' </summary>
    Private exportsavepath As String
    Private exporttype As String
    ''' <summary>
    ''' Runs SpiderCheckKws; Button13 suspends and resumes it, and Button97 aborts it.
    ''' </summary>
    Private tspidercheck As Thread
    Private tcheckinfo As Thread

    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ListView3 As System.Windows.Forms.ListView

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '定时器
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' With On Error Resume Next, a failing Resume or Abort on a thread that is not running is
        ' passed over, so the teardown below goes on to the end.
        On Error Resume Next
        '到达进度快速加载采集线程
        Dim i, s, mlok, t As Integer
        Dim nk As String
        Dim yl As Boolean
        ' For example, with 10 keywords, all 10 marked "baidu" and 4 marked "ok", the bar shows
        ' 4/10 and s equals list.Count.
        For i = 0 To list.Count - 1
            nk = list(i)
            If InStr(listkws(nk), "baidu") Then
                s += 1
            End If
            If CheckBox31.Checked Or CheckBox25.Checked Then
                If listkwsinfo1(nk) = "ok" Then
                    mlok += 1
                End If
            End If
        Next
        statuspg.Maximum = list.Count
        statuspg.Value = mlok
        status4.Text = statuspg.Value & "/" & statuspg.Maximum

        ' firstok is set once every keyword is marked "baidu" and is cleared only by the teardowns
        ' below; after that, growth of list is what restarts the searches.
        If list.Count = s Then firstok = True
        '第一次百度库中收录则添加

        If firstok = True Then
            ' New keywords mean more work: the idle count resets, and each of t1, t2 and t3 whose
            ' flag is False is started again, with trynum counting each start.
            If list.Count > s Then
                trynotnum = 0
                If d1 = False Then
                    trynum += 1
                    t1 = New Thread(AddressOf SpiderBaiduKws1)
                    t1.Start()
                End If
                If d2 = False Then
                    trynum += 1
                    t2 = New Thread(AddressOf SpiderBaiduKws2)
                    t2.Start()
                End If
                If d3 = False Then
                    trynum += 1
                    t3 = New Thread(AddressOf SpiderBaiduKws3)
                    t3.Start()
                End If

            Else
                ' A tick with nothing new adds one to the idle count that is compared against t
                ' below.
                trynotnum = trynotnum + 1
            End If
        End If

        ' Checker threads start once some keywords are "ok" but not all; each flag stays True
        ' after its start, so later ticks do not start another.
        If list.Count > mlok And mlok > 0 Then
            '快速加载采集词库信息
            If s1 = False Then
                ' SpiderCheckKwsInfo does not use the tcheckkws argument. It takes it all the same: VB's
                ' relaxed delegate conversion, which would drop it, is refused in a method with On Error Resume Next.
                scheck1 = New Thread(New ParameterizedThreadStart(AddressOf SpiderCheckKwsInfo))
                scheck1.Start(tcheckkws)
                s1 = True
            End If
            If s2 = False Then
                scheck2 = New Thread(New ParameterizedThreadStart(AddressOf SpiderCheckKwsInfo))
                scheck2.Start(tcheckkws)
                s2 = True
            End If
            If s3 = False Then
                scheck3 = New Thread(New ParameterizedThreadStart(AddressOf SpiderCheckKwsInfo))
                scheck3.Start(tcheckkws)
                s3 = True
            End If
        End If

        ' The idle limit grows with ListView33's size: under 50 rows it is 50 ticks, under 500 it
        ' is 250, under 5000 it is 300, and otherwise 500; for example, 1200 rows give 300.
        If ListView33.Items.Count < 50 Then
            t = 50
        Else
            If ListView33.Items.Count < 500 Then
                t = 250
            Else
                If ListView33.Items.Count < 5000 Then
                    t = 300
                Else
                    t = 500
                End If
            End If
        End If
        '查询超时
        If trynotnum > t Or trynum >= 300 Then
            ' Either the idle count passing t or 300 thread starts ends the run.
            yl = True
        End If
        If CheckBox25.Checked Or CheckBox31.Checked Then
            ' With figure checking on, the run ends only when the limit is hit and every keyword
            ' is also "ok".
            If yl = True And mlok = list.Count Then
                '空数据结束停止
                Timer1.Enabled = False
                Timer6.Enabled = False         '挖掘完 获取索引
                tCheckIndex.Abort()
                trynotnum = 0
                trynum = 0
                firstok = False
                ' Resume comes before Abort because aborting a suspended thread raises
                ' ThreadStateException instead of aborting it.
                t1.Resume()
                t1.Abort()
                t2.Resume()
                t2.Abort()
                t3.Resume()
                t3.Abort()
                t4.Resume()
                t4.Abort()
                t5.Resume()
                t5.Abort()
                t6.Resume()
                t6.Abort()
                t7.Resume()
                t7.Abort()
                t8.Resume()
                t8.Abort()
                t9.Resume()
                t9.Abort()
                ' All three checker threads are aborted, since the tick above starts all three
                ' whatever NumericUpDown2 says.
                For i = 1 To 3
                    Select Case i
                        Case 1
                            scheck1.Abort()
                        Case 2
                            scheck2.Abort()
                        Case 3
                            scheck3.Abort()
                    End Select
                Next

                ' Rows still holding "-1" as their third subitem end with "0" in both their third
                ' and fourth places, so unfinished figures show as zero.
                If CheckBox25.Checked Then
                    For i = 0 To ListView33.Items.Count - 1
                        If ListView33.Items.Item(i).SubItems.Count = 3 Then
                            If ListView33.Items.Item(i).SubItems.Item(2).Text = "-1" Then
                                ListView33.Items.Item(i).SubItems.RemoveAt(3)
                                ListView33.Items.Item(i).SubItems.RemoveAt(2)
                                ListView33.Items.Item(i).SubItems.Add("0")
                                ListView33.Items.Item(i).SubItems.Add("0")
                            End If
                        End If
                    Next
                End If


                ' Clearing lastkws and allkws lets the next start begin from scratch; the buttons
                ' and groups disabled during the run are enabled again.
                lastkws = ""
                allkws = ""
                Button76.Enabled = False
                Button75.Text = "开始挖掘"
                Button75.Enabled = True
                CheckBox25.Enabled = True
                CheckBox31.Enabled = True
                GroupBox22.Enabled = True
                GroupBox20.Enabled = True
                Button81.Enabled = True
                status1.Text = "已完成"
                statuspg.Value = statuspg.Maximum

                MsgBox("查询完毕！", MsgBoxStyle.Information, "提示")

            End If
        Else
            '挖掘超时
            If yl = True Then
                ' Without figure checking, the limit alone ends the run; Timer6, tCheckIndex and
                ' the checker threads are not touched on this path.
                trynotnum = 0
                trynum = 0
                firstok = False
                Timer1.Enabled = False
                t1.Resume()
                t1.Abort()
                t2.Resume()
                t2.Abort()
                t3.Resume()
                t3.Abort()
                t4.Resume()
                t4.Abort()
                t5.Resume()
                t5.Abort()
                t6.Resume()
                t6.Abort()
                t7.Resume()
                t7.Abort()
                t8.Resume()
                t8.Abort()
                t9.Resume()
                t9.Abort()
                If CheckBox25.Checked Then
                    For i = 0 To ListView33.Items.Count - 1
                        If ListView33.Items.Item(i).SubItems.Count = 3 Then
                            If ListView33.Items.Item(i).SubItems.Item(2).Text = "-1" Then
                                ListView33.Items.Item(i).SubItems.RemoveAt(3)
                                ListView33.Items.Item(i).SubItems.RemoveAt(2)
                                ListView33.Items.Item(i).SubItems.Add("0")
                                ListView33.Items.Item(i).SubItems.Add("0")
                            End If
                        End If
                    Next
                End If
                lastkws = ""
                allkws = ""
                Button76.Enabled = False
                Button75.Text = "开始挖掘"
                Button75.Enabled = True
                CheckBox25.Enabled = True
                CheckBox31.Enabled = True
                GroupBox22.Enabled = True
                GroupBox20.Enabled = True
                Button81.Enabled = True
                status1.Text = "已完成"
                statuspg.Value = statuspg.Maximum

                MsgBox("查询完毕！", MsgBoxStyle.Information, "提示")

            End If
        End If


    End Sub

    Private Sub ListView33_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView33.ColumnClick
        MsgBox("免费版不支持点击表头排序功能,请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Button78_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button78.Click
        '导入
        '导入关键词列表
        On Error Resume Next

        ' The sorter is cleared first so that Items(i) is the row just added, in ListView32's
        ' order, before its subitems are copied.
        ListView33.ListViewItemSorter = Nothing
        ListView33.Items.Clear()
        For i = 0 To ListView32.Items.Count - 1
            ListView33.Items.Add(ListView32.Items(i).Text)
            ' Only subitems 1 to 3 are copied, so ListView33 gets the text plus three columns from
            ' each source row.
            For j = 1 To 3
                '列表项添数据
                ListView33.Items(i).SubItems.Add(ListView32.Items(i).SubItems(j).Text)
            Next
        Next
    End Sub

    Private Sub TabPage15_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage15.Resize
        '内容大小变化
        On Error Resume Next
        ' The list fills the tab less 250 px across and 145 px down, and the buttons follow its
        ' bottom edge; for example, a 900x600 tab gives a 650x455 list with buttons at 510.
        ListView33.Width = TabPage15.Width - 250
        ListView33.Height = TabPage15.Height - 145
        Button77.Top = ListView33.Height + 55
        Button80.Top = ListView33.Height + 55
        Button81.Top = ListView33.Height + 55
        Button82.Top = ListView33.Height + 55
        Label78.Top = ListView33.Height + 60
        Label77.Top = ListView33.Height + 60
        Label101.Top = ListView33.Height + 60
        PictureBox9.Top = ListView33.Height + 58

    End Sub


    Private Sub TabPage16_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage16.Resize
        On Error Resume Next
        ' The same layout with a 120 px margin: a 600 px tab gives a 480 px list, with buttons at
        ' 510 and labels at 516.
        ListView35.Width = TabPage16.Width - 250
        ListView35.Height = TabPage16.Height - 120
        Button211.Top = ListView35.Height + 30
        Button88.Top = ListView35.Height + 30
        Button87.Top = ListView35.Height + 30
        Button86.Top = ListView35.Height + 30
        Label86.Top = ListView35.Height + 36
        Label85.Top = ListView35.Height + 36
        PictureBox10.Top = ListView35.Height + 34

    End Sub

    Private Sub Splitter1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoved

    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Button91_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        '标题内容过滤
        FrmFilter0.ShowDialog()

    End Sub

    Private Sub Button93_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button93.Click
        '自定义过滤
        FrmFilter2.ShowDialog()

    End Sub

    Private Sub Button92_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '网站内容过滤

        FrmFilter1.ShowDialog()

    End Sub

    Private Sub buyqq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buyqq.Click
        ' Opens the QQ contact link for BaseFun.Softqq through the shell, with show command 1.
        ShellExecute(Me.Handle.ToInt32, "Open", "http://wpa.qq.com/msgrd?V=1&Uin=" & BaseFun.Softqq & "&Site=购买软件咨询&Menu=yes", "", "", 1)
    End Sub

    Private Sub Button85_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button85.Click


    End Sub
    Private Sub TabPage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage4.Click

    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '开始挖掘
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub Button13_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click

        On Error Resume Next
        ' The caption doubles as the state: "开始挖掘" means idle or paused, and "暂停挖掘" means running.
        If Button13.Text = "开始挖掘" Then
            ListView4.ListViewItemSorter = Nothing
            Button13.Text = "暂停挖掘"
            ListView3.Enabled = False
            Button9.Enabled = False
            ComboBox1.Enabled = False
            TextBox9.Enabled = False
            GroupBox6.Enabled = False
            status1.Text = "进行中..."
            ' After an end, leftover words are dropped so the check below treats this as a fresh
            ' run.
            If laststate = "end" Then
                listcheck.Clear()
                listcheckkws.Clear()
            End If
            laststate = "begin"
            ' Words left in listcheck mean a paused run, which is resumed where it stopped instead
            ' of starting over.
            If listcheck.Count > 0 Then
                tspidercheck.Resume()
                Timer3.Enabled = True

            Else
                ListView4.Items.Clear()
                ' Blanking every status column makes Timer3 take all of ListView3's keywords again
                ' from the first.
                For i = 0 To ListView3.Items.Count - 1
                    ListView3.Items.Item(i).SubItems.RemoveAt(1)
                    ListView3.Items.Item(i).SubItems.Add("")
                Next
                ' Caps each keyword's expansion at 50 words; both SetCheckKws and SpiderCheckKws
                ' read it.
                maxkwsnum = 50
                exporttype = ComboBox1.Text
                exportsavepath = TextBox9.Text.Trim
                Timer3.Enabled = True
                ischeckinfo = False
                lastkws = ""
            End If

        Else
            status1.Text = "已暂停"
            laststate = "suspend"
            Button13.Text = "开始挖掘"
            ' Only the expanding thread and Timer3 are halted; the words found so far stay in
            ' listcheck for the resume.
            tspidercheck.Suspend()
            Timer3.Enabled = False
        End If

    End Sub



    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '结束挖掘
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub Button97_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button97.Click
        On Error Resume Next
        status1.Text = "就绪"
        laststate = "end"
        Timer3.Enabled = False
        Timer4.Enabled = False
        ' Both workers are aborted before the lists are cleared, so neither adds to lists that are
        ' being emptied.
        tspidercheck.Abort()
        tcheckinfo.Abort()
        listcheck.Clear()
        '避免有线程未完成 导致本地库重复记录
        listcheckkws.Clear()
        listcheckallkws.Clear()
        listcheckall.Clear()
        listcheckinfo.Clear()
        Button13.Text = "开始挖掘"
        ListView3.Enabled = True
        Button9.Enabled = True
        ComboBox1.Enabled = True
        TextBox9.Enabled = True
        GroupBox6.Enabled = True
        MsgBox("查询已结束！", MsgBoxStyle.Information, "提示")

    End Sub

    ''' <summary>
    ''' Driver of a TabPage4 run (Button13), as Timer8 is of TabPage3's: takes the next keyword of
    ''' ListView3 into lastkws and lets tspidercheck expand it into ListView4; once tspidercheck is done, tcheckinfo
    ''' checks the figures when CheckBox9 is ticked (it tags the keyword's row "ok"), then the words
    ''' are saved to TextBox9 in ComboBox1's type and the next keyword is taken. The run ends as
    ''' Button97 ends it. busy keeps the DoEvents of the setters from running a tick within a tick.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        On Error Resume Next
        Static busy As Boolean
        If busy Then Exit Sub
        busy = True
        ' A keyword is taken only when none is in hand; its Tag is reset so an "ok" from a
        ' previous run does not count.
        If lastkws = "" Then
            For i = 0 To ListView3.Items.Count - 1
                If ListView3.Items(i).SubItems(1).Text = "" Then
                    lastkws = ListView3.Items(i).Text
                    ListView3.Items(i).Tag = ""
                    tspidercheck = New Thread(AddressOf SpiderCheckKws)
                    tspidercheck.Start()
                    Setkwsinfo0(lastkws, "进行中", "")
                    Exit For
                End If
            Next
            ' No row is left with an empty status, so the run ends the same way the end button
            ' does.
            If lastkws = "" Then Button97_Click(Button97, e)
        ElseIf tspidercheck.IsAlive Then
        ElseIf CheckBox9.Checked And Not ischeckinfo Then
            ischeckinfo = True
            tcheckinfo = New Thread(New ParameterizedThreadStart(AddressOf SpiderCheckKwsInfo))
            tcheckinfo.Start(lastkws)
            Timer4.Enabled = True
        ElseIf Not CheckBox9.Checked Or Setkwsok(lastkws) Then
            ischeckinfo = False
            Timer4.Enabled = False
            tcheckinfo.Abort()
            If exporttype <> "不保存" Then BaseKws.SaveKwsTxt1(listcheck, listcheckinfo, lastkws, exportsavepath, exporttype)
            Setkwsinfo0(lastkws, "已完成", "")
            lastkws = ""
            ' Emptying the word lists here gives the next keyword its own set of words and
            ' figures.
            listcheck.Clear()
            listcheckkws.Clear()
            listcheckall.Clear()
            listcheckallkws.Clear()
            listcheckinfo.Clear()
        End If
        busy = False
    End Sub

    ''' <summary>True when tcheckinfo has tagged the ListView3 row of keyword v0 "ok" (Setkwsinfo00).</summary>
    Private Function Setkwsok(ByVal v0 As String) As Boolean
        ' A keyword with no matching row falls out of the loop, and the function returns False.
        For i = 0 To ListView3.Items.Count - 1
            If ListView3.Items(i).Text = v0 Then Return ListView3.Items(i).Tag = "ok"
        Next
    End Function

    ''' <summary>Watchdog of tcheckinfo, as Timer6 is of scheck1: a checker that died is started again.</summary>
    Private Sub Timer4_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        On Error Resume Next
        ' The restarted checker skips words already "ok" in listcheckallkws and goes on with the
        ' pending ones.
        If ischeckinfo And Not tcheckinfo.IsAlive Then
            tcheckinfo = New Thread(New ParameterizedThreadStart(AddressOf SpiderCheckKwsInfo))
            tcheckinfo.Start(lastkws)
        End If
    End Sub

    ''' <summary>
    ''' tspidercheck: expands lastkws and then the words found from it, as SpiderBaiduList does, until
    ''' nothing is left, maxkwsnum words are found or it is stopped.
    ''' </summary>
    Private Sub SpiderCheckKws()
        On Error Resume Next
        ' The seed is lastkws itself; the words it yields become listcheck's first entries.
        SpiderCheckKws1(lastkws)
        Dim found As Boolean = True
        ' A whole pass that finds no word left at "" ends the loop, as does reaching maxkwsnum;
        ' the For bound is fixed at the start of a pass, so words added during a pass wait for the
        ' next one.
        While found And listcheck.Count < maxkwsnum
            found = False
            For i As Integer = 0 To listcheck.Count - 1
                If AbortRequested() Then Exit Sub
                If listcheckkws(listcheck(i)) = "" Then
                    found = True
                    SpiderCheckKws1(listcheck(i))
                    ' Pauses NumericUpDown4's seconds between keywords, with the value read from
                    ' this worker thread.
                    Thread.Sleep(Me.NumericUpDown4.Value * 1000)
                End If
            Next
        End While
    End Sub

    ''' <summary>One keyword's related searches of Baidu, Youdao and Sogou, as SpiderBaiduKws reads them.</summary>
    Private Sub SpiderCheckKws1(ByVal u As String)
        On Error Resume Next
        Dim p As String
        ' Marking "wait" before the fetches keeps the word from counting as unexpanded while its
        ' pages load.
        listcheckkws(u) = "wait"
        ' Baidu and Sogou get the query encoded as gb2312 and Youdao as utf-8, matching the
        ' charset each fetch is told to read.
        p = BaseFun.GetHttpPage("http://www.baidu.com/s?wd=" & HttpUtility.UrlEncode(u, System.Text.Encoding.GetEncoding("gb2312")), "gb2312", 0)
        ' Each engine's related-search block is split at the start of each link, so every chunk
        ' after the first holds one word.
        SetCheckKws(Split(BaseFun.GetMemo(p, "相关搜索</th><th>", "</th></tr></table>"), "<a "), u, 0)
        p = BaseFun.GetHttpPage("http://www.youdao.com/search?q=" & HttpUtility.UrlEncode(u, System.Text.Encoding.GetEncoding("utf-8")), "utf-8", 0)
        SetCheckKws(Split(BaseFun.GetMemo(p, "相关搜索：</th>", "</tbody>"), "<a onclick"), u, 0)
        p = BaseFun.GetHttpPage("http://www.sogou.com/web?query=" & HttpUtility.UrlEncode(u, System.Text.Encoding.GetEncoding("gb2312")), "gb2312", 0)
        SetCheckKws(Split(BaseFun.GetMemo(p, "<caption>相关搜索</caption>", "</table>"), "<td><a"), u, 0)
        ' "baidu" is set only after all three engines, so the next pass does not take the word
        ' again.
        listcheckkws(u) = "baidu"
    End Sub

    ''' <summary>
    ''' Adds the words of the chunks v0 (as SetSpiderKws reads them), found from v1, to ListView4 and
    ''' its copy ListView5 and to the lists of the keyword in hand, up to maxkwsnum words.
    ''' </summary>
    Private Sub SetCheckKws(ByVal v0 As Object, ByVal v1 As Object, ByVal v2 As Object)
        On Error Resume Next
        ' Worker threads come back through Invoke, so listcheck and both lists are changed on the
        ' UI thread only.
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate0(AddressOf SetCheckKws)
            Me.Invoke(d, New Object() {v0, v1, v2})
        Else
            ' Starting at 1 skips the text before the first link; because of the check on 11, at
            ' most ten words are taken per page.
            For i As Integer = 1 To UBound(v0)
                If i = 11 Or listcheck.Count >= maxkwsnum Then Exit Sub
                ' Trimming and lowercasing make case variants of a word count as one.
                Dim ii As String = BaseFun.GetMemo(v0(i), ">", "<").Trim.ToLower
                ' An empty word ends the page's list, since nothing after it is read.
                If ii = "" Then Exit Sub
                If ii <> lastkws And Not listcheck.Contains(ii) Then
                    listcheck.Add(ii)
                    listcheckkws(ii) = ""
                    listcheckall.Add(ii)
                    listcheckallkws(ii) = ""
                    ' Four placeholders match the s|n|zs|index layout that SetKwsInfo1 writes
                    ' later.
                    listcheckinfo(ii) = "-|-|-|-"
                    ' ListView4 rows hold the word, the keyword it came from and four "-" columns
                    ' that SetKwsInfo1 replaces.
                    ListView4.Items.Add(ii).SubItems.AddRange(New String() {v1, "-", "-", "-", "-"})
                    ListView5.Items.Add(ii).SubItems.AddRange(New String() {"-", "-", "-", "-"})
                    status2.Text = "当前获取关键词：" & ii
                End If
            Next
        End If
    End Sub

    ''' <summary>删除关键词: the checked rows of ListView4 and the same rows of its copy ListView5, as Button81 does.</summary>
    Private Sub Button94_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button94.Click
        DeleteChecked(ListView4, ListView5)
    End Sub

    ''' <summary>全选 / 全不选 on ListView4 and ListView5, as Button82 does.</summary>
    Private Sub Button95_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button95.Click
        CheckAll(Button95, ListView4, ListView5)
    End Sub

    ''' <summary>导出数据: ListView4 as text (the free edition's export), as mnu_exportTxt writes a list.</summary>
    Private Sub Button96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button96.Click
        On Error Resume Next
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        ' The write check comes before the export so a locked or read-only file stops it before
        ' anything is written.
        If Not CanWriteFile(SaveFileDialog1.FileName) Then Exit Sub
        ListviewToHtml(ListView4, SaveFileDialog1.FileName, True, 10, status2)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            ' The path is quoted so that names with spaces open in Notepad.
            Shell("notepad """ & SaveFileDialog1.FileName & """", AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub Setkwsinfo0(ByVal v0 As Object, ByVal v1 As Object, ByVal v2 As Object)
        '快速加载
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate0(AddressOf Setkwsinfo0)
            Me.Invoke(d, New Object() {v0, v1, v2})
            '调用自己
        Else
            ' Only the status column of the first row whose text matches v0 is replaced; v2 is not
            ' used.
            For i = 0 To ListView3.Items.Count - 1
                If ListView3.Items(i).Text = v0 Then
                    ListView3.Items(i).SubItems.RemoveAt(1)
                    ListView3.Items(i).SubItems.Add(v1)
                    ' Putting the row above at the top keeps the row being worked on in view.
                    If i > 0 Then
                        '定位
                        ListView3.TopItem = ListView3.Items(i - 1)
                    End If
                    Exit For
                Else
                    '对于控件的任何修改都不能直接跳过 外部线程调用窗体控件
                    Application.DoEvents()
                End If
            Next
        End If
    End Sub

    Private Sub Setkwsinfo00(ByVal v0 As Object, ByVal v1 As Object, ByVal v2 As Object)
        '快速加载
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate0(AddressOf Setkwsinfo00)
            Me.Invoke(d, New Object() {v0, v1, v2})
            '调用自己
        Else
            For i = 0 To ListView3.Items.Count - 1
                If ListView3.Items(i).Text = v0 Then
                    ' This tag is what Setkwsok reads, and Timer3 waits for it before saving the
                    ' keyword.
                    ListView3.Items(i).Tag = "ok"
                    Exit For
                Else
                    '对于控件的任何修改都不能直接跳过 外部线程调用窗体控件
                    Application.DoEvents()
                End If
            Next
        End If
    End Sub

    Private Sub SetKwsInfo1(ByVal v0 As Object, ByVal v1 As Object, ByVal v2 As Object)
        On Error Resume Next
        Dim index, key As String, i As Integer
        Dim n, zs, s As String
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate0(AddressOf SetKwsInfo1)
            Me.Invoke(d, New Object() {v0, v1, v2})
            '调用自己
        Else
            ' Columns 2 to 5 of the matching row are rebuilt from v1 and v2; removing from the end
            ' down keeps the lower indices valid.
            For i = 0 To ListView4.Items.Count - 1
                If ListView4.Items(i).Text = v0 Then

                    ListView4.Items(i).SubItems.RemoveAt(5)
                    ListView4.Items(i).SubItems.RemoveAt(4)
                    ListView4.Items(i).SubItems.RemoveAt(3)
                    ListView4.Items(i).SubItems.RemoveAt(2)
                    ListView4.Items(i).SubItems.Add(v1)
                    ' v2 is "n-zs"; for example, "50-30" gives n = 50 and zs = 30.
                    ListView4.Items(i).SubItems.Add(Split(v2, "-")(0))
                    ListView4.Items(i).SubItems.Add(Split(v2, "-")(1))
                    n = Split(v2, "-")(0)
                    zs = Split(v2, "-")(1)
                    s = v1
                    ' With s = 200 and n = 50, key is 50 / 200 * 10000 = 2500, which is passed to
                    ' GetSeoZs; a "0" or "-1" in either value gives "0" instead of a division.
                    If n <> "0" And n <> "-1" And (s <> "0" And s <> "-1") Then
                        key = CLng(n) / CLng(s) * 10000
                        index = BaseKws.GetSeoZs(key)
                        ListView4.Items(i).SubItems.Add(index)

                    Else
                        ListView4.Items(i).SubItems.Add("0")
                        index = "0"
                    End If
                    ' The record keeps the order s|n|zs|index; for the example above, it starts
                    ' "200|50|30|".
                    listcheckinfo(v0) = s & "|" & n & "|" & zs & "|" & index
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub ReChaKwsInfo(ByVal key As String)

        '调用谷歌线程
        Dim indexinfo As String
        Dim index, zx, dq, zs As String
        Dim seo As New CSeo
        Dim cindex As New baiduindex.GetIndex

        On Error Resume Next

        zx = seo.GetBaidu(key, "")

        indexinfo = (cindex.GetData(key, BaseKws.keystr, BaseKws.cook))
        ' "-0" is turned into "0-0" so the split below yields two fields.
        If indexinfo = "-0" Then
            indexinfo = "0-0"
        End If
        ' The key and cookies from this call are stored in BaseKws for the next lookup, which may
        ' run on another thread.
        BaseKws.keystr = cindex.RndKey
        BaseKws.cook = cindex.Cookies

        zs = Split(indexinfo, "-")(0)
        dq = Split(indexinfo, "-")(1)
        Dim key0 As String
        If zs <> "0" And zs <> "0" Then
            key0 = CLng(zs) / CLng(zx) * 10000
            index = BaseKws.GetSeoZs(key0)
        Else
            index = "0"
        End If


        ' SetKwsInfo1 works out its own index from zx and zs, so the value computed above is not
        ' passed on.
        SetKwsInfo1(key, zx, zs & "-" & dq)

        ' When this runs on the trecheck thread, the abort ends the thread at this line.
        trecheck.Abort()

    End Sub

    Private Sub SpiderCheckKwsInfo(ByVal k As Object)

        On Error Resume Next

        Dim zx, index As String
        Dim ik, zs As String
        Dim n, i As Integer
        Dim sql As String
        Dim cmd As OleDbCommand
        Dim rs As OleDbDataReader
        Dim em As Boolean
        Dim rv As Boolean

        Dim seo As New CSeo
        Dim cindex As New baiduindex.GetIndex
        Dim indexinfo As String

        '爬索引
        Do
            ' The loop has no exit other than these AbortRequested checks, so the thread runs
            ' until it is asked to stop.
            If AbortRequested() Then Exit Sub

            For n = 0 To listcheckall.Count - 1
                If AbortRequested() Then Exit Sub
                ' Setting "wait" marks the word as taken, so a later pass or another checker
                ' thread does not pick it up again.
                If listcheckallkws(listcheckall(n)) = "" Then
                    listcheckallkws(listcheckall(n)) = "wait"
                    ik = listcheckall(n)
                    ' Matches only today's row for the word, with the date's slashes turned into
                    ' dashes inside the # date literal.
                    sql = "select id,keys,dayrank,monthrank,baidunum,adddate from keywords where keys = ? and adddate = #" & Replace(Date.Today, "/", "-") & "#"
                    cmd = New OleDbCommand(sql, BaseFun.myConn)
                    ' The three checker threads share myConn, so it is used under its lock.
                    Monitor.Enter(BaseFun.myConn)
                    If BaseFun.myConn.State = ConnectionState.Closed Then BaseFun.myConn.Open()
                    cmd.Connection = BaseFun.myConn
                    cmd.CommandText = sql
                    cmd.Parameters.AddWithValue("@keys", Trim(ik))
                    rs = cmd.ExecuteReader
                    ' Only the first matching row is read; with no row, all three figures start as
                    ' "-".
                    rs.Read()
                    If Not rs.HasRows Then
                        '有时候排名跟新不及时,不重新采集
                        rv = False
                        zx = "-"
                        zs = "-"
                        index = "-"
                    Else
                        rv = True
                        zx = rs(4)
                        zs = rs(2)
                        index = rs(3)
                    End If
                    If zs <> "-" And index <> "-" And zx <> "-" Then
                        em = True
                    Else
                        em = False
                    End If
                    rs.Close()
                    Monitor.Exit(BaseFun.myConn)

                    ' Only zx is reused from the stored row; index and zs are fetched again below
                    ' in every case.
                    If zx = "-" Then
                        '周数据
                        zx = seo.GetBaidu(ik, "")
                    End If
                    indexinfo = (cindex.GetData(ik, BaseKws.keystr, BaseKws.cook))
                    If indexinfo = "-0" Then
                        indexinfo = "0-0"
                    End If
                    BaseKws.keystr = cindex.RndKey
                    BaseKws.cook = cindex.Cookies

                    ' The first field of the index reply goes to index and the second to zs.
                    index = Split(indexinfo, "-")(0)
                    zs = Split(indexinfo, "-")(1)
                    Dim key0, seozs As String
                    If index <> "0" And index <> "0" Then
                        key0 = CLng(index) / CLng(zx) * 10000
                        seozs = BaseKws.GetSeoZs(key0)
                    Else
                        seozs = "0"
                    End If

                    ' ListView4 gets zx as s and "index-zs" as n and zs, which SetKwsInfo1 turns
                    ' into the SEO index.
                    SetKwsInfo1(ik, zx, index & "-" & zs)

                    listcheckallkws(listcheckall(n)) = "ok"

                End If

            Next
            '设置退出判断
            n = 0
            ' For example, with 50 words in listcheck and 50 marked "ok", the keyword in hand has
            ' its row tagged "ok"; the loop then goes round again.
            For i = 0 To listcheckall.Count - 1
                If listcheckallkws(listcheckall(i)) = "ok" Then
                    n = n + 1
                End If
            Next

            If n = listcheck.Count And lastkws <> "" Then
                '完成
                Setkwsinfo00(lastkws, "", "")
            End If
        Loop
    End Sub

End Class
End Namespace
