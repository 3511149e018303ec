Imports System.Data.OleDb

Imports System.Management
Imports System.Data.SqlClient
Imports MySQLDriverCS
Imports kwspider

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '测试数据库发布
    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click

        ' On Error Resume Next records any failing statement in Err and carries on. The checks run
        ' in a fixed order: table, then title field, then content field. The first missing choice
        ' gets a message and focus, and the handler returns before the preview dialog is touched.
        On Error Resume Next
        If ComboBox11.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            ComboBox11.Focus()
            Exit Sub
        End If

        If ComboBox14.Text = "" Then
            MsgBox("必须设置标题对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox14.Focus()
            Exit Sub
        End If

        If ComboBox13.Text = "" Then
            MsgBox("必须选择内容对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox13.Focus()
            Exit Sub
        End If


        ' The title and content mappings must be different columns. For example, choosing "body"
        ' in both ComboBox13 and ComboBox14 stops here, and focus does not move.
        If ComboBox13.Text = ComboBox14.Text Then
            MsgBox("内容对应字段和标题对应字段不能相同！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' accessConn is connection state shared across the form. The preview opens only when it is
        ' non-Nothing, because it is the only thing handed to TestDb on this path.
        If accessConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表!" & vbCrLf & Err.Description)
            Exit Sub
        End If

        ' The label is set before ShowDialog, so the timing hint is already visible when the modal
        ' preview opens. ShowDialog blocks until the preview closes. This Access path fills
        ' testoleconn, while Button55_Click fills testdbconn.
        TestDb.Label2.Text = "一千条数据需要10秒钟左右加载完毕！"
        TestDb.testoleconn = accessConn
        TestDb.ShowDialog()
    End Sub

    '打开ACCESS目标数据库 获取数据表
    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        OpenAccess(TextBox38, CheckBox8, TextBox7, ComboBox11)
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        TextBox7.Enabled = CheckBox8.Checked
    End Sub

    'ACCESS目标数据库 获取字段
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        On Error Resume Next
        If ComboBox11.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information, "提示")
            Button45.Focus()
            Exit Sub
        End If
        If accessConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim da As DataTable = accessConn.GetSchema("columns", New String() {Nothing, Nothing, ComboBox11.Text})
        Dim ror As DataRow
        ComboBox12.Items.Clear()
        ComboBox13.Items.Clear()
        ComboBox14.Items.Clear()
        ComboBox15.Items.Clear()
        ComboBox16.Items.Clear()
        ComboBox33.Items.Clear()
        For Each ror In da.Rows
            ComboBox12.Items.Add(ror(3).ToString)
            ComboBox13.Items.Add(ror(3).ToString)
            ComboBox14.Items.Add(ror(3).ToString)
            ComboBox15.Items.Add(ror(3).ToString)
            ComboBox16.Items.Add(ror(3).ToString)
            ComboBox33.Items.Add(ror(3).ToString)
        Next
        ' Source, author and time may be left blank; title, content and ID start on the first column.
        ComboBox12.Items.Add("")
        ComboBox15.Items.Add("")
        ComboBox16.Items.Add("")
        If ComboBox14.Items.Count > 0 Then
            ComboBox13.SelectedIndex = 0
            ComboBox14.SelectedIndex = 0
            ComboBox33.SelectedIndex = 0
        End If
    End Sub

    '打开SQL SERVER目标数据库 获取数据表
    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        OpenSqlServer(Button57, TextBox40, TextBox39, TextBox41, TextBox42, ComboBox27)
    End Sub


    '获取数据表
    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click

        ' The table list in ComboBox27 must already be filled. If it is empty, focus goes to
        ' Button57 and no schema query runs.
        On Error Resume Next
        If ComboBox27.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information, "提示")
            Button57.Focus()
            Exit Sub
        End If

        If sqlserverConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        '---重新配置关联--start
        Dim da As DataTable
        ' The "columns" restrictions are {catalog, owner, table}. Nothing in the first two slots
        ' matches any catalog and schema, so same-named tables in different schemas all add their
        ' columns. In SqlClient's columns schema, index 3 of each row is COLUMN_NAME.
        da = sqlserverConn.GetSchema("columns", New String() {Nothing, Nothing, ComboBox27.Text})
        Dim ror As DataRow
        ' All six mapping lists are cleared before refilling, so no column names remain from a
        ' previously chosen table.
        ComboBox28.Items.Clear()
        ComboBox29.Items.Clear()
        ComboBox30.Items.Clear()
        ComboBox31.Items.Clear()
        ComboBox32.Items.Clear()
        ComboBox34.Items.Clear()
        For Each ror In da.Rows
            ComboBox28.Items.Add(ror(3).ToString)
            ComboBox29.Items.Add(ror(3).ToString)
            ComboBox30.Items.Add(ror(3).ToString)
            ComboBox31.Items.Add(ror(3).ToString)
            ComboBox32.Items.Add(ror(3).ToString)
            ComboBox34.Items.Add(ror(3).ToString)
        Next
        ' Only ComboBox28 to 30 get an empty entry, which lets those mappings be left blank.
        ' ComboBox31, 32 and 34 get none, matching the content, title and ID fields that
        ' Button55_Click requires.
        ComboBox28.Items.Add("")
        ComboBox29.Items.Add("")
        ComboBox30.Items.Add("")

        ' Content, title and ID all default to the first column. For a table with columns id,
        ' title and body, all three show "id", so the equality check in Button55_Click stops the
        ' preview until the user changes at least one.
        If ComboBox32.Items.Count > 0 Then
            ComboBox31.SelectedIndex = 0
            ComboBox32.SelectedIndex = 0
            ComboBox34.SelectedIndex = 0
        End If
        '--重新配置关联--end
    End Sub

    '测试数据库发布
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click

        ' Checks run in order: connection, table, title, content, title differs from content, then
        ' ID. The first one that fails shows its message and returns.
        On Error Resume Next
        If sqlserverConn Is Nothing Then
            MsgBox("请先选择并打开数据库！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If ComboBox27.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            ComboBox27.Focus()
            Exit Sub
        End If


        If ComboBox32.Text = "" Then
            MsgBox("必须设置标题对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox32.Focus()
            Exit Sub
        End If

        If ComboBox31.Text = "" Then
            MsgBox("必须选择内容对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox31.Focus()
            Exit Sub
        End If


        If ComboBox31.Text = ComboBox32.Text Then
            MsgBox("内容对应字段和标题对应字段不能相同！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If ComboBox34.Text = "" Then
            MsgBox("必须ID对应的字段！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If sqlserverConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表!" & vbCrLf & Err.Description)
            Exit Sub
        End If

        ' The SQL Server connection goes to TestDb through testdbconn, then the modal preview
        ' opens and blocks until closed.
        TestDb.Label2.Text = "一千条数据需要10秒钟左右加载完毕！"
        TestDb.testdbconn = sqlserverConn
        TestDb.ShowDialog()
    End Sub


    '无用-百度搜索 -调整
    Private Sub TabPage15_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage15.Resize

        ' The group box keeps a 350-pixel margin on the right and 80 at the bottom. Resizing it
        ' raises GroupBox17.Resize, which then lays out the list and buttons. For example, a
        ' 900x600 tab page gives a 550x520 group box.
        GroupBox17.Width = TabPage15.Width - 350
        GroupBox17.Height = TabPage15.Height - 80

    End Sub

    Private Sub GroupBox17_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox17.Resize
        ' The list fills the group box less 20 pixels in width and 90 in height. The buttons sit
        ' 35 pixels above its bottom edge and the checkbox 25 pixels. With a 520-pixel-high group,
        ' the list is 430 pixels tall and the buttons' Top is 485.
        ListView8.Width = GroupBox17.Width - 20
        ListView8.Height = GroupBox17.Height - 90

        Button51.Top = GroupBox17.Height - 35
        Button52.Top = GroupBox17.Height - 35
        Button53.Top = GroupBox17.Height - 35
        CheckBox10.Top = GroupBox17.Height - 25
    End Sub
    '无用-新闻搜索 -调整
    Private Sub TabPage14_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage14.Resize

        ' Uses the same 350/80 margins as TabPage15, and the resize cascades to GroupBox8's own
        ' handler.
        GroupBox8.Width = TabPage14.Width - 350
        GroupBox8.Height = TabPage14.Height - 80

    End Sub

    Private Sub GroupBox8_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox8.Resize
        ' Uses the same 20/90/35/25 offsets as GroupBox17, applied to ListView7 and its buttons.
        ListView7.Width = GroupBox8.Width - 20
        ListView7.Height = GroupBox8.Height - 90

        Button48.Top = GroupBox8.Height - 35
        Button49.Top = GroupBox8.Height - 35
        Button50.Top = GroupBox8.Height - 35
        CheckBox9.Top = GroupBox8.Height - 25
    End Sub
    '无用-图片搜索 -调整
    Private Sub TabPage16_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage16.Resize

        ' Uses the same margin scheme for TabPage16 and GroupBox20.
        GroupBox20.Width = TabPage16.Width - 350
        GroupBox20.Height = TabPage16.Height - 80

    End Sub

    Private Sub GroupBox20_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox20.Resize
        ListView9.Width = GroupBox20.Width - 20
        ListView9.Height = GroupBox20.Height - 90

        Button60.Top = GroupBox20.Height - 35
        Button61.Top = GroupBox20.Height - 35
        Button62.Top = GroupBox20.Height - 35
        CheckBox11.Top = GroupBox20.Height - 25
    End Sub

    '打开数据库获取数据表
    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click

        ' Host, port, user and database name must be non-empty. The password in TextBox44 is not
        ' checked, so an empty password is passed through.
        On Error Resume Next
        If TextBox45.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information, "提示")
            TextBox45.Focus()
            Exit Sub
        End If

        If TextBox47.Text = "" Then
            MsgBox("必须设置数据库端口!", MsgBoxStyle.Information, "提示")
            TextBox47.Focus()
            Exit Sub
        End If
        If TextBox46.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information, "提示")
            TextBox46.Focus()
            Exit Sub
        End If


        If TextBox43.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information, "提示")
            TextBox43.Focus()
            Exit Sub
        End If

        ' Disabling the button and pumping messages with DoEvents repaints the waiting text before
        ' the blocking Open. It also stops a second click from starting another connect.
        Button59.Text = "正在打开中，请稍后..."
        Button59.Enabled = False
        My.Application.DoEvents()
        ' The arguments come from the text boxes: TextBox45 host, TextBox43 database, TextBox46
        ' user, TextBox44 password, TextBox47 port. A non-numeric port makes CInt fail; under
        ' Resume Next that error stays in Err and is reported by the check below.
        If mysqlConn IsNot Nothing Then mysqlConn.Close()
        Err.Clear()
        mysqlConn = New MySQLDriverCS.MySQLConnection(New MySQLDriverCS.MySQLConnectionString(TextBox45.Text.Trim, TextBox43.Text.Trim, TextBox46.Text.Trim, TextBox44.Text.Trim, CInt(TextBox47.Text.Trim)).AsString)

        mysqlConn.Open()

        ' Any error since the handler started, from CInt or from Open, leaves Err.Description
        ' non-empty. The button is restored in both branches, and Err is cleared before the early
        ' return.
        If Err.Description <> "" Then
            MsgBox("打开数据库失败，原因：" & vbCrLf & Err.Description)
            Button59.Text = " 打开数据库   获取数据表"
            Button59.Enabled = True
            Err.Description = ""
            Exit Sub
        End If
        Button59.Text = " 打开数据库   获取数据表"
        Button59.Enabled = True
        '获取数据库中的所有表结构
        Dim mySQLCmd As New MySQLCommand
        Dim MysqlDr As MySQLDataReader
        mySQLCmd.Connection = mysqlConn
        ' "show tables" returns one column holding each table name, read through MysqlDr(0).
        ' DoEvents inside the loop keeps the window responsive for long lists.
        mySQLCmd.CommandText = "show tables"
        MysqlDr = mySQLCmd.ExecuteReader
        ComboBox36.Items.Clear()
        Do While MysqlDr.Read = True
            ComboBox36.Items.Add(MysqlDr(0))
            My.Application.DoEvents()
        Loop
        If ComboBox36.Items.Count > 0 Then
            ComboBox36.SelectedIndex = 0
        Else
            MsgBox("未获取数据表信息！", MsgBoxStyle.Information, "提示")
        End If
        ' The reader is closed and the command disposed, but mysqlConn stays open. The column
        ' queries in Button58_Click and Button72_Click depend on it.
        MysqlDr.Close()
        mySQLCmd.Dispose()

    End Sub

    '获取MYSQL数据表
    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click

        ' A filled table list is checked first, and only then the live connection. Either gap
        ' returns without querying.
        On Error Resume Next
        If ComboBox36.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information, "提示")
            Button59.Focus()
            Exit Sub
        End If

        If mysqlConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        '获取数据表所有字段信息
        Dim mySQLCmd As New MySQLCommand
        Dim MysqlDr As MySQLDataReader
        mySQLCmd.Connection = mysqlConn
        ' The table name is wrapped in backticks, with each embedded backtick doubled. A name like
        ' a`b becomes `a``b` and is read as one identifier. DESCRIBE returns one row per column,
        ' with the column name in field 0.
        mySQLCmd.CommandText = "DESCRIBE `" & ComboBox36.Text.Trim.Replace("`", "``") & "`"
        MysqlDr = mySQLCmd.ExecuteReader
        If Err.Description <> "" Then
            MsgBox("获取数据表字段失败，原因：" & vbCrLf & Err.Description)
            Err.Description = ""
            mySQLCmd.Dispose()
            Exit Sub
        End If
        ComboBox35.Items.Clear()
        ComboBox37.Items.Clear()
        ComboBox39.Items.Clear()
        ComboBox40.Items.Clear()
        ComboBox41.Items.Clear()
        ComboBox38.Items.Clear()
        ' All nine mapping lists are cleared before refilling, so they always reflect only the
        ' currently selected table.
        ComboBox75.Items.Clear()
        ComboBox76.Items.Clear()
        ComboBox77.Items.Clear()
        Do While MysqlDr.Read = True
            ComboBox35.Items.Add(MysqlDr(0))
            ComboBox37.Items.Add(MysqlDr(0))
            ComboBox39.Items.Add(MysqlDr(0))
            ComboBox40.Items.Add(MysqlDr(0))
            ComboBox41.Items.Add(MysqlDr(0))
            ComboBox38.Items.Add(MysqlDr(0))
            ComboBox75.Items.Add(MysqlDr(0))
            ComboBox76.Items.Add(MysqlDr(0))
            ComboBox77.Items.Add(MysqlDr(0))
        Loop
        ' Only these six lists get an empty entry, so their mappings can be left unset.
        ' ComboBox35, 40 and 41 have no blank and start on the first column.
        ComboBox37.Items.Add("")
        ComboBox38.Items.Add("")
        ComboBox39.Items.Add("")
        ComboBox75.Items.Add("")
        ComboBox76.Items.Add("")
        ComboBox77.Items.Add("")
        ' ComboBox41 is filled in the same loop as the others, so a non-zero count means all nine
        ' lists have at least one column.
        If ComboBox41.Items.Count > 0 Then
            ComboBox35.SelectedIndex = 0
            ComboBox40.SelectedIndex = 0
            ComboBox41.SelectedIndex = 0
        End If
        MysqlDr.Close()

        mySQLCmd.Dispose()

    End Sub

    '打开SQL SERVER 数据库 获取数据表
    Private Sub Button68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button68.Click
        OpenSqlServer(Button68, TextBox49, TextBox48, TextBox50, TextBox51, ComboBox47)
    End Sub

    ''' <summary>
    ''' Opens the SQL Server named in the server, user, password and database boxes as sqlserverConn
    ''' (Button68 on the batch page, Button57 on the publish page) and lists its tables.
    ''' </summary>
    Private Sub OpenSqlServer(ByVal button As Button, ByVal server As TextBox, ByVal user As TextBox, ByVal pass As TextBox, ByVal dbname As TextBox, ByVal tables As ComboBox)
        ' Unlike the MySQL form, this one also requires a password before connecting.
        On Error Resume Next
        If server.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information, "提示")
            server.Focus()
            Exit Sub
        End If

        If user.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information, "提示")
            user.Focus()
            Exit Sub
        End If
        If pass.Text = "" Then
            MsgBox("必须设置数据库用户密码!", MsgBoxStyle.Information, "提示")
            pass.Focus()
            Exit Sub
        End If

        If dbname.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information, "提示")
            dbname.Focus()
            Exit Sub
        End If

        button.Text = "正在打开中，请稍后..."
        My.Application.DoEvents()
        ' This builds a SQL Server authentication connection string from the trimmed Server, User
        ' ID, Password and Database values.
        Dim connStr As String = "Server=" + server.Text.Trim + ";User ID=" + user.Text.Trim + ";Password=" + pass.Text.Trim + ";Database=" + dbname.Text.Trim

        ' The new connection replaces sqlserverConn. It is shared with Button55_Click,
        ' Button56_Click and Button67_Click, which use whichever connection was opened last.
        If sqlserverConn IsNot Nothing Then sqlserverConn.Close()
        sqlserverConn = New SqlClient.SqlConnection(connStr)
        sqlserverConn.Open()

        If Err.Description <> "" Then
            MsgBox("打开数据库失败，原因：" & vbCrLf & Err.Description)
            button.Text = " 打开数据库   获取数据表"
            Err.Description = ""
            Exit Sub
        End If
        ' The button caption is restored whether or not tables are found afterwards.
        button.Text = " 打开数据库   获取数据表"

        '获取Sqlserver中数据库中所有表
        Dim dt As DataTable = sqlserverConn.GetSchema("tables")
        dt.DefaultView.RowFilter = "table_type='table'"
        tables.Items.Clear()
        Dim row As DataRow
        ' Index 2 of a SqlClient "tables" schema row is TABLE_NAME. The loop walks dt.Rows
        ' directly.
        For Each row In dt.Rows
            tables.Items.Add(row(2).ToString)
        Next

        If tables.Items.Count > 0 Then
            tables.SelectedIndex = 0
        Else
            MsgBox("未获取数据表信息！", MsgBoxStyle.Information, "提示")
        End If


    End Sub


    '打开SQL SERVER 数据库  获关联数据表
    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        ' Besides the table list and the connection, all four connection fields are re-checked,
        ' although the query below uses only sqlserverConn and ComboBox47.
        On Error Resume Next
        If ComboBox47.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information, "提示")
            Button68.Focus()
            Exit Sub
        End If
        If TextBox49.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information, "提示")
            TextBox49.Focus()
            Exit Sub
        End If

        If TextBox48.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information, "提示")
            TextBox48.Focus()
            Exit Sub
        End If
        If TextBox50.Text = "" Then
            MsgBox("必须设置数据库用户密码!", MsgBoxStyle.Information, "提示")
            TextBox50.Focus()
            Exit Sub
        End If

        If TextBox51.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information, "提示")
            TextBox51.Focus()
            Exit Sub
        End If

        If sqlserverConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        '---重新配置关联--start
        Dim da As DataTable
        ' This uses the same restriction layout as Button56_Click: any catalog and schema, with
        ' the table from ComboBox47. Column names come from index 3.
        da = sqlserverConn.GetSchema("columns", New String() {Nothing, Nothing, ComboBox47.Text})
        Dim ror As DataRow
        ComboBox46.Items.Clear()
        ComboBox45.Items.Clear()
        ComboBox52.Items.Clear()
        For Each ror In da.Rows
            ComboBox46.Items.Add(ror(3).ToString)
            ComboBox45.Items.Add(ror(3).ToString)
            ComboBox52.Items.Add(ror(3).ToString)
            My.Application.DoEvents()
        Next


        ' None of these three lists gets a blank entry, so each mapping always names a real
        ' column, starting from the first.
        If ComboBox46.Items.Count > 0 Then
            ComboBox46.SelectedIndex = 0
            ComboBox45.SelectedIndex = 0
            ComboBox52.SelectedIndex = 0
        End If
        '--重新配置关联--end
    End Sub


    ''' <summary>
    ''' This is a second MySQL profile: TextBox55 host, TextBox56 port, TextBox54 user, TextBox53
    ''' password, TextBox52 database. It assigns the same mysqlConn field as Button59_Click, so
    ''' Button58_Click and Button72_Click query whichever profile connected last.
    ''' </summary>
    Private Sub Button73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button73.Click

        On Error Resume Next
        If TextBox55.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information, "提示")
            TextBox55.Focus()
            Exit Sub
        End If

        If TextBox56.Text = "" Then
            MsgBox("必须设置数据库端口!", MsgBoxStyle.Information, "提示")
            TextBox56.Focus()
            Exit Sub
        End If
        If TextBox54.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information, "提示")
            TextBox54.Focus()
            Exit Sub
        End If


        If TextBox52.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information, "提示")
            TextBox52.Focus()
            Exit Sub
        End If

        Button73.Text = "正在打开中，请稍后..."

        My.Application.DoEvents()
        If mysqlConn IsNot Nothing Then mysqlConn.Close()
        mysqlConn = New MySQLDriverCS.MySQLConnection(New MySQLDriverCS.MySQLConnectionString(TextBox55.Text.Trim, TextBox52.Text.Trim, TextBox54.Text.Trim, TextBox53.Text.Trim, CInt(TextBox56.Text.Trim)).AsString)

        mysqlConn.Open()

        ' Errors from CInt on the port or from Open both land in Err. The caption is restored and
        ' Err cleared before returning.
        If Err.Description <> "" Then
            MsgBox("打开数据库失败，原因：" & vbCrLf & Err.Description)
            Button73.Text = " 打开数据库   获取数据表"
            Err.Description = ""
            Exit Sub
        End If
        Button73.Text = " 打开数据库   获取数据表"
        
        Dim mySQLCmd As New MySQLCommand
        Dim MysqlDr As MySQLDataReader
        mySQLCmd.Connection = mysqlConn
        ' This lists table names the same way as Button59_Click, but into ComboBox51 for this
        ' profile.
        mySQLCmd.CommandText = "show tables"
        MysqlDr = mySQLCmd.ExecuteReader
        ComboBox51.Items.Clear()
        Do While MysqlDr.Read = True
            ComboBox51.Items.Add(MysqlDr(0))
            My.Application.DoEvents()
        Loop
        If ComboBox51.Items.Count > 0 Then
            ComboBox51.SelectedIndex = 0
        Else
            MsgBox("未获取到数据表信息！", MsgBoxStyle.Information, "提示")
        End If
        ' The reader is closed and the command disposed, while mysqlConn stays open for
        ' Button72_Click.
        MysqlDr.Close()
        mySQLCmd.Dispose()

    End Sub

    ''' <summary>
    ''' The table list must be filled and all connection fields set before mysqlConn is used for the
    ''' column listing.
    ''' </summary>
    Private Sub Button72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button72.Click
        On Error Resume Next
        If ComboBox51.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information, "提示")
            Button73.Focus()
            Exit Sub
        End If
        If TextBox55.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information, "提示")
            TextBox55.Focus()
            Exit Sub
        End If

        If TextBox56.Text = "" Then
            MsgBox("必须设置数据库端口!", MsgBoxStyle.Information, "提示")
            TextBox56.Focus()
            Exit Sub
        End If
        If TextBox54.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information, "提示")
            TextBox54.Focus()
            Exit Sub
        End If


        If TextBox52.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information, "提示")
            TextBox52.Focus()
            Exit Sub
        End If

        If mysqlConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim mySQLCmd As New MySQLCommand
        Dim MysqlDr As MySQLDataReader
        mySQLCmd.Connection = mysqlConn
        ' Backticks in the name are doubled inside the quoting, as in Button58_Click, so the whole
        ' text is taken as one table identifier.
        mySQLCmd.CommandText = "DESCRIBE `" & ComboBox51.Text.Trim.Replace("`", "``") & "`"
        MysqlDr = mySQLCmd.ExecuteReader
        ComboBox50.Items.Clear()
        ComboBox49.Items.Clear()
        ComboBox53.Items.Clear()
        Do While MysqlDr.Read = True
            ComboBox50.Items.Add(MysqlDr(0))
            ComboBox49.Items.Add(MysqlDr(0))
            ComboBox53.Items.Add(MysqlDr(0))
            My.Application.DoEvents()
        Loop
        ' The three lists have no blank entry and all start on the first column, so a table with
        ' one column leaves all three mappings on that column.
        If ComboBox50.Items.Count > 0 Then
            ComboBox50.SelectedIndex = 0
            ComboBox49.SelectedIndex = 0
            ComboBox53.SelectedIndex = 0
        End If
        MysqlDr.Close()
        mySQLCmd.Dispose()

    End Sub
End Class
