' 005_LinkBuilder's jobs, each through Form1's own handlers, behind the licence: the program is started as
' its users start it, then given the state checksqllogin sets after a successful login (BaseFun.vb, the end of
' checksqllogin). The link index and the link-resource library are made from the corpus (web.LinkDb) where
' the SqlClient stand-in looks for them, in the program's (the runner's) folder, as the start command makes them beside
' the program.
<Collection("LinkBuilder")>
Public Class JobTests

    Private Shared ReadOnly App As [Assembly] = GetType(LinkBuilder.Form1).Assembly

    Friend Shared Function Start() As StartedProgram
        Dim p As New StartedProgram(App, "My.MyProject", "Form1", "LinkBuilder.BaseFun", "Software\LinkBuilder",
                                    {"db.db.sql", Path.Combine("loginweb", "login.html")}, {"db.db"},
                                    AddressOf MakeDatabases,
                                    Function(fm) Ctl(fm, "WebBrowser1").Document IsNot Nothing AndAlso Ctl(fm, "WebBrowser2").Document IsNot Nothing)
        Dim f = p.Form
        For Each name In {"ToolStrip1", "TabControl1"}
            CType(Ctl(f, name), Control).Enabled = True
        Next
        CType(Ctl(f, "GroupBox12"), Control).Visible = True
        CType(Ctl(f, "lbluser"), Label).Text = "tester"
        CType(Ctl(f, "lblver"), Label).Text = "正式版"
        CType(Ctl(f, "lblexp"), Label).Text = Date.Today.AddYears(1).ToShortDateString()
        CType(Ctl(f, "文件FToolStripMenuItem"), ToolStripItem).Visible = True
        CType(Ctl(f, "AutoUpdate"), ToolStripItem).Visible = True
        SetBase("setting_user", "tester")
        SetBase("expdate", Date.Today.AddYears(1).ToShortDateString())
        Return p
    End Function

    Private Shared Sub MakeDatabases()
        Dim root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        Global.web.LinkDb.Make(Path.Combine(root, "stubs", "web", "corpus"), Path.Combine(root, "005_LinkBuilder", "src", "linkresdb.sql"), Application.StartupPath)
    End Sub

    Private Shared Sub SetBase(name As String, value As Object)
        App.GetType("LinkBuilder.BaseFun").GetField(name).SetValue(Nothing, value)
    End Sub

    Private Shared Sub Click(f As Form, name As String)
        Raise(Ctl(f, name), "Click")
    End Sub

    Private Shared Function Texts(lv As ListView, Optional col As Integer = 0) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(col).Text).ToArray()
    End Function

    Friend Shared Function Query(sql As String) As List(Of String)
        Dim rows As New List(Of String)
        Dim conn As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbConnection"), "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & Application.StartupPath & "\db.db")
        conn.Open()
        Dim r As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbCommand"), sql, conn).ExecuteReader()
        While r.Read()
            rows.Add(String.Join("|", Cells(r).Select(Function(v) v.ToString())))
        End While
        r.Close()
        conn.Close()
        Return rows
    End Function

    ' Button28 lists the index's pages that link to the site, its own pages left out, with their PR; the
    ' list sorts by a column; an empty address is refused.
    <Fact>
    Public Sub BacklinksFromTheLinkIndex()
        Using p = Start()
            Dim f = p.Form
            Click(f, "ToolStripButton2")
            Dim tv2 = Find(Of TreeView)(f, "TreeView2")
            Raise(tv2, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tv2.Nodes(1), MouseButtons.Left, 1, 0, 0))
            Dim lv = Find(Of ListView)(f, "ListView17")
            PumpUntil(Function() lv.Visible, 5)
            Find(Of ComboBox)(f, "ComboBox2").Text = ""
            Click(f, "Button28")
            Assert.Contains("必须要输入检测的网址！", p.Dialogs.Last())
            Find(Of ComboBox)(f, "ComboBox2").Text = "www.webdir.net"
            Find(Of CheckBox)(f, "CheckBox20").Checked = True
            Click(f, "Button28")
            PumpUntil(Function() Not CType(Ctl(f, "Timer4"), Timer).Enabled, 30)
            Assert.Contains("查询结束，共查询到" & lv.Items.Count & "个外链！", p.Dialogs.Last())
            ' The corpus pages off the site with a link to it, as "host/path".
            Dim root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
            Dim linking = Global.web.Corpus.Load(Path.Combine(root, "stubs", "web", "corpus")).Pages.
                Where(Function(pg) pg.Host <> "www.webdir.net" AndAlso pg.Links.Any(Function(l) l.Url.StartsWith("http://www.webdir.net"))).
                Select(Function(pg) pg.Url.Substring(7)).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray()
            Assert.NotEmpty(linking)
            Assert.Equal(linking, Texts(lv).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray())
            Assert.Equal("网址导航", lv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "www.chayuan.com.cn/").SubItems(1).Text)
            ' Each page's PR (CheckPr through Timer4), from the web stand-in's rank service.
            Assert.All(lv.Items.Cast(Of ListViewItem), Sub(i) Assert.Matches("^\d+$", i.SubItems(2).Text))
            Raise(lv, "ColumnClick", New ColumnClickEventArgs(0))
            Assert.Equal(linking, Texts(lv))
            ' Button65/66 export the list as a page and as text.
            For Each export In {"Button65|backlinks.htm", "Button66|backlinks.txt"}
                Dim file1 = Here(export.Split("|"c)(1))
                File.Delete(file1)
                SaveAs(p, file1, Sub() Click(f, export.Split("|"c)(0)))
                Assert.Contains("www.chayuan.com.cn/", File.ReadAllText(file1, Text.Encoding.GetEncoding("gb2312")))
                File.Delete(file1)
            Next
        End Using
    End Sub

    ' The ticked resource category's sites from the link-resource library fill ListView7.
    <Fact>
    Public Sub ResourceCategoryFillsList()
        Using p = Start()
            Dim f = p.Form
            Dim lv6 = Find(Of ListView)(f, "ListView6")
            lv6.Items(1).Checked = True
            Click(f, "Button19")
            Assert.Equal({"站长工具箱|http://www.seo-tools.com.cn/|站长论坛"}, Find(Of ListView)(f, "ListView7").Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray())
        End Using
    End Sub

    ' Without the library (no linkresdb database): the click ends and the button is usable again.
    <Fact>
    Public Sub ResourceListWithoutLibraryEnds()
        Using p = Start()
            Dim f = p.Form
            File.Delete(Path.Combine(Application.StartupPath, "linkresdb.mdf"))
            Find(Of ListView)(f, "ListView6").Items(0).Checked = True
            Click(f, "Button19")
            Assert.True(Find(Of Button)(f, "Button19").Enabled)
            Assert.Empty(Find(Of ListView)(f, "ListView7").Items)
        End Using
    End Sub

    ' Sites batch-added through Addsite under 我的网站, one a line as typed (ending in LF alone under Mono): each
    ' row is its own address in ListView14 and the website table.
    <Fact>
    Public Sub BatchAddSplitsLines()
        Using p = Start()
            Dim f = p.Form
            CType(Ctl(f, "txtsiteclass"), TextBox).Text = "1"
            Dim add = DefaultForm(App, "My.MyProject", "Addsite")
            CType(Ctl(add, "TextBox1"), TextBox).Text = "www.seo-lab.cn#网站优化实验室" & vbLf & "www.lvcha.org#绿茶网"
            CType(Ctl(add, "TextBox2"), TextBox).Text = "1"
            Click(add, "Button1")
            Assert.Equal({"www.seo-lab.cn", "www.lvcha.org"}, Texts(Find(Of ListView)(f, "ListView14")))
            Assert.Equal({"www.seo-lab.cn|网站优化实验室|1", "www.lvcha.org|绿茶网|1"}, Query("select url, title, classid from website order by id").ToArray())
            add.Dispose()
        End Using
    End Sub
    ' Whether Form1's worker threads have all ended (CheckThread, which every tab switch of the menus asks).
    Private Shared Function NoThreadLeft(f As Form) As Boolean
        Return CBool(f.GetType().GetMethod("CheckThread", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing))
    End Function

    ' The whole-site dead-link check of a site with a dead page, with ten workers, ends by itself: each link
    ' once in ListView5, its dead link once in ListView12, 检测完毕, no worker left, so a later tab switch is allowed.
    <Fact>
    Public Sub DeadLinksRunEnds()
        Using p = Start()
            Dim f = p.Form
            Find(Of ComboBox)(f, "ComboBox8").Text = "www.chayuan.com.cn/gongxiao.html"
            Find(Of NumericUpDown)(f, "NumericUpDown1").Value = 10
            Click(f, "Button16")
            PumpUntil(Function() Not CType(Ctl(f, "Timer3"), Timer).Enabled, 60)
            Assert.Contains("检测完毕！", p.Dialogs.Last())
            Dim lv5 = Texts(Find(Of ListView)(f, "ListView5"))
            Assert.Equal(lv5.Distinct().ToArray(), lv5)
            Assert.Equal({"http://www.chayuan.com.cn/oldpage.html"}, Texts(Find(Of ListView)(f, "ListView12")))
            PumpUntil(Function() NoThreadLeft(f), 5)
            Assert.True(NoThreadLeft(f), "a worker is left")
        End Using
    End Sub

    ' The link map of a site fills TreeView1 and ends with no worker left; Button9/10 expand and collapse it,
    ' Button15 writes the sitemap file, whose links are the map's addresses.
    <Fact>
    Public Sub LinkMapAndSitemap()
        Using p = Start()
            Dim f = p.Form
            Find(Of ComboBox)(f, "ComboBox9").Text = "www.seo-lab.cn"
            Find(Of NumericUpDown)(f, "NumericUpDown5").Value = 1
            Click(f, "Button38")
            PumpUntil(Function() Find(Of Button)(f, "Button38").Text = "开始检测", 60)
            Dim tree = Find(Of TreeView)(f, "TreeView1")
            Assert.NotEmpty(tree.Nodes)
            Click(f, "Button9")
            Assert.True(tree.Nodes(0).IsExpanded, "expanded")
            Click(f, "Button10")
            Assert.False(tree.Nodes(0).IsExpanded)
            PumpUntil(Function() NoThreadLeft(f), 5)
            Assert.True(NoThreadLeft(f), "a worker is left")
            Dim map = Here("sitemap.htm")
            File.Delete(map)
            SaveAs(p, map, Sub() Click(f, "Button15"))
            Dim html = File.ReadAllText(map, Text.Encoding.GetEncoding("gb2312"))
            Assert.Contains("<a href = http://www.seo-lab.cn target=_blank>", html)
            Assert.DoesNotContain("http://http://", html)
            File.Delete(map)
        End Using
    End Sub

    ' A site filed under 我的网站, listed in ListView14 by a click on the category.
    Private Shared Function ShowMySite(f As Form, url As String) As ListView
        Exec(App, "insert into website (url, title, classid, pclassid) values ('" & url & "', 'site', 1, 1)")
        Dim tv7 = Find(Of TreeView)(f, "TreeView7")
        Click(f, "ToolStripButton1")
        Raise(tv7, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tv7.Nodes(0), MouseButtons.Left, 1, 0, 0))
        Dim lv14 = Find(Of ListView)(f, "ListView14")
        PumpUntil(Function() lv14.Visible, 5)
        Return lv14
    End Function

    ' The ticked site's engine counts fill ListView19 and a seohis row; its history shows in ListView20.
    <Fact>
    Public Sub SeoFiguresAndHistory()
        Using p = Start()
            Dim f = p.Form
            Dim lv14 = ShowMySite(f, "www.seo-lab.cn")
            Assert.Equal({"www.seo-lab.cn"}, Texts(lv14))
            Click(f, "Button127")
            PumpUntil(Function() Not CType(Ctl(f, "Timer6"), Timer).Enabled, 60)
            Assert.Contains("检测完毕!", p.Dialogs.Last())
            Dim lv19 = Find(Of ListView)(f, "ListView19")
            Assert.NotEmpty(lv19.Items)
            Assert.Equal(1, Query("select siteurl from seohis").Count)
            PumpUntil(Function() NoThreadLeft(f), 5)
            Assert.True(NoThreadLeft(f), "a worker is left")
            lv14.Items(0).Selected = True
            Find(Of TabControl)(f, "TabControl19").SelectedIndex = 1
            Assert.Equal("www.seo-lab.cn", Find(Of Label)(f, "lblsite").Text)
            Click(f, "Button52")
            Assert.Single(Find(Of ListView)(f, "ListView20").Items)
        End Using
    End Sub

    ' The site's friend links are checked by ten workers (one links back, one is dead) into ListView21 and
    ' linkcheck, each once, in a first and a second check; the history lists each link as it was checked.
    <Fact>
    Public Sub FriendLinksCheckedAndKept()
        Using p = Start()
            Dim f = p.Form
            Dim lv14 = ShowMySite(f, "www.seo-lab.cn")
            Exec(App, "insert into links (website, linktitle, linkurl) values ('www.seo-lab.cn', '中国茶园网', 'www.chayuan.com.cn')")
            Exec(App, "insert into links (website, linktitle, linkurl) values ('www.seo-lab.cn', 'closed', 'www.closed-site.com')")
            lv14.Items(0).Selected = True
            Dim tabs = Find(Of TabControl)(f, "TabControl19")
            tabs.SelectedIndex = 2
            Assert.Equal("www.seo-lab.cn的友情链接", Find(Of GroupBox)(f, "GroupBox35").Text)
            Assert.Equal(2, Find(Of ListView)(f, "ListView25").Items.Count)
            Find(Of NumericUpDown)(f, "NumericUpDown8").Value = 10
            Click(f, "Button127")
            PumpUntil(Function() Not CType(Ctl(f, "Timer5"), Timer).Enabled, 60)
            Assert.Contains("检测完毕!", p.Dialogs.Last())
            Dim lv21 = Find(Of ListView)(f, "ListView21")
            Assert.Equal({7, 7}, lv21.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems.Count).ToArray())
            Assert.Single(Query("select website from linkcheck"))
            PumpUntil(Function() NoThreadLeft(f), 5)
            Assert.True(NoThreadLeft(f), "a worker is left")
            ' A second check rewrites the same row with its own records only.
            Click(f, "Button127")
            PumpUntil(Function() Not CType(Ctl(f, "Timer5"), Timer).Enabled, 60)
            Assert.Single(Query("select website from linkcheck"))
            tabs.SelectedIndex = 3
            Assert.Equal({"www.chayuan.com.cn", "www.closed-site.com"}, Texts(Find(Of ListView)(f, "ListView1")).OrderBy(Function(x) x).ToArray())
        End Using
    End Sub

    ' With no link ticked: the prompt alone; nothing is checked or stored, and Button127 can be clicked again.
    <Fact>
    Public Sub NoLinkTickedStoresNothing()
        Using p = Start()
            Dim f = p.Form
            Dim lv14 = ShowMySite(f, "www.seo-lab.cn")
            Exec(App, "insert into links (website, linktitle, linkurl) values ('www.seo-lab.cn', 'closed', 'www.closed-site.com')")
            lv14.Items(0).Selected = True
            Find(Of TabControl)(f, "TabControl19").SelectedIndex = 2
            Find(Of ListView)(f, "ListView25").Items(0).Checked = False
            Click(f, "Button127")
            PumpUntil(Function() p.Dialogs.Count > 1, 2)
            Assert.Contains("请选择一个需要检测的友情链接！", p.Dialogs.Single())
            Assert.Empty(Query("select id from linkcheck"))
            Assert.True(Find(Of Button)(f, "Button127").Enabled)
        End Using
    End Sub

    ' A URL's friend links fill ListView8 and the run ends with 检测完毕.
    <Fact>
    Public Sub FriendLinkAnalysis()
        Using p = Start()
            Dim f = p.Form
            Find(Of ComboBox)(f, "ComboBox1").Text = "www.seo-lab.cn"
            Click(f, "Button25")
            PumpUntil(Function() Not CType(Ctl(f, "Timer2"), Timer).Enabled AndAlso p.Dialogs.Any(Function(d) d.Contains("检测完毕")), 60)
            Assert.Contains("检测完毕!", p.Dialogs.Last())
            Dim lv8 = Find(Of ListView)(f, "ListView8")
            Assert.Equal({"www.chayuan.com.cn", "www.webdir.net"}, Texts(lv8).OrderBy(Function(x) x).ToArray())
            PumpUntil(Function() NoThreadLeft(f), 5)
            Assert.True(NoThreadLeft(f), "a worker is left")
        End Using
    End Sub

    ' Www.lvcha.org's friend www.chayuan.com.cn links back with rel="nofollow" (not its last anchor): the NoFollow
    ' column says 发现.
    <Fact>
    Public Sub NofollowOfTheLinkBack()
        Using p = Start()
            Dim f = p.Form
            Find(Of ComboBox)(f, "ComboBox1").Text = "www.lvcha.org"
            Click(f, "Button25")
            PumpUntil(Function() p.Dialogs.Any(Function(d) d.Contains("检测完毕")), 60)
            Dim row = Find(Of ListView)(f, "ListView8").Items.Cast(Of ListViewItem).Single()
            Assert.Equal({"www.chayuan.com.cn", "发现"}, {row.Text, row.SubItems(8).Text})
        End Using
    End Sub

    ' Runs act, which opens the save dialog: the dialog is answered with the file name, the message after it closed
    ' (the program's own box closer rests meanwhile, so it does not cancel the dialog first).
    Private Shared Sub SaveAs(p As StartedProgram, name As String, act As Action)
        Dim closer = CType(GetType(StartedProgram).GetField("closer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p), Timer)
        Dim dlg = CType(Ctl(p.Form, "SaveFileDialog1"), SaveFileDialog)
        Dim answer As New Timer With {.Interval = 20}
        AddHandler answer.Tick, Sub()
                                    For Each o In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                        If o.GetType().Name.StartsWith("MessageBox") Then
                                            o.Close()
                                        Else
                                            dlg.FileName = name
                                            o.DialogResult = DialogResult.OK
                                        End If
                                    Next
                                End Sub
        closer.Stop()
        answer.Start()
        act()
        answer.Dispose()
        closer.Start()
    End Sub

    ' A link market's run, stopped with Button49, leaves no thread running, so the tabs can be switched.
    <Fact>
    Public Sub MarketStopEndsThread()
        Using p = Start()
            Dim f = p.Form
            Click(f, "ToolStripButton3")
            Dim tv4 = Find(Of TreeView)(f, "TreeView4")
            Raise(tv4, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tv4.Nodes(1), MouseButtons.Left, 1, 0, 0))
            Dim lv9 = Find(Of ListView)(f, "ListView9")
            PumpUntil(Function() lv9.Visible, 5)
            lv9.Items(0).Selected = True
            Click(f, "Button23")
            Assert.False(NoThreadLeft(f), String.Join(";", p.Dialogs) & " " & lv9.Items.Count)
            p.Dialogs.Clear()
            Click(f, "Button49")
            PumpUntil(Function() NoThreadLeft(f), 10)
            Click(f, "ToolStripButton1")
            Assert.Equal(1, Find(Of TabControl)(f, "TabControl1").SelectedIndex)
        End Using
    End Sub

    ' Each of the four link markets fills ListView11 with its sell listings (the web stand-in's market pages).
    <Fact>
    Public Sub EachMarketFillsList()
        Using p = Start()
            Dim f = p.Form
            Click(f, "ToolStripButton3")
            Dim tv4 = Find(Of TreeView)(f, "TreeView4")
            Raise(tv4, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tv4.Nodes(1), MouseButtons.Left, 1, 0, 0))
            Dim lv9 = Find(Of ListView)(f, "ListView9"), lv11 = Find(Of ListView)(f, "ListView11")
            PumpUntil(Function() lv9.Visible, 5)
            For m = 0 To 3
                lv9.SelectedItems.Clear()
                lv9.Items(m).Selected = True
                Find(Of ComboBox)(f, "ComboBox13").SelectedIndex = 1
                Click(f, "Button23")
                PumpUntil(Function() Find(Of Button)(f, "Button23").Enabled, 60)
                Assert.True(lv11.Items.Count > 0, lv9.Items(m).Text)
                Assert.All(lv11.Items.Cast(Of ListViewItem), Sub(i) Assert.NotEqual("", i.Text))
                Click(f, "Button49")
            Next
        End Using
    End Sub

    ' The toolbar switches tabs, the tool tree its pages, the menus open About and the settings, the help menu
    ' its pages.
    <Fact>
    Public Sub NavigationAndMenus()
        Using p = Start()
            Dim f = p.Form
            Dim tabs = Find(Of TabControl)(f, "TabControl1")
            Click(f, "ToolStripButton2")
            Assert.Equal(2, tabs.SelectedIndex)
            Click(f, "ToolStripButton3")
            Assert.Equal(3, tabs.SelectedIndex)
            Dim tv2 = Find(Of TreeView)(f, "TreeView2")
            Raise(tv2, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tv2.Nodes(0), MouseButtons.Left, 1, 0, 0))
            Assert.Equal(0, Find(Of TabControl)(f, "TabControl3").SelectedIndex)
            p.Dialogs.Clear()
            CType(Ctl(f, "ToolStripMenuItem10"), ToolStripItem).PerformClick()
            PumpUntil(Function() p.Dialogs.Count > 0, 5)
            CType(Ctl(f, "软件基本设置ToolStripMenuItem"), ToolStripItem).PerformClick()
            PumpUntil(Function() p.Dialogs.Count > 1, 5)
            Assert.Equal(2, p.Dialogs.Count)
            ' 在线帮助 and 意见和建议 hand their pages to the Windows shell (ShellExecute), which this system lacks.
            For Each item In {"自定义CToolStripMenuItem", "选项OToolStripMenuItem"}
                Dim ex = Assert.ThrowsAny(Of TargetInvocationException)(Sub() Raise(Ctl(f, item), "Click"))
                Assert.True(TypeOf ex.InnerException Is DllNotFoundException OrElse TypeOf ex.InnerException Is EntryPointNotFoundException, item & ": " & ex.InnerException.ToString())
            Next
        End Using
    End Sub

    ' Button103 opens the link menu (ContextMenuStrip3) as Button61 opens the site menu; its 添加 item adds the link
    ' typed into the input box to the selected site (ListView25 and the links table).
    <Fact>
    Public Sub LinkMenuAddsLink()
        Using p = Start()
            Dim f = p.Form
            Dim lv14 = ShowMySite(f, "www.seo-lab.cn")
            lv14.Items(0).Selected = True
            Find(Of TabControl)(f, "TabControl19").SelectedIndex = 2
            Dim menu = CType(Ctl(f, "ContextMenuStrip3"), ContextMenuStrip)
            Assert.Same(menu, Find(Of Button)(f, "Button103").ContextMenuStrip)
            Raise(Find(Of Button)(f, "Button103"), "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.True(menu.Visible)
            Dim closer = CType(GetType(StartedProgram).GetField("closer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p), Timer)
            Dim answer As New Timer With {.Interval = 20}
            AddHandler answer.Tick, Sub()
                                        For Each o In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                            o.Controls.OfType(Of TextBox)().First().Text = "www.lvcha.org#绿茶网"
                                            o.AcceptButton.PerformClick()
                                        Next
                                    End Sub
            closer.Stop()
            answer.Start()
            CType(Ctl(f, "ToolStripMenuItem5"), ToolStripItem).PerformClick()
            answer.Dispose()
            closer.Start()
            Assert.Equal({"www.lvcha.org"}, Texts(Find(Of ListView)(f, "ListView25")))
            Assert.Equal({"www.seo-lab.cn|www.lvcha.org|绿茶网"}, Query("select website, linkurl, linktitle from links").ToArray())
        End Using
    End Sub
End Class
