' Runs the keyword index query on the main form. Button15 queues the '#'-separated words from
' TextBox15 into ListView8 and ListView26, refills the shared list and dictionaries, opens the
' shared SQL connections and starts two worker threads, scheck1 and tCheckIndex. The same button
' then pauses and resumes both threads, and NowKwsZt records whether a run is paused. Timer5 polls
' listkwsinfo1 for words marked "ok", drives the progress bar and ends the run when every word is
' done, while Button24 stops it early. Double-clicking a ListView8 row fetches a Baidu Index page
' for that word and splits its index value across age, occupation and education groups.
Imports System
Imports System.Data.SqlClient
Imports Microsoft
Imports System.Threading
Imports Microsoft.Win32
Imports System.Management
Imports System.Text


Namespace ZalleNix
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' True only while a run is paused; when Button15 reads 开始查询, Button15 uses it to choose
    ''' between resuming the suspended threads and starting a fresh run.
    ''' </summary>
    Dim NowKwsZt As Boolean '1暂停，0继续

    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents Button25 As Button

    Private Delegate Sub SetTextDelegate()
    Private Delegate Sub SetTextDelegate0(ByVal value1 As Object, ByVal value2 As Object, ByVal value3 As Object)
    Private Delegate Sub SetTextDelegate1(ByVal reader As SqlDataReader)
    Private Delegate Sub SetTextDelegate2(ByVal value1 As Object, ByVal value2 As Object)
    Private Delegate Sub SetTextDelegate3(ByVal value1 As Object)
    Private Delegate Sub SetTextDelegate30(ByVal text1 As String, ByVal text2 As String, ByVal text3 As String)



    Private Sub Button15_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' Failing statements are skipped one by one, so an error such as a duplicate key in
        ' listkws or a connection that will not open does not end the handler.
        On Error Resume Next
        '查询关键词信息
        If Button15.Text = "开始查询" Then
            Timer5.Enabled = True
            Button25.Enabled = False
            ' Paused run: both threads are resumed and the word lists are not rebuilt.
            If NowKwsZt = True Then
                NowKwsZt = False
                scheck1.Resume()
                tCheckIndex.Resume()

                Button15.Text = "暂停查询"

                status1.Text = "进行中..."
            Else
                ' The button is disabled while words are queued because DoEvents below lets
                ' further clicks through. The caption 请稍后... also tells Timer5 that queueing is
                ' not finished.
                Button15.Enabled = False
                Button15.Text = "请稍后..."
                status1.Text = "进行中..."

                Dim k As String
                Dim t As String = TextBox15.Text.Trim.ToLower
                ' Words are split on '#', lowercased, trimmed and empty pieces skipped, so "Foo#
                ' bar##" yields "foo" and "bar". Each word is added only when
                ' BaseFun.CheckInListview returns False for it.
                Dim l = t.Split("#")
                For i = 0 To UBound(l)
                    k = Trim(l(i))
                    If k <> "" Then
                        If BaseFun.CheckInListview(k, ListView8) = False Then

                            ListView8.Items.Add(k)
                            ' Each new word gets three value columns that start at -1, and
                            ' ListView26 receives the same row.
                            ListView8.Items(ListView8.Items.Count - 1).SubItems.Add("-1")
                            ListView8.Items(ListView8.Items.Count - 1).SubItems.Add("-1")
                            ListView8.Items(ListView8.Items.Count - 1).SubItems.Add("-1")

                            ListView26.Items.Add(k)
                            ListView26.Items(ListView26.Items.Count - 1).SubItems.Add("-1")
                            ListView26.Items(ListView26.Items.Count - 1).SubItems.Add("-1")
                            ListView26.Items(ListView26.Items.Count - 1).SubItems.Add("-1")
                            ' Pumps messages so the form stays responsive on long lists. This also
                            ' lets Timer5 tick in the middle of queueing.
                            Application.DoEvents()
                        End If
                    End If
                Next

                '添加关键词、展现量等信息到数组中
                list.Clear()
                listkws.Clear()
                listkwsinfo.Clear()
                listkwsinfo1.Clear()
                ' The lists are rebuilt from every row of ListView8, not only the new words, so a
                ' fresh start checks earlier words again. Each dictionary starts every word at an
                ' empty string, and Timer5 counts the words whose listkwsinfo1 entry has become
                ' "ok".
                For j As Integer = 0 To ListView8.Items.Count - 1
                    k = ListView8.Items(j).Text.Trim
                    list.Add(k)
                    listkws.Add(k, "")
                    listkwsinfo.Add(k, "")
                    listkwsinfo1.Add(k, "")
                Next





                If ListView8.Items.Count > 0 Then
                    chkbaidus = True
                    chkbaidusindex = True


                    adddb = False
                    Dim baseSqlConn1 As String
                    Dim baseSqlConn As String
                    Dim indexSqlConn1 As String
                    ' Each shared connection is created and opened only while it is still Nothing,
                    ' so later runs reuse it. Two connections go to database tmpkws and one to
                    ' fennera, all on port 13154 of BaseFun.SqlServer.
                    If BaseFun.CheckConn1 Is Nothing Then
                        baseSqlConn1 = "Server=" & BaseFun.SqlServer & ",13154;User ID=seo;Password=<password>;Database=tmpkws"
                        BaseFun.CheckConn1 = New SqlConnection(baseSqlConn1)
                        BaseFun.CheckConn1.Open()
                    End If
                    If BaseFun.CheckConn Is Nothing Then
                        baseSqlConn = "Server=" & BaseFun.SqlServer & ",13154;User ID=seo;Password=<password>;Database=tmpkws"
                        BaseFun.CheckConn = New SqlConnection(baseSqlConn)
                        BaseFun.CheckConn.Open()
                    End If

                    If BaseFun.IndexConn1 Is Nothing Then
                        indexSqlConn1 = "Server=" & BaseFun.SqlServer & ",13154;User ID=seo;Password=<password>;Database=fennera"
                        BaseFun.IndexConn1 = New SqlConnection(indexSqlConn1)
                        BaseFun.IndexConn1.Open()
                    End If

                    ' Both threads start only after the flags and connections above are set, and
                    ' they run concurrently. CheckIndex receives "multiIndex" as its thread
                    ' argument.
                    scheck1 = New Thread(AddressOf Me.CheckKwsInfo0)
                    scheck1.Start()

                    tCheckIndex = New Thread(AddressOf Me.CheckIndex)
                    tCheckIndex.Start("multiIndex")

                    Button15.Enabled = True
                    Button15.Text = "暂停查询"
                    Button24.Enabled = True
                Else
                    ' With no words, no threads start, but Timer5 stays enabled. Because list is
                    ' empty, its next tick sees 0 of 0 done and reports the query as complete.
                    Button15.Enabled = True
                    Button15.Text = "开始查询"
                End If
            End If
        Else
            ' The flag is set before suspending so that the next click on 开始查询 takes the resume
            ' branch.
            NowKwsZt = True
            scheck1.Suspend()
            tCheckIndex.Suspend()
            Button15.Text = "开始查询"
            status1.Text = "已暂停"
        End If

    End Sub

    ''' <summary>
    ''' Follows the index query (Button15), as Timer8 follows a mining run: progress in status4, and
    ''' once every word is checked the query stops and Button15 and Button25 are given back.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        On Error Resume Next
        Dim pgok As Integer
        ' A word counts as finished only when its listkwsinfo1 entry is exactly "ok". For example,
        ' 3 of 5 words marked shows 3/5 in status4.
        For i As Integer = 0 To list.Count - 1
            If listkwsinfo1(list(i)) = "ok" Then pgok += 1
        Next
        statuspg.Maximum = list.Count
        statuspg.Value = pgok
        status4.Text = statuspg.Value & "/" & statuspg.Maximum
        ' (While Button15 still reads 请稍后... the words are being queued.)
        If pgok = list.Count And Button15.Text <> "请稍后..." Then
            ' Finishing resets the buttons as Button24 does, but status1 reads 已完成 and Timer5 is
            ' switched off.
            Timer5.Enabled = False
            NowKwsZt = False
            scheck1.Abort()
            tCheckIndex.Abort()
            Button15.Enabled = True
            Button15.Text = "开始查询"
            Button24.Enabled = False
            Button25.Enabled = True
            status1.Text = "已完成"
            MsgBox("查询完毕！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub ListView8_ColumnClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView8.ColumnClick
        '排序
        On Error Resume Next

        ' Sorting is refused only while status1 shows a running query; a paused or finished list
        ' can be sorted.
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Return
        End If

        On Error Resume Next
        '实现按各列排序
        Me.ListView8.ListViewItemSorter = obj

        '如果点的是第一列，那么进行顺序排列
        Select Case e.Column
            ' Column 0 (the word) uses a different obj.Type from the value columns. The comparison
            ' each Type selects is defined in obj's class.
            Case 0
                obj.Type = 0
            Case Else
                obj.Type = 2
        End Select
        obj.Column = e.Column
        ' One shared obj.Sorting is flipped between Ascending and None on every click, so
        ' switching to another column also flips the direction.
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = System.Windows.Forms.SortOrder.None '降序
        Else
            obj.Sorting = SortOrder.Ascending
        End If

        Me.ListView8.Sort()
    End Sub

    Private Sub ListView8_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListView8.DoubleClick
        On Error Resume Next
        Dim MyKeywords, age, indus, edu, data, url As String
        Dim u As New CSeo
        Dim g As New baiduindex.GetIndex
        Dim ay, Agestr, Indusstr, Edustr As Long

        If ListView8.Items.Count > 0 Then
            ' Rows whose third column is 0 have no index figure to split, so no page is fetched
            ' for them.
            If ListView8.SelectedItems(0).SubItems(2).Text = "0" And ListView8.SelectedItems(0).SubItems(2).Text = "0" Then
                MsgBox("该关键词没有指数信息！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
        End If
        MyKeywords = ListView8.SelectedItems(0).Text.ToLower.Trim
        txtLastKey.Text = MyKeywords


        ListView9.Items.Clear()
        ' ListView9 only ever shows this fixed two-cell notice.
        ListView9.Items.Add("该功能")
        ListView9.Items(ListView9.Items.Count - 1).SubItems.Add("暂时失效")

        ListView10.Items.Clear()
        ListView11.Items.Clear()
        ListView12.Items.Clear()
        Dim ar As Object


        ' The word is URL-encoded in GB2312 and the page is read in the same encoding. Each
        ' section is the text from its heading up to the next </table>.
        url = "http://index.baidu.com/main/word.php?word=" & System.Web.HttpUtility.UrlEncode(MyKeywords, System.Text.Encoding.GetEncoding("gb2312"))
        data = BaseFun.GetHttpPage(url, "gb2312", 0)
        age = BaseFun.GetMemo(data, ">年龄分布", "</table>")
        indus = BaseFun.GetMemo(data, ">职业分布", "</table>")
        edu = BaseFun.GetMemo(data, ">学历分布", "</table>")

        ' The first pass sums every percentage found between ':' and '%' after each "width marker.
        ' That total normalises the rows even when the widths do not add up to 100.
        ar = Split(age, """width")
        For i = 1 To UBound(ar)
            Agestr = Agestr + CInt(BaseFun.GetMemo(ar(i), ":", "%"))
        Next
        ' Each td class="no" segment is one group row: its label, an estimated count of ay/total ×
        ' the row's index value, and ay's rounded share. For example, widths 30, 50 and 20 with
        ' index 2000 give 600, 1000 and 400 and 30%, 50% and 20%, while widths 40 and 40 give 50%
        ' each.
        ar = Split(age, "td class=""no""")
        For i = 1 To UBound(ar)
            ListView10.Items.Add(BaseFun.GetMemo(ar(i), "<td>", "<"))
            ay = BaseFun.GetMemo(ar(i), "width:", "%")
            ListView10.Items(ListView10.Items.Count - 1).SubItems.Add(CLng((ay / Agestr) * CLng(ListView8.SelectedItems(0).SubItems(2).Text)))
            ListView10.Items(ListView10.Items.Count - 1).SubItems.Add(CLng((ay * 100) / Agestr) & "%")
        Next

        ' The occupation section is totalled and split exactly as the age section.
        ar = Split(indus, """width")
        For i = 1 To UBound(ar)
            Indusstr = Indusstr + CInt(BaseFun.GetMemo(ar(i), ":", "%"))
        Next
        ar = Split(indus, "td class=""no""")
        For i = 1 To UBound(ar)
            ListView11.Items.Add(BaseFun.GetMemo(ar(i), "<td>", "<"))
            ay = BaseFun.GetMemo(ar(i), "width:", "%")
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(CLng((ay / Indusstr) * CLng(ListView8.SelectedItems(0).SubItems(2).Text)))
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(CLng((ay * 100) / Indusstr) & "%")
        Next

        ar = Split(edu, """width")
        For i = 1 To UBound(ar)
            Edustr = Edustr + CInt(BaseFun.GetMemo(ar(i), ":", "%"))
        Next
        ar = Split(edu, "td class=""no""")
        For i = 1 To UBound(ar)
            ' Education labels follow a tdkey"> marker instead of <td>, but the counts and shares
            ' are computed as above.
            ListView12.Items.Add(BaseFun.GetMemo(ar(i), "tdkey"">", "<"))
            ay = BaseFun.GetMemo(ar(i), "width:", "%")
            ListView12.Items(ListView12.Items.Count - 1).SubItems.Add(CLng((ay / Edustr) * CLng(ListView8.SelectedItems(0).SubItems(2).Text)))
            ListView12.Items(ListView12.Items.Count - 1).SubItems.Add(CLng((ay * 100) / Edustr) & "%")
        Next
    End Sub

    ''' <summary>
    ''' In this file Button24 is enabled only after both threads start. It is disabled again when
    ''' Timer5 finishes a run or when this handler stops one.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Try

            ' Abort throws on a suspended thread, so threads that a pause left suspended are resumed first.
            If scheck1.ThreadState And (Threading.ThreadState.Suspended Or Threading.ThreadState.SuspendRequested) Then scheck1.Resume()
            If tCheckIndex.ThreadState And (Threading.ThreadState.Suspended Or Threading.ThreadState.SuspendRequested) Then tCheckIndex.Resume()
            NowKwsZt = False
            scheck1.Abort()
            tCheckIndex.Abort()

            ' Unlike a finished run, status1 returns to 就绪 and Timer5 is left enabled.
            Button15.Enabled = True
            Button15.Text = "开始查询"
            Button24.Enabled = False
            status1.Text = "就绪"
            Button25.Enabled = True
            MsgBox("操作已停止！", MsgBoxStyle.Information, "提示")
        Catch ex As Exception

        End Try

    End Sub



    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        ' Button62 only shows the free-edition notice.
        MsgBox("免费版不支持此功能！", MsgBoxStyle.Information, "提示")
    End Sub


    Private Sub Label78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label78.Click
        ' Both labels open the same Help form modally. Only the helpid assigned before ShowDialog
        ' differs.
        Help.helpid = 0
        Help.ShowDialog()
    End Sub

    Private Sub Label77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label77.Click
        Help.helpid = 2
        Help.ShowDialog()
    End Sub

End Class
End Namespace
