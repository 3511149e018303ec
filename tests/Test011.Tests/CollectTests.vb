
' Collecting articles (文章采集) by keyword and by scraping rule, each through MainForm's own handlers
' from the licensed state; the web stand-in answers Baidu news, Zhidao and the corpus sites.
<Collection("MainForm")>
Public Class CollectTests

    ' Runs act while the boxes it opens are answered in turn (each box's text goes into p.Dialogs); boxes beyond
    ' the answers are closed. The program's own closer waits meanwhile.
    Friend Shared Sub Answering(p As StartedProgram, act As Action, ParamArray answers() As Action(Of Form))
        Dim closer = CType(GetType(StartedProgram).GetField("closer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p), Timer)
        closer.Stop()
        Dim seen As New HashSet(Of Form)
        Dim n = 0
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               Dim box = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.Modal)
                               If box Is Nothing OrElse seen.Contains(box) OrElse Not box.Visible Then Return
                               seen.Add(box)
                               p.Dialogs.Add(DialogText(box))
                               If n < answers.Length Then
                                   n += 1
                                   answers(n - 1)(box)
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

    ' Text typed into an input box, then OK.
    Friend Shared Function Typed(s As String) As Action(Of Form)
        Return Sub(box)
                   box.Controls.OfType(Of TextBox)().First().Text = s
                   box.DialogResult = DialogResult.OK
               End Sub
    End Function

    ' A folder or file dialog of the form answered with a path, then OK.
    Friend Shared Function Chosen(p As LicensedProgram, dialog As String, path As String) As Action(Of Form)
        Return Sub(box)
                   Dim d = p.C(dialog)
                   If TypeOf d Is FolderBrowserDialog Then d.SelectedPath = path Else d.FileName = path
                   box.DialogResult = DialogResult.OK
               End Sub
    End Function

    ' Every row a query gives on db.db, its columns joined by "|".
    Friend Shared Function Table(sql As String) As List(Of String)
        Dim conn As Object = Activator.CreateInstance(LicensedProgram.App.GetType("System.Data.OleDb.OleDbConnection"), "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & Application.StartupPath & "\db.db")
        conn.Open()
        Dim r As Object = Activator.CreateInstance(LicensedProgram.App.GetType("System.Data.OleDb.OleDbCommand"), sql, conn).ExecuteReader()
        Dim rows As New List(Of String)
        While r.Read()
            rows.Add(String.Join("|", Cells(r).Select(Function(v) CStr(If(IsDBNull(v), "", v)))))
        End While
        conn.Close()
        Return rows
    End Function

    Private Shared Function Rows(lv As ListView) As List(Of String)
        Return lv.Items.Cast(Of ListViewItem).Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList()
    End Function

    <Fact>
    Public Sub KeywordsAddedEditedAndCollectedUntilTheRunEnds()
        Using p As New LicensedProgram(Sub()
                                       End Sub)
            p.Tab(2)
            Dim lv As ListView = p.C("ListView22")
            p.Click("Button1")
            Assert.Contains(p.Dialogs, Function(m) m.Contains("必须输入采集关键词"))

            ' 确定添加: a news keyword, a Zhidao keyword with an empty count (10) and one to delete.
            For Each k In {({"网站优化", "source1", "1", "优化新闻"}), ({"绿茶", "source3", "", "茶"}), ({"删除我", "source2", "3", "博文"})}
                p.C("txtkw").Text = k(0)
                p.C(k(1)).Checked = True
                p.C("txtmaxnum").Text = k(2)
                p.C("txtclass").Text = k(3)
                p.Click("Button1")
            Next
            Assert.Equal({"删除我|博客|3|所有时间|博文", "绿茶|问答|10|所有时间|茶", "网站优化|新闻|1|所有时间|优化新闻"}, Rows(lv))
            Assert.Equal("绿茶", LicensedProgram.Query("select kw from ctkws where source='问答' and maxnum=10 and class='茶' and id=" & CInt(lv.Items(1).Tag)))

            ' A double click loads a keyword; 保存修改 writes the row and the list.
            PumpUntil(Function() lv.IsHandleCreated)
            lv.Items(1).Selected = True
            p.Click("ListView22", "DoubleClick")
            Assert.Equal("保存修改", p.C("Button1").Text)
            p.C("txtmaxnum").Text = "1"
            p.C("txtclass").Text = "茶问答"
            p.Click("Button1")
            Assert.Equal("绿茶|问答|1|所有时间|茶问答", Rows(lv)(1))
            Assert.Equal("茶问答", LicensedProgram.Query("select class from ctkws where kw='绿茶' and maxnum=1"))

            ' 删除 the ticked one, then 全选 and 开始采集: both keywords collect into their classes and Timer1 ends the run.
            lv.Items(0).Checked = True
            p.Click("Button3")
            Assert.Equal(2, lv.Items.Count)
            Assert.Null(LicensedProgram.Query("select id from ctkws where kw='删除我'"))
            p.Click("Button2")
            Assert.True(lv.Items.Cast(Of ListViewItem).All(Function(it) it.Checked))
            p.Click("Button6")
            Assert.Equal("暂停采集", p.C("Button6").Text)
            PumpUntil(Function() p.C("status1").Text = "已完成", 90)
            Assert.Equal("开始采集", p.C("Button6").Text)
            Assert.Contains(p.Dialogs, Function(m) m.Contains("采集完毕"))
            Assert.Equal({"优化新闻", "茶问答"}, Table("select cls from content order by cls"))
            Assert.Contains("网站优化", CStr(LicensedProgram.Query("select title from content where cls='优化新闻'")))
            Assert.Equal("绿茶怎么泡才好喝？", LicensedProgram.Query("select title from content where cls='茶问答'"))
            Assert.Contains("水温八十度", CStr(LicensedProgram.Query("select content from content where cls='茶问答'")))
            Assert.Contains("抓取成功 [绿茶]", p.C("TextBox57").Text)
        End Using
    End Sub

    ' Blog keywords on one thread: the first (at the top) fills its quota on blog.sina.com.cn, and the next is still
    ' looked for on every host (its post is on blog.163.com).
    <Fact>
    Public Sub EachBlogKeywordIsLookedForOnEveryHost()
        Using p As New LicensedProgram(Sub()
                                       End Sub)
            p.Tab(2)
            For Each k In {({"绿茶", "茶博文"}), ({"网站优化", "优化博文"})}
                p.C("txtkw").Text = k(0)
                p.C("source2").Checked = True
                p.C("txtmaxnum").Text = "1"
                p.C("txtclass").Text = k(1)
                p.Click("Button1")
            Next
            p.C("NumericUpDown2").Value = 1
            p.Click("Button2")
            p.Click("Button6")
            PumpUntil(Function() p.C("status1").Text = "已完成", 90)
            Assert.Equal("我的网站优化心得", LicensedProgram.Query("select title from content where cls='优化博文'"))
            Assert.Equal("春天喝绿茶的好处", LicensedProgram.Query("select title from content where cls='茶博文'"))
        End Using
    End Sub

    ' The rule of the corpus site www.seo-lab.cn: its home page lists the articles in the top bar.
    Private Shared Sub FillRule(p As LicensedProgram)
        p.C("TextBox8").Text = "实验室"
        p.C("ComboBox70").Text = "gb2312"
        p.C("ComboBox18").Text = "gb2312"
        p.C("ComboBox21").Text = "优化文章"
        p.C("CheckBox4").Checked = True
        Dim boxes = {"TextBox12", "TextBox11", "TextBox9", "TextBox10", "TextBox15", "TextBox13", "TextBox21", "TextBox20", "TextBox27", "TextBox26", "TextBox31", "TextBox35"}
        Dim vals = {"<div id=""top"">", "</div>", "<a href=""", """>", "<h1>", "</h1>", "<div id=""content"">", "</div>", "<div class=""info"">", "</div>", "来源：", "作者："}
        For i = 0 To boxes.Length - 1
            p.C(boxes(i)).Text = vals(i)
        Next
        p.C("ComboBox19").SelectedIndex = 4
    End Sub

    <Fact>
    Public Sub RuleTestedSavedCollectedExportedAndImported()
        Dim dir = Path.Combine(Path.GetTempPath(), "f011rules")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Using p As New LicensedProgram(Sub()
                                       End Sub)
            p.Tab(2)
            p.C("TabControl3").SelectedIndex = 1
            Dim lv As ListView = p.C("ListView4")
            p.Click("Button29")
            Assert.Contains(p.Dialogs, Function(m) m.Contains("必须输入规则名称"))

            ' The list page through 添加+修改, then 测试规则 fetches an article without saving anything.
            FillRule(p)
            Assert.True(p.C("TextBox12").Enabled)
            Answering(p, Sub() p.Click("Button25"), Typed("http://www.seo-lab.cn/"))
            Assert.Equal({"http://www.seo-lab.cn/|单个"}, Rows(p.C("ListView5")))
            p.Click("Button28")
            Assert.Contains("抓取成功 [实验室]：网站优化实验室", p.C("TextBox22").Text)
            Assert.Empty(Table("select title from spiderule union all select title from content"))

            ' 确定添加: the rule is saved and listed; a double click loads it back for 保存修改.
            p.Click("Button29")
            Assert.Equal({"实验室|优化文章"}, Rows(lv))
            Dim id = CInt(lv.Items(0).Tag)
            Assert.Equal("<h1>", LicensedProgram.Query("select titlebeginhtm from spiderule where id=" & id))
            p.C("TextBox8").Text = ""
            PumpUntil(Function() lv.IsHandleCreated)
            lv.Items(0).Selected = True
            p.Click("ListView4", "DoubleClick")
            Assert.Equal("实验室", p.C("TextBox8").Text)
            Assert.Equal("<div id=""content"">", p.C("TextBox21").Text)
            Assert.Equal("保存修改", p.C("Button29").Text)
            p.C("ComboBox21").Text = "优化"
            ' 标题不包含 快照 and 内容必须包含 友情链接 leave one of the site's pages.
            p.C("TextBox17").Text = "快照"
            p.C("TextBox19").Text = "友情链接"
            p.Click("Button29")
            Assert.Equal({"实验室|优化"}, Rows(lv))
            Assert.Equal("优化", LicensedProgram.Query("select saveclass from spiderule where id=" & id))
            p.Click("Label53")
            Assert.Equal("确定添加", p.C("Button29").Text)

            ' 开始采集 on the ticked rule fills content with the site's pages that pass its filters, and Timer2 ends
            ' the run.
            p.Click("Button24")
            p.Click("Button100")
            PumpUntil(Function() p.C("status1").Text = "已完成", 60)
            Assert.Contains(p.Dialogs, Function(m) m.Contains("采集完毕"))
            Assert.Equal({"外链建设的十个方法|优化"}, Table("select title, cls from content"))
            Assert.Contains("友情链接", CStr(LicensedProgram.Query("select content from content where title='外链建设的十个方法'")))

            ' Exported, deleted, imported: the same rule comes back.
            Dim cols = "title,charset1,charset2,timespan,saveclass,urllist,cturlbeginhtm,cturlendhtm,ctbeginhtm,ctendhtm,titlebeginhtm,titleendhtm,titlemustin,titlenotin,contentbeginhtm,contentendhtm,contentmustin,contentnotin,timebeginhtm,timeendhtm,timemustin,frombeginhtm,fromendhtm,frommustin,fromnotin,authorbeginhtm,authorendhtm,authormustin,authornotin".Split(","c)
            Dim saved = cols.Select(Function(c) CStr(LicensedProgram.Query("select " & c & " from spiderule"))).ToList()
            Answering(p, Sub() p.Click("Button16"), Chosen(p, "FolderBrowserDialog1", dir))
            Assert.True(File.Exists(Path.Combine(dir, "实验室.txt")))
            p.Click("Button23")
            Assert.Empty(lv.Items)
            Assert.Null(LicensedProgram.Query("select id from spiderule"))
            Answering(p, Sub() p.Click("Button27"), Chosen(p, "FolderBrowserDialog1", dir))
            Assert.Equal({"实验室|优化"}, Rows(lv))
            Dim back = cols.Select(Function(c) CStr(LicensedProgram.Query("select " & c & " from spiderule"))).ToList()
            Assert.Empty(Enumerable.Range(0, cols.Length).Where(Function(i) saved(i) <> back(i)).Select(Function(i) cols(i) & ": " & saved(i) & " / " & back(i)))
        End Using
        Directory.Delete(dir, True)
    End Sub

End Class
