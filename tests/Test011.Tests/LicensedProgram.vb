
' 011_test started as in StartTests, then put in the state that checksqllogin sets after a successful login
' (MainForm.Login.vb: toolbar and tabs on, user panel, 正式版, file and update menus); the job tests click from there.
Public Class LicensedProgram
    Inherits StartedProgram

    Public Shared ReadOnly App As [Assembly] = GetType(test.MainForm).Assembly

    Public Sub New(setup As Action)
        MyBase.New(App, "test.My.MyProject", "MainForm", "test.BaseFun", "Software\lormevio\Config",
                   {"db.db.sql", "dict.db.sql", "loginweb", "HTMLedit"}, {"db.db", "dict.db"}, setup,
                   Function(f) Ctl(f, "WebBrowser4").Document IsNot Nothing AndAlso Ctl(f, "msdoc") IsNot Nothing)
        Ctl(Form, "ToolStrip1").Enabled = True
        Ctl(Form, "TabControl1").Enabled = True
        Ctl(Form, "GroupBox32").Visible = True
        Ctl(Form, "lblver").Text = "正式版"
        Ctl(Form, "文件FToolStripMenuItem").Visible = True
        Ctl(Form, "在线升级").Visible = True
    End Sub

    Public Function C(name As String) As Object
        Return Ctl(Form, name)
    End Function

    ' Raises a control's event as the user's click (or double click) does, through the control's own On... method.
    Public Sub Click(name As String, Optional eventName As String = "Click")
        Raise(C(name), eventName)
    End Sub

    ' Clicks a control whose handler opens the form's folder or file dialog, which is answered with the path and OK.
    Public Sub ClickChoosing(name As String, dialog As String, chosen As String)
        Dim closer = CType(GetType(StartedProgram).GetField("closer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me), Timer)
        closer.Stop()
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal AndAlso o.Visible)
                               If box Is Nothing Then Return
                               t.Stop()
                               closer.Start()
                               Dim d = C(dialog)
                               If TypeOf d Is FolderBrowserDialog Then
                                   d.SelectedPath = chosen
                                   box.DialogResult = DialogResult.OK
                               Else
                                   ' A file dialog takes the name typed into its file name box, then Open.
                                   box.Controls.OfType(Of ComboBox)().First(Function(cb) cb.DropDownStyle <> ComboBoxStyle.DropDownList).Text = chosen
                                   box.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                               End If
                           End Sub
        t.Start()
        Try
            Click(name)
        Finally
            t.Dispose()
            closer.Start()
        End Try
    End Sub

    Public Sub Tab(index As Integer)
        C("TabControl1").SelectedIndex = index
    End Sub

    ' Ticks every row of a list.
    Public Sub TickAll(list As String)
        For Each it As ListViewItem In CType(C(list), ListView).Items
            it.Checked = True
        Next
    End Sub

    Public Function Var(moduleName As String, name As String) As Object
        Return ProgramHarness.Field(App, "test." & moduleName, name)
    End Function

    ' The first column of the first row a query gives on a Jet file (db.db when none is named), through the
    ' program's own driver; Nothing when there is no row.
    Public Shared Function Query(sql As String, Optional file As String = Nothing) As Object
        Dim conn As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbConnection"), "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & If(file, Application.StartupPath & "\db.db"))
        conn.Open()
        Try
            Dim r As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbCommand"), sql, conn).ExecuteReader()
            Return If(r.Read(), r(0), Nothing)
        Finally
            conn.Close()
        End Try
    End Function

    ' Makes a database file (an Access file, or a SQL Server stand-in's .mdf) from the statements given, through the
    ' Jet stand-in's schema file.
    Public Shared Sub MakeDb(dbFile As String, ParamArray sqls() As String)
        File.Delete(dbFile)
        File.WriteAllText(dbFile & ".sql", String.Join(";" & vbLf, sqls) & ";")
        Dim conn As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbConnection"), "Data Source=" & dbFile)
        conn.Open()
        conn.Close()
        File.Delete(dbFile & ".sql")
    End Sub

    ' Runs statements on the MariaDB that scripts/mariadb.sh starts on loopback (started here when it is not up), as
    ' root through the program's MySQL driver; returns the first column of the last statement's first row.
    Public Shared Function Maria(ParamArray sqls() As String) As Object
        Dim root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        Process.Start("bash", """" & Path.Combine(root, "scripts", "mariadb.sh") & """").WaitForExit()
        Dim conn As New MySQLDriverCS.MySQLConnection(New MySQLDriverCS.MySQLConnectionString("127.0.0.1", "mysql", "root", "", 3306).AsString)
        conn.Open()
        Dim result As Object = Nothing
        For Each statement As String In sqls
            Dim cmd As New MySQLDriverCS.MySQLCommand With {.Connection = conn, .CommandText = statement}
            Dim r = cmd.ExecuteReader()
            result = If(r.Read(), r(0), Nothing)
            r.Close()
        Next
        conn.Close()
        Return result
    End Function

    ' Seeds the rewrite rules and the synonym the jobs use: 改写 swaps 美丽 for 漂亮, 追加 does too and appends a line.
    Public Shared Sub SeedRules()
        Exec(App, "insert into kws (kws1,kws2,stat) values ('美丽','漂亮',1)")
        Exec(App, "insert into wyc (title) values ('追加')")
        Exec(App, "update wyc set nrcr='（完）', nrcrms=1 where title='追加'")
        Exec(App, "insert into wyc (title) values ('改写')")
    End Sub
End Class
