
' The programs' tests share one Form1 (My.Forms), its folder and its settings: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' 003_SeoBuilder's jobs (the encoders aside), each through Form1's own handlers as a user clicks them, from
' the state the licence check (checkhtmlogin) sets on a successful login; the web stand-in answers the hosts.
Public Class JobTests

    Private Shared ReadOnly App As [Assembly] = GetType(SeoBuilder.Form1).Assembly

    Private Class Program
        Inherits StartedProgram
        Public Sub New(Optional setup As Action = Nothing)
            MyBase.New(App, "SeoBuilder.My.MyProject", "Form1", "SeoBuilder.BaseFun", "Software\SeoBuilder", {"db.db.sql", "loginweb"}, {"db.db"},
                       If(setup, Sub()
                                 End Sub),
                       Function(f) CBool(f.GetType().GetField("isload", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)) _
                           AndAlso Field(App, "SeoBuilder.BaseFun", "remotever") IsNot Nothing AndAlso Ctl(f, "msdoc") IsNot Nothing)
        End Sub
    End Class

    ' The state checkhtmlogin (Form1.Login.vb) sets when the licence server accepts a login.
    Private Shared Sub LoggedIn(f As Form)
        Dim bf = App.GetType("SeoBuilder.BaseFun")
        bf.GetField("setting_user").SetValue(Nothing, "tester")
        bf.GetField("setting_pass").SetValue(Nothing, "secret")
        bf.GetField("expdate").SetValue(Nothing, "2099-1-1")
        CType(Ctl(f, "GroupBox12"), Control).Visible = True
        CType(Ctl(f, "lbluser"), Control).Text = "tester"
        CType(Ctl(f, "lblver"), Control).Text = "正式版"
        CType(Ctl(f, "lblexp"), Control).Text = "2099-1-1"
        CType(Ctl(f, "ToolStrip1"), ToolStrip).Enabled = True
        CType(Ctl(f, "文件FToolStripMenuItem"), ToolStripMenuItem).Visible = True
        f.Text = f.Text.Split("_"c)(0) & "_正式版"
    End Sub

    ' The tab pages a user opens: TabControl1's page, then a page of the site page (TabControl19), the tools
    ' (TabControl3) or the checks (TabControl4).
    Private Shared Sub Page(f As Form, main As Integer, Optional inner As Integer = -1)
        CType(Ctl(f, "TabControl1"), TabControl).SelectedIndex = main
        If inner >= 0 Then CType(Ctl(f, {"", "TabControl19", "TabControl3", "TabControl4"}(main)), TabControl).SelectedIndex = inner
        Application.DoEvents()
    End Sub

    Private Shared Sub Click(f As Form, name As String)
        Raise(Ctl(f, name), "Click")
    End Sub

    Private Shared Sub MouseDown(f As Form, name As String)
        Raise(Ctl(f, name), "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
    End Sub

    ' Text typed into an input box, then OK.
    Private Shared Function Typed(s As String) As Action(Of Form)
        Return Sub(box)
                   box.Controls.OfType(Of TextBox)().First().Text = s
                   box.DialogResult = DialogResult.OK
               End Sub
    End Function

    Private Shared Function Pressed(r As DialogResult) As Action(Of Form)
        Return Sub(box) box.DialogResult = r
    End Function

    ' Runs act while the boxes it opens are answered in turn (the text of each is added to p.Dialogs); boxes beyond
    ' the answers are closed. StartedProgram's own closer waits meanwhile.
    Private Shared Sub Answering(p As StartedProgram, act As Action, ParamArray answers() As Action(Of Form))
        Dim closer = CType(GetType(StartedProgram).GetField("closer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p), Timer)
        closer.Stop()
        Dim last As Form = Nothing
        Dim n = 0
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               Dim box = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.Modal)
                               If box Is Nothing OrElse box Is last OrElse Not box.Visible Then Return
                               last = box
                               p.Dialogs.Add(DialogText(box))
                               If n < answers.Length Then
                                   n += 1
                                   Dim answer = answers(n - 1)
                                   box.BeginInvoke(Sub() answer(box))
                               Else
                                   box.Close()
                               End If
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
            closer.Start()
        End Try
    End Sub

    Private Shared Function Query(sql As String) As List(Of String)
        Dim rows As New List(Of String)
        Dim conn As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbConnection"), "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & Application.StartupPath & "\db.db")
        conn.Open()
        Dim r As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbCommand"), sql, conn).ExecuteReader()
        While r.Read()
            rows.Add(String.Join("|", Cells(r).Select(Function(v) If(IsDBNull(v), "NULL", CStr(v)))))
        End While
        r.Close()
        conn.Close()
        Return rows
    End Function

    Private Shared Function Items(lv As Object) As List(Of String)
        Return CType(lv, ListView).Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToList()
    End Function

    Private Shared Sub ClickNode(f As Form, node As TreeNode)
        Dim tree = CType(Ctl(f, "TreeView7"), TreeView)
        tree.SelectedNode = node
        Raise(tree, "NodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
    End Sub

    ' 修改密码 shows its boxes; an empty or unrepeated new password is refused there, and a change reaches for
    ' the login server, which is out of reach here (the code's connection-failure message).
    <Fact>
    Public Sub ModifyPwdRefuses()
        Using p As New Program()
            Dim f = p.Form
            LoggedIn(f)
            Dim fill = Function(old As String, [new] As String, again As String) As Action(Of Form)
                           Return Sub(box)
                                      box.Controls.Find("TextBox1", True)(0).Text = old
                                      box.Controls.Find("TextBox2", True)(0).Text = [new]
                                      box.Controls.Find("TextBox3", True)(0).Text = again
                                      Raise(box.Controls.Find("Button1", True)(0), "Click")
                                  End Sub
                       End Function
            For Each t In {({"secret", "", ""}), ({"secret", "abc123", "abc124"}), ({"secret", "abc123", "abc123"})}
                Answering(p, Sub() Click(f, "ToolStripMenuItem16"), fill(t(0), t(1), t(2)), Sub(box) box.Close(), Sub(box) box.Close())
            Next
            Assert.Equal({"修改密码", "提示|请输入新密码！", "提示|两次输入的新密码不一致！", "提示|无法连接服务器，有可能是本地网络故障或服务器故障，请联系软件客服解决！"},
                         p.Dialogs.Where(Function(d) d.StartsWith("提示")).Prepend(p.Dialogs(0)))
            Assert.Equal("secret", CStr(Field(App, "SeoBuilder.BaseFun", "setting_pass")))
        End Using
    End Sub

    ' A category added under a root, renamed and deleted, in the tree and in siteclass.
    <Fact>
    Public Sub CategoriesAreAddedRenamedAndDeleted()
        Using p As New Program()
            Dim f = p.Form
            LoggedIn(f)
            Dim tree = CType(Ctl(f, "TreeView7"), TreeView)
            tree.SelectedNode = tree.Nodes("1")
            Answering(p, Sub() Click(f, "mnuAddNode"), Typed("博客"))
            Dim blog = tree.Nodes("1").Nodes.Cast(Of TreeNode)().Single()
            Assert.Equal("博客", blog.Text)
            Assert.Equal({blog.Name & "|博客|1|1"}, Query("select id,title,parentid,classlevel from siteclass where title='博客'"))

            tree.SelectedNode = blog
            Answering(p, Sub() Click(f, "mnuEditNode"), Typed("新闻"))
            Assert.Equal("新闻", blog.Text)
            Assert.Equal({"新闻"}, Query("select title from siteclass where id=" & blog.Name))

            ' A child category leaves the tree, not only the root collection.
            tree.SelectedNode = blog
            Answering(p, Sub() Click(f, "mnuDelNode"), Pressed(DialogResult.Yes))
            Assert.Empty(tree.Nodes("1").Nodes)
            Assert.Empty(Query("select id from siteclass where id=" & blog.Name))
        End Using
    End Sub

    ' Sites added one by one, in a batch and from a txt file (each with its own title), edited, moved to another
    ' category, exported and deleted.
    <Fact>
    Public Sub SitesAreAddedImportedEditedMovedExportedAndDeleted()
        Dim txt = Path.Combine(Path.GetTempPath(), "seob_sites.txt")
        Dim out = Path.Combine(Path.GetTempPath(), "seob_export.txt")
        File.WriteAllText(txt, "www.a.example|甲站" & vbCrLf & "http://www.b.example|乙站" & vbCrLf, Text.Encoding.Default)
        Using p As New Program(Sub() Exec(App, "insert into siteclass (title,parentid,classlevel) values ('博客',1,1)"))
            Dim f = p.Form
            LoggedIn(f)
            Page(f, 1)
            Dim tree = CType(Ctl(f, "TreeView7"), TreeView)
            Dim lv = CType(Ctl(f, "ListView14"), ListView)
            ClickNode(f, tree.Nodes("1"))
            Answering(p, Sub() Click(f, "ToolStripMenuItem1"), Typed("www.one.example#一号"))
            Answering(p, Sub() Click(f, "ToolStripMenuItem3"),
                      Sub(box)
                          box.Controls.Find("TextBox1", True)(0).Text = "www.two.example#二号" & vbLf & "www.three.example#三号"
                          Raise(box.Controls.Find("Button1", True)(0), "Click")
                      End Sub)
            Answering(p, Sub() Click(f, "ToolStripMenuItem4"),
                      Sub(box)
                          CType(Ctl(f, "OpenFileDialog1"), OpenFileDialog).FileName = txt
                          box.DialogResult = DialogResult.OK
                      End Sub)
            Dim sites = {"www.one.example|一号", "www.two.example|二号", "www.three.example|三号", "www.a.example|甲站", "http://www.b.example|乙站"}
            Assert.Equal(sites, Items(lv))
            Assert.Equal({"www.one.example|一号|1|1", "www.two.example|二号|1|1", "www.three.example|三号|1|1", "www.a.example|甲站|1|1", "www.b.example|乙站|1|1"},
                         Query("select url,title,classid,pclassid from website order by id"))
            Assert.Contains(p.Dialogs, Function(d) d.Contains("成功加入2个网站"))

            ' The first edited; the first two ticked, moved to 博客 and exported.
            lv.Items(0).Selected = True
            Answering(p, Sub() Raise(lv, "DoubleClick"), Typed("www.uno.example#第一"))
            Assert.Equal("www.uno.example|第一", Items(lv)(0))
            Assert.Equal({"www.uno.example|第一"}, Query("select url,title from website where id=" & CStr(lv.Items(0).Tag)))

            For i = 0 To 4
                lv.Items(i).Checked = i < 2
            Next
            Dim classes = CType(Ctl(f, "ComboBox21"), ComboBox)
            classes.SelectedIndex = classes.Items.IndexOf("|-- 博客(3)")
            Answering(p, Sub() Click(f, "Button96"))
            Assert.Equal({"www.uno.example|3|1", "www.two.example|3|1"}, Query("select url,classid,pclassid from website where classid=3 order by id"))

            File.Delete(out)
            Shelled(Sub() Answering(p, Sub() Click(f, "Button60"),
                                    Sub(box)
                                        CType(Ctl(f, "SaveFileDialog1"), SaveFileDialog).FileName = out
                                        box.DialogResult = DialogResult.OK
                                    End Sub))
            Assert.Equal("www.uno.example#第一" & vbCrLf & "www.two.example#二号" & vbCrLf, File.ReadAllText(out, Text.Encoding.Default))

            ' All ticked (全选), then deleted, the imported ones too.
            Click(f, "Button95")
            Answering(p, Sub() Click(f, "Button62"), Pressed(DialogResult.Yes))
            Assert.Empty(lv.Items)
            Assert.Empty(Query("select id from website"))
        End Using
    End Sub

    ' The ticked sites get their counts, PR and Alexa in ListView19 and today's seohis row, and the run ends
    ' (Timer4) with 检测完毕, ready for the next.
    <Fact>
    Public Sub TickedSitesGetTheirSeoFigures()
        Using p As New Program(Sub() Exec(App, "insert into website (url,title,classid,pclassid) values ('www.seo-lab.cn','实验室',1,1)"))
            Dim f = p.Form
            LoggedIn(f)
            Page(f, 1, 0)
            ClickNode(f, CType(Ctl(f, "TreeView7"), TreeView).Nodes("1"))
            CType(Ctl(f, "seosogourank"), CheckBox).Checked = True
            CType(Ctl(f, "NumericUpDown2"), NumericUpDown).Value = 0
            Click(f, "Button127")
            PumpUntil(Function() p.Dialogs.Count > 0, 60)

            Assert.Equal({"提示|检测完毕!"}, p.Dialogs)
            Assert.Equal("开始查询SEO指数", CType(Ctl(f, "Button127"), Button).Text)
            Assert.True(CType(Ctl(f, "Button127"), Button).Enabled)
            Assert.Equal("就绪", Ctl(f, "status1").Text)
            Dim row = Items(Ctl(f, "ListView19")).Single().Split("|"c)
            Assert.Equal(8, row.Length)
            Assert.Equal("www.seo-lab.cn", row(0))
            Assert.All(row.Skip(1), Sub(v) Assert.Matches("^[0-9,]+$", v))
            Dim his = Query("select baidus,googles,baidud,googled,pr,alexa,sogourank from seohis where siteurl='www.seo-lab.cn'").Single()
            Assert.Equal(String.Join("|", row.Skip(1)), his)
        End Using
    End Sub

    ' A site's history, each figure in its own column though a run left other figures out; then all ticked and
    ' deleted.
    <Fact>
    Public Sub HistoryKeepsItsColumnsAndIsDeleted()
        Using p As New Program(Sub() Exec(App, "insert into seohis (siteurl,addtime,baidus,pr,alexa) values ('www.seo-lab.cn','" & Date.Today & "','120','3','4567')"))
            Dim f = p.Form
            LoggedIn(f)
            Page(f, 1, 1)
            CType(Ctl(f, "lblsite"), Label).Text = "www.seo-lab.cn"
            Click(f, "Button52")
            Dim row = Items(Ctl(f, "ListView20")).Single().Split("|"c)
            Assert.Equal(26, row.Length)
            Assert.Equal({CStr(Date.Today), "120", "", "3", "4567", "", "www.seo-lab.cn"}, {row(0), row(1), row(2), row(22), row(23), row(24), row(25)})

            Click(f, "Button100")
            Answering(p, Sub() Click(f, "Button99"), Pressed(DialogResult.Yes))
            Assert.Empty(CType(Ctl(f, "ListView20"), ListView).Items)
            Assert.Empty(Query("select id from seohis"))
        End Using
    End Sub

    ' Opens a page of the site page (TabControl19) with the site picked in the site list, as a user clicks it.
    Private Shared Sub PickSite(f As Form, inner As Integer, site As Integer)
        Page(f, 1, inner)
        Dim lv = CType(Ctl(f, "ListView14"), ListView)
        lv.SelectedItems.Clear()
        lv.Items(site).Selected = True
        Application.DoEvents()
    End Sub

    ' A site's friend links added (one, a batch, a file), exported and deleted; then checked, each partner page
    ' looked at for a link back, the check stored; that check is in the site's link-check history.
    <Fact>
    Public Sub FriendLinksAreKeptCheckedAndTheirHistoryListed()
        Dim txt = Path.Combine(Path.GetTempPath(), "seob_links.txt")
        Dim out = Path.Combine(Path.GetTempPath(), "seob_links_out.txt")
        File.WriteAllText(txt, "www.webdir.net|网址导航" & vbCrLf, Text.Encoding.Default)
        Using p As New Program(Sub() Exec(App, "insert into website (url,title,classid,pclassid) values ('www.chayuan.com.cn','茶园',1,1)"))
            Dim f = p.Form
            LoggedIn(f)
            Page(f, 1)
            ClickNode(f, CType(Ctl(f, "TreeView7"), TreeView).Nodes("1"))
            PickSite(f, 2, 0)
            Assert.Equal("www.chayuan.com.cn的友情链接", CType(Ctl(f, "GroupBox35"), Control).Text)
            Dim lv = CType(Ctl(f, "ListView25"), ListView)
            Answering(p, Sub() Click(f, "ToolStripMenuItem5"), Typed("www.seo-lab.cn#网站优化实验室"))
            Answering(p, Sub() Click(f, "ToolStripMenuItem6"),
                      Sub(box)
                          box.Controls.Find("TextBox1", True)(0).Text = "www.youhua123.com#优化"
                          Raise(box.Controls.Find("Button1", True)(0), "Click")
                      End Sub)
            Answering(p, Sub() Click(f, "ToolStripMenuItem7"),
                      Sub(box)
                          CType(Ctl(f, "OpenFileDialog1"), OpenFileDialog).FileName = txt
                          box.DialogResult = DialogResult.OK
                      End Sub)
            Assert.Equal({"www.seo-lab.cn|网站优化实验室", "www.youhua123.com|优化", "www.webdir.net|网址导航"}, Items(lv))
            Assert.Equal({"www.chayuan.com.cn|www.seo-lab.cn|网站优化实验室", "www.chayuan.com.cn|www.youhua123.com|优化", "www.chayuan.com.cn|www.webdir.net|网址导航"},
                         Query("select website,linkurl,linktitle from links order by id"))

            Click(f, "Button105")
            File.Delete(out)
            Shelled(Sub() Answering(p, Sub() Click(f, "Button102"),
                                    Sub(box)
                                        CType(Ctl(f, "SaveFileDialog1"), SaveFileDialog).FileName = out
                                        box.DialogResult = DialogResult.OK
                                    End Sub))
            Assert.Equal("www.seo-lab.cn|网站优化实验室" & vbCrLf & "www.youhua123.com|优化" & vbCrLf & "www.webdir.net|网址导航", File.ReadAllText(out, Text.Encoding.Default))

            lv.Items(0).Checked = False
            lv.Items(1).Checked = False
            Answering(p, Sub() Click(f, "Button104"), Pressed(DialogResult.Yes))
            Assert.Equal(2, lv.Items.Count)
            Assert.Equal(2, Query("select id from links").Count)

            ' The check: www.seo-lab.cn's home page links to the site, www.youhua123.com's does not.
            For Each i As ListViewItem In lv.Items
                i.Checked = True
            Next
            Click(f, "Button127")
            PumpUntil(Function() p.Dialogs.Any(Function(d) d.Contains("检测完毕")), 60)
            Assert.Contains("提示|检测完毕!", p.Dialogs)
            Dim checked = CType(Ctl(f, "ListView21"), ListView).Items.Cast(Of ListViewItem)().ToList()
            Assert.Equal({"www.seo-lab.cn", "www.youhua123.com"}, checked.Select(Function(i) i.Text))
            Assert.Equal({"ok", "no"}, checked.Select(Function(i) i.ImageKey))
            Assert.All(checked, Sub(i) Assert.Equal(7, i.SubItems.Count))
            Assert.Equal({"www.chayuan.com.cn"}, Query("select website from linkcheck"))
            Dim stored = Query("select checkstr from linkcheck").Single().Split({vbCrLf}, StringSplitOptions.None)
            Assert.Equal(checked.Select(Function(i) String.Join("||", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).OrderBy(Function(s) s), stored.OrderBy(Function(s) s))
            Assert.NotEqual("", Query("select lastlinktime from website").Single())

            ' The history of the site lists the checked links with their results.
            PickSite(f, 3, 0)
            Dim his = CType(Ctl(f, "ListView1"), ListView).Items.Cast(Of ListViewItem)().ToList()
            Assert.Equal(checked.Select(Function(i) i.Text & "|" & i.SubItems(6).Text).OrderBy(Function(s) s), his.Select(Function(i) i.Text & "|" & i.SubItems(6).Text).OrderBy(Function(s) s))
        End Using
    End Sub

    ' Keywords added to a site (one, a batch), ranked on the ticked engines, the run ends and each rank is stored;
    ' The site's rank history lists them, and they are deleted. A keyword is deleted.
    <Fact>
    Public Sub KeywordsAreRankedAndTheirHistoryListed()
        Using p As New Program(Sub() Exec(App, "insert into website (url,title,classid,pclassid) values ('www.seo-lab.cn','实验室',1,1)"))
            Dim f = p.Form
            LoggedIn(f)
            Page(f, 1)
            ClickNode(f, CType(Ctl(f, "TreeView7"), TreeView).Nodes("1"))
            PickSite(f, 4, 0)
            Assert.Equal("www.seo-lab.cn的关键词列表", CType(Ctl(f, "GroupBox13"), Control).Text)
            Answering(p, Sub() Click(f, "ToolStripMenuItem13"), Typed("网站优化"))
            Answering(p, Sub() Click(f, "ToolStripMenuItem14"),
                      Sub(box)
                          box.Controls.Find("TextBox1", True)(0).Text = "关键词排名" & vbLf & "茶叶"
                          Raise(box.Controls.Find("Button1", True)(0), "Click")
                      End Sub)
            Dim kws = CType(Ctl(f, "ListView27"), ListView)
            Assert.Equal({"网站优化", "关键词排名", "茶叶"}, Items(kws))
            Assert.Equal({"网站优化|www.seo-lab.cn", "关键词排名|www.seo-lab.cn", "茶叶|www.seo-lab.cn"}, Query("select txt,se from kws order by id"))

            ' The last one deleted (its row id came with it from the batch).
            For Each i As ListViewItem In kws.Items
                i.Checked = i.Text = "茶叶"
            Next
            Answering(p, Sub() Click(f, "Button59"), Pressed(DialogResult.Yes))
            Assert.Equal({"网站优化", "关键词排名"}, Items(kws))
            Assert.Equal(2, Query("select id from kws").Count)

            CType(Ctl(f, "NumericUpDown1"), NumericUpDown).Value = 0
            Assert.True(CType(Ctl(f, "chk_google"), CheckBox).Checked)  ' the settings ("百度谷歌") tick every engine they name
            Assert.Equal("开始查询关键词排名", CType(Ctl(f, "Button127"), Button).Text)
            Click(f, "Button127")
            PumpUntil(Function() p.Dialogs.Any(Function(d) d.Contains("检测完毕")), 60)
            Assert.Contains("提示|检测完毕!", p.Dialogs)
            Assert.True(CType(Ctl(f, "Button127"), Button).Enabled)
            Dim ranks = Items(Ctl(f, "ListView26"))
            Assert.Equal({"百度|www.seo-lab.cn|网站优化", "谷歌|www.seo-lab.cn|网站优化", "百度|www.seo-lab.cn|关键词排名", "谷歌|www.seo-lab.cn|关键词排名"},
                         ranks.Select(Function(r) String.Join("|", r.Split("|"c).Take(3))))
            Assert.Contains(ranks, Function(r) r.Split("|"c)(3) <> "0")
            Dim stored = Query("select dayrank,keys,monthrank,baidunum from keywords order by id")
            Assert.Equal(ranks.Select(Function(r) String.Join("|", r.Split("|"c).Take(4))), stored)

            ' The history of the site, all keywords and dates.
            PickSite(f, 5, 0)
            CType(Ctl(f, "ComboBox4"), ComboBox).SelectedIndex = 0
            Dim his = Items(Ctl(f, "ListView28"))
            Assert.Equal(4, his.Count)
            Assert.Equal(stored.Select(Function(r) r.Split("|"c)(2)).OrderBy(Function(s) s), his.Select(Function(r) r.Split("|"c).First(Function(c) c = "网站优化" OrElse c = "关键词排名")).OrderBy(Function(s) s))
            Click(f, "Button66")
            Answering(p, Sub() Click(f, "Button65"), Pressed(DialogResult.Yes))
            Assert.Empty(CType(Ctl(f, "ListView28"), ListView).Items)
            Assert.Empty(Query("select id from keywords"))
        End Using
    End Sub

    ' 开始体检 fills the basic check (IP and place, meta, figures, links) and ends; the advanced check fills
    ' the site's Baidu pages, its links with their figures, the sites on its IP, and ends.
    <Fact>
    Public Sub SiteChecksFillTheirLists()
        Using p As New Program()
            Dim f = p.Form
            LoggedIn(f)
            Page(f, 3, 0)
            CType(Ctl(f, "ComboBox2"), ComboBox).Text = "www.seo-lab.cn"
            Click(f, "Button19")
            PumpUntil(Function() p.Dialogs.Count > 0, 60)
            Assert.Equal({"提示|基本体检完成！"}, p.Dialogs)
            Dim ip = Items(Ctl(f, "ListView6"))
            Assert.Contains("198.51.100.21", ip(0))
            Assert.Contains("浙江省杭州市", ip(1))
            Assert.Contains("网站优化实验室", Items(Ctl(f, "ListView7"))(0))
            For Each lv In {"ListView15", "ListView16", "ListView17"}
                Assert.NotEmpty(Items(Ctl(f, lv)))
            Next

            p.Dialogs.Clear()
            Page(f, 3, 1)
            CType(Ctl(f, "ComboBox3"), ComboBox).Text = "www.seo-lab.cn"
            Click(f, "Button22")
            PumpUntil(Function() p.Dialogs.Count > 0, 90)
            Assert.Equal({"提示|高级体检完成！"}, p.Dialogs)
            Assert.NotEmpty(Items(Ctl(f, "ListView9")))
            Dim links = Items(Ctl(f, "ListView10"))
            Assert.Contains(links, Function(l) l.StartsWith("www.chayuan.com.cn"))
            Dim sameIp = Items(Ctl(f, "ListView11"))
            Assert.Contains(sameIp, Function(l) l.StartsWith("www.seo-tools.com.cn"))
            Assert.All(sameIp, Sub(l) Assert.True(l.Split("|"c).Length >= 4, l))
        End Using
    End Sub

    ' The web tools: whois, IP and place, sites on the same IP, meta, keyword density, text ratio and the
    ' domains deleted today.
    <Fact>
    Public Sub WebToolsFillTheirFields()
        Using p As New Program()
            Dim f = p.Form
            LoggedIn(f)
            Page(f, 2)
            Dim text = Sub(name As String, v As String) CType(Ctl(f, name), Control).Text = v
            text("TextBox10", "seo-lab.cn")
            Click(f, "Button14")
            Assert.Contains("北京新网数码信息技术有限公司", CType(Ctl(f, "TextBox11"), Control).Text)
            text("TextBox12", "www.seo-lab.cn")
            Click(f, "Button15")
            Assert.Equal({"www.seo-lab.cn", "198.51.100.21", "浙江省杭州市 电信"}, {"lbldomain", "lblip", "lbladdr"}.Select(Function(n) CType(Ctl(f, n), Control).Text))
            text("TextBox13", "www.seo-lab.cn")
            Click(f, "Button25")
            Assert.Contains("www.seo-tools.com.cn|浙江省杭州市 电信", Items(Ctl(f, "ListView13")))
            text("TextBox8", "www.seo-lab.cn")
            Click(f, "Button9")
            Assert.StartsWith("网站优化实验室 - 网站优化技巧与关键词排名|", Items(Ctl(f, "ListView4"))(0).Split({"|"c}, 2)(1))
            text("TextBox2", "www.seo-lab.cn")
            text("TextBox3", "网站优化#茶叶")
            Click(f, "Button6")
            Dim density = Items(Ctl(f, "ListView8")).Select(Function(r) r.Split("|"c)).ToList()
            Assert.Equal({"网站优化", "茶叶"}, density.Select(Function(r) r(1)))
            Assert.True(CInt(density(0)(2)) > 0 AndAlso density(1)(2) = "0")
            text("TextBox4", "www.seo-lab.cn")
            Click(f, "Button17")
            Dim ratio = Items(Ctl(f, "ListView12")).Single().Split("|"c)
            Assert.Equal("www.seo-lab.cn", ratio(0))
            Assert.Matches("^[0-9.]+%$", ratio(3))
            CType(Ctl(f, "ComboBox1"), ComboBox).SelectedIndex = 2
            text("TextBox1", "")
            Click(f, "Button16")
            Assert.Contains("closed-site.com", Items(Ctl(f, "ListView5")))
        End Using
    End Sub

    ' A list written as txt, htm and xls from its export menu; each list's export button hands its own list to
    ' the menu.
    <Fact>
    Public Sub ListsAreExportedAsTxtHtmAndXls()
        Dim out = Path.Combine(Path.GetTempPath(), "seob_list")
        Using p As New Program(Sub() Exec(App, "insert into seohis (siteurl,addtime,baidus,pr,alexa) values ('www.seo-lab.cn','" & Date.Today & "','120','3','4567')"))
            Dim f = p.Form
            Dim saveAs = Function(name As String) As Action(Of Form)
                             Return Sub(box)
                                        CType(Ctl(f, "SaveFileDialog1"), SaveFileDialog).FileName = out & name
                                        box.DialogResult = DialogResult.OK
                                    End Sub
                         End Function
            LoggedIn(f)
            Page(f, 1, 1)
            CType(Ctl(f, "lblsite"), Label).Text = "www.seo-lab.cn"
            Click(f, "Button52")
            For Each ext In {".txt", ".htm", ".xls"}
                File.Delete(out & ext)
            Next
            MouseDown(f, "Button98")
            Answering(p, Sub() Click(f, "mnu_ExportTxt1"), saveAs(".txt"), Pressed(DialogResult.Cancel))
            MouseDown(f, "Button98")
            Answering(p, Sub() Click(f, "mnu_ExportHtm1"), saveAs(".htm"), Pressed(DialogResult.Cancel))
            MouseDown(f, "Button98")
            Answering(p, Sub() Click(f, "mnu_ExportExcel1"), saveAs(".xls"), Pressed(DialogResult.Cancel))
            Assert.Equal(3, p.Dialogs.Where(Function(d) d.Contains("导出成功")).Count)

            Dim txt = File.ReadAllText(out & ".txt", Text.Encoding.Default)
            Assert.Contains("查询日期 百度收录", txt)
            Assert.Contains(CStr(Date.Today) & "    120     ", txt)
            Dim htm = File.ReadAllText(out & ".htm", Text.Encoding.Default)
            Assert.Contains("<td>4567</td>", htm)
            Using xls = File.OpenRead(out & ".xls")
                Dim sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(xls).GetSheetAt(0)
                Assert.Equal(CStr(Date.Today), sheet.GetRow(1).GetCell(0).ToString())
                Assert.Equal(120.0, sheet.GetRow(1).GetCell(1).NumericCellValue)
                Assert.Equal("www.seo-lab.cn", sheet.GetRow(1).GetCell(25).ToString())
            End Using

            ' The other lists' buttons: each txt carries that list's own header.
            For Each b In {"Button4|友情链接                PR   Alexa", "Button1|友情链接                PR   百度收录", "Button57|  查询网站", "Button46| 搜索引擎", "Button64| 搜索引擎"}
                File.Delete(out & ".txt")
                MouseDown(f, b.Split("|"c)(0))
                Answering(p, Sub() Click(f, "mnu_ExportTxt1"), saveAs(".txt"), Pressed(DialogResult.Cancel))
                Assert.Contains(b.Split("|"c)(1), File.ReadAllText(out & ".txt", Text.Encoding.Default))
            Next
        End Using
    End Sub

    ' About from the help menu and the tray menu, the settings dialog, the tray's 软件桌面, and 退出 asking first
    ' (declined here: a confirmed exit ends the process).
    <Fact>
    Public Sub AboutSettingsTrayAndExit()
        Using p As New Program()
            Dim f = p.Form
            LoggedIn(f)
            Dim about As String = Nothing
            Dim readAbout As Action(Of Form) = Sub(box)
                                                   about = box.Controls.Find("Label1", True)(0).Text
                                                   Raise(box.Controls.Find("Button1", True)(0), "Click")
                                               End Sub
            Answering(p, Sub() Click(f, "重复RToolStripMenuItem"), readAbout)
            Assert.Equal("SEO建设者 V3.45", about)
            about = Nothing
            Answering(p, Sub() Click(f, "chkpr"), readAbout)
            Assert.Equal("SEO建设者 V3.45", about)
            Dim shown As String = Nothing
            Answering(p, Sub() Click(f, "软件基本设置ToolStripMenuItem"), Sub(box)
                                                                          shown = box.GetType().Name
                                                                          box.Close()
                                                                      End Sub)
            Assert.Equal("BaseSetting", shown)
            Page(f, 2)
            Click(f, "软件桌面ToolStripMenuItem")
            Assert.Equal(0, CType(Ctl(f, "TabControl1"), TabControl).SelectedIndex)

            p.Dialogs.Clear()
            Answering(p, Sub() Click(f, "chkalexa"), Pressed(DialogResult.Cancel))
            Ctl(f, "status1").Text = "进行中..."
            Answering(p, Sub() Click(f, "帮助HToolStripMenuItem"), Pressed(DialogResult.OK))
            Assert.Equal({"系统提示|您确定要退出系统吗！", "系统提示|您确定要退出系统吗！", "提示|请选停止进行中的操作！"}, p.Dialogs)
            Assert.True(f.Visible)
        End Using
    End Sub

    ' The rewriter starts from its toolbar button, from wyc\ below the program's folder (where 003's build puts
    ' it), with the user, password and expiry of the login. (Here the program's folder is the test runner's, whose own
    ' framework dlls the started program would load: that it starts is the job's result, not that it runs on.)
    <Fact>
    Public Sub CompanionProgramStartsFromItsButton()
        Dim src = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "003_SeoBuilder", "src", "bin", "Debug", "wyc")
        Dim dst = Path.Combine(Application.StartupPath, "wyc")
        Dim made = Not Directory.Exists(dst)
        For Each fl In Directory.GetFiles(src, "*.*", SearchOption.AllDirectories).Where(Function(x) Not x.EndsWith(".db"))
            Dim target = Path.Combine(dst, fl.Substring(src.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.Copy(fl, target, True)
        Next
        Dim before As New HashSet(Of Integer)(Diagnostics.Process.GetProcesses().Select(Function(x) x.Id))
        Dim started As Diagnostics.Process = Nothing
        Try
            Using p As New Program()
                LoggedIn(p.Form)
                Click(p.Form, "ToolStripButton5")
                PumpUntil(Function()
                              started = Diagnostics.Process.GetProcesses().FirstOrDefault(
                                  Function(x) Not before.Contains(x.Id) AndAlso File.Exists("/proc/" & x.Id & "/cmdline") AndAlso
                                      File.ReadAllText("/proc/" & x.Id & "/cmdline").Replace(ChrW(0), " ").Contains("wyc\伪原创.exe tester secret 2099-1-1"))
                              Return started IsNot Nothing
                          End Function, 10)
                Assert.NotNull(started)
            End Using
        Finally
            If started IsNot Nothing AndAlso Not started.HasExited Then started.Kill() : started.WaitForExit(5000)
            If made Then Directory.Delete(dst, True)
        End Try
    End Sub

    ' Runs a job whose last step opens its file or URL in another program through the Windows shell, which this
    ' system lacks: that step alone fails.
    Private Shared Sub Shelled(act As Action)
        Try
            act()
        Catch ex As TargetInvocationException When TypeOf ex.InnerException Is DllNotFoundException OrElse TypeOf ex.InnerException Is EntryPointNotFoundException
        End Try
    End Sub

End Class
