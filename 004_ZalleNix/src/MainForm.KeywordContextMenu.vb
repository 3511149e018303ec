' Context-menu and button handlers for the keyword lists on the main form. They export a list to a
' text file, reset a row's metrics and re-query them on a background thread, and open Baidu pages
' for the selected keyword. They also add or delete keywords in the keywords table through the
' shared myConn OleDb connection. A mouse-down handler stores a list's name in lastlistview, and
' the menu handlers switch on that string to pick which list's selected row they read, so a list
' must be clicked before its menu acts on it. Sorting of ListView22 goes through the shared
' comparer obj and is refused while status1 shows the running text.
Imports baiduindex
Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents status1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents status2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents ListView12 As System.Windows.Forms.ListView
    Friend WithEvents ListView11 As System.Windows.Forms.ListView
    Friend WithEvents ListView10 As System.Windows.Forms.ListView
    Friend WithEvents ListView9 As System.Windows.Forms.ListView
    Friend WithEvents ListView22 As System.Windows.Forms.ListView
    Friend WithEvents ListView23 As System.Windows.Forms.ListView

    ''' <summary>
    ''' Single comparer reused across column clicks; its Sorting value carries over between clicks,
    ''' which is how repeated clicks toggle the order.
    ''' </summary>
    Dim obj As New ListViewItemComparer
    ''' <summary>
    ''' lastexport picks the list that mnu_ExportTxt1 writes and lastlistview the list the
    ''' context-menu handlers read; both hold lowercase names such as "listview22", compared
    ''' exactly.
    ''' </summary>
    Dim lastexport, lastlistview As String
    ''' <summary>
    ''' ANSI entry point of shell32 ShellExecute; the window handle is passed as a 32-bit integer,
    ''' and nShowCmd 1 shows the opened window normally.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    ''' <summary>
    ''' Holds only the most recently started re-query thread.
    ''' </summary>
    Dim trecheck As Threading.Thread

    Private Sub mnu_ExportTxt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExportTxt1.Click
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        ' Cleared before the dialog is shown, so a cancelled dialog leaves it empty and the check
        ' below exits instead of reusing the previous path.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog() '显示保存对话框()
        If SaveFileDialog1.FileName = "" Then Exit Sub '如果保存对话框中选择了路径，则将listview中的内容导出到txt中
        If Not CanWriteFile(SaveFileDialog1.FileName) Then Exit Sub
        ' Each list is passed with its own integer from 1 to 4, together with True and status2.
        If lastexport = "listview9" Then
            ListviewToHtml(Me.ListView9, SaveFileDialog1.FileName, True, 1, status2)
        ElseIf lastexport = "listview10" Then
            ListviewToHtml(Me.ListView10, SaveFileDialog1.FileName, True, 2, status2)
        ElseIf lastexport = "listview11" Then
            ListviewToHtml(Me.ListView11, SaveFileDialog1.FileName, True, 3, status2)
        ElseIf lastexport = "listview12" Then
            ListviewToHtml(Me.ListView12, SaveFileDialog1.FileName, True, 4, status2)
        End If

        ' On OK the written file opens in Notepad with window style 1, and False returns without
        ' waiting for Notepad to close.
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            Shell("notepad " & SaveFileDialog1.FileName, 1, False)
        End If
    End Sub

    Private Sub mnu_recha1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_recha1.Click
        ' Errors are skipped line by line. For example, a row with fewer sub-items than the
        ' removals expect still gets its placeholders and its thread.
        On Error Resume Next
        Dim skey, pkey As String
        Dim n As Integer
        Dim ds As New CSeo
        Dim rs As New baiduindex.GetIndex
        Select Case lastlistview
            Case "listview1"
                If ListView1.SelectedItems.Count = 0 Then Exit Sub
                ' For ListView1 the key sent to the thread joins the first two columns with a bar,
                ' e.g. "shoes" and "3" give "shoes|3"; the other lists send only the first column.
                skey = ListView1.SelectedItems(0).Text.Trim.ToLower + "|" + ListView1.SelectedItems(0).SubItems(1).Text.Trim.ToLower
                n = ListView1.SelectedItems(0).Index
                ' Sub-items are removed from the highest index down so each RemoveAt still points
                ' at the intended column; with columns 0 to 4 this leaves 0 and 1, and the three
                ' "-1" values refill columns 2 to 4.
                ListView1.Items(n).SubItems.RemoveAt(4)
                ListView1.Items(n).SubItems.RemoveAt(3)
                ListView1.Items(n).SubItems.RemoveAt(2)
                ListView1.Items(n).SubItems.Add("-1")
                ListView1.Items(n).SubItems.Add("-1")
                ListView1.Items(n).SubItems.Add("-1")
                ' DoEvents lets the row repaint with its placeholders before the worker thread
                ' starts.
                Application.DoEvents()
                ' skey is passed to the thread as its start parameter. trecheck is overwritten on
                ' each click.
                trecheck = New Threading.Thread(AddressOf Me.getkright)
                trecheck.Start(skey)
            Case "listview33"
                If ListView33.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView33.SelectedItems(0).Text.Trim.ToLower
                n = ListView33.SelectedItems(0).Index
                ' Same reset for a list whose metrics start at column 1: columns 3, 2 and 1 are
                ' dropped and refilled with "-1", so only the keyword in column 0 survives.
                ListView33.Items(n).SubItems.RemoveAt(3)
                ListView33.Items(n).SubItems.RemoveAt(2)
                ListView33.Items(n).SubItems.RemoveAt(1)
                ListView33.Items(n).SubItems.Add("-1")
                ListView33.Items(n).SubItems.Add("-1")
                ListView33.Items(n).SubItems.Add("-1")
                Application.DoEvents()
                trecheck = New Threading.Thread(AddressOf Me.getkright1)
                trecheck.Start(skey)
            Case "listview8"
                If ListView8.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView8.SelectedItems(0).Text.Trim.ToLower
                n = ListView8.SelectedItems(0).Index
                ListView8.Items(n).SubItems.RemoveAt(3)
                ListView8.Items(n).SubItems.RemoveAt(2)
                ListView8.Items(n).SubItems.RemoveAt(1)
                ListView8.Items(n).SubItems.Add("-1")
                ListView8.Items(n).SubItems.Add("-1")
                ListView8.Items(n).SubItems.Add("-1")
                Application.DoEvents()
                trecheck = New Threading.Thread(AddressOf Me.getkright2)
                trecheck.Start(skey)
            Case "listview22"
                If ListView22.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView22.SelectedItems(0).Text.Trim.ToLower
                n = ListView22.SelectedItems(0).Index
                ' Column 5 is read before removal and appended last, so after dropping 5, 4, 3 and
                ' 2 and adding three "-1" values it lands back at index 5.
                pkey = ListView22.SelectedItems(0).SubItems(5).Text
                ListView22.Items(n).SubItems.RemoveAt(5)
                ListView22.Items(n).SubItems.RemoveAt(4)
                ListView22.Items(n).SubItems.RemoveAt(3)
                ListView22.Items(n).SubItems.RemoveAt(2)
                ListView22.Items(n).SubItems.Add("-1")
                ListView22.Items(n).SubItems.Add("-1")
                ListView22.Items(n).SubItems.Add("-1")
                ListView22.Items(n).SubItems.Add(pkey)
                Application.DoEvents()
                trecheck = New Threading.Thread(AddressOf Me.getkright3)
                trecheck.Start(skey)
        End Select
    End Sub

    Private Sub mnu_baiduindex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_baiduindex.Click
        ' Starts empty: for "listview7", whose case has no body, or for any unlisted name, the
        ' page opens with an empty word.
        Dim skey As String = ""
        Select Case lastlistview
            Case "listview1"
                If ListView1.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView1.SelectedItems(0).Text.Trim.ToLower
            Case "listview4"
                If ListView4.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView4.SelectedItems(0).Text.Trim.ToLower
            Case "listview7"
            Case "listview8"
                If ListView8.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView8.SelectedItems(0).Text.Trim.ToLower
            Case "listview22"
                If ListView22.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView22.SelectedItems(0).Text.Trim.ToLower
            Case "listview33"
                If ListView33.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView33.SelectedItems(0).Text.Trim.ToLower
        End Select
        ' The keyword is URL-encoded as GB2312 bytes before being appended, and ShellExecute opens
        ' the URL with the system's default handler.
        ShellExecute(Me.Handle.ToInt32(), "Open", "http://index.baidu.com/main/word.php?word=" & System.Web.HttpUtility.UrlEncode(skey, System.Text.Encoding.GetEncoding("gb2312")), "", "", 1)
    End Sub

    Private Sub mnu_baidus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_baidus.Click
        Dim skey As String = ""
        Select Case lastlistview
            Case "listview1"
                If ListView1.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView1.SelectedItems(0).Text.Trim.ToLower
            Case "listview4"
                If ListView4.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView4.SelectedItems(0).Text.Trim.ToLower
            Case "listview7"
            Case "listview8"
                If ListView8.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView8.SelectedItems(0).Text.Trim.ToLower
            Case "listview22"
                If ListView22.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView22.SelectedItems(0).Text.Trim.ToLower
            Case "listview33"
                If ListView33.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView33.SelectedItems(0).Text.Trim.ToLower
        End Select
        ' Same selection logic as mnu_baiduindex_Click, but it opens a Baidu web search for the
        ' keyword.
        ShellExecute(Me.Handle.ToInt32(), "Open", "http://www.baidu.com/s?wd=" & System.Web.HttpUtility.UrlEncode(skey, System.Text.Encoding.GetEncoding("gb2312")), "", "", 1)
    End Sub

    Private Sub mnu_viewjzd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_viewjzd.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub mnu_adddb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_adddb.Click
        On Error Resume Next
        Dim skey As String = ""
        Dim cmd As OleDb.OleDbCommand
        Dim sql, baidu, monthnum, companyday, pkey As String
        Dim book As OleDb.OleDbDataReader
        ' Only ListView1 and ListView8 can add a keyword; every other list exits here.
        Select Case lastlistview '进入多选的条件
            Case "listview1"
                If ListView1.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView1.SelectedItems(0).Text.Trim.ToLower
                ' For ListView1 the two check boxes decide whether column 1 and columns 2 and 3
                ' are stored or replaced by "-", and the parent key comes from TextBox1.
                If CheckBox4.Checked = True Then
                    baidu = ListView1.SelectedItems(0).SubItems(1).Text
                Else
                    baidu = "-"
                End If
                If CheckBox13.Checked = True Then
                    monthnum = ListView1.SelectedItems(0).SubItems(2).Text
                    companyday = ListView1.SelectedItems(0).SubItems(3).Text
                Else
                    monthnum = "-"
                    companyday = "-"
                End If
                pkey = TextBox1.Text.Trim.ToLower
            Case "listview8"
                If ListView8.SelectedItems.Count = 0 Then Exit Sub
                skey = ListView8.SelectedItems(0).Text.Trim.ToLower
                baidu = ListView8.SelectedItems(0).SubItems(1).Text
                monthnum = ListView8.SelectedItems(0).SubItems(2).Text
                companyday = ListView8.SelectedItems(0).SubItems(3).Text
                ' A keyword added from ListView8 is stored as its own parent.
                pkey = skey
            Case Else
                Exit Sub
        End Select
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        cmd = New OleDb.OleDbCommand
        cmd.Connection = myConn
        ' Looks up the key first, so this handler does not insert a keyword that is already in the
        ' table.
        sql = "select * from keywords where keys = ?"
        cmd.CommandText = sql
        cmd.Parameters.AddWithValue("@keys", skey)
        book = cmd.ExecuteReader
        If book.HasRows = True Then
            book.Close()
            MsgBox("该关键词已经存在数据库中！", MsgBoxStyle.Information, "提示")
        Else
            book.Close()
            ' OleDb binds ? placeholders by position, not by the @names, so the AddWithValue calls
            ' must follow this column list; dayrank takes companyday and monthrank takes monthnum.
            sql = "insert into keywords (keys,parentkeys,dayrank,monthrank,baidunum,adddate) values (?,?,?,?,?,?)"
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@keys", Trim(skey))
            cmd.Parameters.AddWithValue("@parentkeys", pkey)
            cmd.Parameters.AddWithValue("@dayrank", companyday)
            cmd.Parameters.AddWithValue("@monthrank", monthnum)
            cmd.Parameters.AddWithValue("@baidunum", baidu)
            ' Now.Date is turned into text in the current culture and every "/" becomes "-", so a
            ' slash-separated short date is stored dash-separated.
            cmd.Parameters.AddWithValue("@adddate", Replace(Now.Date, "/", "-"))
            ' A failed insert leaves added at 0 and is reported as such.
            Dim added As Integer = cmd.ExecuteNonQuery()
            If added > 0 Then
                MsgBox("加入成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("加入失败！", MsgBoxStyle.Exclamation, "提示")
            End If
        End If
        cmd.Dispose()
        cmd = Nothing
        book = Nothing
    End Sub

    ''' <summary>清空数据库: empties table keywords and its lists ListView22/23 after the user confirms, as Button67 deletes the checked keywords.</summary>
    Private Sub Button98_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button98.Click
        On Error Resume Next
        If MessageBox.Show("是否真的要清空关键词数据库！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            If myConn.State = ConnectionState.Closed Then myConn.Open()
            Dim cmd As New OleDb.OleDbCommand("delete * from keywords", myConn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ListView22.Items.Clear()
            ListView23.Items.Clear()
        End If
    End Sub

    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = myConn
        Dim ixi As Integer
        Dim mchecked As Boolean
        Dim sql As String
        ixi = 1
        mchecked = False
        ' This first pass only checks whether any row is checked, stopping at the first one found.
        For ixi = 0 To ListView22.Items.Count - 1
            If ListView22.Items(ixi).Checked = True Then mchecked = True : Exit For
        Next
        If mchecked = True Then
            If MessageBox.Show("是否真的要删除选中关键词！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                mchecked = True
            Else
                mchecked = False
            End If
        Else
            MsgBox("请选择你要删除的关键词", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
' Each deletion restarts the scan from index 0 because removing a row shifts the indexes of all
' later rows; the loop ends once a full pass finds no checked row.
jumps:
        If mchecked = True Then
            For ixi = 0 To ListView22.Items.Count - 1
                If ListView22.Items(ixi).Checked = True Then
                    sql = "delete * from keywords where keys = ?"
                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    ' The key is the trimmed text of the checked row's first column.
                    cmd.Parameters.AddWithValue("@keys", Trim(ListView22.Items(ixi).Text))
                    cmd.ExecuteNonQuery()
                    ListView22.Items.Remove(ListView22.Items(ixi))
                    ' ListView23 loses the row at the same index, which relies on it holding the
                    ' same keywords in the same order as ListView22.
                    ListView23.Items.Remove(ListView23.Items(ixi))
                    GoTo jumps
                End If
            Next
        End If
    End Sub

    Private Sub ListView22_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        On Error Resume Next
        ' Sorting is refused while status1 shows that a run is in progress.
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView22.ListViewItemSorter = obj
        ' Columns 0 and 1 compare as text, column 6 as a date, and every other column as a number.
        Select Case e.Column
            Case 0, 1
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case 6
                obj.Type = ListViewItemComparer.ComparedType.IsDate
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column
        ' Each click flips between Ascending and None, whichever column was clicked before; e.g. a
        ' first click sorts ascending, and a second click on any column sets None.
        If obj.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            obj.Sorting = System.Windows.Forms.SortOrder.None
        Else
            obj.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ListView22.Sort()
        ' Sets element 3 of listviewsort after every sort of ListView22.
        listviewsort(3) = True
    End Sub

    Private Sub ListView22_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView22.MouseDown
        ' While a run is in progress, clicks neither change lastlistview nor open the menu.
        If status1.Text = "进行中..." Then Exit Sub
        ' Recorded for any mouse button, so a left click also points the context-menu handlers at
        ' this list.
        lastlistview = "listview22"
        If ListView22.Items.Count > 0 Then
            If e.Button = MouseButtons.Right Then
                ' The menu opens at the click point, and only for right clicks on a list that has
                ' items.
                ContextMenuStrip2.Show(ListView22, e.Location)
            End If
        End If
    End Sub

End Class
End Namespace
