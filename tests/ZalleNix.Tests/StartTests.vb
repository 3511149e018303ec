
' 004_ZalleNix started as its users start it: the main form (My.Forms.MainForm, the instance the code's modules
' address) shown and its Load run on a working db.db, with the web stand-in as the HTTP proxy.
Public Class StartTests

    Private Shared ReadOnly App As [Assembly] = GetType(ZalleNix.MainForm).Assembly

    Private Shared Function Find(Of T As Control)(f As Form, name As String) As T
        Dim found = f.Controls.Find(name, True)
        Assert.True(found.Length = 1, name & " on " & f.Name)
        Return CType(found(0), T)
    End Function

    Private Shared Function BaseFun(name As String) As Object
        Return App.GetType("ZalleNix.BaseFun").GetField(name, BindingFlags.Public Or BindingFlags.Static).GetValue(Nothing)
    End Function

    ' A form's default instance (My.Forms), as the program's modules reach it.
    Private Shared Function DefaultForm(name As String) As Form
        Dim forms = App.GetType("My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name).GetValue(forms), Form)
    End Function

    Private Shared Sub PumpUntil(done As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(20)
        While Not done() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ' Keywords kept in the kws table (stat 0), written through the program's own Jet driver.
    Private Shared Sub AddKeywords(db As String, ParamArray words() As String)
        Dim conn As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbConnection"), "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & db)
        conn.Open()
        For Each w In words
            Dim cmd As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbCommand"), "insert into kws (txt,stat) values (?,0)", conn)
            cmd.Parameters.AddWithValue("@txt", w)
            cmd.ExecuteNonQuery()
        Next
        conn.Close()
    End Sub

    <Fact>
    Public Sub MainFormLoadsAndFindsNoNewerVersion()
        Dim root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        Dim web = Global.web.Server.Start(0, Path.Combine(root, "stubs", "web", "corpus"), Path.Combine(root, "stubs", "web", "static"))
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", web.Port)
        ' The program's folder is the test runner's, which other programs' tests use too: the schema is put
        ' beside it for this test only, and db.db is made afresh.
        Dim schema = Path.Combine(Application.StartupPath, "db.db.sql")
        Dim before As Byte() = If(File.Exists(schema), File.ReadAllBytes(schema), Nothing)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db.db.sql"), schema, True)
        File.Delete(Path.Combine(Application.StartupPath, "db.db"))
        AddKeywords(Application.StartupPath & "\db.db", "seo", "long tail keyword")
        Registry.CurrentUser.DeleteSubKeyTree("Software\BaiduKeywordsHelper", False)
        Dim dialogs As New List(Of String)
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each o As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If o.Modal Then dialogs.Add(o.Text) : o.Close()
                                    Next
                                End Sub
        closer.Start()
        Dim f = DefaultForm("MainForm")
        Try
            f.Show()
            PumpUntil(Function() BaseFun("remotever") IsNot Nothing)

            ' Load ran to its end: settings from App.config and the registry, the free edition's title.
            Assert.True(CBool(f.GetType().GetField("isload", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            Assert.Equal("5.73", CStr(BaseFun("ver")))
            Assert.Equal("http://www.softvendor.example", CStr(BaseFun("SoftUrl")))
            ' (The runner's own arguments put the title in the embedded mode; the tray text keeps the edition.)
            Dim tray = CType(f.GetType().GetProperty("NotifyIcon1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), NotifyIcon)
            Assert.Equal("百度关键词助手V5.73_免费版", tray.Text)
            Assert.Equal("5.73", CStr(Registry.CurrentUser.OpenSubKey("Software\BaiduKeywordsHelper\Config").GetValue("ver")))
            Assert.Equal(4, Find(Of TabControl)(f, "TabControl1").TabPages.Count)

            ' The combos, the hot-keyword tree, the filters and the keyword list from db.db.
            Assert.Equal({"Txt", "Html", "Excel", "不保存"}, Find(Of ComboBox)(f, "ComboBox1").Items.Cast(Of String)())
            Assert.Equal(0, Find(Of ComboBox)(f, "ComboBox8").SelectedIndex)
            Dim tree = Find(Of TreeView)(f, "TreeView3")
            Assert.Equal(11, tree.Nodes.Count)
            Assert.Equal("三星手机", tree.Nodes("node11").Nodes("node11-7").Text)
            Assert.Equal(0, Find(Of ComboBox)(DefaultForm("FrmFilter2"), "ComboBox2").SelectedIndex)
            Assert.Equal({"seo", "long tail keyword"}, Find(Of ListView)(f, "ListView15").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            Assert.Equal(ConnectionState.Open, CType(BaseFun("myConn").State, ConnectionState))

            ' The update check read the version page at the web stand-in: no newer version, so no prompt.
            Assert.Equal("5.73", CStr(BaseFun("remotever")))
            Dim quiet = DateTime.Now.AddSeconds(2)
            PumpUntil(Function() dialogs.Count > 0 OrElse DateTime.Now > quiet)
            Assert.Empty(dialogs)
            Assert.True(f.Visible)
        Finally
            closer.Stop()
            f.Dispose()
            web.Stop()
            CType(BaseFun("myConn"), Object).Close()
            File.Delete(Path.Combine(Application.StartupPath, "db.db"))
            If before Is Nothing Then File.Delete(schema) Else File.WriteAllBytes(schema, before)
        End Try
    End Sub

End Class
