
' The collected articles in the content manager (文章采集, 采集内容管理): list, open in the editor, edit and
' save, reclassify, select and delete, each through MainForm's own handlers.
<Collection("MainForm")>
Public Class ArticleTests

    Private Shared Sub Seed()
        Exec(LicensedProgram.App, "insert into content (title,content,dt,adddt,cls,author,fromwhere) values ('春天','<p>花开了</p>','2026-1-1','2025-12-30','新闻','张三','甲网')")
        Exec(LicensedProgram.App, "insert into content (title,content,dt,adddt,cls,author,fromwhere) values ('夏天','<p>雨来了</p>','2026-1-2','2025-12-31','博客','李四','乙网')")
    End Sub

    Private Shared Function Editor(p As LicensedProgram) As Object
        Return p.C("WebBrowser1").Document.Window.Frames("HtmlEditor").Document.GetElementsByTagName("BODY")(0)
    End Function

    <Fact>
    Public Sub ContentManagerListsOpensSavesReclassifiesAndDeletes()
        Using p As New LicensedProgram(AddressOf Seed)
            PumpUntil(Function() p.C("WebBrowser1").Document IsNot Nothing)
            p.Tab(2)
            p.C("TabControl3").SelectedIndex = 2
            ' The category filter holds "all" and the articles' categories.
            Dim cats = CType(p.C("ComboBox17"), ComboBox).Items.Cast(Of Object).Select(Function(o) CStr(o)).ToList()
            Assert.Equal("所有分类", cats(0))
            Assert.Equal({"博客", "新闻"}, cats.Skip(1).OrderBy(Function(s) s))
            Dim lv As ListView = p.C("ListView1")

            ' 获取数据: newest first, with category, dates, author and source.
            p.Click("Button14")
            Assert.Equal(2, lv.Items.Count)
            Assert.Equal({"夏天", "博客", "2026-1-2", "2025-12-31", "李四", "乙网"}, lv.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))

            ' A double click opens the article in the edit boxes and the editor.
            PumpUntil(Function() lv.IsHandleCreated)
            lv.Items(1).Selected = True
            p.Click("ListView1", "DoubleClick")
            Assert.Equal("春天", p.C("TextBox2").Text)
            Assert.Equal("甲网", p.C("TextBox14").Text)
            Assert.Equal("张三", p.C("TextBox23").Text)
            Assert.Equal("2025-12-30", p.C("TextBox24").Text)
            PumpUntil(Function() CStr(Editor(p).InnerHtml).Contains("花开了"))
            Assert.Contains("花开了", CStr(Editor(p).InnerHtml))

            ' Saved: title and body in content, the row shows date, author and source under their columns.
            p.C("TextBox2").Text = "春天来了"
            Editor(p).InnerHtml = "<p>花都开了</p>"
            p.Click("Button36")
            Assert.Equal("春天来了", LicensedProgram.Query("select title from content where author='张三'"))
            Assert.Contains("花都开了", CStr(LicensedProgram.Query("select content from content where author='张三'")))
            Assert.Equal({"春天来了", "新闻", "2026-1-1", "2025-12-30", "张三", "甲网"}, lv.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))

            ' Another article's title is a duplicate: refused, nothing saved.
            p.C("TextBox2").Text = "夏天"
            p.Click("Button36")
            Assert.Contains(p.Dialogs, Function(m) m.Contains("已经存在"))
            Assert.Equal("春天来了", LicensedProgram.Query("select title from content where author='张三'"))

            ' 更改分类: the ticked article moves to the category typed in.
            lv.Items(0).Checked = True
            p.Click("Button15")
            Assert.True(p.C("GroupBox16").Visible)
            p.C("ComboBox1").Text = "散文"
            p.Click("Button38")
            Assert.Equal("散文", LicensedProgram.Query("select cls from content where title='夏天'"))
            Assert.False(p.C("GroupBox16").Visible)

            ' 全选 then 删除 with one untick: only the ticked article goes.
            p.Click("Button19")
            Assert.True(lv.Items.Cast(Of ListViewItem).All(Function(i) i.Checked))
            lv.Items(1).Checked = False
            p.Click("Button18")
            Assert.Equal(1, lv.Items.Count)
            Assert.Equal(1L, CLng(LicensedProgram.Query("select count(*) from content")))
            Assert.Equal("春天来了", LicensedProgram.Query("select title from content"))
        End Using
    End Sub

    ' 导出 writes the ticked articles as <folder>\<category>\<title>.txt; 导入 reads such a folder back into content.
    <Fact>
    Public Sub ExportedArticlesImportBack()
        Dim dir = Path.Combine(Path.GetTempPath(), "t011-export")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Try
            Using p As New LicensedProgram(AddressOf Seed)
                p.Tab(2)
                p.Click("Button14")
                p.Click("Button19")
                p.ClickChoosing("Button35", "FolderBrowserDialog1", dir)
                Assert.Equal("<p>花开了</p>", File.ReadAllText(Path.Combine(dir, "新闻", "春天.txt"), Text.Encoding.Default))
                Assert.Equal("<p>雨来了</p>", File.ReadAllText(Path.Combine(dir, "博客", "夏天.txt"), Text.Encoding.Default))
                p.Click("Button18")
                Assert.Null(LicensedProgram.Query("select id from content"))
                p.ClickChoosing("Button17", "FolderBrowserDialog1", dir)
                Assert.Equal("<p>花开了</p>|新闻", LicensedProgram.Query("select content||'|'||cls from content where title='春天'"))
                Assert.Equal("<p>雨来了</p>|博客", LicensedProgram.Query("select content||'|'||cls from content where title='夏天'"))
            End Using
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
