
' The programs share the runner's folder (db.db) and the default form: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' 004_ZalleNix's jobs started as users start them: MainForm shown, then its own handlers
' raised through the controls (a click, a tick, a check), with the web stand-in as the HTTP proxy.
Public Class JobTests

    Private Shared ReadOnly App As [Assembly] = GetType(ZalleNix.MainForm).Assembly
    Private Const Inst = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ' The keyword index (fennera) is made once from the corpus where the SqlClient stand-in looks for it, in the
    ' program's (the runner's) folder, as the start command makes it beside the program.
    Shared Sub New()
        Global.web.FennerDb.Make(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "web", "corpus"), Application.StartupPath)
    End Sub

    Private Shared Function Start(Optional setup As Action = Nothing) As StartedProgram
        Return New StartedProgram(App, "My.MyProject", "MainForm", "ZalleNix.BaseFun", "Software\BaiduKeywordsHelper", {"db.db.sql"}, {"db.db"},
                                  If(setup, Sub()
                                            End Sub), Function(f) CBool(f.GetType().GetField("isload", Inst).GetValue(f)))
    End Function

    ' A word's monthly search volume in the keyword index, read through the program's own SQL Server driver.
    Private Shared Function Volume(word As String) As String
        Dim conn As Object = Activator.CreateInstance(App.GetType("System.Data.SqlClient.SqlConnection"), "Database=fennera")
        conn.Open()
        Dim cmd As Object = Activator.CreateInstance(App.GetType("System.Data.SqlClient.SqlCommand"))
        cmd.Connection = conn
        cmd.CommandText = "select monthrank from BaseKws where keyword = @kw"
        cmd.Parameters.AddWithValue("@kw", word)
        Dim r As Object = cmd.ExecuteReader()
        r.Read()
        Volume = CStr(r(0))
        conn.Close()
    End Function

    ' Answers the file dialog d that act opens as a user does: types the name and presses its 保存/打开 button. The
    ' program's dialog closer pauses meanwhile.
    Private Shared Sub AnswerFile(p As StartedProgram, d As FileDialog, name As String, act As Action)
        Dim closer = CType(GetType(StartedProgram).GetField("closer", Inst).GetValue(p), Timer)
        closer.Stop()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim box = CType(GetType(FileDialog).GetField("fileNameComboBox", Inst).GetValue(d), ComboBox)
                               If box IsNot Nothing AndAlso box.Visible Then
                                   t.Stop()
                                   box.Text = name
                                   CType(GetType(FileDialog).GetField("openSaveButton", Inst).GetValue(d), Button).PerformClick()
                                   closer.Start()
                               End If
                           End Sub
        t.Start()
        act()
        t.Dispose()
        closer.Start()
    End Sub

    ' Runs act, which opens a dialog, and answers it with reply, by default 确定 (the program's dialog closer pauses
    ' meanwhile).
    Private Shared Sub Confirm(p As StartedProgram, act As Action, Optional reply As Action(Of Form) = Nothing)
        Dim closer = CType(GetType(StartedProgram).GetField("closer", Inst).GetValue(p), Timer)
        closer.Stop()
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each box In Application.OpenForms.Cast(Of Form).ToList()
                                   If box.Modal Then
                                       t.Stop()
                                       p.Dialogs.Add(DialogText(box))
                                       If reply Is Nothing Then box.DialogResult = DialogResult.OK Else reply(box)
                                   End If
                               Next
                           End Sub
        t.Start()
        act()
        t.Dispose()
        closer.Start()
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
    Public Sub QueuedSeedsAreMinedOneAfterTheOtherAndEachSaved()
        Dim dir = Folder()
        Using p = Start()
            Dim f = p.Form
            ' 批量添加 queues the seeds typed one a line (ending in LF alone under Mono); 批量挖掘 in the tree loads
            ' the queue back from kwlist.
            Confirm(p, Sub() Raise(Ctl(f, "Button7"), "Click"),
                    Sub(box)
                        CType(Ctl(box, "TextBox1"), TextBox).Text = "关键词排名" & vbLf & "网站优化"
                        Raise(Ctl(box, "Button1"), "Click")
                    End Sub)
            p.Dialogs.Clear()
            Dim tree = CType(Ctl(f, "TreeView1"), TreeView)
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tree.Nodes(1), MouseButtons.Left, 1, 0, 0))
            Assert.Equal({"关键词排名|", "网站优化|"}, Rows(Lv(f, "ListView6")))
            CType(Ctl(f, "TextBox6"), TextBox).Text = dir
            CType(Ctl(f, "TextBox3"), TextBox).Text = "5"
            Raise(Ctl(f, "Button1"), "Click")
            ' Once the seed is expanded the run can be paused.
            PumpUntil(Function() CType(Ctl(f, "Button1"), Button).Text <> "请稍后...")
            Assert.Equal("暂停挖掘", CType(Ctl(f, "Button1"), Button).Text)
            Assert.True(CType(Ctl(f, "Button14"), Button).Enabled)
            PumpUntil(Function() p.Dialogs.Count > 0, 120)
            Assert.Contains("所有关键词查询完毕，并已经自动保存！", p.Dialogs.Single())
            ' Both seeds were mined, each into its own file, and the queue is still there.
            Assert.Equal({"关键词排名|", "网站优化|"}, Rows(Lv(f, "ListView6")))
            ' Each seed's terms stop at the limit of 5 (the seed and four terms), and each is saved.
            Dim second = Rows(Lv(f, "ListView1")).Where(Function(r) r.EndsWith("|网站优化")).Select(Function(r) r.Split("|"c)(0)).ToArray()
            Assert.Equal(5, second.Length)
            Assert.All(second, Sub(w) Assert.Contains(w & "    ", File.ReadAllText(Path.Combine(dir, "网站优化.txt"), Text.Encoding.Default)))
            Assert.Contains("关键词排名查询", File.ReadAllText(Path.Combine(dir, "关键词排名.txt"), Text.Encoding.Default))
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub MinedWithCountsAndVolumesTheRowsKeepTheCorpusCountsAndTheIndexVolumes()
        Using p = Start(Sub() Exec(App, "insert into kwlist (kws,setting) values ('关键词排名',1)"))
            Dim f = p.Form
            Dim tree = CType(Ctl(f, "TreeView1"), TreeView)
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tree.Nodes(1), MouseButtons.Left, 1, 0, 0))
            CType(Ctl(f, "CheckBox4"), CheckBox).Checked = True
            CType(Ctl(f, "CheckBox3"), CheckBox).Checked = True
            Raise(Ctl(f, "Button1"), "Click")
            PumpUntil(Function() p.Dialogs.Count > 0, 120)
            ' The free edition saves nothing when figures are asked for; the rows keep the result counts and the
            ' volumes of the keyword index.
            Assert.Contains("免费版不支持自动保存功能", p.Dialogs.Single())
            Dim found = Lv(f, "ListView1").Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text, Function(i) i.SubItems(2).Text)
            Assert.Equal({"关键词排名", "关键词排名查询"}, found.Keys.ToArray())
            Assert.True(CInt(found("关键词排名")) > CInt(found("关键词排名查询")) AndAlso CInt(found("关键词排名查询")) > 0, String.Join(",", found.Values))
            Assert.Equal(found.Keys.Select(Function(w) Volume(w)), Lv(f, "ListView1").Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text))
        End Using
    End Sub

    <Fact>
    Public Sub ImportedWordsAreMinedIntoTheFolderKeptFromTheLastStartThenDeletedAndExported()
        ' The save folder, named with capitals, is kept in the settings as typed and read back on the next start.
        Dim dir = Path.Combine(Folder(), "Words")
        Directory.CreateDirectory(dir)
        Dim saved As Object
        Using p = Start()
            CType(Ctl(p.Form, "TextBox9"), TextBox).Text = dir
            saved = Registry.CurrentUser.OpenSubKey("Software\BaiduKeywordsHelper\Config").GetValue("kwssetting2")
        End Using
        Using p = Start(Sub() Registry.CurrentUser.CreateSubKey("Software\BaiduKeywordsHelper\Config").SetValue("kwssetting2", saved))
            Dim f = p.Form
            Assert.Equal(dir, CType(Ctl(f, "TextBox9"), TextBox).Text)
            CType(Ctl(f, "TabControl2"), TabControl).SelectedIndex = 1
            ' Button10 imports three words from a file, a blank line among them, into ListView3.
            Dim words = Path.Combine(Folder(), "words.txt")
            File.WriteAllText(words, "关键词排名" & vbCrLf & vbCrLf & "网站优化技巧" & vbCrLf & "网站优化教程" & vbCrLf, Text.Encoding.Default)
            AnswerFile(p, CType(Ctl(f, "OpenFileDialog1"), FileDialog), words, Sub() Raise(Ctl(f, "Button10"), "Click"))
            Assert.Equal({"关键词排名", "网站优化技巧", "网站优化教程"}, Rows(Lv(f, "ListView3")))
            p.Dialogs.Clear()
            CType(Ctl(f, "ComboBox1"), ComboBox).SelectedIndex = 0
            Raise(Ctl(f, "Button13"), "Click")
            Assert.Equal("暂停挖掘", CType(Ctl(f, "Button13"), Button).Text)
            Assert.Equal("全选", CType(Ctl(f, "Button95"), Button).Text)
            PumpUntil(Function() p.Dialogs.Count > 0, 120)
            Assert.Contains("查询已结束！", p.Dialogs.Single())
            Assert.Equal({"关键词排名|已完成", "网站优化技巧|已完成", "网站优化教程|已完成"}, Rows(Lv(f, "ListView3")))
            ' CheckBox9 (ticked by default) asks for the figures: result count and index of each word.
            Assert.True(CType(Ctl(f, "CheckBox9"), CheckBox).Checked)
            Dim first = Lv(f, "ListView4").Items(0)
            Assert.Equal({"关键词排名查询", "关键词排名"}, {first.Text, first.SubItems(1).Text})
            Assert.True(CInt(first.SubItems(2).Text) > 0 AndAlso first.SubItems.Count = 6, Rows(Lv(f, "ListView4"))(0))
            Assert.Equal(Rows(Lv(f, "ListView4")).Length, Lv(f, "ListView5").Items.Count)
            ' One file per word, in ComboBox1's type (Txt).
            Assert.Equal({"关键词排名.txt", "网站优化技巧.txt", "网站优化教程.txt"}, Directory.GetFiles(dir).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x).ToArray())
            Assert.Contains("关键词排名查询", File.ReadAllText(Path.Combine(dir, "关键词排名.txt"), Text.Encoding.Default))
            ' No worker is left: the last word's expander and checker have ended.
            Dim alive = Function() {"tspidercheck", "tcheckinfo"}.Any(Function(t) CType(f.GetType().GetField(t, Inst).GetValue(f), Threading.Thread).IsAlive)
            PumpUntil(Function() Not alive(), 5)
            Assert.False(alive(), "a worker is left")

            ' 导出数据 writes ListView4 as text; 全选 ticks every row and 删除关键词 deletes the ticked rows.
            Dim export = Path.Combine(dir, "export.txt")
            AnswerFile(p, CType(Ctl(f, "SaveFileDialog1"), FileDialog), export, Sub() Raise(Ctl(f, "Button96"), "Click"))
            Assert.Contains("关键词排名查询", File.ReadAllText(export, Text.Encoding.Default))
            Raise(Ctl(f, "Button95"), "Click")
            Assert.True(Lv(f, "ListView4").Items.Cast(Of ListViewItem).All(Function(i) i.Checked))
            Assert.Equal("全不选", CType(Ctl(f, "Button95"), Button).Text)
            Raise(Ctl(f, "Button94"), "Click")
            Assert.Empty(Lv(f, "ListView4").Items)
            Assert.Empty(Lv(f, "ListView5").Items)
        End Using
        Directory.Delete(Path.GetDirectoryName(dir), True)
    End Sub

    <Fact>
    Public Sub MultiThreadMiningAndTheFreeEditionsFigureBoxes()
        Using p = Start()
            Dim f = p.Form
            CType(Ctl(f, "TabControl2"), TabControl).SelectedIndex = 2
            ' Neither figure is taken by the free edition: each box answers with its message and unticks.
            For Each box In {"CheckBox25", "CheckBox31"}
                CType(Ctl(f, box), CheckBox).Checked = True
                PumpUntil(Function() p.Dialogs.Count > 0)
                Assert.Contains("免费版不支持此功能", p.Dialogs.Single())
                Assert.False(CType(Ctl(f, box), CheckBox).Checked)
                p.Dialogs.Clear()
            Next
            ' The filter dialog's exclude list, typed one a line (ending in LF alone under Mono), drops what holds a word.
            Dim filter = DefaultForm(App, "My.MyProject", "FrmFilter2")
            CType(Ctl(filter, "CheckBox2"), CheckBox).Checked = True
            CType(Ctl(filter, "TextBox2"), TextBox).Text = "网站" & vbLf & "查询"
            CType(Ctl(f, "TextBox14"), TextBox).Text = "关键词排名"
            Raise(Ctl(f, "Button75"), "Click")
            PumpUntil(Function() p.Dialogs.Count > 0, 120)
            Assert.Contains("查询完毕！", p.Dialogs.Single())
            Assert.Equal({"关键词排名"}, Rows(Lv(f, "ListView33")))
            ' Selecting a row makes ListView33 the list the menus act on.
            Lv(f, "ListView33").Items(0).Selected = True
            Raise(Lv(f, "ListView33"), "SelectedIndexChanged")
            Assert.Equal("listview33", f.GetType().GetField("lastlistview", Inst).GetValue(f))
            CType(Ctl(filter, "CheckBox2"), CheckBox).Checked = False
        End Using
    End Sub

    <Fact>
    Public Sub IndexQueryOfThreeWordsEndsAndGivesTheButtonsBack()
        Using p = Start()
            Dim f = p.Form
            CType(Ctl(f, "TabControl1"), TabControl).SelectedIndex = 2
            CType(Ctl(f, "TextBox15"), TextBox).Text = "关键词排名#网站优化#外链建设"
            Raise(Ctl(f, "Button15"), "Click")
            Assert.False(CType(Ctl(f, "Button25"), Button).Enabled)
            PumpUntil(Function() p.Dialogs.Count > 0, 120)
            Assert.Contains("查询完毕！", p.Dialogs.Single())
            Assert.Equal("开始查询", CType(Ctl(f, "Button15"), Button).Text)
            Assert.True(CType(Ctl(f, "Button25"), Button).Enabled)
            ' The result counts are the corpus'; the search volume is the keyword index's.
            Dim l8 = Lv(f, "ListView8")
            Assert.Equal({"关键词排名", "网站优化", "外链建设"}, l8.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.True(l8.Items.Cast(Of ListViewItem).All(Function(i) i.SubItems.Count = 4 AndAlso CInt(i.SubItems(1).Text) > 0 AndAlso i.SubItems(2).Text = Volume(i.Text)), String.Join(";", Rows(l8)))
            ' A double-click splits the word's volume by age, job and education from the index page.
            l8.Items(1).Selected = True
            Raise(l8, "DoubleClick")
            For Each name In {"ListView10", "ListView11", "ListView12"}
                Dim parts = Lv(f, name).Items.Cast(Of ListViewItem).ToList()
                Assert.True(parts.Count > 1 AndAlso parts.All(Function(i) i.Text <> "" AndAlso i.SubItems(2).Text.EndsWith("%")), name & ": " & String.Join(";", Rows(Lv(f, name))))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub StartAnalysisReportsWhatListView14Holds()
        Using p = Start()
            Dim f = p.Form
            ' (The free edition fetches no competitors: the list holds what the user has.) One ordinary row: a home
            ' page, PR 5, a snapshot of today.
            Lv(f, "ListView14").Items.Add("http://www.seo-lab.cn").SubItems.AddRange({Date.Today.ToString("yyyy-MM-dd"), "5", "1"})
            Raise(Ctl(f, "Button28"), "Click")
            Assert.Contains("关键词竞争度分析报告", p.Dialogs.Single())
            Dim report = DefaultForm(App, "My.MyProject", "KwsReport")
            Assert.Equal({"1", "0", "0", "1", "1", "1", "1", "3", "非常难"}, {"lblnum", "lblad", "lblld", "lblcg", "lblpr", "lblkz", "lbldm", "lbljzd", "lblnandu"}.Select(Function(n) CType(Ctl(report, n), Label).Text))
        End Using
    End Sub

    <Fact>
    Public Sub CompareGivesEachWordItsCountsAndScore()
        Using p = Start()
            Dim f = p.Form
            CType(Ctl(f, "TextBox17"), TextBox).Text = "关键词排名#网站优化"
            Raise(Ctl(f, "Button46"), "Click")
            Assert.Equal("开始分析", CType(Ctl(f, "Button46"), Button).Text)
            Dim found = Lv(f, "ListView19").Items.Cast(Of ListViewItem).ToList()
            Assert.Equal({"关键词排名", "网站优化"}, found.Select(Function(i) i.Text))
            ' 百度收录 is the corpus' result count; every column is filled.
            Assert.True(found.All(Function(i) i.SubItems.Count = 7 AndAlso CInt(i.SubItems(1).Text) > 0), String.Join(";", Rows(Lv(f, "ListView19"))))
            Assert.True(CInt(found(1).SubItems(1).Text) > CInt(found(0).SubItems(1).Text))
            ' 月均搜索量 is the index page's monthly figure, the one the keyword index holds.
            Assert.Equal(Volume("网站优化"), found(1).SubItems(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ACategoryFillsTheHotWords()
        Using p = Start()
            Dim f = p.Form
            Dim tree = CType(Ctl(f, "TreeView3"), TreeView)
            Dim node = tree.Nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(n.Nodes.Cast(Of TreeNode))).First(Function(n) n.Text = "热门搜索")
            tree.SelectedNode = node
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
            Raise(Ctl(f, "Button50"), "Click")
            Assert.Equal("开始查询", CType(Ctl(f, "Button50"), Button).Text)
            ' Every corpus word, most searched first, with its figures of today and of the last seven days.
            Dim words = Lv(f, "ListView20").Items.Cast(Of ListViewItem).ToList()
            Assert.True(words.Count > 10 AndAlso words.All(Function(i) CInt(i.SubItems(1).Text) > 0 AndAlso CInt(i.SubItems(2).Text) >= CInt(i.SubItems(1).Text)), String.Join(";", Rows(Lv(f, "ListView20"))))
            Assert.Contains("网站优化", words.Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Public Sub TheDatabaseShowsDeletesAndEmpties()
        Using p = Start(Sub()
                            For Each w In {"网站优化", "关键词排名", "外链建设"}
                                Exec(App, "insert into keywords (keys,parentkeys,baidunum,monthrank,adddate) values ('" & w & "','','12','400','2011-03-15')")
                            Next
                        End Sub)
            Dim f = p.Form
            Dim tree = CType(Ctl(f, "TreeView4"), TreeView)
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tree.Nodes(0), MouseButtons.Left, 1, 0, 0))
            Assert.Equal({"网站优化", "关键词排名", "外链建设"}, Lv(f, "ListView22").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            ' 删除 takes the ticked keyword out of the table, the list and the list's copy.
            Lv(f, "ListView22").Items(1).Checked = True
            Confirm(p, Sub() Raise(Ctl(f, "Button67"), "Click"))
            Assert.Equal({"网站优化", "外链建设"}, Lv(f, "ListView22").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.Equal({"网站优化", "外链建设"}, Lv(f, "ListView23").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            ' 清空数据库 asks, then empties the table and the lists.
            Confirm(p, Sub() Raise(Ctl(f, "Button98"), "Click"))
            Assert.Contains("是否真的要清空关键词数据库", p.Dialogs.Last())
            Assert.Empty(Lv(f, "ListView22").Items)
            Assert.Empty(Lv(f, "ListView23").Items)
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tree.Nodes(0), MouseButtons.Left, 1, 0, 0))
            Assert.Empty(Lv(f, "ListView22").Items)
        End Using
    End Sub

    <Fact>
    Public Sub TheFilterDialogFillsFiltersAndRestores()
        Using p = Start(Sub()
                            For Each w In {"网站优化", "网站优化价格", "网站优化教程", "外链建设"}
                                Exec(App, "insert into keywords (keys,parentkeys,baidunum,monthrank,adddate) values ('" & w & "','','12','400','2011-03-15')")
                            Next
                        End Sub)
            Dim f = p.Form
            ' The free edition's own buttons answer with its message.
            Raise(Ctl(f, "Button102"), "Click")
            Assert.Contains("免费版不支持此功能", p.Dialogs.Single())
            ' Past it: the database list, a condition, and the dialog opened on its database tab as MainForm opens it.
            Dim tree = CType(Ctl(f, "TreeView4"), TreeView)
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tree.Nodes(0), MouseButtons.Left, 1, 0, 0))
            CType(Ctl(f, "TextBox27"), TextBox).Text = "网站优化"
            CType(Ctl(f, "ComboBox16"), ComboBox).SelectedIndex = 0
            ' A row ticked by hand beforehand that fails the condition is not taken.
            Lv(f, "ListView22").Items(3).Checked = True
            Dim d = DefaultForm(App, "My.MyProject", "FrmFilter")
            CType(Ctl(d, "TabControl1"), TabControl).SelectedIndex = 3
            CType(Ctl(d, "Timer1"), Timer).Enabled = True
            d.Show()
            Try
                PumpUntil(Function() CType(Ctl(d, "status1"), ToolStripItem).Text = "已完成")
                Dim words = Function() Lv(d, "ListView4").Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                Assert.Equal({"网站优化", "网站优化价格", "网站优化教程"}, words())
                Assert.Equal(3, Lv(d, "ListView14").Items.Count)
                ' 显示再过滤窗口, a condition, 开始过滤; 还原 brings the list back.
                Raise(Ctl(d, "Button29"), "Click")
                Assert.True(CType(Ctl(d, "GroupBox3"), GroupBox).Visible)
                CType(Ctl(d, "TextBox20"), TextBox).Text = "教程"
                Raise(Ctl(d, "Button27"), "Click")
                Assert.Equal({"网站优化教程"}, words())
                Raise(Ctl(d, "Button28"), "Click")
                Assert.Equal({"网站优化", "网站优化价格", "网站优化教程"}, words())
            Finally
                d.Close()
            End Try
        End Using
    End Sub

    ' A threshold too large for a Long: no row's count is greater, so the database filter passes none.
    <Fact>
    Public Sub TheFilterPassesNoRowAboveAThresholdTooLargeForALong()
        Using p = Start(Sub() Exec(App, "insert into keywords (keys,parentkeys,baidunum,monthrank,adddate) values ('网站优化','','12','400','2011-03-15')"))
            Dim f = p.Form
            Dim tree = CType(Ctl(f, "TreeView4"), TreeView)
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tree.Nodes(0), MouseButtons.Left, 1, 0, 0))
            CType(Ctl(f, "TextBox26"), TextBox).Text = "99999999999999999999"
            CType(Ctl(f, "ComboBox15"), ComboBox).SelectedIndex = 0
            Dim d = DefaultForm(App, "My.MyProject", "FrmFilter")
            CType(Ctl(d, "TabControl1"), TabControl).SelectedIndex = 3
            CType(Ctl(d, "Timer1"), Timer).Enabled = True
            d.Show()
            Try
                PumpUntil(Function() CType(Ctl(d, "status1"), ToolStripItem).Text = "已完成")
                Assert.Empty(Lv(d, "ListView4").Items)
            Finally
                d.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CloudMiningAnswersWithTheFreeEditionsMessage()
        Using p = Start()
            Dim tree = CType(Ctl(p.Form, "TreeView1"), TreeView)
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tree.Nodes(2), MouseButtons.Left, 1, 0, 0))
            Assert.Contains("免费版不支持此功能", p.Dialogs.Single())
        End Using
    End Sub

    <Fact>
    Public Sub RankOfASiteForAKeywordIsFoundAndKept()
        Using p = Start(Sub()
                            Exec(App, "insert into kws (txt,stat) values ('www.seo-lab.cn',0)")
                            Exec(App, "insert into kws (txt,stat) values ('网站优化',1)")
                        End Sub)
            Dim f = p.Form
            ' The sites are listed at the start; the keywords once 一关键词针对多网站 (RadioButton2) is chosen.
            Raise(Ctl(f, "RadioButton2"), "Click")
            Lv(f, "ListView15").Items(0).Checked = True
            Lv(f, "ListView16").Items(0).Checked = True
            For Each i As ListViewItem In Lv(f, "ListView17").Items
                i.Checked = i.Text = "百度"
            Next
            Raise(Ctl(f, "Button45"), "Click")
            Dim baidu = Lv(f, "ListView18").Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "百度")
            Assert.True(CInt(baidu.SubItems(1).Text) > 0, String.Join(";", Rows(Lv(f, "ListView18"))))
            Assert.Contains("seo-lab.cn", baidu.SubItems(2).Text)
            ' The history lists the rank kept; a history that can't be read (its table gone) ends and says so.
            Assert.Equal("百度", Lv(f, "ListView21").Items(0).Text)
            Exec(App, "drop table ranks")
            Dim tree = CType(Ctl(f, "TreeView2"), TreeView)
            Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tree.Nodes(2), MouseButtons.Left, 1, 0, 0))
            Assert.StartsWith("历史记录读取失败", CType(Ctl(f, "status1"), ToolStripItem).Text)
            Assert.Empty(Lv(f, "ListView21").Items)
        End Using
    End Sub

    <Fact>
    Public Sub AListIsExportedAsTextAndTheOtherTypesAreRefused()
        Dim dir = Folder()
        Using p = Start()
            Dim f = p.Form
            Lv(f, "ListView19").Items.Add("网站优化").SubItems.AddRange({"12", "400", "0", "3", "1", "0.5"})
            Raise(Ctl(f, "Button49"), "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            CType(Ctl(f, "ContextMenuStrip3"), ToolStripDropDown).Close()
            Dim target = Path.Combine(dir, "list.txt")
            AnswerFile(p, CType(Ctl(f, "SaveFileDialog1"), FileDialog), target, Sub() Raise(Ctl(f, "mnu_exportTxt"), "Click"))
            Assert.Contains("网站优化", IO.File.ReadAllText(target, Text.Encoding.Default))
            Assert.Contains("导出成功", p.Dialogs.Last())
            Raise(Ctl(f, "mnu_exportExcel"), "Click")
            Assert.Contains("免费版", p.Dialogs.Last())
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub ReCheckGivesTheRowTheCorpusFiguresAndKeepsItsColumns()
        Using p = Start()
            Dim f = p.Form
            CType(Ctl(f, "TabControl1"), TabControl).SelectedIndex = 1
            CType(Ctl(f, "TabControl2"), TabControl).SelectedIndex = 0
            Dim l1 = Lv(f, "ListView1")
            ' A row of a run (the run puts it into ListView1 and its copy ListView24).
            l1.Items.Add("网站优化").SubItems.AddRange({"网站优化", "0", "0", "0"})
            Lv(f, "ListView24").Items.Add("网站优化").SubItems.AddRange({"网站优化", "0", "0", "0"})
            ' A right click on the row makes ListView1 the menu's list; 重新查询 fetches the row's figures again.
            Raise(l1, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            l1.Items(0).Selected = True
            Raise(Ctl(f, "mnu_recha1"), "Click")
            PumpUntil(Function() l1.Items(0).SubItems.Count = 5 AndAlso l1.Items(0).SubItems(2).Text <> "-1" AndAlso l1.Items(0).SubItems(3).Text <> "-1")
            Dim row = l1.Items(0)
            Assert.Equal(5, row.SubItems.Count)
            Assert.Equal("网站优化", row.SubItems(1).Text)
            Assert.True(CInt(row.SubItems(2).Text) > 0 AndAlso CInt(row.SubItems(3).Text) > 0, String.Join(";", Rows(l1)))
        End Using
    End Sub

    ' 加入数据库 stores the selected row of ListView1 in keywords; an insert the database refuses is reported as failed.
    <Fact>
    Public Sub ARowIsAddedToTheDatabaseAndARefusedOneIsReported()
        Using p = Start()
            Dim f = p.Form
            CType(Ctl(f, "TabControl1"), TabControl).SelectedIndex = 1
            CType(Ctl(f, "TabControl2"), TabControl).SelectedIndex = 0
            Dim l1 = Lv(f, "ListView1")
            l1.Items.Add("网站优化").SubItems.AddRange({"网站", "12", "400", "30"})
            l1.Items.Add("外链建设").SubItems.AddRange({"网站", "5", "100", "8"})
            Raise(l1, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            l1.Items(0).Selected = True
            Raise(Ctl(f, "mnu_adddb"), "Click")
            Assert.Contains("加入成功", p.Dialogs.Last())
            Exec(App, "create trigger refuse before insert on keywords begin select raise(abort, 'refused'); end")
            l1.Items(0).Selected = False
            l1.Items(1).Selected = True
            Raise(Ctl(f, "mnu_adddb"), "Click")
            Assert.Contains("加入失败", p.Dialogs.Last())
            Raise(CType(Ctl(f, "TreeView4"), TreeView), "NodeMouseClick", New TreeNodeMouseClickEventArgs(CType(Ctl(f, "TreeView4"), TreeView).Nodes(0), MouseButtons.Left, 1, 0, 0))
            Assert.Equal({"网站优化"}, Lv(f, "ListView22").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Public Sub MenusReachTheirActions()
        Using p = Start()
            Dim f = p.Form
            Raise(Ctl(f, "mnuAbout"), "Click")
            Raise(Ctl(f, "软件基本设置ToolStripMenuItem"), "Click")
            Assert.Equal(2, p.Dialogs.Count)
            Assert.Contains(DefaultForm(App, "My.MyProject", "BaseSetting").Text, p.Dialogs(1))
            ' 在线帮助 and 意见和建议 hand their addresses to the Windows shell (ShellExecute), which this system lacks.
            For Each item In {"自定义CToolStripMenuItem", "选项OToolStripMenuItem"}
                Dim ex = Assert.ThrowsAny(Of TargetInvocationException)(Sub() Raise(Ctl(f, item), "Click"))
                Assert.True(TypeOf ex.InnerException Is DllNotFoundException OrElse TypeOf ex.InnerException Is EntryPointNotFoundException, item & ": " & ex.InnerException.ToString())
            Next
            ' The page menus switch to their page.
            Raise(Ctl(f, "百度热门关键词ToolStripMenuItem"), "Click")
            Assert.Equal(2, CType(Ctl(f, "TabControl1"), TabControl).SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyFieldsAreAnsweredAndNothingRuns()
        Using p = Start()
            Dim f = p.Form
            ' Mining with an empty queue, multi-thread mining without a seed, the compare without words, the hot words without a category.
            For Each b In {"Button1", "Button75", "Button46", "Button50"}
                Raise(Ctl(f, b), "Click")
            Next
            Assert.Equal(4, p.Dialogs.Count)
            Assert.Contains("必须输入要查询的关键词！", p.Dialogs(0))
            Assert.Contains("必须输入要查询的关键词！", p.Dialogs(1))
            Assert.Contains("请输入要分析的关键词", p.Dialogs(2))
            Assert.Contains("请选择一个关键词分类！", p.Dialogs(3))
            ' Mining the imported words with none ends at once; the index query with no word gives its buttons back.
            Raise(Ctl(f, "Button13"), "Click")
            PumpUntil(Function() p.Dialogs.Count > 4)
            Assert.Contains("查询已结束！", p.Dialogs(4))
            Raise(Ctl(f, "Button15"), "Click")
            PumpUntil(Function() p.Dialogs.Count > 5)
            Assert.Equal("开始查询", CType(Ctl(f, "Button15"), Button).Text)
            Assert.True(CType(Ctl(f, "Button25"), Button).Enabled)
            Assert.Empty(Lv(f, "ListView8").Items)
        End Using
    End Sub

End Class
