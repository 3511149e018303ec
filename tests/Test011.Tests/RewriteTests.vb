
' 伪原创设置 (rewrite rules, the rewrite test, synonyms, banned words) and the navigation, each through
' MainForm's own handlers from the licensed state.
<Collection("MainForm")>
Public Class RewriteTests

    ' Clicks a tree node as the mouse does (the tree's NodeMouseClick).
    Private Shared Sub ClickNode(p As LicensedProgram, tree As String, index As Integer)
        Dim tv As TreeView = p.C(tree)
        ' The event args carry the node at that index as a left single click at (0,0); the node is
        ' not selected first, so the tree's handler works from these args alone.
        Raise(tv, "NodeMouseClick", New TreeNodeMouseClickEventArgs(tv.Nodes(index), MouseButtons.Left, 1, 0, 0))
    End Sub

    Private Shared Function Rows(lv As ListView) As List(Of String)
        ' Each row becomes its subitem texts joined by "|", and subitem 0 is the item's own text,
        ' so an item 美丽 with subitems 漂亮 and 我的词库 reads 美丽|漂亮|我的词库; the list's row order is kept.
        Return lv.Items.Cast(Of ListViewItem).Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList()
    End Function

    ' Double-clicks the first row of a list.
    Private Shared Sub OpenFirst(p As LicensedProgram, list As String)
        Dim lv As ListView = p.C(list)
        ' The row is selected only once the list's handle exists, and the DoubleClick raised next
        ' works on that selection.
        PumpUntil(Function() lv.IsHandleCreated)
        lv.Items(0).Selected = True
        p.Click(list, "DoubleClick")
    End Sub

    <Fact>
    Public Sub RulesAddedEditedAndDeleted()
        ' The setup does nothing here, so the checks on wyc below expect the rule table to start
        ' with no row.
        Using p As New LicensedProgram(Sub()
                                       End Sub)
            p.Tab(1)
            ' Node 0 of TreeView1 opens the rule page, whose list is ListView12.
            ClickNode(p, "TreeView1", 0)
            Dim lv As ListView = p.C("ListView12")
            ' With the name box still empty, Button75 only answers with a dialog and stores
            ' nothing.
            p.Click("Button75")
            Assert.Contains(p.Dialogs, Function(m) m.Contains("必须输入规则名称"))
            p.C("TextBox60").Text = "规则一"
            p.C("CheckBox18").Checked = True
            p.Click("Button75")
            Assert.Equal({"规则一"}, Rows(lv))
            ' The ticked CheckBox18 is stored as ffgjc=1, and this rule's tihuan and moshi read
            ' back as 1 and 0, joined by "|".
            Assert.Equal("1|0", CollectTests.Table("select tihuan, moshi from wyc where ffgjc=1 and title='规则一'").Single())
            ' A second new rule under the same name is refused.
            p.Click("Button75")
            Assert.Contains(p.Dialogs, Function(m) m.Contains("伪原创规则名称：规则一，已经存在"))
            ' The refused duplicate leaves the table holding the one title.
            Assert.Equal({"规则一"}, CollectTests.Table("select title from wyc"))

            ' Opening the row loads the rule back into the form: the save button becomes 保存修改 and
            ' the ticked box is restored.
            OpenFirst(p, "ListView12")
            Assert.Equal("保存修改", p.C("Button75").Text)
            Assert.True(p.C("CheckBox18").Checked)
            ' A custom tag saved with the rule is ticked again on load, not added once more, and
            ' another one can still be added.
            Dim tags As ListView = p.C("ListView13")
            ' Button80 asks for a tag through a dialog answered with the typed text 强调 <em>, and
            ' the new tag becomes the last item of ListView13.
            CollectTests.Answering(p, Sub() p.Click("Button80"), CollectTests.Typed("强调 <em>"))
            tags.Items(tags.Items.Count - 1).Checked = True
            p.Click("Button75")
            ' n is the tag count after the save, and reopening the rule must not change it.
            Dim n = tags.Items.Count
            OpenFirst(p, "ListView12")
            Assert.Equal(n, tags.Items.Count)
            Assert.True(tags.Items(n - 1).Checked)
            ' A tag added after the reload goes at index n, right after the tags already there.
            CollectTests.Answering(p, Sub() p.Click("Button80"), CollectTests.Typed("斜体 <i>"))
            Assert.Equal("斜体 <i>", tags.Items(n).Text)
            ' Saving a new name while editing renames the rule in place, so both the list and the
            ' table hold 规则二 alone.
            p.C("TextBox60").Text = "规则二"
            p.Click("Button75")
            Assert.Equal({"规则二"}, Rows(lv))
            Assert.Equal({"规则二"}, CollectTests.Table("select title from wyc"))
            ' Label132 leaves editing, and the button caption goes back to 确定添加.
            p.Click("Label132")
            Assert.Equal("确定添加", p.C("Button75").Text)

            ' Pressing Button78 and then Button77, in that order, leaves both the list and wyc
            ' empty.
            p.Click("Button78")
            p.Click("Button77")
            Assert.Empty(lv.Items)
            Assert.Empty(CollectTests.Table("select title from wyc"))
        End Using
    End Sub

    <Fact>
    Public Sub RewriteTestSwapsASynonym()
        ' LicensedProgram.SeedRules runs as the setup, and the rule name 改写 and the 美丽 to 漂亮 swap
        ' checked below depend on what it stores.
        Using p As New LicensedProgram(AddressOf LicensedProgram.SeedRules)
            ' The HtmlEditor frame in WebBrowser3 must be loaded before its body can be written.
            PumpUntil(Function() p.C("WebBrowser3").Document IsNot Nothing AndAlso p.C("WebBrowser3").Document.Window.Frames("HtmlEditor") IsNot Nothing)
            p.Tab(1)
            ClickNode(p, "TreeView1", 1)
            ' Node 1 picks page 1 of TabControl2, which holds the rewrite test.
            Assert.Equal(1, p.C("TabControl2").SelectedIndex)
            p.C("ComboBox59").Text = "改写"
            p.C("TextBox62").Text = "美丽的花"
            ' The article is written straight into the editor frame's BODY element.
            p.C("WebBrowser3").Document.Window.Frames("HtmlEditor").Document.GetElementsByTagName("BODY")(0).InnerHtml = "<p>花园里的花很美丽。</p>"
            p.Click("Button81")
            ' The title comes out unchanged in TextBox61, while the body's 美丽 is swapped for 漂亮.
            Assert.Equal("美丽的花", p.C("TextBox61").Text)
            ' The rewritten body is read from blankpage1.htm under HTMLedit in the program folder,
            ' using the system's default encoding.
            Dim page = File.ReadAllText(Path.Combine(Application.StartupPath, "HTMLedit", "blankpage1.htm"), Text.Encoding.Default)
            Assert.Contains("花园里的花很漂亮。", page)
            ' No 美丽 may remain anywhere in the page, not only in the sentence that was checked.
            Assert.DoesNotContain("美丽", page)
        End Using
    End Sub

    ' A synonym added in the form is used by the next rewrite test, and no longer once it is deleted.
    <Fact>
    Public Sub RewriteTestUsesASynonymAddedInTheSameSession()
        ' Only the rule row 改写 is inserted, so the swap can come only from the synonym added on
        ' the form.
        Using p As New LicensedProgram(Sub() Exec(LicensedProgram.App, "insert into wyc (title) values ('改写')"))
            PumpUntil(Function() p.C("WebBrowser3").Document IsNot Nothing AndAlso p.C("WebBrowser3").Document.Window.Frames("HtmlEditor") IsNot Nothing)
            p.Tab(1)
            ' Node 3 opens the synonym page; Button88 stores the pair 美丽/漂亮.
            ClickNode(p, "TreeView1", 3)
            p.C("TextBox66").Text = "美丽"
            p.C("TextBox65").Text = "漂亮"
            p.Click("Button88")
            ClickNode(p, "TreeView1", 1)
            p.C("ComboBox59").Text = "改写"
            p.C("WebBrowser3").Document.Window.Frames("HtmlEditor").Document.GetElementsByTagName("BODY")(0).InnerHtml = "<p>花很美丽。</p>"
            Dim page = Path.Combine(Application.StartupPath, "HTMLedit", "blankpage1.htm")
            p.Click("Button81")
            Assert.Contains("花很漂亮。", File.ReadAllText(page, Text.Encoding.Default))
            ClickNode(p, "TreeView1", 3)
            ' The synonym's row is ticked and Button83 deletes it.
            CType(p.C("ListView14"), ListView).Items(0).Checked = True
            p.Click("Button83")
            ClickNode(p, "TreeView1", 1)
            ' The editor body is not reset, so the same text is rewritten again and must now keep
            ' 美丽.
            p.Click("Button81")
            Assert.Contains("花很美丽。", File.ReadAllText(page, Text.Encoding.Default))
        End Using
    End Sub

    ' A rule whose 链接替换 holds two lines typed in its box (ending in LF alone under Mono) links both words, with
    ' 替换内容中所有符合的关键词 each time they occur; 段落打乱 keeps every paragraph; its 标题中插入关键词 with two
    ' such lines and 列表中所有关键词 puts both before the title.
    <Fact>
    Public Sub RuleWithTwoTypedLinesLinksBothWordsAndInsertsBothTitleWords()
        Using p As New LicensedProgram(Sub()
                                       End Sub)
            PumpUntil(Function() p.C("WebBrowser3").Document IsNot Nothing AndAlso p.C("WebBrowser3").Document.Window.Frames("HtmlEditor") IsNot Nothing)
            p.Tab(1)
            ClickNode(p, "TreeView1", 0)
            p.C("TextBox60").Text = "链接"
            p.C("TextBox59").Text = "绿茶#www.lvcha.org" & vbLf & "花园#www.huayuan.example"
            p.C("ComboBox60").SelectedIndex = 1
            p.C("CheckBox15").Checked = True
            p.C("TextBox68").Text = "热门" & vbLf & "推荐"
            p.C("ComboBox66").SelectedItem = "列表中所有关键词"
            p.Click("Button75")
            ClickNode(p, "TreeView1", 1)
            p.C("ComboBox59").Text = "链接"
            p.C("TextBox62").Text = "茶文化"
            ' The first 花园 sits before the first <p> and the second inside it, so both occurrences
            ' of 花园 must be linked.
            p.C("WebBrowser3").Document.Window.Frames("HtmlEditor").Document.GetElementsByTagName("BODY")(0).InnerHtml = "花园里有绿茶。<p>花园很大。</p>"
            p.Click("Button81")
            Dim page = File.ReadAllText(Path.Combine(Application.StartupPath, "HTMLedit", "blankpage1.htm"), Text.Encoding.Default)
            ' Each fragment is checked on its own, so the order of the paragraphs does not matter
            ' to the check.
            Assert.Contains("<a href=""http://www.huayuan.example"" target=_blank>花园</a>里有<a href=""http://www.lvcha.org"" target=_blank>绿茶</a>", page)
            Assert.Contains("<a href=""http://www.huayuan.example"" target=_blank>花园</a>很大", page)
            ' Both title words come before the title in list order with no separator: 热门, then 推荐,
            ' then 茶文化.
            Assert.Equal("热门推荐茶文化", p.C("TextBox61").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SynonymsAddedEditedExportedDeletedAndImported()
        ' The temp file has a fixed name; it is deleted before the export and again after the form
        ' is closed.
        Dim txt = Path.Combine(Path.GetTempPath(), "f011syn.txt")
        Using p As New LicensedProgram(Sub()
                                       End Sub)
            p.Tab(1)
            ClickNode(p, "TreeView1", 3)
            ' Node 3 maps to page 2 of TabControl2, so tree order and page order differ.
            Assert.Equal(2, p.C("TabControl2").SelectedIndex)
            Dim lv As ListView = p.C("ListView14")
            p.Click("Button88")
            Assert.Contains(p.Dialogs, Function(m) m.Contains("必须输入一对同义替换关键词"))
            p.C("TextBox66").Text = "美丽"
            p.C("TextBox65").Text = "漂亮"
            p.C("ComboBox65").Text = "我的词库"
            p.Click("Button88")
            ' A row reads kws1|kws2|class.
            Assert.Equal({"美丽|漂亮|我的词库"}, Rows(lv))

            ' An edit that keeps both words changes the category.
            OpenFirst(p, "ListView14")
            p.C("ComboBox65").Text = "常用词库"
            ' Because both words are kept, the save updates the same row, and mykws holds one row
            ' with the new class.
            p.Click("Button88")
            Assert.Equal({"美丽|漂亮|常用词库"}, CollectTests.Table("select kws1, kws2, class from mykws"))
            p.Click("Label154")
            Assert.Equal("确定添加", p.C("Button88").Text)

            ' 全选 toggles its own caption; the ticked pair is exported, deleted and imported back.
            p.Click("Button84")
            Assert.Equal("全不选", p.C("Button84").Text)
            Assert.True(lv.Items(0).Checked)
            ' The file is deleted first, so the content checked afterwards comes from this export
            ' alone.
            File.Delete(txt)
            CollectTests.Answering(p, Sub() p.Click("Button82"), CollectTests.Chosen(p, "SaveFileDialog1", txt))
            ' The export writes each pair as kws1|kws2|class followed by CRLF, in the default
            ' encoding.
            Assert.Equal("美丽|漂亮|常用词库" & vbCrLf, File.ReadAllText(txt, Text.Encoding.Default))
            p.Click("Button83")
            Assert.Empty(lv.Items)
            Assert.Empty(CollectTests.Table("select id from mykws"))
            ' The import reads that line back into both the list and mykws.
            CollectTests.Answering(p, Sub() p.Click("Button87"), CollectTests.Chosen(p, "OpenFileDialog1", txt))
            Assert.Equal({"美丽|漂亮|常用词库"}, Rows(lv))
            Assert.Equal({"美丽|漂亮|常用词库"}, CollectTests.Table("select kws1, kws2, class from mykws"))
            ' The row is ticked so that Button83 has a row to delete.
            lv.Items(0).Checked = True
            p.Click("Button83")
            Assert.Empty(CollectTests.Table("select id from mykws"))
        End Using
        File.Delete(txt)
    End Sub

    <Fact>
    Public Sub BannedWordsAddedEditedExportedDeletedAndImported()
        Dim txt = Path.Combine(Path.GetTempPath(), "f011bad.txt")
        Using p As New LicensedProgram(Sub()
                                       End Sub)
            p.Tab(1)
            ClickNode(p, "TreeView1", 2)
            ' Node 2 maps to page 3 of TabControl2.
            Assert.Equal(3, p.C("TabControl2").SelectedIndex)
            Dim lv As ListView = p.C("ListView15")
            p.Click("Button91")
            Assert.Contains(p.Dialogs, Function(m) m.Contains("必须输入非法关键词"))
            p.C("TextBox64").Text = "赌博"
            p.Click("Button91")
            ' With no replacement typed, the word stands for itself: kws|rpkws reads 赌博|赌博.
            Assert.Equal({"赌博|赌博"}, Rows(lv))

            OpenFirst(p, "ListView15")
            ' TextBox63 holds the replacement word that the edit stores.
            p.C("TextBox63").Text = "博彩"
            p.Click("Button91")
            Assert.Equal({"赌博|博彩"}, Rows(lv))
            Assert.Equal({"赌博|博彩"}, CollectTests.Table("select kws, rpkws from badkws"))
            p.Click("Label157")
            Assert.Equal("确定添加", p.C("Button91").Text)

            p.Click("Button97")
            File.Delete(txt)
            CollectTests.Answering(p, Sub() p.Click("Button93"), CollectTests.Chosen(p, "SaveFileDialog1", txt))
            ' Banned words export as kws|rpkws followed by CRLF.
            Assert.Equal("赌博|博彩" & vbCrLf, File.ReadAllText(txt, Text.Encoding.Default))
            p.Click("Button96")
            Assert.Empty(lv.Items)
            Assert.Empty(CollectTests.Table("select id from badkws"))
            CollectTests.Answering(p, Sub() p.Click("Button95"), CollectTests.Chosen(p, "OpenFileDialog1", txt))
            Assert.Equal({"赌博|博彩"}, Rows(lv))
            lv.Items(0).Checked = True
            p.Click("Button96")
            Assert.Empty(CollectTests.Table("select id from badkws"))
        End Using
        File.Delete(txt)
    End Sub

    <Fact>
    Public Sub TreesPickTheirPagesAndTheWindowResizesTheTabs()
        Using p As New LicensedProgram(Sub()
                                       End Sub)
            ' Once shown, the tabs are as wide as the window.
            Assert.Equal(p.Form.ClientSize.Width, p.C("TabControl1").Width)
            p.Tab(2)
            ClickNode(p, "TreeView2", 1)
            ' Each TreeView2 node selects the TabControl3 page of the same index and sets the
            ' caption of Label5.
            Assert.Equal(1, p.C("TabControl3").SelectedIndex)
            Assert.Equal("规则采集-功能介绍", p.C("Label5").Text)
            ClickNode(p, "TreeView2", 0)
            Assert.Equal(0, p.C("TabControl3").SelectedIndex)
            Assert.Equal("智能采集-功能介绍", p.C("Label5").Text)
            p.Tab(3)
            ClickNode(p, "TreeView3", 4)
            Assert.Equal(4, p.C("TabControl4").SelectedIndex)
            Assert.Equal("MySql批量-功能介绍", p.C("Label16").Text)
            ' While a job runs, a node does not switch the page.
            p.C("status1").Text = "进行中..."
            ClickNode(p, "TreeView3", 1)
            ' The page stays at 4, and a dialog asks for the running job to be paused first.
            Assert.Equal(4, p.C("TabControl4").SelectedIndex)
            Assert.Contains(p.Dialogs, Function(m) m.Contains("请先暂停当前的操作"))
            p.C("status1").Text = "就绪"
            ' The toolbar button switches TabControl1 to tab 4, whose tree is TreeView4.
            p.C("ToolStripButton4").PerformClick()
            Assert.Equal(4, p.C("TabControl1").SelectedIndex)
            ClickNode(p, "TreeView4", 2)
            Assert.Equal(2, p.C("TabControl5").SelectedIndex)
            Assert.Equal("发布至MySQL-功能介绍", p.C("Label25").Text)

            ' The window grows: the tabs fill it, the rule page's list and buttons follow.
            Dim f = p.Form
            Dim tabs As TabControl = p.C("TabControl1")
            p.Tab(2)
            ClickNode(p, "TreeView2", 1)
            ' Setting ClientSize triggers the resize, and DoEvents lets the layout run before
            ' anything is measured.
            f.ClientSize = New Drawing.Size(1200, 800)
            Application.DoEvents()
            Assert.Equal(1200, tabs.Width)
            ' The tabs fill the height left under their top and above the status strip: with a top
            ' of 50 and a strip of 22, they are 728 high.
            Assert.Equal(800 - tabs.Top - p.C("StatusStrip1").Height, tabs.Height)
            Dim lv As ListView = p.C("ListView4")
            Dim box As GroupBox = p.C("GroupBox14")
            Assert.True(box.Height > 420)
            ' The list keeps 62 pixels of the group box below its top edge, and the button sits 36
            ' above the box's bottom: a box of 500 gives a list of 438 and a button top of 464.
            Assert.Equal(box.Height - 62, lv.Height)
            Assert.Equal(box.Height - 36, p.C("Button100").Top)
            ' GroupBox13 stays 9 pixels narrower than Panel18.
            Assert.Equal(p.C("Panel18").Width - 9, p.C("GroupBox13").Width)
        End Using
    End Sub

End Class
