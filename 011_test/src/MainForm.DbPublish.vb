Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pause flag for the batch loop in Button44_Click. The loop checks it at the top of each pass,
    ''' and the handler's own pause branch clears it during a DoEvents call.
    ''' </summary>
    Private plwyc_isdoing As Boolean
    ''' <summary>
    ''' Pause flag shared by the MySQL, SQL Server and Access publish handlers. Each sets it True
    ''' when it starts and stops its loop at the next item once it is False, so a click on any
    ''' publisher's pause branch clears it for all three.
    ''' </summary>
    Private dbpost_isdoing As Boolean

    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to these controls.
    ''' </summary>
    Friend WithEvents ListView8 As System.Windows.Forms.ListView
    Friend WithEvents ComboBox25 As System.Windows.Forms.ComboBox
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents ComboBox26 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox27 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox28 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox29 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox30 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox31 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox32 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents ListView9 As System.Windows.Forms.ListView
    Friend WithEvents ComboBox42 As System.Windows.Forms.ComboBox
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents ComboBox43 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox36 As System.Windows.Forms.ComboBox
    Friend WithEvents lblver As System.Windows.Forms.Label
    Friend WithEvents status1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statuspg As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents status4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBox77 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox75 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox78 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox76 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox79 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox77 As System.Windows.Forms.ComboBox

    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        ' The button is disabled while GetContent1 fills ListView7, so it cannot start a second
        ' load before this one returns. ListView7 is the list the Access publisher in
        ' Button50_Click reads.
        Button47.Enabled = False
        BaseFun.GetContent1(ListView7, ComboBox24.Text, ComboBox23.Text)
        Button47.Enabled = True
    End Sub
    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        ' Acts on ListView8, the list that the SQL Server publisher in Button51_Click reads, and
        ' passes an empty second argument.
        BaseFun.DelListDb(ListView8, "")
    End Sub
    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        ' Same call as Button52_Click, but on ListView9, the list the MySQL publisher in
        ' Button60_Click reads.
        BaseFun.DelListDb(ListView9, "")
    End Sub
    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        Button54.Enabled = False
        ' Fills ListView8 from the two combo selections. The button stays disabled until the call
        ' returns.
        BaseFun.GetContent1(ListView8, ComboBox26.Text, ComboBox25.Text)
        Button54.Enabled = True
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        Button63.Enabled = False
        ' Fills ListView9, the MySQL publisher's source list, in the same way.
        BaseFun.GetContent1(ListView9, ComboBox43.Text, ComboBox42.Text)
        Button63.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the body of a single-quoted SQL string literal; the caller adds the surrounding
    ''' quotes. Quotes are doubled, so O'Brien becomes O''Brien. When escapeBackslash is True,
    ''' backslashes are doubled first, so a\b becomes a\\b; doing backslashes first leaves the
    ''' doubled quotes untouched. A Nothing text returns an empty string.
    ''' </summary>
    Private Function SqlQuote(ByVal value As Object, ByVal escapeBackslash As Boolean) As String
        Dim text As String = CStr(value)
        If text Is Nothing Then Return ""
        If escapeBackslash Then text = text.Replace("\", "\\")
        Return text.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds a complete MySQL literal, not just its body. The text is encoded as gb2312 bytes and
    ''' written as a charset-introduced hex literal. For example, "ab" gives bytes 61 62 and returns
    ''' _gb2312 0x6162. Quotes and backslashes in the text need no escaping because they become hex
    ''' digits. Null or empty input returns the empty literal ''.
    ''' </summary>
    Private Function MySqlLiteral(ByVal value As Object) As String
        Dim text As String = CStr(value)
        If String.IsNullOrEmpty(text) Then Return "''"
        Dim bytes As Byte() = System.Text.Encoding.GetEncoding("gb2312").GetBytes(text)
        Return "_gb2312 0x" & BitConverter.ToString(bytes).Replace("-", "")
    End Function

    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        ' Every failing statement is skipped and execution continues with the next one, so a
        ' failed query or conversion does not stop the loop.
        On Error Resume Next
        ' Publishing is refused while the version label shows the free-edition text.
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If


        ' The button caption doubles as the state. The start caption begins a run; any other
        ' caption means a run is in progress, and a click takes the pause branch at the end of
        ' this handler. That click is delivered through the DoEvents call in the loop.
        If Button60.Text = "开始发布" Then
            dbpost_isdoing = True
            ' CheckLvSel tests whether ListView9 has any checked item; if not, the message at the
            ' else branch is shown instead.
            If BaseFun.CheckLvSel(ListView9) Then

                ' The MySQL connection must already have been created elsewhere before publishing.
                ' A connection that exists but is closed is opened below.
                If BaseFun.mysqlConn Is Nothing Then
                    MsgBox("请先打开数据库获取数据表!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")

                    Exit Sub
                End If
                If ComboBox41.Text = "" Then
                    MsgBox("必须设置文章标题字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If


                If ComboBox40.Text = "" Then
                    MsgBox("必须设置文章内容字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                If ComboBox41.Text = ComboBox40.Text Then
                    MsgBox("文章内容字段和标题字段不能相同！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                Dim postsql As String
                status1.Text = "进行中..."
                Button60.Text = "暂停发布"

                ' Opens the connection only when it is closed, so a connection left open by table
                ' loading is reused as is.
                If BaseFun.mysqlConn.State = ConnectionState.Closed Then BaseFun.mysqlConn.Open()

                Dim mysqlcom As New MySQLDriverCS.MySQLCommand
                mysqlcom.Connection = BaseFun.mysqlConn
                ' Sets the session character set to gb2312, matching the _gb2312 hex literals that
                ' MySqlLiteral produces for the title check and the insert values.
                mysqlcom.CommandText = "Set Names 'gb2312'"
                mysqlcom.ExecuteNonQuery()
                mysqlcom.Dispose()
                ' Points DbFun's MySQL helpers at this connection, so mysqldb_check below runs on
                ' the same session that had its names set.
                DbFun.mysqldbconn = BaseFun.mysqlConn
                Dim i As Integer
                Dim postnum As Integer = 0

                Dim checksql As String
                ' The progress maximum is the number of checked items, not the total item count.
                ' For example, 3 checked out of 10 gives a maximum of 3. Because processed items
                ' are unchecked, a resumed run counts only the items that remain.
                i = BaseFun.CheckLvSelNum(ListView9)
                statuspg.Maximum = i
                statuspg.Value = 0
                statuspg.Minimum = 0
                Dim title As String
                Dim j As Integer
                Dim check1 As Boolean
                For j = 0 To ListView9.Items.Count - 1
                    ' Checked before each item. A pause click arrives through DoEvents at the end
                    ' of the previous iteration, so the run stops between items and leaves
                    ' unprocessed items checked for a later restart.
                    If dbpost_isdoing = False Then
                        status1.Text = "已暂停"
                        Button60.Text = "开始发布"
                        Exit Sub
                    End If


                    ' Unchecked items are skipped entirely; they neither advance the progress bar
                    ' nor count toward postnum.
                    If ListView9.Items(j).Checked Then

                        ' With the duplicate option on, the row is skipped when the target table
                        ' already has a row whose title column equals this item's trimmed text.
                        ' With the option off, every checked item is inserted.
                        If CheckBox11.Checked Then
                            checksql = "select * from " & ComboBox36.Text.Trim & " where " & ComboBox41.Text.Trim & "=" & MySqlLiteral(ListView9.Items(j).Text.Trim)

                            ' A True result means a matching row exists, so check1 becomes False
                            ' and the insert is skipped. The item is still unchecked and counted
                            ' in the progress bar below.
                            If DbFun.mysqldb_check(checksql) = True Then
                                check1 = False
                            Else
                                check1 = True
                            End If
                        Else
                            check1 = True
                        End If

                        If check1 = True Then
                            '新增数据
                            postnum = postnum + 1
                            ' The column list and the values list are built with the same
                            ' conditions in the same order: title, content, then each optional
                            ' field whose combo is set. This keeps each value aligned with its
                            ' column. A change to one list must be mirrored in the other.
                            postsql = "insert into " & ComboBox36.Text.Trim & "(" & ComboBox41.Text.Trim & "," & ComboBox40.Text.Trim
                            '获取设置了的 其他字段 然后循环获取数据

                            If ComboBox39.Text <> "" Then
                                postsql = postsql & "," & ComboBox39.Text.Trim
                            End If

                            If ComboBox38.Text <> "" Then
                                postsql = postsql & "," & ComboBox38.Text.Trim
                            End If

                            If ComboBox37.Text <> "" Then
                                postsql = postsql & "," & ComboBox37.Text.Trim
                            End If

                            If ComboBox75.Text <> "" Then
                                postsql = postsql & "," & ComboBox75.Text.Trim
                            End If

                            If ComboBox76.Text <> "" Then
                                postsql = postsql & "," & ComboBox76.Text.Trim
                            End If

                            If ComboBox77.Text <> "" Then
                                postsql = postsql & "," & ComboBox77.Text.Trim
                            End If

                            ' The title comes from the item text, and the content from the item's
                            ' Tag rather than a subitem.
                            postsql = postsql & ") values (" & MySqlLiteral(ListView9.Items(j).Text.Trim) & "," & MySqlLiteral(ListView9.Items(j).Tag)

                            If ComboBox39.Text <> "" Then
                                ' Subitem 5 feeds the ComboBox39 column, subitem 4 the ComboBox38
                                ' column and subitem 3 the ComboBox37 column. This column mapping
                                ' is the same in all three publishers.
                                postsql = postsql & "," & MySqlLiteral(ListView9.Items(j).SubItems.Item(5).Text.Trim)
                            End If

                            If ComboBox38.Text <> "" Then
                                postsql = postsql & "," & MySqlLiteral(ListView9.Items(j).SubItems.Item(4).Text.Trim)
                            End If

                            If ComboBox37.Text <> "" Then
                                ' Falls back to subitem 2 when subitem 3 is blank after trimming.
                                ' For example, subitem 3 "" and subitem 2 "abc" inserts "abc".
                                ' This fallback exists only in the MySQL publisher.
                                postsql = postsql & "," & MySqlLiteral(IIf(ListView9.Items(j).SubItems.Item(3).Text.Trim = "", ListView9.Items(j).SubItems.Item(2).Text.Trim, ListView9.Items(j).SubItems.Item(3).Text.Trim))
                            End If

                            If ComboBox75.Text <> "" Then
                                ' Written as a bare number without quotes, so TextBox77 must hold
                                ' an integer. A non-numeric value raises an error, and On Error
                                ' Resume Next skips this append.
                                postsql = postsql & "," & CInt(TextBox77.Text.Trim)
                            End If

                            If ComboBox76.Text <> "" Then
                                ' TextBox78's value is the same for every row in the run.
                                postsql = postsql & "," & MySqlLiteral(TextBox78.Text.Trim)
                            End If

                            If ComboBox77.Text <> "" Then
                                If TextBox79.Text.Trim <> "" Then
                                    postsql = postsql & "," & MySqlLiteral(TextBox79.Text.Trim)
                                Else
                                    ' Without an explicit TextBox79 value, a value is made from
                                    ' the current date and time with colons, slashes, hyphens and
                                    ' spaces removed. For example, a time part of 12:05:09
                                    ' contributes 120509. Two rows in the same second would
                                    ' produce the same string, so "1" is appended when list1
                                    ' already holds it. The result is added to list1 and quoted
                                    ' directly, since it contains no quote characters.
                                    title = CStr(Date.Now).Replace(":", "").Replace("/", "").Replace("-", "").Replace(" ", "")
                                    If list1.Count > 0 Then
                                        If list1.Contains(title) Then
                                            title = title & "1"
                                        End If
                                    End If
                                    list1.Add(title)
                                    postsql = postsql & ",'" & title & "'"
                                End If
                            End If

                            postsql = postsql & ")"

                            ' Executes the finished insert. A failure here is skipped by On Error
                            ' Resume Next, but postnum has already been incremented, so the final
                            ' count includes attempted inserts.
                            mysqldb_do(postsql)

                        End If
                        ' Unchecking marks the item as processed, whether it was inserted or
                        ' skipped as a duplicate, so a restart after a pause does not repeat it.
                        ListView9.Items(j).Checked = False
                        statuspg.Value = statuspg.Value + 1
                        ' Shows inserted rows against the total checked at start. Duplicates
                        ' advance the bar but not the first number, so 2/3 can end a complete run.
                        status4.Text = postnum & "/" & statuspg.Maximum
                        ' Processes pending UI messages, including a pause click on Button60,
                        ' between items.
                        My.Application.DoEvents()
                    End If

                Next

                status1.Text = "就绪"
                Button60.Text = "开始发布"
                MsgBox("发布完成，本次共发布成功" & postnum & "条数据！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Else
                MsgBox("请至少选取一条本地库数据进行发布！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            End If
            ' Resets the caption on every path through the start branch, including the
            ' no-selection message.
            Button60.Text = "开始发布"
        Else
            ' Pause request: clearing the flag makes the running loop exit at its next iteration
            ' check.
            dbpost_isdoing = False
            Button60.Text = "开始发布"
        End If
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        On Error Resume Next
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If


        ' Same start/pause protocol as Button60_Click, applied to ListView8 and the SQL Server
        ' connection.
        If Button51.Text = "开始发布" Then
            dbpost_isdoing = True
            If BaseFun.CheckLvSel(ListView8) Then
                ' Unlike the MySQL publisher, this does not open the connection or set a character
                ' set. The connection is only handed to DbFun below.
                If BaseFun.sqlserverConn Is Nothing Then
                    MsgBox("请先打开数据库获取数据表!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")

                    Exit Sub
                End If
                If ComboBox32.Text = "" Then
                    MsgBox("必须设置文章标题字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If


                If ComboBox31.Text = "" Then
                    MsgBox("必须设置文章内容字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                If ComboBox31.Text = ComboBox32.Text Then
                    MsgBox("文章内容字段和标题字段不能相同！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If

                status1.Text = "进行中..."
                Button51.Text = "暂停发布"
                ' Gives DbFun's SQL Server helpers this connection before sqldb_check and sqldb_do
                ' run.
                DbFun.sqldbconn = BaseFun.sqlserverConn
                Dim postsql As String
                Dim i As Integer


                Dim postnum As Integer = 0
                Dim checksql As String
                i = BaseFun.CheckLvSelNum(ListView8)
                statuspg.Maximum = i
                statuspg.Value = 0
                statuspg.Minimum = 0
                Dim j As Integer
                Dim check1 As Boolean
                For j = 0 To ListView8.Items.Count - 1
                    If dbpost_isdoing = False Then
                        status1.Text = "已暂停"
                        Button51.Text = "开始发布"
                        Exit Sub
                    End If
                    If ListView8.Items(j).Checked Then

                        ' The duplicate check uses CheckBox10 and compares the title column in the
                        ' table named by ComboBox27.
                        If CheckBox10.Checked Then
                            ' Values here are quoted with SqlQuote and escapeBackslash False,
                            ' because SQL Server string literals treat a backslash as an ordinary
                            ' character. Only quotes are doubled.
                            checksql = "select * from " & ComboBox27.Text.Trim & " where " & ComboBox32.Text.Trim & "='" & SqlQuote(ListView8.Items(j).Text.Trim, False) & "'"

                            ' True means a row with this title already exists, so the insert is
                            ' skipped.
                            If DbFun.sqldb_check(checksql) = True Then
                                check1 = False
                            Else
                                check1 = True
                            End If
                        Else
                            check1 = True
                        End If

                        If check1 = True Then
                            '新增数据
                            postnum = postnum + 1
                            ' Up to three optional columns, from ComboBox30, 29 and 28, follow
                            ' title and content. Their order must match the values appended below.
                            postsql = "insert into " & ComboBox27.Text.Trim & "(" & ComboBox32.Text.Trim & "," & ComboBox31.Text.Trim
                            '获取设置了的 其他字段 然后循环获取数据

                            If ComboBox30.Text <> "" Then
                                postsql = postsql & "," & ComboBox30.Text.Trim
                            End If

                            If ComboBox29.Text <> "" Then
                                postsql = postsql & "," & ComboBox29.Text.Trim
                            End If

                            If ComboBox28.Text <> "" Then
                                postsql = postsql & "," & ComboBox28.Text.Trim
                            End If


                            ' Every value is wrapped in single quotes, including the Tag content,
                            ' which CStr turns into text inside SqlQuote.
                            postsql = postsql & ") values ('" & SqlQuote(ListView8.Items(j).Text.Trim, False) & "','" & SqlQuote(ListView8.Items(j).Tag, False) & "'"

                            If ComboBox30.Text <> "" Then
                                postsql = postsql & ",'" & SqlQuote(ListView8.Items(j).SubItems.Item(5).Text.Trim, False) & "'"
                            End If

                            If ComboBox29.Text <> "" Then
                                postsql = postsql & ",'" & SqlQuote(ListView8.Items(j).SubItems.Item(4).Text.Trim, False) & "'"
                            End If

                            If ComboBox28.Text <> "" Then
                                ' Subitem 3 is used as is, with no fallback to subitem 2.
                                postsql = postsql & ",'" & SqlQuote(ListView8.Items(j).SubItems.Item(3).Text.Trim, False) & "'"
                            End If

                            postsql = postsql & ")"
                            ' Runs through DbFun with the connection set above. On failure the row
                            ' is still counted in postnum.
                            DbFun.sqldb_do(postsql)


                        End If
                        ' Unchecked so that a resumed run does not republish this item.
                        ListView8.Items(j).Checked = False
                        statuspg.Value = statuspg.Value + 1
                        status4.Text = postnum & "/" & statuspg.Maximum
                        ' Lets a pause click on Button51 be handled before the next item.
                        My.Application.DoEvents()
                    End If

                Next
                status1.Text = "就绪"
                Button51.Text = "开始发布"
                MsgBox("发布完成，本次共发布成功" & postnum & "条数据！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Else
                MsgBox("请至少选取一条本地库数据进行发布！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            End If
            Button51.Text = "开始发布"
        Else
            ' Clears the shared flag so the running loop exits before its next item.
            dbpost_isdoing = False
            Button51.Text = "开始发布"
        End If

    End Sub

    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        On Error Resume Next
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If


        ' Same start/pause protocol, applied to ListView7 and the Access connection.
        If Button50.Text = "开始发布" Then
            dbpost_isdoing = True
            If BaseFun.CheckLvSel(ListView7) Then
                ' The Access connection must already exist.
                If BaseFun.accessConn Is Nothing Then
                    MsgBox("请先打开数据库获取数据表!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")

                    Exit Sub
                End If
                If ComboBox14.Text = "" Then
                    MsgBox("必须设置文章标题字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If


                If ComboBox13.Text = "" Then
                    MsgBox("必须设置文章内容字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                If ComboBox13.Text = ComboBox14.Text Then
                    MsgBox("文章内容字段和标题字段不能相同！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If

                status1.Text = "进行中..."
                Button50.Text = "暂停发布"
                ' DbFun.dbconn is switched to the Access connection only for this run. It is
                ' restored to BaseFun.myConn both on pause and after the loop, so later DbFun
                ' calls go back to myConn. The validation exits above return before the switch, so
                ' they need no restore.
                DbFun.dbconn = BaseFun.accessConn
                Dim postsql As String
                Dim i As Integer


                Dim postnum As Integer = 0
                Dim checksql As String
                i = BaseFun.CheckLvSelNum(ListView7)
                statuspg.Maximum = i
                statuspg.Value = 0
                statuspg.Minimum = 0
                Dim j As Integer
                Dim check1 As Boolean
                For j = 0 To ListView7.Items.Count - 1
                    If dbpost_isdoing = False Then
                        ' Restores the default connection before leaving on pause; without this,
                        ' DbFun would keep using the Access connection after the run.
                        DbFun.dbconn = BaseFun.myConn
                        status1.Text = "已暂停"
                        Button50.Text = "开始发布"
                        Exit Sub
                    End If
                    If ListView7.Items(j).Checked Then

                        If CheckBox9.Checked Then
                            ' The duplicate check uses CheckBox9 and the table named in
                            ' ComboBox11, with the same quoting as SQL Server.
                            checksql = "select * from " & ComboBox11.Text.Trim & " where " & ComboBox14.Text.Trim & "='" & SqlQuote(ListView7.Items(j).Text.Trim, False) & "'"

                            If DbFun.db_check(checksql) = True Then
                                check1 = False
                            Else
                                check1 = True
                            End If
                        Else
                            check1 = True
                        End If

                        If check1 = True Then
                            '新增数据
                            postnum = postnum + 1
                            ' The optional columns here come from ComboBox12, 15 and 16, in that
                            ' order. They map to subitems 5, 4 and 3 in the values below.
                            postsql = "insert into " & ComboBox11.Text.Trim & "(" & ComboBox14.Text.Trim & "," & ComboBox13.Text.Trim
                            '获取设置了的 其他字段 然后循环获取数据

                            If ComboBox12.Text <> "" Then
                                postsql = postsql & "," & ComboBox12.Text.Trim
                            End If

                            If ComboBox15.Text <> "" Then
                                postsql = postsql & "," & ComboBox15.Text.Trim
                            End If

                            If ComboBox16.Text <> "" Then
                                postsql = postsql & "," & ComboBox16.Text.Trim
                            End If

                            postsql = postsql & ") values ('" & SqlQuote(ListView7.Items(j).Text.Trim, False) & "','" & SqlQuote(ListView7.Items(j).Tag, False) & "'"

                            If ComboBox12.Text <> "" Then
                                postsql = postsql & ",'" & SqlQuote(ListView7.Items(j).SubItems.Item(5).Text.Trim, False) & "'"
                            End If

                            If ComboBox15.Text <> "" Then
                                postsql = postsql & ",'" & SqlQuote(ListView7.Items(j).SubItems.Item(4).Text.Trim, False) & "'"
                            End If

                            If ComboBox16.Text <> "" Then
                                postsql = postsql & ",'" & SqlQuote(ListView7.Items(j).SubItems.Item(3).Text.Trim, False) & "'"
                            End If

                            postsql = postsql & ")"

                            ' Executes the insert through DbFun on the Access connection set
                            ' above.
                            DbFun.db_do(postsql)
                        End If
                        ListView7.Items(j).Checked = False
                        statuspg.Value = statuspg.Value + 1
                        status4.Text = postnum & "/" & statuspg.Maximum
                        My.Application.DoEvents()
                    End If
                Next
                ' Restores the default connection after a completed run, matching the restore on
                ' pause.
                DbFun.dbconn = BaseFun.myConn
                status1.Text = "就绪"
                Button50.Text = "开始发布"
                MsgBox("发布完成，本次共发布成功" & postnum & "条数据！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Else
                MsgBox("请至少选取一条本地库数据进行发布！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            End If
            Button50.Text = "开始发布"
        Else
            ' Pause branch: clearing the flag stops the Access loop at its next item.
            Button50.Text = "开始发布"
            dbpost_isdoing = False
        End If
    End Sub

    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        On Error Resume Next
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        ' Same caption-as-state pattern, applied to a separate flag and ListView6.
        If Button44.Text = "开始批量伪原创" Then
            plwyc_isdoing = True
            '先检查是否有选取了伪原创数据：
            If BaseFun.CheckLvSel(ListView6) = True Then
                Dim content_vcman As String
                Dim title As String
                Dim j As Integer
                ' Untyped so that it can hold the string array returned by Split.
                Dim content_vcman_info
                Dim o As Integer = 0

                status1.Text = "进行中..."
                Button44.Text = "暂停批量伪原创"
                Dim wycinfo As String

                ' The progress maximum is the number of checked items in ListView6.
                j = BaseFun.CheckLvSelNum(ListView6)
                statuspg.Maximum = j
                statuspg.Value = o
                statuspg.Minimum = 0
                Dim i As Integer
                For i = 0 To ListView6.Items.Count - 1
                    If plwyc_isdoing = False Then
                        status1.Text = "已暂停"
                        Button44.Text = "开始批量伪原创"
                        Exit Sub
                    End If

                    If ListView6.Items(i).Checked = True Then


                        ' The bar advances before processing, so an item whose save fails still
                        ' moves it. The count o is incremented only after a successful save.
                        statuspg.Value = statuspg.Value + 1

                        title = ListView6.Items(i).Text.Trim
                        ' The item text is the title, and subitem 1 holds the content passed to
                        ' BaseFun.wyc.
                        content_vcman = ListView6.Items(i).SubItems.Item(1).Text

                        ' The result is expected to be the title and the content joined by the
                        ' marker string split on below. ComboBox22's text is passed as the first
                        ' argument.
                        wycinfo = BaseFun.wyc(ComboBox22.Text.Trim, title, content_vcman)

                        ' Element 0 is the returned title and element 1 the returned content. If
                        ' the marker is missing, reading element 1 fails; On Error Resume Next
                        ' skips that line, and content_vcman keeps its original text.
                        content_vcman_info = Split(wycinfo, "[=lormevio=]")
                        title = content_vcman_info(0)
                        content_vcman = content_vcman_info(1)
                        ' Clears any error left by the wyc call or the split, so the check after
                        ' SaveToFile reacts only to a save failure.
                        Err.Clear()
                        ' Only the processed content is written, to the path held in the item's
                        ' Tag.
                        BaseFun.SaveToFile(content_vcman, ListView6.Items(i).Tag)
                        ' On a failed save, the item stays checked and o is not incremented, so a
                        ' later run retries it.
                        If Err.Number <> 0 Then Err.Clear() : Continue For

                        o = o + 1

                        ' Unchecked only after a successful save.
                        ListView6.Items(i).Checked = False
                        status4.Text = o & "/" & statuspg.Maximum
                        ' Lets a pause click on Button44 clear plwyc_isdoing before the next item.
                        My.Application.DoEvents()
                    End If
                Next
                Button44.Text = "开始批量伪原创"
                status1.Text = "就绪"
                ' Reports o, the number of successful saves, which can be lower than the number of
                ' items checked at the start.
                MsgBox("成功完成" & o & "条数据的批量伪原创！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Else
                MsgBox("请至少选取一条数据进行批量伪原创！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            End If
            Button44.Text = "开始批量伪原创"

        Else
            ' Pause request for the batch loop. It uses its own flag, so it does not affect a
            ' running publisher.
            plwyc_isdoing = False
            Button44.Text = "开始批量伪原创"
        End If

    End Sub

End Class
