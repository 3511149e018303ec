' Checks where sites rank for their keywords on up to seven search engines, and also supports
' several smaller SEO tools on the form. For each site in listchkkws, CheckKeyRank asks a KeyRank
' object for the rank on every engine whose checkbox is ticked. It adds each result to ListView26
' through SetKeyRank, which switches to the UI thread when needed. It then inserts or updates one
' row per site, keyword, engine and day in the keywords table over the shared BaseFun.myConn
' connection. The other tools are a page analyser that fetches a page's server location, title and
' meta tags, and the ListView19/ListView22 column layout, which is rebuilt from the seo*
' checkboxes whenever one of them changes.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Directory
Imports System.Net

Imports System.Management   '获取机器序列号命名空间
Imports Microsoft.Win32     '注册表操作命名空间
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Data.SqlClient
Imports LinkBase
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "多线程"
    ''' <summary>
    ''' Runs through every site in listchkkws and every keyword in listkey, querying each ticked
    ''' engine in a fixed order: Baidu, Google, Yahoo, Sogou, Soso, Youdao, Bing. Each engine waits
    ''' NumericUpDown1 seconds after its query. Three sites with four keywords and two engines
    ''' therefore make 24 queries and 24 pauses.
    ''' </summary>
    Private Sub CheckKeyRank()
        ' Any failing statement is skipped and the loop carries on, so one failed engine query or
        ' database write does not stop the run.
        On Error Resume Next
        Dim keyw, strkeyurl As String

        Dim rk As New KeyRank
        ' Opens the shared connection only if it is closed. The method never closes it, so the
        ' connection stays open for other code.
        If BaseFun.myConn.State = ConnectionState.Closed Then
            BaseFun.myConn.Open()
        End If

        ' One command object serves every select, update and insert. SetRankSqlParams clears its
        ' parameters before each reuse.
        Dim sqlCommand As New OleDbCommand  '操作数据库
        Dim dr As OleDbDataReader
        sqlCommand.Connection = BaseFun.myConn

        iskwscheck = True
        ' listkey is cleared once, here, before the site loop. After that it is only read, each
        ' time after GetKws runs for a site.
        listkey.Clear()
        For i As Integer = 0 To listchkkws.Count - 1
            strkeyurl = listchkkws.Item(i)

            GetKws(strkeyurl)

            For j As Integer = 0 To listkey.Count - 1
                keyw = listkey.Item(j)
                '检查百度排名
                If Me.chk_baidu.Checked Then
                    ' The same rk instance is reused for every engine, so Keyword, Url and Maxnum
                    ' are set again before each call.
                    rk.Keyword = keyw
                    rk.Url = strkeyurl
                    ' Baidu gets checkkeypos unchanged, while the other engines get checkkeypos /
                    ' 10. With checkkeypos = 100, Baidu gets Maxnum 100 and Google gets 10.
                    rk.Maxnum = checkkeypos

                    Dim iszero, parenturl, sql As String
                    ' A result of "0" is treated as not found. The stored text then reads "not in
                    ' the top N", so checkkeypos = 50 gives "不在前50名".
                    iszero = rk.GetBaiduRank(0, 0, Me.CheckBox17.Checked, False)
                    If iszero = "0" Then
                        parenturl = "不在前" & checkkeypos & "名"
                    Else
                        parenturl = rk.BaiduUrlStr
                    End If

                    ' The row is added to ListView26 before the database write, so it still
                    ' appears if the write fails and is skipped.
                    SetKeyRank("百度", "baidu", strkeyurl, keyw, iszero, parenturl, rk.Baidustr)

                    ' Column use in the keywords table: keys holds the site, monthrank the
                    ' keyword, dayrank the engine label and googlenum the date as text. Because of
                    ' the date, re-checking on the same day updates that day's row rather than
                    ' adding another.
                    sql = "select id from keywords where keys = ? and monthrank = ? and dayrank = '百度' and googlenum = ?"
                    sqlCommand.CommandText = sql
                    ' OleDb parameters are positional, so the values must follow the order of the
                    ' ? marks: site, keyword, date. CStr(Date.Today) depends on the current
                    ' culture, and the select and insert match only because both use the same
                    ' expression.
                    SetRankSqlParams(sqlCommand, strkeyurl, keyw, CStr(Date.Today))
                    dr = sqlCommand.ExecuteReader()

                    If dr.HasRows Then
                        dr.Read()
                        ' The id is read into the SQL text before dr.Close(), because the reader
                        ' cannot be read once closed. The reader must be closed before
                        ' ExecuteNonQuery, because the same connection cannot run a command while
                        ' a reader is open.
                        sql = "update keywords set parentkeys = ?,baidunum = ? where id = " & dr(0)
                        dr.Close()
                        sqlCommand.CommandText = sql
                        ' Left keeps at most the first 100 characters of the URL or message. The
                        ' rank goes into baidunum whichever engine produced it.
                        SetRankSqlParams(sqlCommand, Microsoft.VisualBasic.Left(parenturl, 100), iszero)
                        sqlCommand.ExecuteNonQuery()
                    Else
                        ' The engine label is written as a literal inside the SQL, so it must
                        ' match the literal in the select above, or every run will insert a new
                        ' row.
                        sql = "insert into keywords (keys,monthrank,dayrank,parentkeys,baidunum,googlenum) values (?,?,'百度',?,?,?)"
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, strkeyurl, keyw, Microsoft.VisualBasic.Left(parenturl, 100), iszero, CStr(Date.Today))
                        sqlCommand.ExecuteNonQuery()
                    End If
                    ' DoEvents lets pending window messages run before the thread sleeps. With
                    ' NumericUpDown1 at 5, the pause is 5000 ms.
                    My.Application.DoEvents()
                    Threading.Thread.Sleep(1000 * Convert.ToInt32(NumericUpDown1.Value))
                End If

                '检查Google排名
                If Me.chk_google.Checked Then
                    rk.Keyword = keyw
                    rk.Url = strkeyurl
                    ' Google and every engine after it use a tenth of checkkeypos as Maxnum. The
                    ' not-found message still quotes checkkeypos itself.
                    rk.Maxnum = checkkeypos / 10

                    Dim iszero, parenturl, sql As String
                    iszero = rk.GetGoogleRank(0, 0, Me.CheckBox17.Checked)
                    If iszero = "0" Then
                        parenturl = "不在前" & checkkeypos & "名"
                    Else
                        parenturl = rk.GoogleUrlStr
                    End If

                    ' The second argument is the image key shown in ListView26, and the last one
                    ' becomes the item's Tag, which is opened on double-click.
                    SetKeyRank("谷歌", "google", strkeyurl, keyw, iszero, parenturl, rk.Googlestr)

                    ' Same select-then-update-or-insert sequence as Baidu, keyed on the label
                    ' '谷歌'.
                    sql = "select id from keywords where keys = ? and monthrank = ? and dayrank = '谷歌' and googlenum = ?"
                    sqlCommand.CommandText = sql
                    SetRankSqlParams(sqlCommand, strkeyurl, keyw, CStr(Date.Today))
                    dr = sqlCommand.ExecuteReader()
                    dr.Read()
                    If dr.HasRows Then
                        sql = "update keywords set parentkeys = ?,baidunum = ? where id = " & dr(0)
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, Microsoft.VisualBasic.Left(parenturl, 100), iszero)
                        sqlCommand.ExecuteNonQuery()
                    Else
                        sql = "insert into keywords (keys,monthrank,dayrank,parentkeys,baidunum,googlenum) values (?,?,'谷歌',?,?,?)"
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, strkeyurl, keyw, Microsoft.VisualBasic.Left(parenturl, 100), iszero, CStr(Date.Today))
                        sqlCommand.ExecuteNonQuery()
                    End If
                    My.Application.DoEvents()
                    Threading.Thread.Sleep(1000 * Convert.ToInt32(NumericUpDown1.Value))
                End If

                '检查雅虎排名
                If Me.chk_yahoo.Checked Then
                    ' The Yahoo, Sogou, Soso, Youdao and Bing blocks repeat the Google pattern.
                    ' Each reads its own …UrlStr and …str properties from rk, and each has its own
                    ' label in the SQL.
                    rk.Keyword = keyw
                    rk.Url = strkeyurl
                    rk.Maxnum = checkkeypos / 10

                    Dim iszero, parenturl, sql As String
                    iszero = rk.GetYahooRank(0, 0, Me.CheckBox17.Checked)
                    If iszero = "0" Then
                        parenturl = "不在前" & checkkeypos & "名"
                    Else
                        parenturl = rk.YahooUrlStr
                    End If

                    SetKeyRank("雅虎", "yahoo", strkeyurl, keyw, iszero, parenturl, rk.Yahoostr)

                    sql = "select id from keywords where keys = ? and monthrank = ? and dayrank = '雅虎' and googlenum = ?"
                    sqlCommand.CommandText = sql
                    SetRankSqlParams(sqlCommand, strkeyurl, keyw, CStr(Date.Today))
                    dr = sqlCommand.ExecuteReader()
                    dr.Read()
                    If dr.HasRows Then
                        sql = "update keywords set parentkeys = ?,baidunum = ? where id = " & dr(0)
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, Microsoft.VisualBasic.Left(parenturl, 100), iszero)
                        sqlCommand.ExecuteNonQuery()
                    Else
                        sql = "insert into keywords (keys,monthrank,dayrank,parentkeys,baidunum,googlenum) values (?,?,'雅虎',?,?,?)"
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, strkeyurl, keyw, Microsoft.VisualBasic.Left(parenturl, 100), iszero, CStr(Date.Today))
                        sqlCommand.ExecuteNonQuery()
                    End If
                    ' In this and the remaining engine blocks the pause comes before DoEvents.
                    ' Either way both happen before the next engine is queried.
                    Threading.Thread.Sleep(1000 * Convert.ToInt32(NumericUpDown1.Value))
                    My.Application.DoEvents()
                End If
                '检查搜狗排名
                If Me.chk_sogou.Checked Then
                    rk.Keyword = keyw
                    rk.Url = strkeyurl
                    rk.Maxnum = checkkeypos / 10

                    Dim iszero, parenturl, sql As String
                    iszero = rk.GetSogouRank(0, 0, Me.CheckBox17.Checked)
                    If iszero = "0" Then
                        parenturl = "不在前" & checkkeypos & "名"
                    Else
                        parenturl = rk.SogouUrlStr
                    End If

                    SetKeyRank("搜狗", "sogou", strkeyurl, keyw, iszero, parenturl, rk.Sogoustr)

                    sql = "select id from keywords where keys = ? and monthrank = ? and dayrank = '搜狗' and googlenum = ?"
                    sqlCommand.CommandText = sql
                    SetRankSqlParams(sqlCommand, strkeyurl, keyw, CStr(Date.Today))
                    dr = sqlCommand.ExecuteReader()
                    dr.Read()
                    If dr.HasRows Then
                        sql = "update keywords set parentkeys = ?,baidunum = ? where id = " & dr(0)
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, Microsoft.VisualBasic.Left(parenturl, 100), iszero)
                        sqlCommand.ExecuteNonQuery()
                    Else
                        sql = "insert into keywords (keys,monthrank,dayrank,parentkeys,baidunum,googlenum) values (?,?,'搜狗',?,?,?)"
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, strkeyurl, keyw, Microsoft.VisualBasic.Left(parenturl, 100), iszero, CStr(Date.Today))
                        sqlCommand.ExecuteNonQuery()
                    End If
                    Threading.Thread.Sleep(1000 * Convert.ToInt32(NumericUpDown1.Value))
                    My.Application.DoEvents()
                End If
                '检查搜搜排名
                If Me.chk_soso.Checked Then
                    rk.Keyword = keyw
                    rk.Url = strkeyurl
                    rk.Maxnum = checkkeypos / 10

                    Dim iszero, parenturl, sql As String
                    iszero = rk.GetSoSoRank(0, 0, Me.CheckBox17.Checked)
                    If iszero = "0" Then
                        parenturl = "不在前" & checkkeypos & "名"
                    Else
                        parenturl = rk.SoSoUrlStr
                    End If

                    SetKeyRank("搜搜", "soso", strkeyurl, keyw, iszero, parenturl, rk.SoSostr)

                    sql = "select id from keywords where keys = ? and monthrank = ? and dayrank = '搜搜' and googlenum = ?"
                    sqlCommand.CommandText = sql
                    SetRankSqlParams(sqlCommand, strkeyurl, keyw, CStr(Date.Today))
                    dr = sqlCommand.ExecuteReader()
                    dr.Read()
                    If dr.HasRows Then
                        sql = "update keywords set parentkeys = ?,baidunum = ? where id = " & dr(0)
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, Microsoft.VisualBasic.Left(parenturl, 100), iszero)
                        sqlCommand.ExecuteNonQuery()
                    Else
                        sql = "insert into keywords (keys,monthrank,dayrank,parentkeys,baidunum,googlenum) values (?,?,'搜搜',?,?,?)"
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, strkeyurl, keyw, Microsoft.VisualBasic.Left(parenturl, 100), iszero, CStr(Date.Today))
                        sqlCommand.ExecuteNonQuery()
                    End If
                    Threading.Thread.Sleep(1000 * Convert.ToInt32(NumericUpDown1.Value))
                    My.Application.DoEvents()
                End If
                '检查有道排名
                If Me.chk_youdao.Checked Then
                    rk.Keyword = keyw
                    rk.Url = strkeyurl
                    rk.Maxnum = checkkeypos / 10

                    Dim iszero, parenturl, sql As String
                    iszero = rk.GetYoudaoRank(0, 0, Me.CheckBox17.Checked)
                    If iszero = "0" Then
                        parenturl = "不在前" & checkkeypos & "名"
                    Else
                        parenturl = rk.YoudaoUrlStr
                    End If

                    SetKeyRank("有道", "youdao", strkeyurl, keyw, iszero, parenturl, rk.Youdaostr)

                    sql = "select id from keywords where keys = ? and monthrank = ? and dayrank = '有道' and googlenum = ?"
                    sqlCommand.CommandText = sql
                    SetRankSqlParams(sqlCommand, strkeyurl, keyw, CStr(Date.Today))
                    dr = sqlCommand.ExecuteReader()
                    dr.Read()
                    If dr.HasRows Then
                        sql = "update keywords set parentkeys = ?,baidunum = ? where id = " & dr(0)
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, Microsoft.VisualBasic.Left(parenturl, 100), iszero)
                        sqlCommand.ExecuteNonQuery()
                    Else
                        sql = "insert into keywords (keys,monthrank,dayrank,parentkeys,baidunum,googlenum) values (?,?,'有道',?,?,?)"
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, strkeyurl, keyw, Microsoft.VisualBasic.Left(parenturl, 100), iszero, CStr(Date.Today))
                        sqlCommand.ExecuteNonQuery()
                    End If
                    Threading.Thread.Sleep(1000 * Convert.ToInt32(NumericUpDown1.Value))
                    My.Application.DoEvents()
                End If
                '检查必应排名
                If Me.chk_bing.Checked Then
                    rk.Keyword = keyw
                    rk.Url = strkeyurl
                    rk.Maxnum = checkkeypos / 10

                    Dim iszero, parenturl, sql As String
                    iszero = rk.GetBingRank(0, 0, Me.CheckBox17.Checked)
                    If iszero = "0" Then
                        parenturl = "不在前" & checkkeypos & "名"
                    Else
                        parenturl = rk.BingUrlStr
                    End If

                    SetKeyRank("必应", "bing", strkeyurl, keyw, iszero, parenturl, rk.Bingstr)

                    sql = "select id from keywords where keys = ? and monthrank = ? and dayrank = '必应' and googlenum = ?"
                    sqlCommand.CommandText = sql
                    SetRankSqlParams(sqlCommand, strkeyurl, keyw, CStr(Date.Today))
                    dr = sqlCommand.ExecuteReader()
                    dr.Read()
                    If dr.HasRows Then
                        sql = "update keywords set parentkeys = ?,baidunum = ? where id = " & dr(0)
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, Microsoft.VisualBasic.Left(parenturl, 100), iszero)
                        sqlCommand.ExecuteNonQuery()
                    Else
                        sql = "insert into keywords (keys,monthrank,dayrank,parentkeys,baidunum,googlenum) values (?,?,'必应',?,?,?)"
                        dr.Close()
                        sqlCommand.CommandText = sql
                        SetRankSqlParams(sqlCommand, strkeyurl, keyw, Microsoft.VisualBasic.Left(parenturl, 100), iszero, CStr(Date.Today))
                        sqlCommand.ExecuteNonQuery()
                    End If
                    Threading.Thread.Sleep(1000 * Convert.ToInt32(NumericUpDown1.Value))
                    My.Application.DoEvents()
                End If
            Next
        Next
        ' Set once every site and keyword has been processed. Because errors are skipped, this
        ' line is also reached after failures.
        seook1 = True

    End Sub

    ''' <summary>
    ''' Replaces the command's parameters with the given values in order. Each value is added under
    ''' the name "?", since OleDb binds by position, and a Nothing value is sent as an empty string.
    ''' </summary>
    Private Sub SetRankSqlParams(ByVal cmd As OleDbCommand, ByVal ParamArray values() As String)
        cmd.Parameters.Clear()
        For Each v As String In values
            cmd.Parameters.AddWithValue("?", If(v, ""))
        Next
    End Sub


    ''' <summary>
    ''' Adds one result row to ListView26. The seven strings are, in order: engine label, image key,
    ''' site, keyword, rank, found URL or not-found message, and the value kept in Tag.
    ''' </summary>
    Private Sub SetKeyRank(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String)
        On Error Resume Next
        ' When called from a thread other than the one that created the form, the call is
        ' re-posted to the UI thread through Invoke with the same seven arguments, and the UI
        ' branch then does the work.
        If Me.InvokeRequired Then

            Dim ss As New SetTextDelegate5(AddressOf SetKeyRank)
            Me.Invoke(ss, New Object() {v0, v1, v2, v3, v4, v5, v6})

        Else
            Dim lvf As New ListViewItem
            lvf.Text = v0
            lvf.ImageKey = v1
            lvf.SubItems.Add(v2)
            lvf.SubItems.Add(v3)
            lvf.SubItems.Add(v4)
            lvf.SubItems.Add(v5)
            ' The date column is always today's date, converted to text by the list, not a value
            ' passed in.
            lvf.SubItems.Add(Date.Today)
            lvf.Tag = v6
            ListView26.Items.Add(lvf)
        End If
    End Sub

    ''' <summary>
    ''' Opens the Tag of the first selected result through the shell's "Open" verb. Nothing happens
    ''' when nothing is selected or the Tag is empty.
    ''' </summary>
    Private Sub ListView26_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView26.DoubleClick
        If ListView26.SelectedItems.Count = 0 Then
        Else
            If ListView26.SelectedItems(0).Tag <> "" Then
                ShellExecute(Me.Handle.ToInt32(), "Open", CStr(ListView26.SelectedItems(0).Tag), "", "", 1)
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs only once isload is true. In the free edition any choice other than the first entry is
    ''' reverted, along with a notice that only the top ten can be analysed.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        If isload Then
            If lblver.Text = "免费版" Then
                If ComboBox8.SelectedIndex > 0 Then
                    MsgBox("免费版只能分析前十名的关键词排名，请升级正式版！", MsgBoxStyle.Information, "提示")
                    ' Setting SelectedIndex here raises this event again. The second pass sees
                    ' index 0 and runs the rest of the handler normally.
                    ComboBox8.SelectedIndex = 0
                End If
            End If

            ' The combo text is converted with CDbl, so every entry must be numeric. There is no
            ' error handler here. Choosing 1000 shows a note that this depth applies to Baidu
            ' only.
            If CDbl(ComboBox8.Text) = 1000 Then
                MsgBox("仅针对百度有效！")
            End If
            BaseFun.SetReg()
        End If

    End Sub

    ''' <summary>
    ''' Downloads a page as text decoded with the named encoding. On any failure it returns the
    ''' exception text instead of page content, so callers cannot tell the two apart by type.
    ''' </summary>
    Function GetHttpPage0(ByVal url As String, ByVal encode As String, Optional ByVal trytime As Integer = 0) As String
        Try
            Dim myrequest As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
            '生成一个访问时所用的CookieContainer对象
            Dim cc As New CookieContainer()
            '把生成的CookieContainer对象赋给HttpWebRequest的CookieContainer属性
            myrequest.CookieContainer = cc

            ' Sends a fixed browser user-agent string with the request. The timeout is 30000 ms,
            ' or 30 seconds, before GetResponse throws.
            myrequest.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; Maxthon)"
            myrequest.Timeout = 30000

            Dim stream As System.IO.Stream
            Using response As System.Net.WebResponse = myrequest.GetResponse()
                stream = response.GetResponseStream()

                ' The encoding is looked up by name, so "gb2312" decodes a GB2312 page. An unknown
                ' name throws and ends up in the Catch.
                Using reader As New StreamReader(stream, System.Text.Encoding.GetEncoding(encode))

                    GetHttpPage0 = reader.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            GetHttpPage0 = ex.ToString
        End Try
    End Function

    ''' <summary>
    ''' Fills ListView6 with the server IP and location of chkurl, and ListView7 with its title,
    ''' keywords and description, each shown beside its measured size and a suggested limit.
    ''' </summary>
    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        On Error Resume Next
        Dim geo As String
        Dim title, keywords, description As String
        Dim httpcode, metas, head, metakey, metades As String
        Dim geostr, url As String
        ' Looks up chkurl on ip138.com and pulls two pieces out of the returned HTML: the text
        ' between " >> " and "</font", and the text after "<li>本站主数据：" up to "</li>".
        url = "http://www.ip138.com/ips.asp?ip=" & chkurl & "&action=2"
        httpcode = GetHttpPage(url, "gb2312", 10)

        geo = GetMemo(httpcode, " >> ", "</font")
        geostr = GetMemo(httpcode, "<li>本站主数据：", "</li>")

        ' Fetches the page itself with GetHttpPage0, so a failed fetch yields exception text that
        ' is then searched like HTML.
        httpcode = GetHttpPage0(chkurl, "gb2312")

        ' Title and head are taken from the lowercased page, so the title is shown in lowercase.
        title = GetMemo(LCase(httpcode), "<title>", "</title>")
        head = GetMemo(LCase(httpcode), "<head>", "</head>")
        ' Removing double quotes lets one pattern match both quoted and unquoted attributes.
        ' `<meta name="keywords" content="a,b">` becomes `<meta name=keywords content=a,b>`.
        httpcode = Replace(httpcode, Chr(34), "")
        head = Replace(head, Chr(34), "")
        ' With name before content, the text up to the next ">" is split on "content=". In the
        ' example above this gives " content=a,b", then "a,b".
        If InStr(LCase(httpcode), "<meta name=keywords") <> 0 Then
            metas = GetMemo(LCase(httpcode), "<meta name=keywords", ">")
            keywords = Trim(Split(metas, "content=")(1))
        Else
            ' Otherwise the tag is assumed to put content first, and the head text between "<meta
            ' content=" and "name=keywords" is used. A further "content=" inside that text means
            ' earlier tags were captured, so only what follows it is kept.
            metakey = GetMemo(LCase(head), "<meta content=", "name=keywords")
            If InStr(metakey, "content=") <> 0 Then
                keywords = Trim(Split(metakey, "content=")(1))
            Else
                keywords = Trim(metakey)
            End If
        End If

        ' Description is found by the same two patterns as keywords, with "description" in place
        ' of "keywords".
        If InStr(LCase(httpcode), "<meta name=description") <> 0 Then
            metas = GetMemo(LCase(httpcode), "<meta name=description", ">")
            description = Trim(Split(metas, "content=")(1))
        Else
            metades = GetMemo(LCase(head), "<meta content=", "name=description")
            If InStr(metades, "content=") <> 0 Then
                description = Trim(Split(metades, "content=")(1))
            Else
                description = Trim(metades)
            End If
        End If

        ' Each fact is added as a new row whose second column is filled right after, so ListView6
        ' grows by two rows on every click.
        ListView6.Items.Add("网站所在服务器IP")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add(geo)

        ListView6.Items.Add("IP定位")
        ListView6.Items(ListView6.Items.Count - 1).SubItems.Add(geostr)

        ' ListView7 rows hold four columns: field name, extracted text, getsize of that text, and
        ' a suggested maximum of 80, 100 or 200 shown for comparison.
        ListView7.Items.Add("Title")
        ' Each row is addressed as the last item added, so earlier rows are left as they
        ' are.
        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(title)
        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(getsize(title))

        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("<=80")

        ListView7.Items.Add("Keywords")
        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(keywords)
        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(getsize(keywords))
        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("<=100")


        ListView7.Items.Add("Descriptions")
        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(description)
        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(getsize(description))
        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("<=200")

    End Sub

    ''' <summary>
    ''' Each seo* checkbox handler rebuilds the full column layout through ResetColumn instead of
    ''' adding or removing a single column.
    ''' </summary>
    Private Sub seobaidu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seobaidu.CheckedChanged
        ResetColumn()
    End Sub

    Private Sub seogoogle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seogoogle.CheckedChanged
        ResetColumn()

    End Sub



    ''' <summary>
    ''' Rebuilds ListView19's columns from scratch, in a fixed order: site, index counts, backlinks,
    ''' snapshots, 7-day/1-month/1-year index, PR, Alexa, SogouRank. Rows filled into ListView19
    ''' need to follow the same order for values to land under the right headings.
    ''' </summary>
    Private Sub ResetColumn()
        On Error Resume Next
        ListView19.Columns.Clear()
        ' The columns were cleared on the line above, so this test always passes and the site
        ' column always comes first.
        If ListView19.Columns.Count = 0 Then
            ListView19.Columns.Add("查询网站", 124)
        End If
        '收录
        If seoindex.Checked Then
            If Me.seobaidu.Checked Then
                ListView19.Columns.Add("百度收录", 64)
            End If

            If Me.seogoogle.Checked Then
                ListView19.Columns.Add("谷歌收录", 64)
            End If

            If Me.seoyahoo.Checked Then
                ListView19.Columns.Add("雅虎收录", 64)
            End If

            If Me.seosogou.Checked Then
                ListView19.Columns.Add("搜狗收录", 64)
            End If

            If Me.seososo.Checked Then
                ListView19.Columns.Add("搜搜收录", 64)
            End If

            If Me.seoyoudao.Checked Then
                ListView19.Columns.Add("有道收录", 64)
            End If
        End If

        ' Backlink columns cover every engine except Yahoo, even when seoyahoo is ticked.
        If Me.seolink.Checked Then
            If Me.seobaidu.Checked Then
                ListView19.Columns.Add("百度反链", 64)
            End If
            If Me.seogoogle.Checked Then
                ListView19.Columns.Add("谷歌反链", 64)
            End If

            If Me.seosogou.Checked Then
                ListView19.Columns.Add("搜狗反链", 64)
            End If

            If Me.seososo.Checked Then
                ListView19.Columns.Add("搜搜反链", 64)
            End If

            If Me.seoyoudao.Checked Then
                ListView19.Columns.Add("有道反链", 64)
            End If
        End If

        ' Snapshot columns cover every engine except Google, even when seogoogle is ticked.
        If Me.seosnap.Checked Then
            If Me.seobaidu.Checked Then
                ListView19.Columns.Add("百度快照", 64)
            End If

            If Me.seoyahoo.Checked Then
                ListView19.Columns.Add("雅虎快照", 64)
            End If

            If Me.seosogou.Checked Then
                ListView19.Columns.Add("搜狗快照", 64)
            End If

            If Me.seososo.Checked Then
                ListView19.Columns.Add("搜搜快照", 64)
            End If

            If Me.seoyoudao.Checked Then
                ListView19.Columns.Add("有道快照", 64)
            End If
        End If


        ' Only Baidu and Google get the three time-window index columns, each 84 pixels wide.
        If Me.seozd.Checked Then
            If Me.seobaidu.Checked Then
                ListView19.Columns.Add("百度七日收录", 84)
                ListView19.Columns.Add("百度一月收录", 84)
                ListView19.Columns.Add("百度一年收录", 84)

            End If
            If Me.seogoogle.Checked Then
                ListView19.Columns.Add("谷歌七日收录", 84)
                ListView19.Columns.Add("谷歌一月收录", 84)
                ListView19.Columns.Add("谷歌一年收录", 84)
            End If

        End If

        If Me.seopr.Checked Then
            ListView19.Columns.Add("PR", 32)
        End If


        If Me.seoalexa.Checked Then
            ListView19.Columns.Add("Alexa", 64)
        End If

        If Me.seosogourank.Checked Then
            ListView19.Columns.Add("SogouRank", 74)
        End If


        '导出的列
        ListView22.Columns.Clear()
        For i As Integer = 0 To ListView19.Columns.Count - 1
            ListView22.Columns.Add(ListView19.Columns(i).Text.Trim)
        Next

    End Sub

    Private Sub seoyahoo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seoyahoo.CheckedChanged
        ResetColumn()

    End Sub

    Private Sub seoindex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seoindex.CheckedChanged
        ResetColumn()

    End Sub

    Private Sub seolink_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seolink.CheckedChanged
        ResetColumn()

    End Sub

    Private Sub seosnap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seosnap.CheckedChanged
        ResetColumn()
    End Sub

    Private Sub seosogou_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seosogou.CheckedChanged
        ResetColumn()

    End Sub

    Private Sub seososo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seososo.CheckedChanged
        ResetColumn()

    End Sub

    Private Sub seoyoudao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seoyoudao.CheckedChanged
        ResetColumn()

    End Sub

    Private Sub seozd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seozd.CheckedChanged
        ResetColumn()

    End Sub

    Private Sub seopr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seopr.CheckedChanged
        ResetColumn()

    End Sub

    Private Sub seoalexa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seoalexa.CheckedChanged
        ResetColumn()

    End Sub

    Private Sub seosogourank_CheckedChanged(sender As Object, e As EventArgs) Handles seosogourank.CheckedChanged
        ResetColumn()
    End Sub

    Private Sub Button57_MouseCaptureChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.MouseCaptureChanged

    End Sub
    ''' <summary>
    ''' Records "listview19" in lastexport before showing ContextMenuStrip5. The menu opens at the
    ''' click point, which is measured relative to Button57, so it appears under the cursor.
    ''' </summary>
    Private Sub Button57_MouseDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button57.MouseDown
        lastexport = "listview19"
        ContextMenuStrip5.Show(Button57, e.Location)
    End Sub

    ''' <summary>
    ''' Calls BaseFun.SetReg on every change once isload is true, so toggles made before that are
    ''' not passed on.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If isload Then
            BaseFun.SetReg()
        End If


    End Sub


End Class
