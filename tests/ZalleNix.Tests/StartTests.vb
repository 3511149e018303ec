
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
        Return Field(App, "ZalleNix.BaseFun", name)
    End Function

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
        ' The schema is put beside the runner for this test only, and db.db is made afresh.
        Using p As New StartedProgram(App, "My.MyProject", "MainForm", "ZalleNix.BaseFun", "Software\BaiduKeywordsHelper", {"db.db.sql"}, {"db.db"},
                                      Sub() AddKeywords(Application.StartupPath & "\db.db", "seo", "long tail keyword"),
                                      Function(f) BaseFun("remotever") IsNot Nothing)
            Dim f = p.Form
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
            Assert.Equal(0, Find(Of ComboBox)(DefaultForm(App, "My.MyProject", "FrmFilter2"), "ComboBox2").SelectedIndex)
            Assert.Equal({"seo", "long tail keyword"}, Find(Of ListView)(f, "ListView15").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            Assert.Equal(ConnectionState.Open, CType(BaseFun("myConn").State, ConnectionState))

            ' The update check read the version page at the web stand-in: no newer version, so no prompt.
            Assert.Equal("5.73", CStr(BaseFun("remotever")))
            Dim quiet = DateTime.Now.AddSeconds(2)
            PumpUntil(Function() p.Dialogs.Count > 0 OrElse DateTime.Now > quiet)
            Assert.Empty(p.Dialogs)
            Assert.True(f.Visible)
        End Using
    End Sub

End Class
