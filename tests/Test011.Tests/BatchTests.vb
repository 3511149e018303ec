
' Batch rewrite (批量伪原创) of the local database, a folder of text files, an Access file (Jet stand-in),
' a SQL Server database (SqlClient stand-in) and MySQL (MariaDB), each through MainForm's own handlers with the
' rule 改写 (美丽 → 漂亮): the ticked rows get the rewritten body and keep a clean title.
<Collection("MainForm")>
Public Class BatchTests

    ''' <summary>
    ''' Each test seeds the rules before the program starts, opens the batch page with p.Tab(3) and
    ''' walks one source in the order its buttons require: point at the source, list its tables,
    ''' load the chosen table's fields, pick the title, body and ID fields, list rows, tick them and
    ''' run. It then reads the row back from the source itself to check that the body is rewritten
    ''' and the title is not. The Access, SQL Server and MySQL sources are built before the program
    ''' starts and removed afterwards. Each test closes the program's connection to its source
    ''' inside the Using, before the source is removed.
    ''' </summary>
    Private Shared Sub Seed()
        LicensedProgram.SeedRules()
        Exec(LicensedProgram.App, "insert into content (title,content,dt,cls) values ('花园','美丽的花园','2026-1-1','新闻')")
    End Sub

    ''' <summary>
    ''' Selects a field or table by its text and asserts that the combo now shows it, so a name
    ''' missing from the list fails here and not later at the rewrite.
    ''' </summary>
    Private Shared Function Pick(p As LicensedProgram, combo As String, item As String) As ComboBox
        Dim c As ComboBox = p.C(combo)
        c.SelectedItem = item
        Assert.Equal(item, c.Text)
        Return c
    End Function

    <Fact>
    Public Sub LocalDatabase()
        Using p As New LicensedProgram(AddressOf Seed)
            p.Tab(3)
            ' Button7 lists the local content rows, and the seeded title must come first.
            p.Click("Button7")
            Assert.Equal("花园", CType(p.C("ListView2"), ListView).Items(0).Text)
            p.TickAll("ListView2")
            p.Click("Button8")
            ' The body now holds the rule's replacement, while the title stays as it was seeded.
            Assert.Equal("漂亮的花园", LicensedProgram.Query("select content from content"))
            Assert.Equal("花园", LicensedProgram.Query("select title from content"))
        End Using
    End Sub

    ' The text page rewrites with its own rule (ComboBox22), whatever the local page's rule is.
    <Fact>
    Public Sub TextFilesWithTheTextPagesRule()
        Dim dir = Path.Combine(Path.GetTempPath(), "t011-text")
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "a.txt"), "美丽的花园", Text.Encoding.Default)
        Try
            Using p As New LicensedProgram(AddressOf LicensedProgram.SeedRules)
                p.Tab(3)
                ' The local page's combo is set to a different entry, so a rewrite that used it
                ' would not give 漂亮 below.
                Pick(p, "ComboBox5", "追加")
                Pick(p, "ComboBox22", "改写")
                p.Click("Button42")
                ' Without a folder the first click only shows this prompt and lists nothing.
                Assert.Contains(p.Dialogs, Function(m) m.Contains("请先设置文本文件所在的文件夹路径"))
                ' The folder is chosen through the dialog opened from the box itself, not typed
                ' in.
                p.ClickChoosing("TextBox37", "FolderBrowserDialog1", dir)
                Assert.Equal(dir, p.C("TextBox37").Text)
                p.Click("Button42")
                p.TickAll("ListView6")
                p.Click("Button44")
                Assert.Equal("漂亮的花园", File.ReadAllText(Path.Combine(dir, "a.txt"), Text.Encoding.Default))
                ' Once the run ends, the start button is back to its idle label.
                Assert.Equal("开始批量伪原创", p.C("Button44").Text)
            End Using
        Finally
            ' Runs even when an assert fails, so the next run starts without a stale folder.
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub AccessFile()
        Dim mdb = Path.Combine(Path.GetTempPath(), "t011-batch.mdb")
        LicensedProgram.MakeDb(mdb, "create table art (aid integer primary key, subject text, body text)",
                               "insert into art values (1,'花园','美丽的花园')", "insert into art values (2,'小河','美丽的小河')")
        Try
            Using p As New LicensedProgram(AddressOf LicensedProgram.SeedRules)
                p.Tab(3)
                p.Click("Button10")
                ' Before a path is set, the table list is refused with this message.
                Assert.Contains(p.Dialogs, Function(m) m.Contains("必须设置数据库文件路径"))
                p.ClickChoosing("TextBox5", "OpenFileDialog1", mdb)
                Assert.Equal(mdb, p.C("TextBox5").Text)
                ' Ticking CheckBox7 is what enables the password box; without it the password
                ' could not be entered.
                p.C("CheckBox7").Checked = True
                Assert.True(p.C("TextBox36").Enabled)
                p.C("TextBox36").Text = "secret"
                p.Click("Button10")
                Assert.Equal("art", p.C("ComboBox7").Text)
                p.Click("Button11")
                Pick(p, "ComboBox8", "subject")
                Pick(p, "ComboBox9", "body")
                Pick(p, "ComboBox68", "aid")
                ' The newest row alone, then all.
                p.C("TextBox72").Text = "1"
                p.Click("Button39")
                Dim lv As ListView = p.C("ListView3")
                Assert.Equal({"小河"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                p.C("TextBox72").Text = "0"
                p.Click("Button39")
                Assert.Equal(2, lv.Items.Count)
                ' A double click opens the row (by the chosen ID field) on the rewrite test page; db.db stays the connection.
                p.C("TabControl4").SelectedIndex = 2
                PumpUntil(Function() lv.IsHandleCreated)
                ' Item 1 is 花园, aid 1, because limit 1 showed 小河 as the first row.
                lv.Items(1).Selected = True
                p.Click("ListView3", "DoubleClick")
                Assert.Equal("花园", p.C("TextBox62").Text)
                Assert.Contains("美丽的花园", File.ReadAllText(Path.Combine(Application.StartupPath, "HTMLedit", "blankpage.htm"), Text.Encoding.Default))
                Assert.Same(p.Var("BaseFun", "myConn"), p.Var("DbFun", "dbconn"))
                p.Tab(3)
                ' Button9 ticks the rows; unticking 小河 leaves only aid 1 for Button41 to rewrite.
                p.Click("Button9")
                lv.Items(0).Checked = False
                p.Click("Button41")
                Assert.Equal("漂亮的花园", LicensedProgram.Query("select body from art where aid=1", mdb))
                Assert.Equal("花园", LicensedProgram.Query("select subject from art where aid=1", mdb))
                ' The unticked row keeps its original body.
                Assert.Equal("美丽的小河", LicensedProgram.Query("select body from art where aid=2", mdb))
                ' The program's Access connection is closed here so the Finally can delete the
                ' file.
                p.Var("BaseFun", "accessConn").Close()
            End Using
        Finally
            File.Delete(mdb)
        End Try
    End Sub

    <Fact>
    Public Sub SqlServerDatabase()
        ' The file lies in the program's folder, and the database name typed below is its name
        ' without the extension.
        Dim mdf = Path.Combine(Application.StartupPath, "t011batch.mdf")
        LicensedProgram.MakeDb(mdf, "create table news (nid integer primary key, title text, content text)", "insert into news values (1,'花园','美丽的花园')")
        Try
            Using p As New LicensedProgram(AddressOf LicensedProgram.SeedRules)
                p.Tab(3)
                p.C("TextBox49").Text = "127.0.0.1"
                p.C("TextBox48").Text = "sa"
                p.C("TextBox50").Text = "pw"
                p.C("TextBox51").Text = "t011batch"
                p.Click("Button68")
                Assert.Equal("news", p.C("ComboBox47").Text)
                p.Click("Button67")
                Pick(p, "ComboBox46", "title")
                Pick(p, "ComboBox45", "content")
                Pick(p, "ComboBox52", "nid")
                ' Zero means no row limit, so the single seeded row is listed.
                p.C("TextBox69").Text = "0"
                p.Click("Button66")
                Dim lv As ListView = p.C("ListView10")
                Assert.Equal(1, lv.Items.Count)
                p.C("TabControl4").SelectedIndex = 3
                PumpUntil(Function() lv.IsHandleCreated)
                lv.Items(0).Selected = True
                p.Click("ListView10", "DoubleClick")
                Assert.Contains("美丽的花园", File.ReadAllText(Path.Combine(Application.StartupPath, "HTMLedit", "blankpage.htm"), Text.Encoding.Default))
                p.Tab(3)
                p.Click("Button64")
                p.Click("Button65")
                Assert.Equal("漂亮的花园", LicensedProgram.Query("select content from news", mdf))
                Assert.Equal("花园", LicensedProgram.Query("select title from news", mdf))
                ' Closed before the Finally deletes the .mdf.
                p.Var("BaseFun", "sqlserverConn").Close()
            End Using
        Finally
            File.Delete(mdf)
        End Try
    End Sub

    ' A row limit on MySQL is sent as "limit N".
    <Fact>
    Public Sub MySqlDatabase()
        ' Dropping the database first clears any database left by a run that stopped before its
        ' final drop.
        LicensedProgram.Maria("drop database if exists t011batch", "create database t011batch default charset utf8mb4",
                              "create table t011batch.art (aid int primary key, subject varchar(50), body text)",
                              "insert into t011batch.art values (1,'花园','美丽的花园'), (2,'小河','美丽的小河')")
        Using p As New LicensedProgram(AddressOf LicensedProgram.SeedRules)
            p.Tab(3)
            p.C("TextBox55").Text = "127.0.0.1"
            p.C("TextBox56").Text = "3306"
            p.C("TextBox54").Text = "root"
            p.C("TextBox52").Text = "t011batch"
            p.Click("Button73")
            Assert.Equal("art", p.C("ComboBox51").Text)
            p.Click("Button72")
            Pick(p, "ComboBox50", "subject")
            Pick(p, "ComboBox49", "body")
            Pick(p, "ComboBox53", "aid")
            ' Limit 1 on MySQL shows only 小河, the same as on Access.
            p.C("TextBox73").Text = "1"
            p.Click("Button71")
            Dim lv As ListView = p.C("ListView11")
            Assert.Equal({"小河"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            p.C("TextBox73").Text = "0"
            p.Click("Button71")
            Assert.Equal(2, lv.Items.Count)
            p.Click("Button69")
            p.Click("Button70")
            ' Closed inside the Using so the program holds no open MySQL session while the asserts
            ' below read the table.
            p.Var("BaseFun", "mysqlConn").Close()
        End Using
        ' Read directly from MariaDB after the program is disposed, so it checks what was stored
        ' and not what the list showed.
        Assert.Equal("漂亮的花园", LicensedProgram.Maria("select body from t011batch.art where aid=1"))
        Assert.Equal("花园", LicensedProgram.Maria("select subject from t011batch.art where aid=1"))
        ' Reached only when the asserts pass; a failed run leaves the database for the next run's
        ' opening drop.
        LicensedProgram.Maria("drop database t011batch")
    End Sub

End Class
