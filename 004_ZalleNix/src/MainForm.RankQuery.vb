' Runs keyword-rank queries and keeps the two list views that feed them in step with the kws
' table. The button handler pairs each checked URL in ListView15 with each checked keyword in
' ListView16. For every engine named in the BaseKws engine list, it asks one shared
' KeyRank.KwsRank instance for the rank, shows the result in ListView18, and inserts or updates
' one ranks row per engine, keyword, URL and day. The label-edit handlers write a renamed item
' back to kws, either to that item's own txt or, as a '#'-joined list, to another row's subtxt.
' The ItemCheck and SelectedIndexChanged handlers make a list single-choice while its radio button
' is on, store the chosen row id in wz_index or kw_index, and share the ItemClick_doing flag so
' that check changes made by code are ignored.
Imports System.Data.OleDb
Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True by both SelectedIndexChanged handlers while they rewrite every item's Checked
    ''' and Selected state; both ItemCheck handlers return at once while it is True, so those check
    ''' changes do not select items again.
    ''' </summary>
    Private ItemClick_doing As Boolean                                  '避免重复处理listview点击次数带来的错误

    ''' <summary>
    ''' For each checked URL and checked keyword pair, adds a header row to ListView18, then one row
    ''' per engine in the engine list, each followed by an insert-or-update in ranks. One KwsRank
    ''' instance and one command object serve every engine, so each case resets Keyword, Url and
    ''' Maxnum and clears parameters before reuse.
    ''' </summary>
    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click

        ' With On Error Resume Next a failing statement is skipped and the loops carry on, so a
        ' failed query or database call leaves that row incomplete instead of stopping the run,
        ' and the button is still re-enabled at the end.
        On Error Resume Next
        '-----检查数据库的连接-----------
        If (BaseFun.myConn.State = ConnectionState.Closed) Then             '如果数据库没有连接
            BaseFun.myConn.Open()                                           '打开与access数据库的连接
        End If
        '-----------------------------
        Dim u, x As Integer
        Dim xurl As String
        Dim sql1 As String
        Dim mycmd As New OleDb.OleDbCommand()
        mycmd.Connection = BaseFun.myConn
        Dim rs As OleDb.OleDbDataReader
        Dim day As String
        Dim mycls As New KeyRank.KwsRank
        Dim newItem As ListViewItem
        Dim keyranks, keyrank As String
        Dim s_arr As Object
        Dim i As Integer
        Dim ranks, str As String
        Dim rankstr As String
        ' A result of -1 from BaseKws.CheckSave ends the handler before the results list is
        ' cleared or the button is disabled.
        i = BaseKws.CheckSave()
        If i = -1 Then
            Exit Sub
        End If
        '----------------------------
        Me.ListView18.Items.Clear()
        ' Kept disabled for the whole run so that clicks processed during Application.DoEvents
        ' cannot start a second run inside this one.
        Me.Button45.Enabled = False
        For i = 0 To Me.ListView15.Items.Count - 1
            If Me.ListView15.Items.Item(i).Checked = True Then
                xurl = Trim(Me.ListView15.Items.Item(i).Text)
                For x = 0 To Me.ListView16.Items.Count - 1
                    If Me.ListView16.Items.Item(x).Checked = True Then
                        str = Trim(Me.ListView16.Items.Item(x).Text)
                        keyranks = BaseKws.keyrank_GetSes
                        ' Drops the first character of the engine list before splitting on commas;
                        ' a list held as ',百度,谷歌' becomes '百度,谷歌' and yields two engine names.
                        keyranks = Trim(Microsoft.VisualBasic.Right(keyranks, Microsoft.VisualBasic.Len(keyranks) - 1))
                        ' Header row: URL as text, then keyword and today's date as sub-items; the
                        ' engine rows after it hold the engine name, rank and rank text.
                        Me.ListView18.Items.Add(xurl)
                        Me.ListView18.Items.Item(Me.ListView18.Items.Count - 1).SubItems.Add(str)
                        Me.ListView18.Items.Item(Me.ListView18.Items.Count - 1).SubItems.Add(Date.Today())
                        s_arr = Split(keyranks, ",")
                        ' A name that matches no Case is skipped without a row, so an engine runs
                        ' only if its exact Chinese name is in the list.
                        For u = 0 To UBound(s_arr)
                            keyrank = s_arr(u)
                            Select Case keyrank
                                Case "百度"
                                    mycls.Keyword = str
                                    mycls.Url = xurl
                                    ' Baidu gets the combo value as is, while every other engine
                                    ' gets a tenth of it; with the combo at 50, Baidu's Maxnum is
                                    ' 50 and each other engine's is 5.
                                    mycls.Maxnum = Me.ComboBox8.Text
                                    newItem = Me.ListView18.Items.Add("百度", "baidu")
                                    ' Baidu alone also receives CheckBox18. ranks is a string; the
                                    ' comparison with 0 below is numeric, so a rank of 0 becomes
                                    ' the text "not in the top N" with N taken from the combo, and
                                    ' any other rank shows the engine's URL string.
                                    ranks = mycls.GetBaiduRank(0, 0, Me.CheckBox17.Checked, Me.CheckBox18.Checked)
                                    ' Lets the form repaint and handle messages between queries,
                                    ' since the whole run is on the UI thread.
                                    Application.DoEvents()
                                    If ranks = 0 Then
                                        rankstr = "不在前" & Me.ComboBox8.Text & "名"
                                    Else
                                        rankstr = mycls.BaiduUrlStr
                                    End If
                                    newItem.SubItems.Add(ranks)
                                    newItem.SubItems.Add(rankstr)
                                    ' The item's Tag keeps the engine's detail string for this
                                    ' query.
                                    newItem.Tag = mycls.Baidustr
                                    ' Only Baidu, Google and Sogou pause after a query; Sogou
                                    ' reuses the Google delay, and Yahoo, SoSo, Youdao and Bing
                                    ' run back to back.
                                    Call BaseKws.DelayBaidu()
                                    '--------------------------------------------
                                    day = Replace(Date.Today, "/", "-")                           '将时间格式化
                                    ' Finds today's row for this engine, keyword and URL, so a
                                    ' repeat run on the same day updates it instead of adding
                                    ' another.
                                    sql1 = "select id from ranks where kws = ? and urls = ? and se = '百度' and addtime = '" & day & "'" '查找相同时间是否有数据
                                    mycmd.CommandText = sql1
                                    ' OleDb binds ? placeholders by position, not by parameter
                                    ' name, so parameters must be added in the order the ? marks
                                    ' appear in the text.
                                    mycmd.Parameters.Clear()
                                    mycmd.Parameters.AddWithValue("@kws", str)
                                    mycmd.Parameters.AddWithValue("@urls", xurl)
                                    rs = mycmd.ExecuteReader()
                                    If rs.HasRows = False Then                          '如果没有记录，就插入
                                        ' The insert's placeholders are kws, urls and rankstr in
                                        ' that order, so the two parameters already on the command
                                        ' are kept and rankstr is appended third; rank and day are
                                        ' built into the text.
                                        sql1 = "insert into ranks (se,kws,urls,rank,rankstr,addtime) values ('百度',?,?,'" & ranks & "',?,'" & day & "')"
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    Else
                                        ' Only the first matching row's id is read; if the day
                                        ' already has several rows for this engine, keyword and
                                        ' URL, only that one is updated.
                                        rs.Read()                                                       '如果有相同日期记录，就更新
                                        sql1 = "update ranks set rank = " & ranks & ",rankstr = ? where id = " & rs(0)
                                        ' The update has a single ? for rankstr, so kws and urls
                                        ' are removed first; otherwise kws would bind to rankstr.
                                        mycmd.Parameters.Clear()
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    End If
                                    ' The reader must be closed before ExecuteNonQuery runs on the
                                    ' same connection; rs(0) has already been taken into the
                                    ' update text.
                                    rs.Close()                                              '关闭SQL和数据库的链接
                                    mycmd.CommandText = sql1                                '将sql语句，传递到数据库语句
                                    mycmd.ExecuteNonQuery()                                 '执行数据库更新语句
                                Case "谷歌"
                                    mycls.Keyword = str
                                    mycls.Url = xurl
                                    ' CInt fails on non-numeric combo text, and under On Error
                                    ' Resume Next the whole assignment is skipped, leaving Maxnum
                                    ' as the previous engine set it.
                                    mycls.Maxnum = CInt(Me.ComboBox8.Text) / 10
                                    newItem = Me.ListView18.Items.Add("谷歌", "google")
                                    ' Google and the engines after it pass only CheckBox17.
                                    ranks = mycls.GetGoogleRank(0, 0, Me.CheckBox17.Checked)
                                    Application.DoEvents()
                                    If ranks = 0 Then
                                        rankstr = "不在前" & Me.ComboBox8.Text & "名"
                                    Else
                                        rankstr = mycls.GoogleUrlStr
                                    End If
                                    newItem.SubItems.Add(ranks)
                                    newItem.SubItems.Add(rankstr)
                                    newItem.Tag = mycls.Googlestr
                                    ' Google pauses through BaseKws.DelayGoogle before its ranks
                                    ' row is written.
                                    Call BaseKws.DelayGoogle()
                                    '-------------------------
                                    day = Replace(Date.Today, "/", "-")
                                    sql1 = "select id from ranks where kws = ? and urls = ? and se = '谷歌' and addtime = '" & day & "'"
                                    mycmd.CommandText = sql1
                                    mycmd.Parameters.Clear()
                                    mycmd.Parameters.AddWithValue("@kws", str)
                                    mycmd.Parameters.AddWithValue("@urls", xurl)
                                    rs = mycmd.ExecuteReader()
                                    If rs.HasRows = False Then
                                        ' Same insert layout as Baidu, with the engine name fixed
                                        ' in the text and kws, urls and rankstr bound by position.
                                        sql1 = "insert into ranks (se,kws,urls,rank,rankstr,addtime) values ('谷歌',?,?,'" & ranks & "',?,'" & day & "')"
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    Else
                                        rs.Read()
                                        sql1 = "update ranks set rank = " & ranks & ",rankstr = ? where id = " & rs(0)
                                        mycmd.Parameters.Clear()
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    End If
                                    rs.Close()
                                    mycmd.CommandText = sql1
                                    mycmd.ExecuteNonQuery()
                                ' Yahoo follows the same steps as Google but has no delay after
                                ' the query.
                                Case "雅虎"
                                    mycls.Keyword = str
                                    mycls.Url = xurl
                                    mycls.Maxnum = CInt(Me.ComboBox8.Text) / 10
                                    newItem = Me.ListView18.Items.Add("雅虎", "yahoo")
                                    ranks = mycls.GetYahooRank(0, 0, Me.CheckBox17.Checked)
                                    Application.DoEvents()
                                    If ranks = 0 Then
                                        rankstr = "不在前" & Me.ComboBox8.Text & "名"
                                    Else
                                        rankstr = mycls.YahooUrlStr
                                    End If
                                    newItem.SubItems.Add(ranks)
                                    newItem.SubItems.Add(rankstr)
                                    newItem.Tag = mycls.Yahoostr
                                    day = Replace(Date.Today, "/", "-")
                                    sql1 = "select id from ranks where kws = ? and urls = ? and se = '雅虎' and addtime = '" & day & "'"
                                    mycmd.CommandText = sql1
                                    mycmd.Parameters.Clear()
                                    mycmd.Parameters.AddWithValue("@kws", str)
                                    mycmd.Parameters.AddWithValue("@urls", xurl)
                                    rs = mycmd.ExecuteReader()
                                    If rs.HasRows = False Then
                                        ' The insert reuses the kws and urls parameters added for
                                        ' the lookup and appends rankstr as the third.
                                        sql1 = "insert into ranks (se,kws,urls,rank,rankstr,addtime) values ('雅虎',?,?,'" & ranks & "',?,'" & day & "')"
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    Else
                                        rs.Read()
                                        sql1 = "update ranks set rank = " & ranks & ",rankstr = ? where id = " & rs(0)
                                        mycmd.Parameters.Clear()
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    End If
                                    rs.Close()
                                    mycmd.CommandText = sql1
                                    mycmd.ExecuteNonQuery()
                                ' Sogou uses image key "sogou" and shares the Google delay.
                                Case "搜狗"
                                    mycls.Keyword = str
                                    mycls.Url = xurl
                                    mycls.Maxnum = CInt(Me.ComboBox8.Text) / 10
                                    newItem = Me.ListView18.Items.Add("搜狗", "sogou")
                                    ranks = mycls.GetSogouRank(0, 0, Me.CheckBox17.Checked)
                                    Application.DoEvents()
                                    If ranks = 0 Then
                                        rankstr = "不在前" & Me.ComboBox8.Text & "名"
                                    Else
                                        rankstr = mycls.SogouUrlStr
                                    End If
                                    newItem.SubItems.Add(ranks)
                                    newItem.SubItems.Add(rankstr)
                                    newItem.Tag = mycls.Sogoustr
                                    ' Same pause routine as the Google case.
                                    Call BaseKws.DelayGoogle()
                                    '------------------
                                    day = Replace(Date.Today, "/", "-")
                                    sql1 = "select id from ranks where kws = ? and urls = ? and se = '搜狗' and addtime = '" & day & "'"
                                    mycmd.CommandText = sql1
                                    mycmd.Parameters.Clear()
                                    mycmd.Parameters.AddWithValue("@kws", str)
                                    mycmd.Parameters.AddWithValue("@urls", xurl)
                                    rs = mycmd.ExecuteReader()
                                    If rs.HasRows = False Then
                                        sql1 = "insert into ranks (se,kws,urls,rank,rankstr,addtime) values ('搜狗',?,?,'" & ranks & "',?,'" & day & "')"
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    Else
                                        rs.Read()
                                        sql1 = "update ranks set rank = " & ranks & ",rankstr = ? where id = " & rs(0)
                                        mycmd.Parameters.Clear()
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    End If
                                    rs.Close()
                                    mycmd.CommandText = sql1
                                    mycmd.ExecuteNonQuery()
                                ' SoSo, Youdao and Bing repeat the Yahoo steps with their own rank
                                ' methods, URL strings and detail strings, and no delay.
                                Case "搜搜"
                                    mycls.Keyword = str
                                    mycls.Url = xurl
                                    mycls.Maxnum = CInt(Me.ComboBox8.Text) / 10
                                    newItem = Me.ListView18.Items.Add("搜搜", "soso")
                                    ranks = mycls.GetSoSoRank(0, 0, Me.CheckBox17.Checked)
                                    Application.DoEvents()
                                    If ranks = 0 Then
                                        rankstr = "不在前" & Me.ComboBox8.Text & "名"
                                    Else
                                        rankstr = mycls.SoSoUrlStr
                                    End If
                                    newItem.SubItems.Add(ranks)
                                    newItem.SubItems.Add(rankstr)
                                    newItem.Tag = mycls.SoSostr
                                    '------------------
                                    day = Replace(Date.Today, "/", "-")
                                    sql1 = "select id from ranks where kws = ? and urls = ? and se = '搜搜' and addtime = '" & day & "'"
                                    mycmd.CommandText = sql1
                                    mycmd.Parameters.Clear()
                                    mycmd.Parameters.AddWithValue("@kws", str)
                                    mycmd.Parameters.AddWithValue("@urls", xurl)
                                    rs = mycmd.ExecuteReader()
                                    If rs.HasRows = False Then
                                        sql1 = "insert into ranks (se,kws,urls,rank,rankstr,addtime) values ('搜搜',?,?,'" & ranks & "',?,'" & day & "')"
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    Else
                                        rs.Read()
                                        sql1 = "update ranks set rank = " & ranks & ",rankstr = ? where id = " & rs(0)
                                        mycmd.Parameters.Clear()
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    End If
                                    ' Closed before the command is reused for the write.
                                    rs.Close()
                                    mycmd.CommandText = sql1
                                    mycmd.ExecuteNonQuery()
                                ' Youdao case, image key "youdao".
                                Case "有道"
                                    mycls.Keyword = str
                                    mycls.Url = xurl
                                    mycls.Maxnum = CInt(Me.ComboBox8.Text) / 10
                                    newItem = Me.ListView18.Items.Add("有道", "youdao")
                                    ranks = mycls.GetYoudaoRank(0, 0, Me.CheckBox17.Checked)
                                    Application.DoEvents()
                                    If ranks = 0 Then
                                        rankstr = "不在前" & Me.ComboBox8.Text & "名"
                                    Else
                                        rankstr = mycls.YoudaoUrlStr
                                    End If
                                    newItem.SubItems.Add(ranks)
                                    newItem.SubItems.Add(rankstr)
                                    newItem.Tag = mycls.Youdaostr
                                    '------------------
                                    day = Replace(Date.Today, "/", "-")
                                    sql1 = "select id from ranks where kws = ? and urls = ? and se = '有道' and addtime = '" & day & "'"
                                    mycmd.CommandText = sql1
                                    mycmd.Parameters.Clear()
                                    mycmd.Parameters.AddWithValue("@kws", str)
                                    mycmd.Parameters.AddWithValue("@urls", xurl)
                                    rs = mycmd.ExecuteReader()
                                    If rs.HasRows = False Then
                                        sql1 = "insert into ranks (se,kws,urls,rank,rankstr,addtime) values ('有道',?,?,'" & ranks & "',?,'" & day & "')"
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    Else
                                        rs.Read()
                                        sql1 = "update ranks set rank = " & ranks & ",rankstr = ? where id = " & rs(0)
                                        mycmd.Parameters.Clear()
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    End If
                                    rs.Close()
                                    mycmd.CommandText = sql1
                                    mycmd.ExecuteNonQuery()
                                ' Bing case, listed under the name 必应 with image key "live".
                                Case "必应"
                                    mycls.Keyword = str
                                    mycls.Url = xurl
                                    mycls.Maxnum = CInt(Me.ComboBox8.Text) / 10
                                    newItem = Me.ListView18.Items.Add("必应", "live")
                                    ranks = mycls.GetBingRank(0, 0, Me.CheckBox17.Checked)
                                    Application.DoEvents()
                                    If ranks = 0 Then
                                        rankstr = "不在前" & Me.ComboBox8.Text & "名"
                                    Else
                                        rankstr = mycls.BingUrlStr
                                    End If
                                    newItem.SubItems.Add(ranks)
                                    newItem.SubItems.Add(rankstr)
                                    newItem.Tag = mycls.Bingstr
                                    '------------------
                                    day = Replace(Date.Today, "/", "-")
                                    sql1 = "select id from ranks where kws = ? and urls = ? and se = '必应' and addtime = '" & day & "'"
                                    mycmd.CommandText = sql1
                                    mycmd.Parameters.Clear()
                                    mycmd.Parameters.AddWithValue("@kws", str)
                                    mycmd.Parameters.AddWithValue("@urls", xurl)
                                    rs = mycmd.ExecuteReader()
                                    If rs.HasRows = False Then
                                        sql1 = "insert into ranks (se,kws,urls,rank,rankstr,addtime) values ('必应',?,?,'" & ranks & "',?,'" & day & "')"
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    Else
                                        rs.Read()
                                        ' Bing's row id comes from the lookup above and is built
                                        ' into the update text.
                                        sql1 = "update ranks set rank = " & ranks & ",rankstr = ? where id = " & rs(0)
                                        mycmd.Parameters.Clear()
                                        mycmd.Parameters.AddWithValue("@rankstr", rankstr)
                                    End If
                                    rs.Close()
                                    mycmd.CommandText = sql1
                                    mycmd.ExecuteNonQuery()
                            End Select
                        Next
                    End If
                Next
            End If
        Next
        ' Runs after every pair is done, even if earlier statements failed, followed by
        ' re-enabling the button.
        Call InitKeyRank()
        Me.Button45.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes an edited ListView15 label to kws: in RadioButton1 mode to the edited item's own txt,
    ''' otherwise to the subtxt of the row whose id is kw_index.
    ''' </summary>
    Private Sub ListView15_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles ListView15.AfterLabelEdit
        On Error Resume Next
        ' e.Label is Nothing when the user cancels the edit or leaves the text unchanged, so
        ' nothing is written.
        If e.Label = Nothing Then
            Exit Sub
        End If
        Dim sql As String
        Dim mycmd As OleDbCommand
        Dim mytexts As String
        mytexts = ""
        If (BaseFun.myConn.State = ConnectionState.Closed) Then         '如果数据库没有连接
            BaseFun.myConn.Open()                                       '打开与access数据库的连接
        End If
        mycmd = New OleDbCommand()
        mycmd.Connection = BaseFun.myConn
        Dim n, i As Integer
        ' RadioButton1 selects the mode in which each item is its own kws row.
        If Me.RadioButton1.Checked = True Then
            For n = 0 To Me.ListView15.Items.Count - 1
                If n = e.Item Then
                    sql = "update kws set txt = ? where id = " & Me.ListView15.Items.Item(n).Tag
                    mycmd.CommandText = sql
                    ' The command is new, so this is its only parameter and it fills the single ?
                    ' mark.
                    mycmd.Parameters.AddWithValue("@txt", e.Label.Trim())
                    mycmd.ExecuteNonQuery()
                    ' Only the edited item is renamed. Its Tag holds the kws row id.
                    Exit Sub
                End If
            Next
        Else
            ' kw_index is set by ListView16's selection handler; 0 means no row has been chosen
            ' there yet, so there is no subtxt to write.
            If kw_index = 0 Then
                MsgBox("请选择一个关键词！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' The event fires before the new text is applied, so the item still shows its old text
            ' and every selected item is given e.Label instead; items a, b, c with b selected and
            ' renamed to x give 'a#x#c'.
            For i = 0 To ListView15.Items.Count - 1
                If mytexts = "" Then
                    If Me.ListView15.Items.Item(i).Selected Then
                        mytexts = e.Label.Trim()
                    Else
                        mytexts = Me.ListView15.Items.Item(i).Text.Trim
                    End If
                Else
                    If Me.ListView15.Items.Item(i).Selected Then
                        mytexts = mytexts & "#" & e.Label.Trim()
                    Else
                        mytexts = mytexts & "#" & Me.ListView15.Items.Item(i).Text.Trim
                    End If
                End If
            Next
            ' The whole joined list replaces subtxt in one update, so the order in the view
            ' becomes the stored order.
            sql = "update kws set subtxt = ? where id = " & kw_index
            mycmd.CommandText = sql
            mycmd.Parameters.AddWithValue("@subtxt", mytexts)
            mycmd.ExecuteNonQuery()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the ListView15 handler with RadioButton2 and wz_index.
    ''' </summary>
    Private Sub ListView16_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles ListView16.AfterLabelEdit
        On Error Resume Next
        If e.Label = Nothing Then
            Exit Sub
        End If
        Dim sql As String
        Dim mycmd As OleDbCommand
        Dim mytexts As String
        mytexts = ""
        If (BaseFun.myConn.State = ConnectionState.Closed) Then             '如果数据库没有连接
            BaseFun.myConn.Open()                                           '打开与access数据库的连接
        End If
        mycmd = New OleDbCommand()
        mycmd.Connection = BaseFun.myConn
        Dim n, i As Integer
        ' In RadioButton2 mode each ListView16 item is its own kws row and its Tag holds that
        ' row's id.
        If Me.RadioButton2.Checked = True Then
            For n = 0 To Me.ListView16.Items.Count - 1
                If n = e.Item Then
                    sql = "update kws set txt = ? where id = " & Me.ListView16.Items.Item(n).Tag
                    mycmd.CommandText = sql
                    mycmd.Parameters.AddWithValue("@txt", e.Label.Trim())
                    mycmd.ExecuteNonQuery()
                    Exit Sub
                End If
            Next
        Else
            ' wz_index is set by ListView15's selection handler; 0 means none chosen.
            If wz_index = 0 Then
                MsgBox("请选择一个网站！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' Builds the '#'-joined list of every item, putting e.Label in place of the old text
            ' of each selected item.
            For i = 0 To ListView16.Items.Count - 1
                If mytexts = "" Then
                    If Me.ListView16.Items.Item(i).Selected Then
                        mytexts = e.Label.Trim()
                    Else
                        mytexts = Me.ListView16.Items.Item(i).Text.Trim
                    End If
                Else
                    If Me.ListView16.Items.Item(i).Selected Then
                        mytexts = mytexts & "#" & e.Label.Trim()
                    Else
                        mytexts = mytexts & "#" & Me.ListView16.Items.Item(i).Text.Trim
                    End If
                End If
            Next
            ' Stores the rebuilt list in the subtxt of the row chosen in ListView15.
            sql = "update kws set subtxt = ? where id = " & wz_index
            mycmd.CommandText = sql
            mycmd.Parameters.AddWithValue("@subtxt", mytexts)
            mycmd.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' In RadioButton1 mode a check change made by the user also selects the item, which passes
    ''' control to SelectedIndexChanged.
    ''' </summary>
    Private Sub ListView15_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView15.ItemCheck
        ' Skipped while a selection handler or the select-all flag is changing checks, so
        ' code-driven changes do not cause further selecting.
        If ItemClick_doing = True Or ItemSelectAll_doing = True Then
            Exit Sub
        End If
        If Me.RadioButton1.Checked = True Then
            Me.ListView15.Items.Item(e.Index).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' The same rule for ListView16 under RadioButton2.
    ''' </summary>
    Private Sub ListView16_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView16.ItemCheck
        If ItemClick_doing = True Or ItemSelectAll_doing = True Then
            Exit Sub
        End If
        If Me.RadioButton2.Checked = True Then
            Me.ListView16.Items.Item(e.Index).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' In RadioButton1 mode keeps exactly one item checked: it unchecks and deselects everything,
    ''' then checks only the item found first in SelectedItems.
    ''' </summary>
    Private Sub ListView15_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView15.SelectedIndexChanged
        On Error Resume Next
        ' A select-all in progress changes many items at once, so this handler does nothing until
        ' it ends.
        If ItemSelectAll_doing = True Then
            Exit Sub
        End If
        If Me.ListView15.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        If Me.RadioButton1.Checked = True Then
            ' Raised before the loop so that the Checked changes below are ignored by
            ' ListView15_ItemCheck.
            ItemClick_doing = True
            Dim SelectIndex As Integer
            Dim n As Integer
            ' The index is saved before the loop because the loop clears the selection that
            ' SelectedItems reads from.
            SelectIndex = Me.ListView15.SelectedItems.Item(0).Index
            For n = 0 To Me.ListView15.Items.Count - 1
                Me.ListView15.Items(n).Checked = False
                Me.ListView15.Items(n).Selected = False
            Next

            Me.ListView15.Items.Item(SelectIndex).Checked = True
            ' The chosen row id becomes wz_index, the row that ListView16's list-mode edits write
            ' to, and is passed to BaseKws.chgkws.
            wz_index = Me.ListView15.Items.Item(SelectIndex).Tag
            Call BaseKws.chgkws(wz_index)
            ' Also reached if chgkws fails, because On Error Resume Next moves to the next
            ' statement, so the flag is not left set.
            ItemClick_doing = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the ListView15 handler for RadioButton2; here the Tag goes to kw_index and
    ''' BaseKws.chgwzs.
    ''' </summary>
    Private Sub ListView16_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView16.SelectedIndexChanged
        On Error Resume Next
        If ItemSelectAll_doing = True Then
            Exit Sub
        End If
        If Me.ListView16.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        If Me.RadioButton2.Checked = True Then
            ItemClick_doing = True
            Dim SelectIndex As Integer
            Dim n As Integer
            SelectIndex = Me.ListView16.SelectedItems.Item(0).Index
            For n = 0 To Me.ListView16.Items.Count - 1
                Me.ListView16.Items(n).Checked = False
                Me.ListView16.Items(n).Selected = False
            Next

            Me.ListView16.Items.Item(SelectIndex).Checked = True
            ' kw_index is then the row whose subtxt ListView15's list-mode edits rewrite.
            kw_index = Me.ListView16.Items.Item(SelectIndex).Tag
            Call BaseKws.chgwzs(kw_index)
            ItemClick_doing = False
        End If
    End Sub

End Class
End Namespace
