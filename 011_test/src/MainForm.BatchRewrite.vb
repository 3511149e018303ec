Imports System.Data.OleDb
Imports MySQLDriverCS

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "控件声明"
    ''' <summary>
    ''' Declared WithEvents so that TabPage6_Resize, in the region below, can handle its Resize
    ''' event.
    ''' </summary>
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Holds the Access rows loaded by Button39_Click. Each item's Text is the title, SubItems(1)
    ''' is the body, and Tag is the raw id value. Button41_Click later writes that id into its WHERE
    ''' clause.
    ''' </summary>
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
#End Region

#Region "批量伪原创"
    ''' <summary>
    ''' The same button both starts and pauses. While the caption shows the start text, the handler
    ''' runs over the checked rows of ListView2. Otherwise it only clears plwyc_isdoing, which the
    ''' running loop checks before each row. A second click can reach this branch because the loop
    ''' calls DoEvents after every row.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Errors do not throw here. Each step that can fail is followed by a check of Err, which
        ' skips the current row and leaves it checked.
        On Error Resume Next
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        If Button8.Text = "开始批量伪原创" Then
            ' The flag is raised before the loop starts. Only the pause branch of this handler
            ' clears it again.
            plwyc_isdoing = True '开始批量伪原创
            If CheckLvSel(ListView2) = True Then
                status1.Text = "进行中..."
                Button8.Text = "暂停批量伪原创"
                Dim i, seln, tit As Integer
                Dim body As String 'content
                tit = 0
                ' The progress bar counts checked rows, not all rows. With 3 of 10 rows checked,
                ' Maximum is 3. The bar steps once per checked row even when that row later fails,
                ' while tit counts only rows that were actually written.
                seln = CheckLvSelNum(ListView2)
                statuspg.Maximum = seln
                statuspg.Value = tit
                statuspg.Minimum = 0

                Dim strs
                Dim s_tmp, wstr_sql, ttl As String
                ' Every row is visited, so the pause check runs even on unchecked rows.
                For i = 0 To ListView2.Items.Count - 1
                    ' Pausing leaves without the completion message. Finished rows are already
                    ' unchecked, so the next start resumes with only the rows still checked.
                    If plwyc_isdoing = False Then
                        status1.Text = "已暂停"
                        Button8.Text = "开始批量伪原创"
                        Exit Sub
                    End If
                    If ListView2.Items(i).Checked = True Then
                        ' Clears any error left by the previous row, so this row is judged only by
                        ' its own steps.
                        Err.Clear()
                        statuspg.Value = statuspg.Value + 1
                        ttl = ListView2.Items(i).Text.Trim
                        ' The body is re-read from the content table by the id stored in Tag,
                        ' rather than taken from the list view.
                        body = db_query("content", "content", "id=" & ListView2.Items(i).Tag)
                        s_tmp = wyc(ComboBox5.Text.Trim, ttl, body)
                        ' wyc returns the title and body joined by the marker, which becomes
                        ' strs(0) and strs(1). If the marker is missing, reading strs(1) raises an
                        ' error. Body then keeps its old value, and the check below skips the row.
                        strs = Split(s_tmp, "[=lormevio=]")
                        ttl = strs(0)
                        body = strs(1)
                        If Err.Number <> 0 Then Err.Clear() : Continue For
                        ' Each straight single quote is turned into a full-width ’, so text such
                        ' as it's cannot end the SQL string literal early.
                        wstr_sql = "update content set content = '" & body.Replace("'", "’") & "',title = '" & ttl.Replace("'", "’") & "' where id = " & ListView2.Items(i).Tag
                        db_do(wstr_sql)
                        If Err.Number <> 0 Then Err.Clear() : Continue For

                        tit = tit + 1
                        ' Unchecking marks the row as done. This is what lets a paused run resume
                        ' without repeating work.
                        ListView2.Items(i).Checked = False
                        status4.Text = tit & "/" & statuspg.Maximum
                        ' Keeps the form responsive and lets a second click on Button8 reach the
                        ' pause branch.
                        My.Application.DoEvents()
                    End If
                Next
                Button8.Text = "开始批量伪原创"
                status1.Text = "就绪"
                MsgBox("成功完成" & tit & "条数据的批量伪原创！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("请至少选取一条数据进行批量伪原创！", MsgBoxStyle.Information, "提示")
            End If
            ' Restores the caption on both paths, including the one where nothing was checked.
            Button8.Text = "开始批量伪原创"
        Else
            plwyc_isdoing = False
            Button8.Text = "开始批量伪原创"
        End If
    End Sub

    ''' <summary>
    ''' Follows the same start/pause pattern as Button8_Click, but writes to the Access file through
    ''' accessConn. ComboBox7 names the table, ComboBox9 the body column, ComboBox8 the title column
    ''' and ComboBox68 the id column. The body comes from SubItems(1), not from a new query.
    ''' </summary>
    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        On Error Resume Next
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        If Button41.Text = "开始批量伪原创" Then
            ' OpenAccess must have succeeded first; a failed open leaves accessConn as Nothing.
            If accessConn Is Nothing Then
                MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            plwyc_isdoing = True '开始批量伪原创

            If CheckLvSel(ListView3) = True Then
                ' A single command serves every row; only its CommandText changes.
                Dim oleCmd As New OleDbCommand
                oleCmd.Connection = accessConn
                Button41.Text = "暂停批量伪原创"
                status1.Text = "进行中..."
                Dim i, seln, tit As Integer
                Dim b As String
                tit = 0
                seln = CheckLvSelNum(ListView3)
                statuspg.Maximum = seln
                statuspg.Value = tit
                statuspg.Minimum = 0
                Dim strs
                Dim s_tmp, wstr_sql, ttl As String
                For i = 0 To ListView3.Items.Count - 1
                    If plwyc_isdoing = False Then
                        status1.Text = "已暂停"
                        Button41.Text = "开始批量伪原创"
                        ' The command is released here because this early exit skips the Dispose
                        ' after the loop.
                        oleCmd.Dispose()
                        Exit Sub
                    End If

                    If ListView3.Items(i).Checked = True Then
                        statuspg.Value = statuspg.Value + 1
                        ttl = ListView3.Items(i).Text.Trim
                        b = ListView3.Items(i).SubItems(1).Text
                        s_tmp = wyc(ComboBox6.Text.Trim, ttl, b)
                        strs = Split(s_tmp, "[=lormevio=]")
                        ttl = strs(0)
                        b = strs(1)
                        ' The first attempt writes the id unquoted, which suits numeric key
                        ' columns.
                        wstr_sql = "update " & ComboBox7.Text.Trim & " set " & ComboBox9.Text.Trim & " = '" & b.Replace("'", "’") & "'," & ComboBox8.Text.Trim & " = '" & ttl.Replace("'", "’") & "' where " & ComboBox68.Text.Trim & " = " & ListView3.Items(i).Tag
                        oleCmd.CommandText = wstr_sql
                        ' Clears Err right before the execute, so Err.Description reflects only
                        ' this statement.
                        Err.Clear()
                        oleCmd.ExecuteNonQuery()
                        ' If the unquoted id fails, for example on a text key column, the same
                        ' update is retried with the id in quotes. If the retry also fails, the
                        ' row is skipped and stays checked.
                        If Err.Description <> "" Then
                            Err.Clear()
                            wstr_sql = "update " & ComboBox7.Text.Trim & " set " & ComboBox9.Text.Trim & " = '" & b.Replace("'", "’") & "'," & ComboBox8.Text.Trim & " = '" & ttl.Replace("'", "’") & "' where " & ComboBox68.Text.Trim & " = '" & ListView3.Items(i).Tag & "'"
                            oleCmd.CommandText = wstr_sql
                            oleCmd.ExecuteNonQuery()
                            If Err.Number <> 0 Then Err.Clear() : Continue For
                        End If

                        tit = tit + 1
                        ListView3.Items(i).Checked = False
                        status4.Text = tit & "/" & statuspg.Maximum
                        My.Application.DoEvents()
                    End If
                Next
                oleCmd.Dispose()
                Button41.Text = "开始批量伪原创"
                status1.Text = "就绪"
                dbconn = myConn
                MsgBox("批量伪原创完成！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("请至少选取一条数据进行批量伪原创！", MsgBoxStyle.Information, "提示")
            End If
            Button41.Text = "开始批量伪原创"
        Else
            plwyc_isdoing = False
            Button41.Text = "开始批量伪原创"
        End If
    End Sub

    '本地数据库 获取数据
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The button stays disabled while BaseFun.GetContent fills ListView2, so a second click
        ' cannot start an overlapping load.
        Button7.Enabled = False
        BaseFun.GetContent(ListView2, ComboBox4.Text, ComboBox10.Text)
        Button7.Enabled = True
    End Sub

    '文本文件所在的文件夹
    Private Sub TextBox37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox37.Click
        FolderBrowserDialog1.Description = "选择文本文件所在的文件夹"
        ' The dialog opens at the folder already typed in the box. Cancelling leaves the text
        ' unchanged.
        FolderBrowserDialog1.SelectedPath = TextBox37.Text.Trim
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then TextBox37.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    'Access数据库文件
    Private Sub TextBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.Click, TextBox38.Click
        ' TextBox5 and TextBox38 share this handler. The chosen file is written back to whichever
        ' box raised the click, through sender.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择Access数据库文件"
        OpenFileDialog1.Filter = "Access数据库(*.mdb)|*.mdb|所有文件(*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then CType(sender, TextBox).Text = OpenFileDialog1.FileName
    End Sub

    '打开ACCESS数据库 获取数据表
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Passes the batch page's own controls: TextBox5 for the path, CheckBox7 and TextBox36 for
        ' the password, and ComboBox7 for the table list.
        OpenAccess(TextBox5, CheckBox7, TextBox36, ComboBox7)
    End Sub

    ''' <summary>
    ''' Opens the Access file named in the path box (with the password when the box is ticked) as
    ''' accessConn, shared by the batch and publish pages as mysqlConn is, and lists its tables.
    ''' </summary>
    Private Sub OpenAccess(ByVal path As TextBox, ByVal haspass As CheckBox, ByVal pass As TextBox, ByVal tables As ComboBox)
        On Error Resume Next
        If path.Text.Trim = "" Then
            MsgBox("必须设置数据库文件路径!", MsgBoxStyle.Information, "提示")
            path.Focus()
            Exit Sub
        End If
        ' Uses the Jet 4.0 OLE DB provider, which opens .mdb files. The password clause is added
        ' only when the box is ticked.
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path.Text.Trim
        If haspass.Checked Then connStr = connStr & ";Jet OLEDB:Database Password=" & pass.Text
        ' Any earlier connection is closed before it is replaced, so the shared field never holds
        ' two open files.
        If accessConn IsNot Nothing Then accessConn.Close()
        accessConn = New OleDbConnection(connStr)
        accessConn.Open()
        ' Under Resume Next, a failed Open appears only in Err.Description. Resetting accessConn
        ' to Nothing makes the field and batch handlers refuse to run against a half-opened
        ' connection.
        If Err.Description <> "" Then
            MsgBox("打开数据库失败，原因：" & vbCrLf & Err.Description)
            accessConn = Nothing
            Err.Description = ""
            Exit Sub
        End If
        ' The tables schema also returns rows of other types. Only rows whose TABLE_TYPE is
        ' exactly TABLE reach the combo box.
        Dim dt As DataTable = accessConn.GetSchema("tables")
        tables.Items.Clear()
        For Each row As DataRow In dt.Rows
            If row("TABLE_TYPE").ToString = "TABLE" Then tables.Items.Add(row("TABLE_NAME").ToString)
        Next
        If tables.Items.Count > 0 Then
            ' Selecting the first table gives ComboBox7.Text a value, which Button11_Click uses to
            ' filter the column schema.
            tables.SelectedIndex = 0
        Else
            MsgBox("未获取数据表信息！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    'ACCESS 获取字段
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        On Error Resume Next
        If ComboBox7.Items.Count = 0 Or accessConn Is Nothing Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information, "提示")
            Button10.Focus()
            Exit Sub
        End If
        ' The restriction array lists catalog, schema and table name. Only the third entry is set,
        ' so the result holds just the columns of the selected table.
        Dim da As DataTable = accessConn.GetSchema("columns", New String() {Nothing, Nothing, ComboBox7.Text})
        ' The same column list fills three combos: ComboBox8 for the title, ComboBox9 for the body
        ' and ComboBox68 for the id. All three start at index 0, so they begin identical until the
        ' user changes them.
        ComboBox8.Items.Clear()
        ComboBox9.Items.Clear()
        ComboBox68.Items.Clear()
        For Each ror As DataRow In da.Rows
            ComboBox8.Items.Add(ror("COLUMN_NAME").ToString)
            ComboBox9.Items.Add(ror("COLUMN_NAME").ToString)
            ComboBox68.Items.Add(ror("COLUMN_NAME").ToString)
        Next
        If ComboBox8.Items.Count > 0 Then
            ComboBox8.SelectedIndex = 0
            ComboBox9.SelectedIndex = 0
            ComboBox68.SelectedIndex = 0
        End If
    End Sub

    'ACCESS 获取数据库数据
    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        On Error Resume Next
        If ComboBox7.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            ComboBox7.Focus()
            Exit Sub
        End If
        If ComboBox8.Text = "" Or ComboBox9.Text = "" Or ComboBox68.Text = "" Then
            MsgBox("必须设置文章标题、内容和ID对应的字段！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Right after loading fields, all three combos name the first column, so this check
        ' rejects the load until they differ.
        If ComboBox8.Text = ComboBox9.Text Or ComboBox9.Text = ComboBox68.Text Or ComboBox8.Text = ComboBox68.Text Then
            MsgBox("内容对应字段、标题对应字段、文章ID字段不能又相同！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If accessConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' A ComboBox71 index of 0 sorts by the id column in descending order; any other index
        ' sorts ascending.
        Dim sql As String = "select * from " & ComboBox7.Text.Trim & " order by " & ComboBox68.Text.Trim & IIf(ComboBox71.SelectedIndex = 0, " desc", " asc")
        ' For a count of 50, Mid(sql, 7) keeps everything from the space after select. That gives
        ' select top 50 * from T order by id desc. An empty box, non-numeric text or 0 leaves the
        ' query without a limit.
        If IsNumeric(TextBox72.Text.Trim) AndAlso TextBox72.Text.Trim <> "0" Then sql = "select top " & CInt(TextBox72.Text.Trim) & Mid(sql, 7)
        Dim cmd As New OleDbCommand(sql, accessConn)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        ' A failed read returns before ListView3 is cleared, so the rows from the previous load
        ' stay on screen.
        If Err.Description <> "" Then
            MsgBox("获取数据失败，原因：" & vbCrLf & Err.Description)
            Err.Description = ""
            Exit Sub
        End If
        ListView3.Items.Clear()
        Do While dr.Read
            ' DBNull titles and bodies become empty strings. The id in Tag is stored as read, and
            ' the batch later writes it into the WHERE clause.
            ListView3.Items.Add(IIf(IsDBNull(dr(ComboBox8.Text.Trim)), "", dr(ComboBox8.Text.Trim)))
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr(ComboBox9.Text.Trim)), "", dr(ComboBox9.Text.Trim)))
            ListView3.Items(ListView3.Items.Count - 1).Tag = dr(ComboBox68.Text.Trim)
        Loop
        dr.Close()
        cmd.Dispose()
        MsgBox("共获取 " & ListView3.Items.Count & " 条数据！")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Delegates to SelectAll, passing Button9 and ListView3.
        SelectAll(Button9, ListView3)
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        ' The password box is usable only while the checkbox is ticked, and OpenAccess reads the
        ' password only in that case.
        TextBox36.Enabled = CheckBox7.Checked
    End Sub

    ''' <summary>
    ''' Follows the same pattern as Button41_Click for SQL Server, using ListView10. ComboBox47
    ''' names the table, ComboBox45 the body column, ComboBox46 the title column and ComboBox52 the
    ''' id column, while ComboBox44 is passed to wyc.
    ''' </summary>
    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        On Error Resume Next
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        If Button65.Text = "开始批量伪原创" Then
            If sqlserverConn Is Nothing Then
                MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            plwyc_isdoing = True '开始批量伪原创
            If CheckLvSel(ListView10) = True Then
                Button65.Text = "暂停批量伪原创"
                status1.Text = "进行中..."
                Dim i, seln, tit As Integer
                Dim b As String
                tit = 0
                seln = CheckLvSelNum(ListView10)
                statuspg.Maximum = seln
                statuspg.Value = tit
                statuspg.Minimum = 0
                ' Points sqldbconn at sqlserverConn before the loop starts, and sqldb_do then runs
                ' each update.
                sqldbconn = sqlserverConn

                Dim strs
                Dim s_tmp, wstr_sql, ttl As String
                For i = 0 To ListView10.Items.Count - 1
                    If plwyc_isdoing = False Then
                        status1.Text = "已暂停"
                        Button65.Text = "开始批量伪原创"
                        Exit Sub
                    End If

                    If ListView10.Items(i).Checked = True Then
                        statuspg.Value = statuspg.Value + 1
                        ttl = ListView10.Items(i).Text.Trim
                        b = ListView10.Items(i).SubItems(1).Text
                        s_tmp = wyc(ComboBox44.Text.Trim, ttl, b)
                        strs = Split(s_tmp, "[=lormevio=]")
                        ttl = strs(0)
                        b = strs(1)
                        wstr_sql = "update " & ComboBox47.Text.Trim & " set " & ComboBox45.Text.Trim & " = '" & b.Replace("'", "’") & "'," & ComboBox46.Text.Trim & " = '" & ttl.Replace("'", "’") & "' where " & ComboBox52.Text.Trim & " = " & ListView10.Items(i).Tag
                        Err.Clear()
                        sqldb_do(wstr_sql)
                        ' As in the Access handler, a failed unquoted-id update is retried with
                        ' the id quoted, and a second failure skips the row.
                        If Err.Description <> "" Then
                            Err.Clear()
                            wstr_sql = "update " & ComboBox47.Text.Trim & " set " & ComboBox45.Text.Trim & " = '" & b.Replace("'", "’") & "'," & ComboBox46.Text.Trim & " = '" & ttl.Replace("'", "’") & "' where " & ComboBox52.Text.Trim & " = '" & ListView10.Items(i).Tag & "'"
                            sqldb_do(wstr_sql)
                            If Err.Number <> 0 Then Err.Clear() : Continue For
                        End If

                        tit = tit + 1
                        ListView10.Items(i).Checked = False
                        status4.Text = tit & "/" & statuspg.Maximum
                        My.Application.DoEvents()
                    End If
                Next
                status1.Text = "就绪"
                Button65.Text = "开始批量伪原创"
                MsgBox("批量伪原创完成！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("请至少选取一条数据进行批量伪原创！", MsgBoxStyle.Information, "提示")
            End If
            Button65.Text = "开始批量伪原创"
        Else
            plwyc_isdoing = False
            Button65.Text = "开始批量伪原创"
        End If
    End Sub

    ''' <summary>
    ''' The MySQL variant uses ListView11 and mysqlConn. ComboBox51 names the table, ComboBox49 the
    ''' body column, ComboBox50 the title column and ComboBox53 the id column, while ComboBox48 is
    ''' passed to wyc.
    ''' </summary>
    Private Sub Button70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button70.Click
        On Error Resume Next
        If lblver.Text = "免费版" Then MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示") : Exit Sub
        If Button70.Text = "开始批量伪原创" Then
            If mysqlConn Is Nothing Then
                MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            plwyc_isdoing = True '开始批量伪原创
            If CheckLvSel(ListView11) = True Then
                Button70.Text = "暂停批量伪原创"
                status1.Text = "进行中..."

                Dim i, seln, tit As Integer
                Dim b As String
                tit = 0
                seln = CheckLvSelNum(ListView11)
                statuspg.Maximum = seln
                statuspg.Value = tit
                statuspg.Minimum = 0

                Dim strs
                Dim s_tmp, wstr_sql, ttl As String
                For i = 0 To ListView11.Items.Count - 1
                    If plwyc_isdoing = False Then
                        Button70.Text = "开始批量伪原创"
                        status1.Text = "已暂停"
                        Exit Sub
                    End If

                    If ListView11.Items(i).Checked = True Then
                        statuspg.Value = statuspg.Value + 1
                        ttl = ListView11.Items(i).Text.Trim
                        b = ListView11.Items(i).SubItems(1).Text
                        s_tmp = wyc(ComboBox48.Text.Trim, ttl, b)
                        strs = Split(s_tmp, "[=lormevio=]")
                        ttl = strs(0)
                        b = strs(1)
                        ' Backslashes are doubled before quotes are replaced, because MySQL string
                        ' literals treat a backslash as an escape. For example, a\b is sent as
                        ' a\\b and stored as a\b.
                        wstr_sql = "update " & ComboBox51.Text.Trim & " set " & ComboBox49.Text.Trim & " = '" & b.Replace("\", "\\").Replace("'", "’") & "'," & ComboBox50.Text.Trim & " = '" & ttl.Replace("\", "\\").Replace("'", "’") & "' where " & ComboBox53.Text.Trim & " = " & ListView11.Items(i).Tag
                        Err.Clear()
                        mysqldb_do(wstr_sql)

                        ' An exception thrown inside mysqldb_do reaches this handler's Resume Next
                        ' and is read here through Err.Description.
                        If Err.Description <> "" Then
                            Err.Clear()
                            wstr_sql = "update " & ComboBox51.Text.Trim & " set " & ComboBox49.Text.Trim & " = '" & b.Replace("\", "\\").Replace("'", "’") & "'," & ComboBox50.Text.Trim & " = '" & ttl.Replace("\", "\\").Replace("'", "’") & "' where " & ComboBox53.Text.Trim & " = '" & ListView11.Items(i).Tag & "'"
                            mysqldb_do(wstr_sql)
                            If Err.Number <> 0 Then Err.Clear() : Continue For
                        End If

                        tit = tit + 1
                        ListView11.Items(i).Checked = False
                        status4.Text = tit & "/" & statuspg.Maximum
                        My.Application.DoEvents()
                    End If
                Next
                Button70.Text = "开始批量伪原创"
                status1.Text = "就绪"
                MsgBox("批量伪原创完成！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("请至少选取一条数据进行批量伪原创！", MsgBoxStyle.Information, "提示")
            End If
            Button70.Text = "开始批量伪原创"
        Else
            plwyc_isdoing = False
            Button70.Text = "开始批量伪原创"
        End If
    End Sub

    ''' <summary>
    ''' Runs one statement on the shared mysqlConn and reopens it if it has been closed. Callers
    ''' check that mysqlConn is not Nothing before calling.
    ''' </summary>
    Private Sub mysqldb_do(ByVal sql As String)
        If mysqlConn.State = ConnectionState.Closed Then mysqlConn.Open()

        Dim mc As New MySQLCommand
        ' The command is disposed in Finally, so a failing statement still releases it. The
        ' exception still passes up to the caller.
        Try
            mc.Connection = mysqlConn
            mc.CommandText = sql
            mc.ExecuteNonQuery()
        Finally
            mc.Dispose()
        End Try
    End Sub
#End Region

#Region "防采集"
    ''' <summary>
    ''' Keeps both group boxes 80 pixels shorter than the tab. GroupBox24 and the three panels take
    ''' the tab's width less a fixed margin.
    ''' </summary>
    Private Sub TabPage6_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage6.Resize
        GroupBox23.Height = TabPage6.Height - 80
        GroupBox24.Height = TabPage6.Height - 80
        GroupBox24.Width = TabPage6.Width - 265
        Panel25.Width = TabPage6.Width - 280
        Panel26.Width = TabPage6.Width - 280
        Panel27.Width = TabPage6.Width - 280
    End Sub
    ''' <summary>
    ''' This runs whenever TabPage6_Resize changes GroupBox23's height. The list view fills the box
    ''' less 70 pixels, and the three buttons stay 40 pixels above its bottom edge.
    ''' </summary>
    Private Sub GroupBox23_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox23.Resize
        ListView12.Height = GroupBox23.Height - 70
        Button74.Top = GroupBox23.Height - 40
        Button77.Top = GroupBox23.Height - 40
        Button78.Top = GroupBox23.Height - 40
    End Sub
    Private Sub Button79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button79.Click
        ' Delegates to SelectAll, passing Button79 and ListView13.
        SelectAll(Button79, ListView13)
    End Sub
#End Region

End Class
