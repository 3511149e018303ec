' Shared helpers for a keyword-mining tool's forms. They filter candidate keywords against include
' and exclude lists, save and reload rows of the keywords table over the shared OleDb connection
' myConn, and fetch index figures over HTTP with enforced gaps between requests. They also filter,
' score and export ListView contents. The module fields carry state across calls: timestamps for
' the delays, the isdoing run flag, and the cookie container and key passed to each GetIndex call.
' Duibi, RefreshDb and UpdateDb read isdoing on every row and call DoEvents, so the form stays
' live and clearing isdoing pauses them; ListView22 and ListView23 are filled with the same rows,
' and ResetListview22 rebuilds 22 from 23 to undo a sort.
Imports System.Web
Imports System.Reflection
Imports System.Text
Namespace ZalleNix
Module BaseKws
    ''' <summary>
    ''' Time of the last request, as text from Now(). Empty means no request yet, so the first
    ''' DelayBaidu or DelayGoogle call only records the time. Stored as a string, the value keeps
    ''' whole seconds only.
    ''' </summary>
    Public lastbaidus, lastgoogles As String
    ''' <summary>
    ''' aa, bb and cc receive status texts from savestate, at indexes 0 to 2, for n = 0, 1 and 2.
    ''' keystr goes into every getindex.GetData call, and UpdateDb replaces it with getindex.RndKey
    ''' after each one.
    ''' </summary>
    Public aa(3), bb(3), cc(33), oldkw(3), keystr As String
    ''' <summary>
    ''' Index 3 flags that ListView22 has been sorted. RefreshDb and UpdateDb rebuild ListView22
    ''' from ListView23 and clear the flag before they work on rows by index.
    ''' </summary>
    Public listviewsort(4) As Boolean
    ''' <summary>
    ''' Cookie container handed to every getindex.GetData call in this module.
    ''' </summary>
    Public cook As System.Net.CookieContainer
    ''' <summary>
    ''' Run flag for Duibi, RefreshDb and UpdateDb. Each checks it once per row; when it is False,
    ''' the method re-enables its buttons, shows the paused status and returns.
    ''' </summary>
    Public isdoing As Boolean
    '关键词过滤检测
    Public Function checkgo(ByVal kw As String, ByVal n As Integer) As Boolean
        ' Returns True only when the keyword passes both tests: gote for the include list and gots
        ' for the exclude list. n chooses where the lists come from: 0 the FrmFilter0 boxes, 1 the
        ' MainForm options, 2 the FrmFilter1 boxes. Under On Error Resume Next, a failing control
        ' read leaves the flags as they stood.
        On Error Resume Next
        Dim gote As Boolean = True
        Dim gots As Boolean = True
        ' An empty kw starts out rejected. Cases 0 and 2 overwrite gote on every path, so there an
        ' empty kw can still pass. With n outside 0 to 2, no case runs and the result is False.
        If kw = "" Then
            gote = False
        End If
        Select Case n
            Case 0
                ' Include list. ComboBox1 index 0 lets kw through when it contains any listed line
                ' (checkinkws); any other index requires all of them (checkinkws1). A disabled box
                ' lets everything through. The list text is lowercased but kw is not.
                If FrmFilter0.TextBox1.Enabled = True Then
                    If FrmFilter0.ComboBox1.SelectedIndex = 0 Then
                        If checkinkws(FrmFilter0.TextBox1.Text.Trim.ToLower, kw) Then
                            gote = True
                        Else
                            gote = False
                        End If
                    Else
                        If checkinkws1(FrmFilter0.TextBox1.Text.Trim.ToLower, kw) Then
                            gote = True
                        Else
                            gote = False
                        End If
                    End If
                Else
                    gote = True
                End If
                ' Exclude list, the mirror of the include test: a match sets gots False. With
                ' ComboBox2 index 0, one listed term in kw is enough to drop it; with another
                ' index, kw is dropped only when it contains every term.
                If FrmFilter0.TextBox2.Enabled = True Then
                    If FrmFilter0.ComboBox2.SelectedIndex = 0 Then
                        If checkinkws(FrmFilter0.TextBox2.Text.Trim.ToLower, kw) Then
                            gots = False
                        Else
                            gots = True
                        End If
                    Else
                        If checkinkws1(FrmFilter0.TextBox2.Text.Trim.ToLower, kw) Then
                            gots = False
                        Else
                            gots = True
                        End If
                    End If
                Else
                    gots = True
                End If
            Case 1
                ' Case 1 applies only the rules whose MainForm check boxes are ticked. A rule that
                ' is off leaves its flag at its starting value.
                If MainForm.CheckBox11.Checked = True Then
                    ' The seed being mined (tcheckkws) is read, not claimed. With none it is "", and
                    ' InStr with an empty search string returns 1, so the test passes.
                    If InStr(kw, MainForm.tcheckkws) <> 0 Then
                        gote = True
                    Else
                        gote = False
                    End If
                End If
                ' With CheckBox10 ticked but TextBox10 empty, nothing is excluded.
                If MainForm.CheckBox10.Checked Then
                    If MainForm.TextBox10.Text <> "" Then
                        If checkinkws(MainForm.TextBox10.Text.Trim.ToLower, kw) Then
                            gots = False
                        Else
                            gots = True
                        End If
                    Else
                        gots = True
                    End If
                End If
            Case 2
                ' Same include and exclude logic as case 0, read from the FrmFilter1 boxes.
                If FrmFilter1.TextBox1.Enabled = True Then
                    If FrmFilter1.ComboBox1.SelectedIndex = 0 Then
                        If checkinkws(FrmFilter1.TextBox1.Text.Trim.ToLower, kw) Then
                            gote = True
                        Else
                            gote = False
                        End If
                    Else
                        If checkinkws1(FrmFilter1.TextBox1.Text.Trim.ToLower, kw) Then
                            gote = True
                        Else
                            gote = False
                        End If
                    End If
                Else
                    gote = True
                End If
                If FrmFilter1.TextBox2.Enabled = True Then
                    If FrmFilter1.ComboBox2.SelectedIndex = 0 Then
                        If checkinkws(FrmFilter1.TextBox2.Text.Trim.ToLower, kw) Then
                            gots = False
                        Else
                            gots = True
                        End If
                    Else
                        If checkinkws1(FrmFilter1.TextBox2.Text.Trim.ToLower, kw) Then
                            gots = False
                        Else
                            gots = True
                        End If
                    End If
                Else
                    gots = True
                End If
        End Select
        ' Example with n = 0, include list "seo" (any) and exclude list "free" (any). "seo tools"
        ' gives gote True and gots True, so True. "free seo tools" sets gots False, so False. "web
        ' tools" fails the include test.
        If gote = True And gots = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True when str2 contains any non-empty line of str1. Lines end in CR LF or LF and blank lines are
    ''' skipped, so an empty list gives False. Example: "seo", "", "baidu" against "baidu tools"
    ''' gives True.
    ''' </summary>
    Public Function checkinkws(ByVal str1 As String, ByVal str2 As String) As Boolean
        Dim arr As Object
        Dim i As Integer
        arr = Split(str1.Replace(vbCrLf, vbLf), vbLf)
        checkinkws = False
        For i = 0 To UBound(arr)
            ' Blank lines must be skipped. InStr with an empty search string returns 1 for any
            ' non-empty str2, so one blank line would match everything.
            If arr(i) <> "" Then
                If InStr(str2, arr(i)) > 0 Then
                    checkinkws = True
                    Exit For
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' True when str2 contains every non-empty line of str1, with lines split as in checkinkws; it
    ''' stops at the first missing line. An empty or all-blank list gives True. Example: "seo" and
    ''' "tools" against "seo tools online" gives True; against "seo online" it gives False.
    ''' </summary>
    Public Function checkinkws1(ByVal str1 As String, ByVal str2 As String) As Boolean
        Dim arr As Object
        Dim i As Integer
        arr = Split(str1.Replace(vbCrLf, vbLf), vbLf)
        checkinkws1 = True
        For i = 0 To UBound(arr)
            If arr(i) <> "" Then
                ' InStr returns 0 when the line is not found in str2.
                If InStr(str2, arr(i)) <= 0 Then
                    checkinkws1 = False
                    Exit For
                End If

            End If
        Next
    End Function
    ''' <summary>
    ''' Saves the last row of lstview to the keywords table. It inserts when the keyword is absent
    ''' and updates only when the stored adddate is not today, so repeat runs on the same day leave
    ''' the row as it is. n picks parentkeys: 0 uses TextBox1, 1 uses the seed being mined
    ''' (tcheckkws), 2 uses the keyword itself.
    ''' </summary>
    Public Sub checkdb(ByVal lstview As ListView, ByVal n As Integer)
        On Error Resume Next
        Dim dbstr, dbstr2 As String
        Dim index As Integer
        Dim monthrank, baiduindex As String
        Dim myCmd As OleDb.OleDbCommand
        Dim myReader As OleDb.OleDbDataReader
        ' The row saved is always the last one in the list, so callers run this right after adding
        ' a row. An empty list returns before Items(-1) would be read.
        index = lstview.Items.Count
        If index = 0 Then
            Exit Sub
        End If
        ' Column use: the item text is the keyword and SubItems(1) is the indexed count.
        ' SubItems(2) goes to the monthrank column and SubItems(3) to the dayrank column, in both
        ' the insert and the update.
        dbstr = lstview.Items(index - 1).Text
        dbstr2 = lstview.Items(index - 1).SubItems(2).Text
        monthrank = lstview.Items(index - 1).SubItems(3).Text
        baiduindex = lstview.Items(index - 1).SubItems(1).Text
        ' A non-numeric count, such as an empty cell, is stored as "-", which RefreshDb later
        ' shows as -1.
        If IsNumeric(baiduindex) Then
            baiduindex = Trim(baiduindex)
        Else
            baiduindex = "-"
        End If
        Dim keys As String = ""
        Select Case n
            Case 0
                keys = MainForm.TextBox1.Text.Trim.ToLower
            Case 1
                keys = MainForm.tcheckkws
            Case 2
                keys = dbstr
        End Select

        ' myConn is shared by the whole module and opened only when it is closed. It stays open
        ' after this call.
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim sqlstr, setsql As String
        ' OleDb binds ? markers by position, not by name. The parameters below must be added in
        ' the order of the markers; the names given to AddWithValue play no part.
        sqlstr = "select id,keys,dayrank,monthrank,baidunum,adddate from keywords where keys = ?"
        myCmd = New OleDb.OleDbCommand(sqlstr, myConn)
        myCmd.Parameters.AddWithValue("@keys", Trim(dbstr))
        myReader = myCmd.ExecuteReader
        If Not myReader.HasRows Then
            setsql = "insert into keywords (keys,parentkeys,dayrank,monthrank,baidunum,adddate) values (?,?,?,?,?,?)"
            ' The open reader has to be closed before the same connection runs another command.
            myReader.Close()
            myCmd.CommandText = setsql
            myCmd.Parameters.Clear()
            myCmd.Parameters.AddWithValue("@keys", Trim(dbstr))
            myCmd.Parameters.AddWithValue("@parentkeys", keys)
            myCmd.Parameters.AddWithValue("@dayrank", monthrank)
            myCmd.Parameters.AddWithValue("@monthrank", dbstr2)
            myCmd.Parameters.AddWithValue("@baidunum", baiduindex)
            ' Today's date is turned into text by the current culture, and every "/" becomes "-",
            ' so the stored value is dash-separated.
            myCmd.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
            myCmd.ExecuteNonQuery()
        Else
            myReader.Read()
            If DateDiff("d", myReader.Item("adddate"), Date.Today) <> 0 Then
                ' This path always takes parentkeys from TextBox1, whatever n is.
                setsql = "update keywords set parentkeys = ?,dayrank = ?,monthrank = ?,baidunum = ?,adddate = ? where keys = ?"
                myReader.Close()
                myCmd.CommandText = setsql
                ' Parameter order matches setsql: parentkeys, dayrank, monthrank, baidunum,
                ' adddate, then keys for the WHERE clause. @daynum and @monthnum are only labels.
                myCmd.Parameters.Clear()
                myCmd.Parameters.AddWithValue("@parentkeys", MainForm.TextBox1.Text.Trim.ToLower)
                myCmd.Parameters.AddWithValue("@daynum", monthrank)
                myCmd.Parameters.AddWithValue("@monthnum", dbstr2)
                myCmd.Parameters.AddWithValue("@baidunum", baiduindex)
                myCmd.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                myCmd.Parameters.AddWithValue("@keys", Trim(dbstr))
                myCmd.ExecuteNonQuery()
            End If
        End If
        myCmd.Dispose()
    End Sub
    ''' <summary>
    ''' Cuts a number written as text to at most two decimal places, without rounding, by splitting
    ''' on "." and keeping two characters of the second part. "12.3456" gives 12.34, "12.3" gives
    ''' 12.3, and "7" with no "." is returned whole. Only "." is recognised as the separator, and
    ''' the result is converted to Decimal on return.
    ''' </summary>
    Public Function GetSeoZs(ByVal s As String) As Decimal
        On Error Resume Next
        Dim ss As String() = Split(s, ".")
        If UBound(ss) = 1 Then
            Return ss(0) & "." & Left(ss(1), 2)
        Else
            Return s
        End If
    End Function
    ''' <summary>
    ''' Looks up the index figure for k. The keyword is URL-encoded as gb2312 bytes, the page is
    ''' fetched with GetHttpPage, and GetMemo takes the figure from between the "&gt;所有数据：" marker
    ''' and the next "&lt;br". Up to three requests are made, each only when the previous result was
    ''' empty. The first and third go to the same host, so the third is a retry. An empty return
    ''' means no attempt found the marker.
    ''' </summary>
    Public Function GetBaiduIndex(ByVal k As String) As String
        Dim urlstr As String = "http://203.0.113.10/?key=" & HttpUtility.UrlEncode(k, Encoding.GetEncoding("gb2312"))
        Dim httpstr As String
        httpstr = GetHttpPage(urlstr, "gb2312", 10)
        GetBaiduIndex = GetMemo(httpstr, ">所有数据：", "<br")
        If GetBaiduIndex = "" Then
            urlstr = "http://index-lookup.example/?key=" & HttpUtility.UrlEncode(k, Encoding.GetEncoding("gb2312"))
            httpstr = GetHttpPage(urlstr, "gb2312", 10)
            GetBaiduIndex = GetMemo(httpstr, ">所有数据：", "<br")
        End If
        If GetBaiduIndex = "" Then
            urlstr = "http://203.0.113.10/?key=" & HttpUtility.UrlEncode(k, Encoding.GetEncoding("gb2312"))
            httpstr = GetHttpPage(urlstr, "gb2312", 10)
            GetBaiduIndex = GetMemo(httpstr, ">所有数据：", "<br")
        End If
    End Function
    '根据关键词取百度指数str
    Public Function GetBaiduIndexStr(ByVal k As String) As String
        ' Returns the raw HTML of the index page for k, with no parsing; the caller extracts what
        ' it needs. The keyword is encoded as gb2312 to match the page.
        Dim urls As String = "http://index.baidu.com/main/word.php?word=" & HttpUtility.UrlEncode(k, Encoding.GetEncoding("gb2312"))
        Dim htmls As String = GetHttpPage(urls, "gb2312", 15)
        Return htmls
    End Function
    '延时
    Public Sub DelayBaidu()
        ' Keeps at least setting_setse seconds between calls made through here. The first call
        ' only records the time. Later calls wait out the rest of the gap in a loop that calls
        ' DoEvents, so the form keeps handling events, including ones that clear isdoing, while it
        ' waits.
        On Error Resume Next
        Dim d As Integer = setting_setse
        If lastbaidus = "" Then
            lastbaidus = Now()
        Else
            ' DateDiff "s" counts second boundaries between the two text times. Example:
            ' setting_setse = 5 and the last call 2 s ago gives t2 = 3. The loop ends once more
            ' than 3 boundaries have passed since startTime2, which is about 4 s.
            If DateDiff("s", lastbaidus, Now()) < d Then
                Dim t2 As Integer = d - DateDiff("s", lastbaidus, Now())
                Dim expired2 As Boolean = False
                Dim startTime2 As String = Now()
                While Not expired2
                    If DateDiff("s", startTime2, Now()) > t2 Then
                        expired2 = True
                        Exit While
                    End If
                    Application.DoEvents()
                End While
            End If
            ' The time is taken after the wait, so the next gap is measured from the end of this
            ' call, not from when it was entered.
            lastbaidus = Now()
        End If
    End Sub
    '延时 2秒
    Public Sub DelayGoogle()
        On Error Resume Next
        ' Same gap logic as DelayBaidu, with a fixed gap of 2 seconds and its own timestamp, so
        ' the two delays do not hold each other up.
        Dim d As Integer = 2
        Dim t2 As Integer
        If lastgoogles = "" Then
            lastgoogles = Now()
        Else
            If DateDiff("s", lastgoogles, Now()) < d Then
                t2 = d - DateDiff("s", lastgoogles, Now())
                Dim expired2 As Boolean = False
                Dim startTime2 As String = Now()
                While Not expired2
                    If DateDiff("s", startTime2, Now()) > t2 Then
                        expired2 = True
                        Exit While
                    End If
                    Application.DoEvents()
                End While
            End If
            lastgoogles = Now()
        End If
    End Sub

    '显示扩展关键词状态
    Public Sub GetStatus1(ByVal kws As String, ByVal lstview As ListView, ByVal n As Integer)
        ' Updates the status bar while keywords are being expanded. For n below 2, progress
        ' restarts at 1 of the list count and the first row is painted red. For n of 2 or more,
        ' only the total after "/" changes, and the current number already in status4 is kept.
        On Error Resume Next
        MainForm.status3.Text = "最新获取关键词：" & kws
        MainForm.statuspg.Maximum = lstview.Items.Count
        If n < 2 Then
            MainForm.statuspg.Value = 1
            MainForm.status4.Text = "1/" & lstview.Items.Count
            ' The row index is read back from the status4 text, so "1/" gives row 0.
            lstview.Items(CInt(MainForm.status4.Text.Split("/")(0)) - 1).ForeColor = Color.Red
        Else
            MainForm.status4.Text = MainForm.status4.Text.Split("/")(0) & "/" & lstview.Items.Count
        End If
    End Sub
    '显示状态2
    Public Sub GetStatus2(ByVal kw As String, ByVal kws As String, ByVal l As Integer, ByVal lstview As ListView)
        ' Shows the seed being mined, the newest keyword (only when kw is not empty) and progress
        ' l of the list count. It then repaints every row black and the current one red. l is
        ' 1-based: l = 3 with 10 rows shows "3/10" and turns row index 2 red.
        On Error Resume Next
        Dim i As Integer
        MainForm.status2.Text = "当前挖掘关键词:" & kws
        If kw <> "" Then
            MainForm.status3.Text = "最新获取关键词：" & kw
        End If
        MainForm.statuspg.Maximum = lstview.Items.Count
        MainForm.status4.Text = l & "/" & lstview.Items.Count
        MainForm.statuspg.Value = l
        For i = 0 To lstview.Items.Count - 1
            lstview.Items(i).ForeColor = Color.Black
        Next
        lstview.Items(CInt(MainForm.status4.Text.Split("/")(0)) - 1).ForeColor = Color.Red
    End Sub
    '取未完成关键词
    Public Function GetKws() As String
        ' Claims the next seed: the first checked ListView6 row whose status column, SubItems(1),
        ' is empty. Its status is replaced by the in-progress marker and its trimmed text is
        ' returned. An empty return means no unclaimed checked row is left. Only one row is
        ' claimed per call.
        On Error Resume Next
        GetKws = ""
        Dim i As Integer
        For i = 0 To MainForm.ListView6.Items.Count - 1
            If MainForm.ListView6.Items(i).Checked Then
                If MainForm.ListView6.Items(i).SubItems(1).Text = "" Then
                    GetKws = MainForm.ListView6.Items(i).Text.Trim
                    ' The status cell is removed and a new one appended. The new cell lands at
                    ' index 1 again only while the row has no further columns.
                    MainForm.ListView6.Items(i).SubItems.RemoveAt(1)
                    MainForm.ListView6.Items(i).SubItems.Add("进行中")
                    Exit Function
                End If
            End If
        Next
    End Function
    '完成选中关键词
    Public Sub SetKws()
        ' Moves the first checked in-progress row to the done marker and stops, so each call
        ' closes one row. When only one row is in progress, that is the one GetKws claimed.
        On Error Resume Next
        Dim i As Integer
        For i = 0 To MainForm.ListView6.Items.Count - 1
            If MainForm.ListView6.Items(i).Checked Then
                If MainForm.ListView6.Items(i).SubItems(1).Text = "进行中" Then
                    MainForm.ListView6.Items(i).SubItems.RemoveAt(1)
                    MainForm.ListView6.Items(i).SubItems.Add("已完成")
                    Exit Sub
                End If
            End If
        Next
    End Sub
    '检查是否完成
    Public Function CheckKws() As String
        ' Counts checked rows (l) and checked rows marked done (n). The result is True when they
        ' are equal, which includes having no checked rows at all (0 = 0). The function is
        ' declared As String, so the Boolean comes back in its text form.
        Dim n, l As Integer
        CheckKws = False
        Dim i As Integer
        For i = 0 To MainForm.ListView6.Items.Count - 1
            If MainForm.ListView6.Items(i).Checked Then
                l += 1
                If MainForm.ListView6.Items(i).SubItems(1).Text = "已完成" Then
                    n += 1
                End If
            End If
        Next
        If n = l Then
            CheckKws = True
        End If
    End Function
    '导出数据检测格式
    Public Function CheckSaveType(ByVal txt As String) As String
        ' Maps the export choice to a file extension, ignoring case: "txt" to txt, "html" to htm,
        ' "excel" to xls. Any other name reaches the end with no Return and gives Nothing.
        Select Case txt.ToLower
            Case "txt"
                Return "txt"
            Case "html"
                Return "htm"
            Case "excel"
                Return "xls"
        End Select
    End Function
    '导出数据
    Public Function ExportData(ByVal lstview As ListView, ByVal fileext As String, Optional ByVal num As Integer = 0) As Boolean
        ' Writes lstview to a timestamped file in the folder named in TextBox9. fileext picks the
        ' writer: "xls" goes to ListviewToExcel, "htm" to ListviewToHtml with False as third
        ' argument, and any other value to ListviewToHtml with True. num is passed through. Errors
        ' are skipped by On Error Resume Next, and True is returned in every case.
        On Error Resume Next
        Dim filepath As String
        ' The name is folder\keyword-timestamp.ext, the keyword being the seed being mined. The
        ' space, ":" and "/" in Now() become "-" because ":" and "/" are not allowed in Windows file
        ' names.
        filepath = MainForm.TextBox9.Text & "\" & MainForm.tcheckkws & "-" & Replace(Replace(Replace(Now(), " ", "-"), ":", "-"), "/", "-") & "." & fileext
        ' A folder ending in "\" would give a doubled separator. Every "\\" is collapsed, so
        ' "out\" plus "\" plus the name gives "out\name".
        filepath = Replace(filepath, "\\", "\")
        If fileext = "xls" Then
            ListviewToExcel(lstview, filepath, MainForm.status2)
        Else
            If fileext = "htm" Then
                ListviewToHtml(lstview, filepath, False, num, MainForm.status2)
            Else
                ListviewToHtml(lstview, filepath, True, num, MainForm.status2)
            End If
        End If
        Return True
    End Function
    '保存状态
    Public Sub savestate(ByVal n As Integer)
        ' Copies the three status texts into aa, bb or cc for n = 0, 1 or 2, so each task's status
        ' can be shown again later. Other values of n store nothing.
        Select Case n
            Case 0
                aa(0) = MainForm.status2.Text
                aa(1) = MainForm.status3.Text
                aa(2) = MainForm.status4.Text
            Case 1
                bb(0) = MainForm.status2.Text
                bb(1) = MainForm.status3.Text
                bb(2) = MainForm.status4.Text
            Case 2
                cc(0) = MainForm.status2.Text
                cc(1) = MainForm.status3.Text
                cc(2) = MainForm.status4.Text
        End Select
    End Sub
    '检测屏蔽段落
    Public Function checkld(ByVal strs As String, ByVal dd As ListView) As Boolean
        ' True when strs contains the trimmed text of any ListView13 row, checked in list order
        ' and stopping at the first hit. A row whose text trims to "" matches any non-empty strs,
        ' because InStr finds an empty search string at position 1.
        Dim i As Integer
        Dim sitetmp As String
        For i = 0 To MainForm.ListView13.Items.Count - 1
            sitetmp = Trim(MainForm.ListView13.Items(i).Text)
            If InStr(strs, sitetmp) <> 0 Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function chksite(ByVal site As String) As Boolean
        ' Looks for a kws row whose txt equals the trimmed site with stat = 0, and returns True
        ' when one exists. An empty site is treated as found and no query is run. chkkws makes the
        ' same test for stat = 1, so stat separates two kinds of entries in one table.
        On Error Resume Next
        If site = "" Then
            chksite = True
            Exit Function
        End If
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim strcmd As New OleDb.OleDbCommand
        Dim myReader As OleDb.OleDbDataReader
        Dim sqlstr As String = "select id from kws where txt = ? and stat = 0"
        strcmd.CommandText = sqlstr
        strcmd.Parameters.AddWithValue("@txt", Trim(site))
        strcmd.Connection = myConn
        myReader = strcmd.ExecuteReader
        If myReader.HasRows Then
            chksite = True
        Else
            chksite = False
        End If
        myReader.Close()
        strcmd.Dispose()
    End Function
    Public Function chkkws(ByVal kws As String) As Boolean
        ' Same test as chksite for entries with stat = 1. An empty kws counts as found.
        On Error Resume Next
        If kws = "" Then
            chkkws = True
            Exit Function
        End If
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim strcmd As New OleDb.OleDbCommand
        Dim myReader As OleDb.OleDbDataReader
        Dim sqlstr As String = "select id from kws where txt = ? and stat = 1"
        strcmd.CommandText = sqlstr
        strcmd.Parameters.AddWithValue("@txt", Trim(kws))
        strcmd.Connection = myConn
        myReader = strcmd.ExecuteReader
        If myReader.HasRows Then
            chkkws = True
        Else
            chkkws = False
        End If
        myReader.Close()
        strcmd.Dispose()
    End Function
    Public Sub chgkws(ByVal l As Long)
        ' Fills ListView16 with the parts of the subtxt column of kws row l, each added ticked.
        ' "|" is first turned into "#", so either character separates parts, and empty parts are
        ' skipped: "a|b##c" gives a, b and c. No matching row leaves the list empty. The id is
        ' appended to the SQL text; l is a Long, so only a number goes in.
        On Error Resume Next
        Dim kwsarr() As String
        Dim info As String
        Dim i As Integer
        MainForm.ListView16.Items.Clear()
        Dim sqlstr As String = "select subtxt from kws where id = " & l
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim Mycommand As New OleDb.OleDbCommand
        Mycommand.Connection = myConn
        Mycommand.CommandText = sqlstr
        Dim myReader As OleDb.OleDbDataReader
        myReader = Mycommand.ExecuteReader
        If Not myReader.HasRows Then
            info = ""
        Else
            myReader.Read()
            info = Replace(myReader(0).ToString, "|", "#")
        End If
        kwsarr = Split(info, "#")
        For i = 0 To UBound(kwsarr)
            If kwsarr(i) <> "" Then
                MainForm.ListView16.Items.Add(kwsarr(i))
                MainForm.ListView16.Items(MainForm.ListView16.Items.Count - 1).Checked = True
            End If
        Next
        myReader.Close()
        Mycommand.Dispose()
    End Sub
    Public Sub chgwzs(ByVal l As Long)
        ' Same as chgkws, but it fills ListView15 and reads the column by name. It does not open
        ' myConn, so the connection must already be open when this is called.
        On Error Resume Next
        Dim kwsarr() As String
        Dim info As String
        Dim i As Integer
        MainForm.ListView15.Items.Clear()
        Dim sqlstr As String = "select subtxt from kws where id = " & l
        Dim Mycommand As New OleDb.OleDbCommand
        Mycommand.Connection = myConn
        Mycommand.CommandText = sqlstr
        Dim myReader As OleDb.OleDbDataReader
        myReader = Mycommand.ExecuteReader
        If Not myReader.HasRows Then
            info = ""
        Else
            myReader.Read()
            info = Replace(myReader("subtxt").ToString, "|", "#")
        End If
        kwsarr = Split(info, "#")
        For i = 0 To UBound(kwsarr)
            If kwsarr(i) <> "" Then
                MainForm.ListView15.Items.Add(kwsarr(i))
                MainForm.ListView15.Items(MainForm.ListView15.Items.Count - 1).Checked = True
            End If
        Next
        myReader.Close()
        Mycommand.Dispose()
    End Sub
    Public Function CheckSave() As Integer
        ' Returns -1 after a message when no row is ticked in ListView15 (sites), ListView16
        ' (keywords) or ListView17 (engines). The lists are checked in that order, so only the
        ' first empty one is reported; otherwise it returns 0. Each loop stops at the first ticked
        ' row, so n is only ever 0 or 1.
        Dim n As Integer = 0
        Dim i As Integer
        For i = 0 To MainForm.ListView15.Items.Count - 1
            If MainForm.ListView15.Items(i).Checked Then
                n += 1
                Exit For
            End If
        Next
        If n = 0 Then
            MsgBox("请添加或选择至少一个要查询的网站！", MsgBoxStyle.Information, "提示")
            Return -1
        End If
        n = 0
        For i = 0 To MainForm.ListView16.Items.Count - 1
            If MainForm.ListView16.Items(i).Checked Then
                n += 1
                Exit For
            End If
        Next
        If n = 0 Then
            MsgBox("请添加或选择至少一个要查询的关键词！", MsgBoxStyle.Information, "提示")
            Return -1
        End If
        'ListView17
        n = 0
        For i = 0 To MainForm.ListView17.Items.Count - 1
            If MainForm.ListView17.Items(i).Checked Then
                n += 1
                Exit For
            End If
        Next
        If n = 0 Then
            MsgBox("请至少选择一个要查询搜索引擎！", MsgBoxStyle.Information, "提示")
            Return -1
        End If
        Return 0
    End Function
    Public Function keyrank_GetSes() As String
        ' Joins the texts of the ticked ListView17 rows, each preceded by a comma. Ticking A and B
        ' gives ",A,B", so a caller splitting on "," gets an empty first part. No ticked row gives
        ' "".
        Dim se As String = ""
        Dim i As Integer
        For i = 0 To MainForm.ListView17.Items.Count - 1
            If MainForm.ListView17.Items(i).Checked Then
                se = se & "," & MainForm.ListView17.Items(i).Text
            End If
        Next
        Return se
    End Function
    '对比数据
    Public Sub Duibi(ByVal kws As String)
        ' For each ListView19 row not marked "ok", gets the indexed count, waits in DelayBaidu,
        ' then gets the index figure. It scans the result list for the keyword and appends six
        ' columns: count, monthly figure, m, n, recentnum and score. It then marks the row "ok",
        ' so a paused run resumes at the first unfinished row.
        On Error Resume Next
        Dim baidutotal, baiduindex As String
        Dim n, m, l, j, recentnum As Integer
        Dim baiduurls
        Dim tempstr1, tempstr2, baidumonth, linkstr As String
        Dim baidunum, baiduoneday As Double
        Dim zshow, zshow1, zshow2 As Double
        Dim tgtype As Integer
        Dim dofilter As Boolean

        '实例化一些东西
        Dim cclass As New CSeo
        Dim getindex As New baiduindex.GetIndex
        Dim ckws As New KwsBase.CKws

        For l = 0 To MainForm.ListView19.Items.Count - 1
            ' Checked before every row. Clearing isdoing stops the loop here, and the rows already
            ' finished keep their results.
            If Not isdoing Then
                MainForm.Button46.Text = "开始分析"
                MainForm.Button46.Enabled = True
                MainForm.status1.Text = "已暂停"
                Exit Sub
            End If
            MainForm.status2.Text = "当前分析关键词：" & MainForm.ListView19.Items(l).Text.Trim
            If MainForm.ListView19.Items(l).ImageKey <> "ok" Then
                MainForm.statuspg.Value = l + 1
                MainForm.status4.Text = l + 1 & "/" & MainForm.ListView19.Items.Count
                tempstr2 = MainForm.ListView19.Items(l).Text
                tempstr1 = cclass.GetBaidu(tempstr2, "")  '收录数量
                ' An empty count is stored as "0", which the score step below treats as no
                ' traffic.
                If tempstr1 = "" Then
                    tempstr1 = 0
                End If
                DelayBaidu()
                baiduindex = getindex.GetData(tempstr2, keystr, cook)  '取百度指数
                ' "-0" becomes "0-0" so the Split below always has an element 1. The part before
                ' "-" is the monthly figure.
                If baiduindex = "-0" Then
                    baiduindex = "0-0"
                End If
                baidumonth = Split(baiduindex, "-")(0)  '取百度月指数
                MainForm.ListView19.Items(l).SubItems.Add(tempstr1)
                MainForm.ListView19.Items(l).SubItems.Add(baidumonth)
                m = 0 : recentnum = 0 : n = 0 : dofilter = False
                baiduurls = ckws.GetBaiduUrlSrc(tempstr2, 0)
                ' Scanning starts at index 1, so element 0 of the array returned by GetBaiduUrlSrc
                ' is not examined.
                For j = 1 To UBound(baiduurls)
                    linkstr = ckws.GetBaiduUrls(baiduurls(j))  '取连接地址
                    ' Entries whose text contains news.baidu.com, and entries whose link is five
                    ' characters or shorter, are left out of all three counts.
                    If InStr(baiduurls(j), "news.baidu.com") = 0 And Len(linkstr) > 5 Then
                        ' A checktg result above 0 counts as promoted. The value 2 also sets
                        ' dofilter, so m goes through filterad after the loop.
                        tgtype = ckws.checktg(baiduurls(j))
                        '初步过滤
                        If tgtype > 0 Then
                            m += 1
                            If tgtype = 2 Then
                                dofilter = True
                            End If
                        Else
                            ' Only entries with tgtype 0 are checked for date and root link. A
                            ' date no more than 3 days before today counts towards recentnum; an
                            ' empty date counts for nothing.
                            baidutotal = ckws.GetBaiduUrlsDate(baiduurls(j))
                            If baidutotal <> "" Then
                                If Not DateDiff("d", baidutotal, Date.Today) > 3 Then
                                    '近3天的数量
                                    recentnum += 1
                                End If
                            End If
                            If InStr(Replace(linkstr, "http://", ""), "/") = 0 Then
                                '确认是首页
                                n += 1
                            End If
                        End If
                        Application.DoEvents()
                    End If
                Next
                ' When any entry returned tgtype 2, filterad receives the promoted count and its
                ' result replaces it.
                If dofilter Then
                    m = ckws.filterad(m)
                End If
                MainForm.ListView19.Items(l).SubItems.Add(m)
                MainForm.ListView19.Items(l).SubItems.Add(n)
                MainForm.ListView19.Items(l).SubItems.Add(recentnum)

                ' Each count adds a tenth to the score: m = 3, n = 2 and recentnum = 5 give 0.3 +
                ' 0.2 + 0.5.
                zshow = m / 10
                zshow1 = n / 10
                zshow2 = recentnum / 10

                ' A monthly figure of "0" is replaced by 10 before the ratio, so a zero figure
                ' still yields a ratio when the count is non-zero.
                If baidumonth = "0" Then
                    baidumonth = 10
                End If
                If tempstr1 = "0" Or baidumonth = "0" Then
                    '近期无搜索流量
                    baidunum = 0
                Else
                    ' The ratio is the monthly figure times 10000 over the indexed count, so 500
                    ' and 2000000 give 2.5.
                    baidunum = CLng(baidumonth) * 10000 / CLng(tempstr1)
                End If
                ' Lower non-zero ratios add more. Below 1 adds 0.8, below 10 adds 0.5, below 100
                ' adds 0.3 and below 1000 adds 0.1; 1000 or more, or exactly 0, adds nothing. The
                ' ratio 2.5 adds 0.5, so with the counts above the score is 1.5.
                If baidunum = 0 Then
                    baiduoneday = 0
                Else
                    If baidunum < 1 Then
                        baiduoneday = 0.8
                    Else
                        If baidunum < 10 Then
                            baiduoneday = 0.5
                        Else
                            If baidunum < 100 Then
                                baiduoneday = 0.3
                            Else
                                If baidunum < 1000 Then
                                    baiduoneday = 0.1
                                Else
                                    baiduoneday = 0
                                End If
                            End If
                        End If
                    End If
                End If
                MainForm.ListView19.Items(l).SubItems.Add(zshow + zshow1 + zshow2 + baiduoneday)
                MainForm.ListView19.Items(l).ImageKey = "ok"
            End If
            ' With setting_autoscroll set to "1", the list scrolls to its last row after each row.
            If setting_autoscroll = "1" Then
                MainForm.ListView19.TopItem = MainForm.ListView19.Items(MainForm.ListView19.Items.Count - 1)
            End If
        Next
        ' Reached only when the loop was not paused. It resets the start button and clears
        ' txtdbkw.
        MainForm.status1.Text = "已完成"
        MainForm.txtdbkw.Text = ""
        MainForm.Button46.Text = "开始分析"
        MainForm.Button46.Enabled = True
    End Sub
    '读库
    Public Sub RefreshDb()
        ' The sorter is removed so rows stay in the order added. If ListView22 was sorted, it is
        ' first rebuilt from ListView23 in the original order.
        MainForm.ListView22.ListViewItemSorter = Nothing
        If listviewsort(3) Then
            ResetListview22()
            listviewsort(3) = False
        End If
        Dim i As Integer
        Dim rowcount As Long
        Dim myCmd As OleDb.OleDbCommand
        Dim tzhanbi, tzhanbis As Decimal
        Dim myReader As OleDb.OleDbDataReader
        Dim sqlstr, setsql As String
        ' Works in two passes. count(id) sets the progress maximum, then rows are read in id
        ' order. Each row goes to both ListView22 and ListView23 with the columns keyword, parent,
        ' count, monthly figure, ratio and date.
        sqlstr = "select keys,parentkeys,baidunum ,monthrank,adddate from keywords order by id   "
        setsql = "select count(id) from keywords "

        If myConn.State = ConnectionState.Closed Then myConn.Open()

        myCmd = New OleDb.OleDbCommand
        myCmd.Connection = myConn
        myCmd.CommandText = setsql
        myReader = myCmd.ExecuteReader

        MainForm.statuspg.Minimum = 0
        MainForm.statuspg.Value = 0
        myReader.Read()
        ' The progress maximum comes from the single value of the count query.
        rowcount = myReader(0)
        MainForm.statuspg.Maximum = rowcount
        myReader.Close()
        myCmd.CommandText = sqlstr

        myReader = myCmd.ExecuteReader
        While myReader.Read()
            ' When paused, the reader and command are released, and the rows loaded so far stay in
            ' both lists.
            If Not isdoing Then
                MainForm.Button64.Enabled = True
                MainForm.Button64.Text = "刷新数据库"
                MainForm.GroupBox19.Enabled = True
                MainForm.Button63.Enabled = True
                MainForm.status1.Text = "已暂停"
                myReader.Close()
                myCmd.Dispose()
                Exit Sub
            End If
            MainForm.statuspg.Value += 1
            MainForm.status4.Text = MainForm.statuspg.Value & "/" & rowcount
            MainForm.status2.Text = "当前关键词：" & myReader(0)
            MainForm.ListView22.Items.Add(myReader(0))
            MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add(myReader(1))
            MainForm.ListView23.Items.Add(myReader(0))
            MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add(myReader(1))
            '收录
            If IsDBNull(myReader(2)) Then
                MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add("-1")
                MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add("-1")
            Else
                If myReader(2) = "-" Or myReader(2) = "" Then
                    MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add("-1")
                    MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add("-1")
                Else
                    MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add(myReader(2))
                    MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add(myReader(2))
                End If
            End If
            '月指
            If IsDBNull(myReader(3)) Then
                MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add("-1")
                MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add("-1")
            Else
                If myReader(3) = "-" Or myReader(3) = "" Then
                    MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add("-1")
                    MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add("-1")
                Else
                    MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add(myReader(3))
                    MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add(myReader(3))
                End If
            End If
            If setting_autoscroll = "1" Then
                MainForm.ListView22.TopItem = MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1)
            End If
            '占比值
            If IsDBNull(myReader(2)) Or IsDBNull(myReader(3)) Then
                MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add("0")
                MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add("0")
            Else
                If (myReader(3) <> "0" And myReader(3) <> "-" And myReader(3) <> "") _
                    And (myReader(2) <> "0" And myReader(2) <> "-" And myReader(2) <> "") Then
                    tzhanbi = CLng(myReader(3)) / CLng(myReader(2)) * 10000
                    tzhanbis = GetSeoZs(tzhanbi)
                    MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add(tzhanbis)
                    MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add(tzhanbis)
                Else
                    MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add("0")
                    MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add("0")
                End If
            End If
            If IsDBNull(myReader(4)) Then
                MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add("")
                MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add("")
            Else
                MainForm.ListView22.Items(MainForm.ListView22.Items.Count - 1).SubItems.Add(myReader(4))
                MainForm.ListView23.Items(MainForm.ListView23.Items.Count - 1).SubItems.Add(myReader(4))
            End If
            i += 1
            ' The form handles pending events once every tenth row.
            If i Mod 10 = 0 Then My.Application.DoEvents()
        End While
        myReader.Close()
        myCmd.Dispose()
        MainForm.Button64.Enabled = True
        MainForm.Button64.Text = "刷新数据库"
        MainForm.GroupBox19.Enabled = True
        MainForm.Button63.Enabled = True
        MainForm.status1.Text = "已完成"
    End Sub
    '更新数据库
    Public Sub UpdateDb()
        ' Refreshes rows of ListView22 from the network and writes the new figures to the keywords
        ' table. Rows marked "ok" are skipped, so a paused run resumes where it stopped; with
        ' CheckBox22 ticked, only ticked rows are handled. CheckBox20 refreshes the indexed count
        ' and CheckBox21 the index figures. Each refreshed row then gets a ratio and today's date,
        ' is marked "ok", and waits in DelayBaidu.
        On Error Resume Next
        Dim i As Integer
        MainForm.ListView22.ListViewItemSorter = Nothing
        If listviewsort(3) Then
            ResetListview22()
            listviewsort(3) = False
        End If
        Dim cclass As New CSeo
        Dim getindex As New baiduindex.GetIndex
        Dim baiduindex As Object
        Dim baidumonth As Object
        Dim baiduday As Object
        Dim num As Integer
        Dim keys As String
        Dim rowcount As Integer
        Dim j As Long = 1
        Dim baidunum As Object
        Dim myCmd As New OleDb.OleDbCommand
        Dim setsql As String
        Dim tzhanbi As Double
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        myCmd.Connection = myConn
        MainForm.statuspg.Minimum = 0
        MainForm.statuspg.Value = j - 1
        MainForm.statuspg.Maximum = MainForm.ListView22.Items.Count
        For rowcount = 0 To MainForm.ListView22.Items.Count - 1
            ' The progress bar advances before the tick test, so skipped rows still count towards
            ' it.
            MainForm.statuspg.Value += 1
            MainForm.status4.Text = MainForm.statuspg.Value & "/" & MainForm.ListView22.Items.Count
            keys = MainForm.ListView22.Items(rowcount).Text.ToLower.Trim
            If MainForm.CheckBox22.Checked Then
                If MainForm.ListView22.Items(rowcount).Checked = False Then
                    GoTo Nextrow
                End If
            End If
            ' A row reached while paused is left unchanged and has no ImageKey yet, so the next
            ' run starts again from it.
            If Not isdoing Then
                MainForm.Button63.Enabled = True
                MainForm.Button63.Text = "更新数据库"
                MainForm.status1.Text = "已暂停"
                MainForm.GroupBox19.Enabled = True
                MainForm.Button64.Enabled = True
                Exit Sub
            End If
            If MainForm.ListView22.Items(rowcount).ImageKey = "" Then
                ' Removes the five columns from index 2 onward in both lists, keeping keyword and parent,
                ' so the new values append from column 2.
                For num = 0 To 4
                    MainForm.ListView22.Items(rowcount).SubItems.RemoveAt(2)
                    MainForm.ListView23.Items(rowcount).SubItems.RemoveAt(2)
                Next
                If MainForm.CheckBox20.Checked Then
                    My.Application.DoEvents()
                    baidunum = cclass.GetBaidu(keys, "")
                    MainForm.ListView22.Items(rowcount).SubItems.Add(baidunum)
                    MainForm.ListView23.Items(rowcount).SubItems.Add(baidunum)
                    setsql = "update keywords set baidunum = ?,adddate = ? where keys = ?"
                    myCmd.CommandText = setsql
                    myCmd.Parameters.Clear()
                    ' & "" turns a Nothing result into "" before it goes to the database.
                    myCmd.Parameters.AddWithValue("@baidunum", baidunum & "")
                    myCmd.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                    myCmd.Parameters.AddWithValue("@keys", keys)
                    myCmd.ExecuteNonQuery()
                End If
                If MainForm.CheckBox21.Checked Then
                    My.Application.DoEvents()
                    ' keystr is passed in and then replaced by getindex.RndKey, so each GetData
                    ' call gets the key left by the one before.
                    baiduindex = getindex.GetData(keys, keystr, cook)
                    keystr = getindex.RndKey
                    ' The figure arrives as month-day: "1200-40" gives 1200 for the month and 40
                    ' for the day. "-0" is rewritten so Split yields both parts.
                    If baiduindex = "-0" Then
                        baiduindex = "0-0"
                    End If
                    baiduday = baiduindex.split("-")(1)
                    baidumonth = baiduindex.split("-")(0)
                    If baidumonth <> "" Then
                        MainForm.ListView22.Items(rowcount).SubItems.Add(baidumonth)
                        MainForm.ListView23.Items(rowcount).SubItems.Add(baidumonth)
                    Else
                        MainForm.ListView22.Items(rowcount).SubItems.Add("-")
                        MainForm.ListView23.Items(rowcount).SubItems.Add("-")
                    End If
                    If baiduday <> "" Then
                        MainForm.ListView22.Items(rowcount).SubItems.Add(baiduday)
                        MainForm.ListView23.Items(rowcount).SubItems.Add(baiduday)
                    Else
                        MainForm.ListView22.Items(rowcount).SubItems.Add("-")
                        MainForm.ListView23.Items(rowcount).SubItems.Add("-")
                    End If
                    ' Empty parts still show as "-" in the lists, but the database is updated only
                    ' when both parts are present.
                    If baidumonth <> "" And baiduday <> "" Then
                        setsql = "update keywords set monthrank = ?,dayrank = ?,adddate = ? where keys = ?"
                        myCmd.CommandText = setsql
                        myCmd.Parameters.Clear()
                        myCmd.Parameters.AddWithValue("@monthrank", baidumonth & "")
                        myCmd.Parameters.AddWithValue("@dayrank", baiduday & "")
                        myCmd.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                        myCmd.Parameters.AddWithValue("@keys", keys)
                        myCmd.ExecuteNonQuery()
                    End If
                End If
                ' The ratio uses column 3 over column 2, as in RefreshDb: a monthly figure of 50
                ' over a count of 4000 gives 125. A "-" or "0" in either column gives "0".
                If MainForm.ListView22.Items(rowcount).SubItems(2).Text <> "-" And MainForm.ListView22.Items(rowcount).SubItems(2).Text <> "0" Then
                    If MainForm.ListView22.Items(rowcount).SubItems(3).Text <> "-" And MainForm.ListView22.Items(rowcount).SubItems(3).Text <> "0" Then
                        tzhanbi = CInt(MainForm.ListView22.Items(rowcount).SubItems(3).Text) / CInt(MainForm.ListView22.Items(rowcount).SubItems(2).Text) * 10000
                        Dim tzhanbis As Double = Convert.ToDouble(GetSeoZs(tzhanbi))
                        MainForm.ListView22.Items(rowcount).SubItems.Add(tzhanbis)
                        MainForm.ListView23.Items(rowcount).SubItems.Add(tzhanbis)
                    Else
                        MainForm.ListView22.Items(rowcount).SubItems.Add("0")
                        MainForm.ListView23.Items(rowcount).SubItems.Add("0")
                    End If
                Else
                    MainForm.ListView22.Items(rowcount).SubItems.Add("0")
                    MainForm.ListView23.Items(rowcount).SubItems.Add("0")
                End If
                ' The date column uses the same dash form as the value written to the database.
                MainForm.ListView22.Items(rowcount).SubItems.Add(Replace(Date.Today, "/", "-"))
                MainForm.ListView23.Items(rowcount).SubItems.Add(Replace(Date.Today, "/", "-"))
                MainForm.ListView22.Items(rowcount).ImageKey = "ok"
                DelayBaidu()
            End If
Nextrow:
            My.Application.DoEvents()
        Next
        MainForm.GroupBox19.Enabled = True
        MainForm.Button63.Enabled = True
        MainForm.Button63.Text = "更新数据库"
        MainForm.status1.Text = "已完成"
        MainForm.Button64.Enabled = True
        ' Closes myConn at the end. Methods that check its state reopen it when they find it
        ' closed.
        myConn.Close()
        myCmd.Dispose()
        myCmd = Nothing
    End Sub
    '重置 ListView 4
    Public Sub ResetListview4()
        ' Rebuilds ListView4 from ListView5, copying the text and SubItems 1 to 4 of each row. The
        ' sorter is removed first, so rows keep ListView5's order and index i of the new list
        ' matches row i of ListView5.
        On Error Resume Next
        MainForm.ListView4.ListViewItemSorter = Nothing
        MainForm.ListView4.Items.Clear()
        Dim i, j As Integer
        For i = 0 To MainForm.ListView5.Items.Count - 1
            MainForm.ListView4.Items.Add(MainForm.ListView5.Items(i).Text)
            For j = 1 To 4
                MainForm.ListView4.Items(i).SubItems.Add(MainForm.ListView5.Items(i).SubItems(j).Text)
            Next
            Application.DoEvents()
        Next
    End Sub
    '重置 ListView22
    Public Sub ResetListview22()
        ' Same rebuild for ListView22 from ListView23, with SubItems 1 to 6.
        On Error Resume Next
        MainForm.ListView22.ListViewItemSorter = Nothing
        MainForm.ListView22.Items.Clear()
        Dim i, j As Integer
        For i = 0 To MainForm.ListView23.Items.Count - 1
            MainForm.ListView22.Items.Add(MainForm.ListView23.Items(i).Text)
            For j = 1 To 6
                MainForm.ListView22.Items(i).SubItems.Add(MainForm.ListView23.Items(i).SubItems(j).Text)
            Next
            My.Application.DoEvents()
        Next
    End Sub
    '过滤
    Public Sub Filter4()
        ' Filters ListView33 in place, in stages that each work on what the stage before left. The
        ' order is keyword text against TextBox35, then column 2 against TextBox34, column 3
        ' against TextBox33, column 4 against TextBox32 and column 5 against TextBox31. Each stage
        ' gathers row indexes into a comma string and removes the rows afterwards, because
        ' removing during the scan would shift indexes. An empty or non-numeric threshold skips
        ' its stage.
        On Error Resume Next
        Dim i, j As Integer
        Dim tempi As String = ""
        Dim temparr As Object

        ' Terms are separated by "#". ComboBox35 index 0 keeps only rows that contain at least one
        ' term; index 1 removes rows that contain any term.
        If MainForm.TextBox35.Text <> "" Then
            Select Case MainForm.ComboBox35.SelectedIndex
                Case 0
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        temparr = MainForm.TextBox35.Text.Trim.ToLower.Split("#")
                        For j = 0 To UBound(temparr)
                            If InStr(MainForm.ListView33.Items(i).Text, temparr(j)) <> 0 Then
                                ' A row can be listed more than once here when several terms
                                ' match. The list is only used to set Checked, so repeats do no
                                ' harm.
                                tempi &= "," & i
                            End If
                        Next
                    Next
                    ' tempi starts with ",", so element 0 of the split is empty and the loops
                    ' begin at 1.
                    temparr = Split(tempi, ",")
                    ' Marks left from before are cleared first, so only this run's matches are kept.
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        MainForm.ListView33.Items(i).Checked = False
                    Next
                    For i = 1 To UBound(temparr)
                        MainForm.ListView33.Items(CInt(temparr(i))).Checked = True
                    Next
' Each removal shifts the rows after it, so the scan restarts from the top after every removal,
' until no unticked row is left.
RestartRemoval:
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).Checked = False Then
                            MainForm.ListView33.Items.Remove(MainForm.ListView33.Items(i))
                            GoTo RestartRemoval
                        End If
                    Next
                    ' The ticks used as marks are cleared once removal is done.
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        MainForm.ListView33.Items(i).Checked = False
                    Next
                Case 1
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        temparr = MainForm.TextBox35.Text.Trim.ToLower.Split("#")
                        For j = 0 To UBound(temparr)
                            If InStr(MainForm.ListView33.Items(i).Text, temparr(j)) > 0 Then
                                tempi &= "," & i
                                ' Each index is listed once, as the shifted removal below needs.
                                Exit For
                            End If
                        Next
                    Next
                    temparr = Split(tempi, ",")
                    For i = 1 To UBound(temparr)
                        ' The indexes are ascending and unique, so after i - 1 removals the row
                        ' first listed as k sits at k - i + 1. Example: 2, 5, 7 removes position
                        ' 2, then 4, then 5.
                        MainForm.ListView33.Items.Remove(MainForm.ListView33.Items(CInt(temparr(i)) - i + 1))
                    Next
            End Select
        End If
        tempi = ""
        ' ComboBox34 index 0 removes rows at or below the threshold, 1 removes rows at or above
        ' it, and 2 removes rows not equal to it. Cells holding "-" or "" are kept, and commas are
        ' stripped before conversion, so "1,234" reads as 1234.
        If MainForm.TextBox34.Text <> "" And IsNumeric(MainForm.TextBox34.Text) Then
            Select Case MainForm.ComboBox34.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(2).Text <> "-" And MainForm.ListView33.Items(i).SubItems(2).Text <> "" Then
                            If CLng(Replace(MainForm.ListView33.Items(i).SubItems(2).Text, ",", "")) <> CInt(MainForm.TextBox34.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(2).Text <> "-" And MainForm.ListView33.Items(i).SubItems(2).Text <> "" Then
                            If CLng(Replace(MainForm.ListView33.Items(i).SubItems(2).Text, ",", "")) <= CInt(MainForm.TextBox34.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(2).Text <> "-" And MainForm.ListView33.Items(i).SubItems(2).Text <> "" Then
                            If CLng(Replace(MainForm.ListView33.Items(i).SubItems(2).Text, ",", "")) >= CLng(MainForm.TextBox34.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
            End Select
        End If
        ' The removal runs even when the stage was skipped. tempi is then "", so the loop has
        ' nothing to do.
        temparr = Split(tempi, ",")
        For i = 1 To UBound(temparr)
            MainForm.ListView33.Items.Remove(MainForm.ListView33.Items(CInt(temparr(i)) - i + 1))
        Next
        '占比值
        tempi = ""
        If MainForm.TextBox33.Text <> "" And IsNumeric(MainForm.TextBox33.Text) Then
            Select Case MainForm.ComboBox33.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(3).Text <> "-" And MainForm.ListView33.Items(i).SubItems(3).Text <> "" Then
                            If CLng(Replace(MainForm.ListView33.Items(i).SubItems(3).Text, ",", "")) <> CLng(MainForm.TextBox33.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(3).Text <> "-" And MainForm.ListView33.Items(i).SubItems(3).Text <> "" Then
                            If CLng(Replace(MainForm.ListView33.Items(i).SubItems(3).Text, ",", "")) <= CLng(MainForm.TextBox33.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(3).Text <> "-" And MainForm.ListView33.Items(i).SubItems(3).Text <> "" Then
                            If CLng(Replace(MainForm.ListView33.Items(i).SubItems(3).Text, ",", "")) >= CLng(MainForm.TextBox33.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
            End Select
        End If
        temparr = Split(tempi, ",")
        For i = 1 To UBound(temparr)
            MainForm.ListView33.Items.Remove(MainForm.ListView33.Items(CInt(temparr(i)) - i + 1))
        Next
        '前页
        tempi = ""
        If MainForm.TextBox32.Text <> "" And IsNumeric(MainForm.TextBox32.Text) Then
            Select Case MainForm.ComboBox32.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(4).Text <> "-" And MainForm.ListView33.Items(i).SubItems(4).Text <> "" Then
                            If CLng(Replace(MainForm.ListView33.Items(i).SubItems(4).Text, ",", "")) <> CLng(MainForm.TextBox32.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(4).Text <> "-" And MainForm.ListView33.Items(i).SubItems(4).Text <> "" Then
                            If CLng(Replace(MainForm.ListView33.Items(i).SubItems(4).Text, ",", "")) <= CLng(MainForm.TextBox32.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(4).Text <> "-" And MainForm.ListView33.Items(i).SubItems(4).Text <> "" Then
                            If CLng(Replace(MainForm.ListView33.Items(i).SubItems(4).Text, ",", "")) >= CLng(MainForm.TextBox32.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
            End Select
        End If
        temparr = Split(tempi, ",")
        For i = 1 To UBound(temparr)
            MainForm.ListView33.Items.Remove(MainForm.ListView33.Items(CInt(temparr(i)) - i + 1))
        Next
        '综合值
        tempi = ""
        ' Column 5 is converted with CDbl, so fractional values such as 1.5 are compared as they
        ' are; the other numeric stages convert with CLng.
        If MainForm.TextBox31.Text <> "" And IsNumeric(MainForm.TextBox31.Text) Then
            Select Case MainForm.ComboBox31.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(5).Text <> "-" And MainForm.ListView33.Items(i).SubItems(5).Text <> "" Then
                            If CDbl(Replace(MainForm.ListView33.Items(i).SubItems(5).Text, ",", "")) <> CDbl(MainForm.TextBox31.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(5).Text <> "-" And MainForm.ListView33.Items(i).SubItems(5).Text <> "" Then
                            If CDbl(Replace(MainForm.ListView33.Items(i).SubItems(5).Text, ",", "")) <= CDbl(MainForm.TextBox31.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(5).Text <> "-" And MainForm.ListView33.Items(i).SubItems(5).Text <> "" Then
                            If CDbl(Replace(MainForm.ListView33.Items(i).SubItems(5).Text, ",", "")) >= CDbl(MainForm.TextBox31.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
            End Select
        End If
        temparr = Split(tempi, ",")
        For i = 1 To UBound(temparr)
            MainForm.ListView33.Items.Remove(MainForm.ListView33.Items(CInt(temparr(i)) - i + 1))
        Next
    End Sub
    '过滤
    Public Sub Filter5()
        ' Same staged filtering as Filter4, applied to ListView35. Text uses TextBox40 and
        ' ComboBox26, column 2 uses TextBox39 and ComboBox20, column 3 uses TextBox38 and
        ' ComboBox19, and column 4 uses TextBox36 and ComboBox17. There is no column 5 stage.
        On Error Resume Next
        Dim i, j As Integer
        Dim tempi As String = ""
        Dim temparr As Object

        If MainForm.TextBox40.Text <> "" Then
            Select Case MainForm.ComboBox26.SelectedIndex
                Case 0
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        temparr = MainForm.TextBox40.Text.Trim.ToLower.Split("#")
                        For j = 0 To UBound(temparr)
                            If InStr(MainForm.ListView35.Items(i).Text, temparr(j)) <> 0 Then
                                tempi &= "," & i
                            End If
                        Next
                    Next
                    temparr = Split(tempi, ",")
                    ' Marks left from before are cleared first, so only this run's matches are kept.
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        MainForm.ListView35.Items(i).Checked = False
                    Next
                    For i = 1 To UBound(temparr)
                        MainForm.ListView35.Items(CInt(temparr(i))).Checked = True
                    Next
RestartRemoval:
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(i).Checked = False Then
                            ' The remaining count is shown in status4 and events are handled
                            ' before each removal, which the restart loop repeats once per removed
                            ' row.
                            MainForm.status4.Text = MainForm.ListView35.Items.Count
                            My.Application.DoEvents()
                            MainForm.ListView35.Items.Remove(MainForm.ListView35.Items(i))
                            GoTo RestartRemoval
                        End If
                    Next
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        MainForm.ListView35.Items(i).Checked = False
                    Next
                Case 1
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        temparr = MainForm.TextBox40.Text.Trim.ToLower.Split("#")
                        For j = 0 To UBound(temparr)
                            If InStr(MainForm.ListView35.Items(i).Text, temparr(j)) > 0 Then
                                tempi &= "," & i
                                ' Each index is listed once, as the shifted removal below needs.
                                Exit For
                            End If
                        Next
                    Next
                    temparr = Split(tempi, ",")
                    For i = 1 To UBound(temparr)
                        MainForm.ListView35.Items.Remove(MainForm.ListView35.Items(CInt(temparr(i)) - i + 1))
                    Next
            End Select
        End If
        tempi = ""
        ' Same threshold rules as Filter4: index 0 removes rows at or below, 1 at or above, and 2
        ' not equal.
        If MainForm.TextBox39.Text <> "" And IsNumeric(MainForm.TextBox39.Text) Then
            Select Case MainForm.ComboBox20.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(i).SubItems(2).Text <> "-" And MainForm.ListView35.Items(i).SubItems(2).Text <> "" Then
                            If CLng(Replace(MainForm.ListView35.Items(i).SubItems(2).Text, ",", "")) <> CInt(MainForm.TextBox39.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(i).SubItems(2).Text <> "-" And MainForm.ListView35.Items(i).SubItems(2).Text <> "" Then
                            If CLng(Replace(MainForm.ListView35.Items(i).SubItems(2).Text, ",", "")) <= CInt(MainForm.TextBox39.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(i).SubItems(2).Text <> "-" And MainForm.ListView35.Items(i).SubItems(2).Text <> "" Then
                            If CLng(Replace(MainForm.ListView35.Items(i).SubItems(2).Text, ",", "")) >= CLng(MainForm.TextBox39.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
            End Select
        End If
        temparr = Split(tempi, ",")
        For i = 1 To UBound(temparr)
            MainForm.ListView35.Items.Remove(MainForm.ListView35.Items(CInt(temparr(i)) - i + 1))
        Next
        '占比值
        tempi = ""
        If MainForm.TextBox38.Text <> "" And IsNumeric(MainForm.TextBox38.Text) Then
            Select Case MainForm.ComboBox19.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(i).SubItems(3).Text <> "-" And MainForm.ListView35.Items(i).SubItems(3).Text <> "" Then
                            If CLng(Replace(MainForm.ListView35.Items(i).SubItems(3).Text, ",", "")) <> CLng(MainForm.TextBox38.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(i).SubItems(3).Text <> "-" And MainForm.ListView35.Items(i).SubItems(3).Text <> "" Then
                            If CLng(Replace(MainForm.ListView35.Items(i).SubItems(3).Text, ",", "")) <= CLng(MainForm.TextBox38.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(i).SubItems(3).Text <> "-" And MainForm.ListView35.Items(i).SubItems(3).Text <> "" Then
                            If CLng(Replace(MainForm.ListView35.Items(i).SubItems(3).Text, ",", "")) >= CLng(MainForm.TextBox38.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
            End Select
        End If
        temparr = Split(tempi, ",")
        For i = 1 To UBound(temparr)
            MainForm.ListView35.Items.Remove(MainForm.ListView35.Items(CInt(temparr(i)) - i + 1))
        Next
        '前页
        tempi = ""
        If MainForm.TextBox36.Text <> "" And IsNumeric(MainForm.TextBox36.Text) Then
            Select Case MainForm.ComboBox17.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(i).SubItems(4).Text <> "-" And MainForm.ListView35.Items(i).SubItems(4).Text <> "" Then
                            If CLng(Replace(MainForm.ListView35.Items(i).SubItems(4).Text, ",", "")) <> CLng(MainForm.TextBox36.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(i).SubItems(4).Text <> "-" And MainForm.ListView35.Items(i).SubItems(4).Text <> "" Then
                            If CLng(Replace(MainForm.ListView35.Items(i).SubItems(4).Text, ",", "")) <= CLng(MainForm.TextBox36.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(i).SubItems(4).Text <> "-" And MainForm.ListView35.Items(i).SubItems(4).Text <> "" Then
                            If CLng(Replace(MainForm.ListView35.Items(i).SubItems(4).Text, ",", "")) >= CLng(MainForm.TextBox36.Text) Then
                                tempi &= "," & i
                            End If
                        End If
                    Next
            End Select
        End If
        temparr = Split(tempi, ",")
        For i = 1 To UBound(temparr)
            MainForm.ListView35.Items.Remove(MainForm.ListView35.Items(CInt(temparr(i)) - i + 1))
        Next
    End Sub
    '保存关键词TXT
    Public Sub SaveKwsTxt(ByVal list As List(Of String), ByVal k As String, ByVal savepath As String, ByVal savetype As String)
        ' Writes list to a file named k in savepath, with the extension for savetype, compared
        ' without case. "txt" gives one keyword per line, "html" a one-column table in which each
        ' keyword links to a search for it, and "excel" a sheet built through Excel automation.
        ' Any other savetype writes nothing.
        On Error Resume Next
        Dim i, j As Integer
        Dim kstr As String = ""
        Dim haveend As Boolean  '最后sheet是否有行
        Dim isend As Boolean
        Dim objapp As Object  'EXCEL主对象
        Dim objSheet As Object  'EXCEL工作表对象
        Dim objSheets As Object  'EXCEL工作表单对象
        Dim objWB As Object  'EXCEL工作簿
        If savetype.ToLower = "txt" Then
            For i = 0 To list.Count - 1
                If i Mod 10 = 0 Then My.Application.DoEvents()
                kstr &= list(i) & vbCrLf
            Next
            SaveToFile(kstr, savepath & "\" & k & ".txt")
        ElseIf savetype.ToLower = "html" Then
            kstr = "<html><title>相关关键词分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" & _
                "<body><table width='100%' border='0' style='font-size:12px'><tr align='center'><td><b>关键词</b></td></tr>"
            For i = 0 To list.Count - 1
                If i Mod 10 = 0 Then My.Application.DoEvents()
                ' The keyword is URL-encoded as gb2312 for the query and the result HTML-encoded
                ' for the attribute. The link text is HTML-encoded too, so characters such as < or
                ' & in a keyword do not break the page.
                kstr &= "<tr align='center'><td><a href='http://www.baidu.com/s?wd=" & HttpUtility.HtmlEncode(HttpUtility.UrlEncode(list(i), Encoding.GetEncoding("gb2312"))) & "' target='_blank'>" & HttpUtility.HtmlEncode(list(i)) & "</a></td></tr>"
            Next
            kstr &= "</table></body></html>"
            SaveToFile(kstr, savepath & "\" & k & ".htm")
        ElseIf savetype.ToLower = "excel" Then
            On Error Resume Next
            ' Excel is started through COM late binding, so it must be installed on the machine.
            ' Errors in this branch are skipped by On Error Resume Next.
            objapp = CreateObject("Excel.Application")
            If objapp.Visible = True Then objapp.Visible = False
            objWB = objapp.Workbooks.Add()
            objSheets = objWB.Sheets(1)
            ' objSheet is row 1 of the sheet. The header font is set on it, and cells(j + 2, 1)
            ' are counted from it, so item j lands in sheet row j + 2, below the header.
            objSheet = objSheets.rows(1)
            objSheet.Font.Size = 12
            objSheet.Font.Bold = True
            isend = False
            haveend = False
            Dim s As String
            objSheet.cells(1, 1) = "关键词列表"
            For j = 0 To list.Count - 1
                If j Mod 10 <> 0 Then My.Application.DoEvents()
                s = list(j)
                ' Numeric texts are stored as numbers, so "0123" becomes 123 in the sheet.
                If IsNumeric(s) Then
                    objSheet.cells(j + 2, 1) = CDbl(s)
                Else
                    objSheet.cells(j + 2, 1) = s
                End If
            Next
            objSheets.Columns.AutoFit()
            ' SaveAs is called on the worksheet, and Quit closes the Excel instance started above.
            objSheets.SaveAs(savepath & "\" & k & ".xls")
            objapp.Quit()
            objSheet = Nothing
            objSheets = Nothing
            objWB = Nothing
            objapp = Nothing
        End If
    End Sub
    '保存关键词HTML
    Public Sub SaveKwsTxt1(ByVal list As List(Of String), ByVal listinfo As Dictionary(Of String, String), ByVal k As String, ByVal savepath As String, ByVal savetype As String)
        ' Like SaveKwsTxt, but each keyword in list is looked up in listinfo, whose value holds
        ' three fields separated by "|", such as "120|35|0.8". Text output puts the keyword and
        ' its three fields on one line, separated by spaces. HTML output adds three columns headed
        ' indexed count, search volume and seo index. The Excel branch writes the keywords only,
        ' as SaveKwsTxt does.
        On Error Resume Next
        Dim i, j As Integer
        Dim ks, vs As String
        Dim kstr As String = ""
        Dim haveend As Boolean  '最后sheet是否有行
        Dim isend As Boolean
        Dim objapp As Object  'EXCEL主对象
        Dim objSheet As Object  'EXCEL工作表对象
        Dim objSheets As Object  'EXCEL工作表单对象
        Dim objWB As Object  'EXCEL工作簿
        If savetype.ToLower = "txt" Then
            For i = 0 To list.Count - 1
                If i Mod 10 = 0 Then My.Application.DoEvents()
                ks = list(i)
                ' Every keyword in list must be a key of listinfo, and its value must hold at
                ' least two "|", since Split(...)(2) reads the third field.
                vs = listinfo(ks)
                kstr &= ks & "     " & Split(vs, "|")(0) & "   " & Split(vs, "|")(1) & "   " & Split(vs, "|")(2) & vbCrLf
            Next
            SaveToFile(kstr, savepath & "\" & k & ".txt")
        ElseIf savetype.ToLower = "html" Then
            kstr = "<html><title>相关关键词分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" & _
                "<body><table width='100%' border='0' style='font-size:12px'><tr align='center'><td><b>关键词</b></td><td><b>百度收录</b></td><td><b>搜索量</b></td><td><b>seo指数</b></td></tr>"
            For i = 0 To list.Count - 1
                If i Mod 10 = 0 Then My.Application.DoEvents()
                ks = list(i)
                vs = listinfo(ks)
                ' Each field is HTML-encoded before it goes into its cell, like the keyword.
                kstr &= "<tr align='center'><td><a href='http://www.baidu.com/s?wd=" & HttpUtility.HtmlEncode(HttpUtility.UrlEncode(ks, Encoding.GetEncoding("gb2312"))) & "' target='_blank'>" & HttpUtility.HtmlEncode(ks) & "</a></td>" & _
                    "<td>" & HttpUtility.HtmlEncode(Split(vs, "|")(0)) & "</td><td>" & HttpUtility.HtmlEncode(Split(vs, "|")(1)) & "</td><td>" & HttpUtility.HtmlEncode(Split(vs, "|")(2)) & "</td></tr>"
            Next
            kstr &= "</table></body></html>"
            SaveToFile(kstr, savepath & "\" & k & ".htm")
        ElseIf savetype.ToLower = "excel" Then
            On Error Resume Next
            objapp = CreateObject("Excel.Application")
            If objapp.Visible = True Then objapp.Visible = False
            objWB = objapp.Workbooks.Add()
            objSheets = objWB.Sheets(1)
            objSheet = objSheets.rows(1)
            objSheet.Font.Size = 12
            objSheet.Font.Bold = True
            isend = False
            haveend = False
            Dim s As String
            objSheet.cells(1, 1) = "关键词列表"
            For j = 0 To list.Count - 1
                If j Mod 10 <> 0 Then My.Application.DoEvents()
                s = list(j)
                If IsNumeric(s) Then
                    objSheet.cells(j + 2, 1) = CDbl(s)
                Else
                    objSheet.cells(j + 2, 1) = s
                End If
            Next
            objSheets.Columns.AutoFit()
            objSheets.SaveAs(savepath & "\" & k & ".xls")
            objapp.Quit()
            objSheet = Nothing
            objSheets = Nothing
            objWB = Nothing
            objapp = Nothing
        End If
    End Sub
End Module
End Namespace
