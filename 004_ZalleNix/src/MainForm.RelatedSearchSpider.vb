' Collects related-search keywords by querying Baidu, Youdao and Sogou for each term in the shared
' list and parsing each page's related-search block. New terms are appended to that same list, so
' the crawl widens as it runs. SpiderKws runs on a worker thread and hands each parsed batch to
' SetSpiderKws, which marshals onto the UI thread, then filters, deduplicates and records terms in
' list, listkws, listkwsinfo, listkwsinfo1 and several list views. CheckIndex runs on another
' thread, takes terms whose listkwsinfo entry is non-empty, copies their rank from SQL Server into
' the local OleDb keywords table and clears the entry. Timer6 restarts a stalled checker, Button76
' stops every worker and empties the shared collections, and checkkwsgo applies the include and
' exclude filters.
Imports ZalleNix.BaseFun
Imports ZalleNix.BaseKws
Imports System.Threading
Imports System.Collections
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Management
Imports System.Web.HttpUtility
Imports Microsoft.VisualBasic
Imports System.Text

Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Retry counters and a first-success flag; Button76 resets them to 0 and False when stopping.
    ''' </summary>
    Private trynotnum As Integer
    Private trynum As Integer
    Private firstok As Boolean
#Region "百度关键词挖掘"
    ''' <summary>
    ''' When any of these flags is True, SetSpiderKws drops the rest of the batch it is handling.
    ''' </summary>
    Private g1, g2, g3 As Boolean
    Private checknum2 As Integer
    Private checknum3 As Integer
    ''' <summary>
    ''' The checknum1 value Timer6 saw on its previous tick; 0 means no sample has been taken yet.
    ''' </summary>
    Private lastchecknum1 As Integer
    ''' <summary>
    ''' Cap on list size in the first tab; once it is reached, SetSpiderKws adds nothing and records
    ''' the CheckKws result in NowKwsOk instead.
    ''' </summary>
    Private maxkwsnum As Integer
    ''' <summary>
    ''' Button76 aborts both threads when the user stops the run.
    ''' </summary>
    Private tbaidu As Thread
    Private tCheckIndex As Thread
    Private stateCounter As Integer

    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' v0 is the array from a Split of the related-search HTML, v1 is the term that produced it,
    ''' and v2 picks the parsing rule. A call from a worker thread re-invokes itself on the UI
    ''' thread, because it touches controls.
    ''' </summary>
    Private Sub SetSpiderKws(ByVal v0, ByVal v1, ByVal v2)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim e As New SetTextDelegate0(AddressOf SetSpiderKws)
            Me.Invoke(e, New Object() {v0, v1, v2})
        Else
            Dim i As Integer
            Dim ii As String
            Dim bb As Boolean
            Dim lvi As ListViewItem
            ' Element 0 is the text before the first link delimiter, so parsing starts at 1.
            For i = 1 To UBound(v0)
                If g1 Or g2 Or g3 Then
                    Exit Sub
                End If
                ' At most ten fragments (1 to 10) are handled; with 15 fragments, 11 to 14 are
                ' ignored.
                If i = 11 Then
                    Exit Sub
                End If
                ' Rule 1 takes the text between single quotes, rule 2 takes the value after
                ' query":", and any other value takes the text between the first > and the next <,
                ' which is the link text. SpiderKws always passes 0.
                Select Case v2
                    Case 1
                        ii = BaseFun.GetMemo(v0(i), "'", "'")
                        ii = Replace(ii, "_", "")
                        ii = Replace(ii, "?", "")
                        ii = Replace(ii, "%", "")
                    Case 2
                        ii = BaseFun.GetMemo(v0(i), "query"":""", """")
                        ii = Replace(ii, "?", "")
                        ii = Replace(ii, "%", "")
                    Case Else
                        ii = BaseFun.GetMemo(v0(i), ">", "<")
                End Select

                ii = ii.Trim.ToLower
                ii = ii.Trim.ToLower
                ' Removes every occurrence of "lm" anywhere in the term, not only at the ends,
                ' then trims again.
                ii = ii.Replace("lm", "").Trim
                ' An empty term ends the whole batch, so the fragments after it are not read.
                If ii = "" Then
                    Exit Sub
                End If
                ' Tab 0 uses the size cap and the optional tcheckkws substring test; every other
                ' tab uses checkkwsgo and the allkws string.
                If Me.TabControl2.SelectedIndex = 0 Then
                    ' bb is declared outside the loop, so it is set to False when the list is
                    ' full.
                    If list.Count < Me.maxkwsnum Then
                        ' With CheckBox13 ticked, only terms that contain tcheckkws are accepted.
                        If CheckBox13.Checked Then
                            If InStr(ii, Me.tcheckkws) <> 0 Then
                                bb = True
                            Else
                                bb = False
                            End If
                        Else
                            bb = True
                        End If
                    Else
                        bb = False
                        If Not CBool(BaseKws.CheckKws()) Then
                            Me.NowKwsOk = True

                        Else
                            Me.NowKwsOk = False
                        End If
                    End If

                    ' A new term gets an empty value in each collection. SpiderKws reads the empty
                    ' listkws value as "not yet crawled".
                    If bb Then
                        If Not list.Contains(ii) Then
                            If list.Contains(ii) = False Then
                                list.Add(ii)
                            End If
                            If Me.listkws.ContainsKey(ii) = False Then
                                Me.listkws.Add(ii, "")
                            End If
                            ' listkwsinfo is locked because CheckIndex reads and clears it on its
                            ' own thread.
                            SyncLock Me.listkwsinfo
                                If Me.listkwsinfo.ContainsKey(ii) = False Then
                                    Me.listkwsinfo.Add(ii, "")
                                End If
                            End SyncLock
                            If Me.listkwsinfo1.ContainsKey(ii) = False Then
                                Me.listkwsinfo1.Add(ii, "")
                            End If
                            lvi = New ListViewItem
                            lvi.Text = ii
                            Me.ListView1.Items.Add(ii)
                            ' The second column records which source term produced this one.
                            Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add(v1)
                            ' When rank checks are on, three "-1" placeholder columns are added
                            ' for later results.
                            If Me.chkbaidus Or Me.chkbaidusindex Then
                                Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add("-1")
                                Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add("-1")
                                Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add("-1")
                            End If
                            ' Autoscroll keeps the newest row in view.
                            If BaseFun.setting_autoscroll = "1" Then
                                Me.ListView1.TopItem = Me.ListView1.Items(Me.ListView1.Items.Count - 1)
                            End If
                            Me.ListView24.Items.Add(ii)
                            Me.ListView24.Items(Me.ListView24.Items.Count - 1).SubItems.Add(v1)
                            If Me.chkbaidus Or Me.chkbaidusindex Then
                                Me.ListView24.Items(Me.ListView24.Items.Count - 1).SubItems.Add("-1")
                                Me.ListView24.Items(Me.ListView24.Items.Count - 1).SubItems.Add("-1")
                                Me.ListView24.Items(Me.ListView24.Items.Count - 1).SubItems.Add("-1")
                            End If

                            Me.status2.Text = "当前获取关键词：" & ii
                            ' Lets the form repaint and handle input while long batches are added.
                            My.Application.DoEvents()
                        End If


                    End If
                Else
                    If checkkwsgo(ii) Then
                        ' allkws is a "|"-terminated list. Prefixing "|" to both sides makes the
                        ' match whole-term: with allkws "a|ab|", the term "b" looks for "|b|" in
                        ' "|a|ab|", finds nothing, and is accepted.
                        If InStr("|" & Me.allkws, "|" & ii & "|") = 0 Then
                            Me.allkws = Me.allkws & ii & "|"
                            If Not list.Contains(ii) Then
                                list.Add(ii)
                            End If
                            If Me.listkws.ContainsKey(ii) = False Then
                                Me.listkws.Add(ii, "")
                            End If
                            SyncLock Me.listkwsinfo
                                If Me.listkwsinfo.ContainsKey(ii) = False Then
                                    Me.listkwsinfo.Add(ii, "")
                                End If
                            End SyncLock
                            If Me.listkwsinfo1.ContainsKey(ii) = False Then
                                Me.listkwsinfo1.Add(ii, "")
                            End If
                            lvi = New ListViewItem
                            lvi.Text = ii
                            ' ListView33 and ListView32 get the term without the source column
                            ' used in tab 0.
                            Me.ListView33.Items.Add(ii)
                            If Me.chkbaidus Or Me.chkbaidusindex Then
                                Me.ListView33.Items(Me.ListView33.Items.Count - 1).SubItems.Add("-1")
                                Me.ListView33.Items(Me.ListView33.Items.Count - 1).SubItems.Add("-1")
                                Me.ListView33.Items(Me.ListView33.Items.Count - 1).SubItems.Add("-1")
                            End If
                            If BaseFun.setting_autoscroll = "1" Then
                                Me.ListView33.TopItem = Me.ListView33.Items(Me.ListView33.Items.Count - 1)
                            End If
                            Me.ListView32.Items.Add(ii)
                            If Me.chkbaidus Or Me.chkbaidusindex Then
                                Me.ListView32.Items(Me.ListView32.Items.Count - 1).SubItems.Add("-1")
                                Me.ListView32.Items(Me.ListView32.Items.Count - 1).SubItems.Add("-1")
                                Me.ListView32.Items(Me.ListView32.Items.Count - 1).SubItems.Add("-1")
                            End If
                            Me.status2.Text = "当前获取关键词：" & ii
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Endless crawl. A listkws value of "" means the term has not been crawled; it is set to
    ''' "wait" before fetching and "ok" after. The For bound is fixed when the loop starts, so terms
    ''' appended during a pass are reached only after GoTo Start begins the next pass.
    ''' </summary>
    Private Sub SpiderKws()
        On Error Resume Next
        Dim i As Integer
        Dim ss As Object
        Dim u As String
        Dim url As String
        Dim p, p1 As String
Start:
        For i = 0 To list.Count - 1
            u = list(i)
            If listkws.Item(u) = "" Then
                listkws.Item(u) = "wait"

                ' Baidu is queried with the term URL-encoded as gb2312 and read in the same
                ' encoding. The block between the markers is split on "<a " so each fragment
                ' starts with a link.
                url = "http://www.baidu.com/s?wd=" & System.Web.HttpUtility.UrlEncode(u, System.Text.Encoding.GetEncoding("gb2312"))
                p = BaseFun.GetHttpPage(url, "gb2312", 0)
                p1 = BaseFun.GetMemo(p, "相关搜索</th><th>", "</th></tr></table>")
                ss = Split(p1, "<a ")
                SetSpiderKws(ss, u, 0)


                ' Youdao is queried and read as utf-8, and its block is split on the onclick
                ' links.
                url = "http://www.youdao.com/search?q=" & System.Web.HttpUtility.UrlEncode(u, System.Text.Encoding.GetEncoding("utf-8"))
                p = BaseFun.GetHttpPage(url, "utf-8", 0)
                p1 = BaseFun.GetMemo(p, "相关搜索：</th>", "</tbody>")
                ss = Split(p1, "<a onclick")
                SetSpiderKws(ss, u, 0)

                ' Sogou uses gb2312 like Baidu; its block is a table split on the cell links.
                url = "http://www.sogou.com/web?query=" & System.Web.HttpUtility.UrlEncode(u, System.Text.Encoding.GetEncoding("gb2312"))
                p = BaseFun.GetHttpPage(url, "gb2312", 0)
                p1 = BaseFun.GetMemo(p, "<caption>相关搜索</caption>", "</table>")
                ss = Split(p1, "<td><a")
                SetSpiderKws(ss, u, 0)
                listkws.Item(u) = "ok"
                ' Waits NumericUpDown4 seconds after each crawled term; a value of 3 gives 3000
                ' ms. Terms already marked are skipped without waiting.
                Thread.Sleep(Me.NumericUpDown4.Value * 1000)

            End If
        Next
        ' Restarts the scan from index 0 to pick up terms added during the pass.
        GoTo Start
    End Sub

    ''' <summary>
    ''' Worker loop that runs until stopped. For each term whose listkwsinfo entry is set, it reads rank from kws,
    ''' writes it to the local keywords table, reports it and clears the entry. Any reader error
    ''' closes CheckConn and restarts at retry, which reopens it and begins again from the first
    ''' term.
    ''' </summary>
    Private Sub CheckIndex(ByVal s As Object)
        On Error Resume Next
retry:
        ' Checked at the start of each pass and after each retry, so a stop request ends the
        ' worker there.
        If AbortRequested() Then Exit Sub
        If Not BaseFun.CheckConn Is Nothing Then
            If Not BaseFun.CheckConn.State = ConnectionState.Open Then
                BaseFun.CheckConn.Open()
            End If
        End If
        Dim i As Integer

        For i = 0 To Me.list.Count - 1

            Dim u As String

            Dim r As String

            u = Me.list(i)

            ' Empty entries mean there is nothing to look up for that term yet.
            If Me.listkwsinfo(u) <> "" Then
                Dim cmd2 As New SqlCommand
                Dim sql2 As String
                Dim r2 As SqlDataReader
                sql2 = "select rank from kws where kw = @kw and stat = 1"
                cmd2.CommandText = sql2
                cmd2.Parameters.AddWithValue("@kw", u)
                cmd2.Connection = CheckConn
                r2 = cmd2.ExecuteReader
                ' Under On Error Resume Next, a failed ExecuteReader leaves Err set instead of
                ' throwing, so Err.Description is what detects the failure.
                If Not Err.Description = "" Then
                    CheckConn.Close()
                    Err.Clear()
                    r2.Close()
                    cmd2.Dispose()
                    GoTo retry
                End If
                ' Only the first row's rank is used.
                r2.Read()
                If r2.HasRows Then
                    r = r2(0)
                    If Err.Description = "" Then
                        ' A "-1" rank is not stored and the entry is not cleared, so the term is
                        ' looked up again on the next pass.
                        If Not r = "-1" Then
                            Dim mycmd As New OleDbCommand
                            mycmd.Connection = BaseFun.myConn
                            Dim mysql As String
                            mysql = "update keywords set monthrank = ?,adddate = ? where keys = ?"
                            mycmd.CommandText = mysql
                            ' OleDb parameters bind by position, so they must be added in the same
                            ' order as the ? marks.
                            mycmd.Parameters.AddWithValue("?", r)
                            ' The date becomes a string in the current culture's format, with
                            ' slashes turned into dashes.
                            mycmd.Parameters.AddWithValue("?", Replace(Date.Today, "/", "-"))
                            mycmd.Parameters.AddWithValue("?", Trim(u))
                            mycmd.ExecuteNonQuery()
                            mycmd.Dispose()

                            ' "multiIndex" passes the list index instead of the term to
                            ' SetKwsInfos. "multiThread" passes an empty third argument, and other
                            ' modes pass s itself. Every branch clears the entry under the lock so
                            ' the term is not read again.
                            If s = "multiThread" Then
                                SetKwsInfos(u, r, "")
                                SyncLock Me.listkwsinfo
                                    listkwsinfo(u) = ""
                                End SyncLock
                            ElseIf s = "multiIndex" Then
                                SetKwsInfos(i, r, "")
                                SyncLock Me.listkwsinfo
                                    listkwsinfo(u) = ""
                                End SyncLock
                            ElseIf s = "dbindex" Then
                                SetKwsInfos(u, r, s)
                                SyncLock Me.listkwsinfo
                                    listkwsinfo(u) = ""
                                End SyncLock
                            Else
                                SetKwsInfos(u, r, s)
                                SyncLock Me.listkwsinfo
                                    listkwsinfo(u) = ""
                                End SyncLock
                            End If
                        End If
                    Else
                        CheckConn.Close()
                        Err.Clear()
                        r2.Close()
                        cmd2.Dispose()
                        GoTo retry
                    End If
                End If
                r2.Close()
                cmd2.Dispose()


            End If


        Next i
        ' Starts another pass over the list after the last term.
        GoTo retry
    End Sub
#End Region


    ''' <summary>
    ''' Finds the ListView8 row whose trimmed text equals v0. It replaces subitems 5 and 6 with v1
    ''' and a derived value, and changes the same row index in ListView26. If no row matches, no row
    ''' is changed.
    ''' </summary>
    Private Sub SetKwsInfos2(ByVal v0, ByVal v1)
        If Me.InvokeRequired Then
            Dim e As New SetTextDelegate2(AddressOf SetKwsInfos2)
            Me.Invoke(e, New Object() {v0, v1})
        Else
            Try
                Dim intext As Integer = -1
                Dim itext As String
                Dim j As Integer

                For j = 0 To Me.ListView8.Items.Count - 1
                    If Me.ListView8.Items(j).Text.Trim = CStr(v0) Then
                        intext = j
                        Exit For
                    End If
                Next
                If intext = -1 Then
                    Exit Sub
                End If
                ' The value in column 1 is the divisor for the derived figure below.
                itext = Me.ListView8.Items(intext).SubItems(1).Text
                ' Index 6 is removed before 5 so the second removal still hits the intended
                ' column. A row with fewer subitems throws, and the exception is caught below.
                Me.ListView8.Items(intext).SubItems.RemoveAt(6)
                Me.ListView8.Items(intext).SubItems.RemoveAt(5)
                Me.ListView8.Items(intext).SubItems.Add(v1)
                ' ListView26 is assumed to hold the same rows in the same order as ListView8.
                Me.ListView26.Items(intext).SubItems.RemoveAt(6)
                Me.ListView26.Items(intext).SubItems.RemoveAt(5)
                Me.ListView26.Items(intext).SubItems.Add(v1)

                ' Both 0 and -1 are excluded; 0 would be a zero divisor and -1 is the placeholder
                ' for no result.
                If itext <> "0" And itext <> "-1" And v1 <> "0" And v1 <> "-1" Then
                    Dim r As String
                    Dim r1 As Decimal
                    ' The ratio is scaled by 10000: v1 = 50 with column 1 = 1000 gives 500.
                    r = (CLng(v1) / CLng(itext)) * 10000
                    r1 = GetSeoZs(r)
                    Me.ListView8.Items(intext).SubItems.Add(r1)
                    Me.ListView26.Items(intext).SubItems.Add(r1)

                Else
                    Me.ListView8.Items(intext).SubItems.Add("0")
                    Me.ListView26.Items(intext).SubItems.Add("0")
                End If
            Catch ex As Exception
                ' Any failure leaves the row as it was at that point and is not reported to the
                ' user.
                Debug.Print("d")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Watchdog for scheck1. The first tick only records checknum1. On later ticks, if the thread
    ''' is alive and checknum1 has not grown (120 then 120 again), the thread is aborted and
    ''' restarted on tcheckkws.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        On Error Resume Next
        If scheck1 Is Nothing Then
            Exit Sub
        Else
            If lastchecknum1 = 0 Then
                lastchecknum1 = checknum1
            Else
                If scheck1.IsAlive Then
                    If checknum1 > lastchecknum1 Then
                        lastchecknum1 = checknum1
                    Else
                        scheck1.Abort()
                        scheck1 = New Thread(AddressOf CheckKwsThread1)
                        scheck1.Start(tcheckkws)
                    End If
                End If


            End If
        End If
    End Sub

    Private Sub Button76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button76.Click
        On Error Resume Next
        ' Timer1 is turned off first so it does not start new workers while the old ones are
        ' stopped.
        Me.Timer1.Enabled = False
        tbaidu.Abort()
        tCheckIndex.Abort()
        Me.CheckBox31.Enabled = True
        Me.CheckBox25.Enabled = True
        Me.GroupBox20.Enabled = True
        Me.GroupBox22.Enabled = True
        Me.Button81.Enabled = True
        checknum1 = 0
        checknum2 = 0
        checknum3 = 0
        Timer6.Enabled = False
        trynotnum = 0
        trynum = 0
        firstok = False
        ' Each thread is resumed before it is aborted, since aborting a suspended thread throws in
        ' .NET. Threads that are not suspended make Resume fail, and On Error Resume Next skips
        ' that failure.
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
        If Me.CheckBox31.Checked = True Or Me.CheckBox25.Checked = True Then
            Dim im As Decimal
            ' Every checker thread is aborted, since Timer1 starts the first three whatever
            ' NumericUpDown2 says.
            For im = 1 To 5
                Select Case im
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

        ' The collections and the allkws string are emptied so the next run's duplicate checks
        ' start from nothing.
        Me.list.Clear()
        Me.listkws.Clear()
        Me.listkwsinfo.Clear()
        Me.listkwsinfo1.Clear()
        Me.lastkws = ""
        Me.allkws = ""
        Me.Button75.Text = "开始挖掘"
        Me.Button76.Enabled = False
        Me.Button75.Enabled = True
        Me.status1.Text = "已停止"
        MsgBox("操作已停止！", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Applies the include filter (TextBox1) and the exclude filter (TextBox2), each only when its
    ''' textbox is enabled. ComboBox index 0 selects checkinkws and any other index selects
    ''' checkinkws1. A filter that is off leaves its flag True, so with both off every term passes.
    ''' </summary>
    Private Function checkkwsgo(ByVal kw As String) As Boolean
        Dim iIn As Boolean = True
        Dim iNotIn As Boolean = True
        If FrmFilter2.TextBox1.Enabled Then
            If FrmFilter2.ComboBox1.SelectedIndex = 0 Then
                If BaseKws.checkinkws(FrmFilter2.TextBox1.Text.Trim.ToLower, kw) Then
                    iIn = True
                Else
                    iIn = False
                End If

            Else
                If BaseKws.checkinkws1(FrmFilter2.TextBox1.Text.Trim.ToLower, kw) Then
                    iIn = True
                Else
                    iIn = False
                End If
            End If
        End If
        If FrmFilter2.TextBox2.Enabled Then
            If FrmFilter2.ComboBox2.SelectedIndex = 0 Then
                If BaseKws.checkinkws(FrmFilter2.TextBox2.Text.Trim.ToLower, kw) Then
                    ' A match against the exclude list rejects the term.
                    iNotIn = False
                Else
                    iNotIn = True
                End If
            Else
                If BaseKws.checkinkws1(FrmFilter2.TextBox2.Text.Trim.ToLower, kw) Then
                    iNotIn = False
                Else
                    iNotIn = True
                End If
            End If
        End If
        If iIn = True And iNotIn = True Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
End Namespace
