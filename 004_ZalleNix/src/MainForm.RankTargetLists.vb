' Maintains two linked lists for keyword-rank queries: ListView15 holds sites and ListView16 holds
' keywords, and both are stored in the kws table. In that table, stat 0 marks a site row and stat
' 1 a keyword row, and subtxt holds the '#'-joined names on the other side. In the RadioButton1
' (site-centred) mode, site rows are primary, their id sits in each item's Tag, and wz_index names
' the current site. In the other mode the roles swap and kw_index names the current keyword. Add
' handlers either insert primary rows or rewrite the current row's subtxt; delete handlers either
' delete primary rows or rewrite subtxt from what remains.
Imports System.Data.OleDb

Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "变量定义"
    ''' <summary>
    ''' Id of the current site row in kws; 0 means none is chosen, which blocks keyword add and
    ''' delete in site-centred mode.
    ''' </summary>
    Dim wz_index As Long
    ''' <summary>
    ''' Id of the current keyword row in kws; 0 means none is chosen, which blocks site add and
    ''' delete in keyword-centred mode.
    ''' </summary>
    Dim kw_index As Long
    ''' <summary>
    ''' True only while Button35 or Button44 is checking or unchecking a whole list, so each item's
    ''' check change can be told apart from a single user click.
    ''' </summary>
    Dim ItemSelectAll_doing As Boolean
#End Region

    ''' <summary>
    ''' Creates one new primary row together with its secondary list in one step, then makes that
    ''' row current. In site mode it asks for a site and its keywords; in keyword mode it asks for a
    ''' keyword and its sites.
    ''' </summary>
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        ' Under On Error Resume Next a failing statement is skipped and the next one runs, so a
        ' failed read does not stop the rest of the handler; a failed insert ends it.
        On Error Resume Next
        Dim cn2 As OleDbCommand
        Dim drr As OleDbDataReader
        Dim i As Integer
        Dim txt As String
        Dim rs_txt As String
        Dim lvi As ListViewItem
        Dim wz_txt As String = ""
        Dim kw_txt As String = ""
        ' State 0 is ConnectionState.Closed; each handler opens the shared myConn on demand and
        ' leaves it open.
        If myConn.State = 0 Then
            myConn.Open()
        End If
        cn2 = New OleDbCommand()
        cn2.Connection = myConn
        If RadioButton1.Checked Then
            rs_txt = Trim(InputBox("请输入要查询的网站", "关键词排名查询"))
            ' The new site is added only when chksite returns False; otherwise the handler ends
            ' without prompting further.
            If chksite(rs_txt) = False Then
                ' Unchecks every existing site so the newly added one is the only checked item.
                For i = 0 To ListView15.Items.Count - 1
                    ListView15.Items(i).Checked = False
                Next
                lvi = ListView15.Items.Add(rs_txt)
                lvi.Checked = True
                txt = Trim(InputBox("请输入要查询的关键词(多个用""#""分开)", "关键词排名查询"))
                Dim wz_arr
                wz_arr = Split(txt, "#")
                ' Split keeps empty pieces, so "a##b" gives {"a","","b"}; the empty one is
                ' skipped. Pieces already listed in ListView16 are also skipped, so with "a"
                ' listed, "a#b#c" gives wz_txt "b#c".
                For i = 0 To UBound(wz_arr)
                    If wz_arr(i) <> "" Then
                        If CheckInListview(wz_arr(i), ListView16) = False Then
                            If wz_txt = "" Then
                                wz_txt = Trim(wz_arr(i))
                            Else
                                wz_txt = wz_txt & "#" & Trim(wz_arr(i))
                            End If
                            lvi = ListView16.Items.Add(Trim(wz_arr(i)))
                            lvi.Checked = True
                        End If
                    End If
                Next
                ' The literal 0 in stat marks the row as a site; subtxt stores only the keywords
                ' gathered above.
                txt = "insert into kws (txt,subtxt,stat) values (?,?,0)"
                cn2.CommandText = txt
                cn2.Parameters.Clear()
                cn2.Parameters.AddWithValue("@txt", rs_txt)
                cn2.Parameters.AddWithValue("@subtxt", wz_txt)
                ' Clearing Err first means Err.Number reflects only this insert; on failure the
                ' handler stops before reading back an id.
                Err.Clear()
                cn2.ExecuteNonQuery()
                If Err.Number <> 0 Then Exit Sub
                cn2.Parameters.Clear()

                ' Takes the highest id as the id of the row just inserted, which holds only while
                ' ids grow with each insert.
                txt = "select top 1 id from kws order by id desc"
                cn2.CommandText = txt
                drr = cn2.ExecuteReader
                drr.Read()
                rs_txt = drr(0)
                drr.Close()
                ' The new item was added last, so Count - 1 is its index; its Tag and wz_index
                ' receive the read-back id before chgkws(wz_index) runs.
                ListView15.Items(ListView15.Items.Count - 1).Tag = rs_txt
                wz_index = rs_txt
                chgkws(wz_index)
            End If
        Else
            ' Keyword-centred branch: it mirrors the site branch with the two lists swapped and
            ' writes stat 1.
            txt = Trim(InputBox("请输入要查询的关键词", "关键词排名查询"))
            If chkkws(txt) = False Then
                For i = 0 To ListView16.Items.Count - 1
                    ListView16.Items(i).Checked = False
                Next
                lvi = ListView16.Items.Add(txt)
                lvi.Checked = True
                rs_txt = InputBox("请输入要查询的网站(多个用""#""分开)", "关键词排名查询")
                Dim wz_arr
                wz_arr = Split(rs_txt, "#")
                For i = 0 To UBound(wz_arr)
                    If wz_arr(i) <> "" Then
                        If CheckInListview(wz_arr(i), ListView15) = False Then
                            ' kw_txt joins the pieces as typed, while the list items get the
                            ' trimmed text.
                            If kw_txt = "" Then
                                kw_txt = wz_arr(i)
                            Else
                                kw_txt = kw_txt & "#" & wz_arr(i)
                            End If
                            lvi = ListView15.Items.Add(Trim(wz_arr(i)))
                            lvi.Checked = True
                        End If
                    End If
                Next
                ' The keyword is kept in kw_value because txt is reused for the SQL text on the
                ' next line.
                Dim kw_value As String = txt
                txt = "insert into kws (txt,subtxt,stat) values (?,?,1)"
                cn2.CommandText = txt
                cn2.Parameters.Clear()
                cn2.Parameters.AddWithValue("@txt", kw_value)
                cn2.Parameters.AddWithValue("@subtxt", kw_txt)
                Err.Clear()
                cn2.ExecuteNonQuery()
                If Err.Number <> 0 Then Exit Sub
                cn2.Parameters.Clear()

                txt = "select top 1 id from kws order by id desc"
                cn2.CommandText = txt
                drr = cn2.ExecuteReader
                drr.Read()
                rs_txt = drr(0)
                drr.Close()
                ListView16.Items(ListView16.Items.Count - 1).Tag = rs_txt
                kw_index = rs_txt
                chgwzs(kw_index)
            End If
        End If
    End Sub

    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        Call RadionKws()
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Call RadionUrls()
    End Sub

    ''' <summary>
    ''' Toggles every check in ListView15; the button's own caption ("全选" or "全不") records which way
    ''' the next click goes.
    ''' </summary>
    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        Dim i As Integer
        ' In site mode, changing the site selection empties the keyword list shown for the
        ' previous site.
        If RadioButton1.Checked Then
            ListView16.Items.Clear()
        End If
        ItemSelectAll_doing = True
        If Button35.Text = "全选" Then
            For i = 0 To ListView15.Items.Count - 1
                ListView15.Items(i).Checked = True
            Next
            Button35.Text = "全不"
        Else
            For i = 0 To ListView15.Items.Count - 1
                ListView15.Items(i).Checked = False
            Next
            Button35.Text = "全选"
        End If
        ItemSelectAll_doing = False
    End Sub

    ''' <summary>
    ''' Mirror of Button35 for ListView16; in keyword mode it empties the site list instead.
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        Dim i As Integer
        If RadioButton2.Checked Then
            ListView15.Items.Clear()
        End If
        ItemSelectAll_doing = True
        If Button44.Text = "全选" Then
            For i = 0 To ListView16.Items.Count - 1
                ListView16.Items(i).Checked = True
            Next
            Button44.Text = "全不"
        Else
            For i = 0 To ListView16.Items.Count - 1
                ListView16.Items(i).Checked = False
            Next
            Button44.Text = "全选"
        End If
        ItemSelectAll_doing = False
    End Sub

    ''' <summary>
    ''' Removes the checked sites. In keyword mode it edits only the current keyword's subtxt; in
    ''' site mode it deletes the site rows themselves.
    ''' </summary>
    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        On Error Resume Next
        Dim cn2 As OleDbCommand
        Dim i As Integer
        Dim txt As String
        Dim wz_txt As String = ""
        If myConn.State = 0 Then
            myConn.Open()
        End If
        cn2 = New OleDbCommand()
        If RadioButton1.Checked = False Then
            '删除网站
            If kw_index = 0 Then
                MsgBox("必须选中一个关键词！", MsgBoxStyle.Information, "提示")
                Exit Sub
            Else
                If MsgBox("确实要删除选中的网站吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ' Each removal shifts later items down and shrinks Count, so after one removal
                    ' the scan restarts at index 0 through Continue Do. Exit Do is reached only
                    ' after a full pass finds nothing checked.
                    Do
                        i = 1
                        For i = 0 To ListView15.Items.Count - 1
                            If ListView15.Items(i).Checked Then
                                ListView15.Items().Remove(ListView15.Items(i))
                                Continue Do
                            End If
                        Next
                        Exit Do
                    Loop
                Else
                    Exit Sub
                End If
                ' Rebuilds subtxt from all remaining items; if the list is now empty, wz_txt stays
                ' "" and subtxt becomes empty.
                For i = 0 To ListView15.Items.Count - 1
                    If wz_txt = "" Then
                        wz_txt = ListView15.Items(i).Text
                    Else
                        wz_txt = wz_txt & "#" & ListView15.Items(i).Text
                    End If
                Next
                ' kw_index is a Long, so only digits are concatenated into the statement.
                txt = "update kws set subtxt = ? where id = " & kw_index
                cn2.Connection = myConn
                cn2.CommandText = txt
                cn2.Parameters.Clear()
                cn2.Parameters.AddWithValue("@subtxt", wz_txt)
                cn2.ExecuteNonQuery()
            End If
        Else
            ' Site mode: each checked item's Tag holds its kws id, so each row is deleted before
            ' its list item is removed.
            If MsgBox("确实要删除选中的网站吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                Do
                    i = 1
                    For i = 0 To ListView15.Items.Count - 1
                        If ListView15.Items(i).Checked Then
                            txt = "delete * from kws where id = " & ListView15.Items(i).Tag
                            cn2.Connection = myConn
                            cn2.CommandText = txt
                            cn2.ExecuteNonQuery()

                            ListView15.Items().Remove(ListView15.Items(i))
                            Continue Do
                        End If
                    Next
                    Exit Do
                Loop
                ' Once a site is deleted, no site is current, so the keyword list is cleared and
                ' wz_index is reset to 0.
                ListView16.Items.Clear()
                wz_index = 0
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of Button37 for keywords: in site mode it rewrites the current site's subtxt, and in
    ''' keyword mode it deletes the checked keyword rows.
    ''' </summary>
    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        On Error Resume Next
        Dim cn2 As OleDbCommand
        Dim i As Integer
        Dim txt As String
        Dim kw_txt As String = ""
        If myConn.State = 0 Then
            myConn.Open()
        End If
        cn2 = New OleDbCommand()
        If RadioButton1.Checked Then
            '删除关键词
            If wz_index = 0 Then
                MsgBox("必须选中一个网站！", MsgBoxStyle.Information, "提示")
                Exit Sub
            Else
                If MsgBox("确实要删除选中的关键词吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    Do
                        i = 1
                        For i = 0 To ListView16.Items.Count - 1
                            If ListView16.Items(i).Checked Then
                                ListView16.Items().Remove(ListView16.Items(i))
                                Continue Do
                            End If
                        Next
                        Exit Do
                    Loop
                Else
                    Exit Sub
                End If
                For i = 0 To ListView16.Items.Count - 1
                    If kw_txt = "" Then
                        kw_txt = ListView16.Items(i).Text
                    Else
                        kw_txt = kw_txt & "#" & ListView16.Items(i).Text
                    End If
                Next
                txt = "update kws set subtxt = ? where id = " & wz_index
                cn2.Connection = myConn
                cn2.CommandText = txt
                cn2.Parameters.Clear()
                cn2.Parameters.AddWithValue("@subtxt", kw_txt)
                cn2.ExecuteNonQuery()
            End If
        Else
            If MsgBox("确实要删除选中的关键词吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                Do
                    i = 1
                    For i = 0 To ListView16.Items.Count - 1
                        If ListView16.Items(i).Checked Then
                            txt = "delete * from kws where id = " & ListView16.Items(i).Tag
                            cn2.Connection = myConn
                            cn2.CommandText = txt
                            cn2.ExecuteNonQuery()

                            ListView16.Items().Remove(ListView16.Items(i))
                            Continue Do
                        End If
                    Next
                    Exit Do
                Loop
                ListView15.Items.Clear()
                kw_index = 0
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds sites. In site mode each new site becomes its own stat 0 row; in keyword mode the sites
    ''' are appended to the current keyword's subtxt.
    ''' </summary>
    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        On Error Resume Next
        If myConn.State = 0 Then
            myConn.Open()
        End If
        Dim cn2 As OleDbCommand
        Dim rs2 As OleDbDataReader
        Dim lvi As ListViewItem
        Dim txt As String
        Dim wz_txt As String = ""
        cn2 = New OleDbCommand()
        cn2.Connection = myConn
        If RadioButton1.Checked Then
            txt = Trim(InputBox("请输入要查询排名的网站(多个用""#""分开)", "关键词排名查询"))
            Dim wz_arr
            Dim i As Integer
            wz_arr = Split(txt, "#")
            ' A site is inserted only when it is not already listed and is not blank after
            ' trimming; each inserted row starts with no subtxt.
            For i = 0 To UBound(wz_arr)
                If CheckInListview(wz_arr(i), ListView15) = False Then
                    If Trim(wz_arr(i)) <> "" Then
                        lvi = ListView15.Items.Add(Trim(wz_arr(i)))
                        Dim sql_txt As String = "insert into kws (txt,stat) values (?,0) "
                        cn2.CommandText = sql_txt
                        cn2.Parameters.Clear()
                        cn2.Parameters.AddWithValue("@txt", Trim(wz_arr(i)))
                        cn2.ExecuteNonQuery()
                        cn2.Parameters.Clear()
                    End If
                End If
            Next
            ' The list is rebuilt from the table, so each item gets its id in Tag. The first
            ' column is used as the id and the second as the name.
            ListView15.Items.Clear()
            txt = "select * from kws where stat = 0 order by id "
            cn2.CommandText = txt
            rs2 = cn2.ExecuteReader()
            While rs2.Read = True
                ListView15.Items.Add(rs2(1))
                ListView15.Items(ListView15.Items.Count - 1).Tag = rs2(0)
            End While
            rs2.Close()
            ' Rows are ordered by id, so the last item is the newest site; it is checked and made
            ' current. With no site rows, these lines index item -1, fail and are skipped under On
            ' Error Resume Next.
            ListView15.Items(ListView15.Items.Count - 1).Checked = True
            wz_index = ListView15.Items(ListView15.Items.Count - 1).Tag
            chgkws(wz_index)
        Else
            ' Appending sites in keyword mode needs a current keyword, since the result is stored
            ' in that keyword's row.
            If kw_index = 0 Then
                MsgBox("请先选择要查询的关键词！", MsgBoxStyle.Information, "提示")
                Exit Sub
            Else
                txt = Trim(InputBox("请输入要查询排名的网站(多个用""#""分开)", "关键词排名查询"))
                Dim wz_arr
                Dim i As Integer
                wz_arr = Split(txt, "#")
                For i = 0 To UBound(wz_arr)
                    If CheckInListview(wz_arr(i), ListView15) = False Then
                        If Trim(wz_arr(i)) <> "" Then
                            lvi = ListView15.Items.Add(Trim(wz_arr(i)))
                            lvi.Checked = True
                        End If
                    End If
                Next
                ' subtxt is rewritten from every item in ListView15, not just the new ones. For
                ' example, existing "x" plus input "y#x" stores "x#y".
                Dim j As Integer
                For j = 0 To ListView15.Items.Count - 1
                    If wz_txt = "" Then
                        wz_txt = ListView15.Items(j).Text
                    Else
                        wz_txt = wz_txt & "#" & ListView15.Items(j).Text
                    End If
                Next
                txt = "update kws set subtxt = ? where id = " & kw_index
                cn2.CommandText = txt
                cn2.Parameters.Clear()
                cn2.Parameters.AddWithValue("@subtxt", wz_txt)
                cn2.ExecuteNonQuery()
            End If
        End If
        cn2.Dispose()
    End Sub

    ''' <summary>
    ''' Mirror of Button36 for keywords: in keyword mode each new keyword becomes a stat 1 row, and
    ''' in site mode keywords are appended to the current site's subtxt.
    ''' </summary>
    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        On Error Resume Next
        If myConn.State = 0 Then
            myConn.Open()
        End If
        Dim cn2 As OleDbCommand
        Dim rs2 As OleDbDataReader
        Dim txt As String
        Dim lvi As ListViewItem
        Dim kws_txt As String = ""
        cn2 = New OleDbCommand()
        cn2.Connection = myConn
        If RadioButton1.Checked = False Then
            txt = Trim(InputBox("请输入要查询排名的关键词(多个用""#""分开)", "关键词排名查询"))
            Dim kw_arr
            Dim i As Integer
            kw_arr = Split(txt, "#")
            For i = 0 To UBound(kw_arr)
                If CheckInListview(kw_arr(i), ListView16) = False Then
                    If Trim(kw_arr(i)) <> "" Then
                        lvi = ListView16.Items.Add(Trim(kw_arr(i)))
                        Dim sql_txt As String = "insert into kws (txt,stat) values (?,1)"
                        cn2.Connection = myConn
                        cn2.CommandText = sql_txt
                        cn2.Parameters.Clear()
                        cn2.Parameters.AddWithValue("@txt", Trim(kw_arr(i)))
                        cn2.ExecuteNonQuery()
                        cn2.Parameters.Clear()
                    End If
                End If
            Next
            ListView16.Items.Clear()
            txt = "select * from kws where stat = 1 order by id "
            cn2.CommandText = txt
            rs2 = cn2.ExecuteReader()
            While rs2.Read = True
                ListView16.Items.Add(rs2(1))
                ListView16.Items(ListView16.Items.Count - 1).Tag = rs2(0)
            End While
            rs2.Close()
            ' Same as the site reload: the newest keyword (highest id) is checked and passed to
            ' chgwzs as the current keyword.
            ListView16.Items(ListView16.Items.Count - 1).Checked = True
            kw_index = ListView16.Items(ListView16.Items.Count - 1).Tag
            chgwzs(kw_index)
        Else
            If wz_index = 0 Then
                MsgBox("请选择要查询的网站！", MsgBoxStyle.Information, "提示")
                Exit Sub
            Else
                txt = InputBox("请输入要查询排名的关键词(多个用""#""分开)", "关键词排名查询")
                Dim kw_arr
                Dim i As Integer
                kw_arr = Split(txt, "#")
                For i = 0 To UBound(kw_arr)
                    If CheckInListview(kw_arr(i), ListView16) = False Then
                        If Trim(kw_arr(i)) <> "" Then
                            lvi = ListView16.Items.Add(Trim(kw_arr(i)))
                            lvi.Checked = True
                        End If
                    End If
                Next
                Dim j As Integer
                ' Each item's text is trimmed again before joining, so subtxt holds the trimmed
                ' names separated by '#'.
                For j = 0 To ListView16.Items.Count - 1
                    If kws_txt = "" Then
                        kws_txt = ListView16.Items(j).Text.Trim
                    Else
                        kws_txt = kws_txt & "#" & ListView16.Items(j).Text.Trim
                    End If
                Next
                txt = "update kws set subtxt = ? where id = " & wz_index
                cn2.CommandText = txt
                cn2.Parameters.Clear()
                cn2.Parameters.AddWithValue("@subtxt", kws_txt)
                cn2.ExecuteNonQuery()
            End If
        End If
        cn2.Dispose()
    End Sub

    ''' <summary>
    ''' Like Button41, Button39 and Button40, this only shows a message that the free edition does
    ''' not support the feature, and it changes no state.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
        Exit Sub
    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
        Exit Sub
    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
        Exit Sub
    End Sub

    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
        Exit Sub
    End Sub

End Class
End Namespace
