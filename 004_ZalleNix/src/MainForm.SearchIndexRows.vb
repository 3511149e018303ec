' Updates keyword rows in several paired ListViews on the main form from worker callbacks, first
' moving each call onto the UI thread through Invoke. SetSpiderKwsz takes a batch of scraped
' strings and cleans each one into a keyword. It drops keywords already recorded in the shared
' allkws string, list and dictionaries, and appends new rows to ListView1/ListView24 or
' ListView33/ListView32 with "-1" placeholder columns. SetKwsInfos later replaces those
' placeholders for one row with the kept value, the returned count and a GetSeoZs score, picking
' the ListView pair from the selected tabs. Each pair is addressed by one shared row index, so
' both lists in a pair must keep the same row order.
Imports System.Management
Imports System.Windows.Forms

Imports ADODB
Imports MSXML2

Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Progress bar and status label; SetSpiderKwsz writes "statuspg.Value/list.Count" into status4
    ''' after each scraped entry.
    ''' </summary>
    Friend WithEvents statuspg As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents status4 As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' Set to True by SetSpiderKwsz once the keyword list reaches the TextBox19 limit (or 100)
    ''' while TabControl2 is on tab 0.
    ''' </summary>
    Dim NowKwsOk As Boolean

    ''' <summary>
    ''' Collects every value that SetBaiduKws writes into column 1 of a ListView33 row.
    ''' </summary>
    Dim listcheckall As New List(Of String)


    ''' <summary>
    ''' v0 is either a row index or a keyword text to look up, v1 is the new count for that row, and
    ''' v2 is used only in the ListView1 branch to tell apart rows with the same keyword.
    ''' </summary>
    Private Sub SetKwsInfos(ByVal v0 As Object, ByVal v1 As Object, ByVal v2 As Object)
        ' Called from worker threads: when off the UI thread, the same arguments are passed again
        ' through Invoke, which runs this method on the UI thread and waits for it to finish.
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate0(AddressOf SetKwsInfos)
            Me.Invoke(d, New Object() {v0, v1, v2})
        Else
            ' Any exception raised while a row is rebuilt is caught and dropped here, so the
            ' caller never sees it.
            Try

                Dim subchks As Integer
                Dim chks As Integer
                Dim chkzs As Decimal
                Dim tmpbz As String
                ' The branch is chosen by the currently selected tabs, not by the caller.
                ' TabControl1 tab 3 uses ListView22/23, tab 2 uses ListView8/26, and otherwise
                ' TabControl2 tab 0 uses ListView1/24, with ListView33/32 for everything else.
                If TabControl1.SelectedIndex = 3 Then

                    ''判断传回是否数字，如果不是数字，则说明传回的是关键词，通过关键词寻找到它在listview里面的index
                    If Not IsNumeric(v0) Then
                        ' Linear search by trimmed row text; the first match wins when the same
                        ' keyword appears twice.
                        For subchks = 0 To ListView22.Items.Count - 1
                            If ListView22.Items(subchks).Text.Trim = CStr(v0) Then
                                chks = subchks
                                Exit For
                            End If
                        Next
                    Else
                        chks = v0
                    End If

                    ' Column 2 is saved before the columns are dropped, so it survives the
                    ' rebuild. Afterwards the row reads: text, column 1 unchanged, 2 = saved
                    ' value, 3 = v1, 4 = score, 5 = today's date.
                    tmpbz = ListView22.Items(chks).SubItems(2).Text '保存评估值
                    ' Sub-items are removed from the highest index down, so each RemoveAt hits the
                    ' intended column; removing 2 first would shift 3..5 left.
                    ListView22.Items.Item(chks).SubItems.RemoveAt(5)
                    ListView22.Items.Item(chks).SubItems.RemoveAt(4)
                    ListView22.Items.Item(chks).SubItems.RemoveAt(3)
                    ListView22.Items.Item(chks).SubItems.RemoveAt(2)
                    ListView22.Items.Item(chks).SubItems.Add(tmpbz)

                    ListView22.Items.Item(chks).SubItems.Add(v1)

                    ' The same row index is used on ListView23, which relies on ListView23 holding
                    ' its rows in the same order as ListView22.
                    ListView23.Items.Item(chks).SubItems.RemoveAt(5)
                    ListView23.Items.Item(chks).SubItems.RemoveAt(4)
                    ListView23.Items.Item(chks).SubItems.RemoveAt(3)
                    ListView23.Items.Item(chks).SubItems.RemoveAt(2)
                    ListView23.Items.Item(chks).SubItems.Add(tmpbz)

                    ListView23.Items.Item(chks).SubItems.Add(v1)

                    ' "0" and "-1" mean no data ("-1" is the placeholder SetSpiderKwsz inserts),
                    ' and skipping them also keeps the division from running with a zero divisor;
                    ' such rows get a score of "0".
                    If v1 <> "0" And v1 <> "-1" And tmpbz <> "0" And tmpbz <> "-1" Then
                        Dim bl As String
                        ' Ratio scaled by 10000, for example v1 = 50 and saved value = 200 gives
                        ' 50 / 200 * 10000 = 2500, passed to GetSeoZs as a string.
                        bl = (CLng(v1) / CLng(tmpbz)) * 10000

                        chkzs = GetSeoZs(bl)

                        ListView22.Items.Item(chks).SubItems.Add(chkzs)
                        ListView23.Items.Item(chks).SubItems.Add(chkzs)
                    Else
                        ListView22.Items.Item(chks).SubItems.Add("0")
                        ListView23.Items.Item(chks).SubItems.Add("0")
                    End If

                    ListView22.Items.Item(chks).SubItems.Add(Date.Today)
                    ListView23.Items.Item(chks).SubItems.Add(Date.Today)

                    ' Lets pending window messages run so the lists repaint between updates during
                    ' a long batch.
                    My.Application.DoEvents()
                ElseIf TabControl1.SelectedIndex = 2 Then

                    If Not IsNumeric(v0) Then
                        For subchks = 0 To ListView8.Items.Count - 1
                            If ListView8.Items(subchks).Text.Trim = CStr(v0) Then
                                chks = subchks
                                Exit For
                            End If
                        Next
                    Else
                        chks = v0
                    End If

                    ' This pair has only three columns after the text, so the saved value comes
                    ' from column 1. The row is rebuilt as 1 = saved value, 2 = v1, 3 = score,
                    ' with no date column.
                    tmpbz = ListView8.Items(chks).SubItems(1).Text '保存评估值
                    ListView8.Items.Item(chks).SubItems.RemoveAt(3)
                    ListView8.Items.Item(chks).SubItems.RemoveAt(2)
                    ListView8.Items.Item(chks).SubItems.RemoveAt(1)
                    ListView8.Items.Item(chks).SubItems.Add(tmpbz)
                    ListView8.Items.Item(chks).SubItems.Add(v1)
                    ListView26.Items.Item(chks).SubItems.RemoveAt(3)
                    ListView26.Items.Item(chks).SubItems.RemoveAt(2)
                    ListView26.Items.Item(chks).SubItems.RemoveAt(1)
                    ListView26.Items.Item(chks).SubItems.Add(tmpbz)
                    ListView26.Items.Item(chks).SubItems.Add(v1)

                    If v1 <> "0" And v1 <> "-1" And tmpbz <> "0" And tmpbz <> "-1" Then
                        Dim bl As String
                        bl = (CLng(v1) / CLng(tmpbz)) * 10000

                        chkzs = GetSeoZs(bl)

                        ListView8.Items.Item(chks).SubItems.Add(chkzs)
                        ListView26.Items.Item(chks).SubItems.Add(chkzs)
                    Else
                        ListView8.Items.Item(chks).SubItems.Add("0")
                        ListView26.Items.Item(chks).SubItems.Add("0")
                    End If


                    My.Application.DoEvents()
                ElseIf TabControl2.SelectedIndex = 0 Then

                    If Not IsNumeric(v0) Then
                        For subchks = 0 To ListView1.Items.Count - 1
                            ' Unlike the other branches, the match needs both the keyword text and
                            ' column 1 equal to v2, because SetSpiderKwsz puts its v1 argument in
                            ' column 1 of ListView1 rows.
                            If ListView1.Items(subchks).Text.Trim = CStr(v0).Trim() And ListView1.Items(subchks).SubItems(1).Text = CStr(v2).Trim Then
                                chks = subchks
                                Exit For
                            End If
                        Next
                    Else
                        chks = v0
                    End If

                    ' ListView1 rows made by SetSpiderKwsz hold text, v1, then three "-1" columns.
                    ' Columns 2..4 are replaced by saved value, v1 and score, while column 1
                    ' stays.
                    tmpbz = ListView1.Items(chks).SubItems(2).Text '保存评估值
                    ListView1.Items.Item(chks).SubItems.RemoveAt(4)
                    ListView1.Items.Item(chks).SubItems.RemoveAt(3)
                    ListView1.Items.Item(chks).SubItems.RemoveAt(2)
                    ListView1.Items.Item(chks).SubItems.Add(tmpbz)
                    ListView1.Items.Item(chks).SubItems.Add(v1)

                    ListView24.Items.Item(chks).SubItems.RemoveAt(4)
                    ListView24.Items.Item(chks).SubItems.RemoveAt(3)
                    ListView24.Items.Item(chks).SubItems.RemoveAt(2)
                    ListView24.Items.Item(chks).SubItems.Add(tmpbz)
                    ListView24.Items.Item(chks).SubItems.Add(v1)

                    If v1 <> "0" And v1 <> "-1" And tmpbz <> "0" And tmpbz <> "-1" Then
                        Dim bl As String
                        bl = (CLng(v1) / CLng(tmpbz)) * 10000

                        chkzs = GetSeoZs(bl)

                        ListView1.Items.Item(chks).SubItems.Add(chkzs)
                        ListView24.Items.Item(chks).SubItems.Add(chkzs)
                    Else
                        ListView1.Items.Item(chks).SubItems.Add("0")
                        ListView24.Items.Item(chks).SubItems.Add("0")
                    End If


                    My.Application.DoEvents()
                Else

                    If Not IsNumeric(v0) Then
                        For subchks = 0 To ListView33.Items.Count - 1
                            If ListView33.Items(subchks).Text.Trim = CStr(v0) Then
                                chks = subchks
                                Exit For
                            End If
                        Next
                    Else
                        chks = v0
                    End If

                    ' ListView33 rows carry three "-1" placeholders after the text when chkbaidus
                    ' or chkbaidusindex was set. These are rebuilt as saved value, v1 and score.
                    tmpbz = ListView33.Items(chks).SubItems(1).Text '保存评估值
                    ListView33.Items.Item(chks).SubItems.RemoveAt(3)
                    ListView33.Items.Item(chks).SubItems.RemoveAt(2)
                    ListView33.Items.Item(chks).SubItems.RemoveAt(1)
                    ListView33.Items.Item(chks).SubItems.Add(tmpbz)
                    ListView33.Items.Item(chks).SubItems.Add(v1)

                    ListView32.Items.Item(chks).SubItems.RemoveAt(3)
                    ListView32.Items.Item(chks).SubItems.RemoveAt(2)
                    ListView32.Items.Item(chks).SubItems.RemoveAt(1)
                    ListView32.Items.Item(chks).SubItems.Add(tmpbz)
                    ListView32.Items.Item(chks).SubItems.Add(v1)

                    If v1 <> "0" And v1 <> "-1" And tmpbz <> "0" And tmpbz <> "-1" Then
                        Dim bl As String
                        bl = (CLng(v1) / CLng(tmpbz)) * 10000

                        chkzs = GetSeoZs(bl)

                        ListView33.Items.Item(chks).SubItems.Add(chkzs)
                        ListView32.Items.Item(chks).SubItems.Add(chkzs)
                    Else
                        ListView33.Items.Item(chks).SubItems.Add("0")
                        ListView32.Items.Item(chks).SubItems.Add("0")
                    End If

                    My.Application.DoEvents()

                End If
            Catch ex As Exception

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Puts v1 into column 1 of the first ListView33 row whose text equals v0 and that has no
    ''' sub-items yet. Rows already holding a column are skipped, so a repeated keyword fills the
    ''' next empty row.
    ''' </summary>
    Private Sub SetBaiduKws(ByVal v0 As Object, ByVal v1 As Object, ByVal v2 As Object)

        ' With On Error Resume Next, a failing statement is skipped and the next one runs instead
        ' of leaving the method.
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate0(AddressOf SetBaiduKws)
            Me.Invoke(d, New Object() {v0, v1, v2})
        Else
            Dim tmpstring1 As String
            tmpstring1 = ""
            Dim i As Integer
            For i = 0 To ListView33.Items.Count - 1
                If ListView33.Items(i).Text = v0 Then
                    If (ListView33.Items(i).SubItems.Count = 1) Then
                        ListView33.Items(i).SubItems.Add(v1)
                        listcheckall.Add(v1)
                        ' Stops after the first empty matching row, so one call fills at most one
                        ' row.
                        Return
                    End If
                End If
            Next

        End If


    End Sub

    ''' <summary>
    ''' v0 is an array of scraped strings, and v1 is stored in column 1 of new ListView1/ListView24
    ''' rows.
    ''' </summary>
    Private Sub SetSpiderKwsz(ByVal v0 As Object, ByVal v1 As Object, ByVal v2 As Object)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate0(AddressOf SetSpiderKwsz)
            Me.Invoke(d, New Object() {v0, v1, v2})
        Else
            Dim tmpstring1 As String
            tmpstring1 = ""

            Dim chks As Boolean
            Dim tkw As System.Windows.Forms.ListViewItem
            Dim tkw2 As System.Windows.Forms.ListViewItem
            Dim i As Integer
            Dim j As String

            ' Starts at element 1, so element 0 is never read. The exit at i = 11 limits each call
            ' to elements 1 through 10.
            For i = 1 To UBound(v0)

                If i = 11 Then
                    Exit Sub
                End If

                ' The GetMemo result for the ">" and "<" delimiters is trimmed and lower-cased,
                ' and every "lm" is removed. For example " Shoeslm " becomes "shoes", and "film"
                ' becomes "fi".
                j = GetMemo(v0(i), ">", "<")
                j = j.Trim().ToLower()
                j = j.Replace("lm", "").Trim()

                If TabControl2.SelectedIndex = 0 Then
                    ' The limit comes from TextBox19 when it holds a number, otherwise 100. After
                    ' list.Count reaches it, no more keywords are accepted and NowKwsOk is raised.
                    If (list.Count < If(IsNumeric(TextBox19.Text.Trim), CInt(TextBox19.Text.Trim), 100)) Then
                        If CheckBox13.Checked Then
                            ' With CheckBox13 ticked, only keywords containing tcheckkws are
                            ' accepted.
                            If InStr(j, tcheckkws) Then
                                chks = True
                            Else
                                chks = False
                            End If
                        Else
                            chks = True
                        End If
                    Else
                        chks = False
                        NowKwsOk = True
                    End If


                    If (chks = True) Then
                        ' allkws is a "|"-separated list that ends with "|". Adding a leading "|"
                        ' lets the first entry match too: with allkws = "a|bc|", "b" gives "|b|",
                        ' which is not found in "|a|bc|", so "b" is treated as new.
                        If InStr("|" & allkws, "|" & j & "|") = 0 Then
                            allkws = allkws + j + "|"
                            ' Each collection is guarded on its own, so a keyword already present
                            ' in one of them is not added twice, and an Add on an existing
                            ' dictionary key cannot raise.
                            If list.Contains(j) = False Then
                                list.Add(j)
                            End If
                            If listkws.ContainsKey(j) = False Then
                                listkws.Add(j, "")
                            End If
                            If listkwsinfo.ContainsKey(j) = False Then
                                listkwsinfo.Add(j, "")
                            End If
                            If listkwsinfo1.ContainsKey(j) = False Then
                                listkwsinfo1.Add(j, "")
                            End If

                            tkw = New System.Windows.Forms.ListViewItem
                            tkw.Text = j


                            ListView1.Items.Add(j)

                            ' The three "-1" columns are placeholders that SetKwsInfos later
                            ' replaces and treats as no data. Without either flag the row holds
                            ' only its text.
                            If chkbaidus Or chkbaidusindex Then
                                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(v1)
                                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("-1")
                                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("-1")
                                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("-1")
                            End If

                            If setting_autoscroll = "1" Then ListView1.TopItem = ListView1.Items(ListView1.Items.Count - 1)


                            ListView24.Items.Add(j)
                            If chkbaidus Or chkbaidusindex Then
                                ListView24.Items(ListView24.Items.Count - 1).SubItems.Add(v1)
                                ListView24.Items(ListView24.Items.Count - 1).SubItems.Add("-1")
                                ListView24.Items(ListView24.Items.Count - 1).SubItems.Add("-1")
                                ListView24.Items(ListView24.Items.Count - 1).SubItems.Add("-1")
                            End If

                            status2.Text = "当前获取关键词：" + j

                        End If
                    End If
                Else

                    ' On any other tab, checkkwsgo(j) alone decides whether the keyword is taken;
                    ' the count limit and the CheckBox13 filter do not apply.
                    If checkkwsgo(j) Then
                        If InStr("|" & allkws, "|" & j & "|") = 0 Then
                            allkws = allkws + j + "|"
                            If list.Contains(j) = False Then
                                list.Add(j)
                            End If
                            If listkws.ContainsKey(j) = False Then
                                listkws.Add(j, "")
                            End If
                            If listkwsinfo.ContainsKey(j) = False Then
                                listkwsinfo.Add(j, "")
                            End If
                            If listkwsinfo1.ContainsKey(j) = False Then
                                listkwsinfo1.Add(j, "")
                            End If

                            tkw2 = New System.Windows.Forms.ListViewItem
                            tkw2.Text = j
                            ListView33.Items.Add(j)


                            ' ListView33 rows get no column 1 value here. Rows added without these
                            ' placeholders keep a single sub-item, which SetBaiduKws looks for.
                            If chkbaidus Or chkbaidusindex Then
                                ListView33.Items(ListView33.Items.Count - 1).SubItems.Add("-1")
                                ListView33.Items(ListView33.Items.Count - 1).SubItems.Add("-1")
                                ListView33.Items(ListView33.Items.Count - 1).SubItems.Add("-1")
                            End If

                            If setting_autoscroll = "1" Then ListView33.TopItem = ListView33.Items(ListView33.Items.Count - 1)


                            ' ListView32 must receive the same rows in the same order as
                            ' ListView33, because SetKwsInfos addresses both with one index.
                            ListView32.Items.Add(j)
                            If chkbaidus Or chkbaidusindex Then
                                ListView32.Items(ListView32.Items.Count - 1).SubItems.Add("-1")
                                ListView32.Items(ListView32.Items.Count - 1).SubItems.Add("-1")
                                ListView32.Items(ListView32.Items.Count - 1).SubItems.Add("-1")
                            End If

                            status2.Text = "当前获取关键词：" + j
                        End If
                    End If
                End If


                ' Shows progress as the progress bar value over the number of keywords collected
                ' so far.
                status4.Text = statuspg.Value & "/" & list.Count

            Next
        End If
    End Sub


End Class
End Namespace
