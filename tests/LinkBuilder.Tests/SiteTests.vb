' 005_LinkBuilder's sites and categories through Form1's own handlers, behind the licence: the program is
' started as its users start it, then given the state checksqllogin sets after a successful login (BaseFun.vb, the
' end of checksqllogin), as JobTests does. Input boxes, questions and file dialogs are answered as a user would.
<Collection("LinkBuilder")>
Public Class SiteTests

    Private Shared ReadOnly App As [Assembly] = GetType(LinkBuilder.Form1).Assembly

    ' JobTests' start (past the licence), then the site list (ToolStripButton1).
    Private Shared Function Start() As StartedProgram
        Dim p = JobTests.Start()
        Click(p.Form, "ToolStripButton1")
        Return p
    End Function

    Private Shared Sub Click(f As Form, name As String)
        Dim target = Ctl(f, name)
        If TypeOf target Is ToolStripItem Then CType(target, ToolStripItem).PerformClick() : Return
        Raise(target, "Click")
    End Sub

    ' A click on a category of TreeView7, as the user's mouse gives it.
    Private Shared Sub ClickNode(f As Form, node As TreeNode)
        node.TreeView.SelectedNode = node
        Raise(node.TreeView, "NodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
    End Sub

    ' Runs act; each window it opens is answered in turn: a message box with Yes (its text kept in Dialogs), an input
    ' box or a file dialog with the next of answers.
    Private Shared Sub Answer(p As StartedProgram, act As Action, ParamArray answers() As String)
        Dim closer = CType(GetType(StartedProgram).GetField("closer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p), Timer)
        Dim left As New Queue(Of String)(answers)
        Dim answerer As New Timer With {.Interval = 20}
        AddHandler answerer.Tick,
            Sub()
                For Each o In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                    If o.GetType().Name.StartsWith("MessageBox") Then
                        p.Dialogs.Add(DialogText(o))
                        o.DialogResult = DialogResult.Yes
                    ElseIf o.AcceptButton IsNot Nothing AndAlso o.Controls.OfType(Of TextBox)().Any() Then
                        o.Controls.OfType(Of TextBox)().First().Text = left.Dequeue()
                        o.AcceptButton.PerformClick()
                    Else
                        For Each dlg In {"SaveFileDialog1", "OpenFileDialog1"}
                            CType(Ctl(p.Form, dlg), FileDialog).FileName = left.Peek()
                        Next
                        left.Dequeue()
                        o.DialogResult = DialogResult.OK
                    End If
                Next
            End Sub
        closer.Stop()
        answerer.Start()
        act()
        answerer.Dispose()
        closer.Start()
    End Sub

    Private Shared Function Rows(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray()
    End Function

    ' No site added before a category is chosen; a category added under 我的网站 and renamed; a site added to
    ' it, edited, moved to 我关注的网站, exported and deleted; the category deleted. Each step in TreeView7/ListView14
    ' and in siteclass/website.
    <Fact>
    Public Sub CategoryAndSiteLifecycle()
        Using p = Start()
            Dim f = p.Form
            Dim tv7 = Find(Of TreeView)(f, "TreeView7"), lv14 = Find(Of ListView)(f, "ListView14")
            Answer(p, Sub() Click(f, "ToolStripMenuItem1"))
            Assert.Contains("请首先选择一个网站分类", p.Dialogs.Last())
            tv7.SelectedNode = tv7.Nodes(0)
            Answer(p, Sub() Click(f, "mnuAddNode"), "友情站点")
            Dim cat = tv7.Nodes(0).Nodes.Cast(Of TreeNode).Single()
            Assert.Equal({cat.Name & "|友情站点|1|1"}, JobTests.Query("select id, title, parentid, classlevel from siteclass where id > 2"))
            tv7.SelectedNode = cat
            Answer(p, Sub() Click(f, "mnuEditNode"), "合作站点")
            Assert.Equal("合作站点", cat.Text)
            Assert.Equal({"合作站点"}, JobTests.Query("select title from siteclass where id = " & cat.Name))
            ClickNode(f, cat)
            Answer(p, Sub() Click(f, "ToolStripMenuItem1"), "www.seo-lab.cn#网站优化实验室")
            Assert.Equal({"www.seo-lab.cn|网站优化实验室"}, Rows(lv14))
            Assert.Equal({"www.seo-lab.cn|网站优化实验室|" & cat.Name & "|1"}, JobTests.Query("select url, title, classid, pclassid from website"))
            lv14.Items(0).Selected = True
            Answer(p, Sub() Raise(lv14, "DoubleClick"), "www.lvcha.org#绿茶网")
            Assert.Equal({"www.lvcha.org|绿茶网"}, Rows(lv14))
            Assert.Equal({"www.lvcha.org|绿茶网"}, JobTests.Query("select url, title from website"))
            Dim combo = Find(Of ComboBox)(f, "ComboBox21")
            combo.SelectedItem = "我关注的网站(2)"
            Click(f, "Button95")
            Answer(p, Sub() Click(f, "Button96"))
            Assert.Equal({"2|2"}, JobTests.Query("select classid, pclassid from website"))
            ClickNode(f, tv7.Nodes(1))
            Assert.Equal({"www.lvcha.org|绿茶网"}, Rows(lv14))
            Dim saved = Here("sites.txt")
            File.Delete(saved)
            Answer(p, Sub() Click(f, "Button60"), saved)
            Assert.Equal("www.lvcha.org#绿茶网" & vbCrLf, File.ReadAllText(saved, Text.Encoding.GetEncoding("gb2312")))
            File.Delete(saved)
            Answer(p, Sub() Click(f, "Button62"))
            Assert.Empty(lv14.Items)
            Assert.Empty(JobTests.Query("select id from website"))
            tv7.SelectedNode = cat
            Answer(p, Sub() Click(f, "mnuDelNode"))
            Assert.Empty(tv7.Nodes(0).Nodes)
            Assert.Empty(JobTests.Query("select id from siteclass where id > 2"))
        End Using
    End Sub

    ' A site list in GB2312 ("url|title" lines) imported under 我的网站 reads right in ListView14 and website; the
    ' imported rows can be deleted at once (each keeps its row id).
    <Fact>
    Public Sub ImportGb2312ListThenDelete()
        Using p = Start()
            Dim f = p.Form
            Dim tv7 = Find(Of TreeView)(f, "TreeView7"), lv14 = Find(Of ListView)(f, "ListView14")
            Dim list = Here("sitelist.txt")
            File.WriteAllText(list, "www.seo-lab.cn|网站优化实验室" & vbCrLf & "www.lvcha.org|绿茶网" & vbCrLf, Text.Encoding.GetEncoding("gb2312"))
            ' Before a category is chosen nothing is stored or listed, and the import says it failed.
            Answer(p, Sub() Click(f, "ToolStripMenuItem4"), list)
            Assert.Contains("导入失败", p.Dialogs.Last())
            Assert.Empty(lv14.Items)
            Assert.Empty(JobTests.Query("select id from website"))
            ClickNode(f, tv7.Nodes(0))
            Answer(p, Sub() Click(f, "ToolStripMenuItem4"), list)
            File.Delete(list)
            Assert.Equal({"www.seo-lab.cn|网站优化实验室", "www.lvcha.org|绿茶网"}, Rows(lv14))
            Assert.Equal({"www.seo-lab.cn|网站优化实验室|1|1", "www.lvcha.org|绿茶网|1|1"}, JobTests.Query("select url, title, classid, pclassid from website order by id"))
            Click(f, "Button95")
            Answer(p, Sub() Click(f, "Button62"))
            Assert.Empty(lv14.Items)
            Assert.Empty(JobTests.Query("select id from website"))
        End Using
    End Sub
End Class
