' Event handlers on the main form that filter, hand off, save and sort keyword lists.
' Button65_Click prunes ListView22 in place through a chain of filters: keyword text first, then
' the numbers in sub-item columns 2 to 5, each working on the list the previous one left.
' mnu_selduibi_Click and mnu_seldb_Click both read the checked rows of the list view named by the
' shared lastlistview string. The first joins those rows with '#' into TextBox17 and switches to
' the comparison page, and the second inserts new ones into the keywords table over the shared
' BaseFun.myConn connection. ListView4_ColumnClick toggles the sort order through the shared
' comparer obj, but refuses while status1 shows the in-progress text.
Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls set by the handlers below: the two tab controls, TreeView2, txtHelp1 and Label62
    ''' are driven by mnu_selduibi_Click, and the TextBox/ComboBox pairs 18/12 and 19/13 hold the
    ''' threshold and comparison mode for two of the numeric filters in Button65_Click.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TreeView2 As System.Windows.Forms.TreeView
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents txtHelp1 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label

    ''' <summary>
    ''' Runs the filters in a fixed order on ListView22 (keyword, then columns 2, 3, 4 and 5), so a
    ''' row must pass every active filter to remain. Each filter first collects the indices to drop
    ''' as a string such as ",1,4,7" and removes them afterwards, because removing inside the index
    ''' loop would shift the rows still to be visited. A numeric filter is skipped when its text box
    ''' is empty or not numeric.
    ''' </summary>
    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        ' Any runtime error, such as converting a non-numeric cell, is suppressed and execution
        ' continues with the next statement.
        On Error Resume Next
        Dim i, k As Integer
        Dim xstr As String = ""
        Dim strArr As Object
        '==========================================================================================================
        '如果关键词不为空，则执行按关键词过滤
        If TextBox27.Text <> "" Then
            Select Case ComboBox16.SelectedIndex
                Case 0 '包含
                    For k = 0 To ListView22.Items.Count - 1
                        ' Terms are separated by '#' (Chr(35)) and compared in lower case against
                        ' the lower-cased item text, so matching ignores case. An empty term, as
                        ' in "a##b", matches every item because InStr returns 1 for an empty
                        ' search string.
                        strArr = TextBox27.Text.Trim.ToLower.Split(Chr(35))
                        For i = 0 To UBound(strArr)
                            If InStr(ListView22.Items(k).Text.ToLower, strArr(i)) <> 0 Then
                                ' An item matching several terms is appended once per term; that
                                ' is harmless here because these indices are only used to set
                                ' Checked.
                                xstr = xstr & "," & k
                            End If
                        Next
                    Next
                    ' Because xstr begins with a comma, element 0 of the split is empty and the
                    ' loops start at 1.
                    strArr = Split(xstr, ",")
                    For k = 1 To UBound(strArr)
                        ListView22.Items(CInt(strArr(k))).Checked = True
                    Next
                    ' Removes the first unchecked item, then rescans from index 0 via Continue
                    ' While because the removal shifts every later index; the loop ends when a
                    ' full scan finds no unchecked item. Rows the user had already checked before
                    ' filtering also stay, as only the check state is tested.
                    While True
                        k = 0
                        For k = 0 To ListView22.Items.Count - 1
                            If ListView22.Items(k).Checked = False Then
                                ListView22.Items.Remove(ListView22.Items(k))
                                Continue While
                            End If
                        Next
                        Exit While
                    End While
                    ' Clears the check marks used as the keep flag, including any the user had
                    ' set.
                    For k = 0 To ListView22.Items.Count - 1
                        ListView22.Items(k).Checked = False
                    Next
                Case 1 '不包含
                    For k = 0 To ListView22.Items.Count - 1
                        strArr = TextBox27.Text.Trim.ToLower.Split(Chr(35))
                        For i = 0 To UBound(strArr)
                            If InStr(ListView22.Items(k).Text.ToLower, strArr(i)) > 0 Then
                                xstr = xstr & "," & k
                                ' Exit For keeps each index listed once and in ascending order,
                                ' which the removal arithmetic below relies on.
                                Exit For
                            End If
                        Next
                    Next
                    strArr = Split(xstr, ",")
                    For k = 1 To UBound(strArr)
                        ' Each earlier removal shifts later rows up by one, so the k-th listed
                        ' index is reduced by k-1. Example: listed indices 2 and 5; k=1 removes
                        ' row 2, then k=2 removes row 5-2+1=4, which now holds original row 5.
                        ListView22.Items.Remove(ListView22.Items(CInt(strArr(k)) - k + 1))
                    Next
            End Select
        End If
        '==========================================================================================================
        '如果百度相关搜索量不为空，则执行按百度相关搜索量过滤
        xstr = ""
        ' Column 2 filter. Combo index 2 removes rows whose value differs from the entry, index 0
        ' removes values less than or equal to it, and index 1 removes values greater than or
        ' equal to it. Cells holding "-" or nothing are never removed. Thousands separators are
        ' stripped first, so "1,234" compares as 1234.
        If TextBox26.Text <> "" And IsNumeric(TextBox26.Text) = True Then
            Select Case ComboBox15.SelectedIndex
            '等于
                Case 2
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(2).Text <> "-" And ListView22.Items(k).SubItems(2).Text <> "" Then
                            If CLng(Replace(ListView22.Items(k).SubItems(2).Text, ",", "")) <> CLng(TextBox26.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
                '至少
                Case 0
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(2).Text <> "-" And ListView22.Items(k).SubItems(2).Text <> "" Then
                            If CLng(Replace(ListView22.Items(k).SubItems(2).Text, ",", "")) <= CLng(TextBox26.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
                '至多
                Case 1
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(2).Text <> "-" And ListView22.Items(k).SubItems(2).Text <> "" Then
                            If CLng(Replace(ListView22.Items(k).SubItems(2).Text, ",", "")) >= CLng(TextBox26.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
            End Select
        End If
        ' When no filter ran, xstr is empty and Split returns a single empty element, so UBound is
        ' 0 and the removal loop does not execute.
        strArr = Split(xstr, ",")
        For k = 1 To UBound(strArr)
            ListView22.Items.Remove(ListView22.Items(CInt(strArr(k)) - k + 1))
        Next
        '==========================================================================================================
        '如果竞价广告数量不为空，则执行按竞价广告数量过滤
        xstr = ""
        ' Same three comparison modes as the column 2 filter, applied to column 3 with TextBox20
        ' and ComboBox14, on the list already reduced by the earlier filters.
        If TextBox20.Text <> "" And IsNumeric(TextBox20.Text) = True Then
            Select Case ComboBox14.SelectedIndex
                '等于
                Case 2
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(3).Text <> "-" And ListView22.Items(k).SubItems(3).Text <> "" Then
                            If CLng(Replace(ListView22.Items(k).SubItems(3).Text, ",", "")) <> CLng(TextBox20.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
                    '至少
                Case 0
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(3).Text <> "-" And ListView22.Items(k).SubItems(3).Text <> "" Then
                            If CLng(Replace(ListView22.Items(k).SubItems(3).Text, ",", "")) <= CLng(TextBox20.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
                    '至多
                Case 1
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(3).Text <> "-" And ListView22.Items(k).SubItems(3).Text <> "" Then
                            If CLng(Replace(ListView22.Items(k).SubItems(3).Text, ",", "")) >= CLng(TextBox20.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
            End Select
        End If
        strArr = Split(xstr, ",")
        For k = 1 To UBound(strArr)
            ListView22.Items.Remove(ListView22.Items(CInt(strArr(k)) - k + 1))
        Next
        '==========================================================================================================
        '如果百度索引量不为空，则执行按百度索引量过滤
        xstr = ""
        ' Column 4 filter using TextBox19 and ComboBox13, with the same modes and the same
        ' skipping of "-" and empty cells.
        If TextBox19.Text <> "" And IsNumeric(TextBox19.Text) = True Then
            Select Case ComboBox13.SelectedIndex
                '等于
                Case 2
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(4).Text <> "-" And ListView22.Items(k).SubItems(4).Text <> "" Then
                            If CLng(Replace(ListView22.Items(k).SubItems(4).Text, ",", "")) <> CLng(TextBox19.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
                    '至少
                Case 0
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(4).Text <> "-" And ListView22.Items(k).SubItems(4).Text <> "" Then
                            If CLng(Replace(ListView22.Items(k).SubItems(4).Text, ",", "")) <= CLng(TextBox19.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
                    '至多
                Case 1
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(4).Text <> "-" And ListView22.Items(k).SubItems(4).Text <> "" Then
                            If CLng(Replace(ListView22.Items(k).SubItems(4).Text, ",", "")) >= CLng(TextBox19.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
            End Select
        End If
        strArr = Split(xstr, ",")
        For k = 1 To UBound(strArr)
            ListView22.Items.Remove(ListView22.Items(CInt(strArr(k)) - k + 1))
        Next
        '==========================================================================================================
        '如果百度SEO指数不为空，则执行按百度SEO指数过滤
        xstr = ""
        ' The column 5 filter uses CDbl rather than CLng, so fractional values in the cells and in
        ' TextBox18 are compared without being rounded to whole numbers.
        If TextBox18.Text <> "" And IsNumeric(TextBox18.Text) = True Then
            Select Case ComboBox12.SelectedIndex
                '等于
                Case 2
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(5).Text <> "-" And ListView22.Items(k).SubItems(5).Text <> "" Then
                            If CDbl(Replace(ListView22.Items(k).SubItems(5).Text, ",", "")) <> CDbl(TextBox18.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
                    '至少
                Case 0
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(5).Text <> "-" And ListView22.Items(k).SubItems(5).Text <> "" Then
                            If CDbl(Replace(ListView22.Items(k).SubItems(5).Text, ",", "")) <= CDbl(TextBox18.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
                    '至多
                Case 1
                    For k = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(k).SubItems(5).Text <> "-" And ListView22.Items(k).SubItems(5).Text <> "" Then
                            If CDbl(Replace(ListView22.Items(k).SubItems(5).Text, ",", "")) >= CDbl(TextBox18.Text) Then
                                xstr = xstr & "," & k
                            End If
                        End If
                    Next
            End Select
        End If
        strArr = Split(xstr, ",")
        For k = 1 To UBound(strArr)
            ListView22.Items.Remove(ListView22.Items(CInt(strArr(k)) - k + 1))
        Next
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        BaseKws.ResetListview22()
    End Sub

    ''' <summary>
    ''' Collects the checked keywords of the list view last recorded in lastlistview, trims and
    ''' lower-cases them, and prepends each one followed by '#'. Checked "a" then "b" therefore
    ''' yield "b#a#": reversed, with a trailing '#'. If lastlistview holds any other value, or
    ''' nothing is checked, only the prompt asking for at least one keyword is shown.
    ''' </summary>
    Private Sub mnu_selduibi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_selduibi.Click
        On Error Resume Next
        Dim hfkey As String
        Dim ok As Boolean
        Select Case lastlistview
            Case "listview1"
                For i As Integer = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(i).Checked = True Then
                        ok = True
                        ' hfkey starts as Nothing, which the & operator treats as an empty string.
                        hfkey = ListView1.Items(i).Text.Trim.ToLower & "#" & hfkey
                    End If
                Next
            Case "listview22"
                For i As Integer = 0 To ListView22.Items.Count - 1
                    If ListView22.Items(i).Checked = True Then
                        ok = True
                        hfkey = ListView22.Items(i).Text.Trim.ToLower & "#" & hfkey
                    End If
                Next
        End Select
        If ok = False Then
            MsgBox("请至少选择一个关键词！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        Else
            ' Hands the joined keywords to TextBox17, switches to tab 2 and sub-tab 3, replaces
            ' the help text, highlights TreeView2 node 3 white on blue, and then invokes
            ' Button46_Click.
            TextBox17.Text = hfkey
            TabControl1.SelectedIndex = 2
            TabControl3.SelectedIndex = 3
            Label62.Text = "关键词对比分析-功能介绍"
            txtHelp1.Text = "本功能分析多个关键词在百度搜索引擎中的竞争对手网页的性质、SEO指数等相关信息来获得此关键词在百度搜索引擎中的竞争强度的高低，是你判断关键词优化难易程度的好帮手。"
            TreeView2.Nodes(3).BackColor = Color.Blue
            TreeView2.Nodes(3).ForeColor = Color.White
            Button46_Click()
        End If
    End Sub

    ''' <summary>
    ''' Inserts each checked ListView1 keyword into the keywords table unless a row with the same
    ''' keys value already exists, then reports how many rows were added. Only "listview1" is
    ''' handled, and any other lastlistview value leaves the handler at once. The commands reuse
    ''' BaseFun.myConn, which must already be open when the loop runs for the queries to succeed.
    ''' </summary>
    Private Sub mnu_seldb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_seldb.Click
        On Error Resume Next
        Dim addnums As Integer
        Dim hfkey As String
        Dim ismultrun As Boolean
        Dim conm As OleDb.OleDbCommand
        Dim mysql As String
        Dim kwrs As OleDb.OleDbDataReader
        Dim parentkey, dayrank, monthrank As String
        Dim xintrank As String = ""
        ismultrun = False
        conm = New OleDb.OleDbCommand
        conm.Connection = BaseFun.myConn
        addnums = 0
        Select Case lastlistview
            Case "listview1"
                parentkey = TextBox1.Text.Trim.ToLower
                For i As Integer = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(i).Checked = True Then
                        ismultrun = True
                        xintrank = ListView1.Items(i).Text.ToLower.Trim
                        ' CheckBox4 decides whether column 1 is stored as baidunum, with "-"
                        ' stored otherwise. CheckBox13 likewise governs whether dayrank and
                        ' monthrank come from columns 2 and 3.
                        If CheckBox4.Checked = True Then
                            hfkey = ListView1.Items(i).SubItems(1).Text
                        Else
                            hfkey = "-"
                        End If
                        If CheckBox13.Checked = True Then
                            dayrank = ListView1.Items(i).SubItems(2).Text
                            monthrank = ListView1.Items(i).SubItems(3).Text
                        Else
                            dayrank = "-"
                            monthrank = "-"
                        End If
                        ' OleDb binds '?' placeholders by position, so the parameter names are
                        ' ignored and the order of the Add calls must match the column order.
                        mysql = "select * from keywords where keys = ?"
                        conm.CommandText = mysql
                        conm.Parameters.Clear()
                        conm.Parameters.AddWithValue("@keys", xintrank)
                        kwrs = conm.ExecuteReader
                        If kwrs.HasRows = False Then
                            ' The reader is closed in both branches before the connection runs
                            ' another command, because a connection with an open DataReader cannot
                            ' execute a second command.
                            kwrs.Close()
                            mysql = "insert into keywords (keys,parentkeys,dayrank,monthrank,baidunum,adddate) values (?,?,?,?,?,?)"
                            conm.CommandText = mysql
                            conm.Parameters.Clear()
                            conm.Parameters.AddWithValue("@keys", Trim(xintrank))
                            conm.Parameters.AddWithValue("@parentkeys", parentkey)
                            conm.Parameters.AddWithValue("@dayrank", dayrank)
                            conm.Parameters.AddWithValue("@monthrank", monthrank)
                            conm.Parameters.AddWithValue("@baidunum", hfkey)
                            ' The date is turned into a string using the current culture's short
                            ' date format, and its slashes are replaced by dashes.
                            conm.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                            ' Clearing Err before the insert lets the count below include only the
                            ' inserts that raised no error under On Error Resume Next.
                            Err.Clear()
                            conm.ExecuteNonQuery()
                            If Err.Number = 0 Then addnums = addnums + 1
                        Else
                            kwrs.Close()
                        End If

                    End If
                Next
                ' ismultrun becomes True as soon as any row is checked, even if every checked
                ' keyword already existed, so the message can report zero added.
                If ismultrun = True Then
                    MsgBox("成功加入了" & addnums & "条记录！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Else
                    MsgBox("请至少选择一条记录！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                End If
            Case Else
                Exit Sub
        End Select
        ' Reopens the shared connection after the loop if it is closed, leaving it open for later
        ' callers.
        If BaseFun.myConn.State = ConnectionState.Closed Then
            BaseFun.myConn.Open()
        End If
        conm.Dispose()
        conm = Nothing
        kwrs = Nothing
    End Sub

    ''' <summary>
    ''' Both this handler and Button72_Click only show the free-version notice and do nothing else.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        MsgBox("免费版不支持此功能！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        Exit Sub
    End Sub

    Private Sub Button72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button72.Click
        MsgBox("免费版不支持此功能！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Columns 0 and 1 switch the shared comparer to numeric comparison. Clicks on other columns
    ''' leave Type as it was set before.
    ''' </summary>
    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Me.ListView4.ListViewItemSorter = Me.obj
        Select Case e.Column
            Case 0, 1
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        Me.obj.Column = e.Column
        ' Each click alternates the comparer between Ascending and None, and any state other than
        ' Ascending becomes Ascending.
        If Me.obj.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            Me.obj.Sorting = System.Windows.Forms.SortOrder.None
        Else
            Me.obj.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        Me.ListView4.Sort()
        BaseKws.listviewsort(1) = True
    End Sub

End Class
End Namespace
