
' The programs share the runner's folder (db.db) and the default form: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' 004_ZalleNix's jobs (shared/JOBS.md Z1-Z14) started as users start them: MainForm shown, then its own handlers
' raised through the controls (a click, a tick, a check), with the web stand-in as the HTTP proxy.
Public Class JobTests

    Private Shared ReadOnly App As [Assembly] = GetType(ZalleNix.MainForm).Assembly
    Private Const Inst = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    Private Shared Function Start(Optional setup As Action = Nothing) As StartedProgram
        Return New StartedProgram(App, "My.MyProject", "MainForm", "ZalleNix.BaseFun", "Software\BaiduKeywordsHelper", {"db.db.sql"}, {"db.db"},
                                  If(setup, Sub()
                                            End Sub), Function(f) CBool(f.GetType().GetField("isload", Inst).GetValue(f)))
    End Function

    ' Raises a control's (or timer's, menu item's) event the way the control itself raises it, through its On<Event>.
    Private Shared Sub Raise(o As Object, evt As String, Optional e As EventArgs = Nothing)
        Dim m = o.GetType().GetMethods(Inst).First(Function(x) x.Name = "On" & evt AndAlso x.GetParameters().Length = 1)
        m.Invoke(o, {If(e, EventArgs.Empty)})
    End Sub

    Private Shared Function Lv(f As Form, name As String) As ListView
        Return CType(Ctl(f, name), ListView)
    End Function

    Private Shared Function Rows(l As ListView) As String()
        Return l.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ' A fresh folder for a job's files.
    Private Shared Function Folder() As String
        Dim d = Path.Combine(Path.GetTempPath(), "zallenix-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    <Fact>
    Public Sub Z1_QueuedSeedsAreMinedOneAfterTheOtherAndEachSaved()
        Dim dir = Folder()
        Using p = Start(Sub()
                            Exec(App, "insert into kwlist (kws,setting) values ('关键词排名',1)")
                            Exec(App, "insert into kwlist (kws,setting) values ('网站优化',1)")
                        End Sub)
            Dim f = p.Form
            ' 批量挖掘 in the tree loads the queue from kwlist.
            Dim tree = CType(Ctl(f, "TreeView1"), TreeView)
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tree.Nodes(1), MouseButtons.Left, 1, 0, 0))
            Assert.Equal({"关键词排名|", "网站优化|"}, Rows(Lv(f, "ListView6")))
            CType(Ctl(f, "TextBox6"), TextBox).Text = dir
            CType(Ctl(f, "TextBox3"), TextBox).Text = "5"
            Raise(Ctl(f, "Button1"), "Click")
            PumpUntil(Function() p.Dialogs.Count > 0, 120)
            Assert.Contains("所有关键词查询完毕，并已经自动保存！", p.Dialogs.Single())
            ' Both seeds were mined, each into its own file, and the queue is still there.
            Assert.Equal({"关键词排名|", "网站优化|"}, Rows(Lv(f, "ListView6")))
            Assert.Contains("网站优化技巧", File.ReadAllText(Path.Combine(dir, "网站优化.txt"), Text.Encoding.Default))
            Assert.Contains("关键词排名查询", File.ReadAllText(Path.Combine(dir, "关键词排名.txt"), Text.Encoding.Default))
            Assert.Contains("网站优化教程|网站优化", Rows(Lv(f, "ListView1")))
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub Z1_WithCountsTheRowsKeepTheCorpusCounts()
        Using p = Start(Sub() Exec(App, "insert into kwlist (kws,setting) values ('关键词排名',1)"))
            Dim f = p.Form
            Dim tree = CType(Ctl(f, "TreeView1"), TreeView)
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tree.Nodes(1), MouseButtons.Left, 1, 0, 0))
            CType(Ctl(f, "CheckBox4"), CheckBox).Checked = True
            Raise(Ctl(f, "Button1"), "Click")
            PumpUntil(Function() p.Dialogs.Count > 0, 120)
            ' The free edition saves nothing when figures are asked for; the rows keep the result counts.
            Assert.Contains("免费版不支持自动保存功能", p.Dialogs.Single())
            Dim rows = Lv(f, "ListView1").Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text, Function(i) i.SubItems(2).Text)
            Assert.Equal({"关键词排名", "关键词排名查询"}, rows.Keys.ToArray())
            Assert.True(CInt(rows("关键词排名")) > CInt(rows("关键词排名查询")) AndAlso CInt(rows("关键词排名查询")) > 0, String.Join(",", rows.Values))
        End Using
    End Sub

End Class
