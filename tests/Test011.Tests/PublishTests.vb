
' Publishing (数据库发布) the ticked local articles to an Access file (Jet stand-in), a SQL Server database
' (SqlClient stand-in) and MySQL (MariaDB), each through MainForm's own handlers; db.db stays the connection.
<Collection("MainForm")>
Public Class PublishTests

    ''' <summary>
    ''' Passed to LicensedProgram as its setup. It seeds two articles with different classes,
    ''' authors and sources, and both bodies contain 美丽. The Access test expects ptime to carry
    ''' adddt (2025-12-30), not dt.
    ''' </summary>
    Private Shared Sub Seed()
        Exec(LicensedProgram.App, "insert into content (title,content,dt,adddt,cls,author,fromwhere) values ('花园','美丽的花园','2026-1-1','2025-12-30','新闻','张三','甲网')")
        Exec(LicensedProgram.App, "insert into content (title,content,dt,adddt,cls,author,fromwhere) values ('小河','美丽的小河','2026-1-2','2025-12-31','博客','李四','乙网')")
    End Sub

    ''' <summary>
    ''' The same schema serves the Access file and the .mdf through MakeDb. pid is the key that
    ''' ComboBox33 is pointed at in the Access test.
    ''' </summary>
    Private Const Posts As String = "create table posts (pid integer primary key autoincrement, ptitle text, pbody text, psource text, pauthor text, ptime text)"

    ''' <summary>
    ''' comboItems are pairs of (combo name, item), walked with Step 2, so an odd count overruns at
    ''' i + 1. The Assert fails unless the field was among the combo's items, which the read-fields
    ''' button fills.
    ''' </summary>
    Private Shared Sub Pick(p As LicensedProgram, ParamArray comboItems() As String)
        For i = 0 To comboItems.Length - 1 Step 2
            CType(p.C(comboItems(i)), ComboBox).SelectedItem = comboItems(i + 1)
            Assert.Equal(comboItems(i + 1), p.C(comboItems(i)).Text)
        Next
    End Sub

    ' Lists the local articles of every date on the publish page (list button, date combo) and ticks them all (select-all button).
    Private Shared Sub ListAll(p As LicensedProgram, list As String, dates As String, selectAll As String)
        p.Tab(4)
        CType(p.C(dates), ComboBox).SelectedItem = "所有时间"
        p.Click(list)
        p.Click(selectAll)
    End Sub

    ' The preview (Button46) of the rows the chosen fields read from the Access table: TestDb's status line once the
    ' load has ended.
    Private Shared Function Preview(p As LicensedProgram) As String
        Dim said As String = Nothing
        ' Like Answering, this stops the program's closer so it can't shut TestDb before its
        ' status is read. The Finally restarts it.
        Dim closer = CType(GetType(StartedProgram).GetField("closer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p), Timer)
        closer.Stop()
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal AndAlso o.Name = "TestDb")
                               ' TestDb's Button1 turning enabled again is taken as the end of the
                               ' load. Until then each tick returns.
                               If box Is Nothing OrElse Not CType(Ctl(box, "Button1"), Button).Enabled Then Return
                               t.Stop()
                               said = CType(Ctl(box, "Label1"), Label).Text
                               box.Close()
                           End Sub
        t.Start()
        Try
            p.Click("Button46")
        Finally
            t.Dispose()
            closer.Start()
        End Try
        ' This is still Nothing if no TestDb box ever reached that state during the click.
        Return said
    End Function

    <Fact>
    Public Sub ToAccessFileThenBackToDbDb()
        Dim mdb = Path.Combine(Path.GetTempPath(), "t011-pub.mdb")
        ' MakeDb deletes any leftover file first, so each run starts with an empty posts table.
        LicensedProgram.MakeDb(mdb, Posts)
        Try
            Using p As New LicensedProgram(AddressOf Seed)
                ListAll(p, "Button47", "ComboBox23", "Button48")
                ' Clicking TextBox38 opens OpenFileDialog1, and ClickChoosing types the path into
                ' it.
                p.ClickChoosing("TextBox38", "OpenFileDialog1", mdb)
                Assert.Equal(mdb, p.C("TextBox38").Text)
                p.C("CheckBox8").Checked = True
                Assert.True(p.C("TextBox7").Enabled)
                ' Button45 lists the file's tables, and posts is the one shown.
                p.Click("Button45")
                Assert.Equal("posts", p.C("ComboBox11").Text)
                ' Button12 fills the field combos from posts, which Pick needs before it can
                ' select ptitle and the others.
                p.Click("Button12")
                Pick(p, "ComboBox14", "ptitle", "ComboBox13", "pbody", "ComboBox12", "psource", "ComboBox15", "pauthor", "ComboBox16", "ptime", "ComboBox33", "pid")
                p.Click("Button50")
                Assert.Equal(2L, CLng(LicensedProgram.Query("select count(*) from posts", mdb)))
                Assert.Equal("美丽的花园|甲网|张三|2025-12-30", LicensedProgram.Query("select pbody||'|'||psource||'|'||pauthor||'|'||ptime from posts where ptitle='花园'", mdb))
                ' The table changes under the chosen fields (its body column renamed): the preview says it failed.
                LicensedProgram.Query("alter table posts rename column pbody to gone", mdb)
                Assert.StartsWith("数据加载失败", Preview(p))
                ' Later local calls go to db.db again.
                Assert.Same(p.Var("BaseFun", "myConn"), p.Var("DbFun", "dbconn"))
                p.Tab(2)
                Assert.Contains("新闻", CType(p.C("ComboBox17"), ComboBox).Items.Cast(Of Object).Select(Function(o) CStr(o)))
                ' The Access connection is closed before the Finally deletes the file.
                p.Var("BaseFun", "accessConn").Close()
            End Using
        Finally
            File.Delete(mdb)
        End Try
    End Sub

    <Fact>
    Public Sub ToSqlServerDatabase()
        Dim mdf = Path.Combine(Application.StartupPath, "t011pub.mdf")
        ' The file's name matches the database name typed into TextBox42.
        LicensedProgram.MakeDb(mdf, Posts)
        Try
            Using p As New LicensedProgram(AddressOf Seed)
                ListAll(p, "Button54", "ComboBox25", "Button53")
                p.C("TextBox40").Text = "127.0.0.1"
                p.C("TextBox39").Text = "sa"
                p.C("TextBox41").Text = "pw"
                ' With no database name, Button57 only answers with the message box.
                p.Click("Button57")
                Assert.Contains(p.Dialogs, Function(m) m.Contains("必须设置数据库名称"))
                p.C("TextBox42").Text = "t011pub"
                p.Click("Button57")
                Assert.Equal("posts", p.C("ComboBox27").Text)
                p.Click("Button56")
                ' No time field is mapped for SQL Server, so the check below reads just body,
                ' source and author.
                Pick(p, "ComboBox32", "ptitle", "ComboBox31", "pbody", "ComboBox30", "psource", "ComboBox29", "pauthor")
                p.Click("Button51")
                Assert.Equal(2L, CLng(LicensedProgram.Query("select count(*) from posts", mdf)))
                Assert.Equal("美丽的小河|乙网|李四", LicensedProgram.Query("select pbody||'|'||psource||'|'||pauthor from posts where ptitle='小河'", mdf))
                p.Var("BaseFun", "sqlserverConn").Close()
            End Using
        Finally
            File.Delete(mdf)
        End Try
    End Sub

    <Fact>
    Public Sub ToMySql()
        ' The database is dropped and recreated so reruns start empty. posts has no source or time
        ' column, so only three fields get picked.
        LicensedProgram.Maria("drop database if exists t011pub", "create database t011pub default charset utf8mb4",
                              "create table t011pub.posts (pid int auto_increment primary key, ptitle varchar(50), pbody text, pauthor varchar(50))")
        Using p As New LicensedProgram(AddressOf Seed)
            ListAll(p, "Button63", "ComboBox42", "Button62")
            p.C("TextBox45").Text = "127.0.0.1"
            p.C("TextBox47").Text = "3306"
            p.C("TextBox46").Text = "root"
            p.C("TextBox43").Text = "t011pub"
            p.Click("Button59")
            Assert.Equal("posts", p.C("ComboBox36").Text)
            p.Click("Button58")
            Pick(p, "ComboBox41", "ptitle", "ComboBox40", "pbody", "ComboBox38", "pauthor")
            p.Click("Button60")
            ' The MySQL connection is closed here, and the rows are read back after Using ends
            ' through Maria's own connection.
            p.Var("BaseFun", "mysqlConn").Close()
        End Using
        Assert.Equal(2L, CLng(LicensedProgram.Maria("select count(*) from t011pub.posts")))
        Assert.Equal("美丽的花园|张三", LicensedProgram.Maria("select concat(pbody,'|',pauthor) from t011pub.posts where ptitle='花园'"))
        ' Dropping the database leaves nothing behind for the next run.
        LicensedProgram.Maria("drop database t011pub")
    End Sub

End Class
