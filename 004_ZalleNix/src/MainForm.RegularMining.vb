' Runs the keyword-mining workflow of the main form. The Button1 handler starts a fresh run from
' the next seed keyword, resumes a paused run, or pauses one. Timer8 then polls the shared
' collections list, listkws and listkwsinfo1 to measure progress and start more threads. Once the
' run settles, Timer8 resets the state, exports the results, and starts the next seed through
' Button1.PerformClick. Timer7 completes a pending rank lookup held in rechastr by reading a SQL
' Server table and writing the rank to an OleDb keywords table. The remaining handlers pick a save
' folder, toggle check marks, delete checked rows, or stop the run and clear all shared state.
Option Strict Off
Option Explicit On
Imports System.Threading
Imports System.Management
Imports System.Data.SqlClient
Imports System.Data.OleDb
Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The branch is chosen by Button1's caption. In the start state the handler either resumes the
    ''' existing threads (when NowKwsZt is set) or starts a fresh run from BaseKws.GetKws(). In any
    ''' other caption it suspends the threads and marks the run paused. Both validation checks exit
    ''' before any control is disabled.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListView6.Items.Count = 0 Then
            MsgBox("必须输入要查询的关键词！")
            Exit Sub
        End If
        If TextBox6.Text = "" Then
            MsgBox("必须设置保存路径！")
            Exit Sub
        End If
        ' TextBox3 caps how many keywords count as enough for completion. Non-numeric text gives
        ' 100, and "0" becomes 100000. For example, "abc" gives 100 and "0" gives 100000.
        If IsNumeric(TextBox3.Text) Then
            maxkwsnum = CInt(TextBox3.Text)
        Else
            maxkwsnum = 100
        End If
        If maxkwsnum = 0 Then maxkwsnum = 100000
        ' From here on, a failing statement is skipped and the next one runs. Resume or Suspend on
        ' a thread in the wrong state therefore does not stop the handler.
        On Error Resume Next
        CheckBox3.Enabled = False
        CheckBox4.Enabled = False
        Button4.Enabled = False
        '恢复原设置
        ListView1.ListViewItemSorter = Nothing

        chkbaidus = CheckBox4.Checked
        chkbaidusindex = CheckBox3.Checked
        adddb = CheckBox5.Checked
        ' snum is fixed at 3 and bounds every loop over the scheck threads, so the Case 4 and Case
        ' 5 arms are not reached with this value.
        tnum = 3
        snum = 3
        tab1 = TabControl1.SelectedIndex
        tab2 = TabControl2.SelectedIndex
        ' Button1 gets an interim caption and is disabled while a run starts. The resume path
        ' restores it here, while a fresh run leaves it to the completion path in Timer8 or to
        ' Button14.
        If Button1.Text = "开始挖掘" Then
            status1.Text = "进行中..."
            GroupBox4.Enabled = False
            CheckBox4.Enabled = False
            CheckBox3.Enabled = False
            Button1.Text = "请稍后..."
            Button1.Enabled = False
            ' NowKwsZt is set by the pause branch below. Resuming reuses the thread objects
            ' already created instead of building new ones.
            If NowKwsZt Then
                NowKwsZt = False
                IsLocalDoing = False
                t10.Resume()
                tbaidu.Resume()
                Timer6.Enabled = True
                Timer8.Enabled = True
                t1.Resume()
                t2.Resume()
                t3.Resume()
                t4.Resume()
                t5.Resume()
                t6.Resume()
                t7.Resume()
                t8.Resume()
                t9.Resume()
                If CheckBox3.Checked Or CheckBox4.Checked Then
                    For k As Integer = 1 To snum
                        Select Case k
                            Case 1
                                scheck1.Resume()
                            Case 2
                                scheck2.Resume()
                            Case 3
                                scheck3.Resume()
                            Case 4
                                scheck4.Resume()
                            Case 5
                                scheck5.Resume()
                        End Select
                    Next
                End If
                Button1.Text = "暂停挖掘"
                Button1.Enabled = True
                Button14.Enabled = True
            Else
                ' For a fresh run, the seed keyword also becomes tcheckkws. Timer8 passes
                ' tcheckkws to the search-check threads and uses it as the export file name.
                Dim tempkws As String = BaseKws.GetKws()
                tcheckkws = tempkws
                ' The collections and allkws are cleared only when the seed differs from the
                ' previous one. Button14 and Timer8 blank lastkws, which makes the next fresh
                ' start clear them.
                If tempkws <> lastkws Then
                    list.Clear()
                    listkws.Clear()
                    listkwsinfo.Clear()
                    listkwsinfo1.Clear()
                    lastkws = tempkws
                    allkws = ""
                End If
                ' Each row holds the keyword both as its text and as SubItems(1). Timer8 matches
                ' SubItems(1) against tcheckkws to choose the rows to export. ListView24 receives
                ' an identical row, so both lists keep the same order.
                ListView1.Items.Add(tempkws)
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(tempkws)
                ListView24.Items.Add(tempkws)
                ListView24.Items(ListView24.Items.Count - 1).SubItems.Add(tempkws)
                allkws = tempkws & "|"
                ' When either check option is on, three "-1" placeholders are added, giving five
                ' subitems in total. Timer8 tests for five subitems and treats "-1" at SubItems(2)
                ' or SubItems(3) as a value that was never filled in.
                If chkbaidus Or chkbaidusindex Then
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("-1")
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("-1")
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("-1")
                    ListView24.Items(ListView24.Items.Count - 1).SubItems.Add("-1")
                    ListView24.Items(ListView24.Items.Count - 1).SubItems.Add("-1")
                    ListView24.Items(ListView24.Items.Count - 1).SubItems.Add("-1")
                End If
                ' The seed is registered in list and in the three keyed maps with empty values.
                ' Timer8 derives its counts from these entries.
                list.Add(tempkws)
                listkws.Add(tempkws, "")
                listkwsinfo.Add(tempkws, "")
                listkwsinfo1.Add(tempkws, "")
                ' t10 is recreated for each fresh run and receives the seed as its start argument.
                ' Timer8 is enabled only after the thread has started.
                t10 = New Thread(AddressOf BackgroundProcessBaidu)
                t10.Start(tempkws)
                Timer8.Enabled = True
            End If
        Else
            ' The pause branch re-enables GroupBox4 so settings can change. NowKwsZt tells the
            ' next click to resume rather than start over.
            status1.Text = "已暂停"
            GroupBox4.Enabled = True
            tbaidu.Suspend()
            Timer6.Enabled = False
            Timer8.Enabled = False
            NowKwsZt = True
            t1.Suspend()
            t2.Suspend()
            t3.Suspend()
            t4.Suspend()
            t5.Suspend()
            t6.Suspend()
            t7.Suspend()
            t8.Suspend()
            t9.Suspend()
            t10.Suspend()
            ' The scheck threads are suspended under the same CheckBox3/CheckBox4 condition used
            ' when resuming them.
            If CheckBox3.Checked Or CheckBox4.Checked Then
                For k As Integer = 1 To snum
                    Select Case k
                        Case 1
                            scheck1.Suspend()
                        Case 2
                            scheck2.Suspend()
                        Case 3
                            scheck3.Suspend()
                        Case 4
                            scheck2.Suspend()
                        Case 5
                            scheck3.Suspend()
                    End Select
                Next
            End If
            Button1.Text = "开始挖掘"
        End If
    End Sub


    ''' <summary>
    ''' The pending lookup in rechastr is split at hyphens, and the second piece is then split at
    ''' "|". For example, "x-shoes|run shoes" gives tempkws "shoes" and tempbdkws "run shoes", while
    ''' "x-shoes" gives an empty tempbdkws. Both shared connections are opened on demand.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        ' Errors are skipped one statement at a time, so a failed open or query lets the following
        ' lines run with whatever values they already hold.
        On Error Resume Next
        If rechastr <> "" Then
            If BaseFun.RechaConn.State <> ConnectionState.Open Then BaseFun.RechaConn.Open()
            Dim rechacmd As New SqlCommand
            rechacmd.Connection = BaseFun.RechaConn
            Dim tempkws As String
            Dim tempbdkws As String
            If InStr(rechastr.Split("-"c)(1), "|") > 0 Then
                tempkws = rechastr.Split("-"c)(1).Split("|"c)(0)
                tempbdkws = rechastr.Split("-"c)(1).Split("|"c)(1)
            Else
                tempkws = rechastr.Split("-"c)(1)
                tempbdkws = ""
            End If
            Dim strsql As String = "select rank from kws  where kw = @kw and stat =1"
            rechacmd.CommandText = strsql
            rechacmd.Parameters.AddWithValue("@kw", tempkws)
            ' Read() is called once. HasRows then reports whether a stat = 1 row exists for the
            ' keyword, and rechard(0) holds its rank.
            Dim rechard As SqlDataReader = rechacmd.ExecuteReader
            rechard.Read()
            ' On a match, rechastr is cleared so later ticks do nothing. The rank and today's
            ' date, with slashes turned into hyphens, are written to the local keywords table, and
            ' the rank is passed on to SetKwsInfos.
            If rechard.HasRows Then
                rechastr = ""
                If BaseFun.myConn.State = ConnectionState.Closed Then BaseFun.myConn.Open()
                Dim cmd As New OleDbCommand
                cmd.Connection = BaseFun.myConn
                Dim tempsql As String = "update keywords set monthrank = ?,adddate = ? where keys = ?"
                cmd.CommandText = tempsql
                cmd.Parameters.AddWithValue("?", rechard(0) & "")
                cmd.Parameters.AddWithValue("?", Replace(CStr(Date.Today), "/", "-"))
                cmd.Parameters.AddWithValue("?", Trim(tempkws))
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                SetKwsInfos(tempkws, rechard(0), tempbdkws)
            Else
                ' Without a match the lookup retries on later ticks. On the 251st miss,
                ' rechaTryNum exceeds 250, so the lookup is abandoned with rank "0" and the
                ' counter restarts at 0.
                rechaTryNum = rechaTryNum + 1
                If rechaTryNum > 250 Then
                    rechastr = ""
                    SetKwsInfos(tempkws, "0", tempbdkws)
                    rechaTryNum = 0
                End If
            End If
            ' The reader is closed on both paths, so the shared SqlConnection is free for the next
            ' tick's command.
            rechard.Close()
        End If
    End Sub

    Private Sub Timer8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer8.Tick
        On Error Resume Next
        ' NowLocalIndex is assigned status4's text and compared with that same text, so LocalOknum
        ' grows by one on each tick.
        Dim tempindex As String = status4.Text
        NowLocalIndex = tempindex
        If status4.Text = NowLocalIndex Then LocalOknum += 1
        Dim bdok As Integer
        Dim pgok As Integer
        Dim tosave As Boolean
        ' After more than 300 ticks, tosave is forced and pgok starts from maxkwsnum, so the cap
        ' comparisons below already pass.
        If LocalOknum > 300 Then
            tosave = True
            pgok = maxkwsnum
        End If
        ' bdok counts keywords whose listkws value contains the tested marker. pgok counts
        ' listkwsinfo1 values equal to "ok", but only while CheckBox13 or CheckBox4 is checked.
        For i As Integer = 0 To list.Count - 1
            Dim tempkws As String = list(i)
            If InStr(listkws(tempkws), "baidu") Then bdok += 1
            If CheckBox13.Checked Or CheckBox4.Checked Then
                If listkwsinfo1(tempkws) = "ok" Then pgok += 1
            End If
        Next
        statuspg.Maximum = list.Count
        statuspg.Value = pgok
        status4.Text = statuspg.Value & "/" & statuspg.Maximum
        ' firstok latches once every keyword is marked. After that, any unmarked keyword resets
        ' trynotnum and starts SpiderBaiduKws1, 2 or 3 for each of d1, d2, d3 that is False,
        ' adding one to trynum per thread started. A tick with nothing new adds one to trynotnum
        ' instead.
        If list.Count = bdok Then firstok = True
        If firstok Then
            If list.Count > bdok Then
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
                trynotnum += 1
            End If
        End If
        ' Search checks start once some keywords, but not all, are "ok". s1 to s3 are set right
        ' after each start, so later ticks skip them.
        If list.Count > pgok And pgok > 0 Then
            If s1 = False Then
                scheck1 = New Thread(AddressOf SearchCheck1)
                scheck1.Start(tcheckkws)
                s1 = True
            End If
            If s2 = False Then
                scheck2 = New Thread(AddressOf SearchCheck2)
                scheck2.Start(tcheckkws)
                s2 = True
            End If
            If s3 = False Then
                scheck3 = New Thread(AddressOf SearchCheck3)
                scheck3.Start(tcheckkws)
                s3 = True
            End If
        End If
        ' The idle limit grows with ListView33's row count: under 50 rows gives 50, under 500
        ' gives 250, under 5000 gives 300, and anything larger gives 500. For example, 120 rows
        ' gives a limit of 250.
        Dim trynotnumend As Integer
        If ListView33.Items.Count < 50 Then
            trynotnumend = 50
        ElseIf ListView33.Items.Count < 500 Then
            trynotnumend = 250
        ElseIf ListView33.Items.Count < 5000 Then
            trynotnumend = 300
        Else
            trynotnumend = 500
        End If
        ' A save is also forced once 91 thread starts have been counted in trynum.
        If trynotnum > trynotnumend Or trynum >= 91 Then tosave = True
        ' With a check option on, finishing also needs pgok to equal list.Count or reach
        ' maxkwsnum. Without one, NowKwsOk or tosave is enough, and the results are exported to a
        ' file. For example, with 200 keywords, a cap of 100 and 120 "ok", the cap condition
        ' holds.
        If CheckBox13.Checked Or CheckBox4.Checked Then
            If (tosave And IIf(pgok = list.Count, True, pgok >= maxkwsnum)) Or (NowKwsOk And IIf(pgok = list.Count, True, pgok >= maxkwsnum)) Then
                ' Every qualifying tick raises trynotnum. After more than 100 such ticks, t1 to t6
                ' are aborted. g1 to g6 are set to True on each qualifying tick.
                trynotnum += 1
                If trynotnum > 100 Then
                    t1.Abort()
                    t2.Abort()
                    t3.Abort()
                    t4.Abort()
                    t5.Abort()
                    t6.Abort()
                End If
                g1 = True
                g2 = True
                g3 = True
                g4 = True
                g5 = True
                g6 = True
                ' Completion waits until all six threads report Stopped or AbortRequested. Until
                ' then the tick ends here, and the test repeats on the next tick.
                If (t1.ThreadState = ThreadState.Stopped Or t1.ThreadState = ThreadState.AbortRequested) And (t2.ThreadState = ThreadState.Stopped Or t2.ThreadState = ThreadState.AbortRequested) And (t3.ThreadState = ThreadState.Stopped Or t3.ThreadState = ThreadState.AbortRequested) And (t4.ThreadState = ThreadState.Stopped Or t4.ThreadState = ThreadState.AbortRequested) And (t5.ThreadState = ThreadState.Stopped Or t5.ThreadState = ThreadState.AbortRequested) And (t6.ThreadState = ThreadState.Stopped Or t6.ThreadState = ThreadState.AbortRequested) Then
                    trynotnum = 0
                    LocalOknum = 0
                    Timer8.Enabled = False
                    Timer6.Enabled = False
                    tCheckIndex.Abort()
                    trynotnum = 0
                    trynum = 0
                    firstok = False
                    For k As Integer = 1 To snum
                        Select Case k
                            Case 1
                                scheck1.Abort()
                            Case 2
                                scheck2.Abort()
                            Case 3
                                scheck3.Abort()
                        End Select
                    Next
                    lastkws = ""
                    allkws = ""
                    Button14.Enabled = False
                    Button1.Text = "开始挖掘"
                    Button1.Enabled = True
                    CheckBox13.Enabled = True
                    CheckBox4.Enabled = True
                    GroupBox4.Enabled = True
                    Button4.Enabled = True
                    status1.Text = "已完成"
                    statuspg.Value = statuspg.Maximum
                    ' Rows still holding "-1" at SubItems(3) get their last two placeholders
                    ' replaced with "0". Index 4 is removed before index 3, so the second removal
                    ' still targets the right subitem.
                    If CheckBox13.Checked Then
                        For i As Integer = 0 To ListView1.Items.Count - 1
                            If ListView1.Items(i).SubItems.Count = 5 Then
                                If ListView1.Items(i).SubItems(3).Text = "-1" Then
                                    ListView1.Items(i).SubItems.RemoveAt(4)
                                    ListView1.Items(i).SubItems.RemoveAt(3)
                                    ListView1.Items(i).SubItems.Add("0")
                                    ListView1.Items(i).SubItems.Add("0")
                                End If
                            End If
                        Next
                    End If
                    ' Removing a row shifts the later indexes, so each removal jumps to A and
                    ' rescans from the top. Exit Do is reached only after a full pass finds no
                    ' "-1" at SubItems(2). ListView24 loses the row at the same index, which
                    ' relies on both lists staying in step.
                    Do
                        If CheckBox4.Checked Then
                            For i As Integer = 0 To ListView1.Items.Count - 1
                                If ListView1.Items(i).SubItems(2).Text = "-1" Then
                                    ListView1.Items.Remove(ListView1.Items(i))
                                    ListView24.Items.Remove(ListView24.Items(i))
                                    GoTo A
                                End If
                            Next
                        End If
                        Exit Do
A:
                    Loop
                    ' SetKws advances the seed queue, and CheckKws reports whether every seed is
                    ' finished. If seeds remain, PerformClick starts the next one through Button1,
                    ' whose caption has just been reset to the start state.
                    BaseKws.SetKws()
                    NowKwsOk = False
                    If BaseKws.CheckKws() Then
                        MsgBox("所有关键词查询完毕，免费版不支持自动保存功能！", MsgBoxStyle.Information, "提示")
                        ' The status subitem of each ListView6 row is removed and replaced by an
                        ' empty one, so every row keeps the same subitem count.
                        For i As Integer = 0 To ListView6.Items.Count - 1
                            ListView6.Items(i).SubItems.RemoveAt(1)
                            ListView6.Items(i).SubItems.Add("")
                        Next
                        Exit Sub
                    Else
                        Button1.PerformClick()
                    End If
                End If
            End If
        Else
            If NowKwsOk Or tosave Then
                trynotnum += 1
                If trynotnum > 100 Then
                    t1.Abort()
                    t2.Abort()
                    t3.Abort()
                    t4.Abort()
                    t5.Abort()
                    t6.Abort()
                End If
                g1 = True
                g2 = True
                g3 = True
                g4 = True
                g5 = True
                g6 = True
                If (t1.ThreadState = ThreadState.Stopped Or t1.ThreadState = ThreadState.AbortRequested) And (t2.ThreadState = ThreadState.Stopped Or t2.ThreadState = ThreadState.AbortRequested) And (t3.ThreadState = ThreadState.Stopped Or t3.ThreadState = ThreadState.AbortRequested) And (t4.ThreadState = ThreadState.Stopped Or t4.ThreadState = ThreadState.AbortRequested) And (t5.ThreadState = ThreadState.Stopped Or t5.ThreadState = ThreadState.AbortRequested) And (t6.ThreadState = ThreadState.Stopped Or t6.ThreadState = ThreadState.AbortRequested) Then
                    trynotnum = 0
                    LocalOknum = 0
                    Timer8.Enabled = False
                    Timer6.Enabled = False
                    lastkws = ""
                    allkws = ""
                    Button14.Enabled = False
                    Button1.Text = "开始挖掘"
                    Button1.Enabled = True
                    CheckBox13.Enabled = True
                    CheckBox4.Enabled = True
                    GroupBox4.Enabled = True
                    Button4.Enabled = True
                    status1.Text = "已完成"
                    statuspg.Value = statuspg.Maximum
                    ' The queue is put aside while ListView6 holds the rows to export, and put back.
                    Dim queue(ListView6.Items.Count - 1) As ListViewItem
                    ListView6.Items.CopyTo(queue, 0)
                    ListView6.Items.Clear()
                    ' Only rows whose SubItems(1) equals the current seed are copied, as plain
                    ' text, into ListView6 for export.
                    For i As Integer = 0 To ListView1.Items.Count - 1
                        If ListView1.Items(i).SubItems(1).Text = tcheckkws Then
                            ListView6.Items.Add(ListView1.Items(i).Text)
                        End If
                    Next
                    ' ComboBox6 index 2 exports a spreadsheet, and any other index exports HTML.
                    ' The file is named after the save folder, the seed and the extension from
                    ' CheckSaveType; for example, "C:\out" and "shoes" give "C:\out\shoes.<ext>".
                    If ComboBox6.SelectedIndex = 2 Then
                        BaseFun.ListviewToExcel(ListView6, TextBox6.Text & "\" & tcheckkws & "." & BaseKws.CheckSaveType(ComboBox6.Text), status2)
                    Else
                        BaseFun.ListviewToHtml(ListView6, TextBox6.Text & "\" & tcheckkws & "." & BaseKws.CheckSaveType(ComboBox6.Text), True, 4, status2)
                    End If
                    ListView6.Items.Clear()
                    ListView6.Items.AddRange(queue)
                    BaseKws.SetKws()
                    NowKwsOk = False
                    If BaseKws.CheckKws() Then
                        MsgBox("所有关键词查询完毕，并已经自动保存！", MsgBoxStyle.Information, "提示")
                        For i As Integer = 0 To ListView6.Items.Count - 1
                            ListView6.Items(i).SubItems.RemoveAt(1)
                            ListView6.Items(i).SubItems.Add("")
                        Next
                        Exit Sub
                    Else
                        Button1.PerformClick()
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Updates TextBox6 only when the folder dialog returns OK, so cancelling keeps the previous
    ''' path.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FolderBrowserDialog1.Description = "请选择保存路径"
        FolderBrowserDialog1.ShowNewFolderButton = True
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox6.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
   

    ''' <summary>
    ''' Passes "1" through KwsList.TextBox2 before showing KwsList modally.
    ''' </summary>
    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        KwsList.TextBox2.Text = "1"
        KwsList.ShowDialog()
    End Sub

    ''' <summary>
    ''' Deletes each checked ListView6 keyword from the kwlist table and from the list. The
    ''' parameters are cleared before each delete, so each command carries exactly one value. The
    ''' connection is closed when the loop ends.
    ''' </summary>
    Private Sub Button71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button71.Click
        On Error Resume Next
        If BaseFun.myConn.State = ConnectionState.Closed Then BaseFun.myConn.Open()
        Dim cmd As New OleDbCommand
        cmd.Connection = BaseFun.myConn
        Do
            Dim i As Integer = 0
            Dim hasch As Boolean
            For i = 0 To ListView6.Items.Count - 1
                If ListView6.Items(i).Checked Then
                    hasch = True
                    Exit For
                End If
            Next
            If hasch Then
                For i = 0 To ListView6.Items.Count - 1
                    If ListView6.Items(i).Checked = True Then
                        Dim tempsql As String = "delete * from kwlist where kws = ?"
                        cmd.CommandText = tempsql
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("?", Trim(ListView6.Items(i).Text))
                        cmd.ExecuteNonQuery()
                        ' Removing an item shifts the indexes, so the loop jumps to A and rescans
                        ' until no checked item is left.
                        ListView6.Items.Remove(ListView6.Items(i))
                        GoTo A
                    End If
                Next
                Exit Do
            Else
                MsgBox("请选择你要删除的关键词", MsgBoxStyle.Information, "提示")
                Exit Do
            End If
A:
        Loop
        cmd.Dispose()
        BaseFun.myConn.Close()
        cmd = Nothing
    End Sub

    ''' <summary>
    ''' The caption records which state comes next, so one button alternates between checking and
    ''' unchecking every ListView6 row.
    ''' </summary>
    Private Sub Button70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button70.Click
        If Button70.Text = "全选" Then
            For i As Integer = 0 To ListView6.Items.Count - 1
                ListView6.Items(i).Checked = True
            Next
            Button70.Text = "全不选"
        Else
            For i As Integer = 0 To ListView6.Items.Count - 1
                ListView6.Items(i).Checked = False
            Next
            Button70.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Each of these five handlers only shows the same notice and changes nothing.
    ''' </summary>
    Private Sub Button102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button102.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button411.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Button101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button101.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Button91_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button91.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Works the same way as the ListView6 toggle, but applies to ListView1.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        If Button2.Text = "全选" Then
            For i As Integer = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = True
            Next
            Button2.Text = "全不选"
        Else
            For i As Integer = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = False
            Next
            Button2.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Removes the checked ListView1 rows together with the ListView24 rows at the same indexes,
    ''' one per pass. The database is not touched.
    ''' </summary>
    Private Sub Button4_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        Do
            Dim i As Integer = 0
            Dim hasch As Boolean
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    hasch = True
                    Exit For
                End If
            Next
            If hasch Then
                For i = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(i).Checked = True Then
                        ListView1.Items.Remove(ListView1.Items(i))
                        ListView24.Items.Remove(ListView24.Items(i))
                        GoTo A
                    End If
                Next
                Exit Do
            Else
                MsgBox("请选择你要删除的关键词", MsgBoxStyle.Information, "提示")
                Exit Do
            End If
A:
        Loop
    End Sub

    ''' <summary>
    ''' Timer8 is disabled first, so no tick can start new threads while the stop is in progress.
    ''' The counters and collections are then cleared, and NowKwsZt is reset so the next click
    ''' starts a fresh run instead of resuming.
    ''' </summary>
    Private Sub Button14_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        On Error Resume Next
        Timer8.Enabled = False
        tCheckIndex.Abort()
        CheckBox3.Enabled = True
        CheckBox4.Enabled = True
        GroupBox4.Enabled = True
        Button4.Enabled = True
        checknum1 = 0
        checknum2 = 0
        checknum3 = 0
        Timer6.Enabled = False
        trynotnum = 0
        trynum = 0
        firstok = False
        g1 = True
        g2 = True
        g3 = True
        g4 = True
        g5 = True
        g6 = True
        ' Only cases 1 to 3 run while snum is 3, whatever the order of the Case arms.
        If CheckBox3.Checked Or CheckBox4.Checked Then
            For k As Integer = 1 To snum
                Select Case k
                    Case 1
                        scheck1.Abort()
                    Case 2
                        scheck2.Abort()
                    Case 3
                        scheck3.Abort()
                    Case 5
                        scheck5.Abort()
                    Case 4
                        scheck4.Abort()
                End Select
            Next
        End If
        ' The status subitem of each ListView6 row is reset in the same way as at normal
        ' completion.
        For i As Integer = 0 To ListView6.Items.Count - 1
            ListView6.Items(i).SubItems.RemoveAt(1)
            ListView6.Items(i).SubItems.Add("")
        Next
        list.Clear()
        listkws.Clear()
        listkwsinfo.Clear()
        listkwsinfo1.Clear()
        lastkws = ""
        allkws = ""
        NowKwsZt = False
        Button1.Text = "开始挖掘"
        Button14.Enabled = False
        Button1.Enabled = True
        status1.Text = "已停止"
        MsgBox("操作已停止！", MsgBoxStyle.Information, "提示")
    End Sub

End Class
End Namespace
