' Lets the user browse and prune rank-check history kept in the ranks table, using the shared
' myConn OleDb connection, and also handles a few list-editing and layout events on the form.
' InitKeyRank fills the site, keyword and engine drop-downs, each with an "all" entry plus the
' distinct values in the table, and then loads every row. Changing any drop-down builds a query
' from the three current selections and refills ListView21 with the highest id first. The site and
' keyword handlers also rebuild each other's list so that it offers only values that occur with
' the new choice, and the c2load and c3load flags stop that rebuild from bouncing back and forth.
' Checked history rows are deleted from the table by id, while checked entries in two other lists
' are removed from the lists only.
Imports System.Data.OleDb
Imports System.Web
Imports System.Management
Imports ADODB
Imports KeyRank
Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gate for the cross-refill between the site and keyword drop-downs: it must be True for
    ''' either handler to rebuild the other list, and this file only reads it.
    ''' </summary>
    Dim kwsload As Boolean
    ''' <summary>
    ''' c2load is True while the site handler runs and c3load while the keyword handler runs. Each
    ''' handler skips its refill while the other's flag is set, so a refill that changes the other
    ''' box's selection and fires its handler does not rebuild the first list again.
    ''' </summary>
    Dim c2load As Boolean
    Dim c3load As Boolean

    ''' <summary>
    ''' These are declared WithEvents so the Handles clauses below can attach to their Click, Resize
    ''' and SelectedIndexChanged events.
    ''' </summary>
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents ListView20 As System.Windows.Forms.ListView
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents TreeView3 As System.Windows.Forms.TreeView
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents ListView21 As System.Windows.Forms.ListView
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button61 As System.Windows.Forms.Button

    ''' <summary>
    ''' Runs when the keyword drop-down changes. It can first narrow the site drop-down to sites
    ''' recorded for the chosen keyword, and then lists the rows that match the keyword, site and
    ''' engine selections together.
    ''' </summary>
    Private Sub ComboBox10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox10.SelectedIndexChanged
        ' Any failing statement is skipped and the next one runs. A failed open, query or read ends
        ' its read loop, and the status line says so.
        On Error Resume Next
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Dim KEY As String
        Dim itm As ListViewItem = Nothing
        ' All three selections are read before any list is rebuilt, so the query uses the site
        ' that was shown when the event fired, even if the refill below changes the box.
        Dim urla As String = Trim(ComboBox9.Text)
        KEY = Trim(ComboBox10.Text)
        Dim sea As String = Trim(ComboBox11.Text)
        Dim sqlstr As String
        Dim sqltmp As String
        ' The connection is opened only when it is closed and is left open afterwards for the
        ' other handlers to reuse.
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        cmd = New OleDbCommand
        cmd.Connection = myConn
        ' Marks this handler as running, so that if refilling ComboBox9 fires the site handler,
        ' that handler leaves ComboBox10 alone.
        c3load = True
        ' With no sorter the rows stay in the order they are added, which is the query's
        ' descending id order.
        ListView21.ListViewItemSorter = Nothing
        ' "所有关键词" is the "all keywords" entry at the top of the list; picking it drops the keyword
        ' filter.
        If KEY = "所有关键词" Then
            If kwsload = True And c2load = False Then
                sqlstr = "select distinct urls from ranks"
                cmd.CommandText = sqlstr
                reader = cmd.ExecuteReader
                ' The current site text is saved before Items.Clear and written back after the
                ' refill, so the visible choice survives the rebuild.
                sqltmp = ComboBox9.Text
                ComboBox9.Items.Clear()
                ComboBox9.Items.Add("所有网站")
                Do While reader.Read
                    If Err.Number <> 0 Then Exit Do
                    ComboBox9.Items.Add(reader(0))
                Loop
                reader.Close()
                ComboBox9.Text = sqltmp
            End If
            ' Each of the four site and engine combinations gets its own SQL. OleDb binds "?"
            ' marks by position, not by name, so the AddWithValue calls must follow the order of
            ' the "?" marks in the text; the "@" names are only labels.
            If urla = "所有网站" Then
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks order by id desc"
                Else
                    sqlstr = "select * from ranks  where se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            Else
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks where urls = ? order by id desc"
                    cmd.Parameters.AddWithValue("@urls", urla)
                Else
                    sqlstr = "select * from ranks where urls = ? and se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@urls", urla)
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            End If
        Else
            If kwsload = True And c2load = False Then
                ' The site list is narrowed to sites that have rows for this keyword. For example,
                ' a keyword recorded for only two sites leaves "所有网站" plus those two.
                sqlstr = "select distinct urls from ranks where kws = ?"
                cmd.CommandText = sqlstr
                cmd.Parameters.AddWithValue("@kws", KEY)
                reader = cmd.ExecuteReader
                sqltmp = ComboBox9.Text
                ComboBox9.Items.Clear()
                ComboBox9.Items.Add("所有网站")
                Do While reader.Read
                    If Err.Number <> 0 Then Exit Do
                    ComboBox9.Items.Add(reader(0))
                Loop
                reader.Close()
                ' This clear is required because the @kws value added for the distinct query would
                ' otherwise stay first in the collection and shift every parameter of the main
                ' query by one place.
                cmd.Parameters.Clear()
                ComboBox9.Text = sqltmp
            End If
            If urla = "所有网站" Then
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks where kws = ? order by id desc"
                    cmd.Parameters.AddWithValue("@kws", KEY)
                Else
                    sqlstr = "select * from ranks where kws = ? and se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@kws", KEY)
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            Else
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks where kws = ? and urls = ? order by id desc"
                    cmd.Parameters.AddWithValue("@kws", KEY)
                    cmd.Parameters.AddWithValue("@urls", urla)
                Else
                    sqlstr = "select * from ranks where kws = ? and urls = ? and se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@kws", KEY)
                    cmd.Parameters.AddWithValue("@urls", urla)
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            End If
        End If
        ' The old rows are cleared only after the SQL and its parameters are settled, just before
        ' the filtered read.
        ListView21.Items.Clear()
        cmd.CommandText = sqlstr
        reader = cmd.ExecuteReader
        Do While reader.Read
            If Err.Number <> 0 Then Exit Do
            ' Column 1 holds the engine name. Each of the seven known names becomes the item text,
            ' with a matching image key for the list's icons. Rows with any other engine are
            ' skipped, which also keeps the SubItems lines below from writing into the previous
            ' row's item.
            Select Case Trim(reader(1))
                Case "百度"
                    itm = ListView21.Items.Add("百度", "baidu")
                Case "谷歌"
                    itm = ListView21.Items.Add("谷歌", "google")
                Case "雅虎"
                    itm = ListView21.Items.Add("雅虎", "yahoo")
                Case "搜搜"
                    itm = ListView21.Items.Add("搜搜", "soso")
                Case "搜狗"
                    itm = ListView21.Items.Add("搜狗", "sogou")
                Case "有道"
                    itm = ListView21.Items.Add("有道", "youdao")
                Case "必应"
                    itm = ListView21.Items.Add("必应", "live")
                Case Else
                    Continue Do
            End Select
            ' Subitems are added from fields 3, 2, 4, 5 and 6 in that order, so the second column
            ' shows field 3 and the third shows field 2. Tag keeps field 0, the id that the delete
            ' button later uses.
            itm.SubItems.Add(Trim(reader(3)))
            itm.SubItems.Add(Trim(reader(2)))
            itm.SubItems.Add(Trim(reader(4)))
            itm.SubItems.Add(Trim(reader(5)))
            itm.SubItems.Add(Trim(reader(6)))
            itm.Tag = reader(0)
        Loop
        reader.Close()
        ' Err is never cleared in this handler, so an error from any earlier step, not just this
        ' read, shows the failure text. The same lingering value also ends any later read loop
        ' before it adds a row.
        If Err.Number <> 0 Then status1.Text = "历史记录读取失败"
        cmd.Dispose()
        ' Lowering the flag lets the site handler rebuild ComboBox10 again on later changes.
        c3load = False
    End Sub

    ''' <summary>
    ''' Mirrors the keyword handler with the site and keyword roles swapped. It can narrow
    ''' ComboBox10 to keywords recorded for the chosen site, guarded by c3load, and then lists the
    ''' rows that match all three selections.
    ''' </summary>
    Private Sub ComboBox9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9.SelectedIndexChanged
        On Error Resume Next
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Dim KEY As String
        Dim itm As ListViewItem = Nothing
        Dim urla As String = Trim(ComboBox9.Text)
        KEY = Trim(ComboBox10.Text)
        Dim sea As String = Trim(ComboBox11.Text)
        Dim sqlstr As String
        Dim sqltmp As String
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        cmd = New OleDbCommand
        cmd.Connection = myConn
        ' Raised so that a change in ComboBox10 caused by the refill below does not make the
        ' keyword handler rebuild ComboBox9.
        c2load = True
        ListView21.ListViewItemSorter = Nothing
        ' "所有网站" is the "all sites" entry; picking it restores the full distinct keyword list
        ' instead of a narrowed one.
        If urla = "所有网站" Then
            If kwsload = True And c3load = False Then
                sqlstr = "select distinct kws from ranks"
                cmd.CommandText = sqlstr
                reader = cmd.ExecuteReader
                sqltmp = ComboBox10.Text
                ComboBox10.Items.Clear()
                ComboBox10.Items.Add("所有关键词")
                Do While reader.Read
                    If Err.Number <> 0 Then Exit Do
                    ComboBox10.Items.Add(reader(0))
                Loop
                reader.Close()
                ComboBox10.Text = sqltmp
            End If
            If KEY = "所有关键词" Then
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks order by id desc"
                Else
                    sqlstr = "select * from ranks where se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            Else
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks where kws = ? order by id desc"
                    cmd.Parameters.AddWithValue("@kws", KEY)
                Else
                    sqlstr = "select * from ranks where kws = ? and se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@kws", KEY)
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            End If
        Else
            If kwsload = True And c3load = False Then
                sqlstr = "select distinct kws from ranks where urls = ?"
                cmd.CommandText = sqlstr
                cmd.Parameters.AddWithValue("@urls", urla)
                reader = cmd.ExecuteReader
                sqltmp = ComboBox10.Text
                ComboBox10.Items.Clear()
                ComboBox10.Items.Add("所有关键词")
                Do While reader.Read
                    If Err.Number <> 0 Then Exit Do
                    ComboBox10.Items.Add(reader(0))
                Loop
                reader.Close()
                ' This drops the @urls value used by the distinct query, so the main query's
                ' parameters start from the first position.
                cmd.Parameters.Clear()
                ComboBox10.Text = sqltmp
            End If
            If KEY = "所有关键词" Then
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks where urls = ? order by id desc"
                    cmd.Parameters.AddWithValue("@urls", urla)
                Else
                    sqlstr = "select * from ranks where urls = ? and se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@urls", urla)
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            Else
                If sea = "所有引擎" Then
                    ' Here the site is matched before the keyword, so @urls is added before @kws,
                    ' which is the reverse of the keyword handler's order.
                    sqlstr = "select * from ranks where urls = ? and kws = ? order by id desc"
                    cmd.Parameters.AddWithValue("@urls", urla)
                    cmd.Parameters.AddWithValue("@kws", KEY)
                Else
                    sqlstr = "select * from ranks where urls = ? and kws = ? and se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@urls", urla)
                    cmd.Parameters.AddWithValue("@kws", KEY)
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            End If
        End If
        ListView21.Items.Clear()
        cmd.CommandText = sqlstr
        reader = cmd.ExecuteReader
        Do While reader.Read
            If Err.Number <> 0 Then Exit Do
            Select Case Trim(reader(1))
                Case "百度"
                    itm = ListView21.Items.Add("百度", "baidu")
                Case "谷歌"
                    itm = ListView21.Items.Add("谷歌", "google")
                Case "雅虎"
                    itm = ListView21.Items.Add("雅虎", "yahoo")
                Case "搜搜"
                    itm = ListView21.Items.Add("搜搜", "soso")
                Case "搜狗"
                    itm = ListView21.Items.Add("搜狗", "sogou")
                Case "有道"
                    itm = ListView21.Items.Add("有道", "youdao")
                Case "必应"
                    itm = ListView21.Items.Add("必应", "live")
                Case Else
                    Continue Do
            End Select

            itm.SubItems.Add(Trim(reader(3)))
            itm.SubItems.Add(Trim(reader(2)))
            itm.SubItems.Add(Trim(reader(4)))
            itm.SubItems.Add(Trim(reader(5)))
            itm.SubItems.Add(Trim(reader(6)))
            itm.Tag = reader(0)
        Loop
        reader.Close()
        If Err.Number <> 0 Then status1.Text = "历史记录读取失败"
        cmd.Dispose()
        ' Lowering the flag lets the keyword handler rebuild ComboBox9 again on later changes.
        c2load = False
    End Sub

    ''' <summary>
    ''' An engine change only reruns the filtered query. It rebuilds neither of the other lists and
    ''' sets no flag, because the engine list is never narrowed.
    ''' </summary>
    Private Sub ComboBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox11.SelectedIndexChanged
        On Error Resume Next
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Dim KEY As String
        Dim itm As ListViewItem = Nothing
        Dim urla As String = Trim(ComboBox9.Text)
        KEY = Trim(ComboBox10.Text)
        Dim sea As String = Trim(ComboBox11.Text)
        Dim sqlstr As String
        ListView21.ListViewItemSorter = Nothing
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        cmd = New OleDbCommand
        cmd.Connection = myConn
        If urla = "所有网站" Then
            If KEY = "所有关键词" Then
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks order by id desc"
                Else
                    sqlstr = "select * from ranks where se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            Else
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks where kws = ? order by id desc"
                    cmd.Parameters.AddWithValue("@kws", KEY)
                Else
                    sqlstr = "select * from ranks where kws = ? and se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@kws", KEY)
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            End If
        Else
            If KEY = "所有关键词" Then
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks where urls = ? order by id desc"
                    cmd.Parameters.AddWithValue("@urls", urla)
                Else
                    sqlstr = "select * from ranks where urls = ? and se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@urls", urla)
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            Else
                If sea = "所有引擎" Then
                    sqlstr = "select * from ranks where urls = ? and kws = ? order by id desc"
                    cmd.Parameters.AddWithValue("@urls", urla)
                    cmd.Parameters.AddWithValue("@kws", KEY)
                Else
                    sqlstr = "select * from ranks where urls = ? and kws = ? and se = ? order by id desc"
                    cmd.Parameters.AddWithValue("@urls", urla)
                    cmd.Parameters.AddWithValue("@kws", KEY)
                    cmd.Parameters.AddWithValue("@se", sea)
                End If
            End If
        End If
        ListView21.Items.Clear()
        cmd.CommandText = sqlstr
        reader = cmd.ExecuteReader
        Do While reader.Read
            If Err.Number <> 0 Then Exit Do
            Select Case Trim(reader(1))
                Case "百度"
                    itm = ListView21.Items.Add("百度", "baidu")
                Case "谷歌"
                    itm = ListView21.Items.Add("谷歌", "google")
                Case "雅虎"
                    itm = ListView21.Items.Add("雅虎", "yahoo")
                Case "搜搜"
                    itm = ListView21.Items.Add("搜搜", "soso")
                Case "搜狗"
                    itm = ListView21.Items.Add("搜狗", "sogou")
                Case "有道"
                    itm = ListView21.Items.Add("有道", "youdao")
                Case "必应"
                    itm = ListView21.Items.Add("必应", "live")
                Case Else
                    Continue Do
            End Select
            itm.SubItems.Add(Trim(reader(3)))
            itm.SubItems.Add(Trim(reader(2)))
            itm.SubItems.Add(Trim(reader(4)))
            itm.SubItems.Add(Trim(reader(5)))
            itm.SubItems.Add(Trim(reader(6)))
            itm.Tag = reader(0)
        Loop
        reader.Close()
        If Err.Number <> 0 Then status1.Text = "历史记录读取失败"
        cmd.Dispose()
    End Sub
    ''' <summary>
    ''' Loads the history view from scratch. Three distinct queries fill the site, keyword and
    ''' engine lists, each headed by its "all" entry, and then every row is listed with the highest
    ''' id first.
    ''' </summary>
    Private Sub InitKeyRank()
        On Error Resume Next
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Dim itm As ListViewItem
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        cmd = New OleDbCommand
        cmd.Connection = myConn
        Dim sqlstr As String = "select distinct urls from ranks"
        cmd.CommandText = sqlstr
        reader = cmd.ExecuteReader
        ComboBox9.Items.Clear()
        ComboBox9.Items.Add("所有网站")
        Do While reader.Read
            If Err.Number <> 0 Then Exit Do
            ComboBox9.Items.Add(reader(0))
        Loop
        reader.Close()
        ' The "all" entry means the count is at least one once the Add succeeds. Selecting index 0
        ' fires that box's SelectedIndexChanged handler, which runs its own query against whatever
        ' lists are filled so far.
        If ComboBox9.Items.Count > 0 Then
            ComboBox9.SelectedIndex = 0
        End If
        sqlstr = "select distinct kws from ranks"
        cmd.CommandText = sqlstr
        reader = cmd.ExecuteReader
        ComboBox10.Items.Clear()
        ComboBox10.Items.Add("所有关键词")
        Do While reader.Read
            If Err.Number <> 0 Then Exit Do
            ComboBox10.Items.Add(reader(0))
        Loop
        reader.Close()
        If ComboBox10.Items.Count > 0 Then
            ComboBox10.SelectedIndex = 0
        End If
        sqlstr = "select distinct se from ranks"
        cmd.CommandText = sqlstr
        reader = cmd.ExecuteReader
        ComboBox11.Items.Clear()
        ComboBox11.Items.Add("所有引擎")
        Do While reader.Read
            If Err.Number <> 0 Then Exit Do
            ComboBox11.Items.Add(reader(0))
        Loop
        reader.Close()
        If ComboBox11.Items.Count > 0 Then
            ComboBox11.SelectedIndex = 0
        End If
        ' This unfiltered load runs last, so it replaces whatever the handlers fired by the
        ' SelectedIndex changes above put into ListView21.
        sqlstr = "select * from ranks order by id desc"
        cmd.CommandText = sqlstr
        reader = cmd.ExecuteReader
        ListView21.Items.Clear()
        Do While reader.Read
            If Err.Number <> 0 Then Exit Do
            Select Case Trim(reader(1))
                Case "百度"
                    itm = ListView21.Items.Add("百度", "baidu")
                Case "谷歌"
                    itm = ListView21.Items.Add("谷歌", "google")
                Case "雅虎"
                    itm = ListView21.Items.Add("雅虎", "yahoo")
                Case "搜搜"
                    itm = ListView21.Items.Add("搜搜", "soso")
                Case "搜狗"
                    itm = ListView21.Items.Add("搜狗", "sogou")
                Case "有道"
                    itm = ListView21.Items.Add("有道", "youdao")
                Case "必应"
                    itm = ListView21.Items.Add("必应", "live")
                Case Else
                    Continue Do
            End Select
            itm.SubItems.Add(Trim(reader(3)))
            itm.SubItems.Add(Trim(reader(2)))
            itm.SubItems.Add(Trim(reader(4)))
            itm.SubItems.Add(Trim(reader(5)))
            itm.SubItems.Add(Trim(reader(6)))
            itm.Tag = reader(0)
        Loop
        reader.Close()
        If Err.Number <> 0 Then status1.Text = "历史记录读取失败"
        cmd.Dispose()
    End Sub
    ''' <summary>
    ''' Checks or unchecks every history row. The button's own caption, "全选" (select all) or "全不选"
    ''' (select none), is the only record of which way the next click goes.
    ''' </summary>
    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click
        Dim i As Integer
        If Button56.Text = "全选" Then
            For i = 0 To ListView21.Items.Count - 1
                ListView21.Items(i).Checked = True
            Next
            Button56.Text = "全不选"
        Else
            For i = 0 To ListView21.Items.Count - 1
                ListView21.Items(i).Checked = False
            Next
            Button56.Text = "全选"
        End If
    End Sub
    ''' <summary>
    ''' Deletes the checked history rows from the ranks table and from the list. It runs only if at
    ''' least one row is checked and the user confirms.
    ''' </summary>
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        On Error Resume Next
        Dim cmd As OleDbCommand
        Dim i As Integer
        Dim tmpstr As String = ""
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        cmd = New OleDbCommand
        cmd.Connection = myConn
        Dim f As Boolean
        For i = 0 To ListView21.Items.Count - 1
            If ListView21.Items(i).Checked Then
                f = True
                Exit For
            End If
        Next
        If Not f Then
            MsgBox("必须选中一个历史记录！", MsgBoxStyle.Information, "提示")
        Else
            If MsgBox("确实要删除选中的历史记录吗？", MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
L1:
            For i = 0 To ListView21.Items.Count - 1
                If ListView21.Items(i).Checked Then
                    ' The id comes from the item's Tag, which was set from field 0 when the row
                    ' was listed. CInt turns it into an integer before it is added to the SQL
                    ' text.
                    tmpstr = "delete * from ranks where id = " & CInt(ListView21.Items(i).Tag)
                    cmd.CommandText = tmpstr
                    cmd.ExecuteNonQuery()
                    ' Each row is deleted from the table before its item is removed, and DoEvents
                    ' lets the form repaint between deletions.
                    ListView21.Items.Remove(ListView21.Items(i))
                    Application.DoEvents()
                    ' Removing an item shifts later indices down, and the For bound was fixed when
                    ' the loop began, so after each delete the scan restarts from index 0. With
                    ' three checked rows this makes four passes, and the last pass finds nothing
                    ' and falls through.
                    GoTo L1
                End If
            Next
        End If
        cmd.Dispose()
        cmd = Nothing
    End Sub

    ''' <summary>
    ''' Removes every checked entry from ListView8. Only the list changes; no table row is touched.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        On Error Resume Next
        Dim i As Integer = 0
L0:
        ' A Dim with no initializer is not reset when GoTo jumps back to L0. Once kws is True it
        ' stays True, so the "choose a keyword" message appears only when nothing was checked on
        ' the first pass.
        Dim kws As Boolean
        For i = 0 To ListView8.Items.Count - 1
            If ListView8.Items(i).Checked = True Then
                kws = True
                Exit For
            End If
        Next
        If kws Then
            For i = 0 To ListView8.Items.Count - 1
                If ListView8.Items(i).Checked = True Then
                    ListView8.Items.Remove(ListView8.Items(i))
                    ' The scan restarts after each removal because later items have moved down one
                    ' index and the loop bound is stale.
                    GoTo L0
                End If
            Next
        Else
            MsgBox("请选择你要删除的关键词", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Calls showjzd only when ListView14 holds at least one entry.
    ''' </summary>
    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        If ListView14.Items.Count > 0 Then
            Call showjzd()
        End If
    End Sub

    ''' <summary>
    ''' Checks or unchecks all of ListView8, using the button caption as the toggle state, in the
    ''' same way as the history-row button.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        Dim i As Integer
        If Button26.Text = "全选" Then
            For i = 0 To ListView8.Items.Count - 1
                ListView8.Items(i).Checked = True
            Next
            Button26.Text = "全不选"
        Else
            For i = 0 To ListView8.Items.Count - 1
                ListView8.Items(i).Checked = False
            Next
            Button26.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' The same caption-driven check-all toggle, applied to ListView14.
    ''' </summary>
    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        Dim i As Integer
        If Button32.Text = "全选" Then
            For i = 0 To ListView14.Items.Count - 1
                ListView14.Items(i).Checked = True
            Next
            Button32.Text = "全不选"
        Else
            For i = 0 To ListView14.Items.Count - 1
                ListView14.Items(i).Checked = False
            Next
            Button32.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Removes checked entries from ListView14 only. It restarts its scan after each removal, and
    ''' its kws flag keeps its value across the jump, just as in the ListView8 remover.
    ''' </summary>
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        On Error Resume Next
        Dim i As Integer = 0
L0:
        Dim kws As Boolean
        For i = 0 To ListView14.Items.Count - 1
            If ListView14.Items(i).Checked = True Then
                kws = True
                Exit For
            End If
        Next
        If kws Then
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items(i).Checked = True Then
                    ListView14.Items.Remove(ListView14.Items(i))
                    GoTo L0
                End If
            Next
        Else
            MsgBox("请选择你要删除的关键词", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' The list fills the tab minus fixed margins, and the controls under it follow its height. For
    ''' a 600 by 400 tab, the list is 570 by 240, the three buttons move to Top 310, the picture to
    ''' 315 and the label to 317.
    ''' </summary>
    Private Sub TabPage10_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage10.Resize
        ListView19.Width = TabPage10.Width - 30
        ListView19.Height = TabPage10.Height - 160
        Button47.Top = ListView19.Height + 70
        Button48.Top = ListView19.Height + 70
        Button49.Top = ListView19.Height + 70
        PictureBox4.Top = ListView19.Height + 75
        Label60.Top = ListView19.Height + 77
    End Sub

    ''' <summary>
    ''' Heights cascade from the tab: group box, then tree, then the controls below the tree. For a
    ''' tab 800 wide and 500 high, the group box is 410 high and the tree 310, the checkbox sits at
    ''' 350 and Button50 at 375, ListView20 is 560 by 380, and the three buttons go to Top 410.
    ''' </summary>
    Private Sub TabPage11_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage11.Resize
        GroupBox16.Height = TabPage11.Height - 90
        TreeView3.Height = GroupBox16.Height - 100
        CheckBox19.Top = TreeView3.Height + 40
        Button50.Top = TreeView3.Height + 65
        ListView20.Height = TabPage11.Height - 120
        ListView20.Width = TabPage11.Width - 240
        Button59.Top = ListView20.Height + 30
        Button60.Top = ListView20.Height + 30
        Button61.Top = ListView20.Height + 30
    End Sub
End Class
End Namespace
