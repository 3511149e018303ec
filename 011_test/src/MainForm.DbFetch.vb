Imports System.IO.File
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads rows from the chosen MySQL table into ListView11. The title column becomes the item
    ''' text, the ID column becomes the first sub-item, and the ordering column becomes the Tag.
    ''' Because of On Error Resume Next, a failing statement does not stop the method. Only the
    ''' Err.Description check after ExecuteReader turns a failure into a message.
    ''' </summary>
    Private Sub Button71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button71.Click
        On Error Resume Next
        If ComboBox51.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            ComboBox51.Focus()
            Exit Sub
        End If
        If ComboBox50.Text = "" Then
            MsgBox("必须设置文章标题对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox50.Focus()
            Exit Sub
        End If
        If ComboBox49.Text = "" Then
            MsgBox("必须选择文章ID对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox49.Focus()
            Exit Sub
        End If
        ' The title, ID and ordering columns must be three different names. ComboBox53 is only
        ' compared here and is never tested for empty on its own.
        If ComboBox50.Text = ComboBox49.Text Or ComboBox49.Text = ComboBox53.Text Or ComboBox50.Text = ComboBox53.Text Then
            MsgBox("内容对应字段、标题对应字段、文章ID字段不能又相同！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim sorts As String
        ' SelectedIndex 0 sorts descending. Any other index, including -1 when nothing is chosen,
        ' sorts ascending.
        If ComboBox20.SelectedIndex = 0 Then
            sorts = " desc"
        Else
            sorts = " asc"
        End If
        Dim sql As String
        ' The row limit only takes effect when the trimmed text is numeric and not exactly "0".
        ' For example, table T, order column C, limit "50" and index 0 build "select * from T order
        ' by C desc limit 50". Both "0" and non-numeric text such as "abc" fetch every row.
        If IsNumeric(TextBox73.Text.Trim) Then
            If TextBox73.Text.Trim = "0" Then
                sql = "select * from " & ComboBox51.Text.Trim & " order by " & ComboBox53.Text.Trim & sorts
            Else
                sql = "select * from " & ComboBox51.Text.Trim & " order by " & ComboBox53.Text.Trim & sorts & " limit " & CInt(TextBox73.Text.Trim)
            End If
        Else
            sql = "select * from " & ComboBox51.Text.Trim & " order by " & ComboBox53.Text.Trim & sorts
        End If
        ' The connection is checked only after the SQL is built, so the field checks above come
        ' first.
        If mysqlConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        status1.Text = "进行中..."
        Button71.Text = "正在获取中..."
        ' The button stays disabled while rows load, because DoEvents inside the loop would
        ' otherwise let a second click start another fetch on the same connection.
        Button71.Enabled = False
        Dim dbCmd As New MySQLDriverCS.MySQLCommand
        dbCmd.Connection = mysqlConn
        ' Sets the session character set before the query runs, so text columns are returned in
        ' that encoding on this connection.
        dbCmd.CommandText = "Set Names 'gb2312'"
        dbCmd.ExecuteNonQuery()
        dbCmd.Dispose()
        Dim dbCmd2 As New MySQLDriverCS.MySQLCommand
        dbCmd2.Connection = mysqlConn
        dbCmd2.CommandText = sql
        Dim dr As MySQLDriverCS.MySQLDataReader = dbCmd2.ExecuteReader()
        ' Err is not cleared between the two commands, so a failure in the Set Names call is also
        ' caught here. Clearing Description afterwards lets later checks in other handlers start
        ' clean.
        If Err.Description <> "" Then
            MsgBox("获取数据失败，原因：" & vbCrLf & Err.Description)
            dbCmd2.Dispose()
            status1.Text = "就绪"
            Button71.Text = "获取数据库数据"
            Button71.Enabled = True
            Err.Description = ""
            Exit Sub
        End If
        ListView11.Items.Clear()
        Dim ii As Integer
        Do While dr.Read
            ' IIf evaluates both of its arguments, so each column is read from the reader even
            ' when it is DBNull. DBNull values end up as empty strings.
            ListView11.Items.Add(IIf(IsDBNull(dr.Item(ComboBox50.Text.Trim)), "", dr.Item(ComboBox50.Text.Trim)))
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(ComboBox49.Text.Trim)), "", dr.Item(ComboBox49.Text.Trim)))
            ListView11.Items(ListView11.Items.Count - 1).Tag = IIf(IsDBNull(dr.Item(ComboBox53.Text.Trim)), "", dr.Item(ComboBox53.Text.Trim))
            ii += 1
            ' The status text is refreshed and the UI pumped every 10 rows. For example, 25 rows
            ' update the status at 10 and 20, and the final count appears in the message box.
            If ii Mod 10 = 0 Then
                status2.Text = "已获取 " & ListView11.Items.Count & " 条数据！"
                My.Application.DoEvents()
            End If
        Loop
        dr.Close()
        dbCmd2.Dispose()
        ' Clears the progress text and restores the idle state only after the reader has been
        ' closed.
        status2.Text = ""
        status1.Text = "就绪"
        MsgBox("共获取 " & ListView11.Items.Count & " 条数据！")
        Button71.Text = "获取数据库数据"
        Button71.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks the MySQL connection, table and field choices. It then hands the same connection
    ''' object to the TestDb dialog and shows it modally, so this method resumes only after the
    ''' dialog closes.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        On Error Resume Next
        If mysqlConn Is Nothing Then
            MsgBox("请先选择并打开数据库！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If ComboBox36.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            ComboBox36.Focus()
            Exit Sub
        End If
        If ComboBox41.Text = "" Then
            MsgBox("必须设置标题对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox41.Focus()
            Exit Sub
        End If
        If ComboBox40.Text = "" Then
            MsgBox("必须设置内容对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox40.Focus()
            Exit Sub
        End If
        ' Only the title and content columns need to differ here. No ID column is involved in this
        ' path.
        If ComboBox40.Text = ComboBox41.Text Then
            MsgBox("内容对应字段和标题对应字段不能相同！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If mysqlConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表!" & vbCrLf & Err.Description)
            Exit Sub
        End If


        TestDb.Label2.Text = "一千条数据需要10秒钟左右加载完毕！"
        ' TestDb receives the form's live connection rather than a new one, so the dialog works on
        ' the same session.
        TestDb.testmyconn = mysqlConn
        TestDb.ShowDialog()
    End Sub

    ''' <summary>
    ''' Works the same way as the MySQL fetch but through SqlClient into ListView10. The title
    ''' column becomes the item text, the content column the sub-item, and the ID column both the
    ''' sort key and the Tag.
    ''' </summary>
    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        On Error Resume Next
        If ComboBox47.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            ComboBox47.Focus()
            Exit Sub
        End If
        If ComboBox46.Text = "" Then
            MsgBox("必须设置文章标题对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox46.Focus()
            Exit Sub
        End If
        If ComboBox45.Text = "" Then
            MsgBox("必须选择文章内容对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox45.Focus()
            Exit Sub
        End If
        If ComboBox52.Text = "" Then
            MsgBox("必须选择文章ID对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox52.Focus()
            Exit Sub
        End If
        If ComboBox45.Text = ComboBox46.Text Or ComboBox46.Text = ComboBox52.Text Or ComboBox45.Text = ComboBox52.Text Then
            MsgBox("内容对应字段、标题对应字段、文章ID字段不能又相同！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' The SQL Server connection is checked after field validation and before any UI state
        ' changes, so an early exit leaves the button untouched.
        If sqlserverConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        status1.Text = "进行中..."
        Button66.Text = "正在获取中..."
        Button66.Enabled = False
        Dim sqlserverCmd As New System.Data.SqlClient.SqlCommand
        Dim sqlserverRes As Data.SqlClient.SqlDataReader

        sqlserverCmd.Connection = sqlserverConn
        Dim sorts As String
        ' ComboBox3 is reset to index 0 (descending) whenever tab 3 is entered, so descending is
        ' the default after a tab switch.
        If ComboBox3.SelectedIndex = 0 Then
            sorts = " desc"
        Else
            sorts = " asc"
        End If
        Dim sql As String
        ' The row-limit rules match the MySQL path. Numeric text other than "0" adds "top N", and
        ' anything else fetches every row ordered by the ID column.
        If IsNumeric(TextBox69.Text.Trim) Then
            If TextBox69.Text.Trim = "0" Then
                sql = "select * from " & ComboBox47.Text.Trim & " order by " & ComboBox52.Text.Trim & sorts
            Else
                sql = "select top " & TextBox69.Text.Trim & " * from " & ComboBox47.Text.Trim & " order by " & ComboBox52.Text.Trim & sorts
            End If
        Else
            sql = "select * from " & ComboBox47.Text.Trim & " order by " & ComboBox52.Text.Trim & sorts
        End If
        sqlserverCmd.CommandText = sql
        sqlserverRes = sqlserverCmd.ExecuteReader()
        ' A failed ExecuteReader leaves Err set under On Error Resume Next. This block restores
        ' the button and clears the description before leaving.
        If Err.Description <> "" Then
            MsgBox("获取数据失败，原因：" & vbCrLf & Err.Description)
            sqlserverCmd.Dispose()
            status1.Text = "就绪"
            Button66.Text = "获取数据库数据"
            Button66.Enabled = True
            Err.Description = ""
            Exit Sub
        End If
        ListView10.Items.Clear()
        Dim ii As Integer
        Do While sqlserverRes.Read
            ListView10.Items.Add(IIf(IsDBNull(sqlserverRes.Item(ComboBox46.Text.Trim)), "", sqlserverRes.Item(ComboBox46.Text.Trim)))
            ListView10.Items(ListView10.Items.Count - 1).SubItems.Add(IIf(IsDBNull(sqlserverRes.Item(ComboBox45.Text.Trim)), "", sqlserverRes.Item(ComboBox45.Text.Trim)))
            ListView10.Items(ListView10.Items.Count - 1).Tag = IIf(IsDBNull(sqlserverRes.Item(ComboBox52.Text.Trim)), "", sqlserverRes.Item(ComboBox52.Text.Trim))
            ii += 1
            ' Like the MySQL loop, the status is refreshed every 10 rows so the form stays
            ' responsive during long reads.
            If ii Mod 10 = 0 Then
                status2.Text = "已获取 " & ListView10.Items.Count & " 条数据！"
                My.Application.DoEvents()
            End If
        Loop
        sqlserverRes.Close()
        sqlserverCmd.Dispose()
        status2.Text = ""
        status1.Text = "就绪"
        MsgBox("共获取 " & ListView10.Items.Count & " 条数据！")
        Button66.Text = "获取数据库数据"
        Button66.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps TextBox57 filling the group with a 20-pixel horizontal and 30-pixel vertical margin.
    ''' For example, a 400x300 group gives a 380x270 text box.
    ''' </summary>
    Private Sub GroupBox5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox5.Resize
        TextBox57.Width = GroupBox5.Width - 20
        TextBox57.Height = GroupBox5.Height - 30
    End Sub

    ''' <summary>
    ''' Switches the rule editor into edit mode for the double-clicked keyword rule. The row id
    ''' comes from the item's Tag, which the tab-2 load fills from the first column of ctkws.
    ''' </summary>
    Private Sub ListView22_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView22.DoubleClick
        If ListView22.SelectedItems.Count = 0 Then Exit Sub
        ' Makes sure myConn is open before db_record is called.
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim id As Integer
        ' The Tag is converted implicitly to Integer, so a non-numeric Tag raises an error here,
        ' since this handler has no On Error.
        id = ListView22.SelectedItems(0).Tag
        txtruleid.Text = id
        Dim sql As String
        sql = "select * from ctkws where id = " & id
        Dim rec As OleDb.OleDbDataReader
        rec = db_record(sql)
        rec.Read()
        txtkw.Text = rec("kw")
        ' oldkw keeps the keyword as loaded, so the stored original is still available after txtkw
        ' is edited.
        oldkw.Text = rec("kw")
        txtmaxnum.Text = rec("maxnum")
        txtkwsid.Text = rec("id")
        txtDate.Text = rec("dts")
        txtclass.Text = rec("class")
        Dim source As String
        source = Trim(rec("source"))
        ' Only these three source values select a radio button. Any other value leaves the radio
        ' buttons as they were before.
        If source = "新闻" Then
            source1.Checked = True
        ElseIf source = "博客" Then
            source2.Checked = True
        ElseIf source = "问答" Then
            source3.Checked = True
        End If
        ' The button caption and the visible Label55 mark edit mode. Clicking Label55 returns the
        ' form to add mode.
        Button1.Text = "保存修改"
        Label55.Visible = True
        GroupBox3.Text = "修改采集关键词"
        rec.Close()
    End Sub

    ''' <summary>
    ''' Returns the rule editor to add mode and clears the inputs. Index 4 of txtDate matches the
    ''' default that tab 2 sets on entry.
    ''' </summary>
    Private Sub Label55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label55.Click
        Label55.Visible = False
        Button1.Text = "确定添加"
        GroupBox3.Text = "添加采集规则"
        txtkw.Text = ""
        txtDate.SelectedIndex = 4
        txtmaxnum.Text = ""
        txtclass.Text = ""
        source1.Checked = True
    End Sub

    ''' <summary>
    ''' Adds the keyword of GroupBox3 as a ctkws row listed in ListView22 (Tag = id) or, after
    ''' ListView22_DoubleClick ("保存修改"), saves it into the row whose id is in txtkwsid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        If txtkw.Text.Trim = "" Then
            MsgBox("必须输入采集关键词！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim v() As String = {txtkw.Text.Trim, IIf(source2.Checked, "博客", IIf(source3.Checked, "问答", "新闻")), IIf(IsNumeric(txtmaxnum.Text), CInt(Val(txtmaxnum.Text)), 10), txtDate.Text, IIf(txtclass.Text.Trim = "", "默认分类", txtclass.Text.Trim)}
        If dbconn.State = ConnectionState.Closed Then dbconn.Open()
        Dim cmd As New OleDb.OleDbCommand("insert into ctkws (kw,source,maxnum,dts,class) values (?,?,?,?,?)", dbconn)
        For i As Integer = 0 To 4
            cmd.Parameters.AddWithValue("v" & i, v(i))
        Next
        Dim it As ListViewItem = Nothing
        If Button1.Text = "确定添加" Then
            cmd.ExecuteNonQuery()
            it = ListView22.Items.Insert(0, v(0))
            it.SubItems.AddRange(New String() {v(1), v(2), v(3), v(4)})
            it.Tag = CInt(db_maxid("ctkws", "id"))
        Else
            cmd.CommandText = "update ctkws set kw = ?,source = ?,maxnum = ?,dts = ?,class = ? where id = ?"
            cmd.Parameters.AddWithValue("id", CInt(txtkwsid.Text))
            cmd.ExecuteNonQuery()
            For Each it In ListView22.Items
                If CInt(it.Tag) = CInt(txtkwsid.Text) Then
                    it.Text = v(0)
                    For i As Integer = 1 To 4
                        it.SubItems(i).Text = v(i)
                    Next
                End If
            Next
        End If
        cmd.Dispose()
        MsgBox(IIf(Button1.Text = "确定添加", "添加成功！", "修改成功！"), MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SelectAll(Button2, ListView22)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DelListDb(ListView22, "delete * from ctkws where id =")
    End Sub

    ''' <summary>
    ''' Starts, pauses and resumes keyword collection, as Button100_Click does for the rules: the ticked
    ''' ListView22 rows go into listkws, listkwsstat and listkwsinfo (source, count, time, class), the
    ''' GroupBox4 settings into the check flags, and NumericUpDown2 threads run BackgroundProcessKws
    ''' until Timer1 sees every keyword done or Button99 stops them.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error Resume Next
        Dim ts() As Threading.Thread = {t1, t2, t3, t4, t5, t6, t7, t8, t9, t10}
        Dim gd As Integer = Math.Min(Convert.ToInt32(NumericUpDown2.Value), 10)
        If Button6.Text = "开始采集" Then
            If listkws.Count = 0 Then
                If CheckLvSel(ListView22) = False Then
                    MsgBox("请至少选中一个要采集的关键词！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                chkkwsmustin = CheckBox1.Checked
                chkkwsmustover = CheckBox2.Checked
                chkkwsmustoversize = Val(TextBox3.Text)
                For Each it As ListViewItem In ListView22.Items
                    If it.Checked Then
                        listkwsstat.Add(it.Text.Trim, 0)
                        listkwsinfo.Add(it.Text.Trim, New List(Of String)(New String() {it.SubItems(1).Text, it.SubItems(2).Text, it.SubItems(3).Text, it.SubItems(4).Text}))
                        listkws.Add(it.Text.Trim)
                    End If
                Next
                For i As Integer = 0 To gd - 1
                    ts(i) = New Threading.Thread(AddressOf BackgroundProcessKws)
                    ts(i).Start()
                Next
                t1 = ts(0) : t2 = ts(1) : t3 = ts(2) : t4 = ts(3) : t5 = ts(4) : t6 = ts(5) : t7 = ts(6) : t8 = ts(7) : t9 = ts(8) : t10 = ts(9)
                Timer1.Enabled = True
            Else
                For i As Integer = 0 To gd - 1
                    ts(i).Resume()
                Next
            End If
            Button99.Enabled = True
            status1.Text = "进行中..."
            Button6.Text = "暂停采集"
        Else
            For i As Integer = 0 To gd - 1
                ts(i).Suspend()
            Next
            status1.Text = "已暂停"
            Button6.Text = "开始采集"
        End If
    End Sub

    ''' <summary>
    ''' Runs on every tab change. It first refills six title lists from wyc, newest id first, then
    ''' does per-tab setup chosen by the new index. On Error Resume Next lets the method carry on
    ''' past a failing SelectedIndex assignment.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        On Error Resume Next
        Dim sql As String
        Dim rec As OleDb.OleDbDataReader
        sql = "select id,title from wyc order by id desc"
        rec = db_record(sql)
        ComboBox59.Items.Clear()
        ComboBox5.Items.Clear()
        ComboBox44.Items.Clear()
        ComboBox22.Items.Clear()
        ComboBox6.Items.Clear()
        ComboBox48.Items.Clear()
        Do While rec.Read
            ComboBox59.Items.Add(rec(1))
            ComboBox5.Items.Add(rec(1))
            ComboBox44.Items.Add(rec(1))
            ComboBox22.Items.Add(rec(1))
            ComboBox6.Items.Add(rec(1))
            ComboBox48.Items.Add(rec(1))
            My.Application.DoEvents()
        Loop
        ' All six lists hold the same items, so checking ComboBox59 is enough before selecting the
        ' first entry in each.
        If ComboBox59.Items.Count > 0 Then
            ComboBox59.SelectedIndex = 0
            ComboBox5.SelectedIndex = 0
            ComboBox44.SelectedIndex = 0
            ComboBox22.SelectedIndex = 0
            ComboBox6.SelectedIndex = 0
            ComboBox48.SelectedIndex = 0
        End If
        rec.Close()
        ' Index 0 and any index above 4 get only the shared title lists filled above.
        Select Case TabControl1.SelectedIndex
            Case 1
                ' Each option box is reset to a fixed default every time tab 1 is shown, so
                ' earlier choices are not kept.
                ComboBox56.SelectedIndex = 0
                ComboBox57.SelectedIndex = 1
                ComboBox58.SelectedIndex = 0
                If ComboBox55.Items.Count > 0 Then
                    ComboBox55.SelectedIndex = 0
                End If
                ComboBox60.SelectedIndex = 0
                ComboBox61.SelectedIndex = 0
                ComboBox62.SelectedIndex = 0
                ComboBox66.SelectedIndex = 0
                ComboBox67.SelectedIndex = 1
                CheckBox13.Checked = True
                CheckBox14.Checked = False
                ' The keyword-class list is cleared here and rebuilt below from the distinct mykws
                ' classes. Its first class is selected again when any exist.
                ComboBox55.Text = ""
                CheckBox17.Checked = False
                TextBox58.Text = ""
                TextBox59.Text = ""
                sql = "select id,title from wyc order by id desc"
                rec = db_record(sql)
                ListView12.Items.Clear()
                Do While rec.Read
                    ListView12.Items.Add(rec("title"))
                    ' The Tag holds the wyc id, so the row can be matched back to the database
                    ' later.
                    ListView12.Items(ListView12.Items.Count - 1).Tag = rec("id")
                    My.Application.DoEvents()
                Loop
                rec.Close()
                sql = "select distinct class from mykws"
                rec = db_record(sql)
                ComboBox55.Items.Clear()
                Do While rec.Read
                    ComboBox55.Items.Add(rec(0))
                    My.Application.DoEvents()
                Loop
                If ComboBox55.Items.Count > 0 Then
                    ComboBox55.SelectedIndex = 0
                End If
                rec.Close()
            Case 2
                sql = "select * from ctkws order by id desc"
                rec = db_record(sql)
                ListView22.Items.Clear()
                Do While rec.Read
                    ListView22.Items.Add(rec("kw"))
                    ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(rec("source"))
                    ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(rec("maxnum"))
                    ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(rec("dts"))
                    ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(rec("class"))
                    ' rec(0) is the first column returned by "select *". ListView22_DoubleClick
                    ' uses it as the id in its where clause.
                    ListView22.Items(ListView22.Items.Count - 1).Tag = rec(0)
                    My.Application.DoEvents()
                Loop
                rec.Close()
                ' The rules list of the rule collection page: name, save class, Tag = id.
                rec = db_record("select id,title,saveclass from spiderule order by id desc")
                ListView4.Items.Clear()
                Do While rec.Read
                    ListView4.Items.Add(rec("title")).SubItems.Add(rec("saveclass") & "")
                    ListView4.Items(ListView4.Items.Count - 1).Tag = rec("id")
                Loop
                rec.Close()
                ' The content manager's category filter (with the "all" entry) and its
                ' reclassify list get the categories of the collected articles.
                rec = db_record("select distinct cls from content where cls <> ''")
                ComboBox17.Items.Clear()
                ComboBox1.Items.Clear()
                ComboBox17.Items.Add("所有分类")
                Do While rec.Read
                    ComboBox17.Items.Add(rec(0))
                    ComboBox1.Items.Add(rec(0))
                Loop
                rec.Close()
                ComboBox17.SelectedIndex = 0

                ComboBox2.Text = "所有时间"
                txtDate.SelectedIndex = 4
            Case 3
                ' Builds the category filter. An "all" entry always sits at index 0, and NULL or
                ' empty class values are both shown under the default-category label.
                sql = "select distinct cls from content"
                rec = db_record(sql)
                ComboBox4.Items.Clear()
                ComboBox4.Items.Add("所有分类")
                Do While rec.Read
                    If IsDBNull(rec(0)) Then
                        ComboBox4.Items.Add("默认分类")
                    ElseIf rec(0) = "" Then
                        ComboBox4.Items.Add("默认分类")
                    Else
                        ComboBox4.Items.Add(rec(0))
                    End If
                    My.Application.DoEvents()
                Loop
                ' Index 0 is always the "all" entry added before the loop, so this selection
                ' cannot fall outside the list.
                ComboBox4.SelectedIndex = 0
                rec.Close()
                ComboBox10.Text = "所有时间"
                ComboBox3.SelectedIndex = 0

                ComboBox20.SelectedIndex = 0
                ComboBox71.SelectedIndex = 0
            Case 4
                ' Fills the same category list into three boxes at once, so each filter on tab 4
                ' offers identical choices in the same order.
                sql = "select distinct cls from content"
                rec = db_record(sql)
                ComboBox24.Items.Clear()
                ComboBox26.Items.Clear()
                ComboBox43.Items.Clear()
                ComboBox24.Items.Add("所有分类")
                ComboBox26.Items.Add("所有分类")
                ComboBox43.Items.Add("所有分类")

                Do While rec.Read
                    If IsDBNull(rec(0)) Then
                        ComboBox24.Items.Add("默认分类")
                        ComboBox26.Items.Add("默认分类")
                        ComboBox43.Items.Add("默认分类")
                    ElseIf rec(0) = "" Then
                        ComboBox24.Items.Add("默认分类")
                        ComboBox26.Items.Add("默认分类")
                        ComboBox43.Items.Add("默认分类")
                    Else
                        ComboBox24.Items.Add(rec(0))
                        ComboBox26.Items.Add(rec(0))
                        ComboBox43.Items.Add(rec(0))
                    End If
                    My.Application.DoEvents()
                Loop
                ComboBox24.SelectedIndex = 0
                ComboBox26.SelectedIndex = 0
                ComboBox43.SelectedIndex = 0
                ComboBox23.SelectedIndex = 0
                ComboBox25.SelectedIndex = 0
                ComboBox42.SelectedIndex = 0
                rec.Close()
                ComboBox72.SelectedIndex = 0
                ComboBox73.SelectedIndex = 0
                ComboBox74.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' Shows or hides ComboBox54 and its label together, following the checkbox state.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        If CheckBox12.Checked Then
            ComboBox54.Visible = True
            Label131.Visible = True
        Else
            ComboBox54.Visible = False
            Label131.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each select-all button passes itself and its own list to SelectAll. The pairing in these
    ''' handlers decides which list a button acts on.
    ''' </summary>
    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        SelectAll(Button53, ListView8)
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        SelectAll(Button48, ListView7)
    End Sub

    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button69.Click

        SelectAll(Button69, ListView11)
    End Sub

    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        SelectAll(Button40, ListView2)
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click

        SelectAll(Button43, ListView6)
    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        SelectAll(Button64, ListView10)
    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        SelectAll(Button62, ListView9)
    End Sub

    ''' <summary>
    ''' Deletion for ListView7 goes through the DelListDb helper.
    ''' </summary>
    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        DelListDb(ListView7, "")
    End Sub


End Class
