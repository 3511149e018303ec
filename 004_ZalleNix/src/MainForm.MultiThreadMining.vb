' Runs the keyword-mining screen: a start/pause button seeds a root keyword into ListView33 and
' its mirror ListView32, starts or resumes worker threads, and suspends them again on pause.
' Checker threads run CheckKwsInfo, which walks the shared list, reads today's figures from the
' keywords table, fetches any that are missing, and pushes them to both list views through
' SetKwsInfo. State is shared through the form fields list and listkwsinfo, and through
' BaseFun.myConn, whose use is serialised with Monitor. The rest are menu, list-view and
' free-edition handlers, plus SetButtoninfo, which re-enables whichever start button tab2
' recorded.
Imports System.Threading
Imports System.IO
Imports System.Net
Imports System.Web

Namespace ZalleNix
Partial Public Class MainForm
    Inherits Form

    Private IsLocalDoing As Boolean
    ' 声明变量
    Private tab1 As Integer
    ''' <summary>
    ''' Set from TabControl2 when mining starts; SetButtoninfo reads it later to choose which tab's
    ''' buttons to re-enable (0 for Button1/Button14, 2 for Button75/Button76).
    ''' </summary>
    Private tab2 As Integer
    ''' <summary>
    ''' Reset to empty on a new root keyword and then set to the root followed by "|".
    ''' </summary>
    Private allkws As String
    ''' <summary>
    ''' Keywords in the order they were added; CheckKwsInfo walks it by index, so entries are
    ''' appended and never reordered while workers run.
    ''' </summary>
    Private list As New List(Of String)
    ''' <summary>
    ''' Keyed by keyword, so adding the same keyword twice throws; all three dictionaries are
    ''' cleared together when the root keyword changes.
    ''' </summary>
    Private listkws As New Dictionary(Of String, String)
    ''' <summary>
    ''' Per-keyword state for CheckKwsInfo: "" means not yet fetched, "wait" means taken, "ok" means
    ''' done.
    ''' </summary>
    Private listkwsinfo As New Dictionary(Of String, String)
    Private listkwsinfo1 As New Dictionary(Of String, String)
    ''' <summary>
    ''' The last root keyword mined; Button75_Click compares against it to decide between resuming
    ''' and starting afresh.
    ''' </summary>
    Private lastkws As String
    ''' <summary>
    ''' t10 runs BackgroundProcessBaidu; t1 to t9 are resumed and suspended together with it.
    ''' </summary>
    Private t1, t2, t3, t4, t5, t6, t7, t8, t9, t10 As Thread
    ''' <summary>
    ''' Snapshots of CheckBox31, CheckBox25 and CheckBox23 taken at each Button75 press.
    ''' </summary>
    Private chkbaidus As Boolean
    Private chkbaidusindex As Boolean
    Private adddb As Boolean
    ''' <summary>
    ''' Snapshots of NumericUpDown1 and NumericUpDown2 taken at each Button75 press.
    ''' </summary>
    Private tnum As Integer
    Private snum As Integer
    ''' <summary>
    ''' Root keyword trimmed and lower-cased.
    ''' </summary>
    Friend tcheckkws As String
    ''' <summary>
    ''' Checker threads; Button75_Click uses NumericUpDown2 to decide how many of them to resume.
    ''' </summary>
    Private scheck1, scheck2, scheck3, scheck4, scheck5 As Thread

    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl

    Private Sub 数据库查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据库查询ToolStripMenuItem.Click
        ' The status caption serves as the busy flag, so the tab switch is refused while mining
        ' runs.
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停进行中的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 3
        TabControl3.SelectedIndex = 0
        Label62.Text = "数据库管理-功能介绍"
        txtHelp1.Text = "本功能可以查询单个或者多个关键词的百度指数信息，双击关键词指数信息列表，可以查看选中关键词的详细指数信息。"
    End Sub
    Private Sub 数据库备份ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据库备份ToolStripMenuItem.Click
        Dim str As String
        ' Cancelling the save dialog leaves FileName empty, and that is reported as a missing
        ' name.
        Dim boll As Boolean = MsgBox("是否真的要备份", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes
        If boll = True Then
            SaveFileDialog1.Filter = "数据库文件 (*.db)|*.db"
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.ShowDialog()
            boll = SaveFileDialog1.FileName = ""
            If boll = True Then
                MsgBox("请输入备份数据库文件名！", MsgBoxStyle.Information, "提示")
                Exit Sub
            Else
                str = SaveFileDialog1.FileName
                ' Plain string comparison, so the live database is recognised only when the chosen
                ' path is spelled exactly like the startup path.
                boll = str = Application.StartupPath + "\db.db"
                If boll = True Then
                    MsgBox("不能覆盖当前正在使用的数据库文件！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                ' Any existing target is deleted first because File.Copy without an overwrite flag
                ' fails if the file is already there.
                boll = System.IO.File.Exists(str)
                If boll = True Then
                    System.IO.File.Delete(str)
                End If
                System.IO.File.Copy(Application.StartupPath + "\db.db", str)
                MsgBox("备份成功！", MsgBoxStyle.Information, "提示")
            End If
        End If
    End Sub
    Private Sub ListView18_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView18.DoubleClick
        On Error Resume Next
        Dim hwnd As Integer
        Dim hd = Me.Handle
        hwnd = hd.ToInt32
        Dim lpOperation As String = "Open"
        ' The row's Tag holds what the shell opens. With no selection, On Error Resume Next skips
        ' the failing steps.
        Dim lpFile As String = CStr(ListView18.SelectedItems(0).Tag)
        Dim lpParameters As String = ""
        Dim lpDirectory As String = ""
        ShellExecute(hwnd, lpOperation, lpFile, lpParameters, lpDirectory, 1)
    End Sub
    Private Sub 升级正式版ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 升级正式版ToolStripMenuItem.Click
        ' A non-empty SoftKey opens BaseFun.BuyUrl; otherwise a fixed purchase page opens.
        If BaseFun.SoftKey <> "" Then
            Dim hwnd As Integer
            hwnd = Me.Handle.ToInt32()
            Dim lpOperation As String = "Open"
            Dim lpParameters As String = ""
            Dim lpDirectory As String = ""
            ShellExecute(hwnd, lpOperation, BaseFun.BuyUrl, lpParameters, lpDirectory, 1)
        Else
            Dim hwnd As Integer
            hwnd = Me.Handle.ToInt32()
            Dim lpOperation As String = "Open"
            Dim lpFile As String = "http://www.ralvitro.com/buy.html"
            Dim lpParameters As String = ""
            Dim lpDirectory As String = ""
            ShellExecute(hwnd, lpOperation, lpFile, lpParameters, lpDirectory, 1)
        End If
    End Sub

    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

    End Sub
    ''' <summary>The free edition takes neither figure on TabPage15 (its help says so): both boxes answer as CheckBox19 does.</summary>
    Private Sub CheckBox25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox25.CheckedChanged
        ' Changes made while isload is False are left alone; after that, ticking the box shows the
        ' notice and unticks it.
        If isload = True Then
            If CheckBox25.Checked = True Then
                MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
                CheckBox25.Checked = False
            End If
        End If
    End Sub

    Private Sub CheckBox31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox31.CheckedChanged
        If isload = True Then
            If CheckBox31.Checked = True Then
                MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
                CheckBox31.Checked = False
            End If
        End If
    End Sub

    Private Sub ListView33_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView33.SelectedIndexChanged
        ' While mining runs the selection is ignored, so lastlistview and lastexport keep their
        ' previous target.
        If status1.Text = "进行中..." Then
            Exit Sub
        End If
        lastlistview = "listview33"
        lastexport = "listview33"
    End Sub

    Private Sub TabPage15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage15.Click

    End Sub
    Private Sub Button80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button80.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub
    Private Sub Button77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button77.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub
    Private Sub Button82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button82.Click
        CheckAll(Button82, ListView33, ListView32)
    End Sub
    ''' <summary>
    ''' The button caption doubles as the toggle state. The mirror list (ListView32 of ListView33,
    ''' ListView5 of ListView4) matches the list row for row, so the same index is set in both.
    ''' </summary>
    Private Sub CheckAll(ByVal button As Button, ByVal list As ListView, ByVal mirror As ListView)
        If button.Text = "全选" Then
            For i = 0 To list.Items.Count - 1
                list.Items(i).Checked = True
                mirror.Items(i).Checked = True
            Next
            button.Text = "全不选"
        Else
            For i = 0 To list.Items.Count - 1
                list.Items(i).Checked = False
                mirror.Items(i).Checked = False
            Next
            button.Text = "全选"
        End If
    End Sub
    Private Sub Button81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button81.Click
        DeleteChecked(ListView33, ListView32)
    End Sub
    ''' <summary>
    ''' Removes every checked row from list together with the row at the same index in mirror.
    ''' </summary>
    Private Sub DeleteChecked(ByVal list As ListView, ByVal mirror As ListView)
        On Error Resume Next
        Dim tr As Boolean
        ' Each pass removes only the first checked row and then jumps to h1, so the scan restarts
        ' from index 0 after indexes shift. Example: rows 1 and 3 of five checked; pass one
        ' removes row 1, old row 3 becomes row 2, pass two removes it, and pass three finds none
        ' and exits.
        Do While 1 = 1
            Dim i As Integer = 0
            For i = 0 To list.Items.Count - 1
                If list.Items(i).Checked = True Then
                    tr = True
                    Exit For
                End If
            Next
            ' tr stays True after the first removal, so the prompt appears only when nothing was
            ' checked to begin with.
            If tr = True Then
                For i = 0 To list.Items.Count - 1
                    If list.Items(i).Checked = True Then
                        list.Items.Remove(list.Items(i))
                        mirror.Items.Remove(mirror.Items(i))
                        GoTo h1
                    End If
                Next
            Else
                MsgBox("请选择你要删除的关键词", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Exit Do
h1:
        Loop
    End Sub
    Private Sub Button79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button79.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub
    Private Sub Button75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button75.Click
        On Error Resume Next
        ' Tab indexes are saved so SetButtoninfo later re-enables the buttons of the tab where
        ' mining started.
        tab1 = TabControl1.SelectedIndex
        tab2 = TabControl2.SelectedIndex
        Dim tkws As String = TextBox14.Text.Trim()
        If tkws = "" Then
            MsgBox("必须输入要查询的关键词！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        CheckBox25.Enabled = False
        CheckBox31.Enabled = False
        GroupBox22.Enabled = False
        Button81.Enabled = False
        ' Sorting is switched off so rows keep their insertion order, which keeps ListView33 and
        ' ListView32 index-aligned.
        ListView33.ListViewItemSorter = Nothing
        chkbaidus = CheckBox31.Checked
        chkbaidusindex = CheckBox25.Checked
        adddb = CheckBox23.Checked
        tnum = NumericUpDown1.Value
        snum = NumericUpDown2.Value
        tcheckkws = TextBox14.Text.Trim().ToLower
        Dim i As Integer
        ' The caption doubles as the run state: "开始挖掘" starts or resumes, any other caption
        ' pauses.
        If Button75.Text = "开始挖掘" Then
            status1.Text = "进行中..."
            GroupBox20.Enabled = False
            ' The button stays disabled under this caption until a worker calls SetButtoninfo, or
            ' until the resume branch below re-enables it.
            Button75.Text = "请稍后..."
            Button75.Enabled = False
            ' A different root keyword discards all earlier results and shared state. The same
            ' keyword keeps them so a pause can be resumed.
            If tkws <> lastkws Then
                ' If FrmFilter2's CheckBox1 is ticked and its pkws text differs, the new keyword
                ' is copied into FrmFilter2.TextBox1.
                If FrmFilter2.pkws.Text.Trim <> tkws.Trim Then
                    If FrmFilter2.CheckBox1.Checked = True Then
                        FrmFilter2.TextBox1.Text = tkws
                    End If
                End If
                ListView33.ListViewItemSorter = Nothing
                ListView33.Items.Clear()
                ListView32.Items.Clear()
                list.Clear()
                listkws.Clear()
                listkwsinfo.Clear()
                listkwsinfo1.Clear()
                lastkws = tkws
                allkws = ""
            End If
            ' Rows left over from the same keyword mean a paused run, so existing threads are
            ' resumed rather than created.
            If ListView33.Items.Count > 0 Then
                IsLocalDoing = False
                t10.Resume()
                Timer6.Enabled = True
                Timer1.Enabled = True
                t1.Resume()
                t2.Resume()
                t3.Resume()
                t4.Resume()
                t5.Resume()
                t6.Resume()
                t7.Resume()
                t8.Resume()
                t9.Resume()
                If chkbaidus = True Or chkbaidusindex = True Then
                    ' Only the first NumericUpDown2 checkers are resumed; the Select maps the
                    ' count 1 to 5 onto scheck1 to scheck5.
                    For i = 1 To NumericUpDown2.Value
                        Select Case i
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
                Button75.Text = "暂停挖掘"
                Button75.Enabled = True
                Button76.Enabled = True
            Else
                ' A fresh run seeds the root as row 0 in both lists, and in list and the three
                ' dictionaries, before the background thread starts.
                ListView33.Items.Add(tkws)
                ListView32.Items.Add(tkws)
                allkws = tkws & "|"
                If chkbaidus = True Or chkbaidusindex = True Then
                    ' "-1" fills the figure columns until figures arrive; SetKwsInfo treats "-1"
                    ' like "0" when it computes the score.
                    ListView33.Items(0).SubItems.Add("-1")
                    ListView33.Items(0).SubItems.Add("-1")
                    ListView33.Items(0).SubItems.Add("-1")
                    ListView32.Items(0).SubItems.Add("-1")
                    ListView32.Items(0).SubItems.Add("-1")
                    ListView32.Items(0).SubItems.Add("-1")
                End If
                list.Add(tkws)
                listkws.Add(tkws, "")
                listkwsinfo.Add(tkws, "")
                listkwsinfo1.Add(tkws, "")
                t10 = New Thread(AddressOf Me.BackgroundProcessBaidu)
                ' The trimmed root keyword is passed as the thread's start argument.
                t10.Start(TextBox14.Text.Trim)
                Timer1.Enabled = True
                Timer6.Enabled = True
            End If
        Else
            ' The pause branch stops the timers and suspends the threads in place, so a later
            ' resume continues from where they stopped.
            status1.Text = "已暂停"
            GroupBox20.Enabled = True
            Timer6.Enabled = False
            Timer1.Enabled = False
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
            If CheckBox31.Checked = True Or CheckBox25.Checked = True Then
                For i = 1 To NumericUpDown2.Value
                    Select Case i
                        Case 1
                            scheck1.Suspend()
                        Case 2
                            scheck2.Suspend()
                        Case 3
                            scheck3.Suspend()
                    End Select
                Next
            End If
            Button75.Text = "开始挖掘"
        End If
    End Sub
    ''' <summary>
    ''' Runs without end on a checker thread. Each pass claims every keyword still marked "" in
    ''' listkwsinfo, loads today's stored figures, fetches any that are missing, shows them, and
    ''' optionally writes them back.
    ''' </summary>
    Private Sub CheckKwsInfo(ByVal parentKey As String)
        On Error Resume Next
        Dim baidunum As String
        Dim daynum As String
        Dim monthint As String
        Dim myCmd As OleDb.OleDbCommand
        Dim myData As OleDb.OleDbDataReader
        Dim doflag As Boolean
        Dim ok As Boolean
        Dim id As Integer
        Dim str As String
        Dim i As Integer
        Dim sql As String
        Dim key As String
        Dim CSeo1 As New CSeo
        Dim baiduindex1 As New baiduindex.GetIndex
        ' The checker threads share myConn, so each use of it is held under its lock.
        Monitor.Enter(BaseFun.myConn)
        ' The shared connection is opened once, under the lock, before the loop starts.
        If BaseFun.myConn.State = ConnectionState.Closed Then
            BaseFun.myConn.Open()
        End If
        Monitor.Exit(BaseFun.myConn)
        Do While 1 = 1
            For i = 0 To list.Count - 1
                key = list.Item(i)
                If listkwsinfo.Item(key) = "" Then
                    ' Marking the entry "wait" before any slow work means later passes skip it.
                    listkwsinfo.Item(key) = "wait"
                    ' Only rows dated today count. Today's date is written into the SQL as a
                    ' literal, with "/" replaced by "-".
                    sql = "select id,keys,dayrank,monthrank,baidunum,adddate from keywords where keys = ? and adddate = #" & Replace(Date.Today, "/", "-") & "#"
                    myCmd = New OleDb.OleDbCommand(sql, BaseFun.myConn)
                    myCmd.Connection = BaseFun.myConn
                    myCmd.CommandText = sql
                    myCmd.Parameters.AddWithValue("keys", Trim(key))
                    Monitor.Enter(BaseFun.myConn)
                    myData = myCmd.ExecuteReader
                    myData.Read()
                    ' HasRows compared with 0 is true when no row exists; the missing figures then
                    ' become "-" to trigger fetching.
                    If myData.HasRows = 0 Then
                        ok = False : baidunum = "-" : daynum = "-" : monthint = "-"
                    Else
                        id = myData(0) : ok = True
                        baidunum = myData(4) : daynum = myData(2)
                        monthint = myData(3)
                    End If
                    ' doflag is True only when a row for today has all three figures; both the
                    ' database write and the remote report are skipped then.
                    If (daynum <> "-") And (monthint <> "-") And (baidunum <> "-") Then
                        doflag = True
                    Else
                        doflag = False
                    End If
                    myData.Close()
                    Monitor.Exit(BaseFun.myConn)

                    ' Only missing figures are fetched: baidunum comes from CSeo.GetBaidu, and the
                    ' two index figures come from GetIndex.GetData as one "month-day" string.
                    If baidunum = "-" Then baidunum = CSeo1.GetBaidu(key, "")
                    If daynum = "-" Or monthint = "-" Then
                        str = baiduindex1.GetData(key, BaseKws.keystr, BaseKws.cook)
                        ' A result of "-0" would split into an empty month, so it becomes "0-0",
                        ' giving 0 for month and 0 for day.
                        If str = "-0" Then str = "0-0"
                        ' The key returned by GetIndex is stored back into the shared
                        ' BaseKws.keystr for the next call.
                        BaseKws.keystr = baiduindex1.RndKey
                        monthint = Split(str, "-")(0)
                        daynum = Split(str, "-")(1)
                    Else
                        str = monthint & "-" & daynum
                    End If

                    ' str is always "month-day" at this point, whether fetched or rebuilt from
                    ' stored values, which is the form SetKwsInfo splits.
                    SetKwsInfo(key, baidunum, str)
                    listkwsinfo.Item(key) = "ok"
                    If CheckBox23.Checked = True Then
                        ' With CheckBox23 ticked and figures incomplete, the row is inserted when
                        ' no row was found (ok False) and updated when one was.
                        If doflag = False Then
                            If ok = False Then
                                sql = "insert into keywords (keys,parentkeys,dayrank,monthrank,baidunum,adddate) values (?,?,?,?,?,'" & Replace(Date.Today, "/", "-") & "')"
                                myCmd.Parameters.Clear()
                                myCmd.Parameters.AddWithValue("keys", Trim(key))
                                myCmd.Parameters.AddWithValue("parentkeys", parentKey & "")
                                myCmd.Parameters.AddWithValue("dayrank", daynum & "")
                                myCmd.Parameters.AddWithValue("monthrank", monthint & "")
                                myCmd.Parameters.AddWithValue("baidunum", baidunum & "")
                            Else
                                sql = "update keywords set  dayrank = ?,monthrank = ?,baidunum = ?,adddate = '" & Replace(Date.Today, "/", "-") & "' where keys = ?"
                                myCmd.Parameters.Clear()
                                myCmd.Parameters.AddWithValue("daynum", daynum & "")
                                myCmd.Parameters.AddWithValue("monthnum", monthint & "")
                                myCmd.Parameters.AddWithValue("baidunum", baidunum & "")
                                myCmd.Parameters.AddWithValue("keys", Trim(key))
                            End If
                            myCmd.CommandText = sql
                            Monitor.Enter(BaseFun.myConn)
                            ' Only ExecuteNonQuery is held under the connection lock.
                            myCmd.ExecuteNonQuery()
                            Monitor.Exit(BaseFun.myConn)
                        End If
                    End If
                    myCmd.Dispose()
                    ' When figures were not all taken from the database, the keyword, the
                    ' lower-cased root and the "month-day" string are sent as a GET request with a
                    ' 3-second timeout, and the reply text is read and not used.
                    If doflag = False Then
                        Dim req1 As System.Net.HttpWebRequest
                        Dim reader As StreamReader
                        Dim url1 As String
                        Dim html1 As String
                        Dim responseStream As Stream
                        url1 = "http://baidutxt.dalrenix.com/setkwsnum.asp?kw=" & HttpUtility.UrlEncode(key, System.Text.Encoding.GetEncoding("gb2312")) & "&parents=" & HttpUtility.UrlEncode(TextBox14.Text.Trim.ToLower, System.Text.Encoding.GetEncoding("gb2312")) & "&nums=" & str
                        req1 = HttpWebRequest.Create(url1) : req1.Timeout = 3000
                        responseStream = req1.GetResponse.GetResponseStream
                        reader = New StreamReader(responseStream, System.Text.Encoding.GetEncoding("gb2312"))
                        html1 = reader.ReadToEnd
                    End If
                    ' Waits NumericUpDown3 seconds after each keyword it handles; keywords already
                    ' marked are passed over without waiting.
                    Thread.Sleep(NumericUpDown3.Value * 1000)
                End If
            Next
        Loop
    End Sub
    ''' <summary>
    ''' Stores a keyword's figures in its rows of ListView33 and ListView32. v0 is the keyword, v1
    ''' is baidunum, and v2 is "month-day".
    ''' </summary>
    Private Sub SetKwsInfo(ByVal v0 As Object, ByVal v1 As Object, ByVal v2 As Object)
        Dim d As SetTextDelegate0
        Dim i As Integer
        Dim key1 As String
        Dim key, key2 As String
        Dim zs1 As Decimal
        ' Called from worker threads, so it re-enters itself on the UI thread through Invoke,
        ' which blocks the caller until done.
        If Me.InvokeRequired Then '控件是否需要调用
            d = New SetTextDelegate0(AddressOf SetKwsInfo)
            Me.Invoke(d, New Object() {v0, v1, v2})
        Else
            Try
                For i = 0 To ListView33.Items.Count - 1
                    If ListView33.Items(i).Text = v0 Then
                        ' Subitems 4 down to 1 are removed in descending order so each index stays
                        ' valid. The text column stays, and the four figure columns are rebuilt in
                        ' order: baidunum, month, day, score.
                        ListView33.Items(i).SubItems.RemoveAt(4)
                        ListView33.Items(i).SubItems.RemoveAt(3)
                        ListView33.Items(i).SubItems.RemoveAt(2)
                        ListView33.Items(i).SubItems.RemoveAt(1)
                        ListView33.Items(i).SubItems.Add(v1)
                        ListView33.Items(i).SubItems.Add(Split(v2, "-")(0))
                        ListView33.Items(i).SubItems.Add(Split(v2, "-")(1))

                        ' The mirror is updated at the same index, which assumes both lists are
                        ' row-aligned.
                        ListView32.Items(i).SubItems.RemoveAt(4)
                        ListView32.Items(i).SubItems.RemoveAt(3)
                        ListView32.Items(i).SubItems.RemoveAt(2)
                        ListView32.Items(i).SubItems.RemoveAt(1)
                        ListView32.Items(i).SubItems.Add(v1)
                        ListView32.Items(i).SubItems.Add(Split(v2, "-")(0))
                        ListView32.Items(i).SubItems.Add(Split(v2, "-")(1))

                        ' The score input is month divided by baidunum, times 10000. Example: v2
                        ' "1200-300" and v1 "50000" give 1200/50000*10000 = 240, and that value
                        ' goes to BaseKws.GetSeoZs. A zero or "-1" in either figure gives a score
                        ' of "0" and avoids dividing by zero.
                        key1 = Split(v2, "-")(0)
                        key2 = v1
                        If (key1 <> "0") And (key1 <> "-1") And ((key2 <> "0") And (key2 <> "-1")) Then
                            key = CLng(key1) / CLng(key2) * 10000
                            zs1 = BaseKws.GetSeoZs(key)
                            ListView33.Items(i).SubItems.Add(zs1)
                            ListView32.Items(i).SubItems.Add(zs1)
                        Else
                            ListView33.Items(i).SubItems.Add("0")
                            ListView32.Items(i).SubItems.Add("0")
                        End If
                        ' Only the first row whose text equals the keyword is updated.
                        Exit Sub
                    End If
                Next
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub SetButtoninfo()
        On Error Resume Next
        ' Marshals to the UI thread in the same way as SetKwsInfo.
        If Me.InvokeRequired Then '控件是否需要调用
            Dim d As New SetTextDelegate(AddressOf SetButtoninfo)
            Me.Invoke(d, New Object() {})
        Else
            ' Uses the tab index saved when mining started, not the current tab, so the right
            ' start button becomes "暂停挖掘" and is re-enabled.
            If tab2 = 0 Then
                Button1.Enabled = True
                Button14.Enabled = True
                Button1.Text = "暂停挖掘"
            ElseIf tab2 = 2 Then
                Button75.Enabled = True
                Button76.Enabled = True
                Button75.Text = "暂停挖掘"
            End If
        End If
    End Sub
End Class
End Namespace
