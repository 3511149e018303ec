
' The start is tried first (StartFirst, below).
<Assembly: TestCollectionOrderer("SeoBuilder.Tests.StartFirst", "SeoBuilder.Tests")>

' 003_SeoBuilder started as its users start it: the main form (My.Forms.Form1, the instance the code's modules
' address) shown and its Load run on a working db.db, with the web stand-in as the HTTP proxy; then a login on
' the login page, which the licence check refuses.
Public Class StartTests

    Private Shared ReadOnly App As [Assembly] = GetType(SeoBuilder.Form1).Assembly

    Private Shared Function BaseFun(name As String) As Object
        Return Field(App, "SeoBuilder.BaseFun", name)
    End Function

    ' The schema and the local pages are put beside the runner for the test, db.db is made afresh, the settings
    ' start empty.
    Private Class Program
        Inherits StartedProgram
        Public Sub New(setup As Action)
            MyBase.New(App, "SeoBuilder.My.MyProject", "Form1", "SeoBuilder.BaseFun", "Software\SeoBuilder", {"db.db.sql", "loginweb"}, {"db.db"}, setup,
                       Function(f) CBool(f.GetType().GetField("isload", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)) _
                           AndAlso BaseFun("remotever") IsNot Nothing AndAlso Ctl(f, "msdoc") IsNot Nothing)
        End Sub
    End Class

    <Fact>
    Public Sub Form1ShowsItsScreenAndLoadFillsItFromTheDatabase()
        Using p As New Program(Sub()
                                   Exec(App, "insert into siteclass (title,parentid,classlevel) values ('博客',1,1)")
                                   Exec(App, "insert into website (url,title,classid,pclassid) values ('www.example.com','例子',1,1)")
                                   Exec(App, "insert into website (url,title,classid,pclassid) values ('blog.example.org','博客',3,1)")
                               End Sub)
            Dim f = p.Form
            ' The screen: the four pages, the site page's six, the eight tools, the two checks.
            Assert.Equal({"软件桌面", "网站监控", "站长工具", "网站体检"}, CType(Ctl(f, "TabControl1"), TabControl).TabPages.Cast(Of TabPage)().Select(Function(t) t.Text))
            Assert.Equal(6, CType(Ctl(f, "TabControl19"), TabControl).TabPages.Count)
            Assert.Equal(8, CType(Ctl(f, "TabControl3"), TabControl).TabPages.Count)
            Assert.Equal(2, CType(Ctl(f, "TabControl4"), TabControl).TabPages.Count)
            ' The SEO list's columns follow the ticked boxes (ResetColumn).
            Assert.Equal({"查询网站", "百度收录", "谷歌收录", "百度反链", "谷歌反链", "PR", "Alexa"},
                         CType(Ctl(f, "ListView19"), ListView).Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text))

            ' Load: the category tree, the site lists and the settings.
            Dim tree = CType(Ctl(f, "TreeView7"), TreeView)
            Assert.Equal({"我的网站", "我关注的网站"}, tree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal("博客", tree.Nodes("1").Nodes("3").Text)
            Dim sites = {"www.example.com", "blog.example.org"}
            Assert.Equal(sites, CType(Ctl(f, "ComboBox2"), ComboBox).Items.Cast(Of Object)().Select(Function(o) CStr(o)))
            Assert.Equal(sites, CType(Ctl(f, "ComboBox3"), ComboBox).Items.Cast(Of Object)().Select(Function(o) CStr(o)))
            Assert.Equal("24小时", CType(Ctl(f, "ComboBox23"), ComboBox).Text)
            Assert.Equal(5D, CType(Ctl(f, "NumericUpDown8"), NumericUpDown).Value)
            Assert.Equal("http://www.softvendor.example", CStr(BaseFun("SoftUrl")))
            Assert.Equal("SEO建设者 V3.45", f.Text)
            Assert.Equal("3.45", CStr(Registry.CurrentUser.OpenSubKey("Software\SeoBuilder\Config").GetValue("ver")))

            ' The login page is up, and the version page said there is nothing newer.
            Dim doc As Object = Ctl(f, "WebBrowser1").Document
            Assert.NotNull(doc.All("username"))
            Assert.Equal("http://www.softvendor.example/seobuilder_user.html", CStr(doc.All("gotocheck").GetAttribute("value")))
            Assert.Equal("3.45", CStr(BaseFun("remotever")))
            Assert.Empty(p.Dialogs)

            ' Before a login every page but the first stays shut.
            Dim tabs = CType(Ctl(f, "TabControl1"), TabControl)
            Assert.False(CType(Ctl(f, "ToolStrip1"), ToolStrip).Enabled)
            tabs.SelectedIndex = 1
            Assert.Equal(0, tabs.SelectedIndex)
        End Using
    End Sub

    ' A login through the page: the SQL Server check (no licence database here) and the web check (the vendor
    ' endpoint answers the refusal, no) both refuse it, and the free, locked state stays.
    <Theory>
    <InlineData(False, "无法连接服务器")>
    <InlineData(True, "用户名或密码错误，无法登录使用软件！")>
    Public Sub ALoginIsRefused(webLogin As Boolean, message As String)
        Using p As New Program(Sub()
                               End Sub)
            Dim f = p.Form
            Dim doc As Object = Ctl(f, "WebBrowser1").Document
            doc.All("username").SetAttribute("value", "someone")
            doc.All("userpass").SetAttribute("value", "secret")
            If webLogin Then doc.All("htmllogin").SetAttribute("checked", "checked")
            doc.All("login").InvokeMember("click")
            PumpUntil(Function() p.Dialogs.Count > 0)

            Assert.Single(p.Dialogs)
            Assert.Contains(message, p.Dialogs(0))
            Assert.False(CType(Ctl(f, "ToolStrip1"), ToolStrip).Enabled)
            Assert.Equal("免费版", CType(Ctl(f, "lblver"), Label).Text)
            Assert.False(CType(Ctl(f, "GroupBox12"), GroupBox).Visible)
            Assert.Equal("", CStr(Registry.CurrentUser.OpenSubKey("Software\SeoBuilder\Config").GetValue("setting_user")))
            Dim tabs = CType(Ctl(f, "TabControl1"), TabControl)
            tabs.SelectedIndex = 3
            Assert.Equal(0, tabs.SelectedIndex)
        End Using
    End Sub

End Class

' The start is tried first, in a process where no earlier test's workers still run (Mono leaves aborted threads
' running, and their requests read the configuration while Load reads the program's settings).
Public Class StartFirst
    Implements ITestCollectionOrderer
    Public Function OrderTestCollections(collections As IEnumerable(Of Abstractions.ITestCollection)) As IEnumerable(Of Abstractions.ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return collections.OrderBy(Function(c) If(c.DisplayName.EndsWith(".StartTests"), 0, 1))
    End Function
End Class
