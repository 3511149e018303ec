
' 003_SeoBuilder started as its users start it: the main form (My.Forms.Form1, the instance the code's modules
' address) shown and its Load run on a working db.db, with the web stand-in as the HTTP proxy; then a login on
' the login page, which the licence check refuses.
Public Class StartTests

    Private Shared ReadOnly App As [Assembly] = GetType(SeoBuilder.Form1).Assembly

    ' A control or component of the form by its field name (WithEvents fields are properties).
    Private Shared Function Ctl(f As Form, name As String) As Object
        Return f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    Private Shared Function BaseFun(name As String) As Object
        Return App.GetType("SeoBuilder.BaseFun").GetField(name, BindingFlags.Public Or BindingFlags.Static).GetValue(Nothing)
    End Function

    Private Shared Function DefaultForm1() As Form
        Dim forms = App.GetType("SeoBuilder.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("Form1").GetValue(forms), Form)
    End Function

    Private Shared Sub PumpUntil(done As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim until = DateTime.Now.AddSeconds(seconds)
        While Not done() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ' Runs a statement on db.db through the program's own Jet driver.
    Private Shared Sub Exec(sql As String)
        Dim conn As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbConnection"), "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & Application.StartupPath & "\db.db")
        conn.Open()
        Dim cmd As Object = Activator.CreateInstance(App.GetType("System.Data.OleDb.OleDbCommand"), sql, conn)
        cmd.ExecuteNonQuery()
        conn.Close()
    End Sub

    ' The program's folder (Application.StartupPath) is the test runner's: the schema and the local pages are put
    ' beside it for the test and taken away after; db.db is made afresh, the settings start empty.
    Private Class Program
        Implements IDisposable
        Public ReadOnly Form As Form
        Public ReadOnly Dialogs As New List(Of String)
        Private ReadOnly web As Global.web.Server
        Private ReadOnly closer As New Timer With {.Interval = 50}
        ' Files put into the program's folder, with what was there before (Nothing: no file).
        Private ReadOnly before As New Dictionary(Of String, Byte())
        Private ReadOnly madeDirs As New List(Of String)

        Public Sub New(setup As Action)
            Dim root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
            web = Global.web.Server.Start(0, Path.Combine(root, "stubs", "web", "corpus"), Path.Combine(root, "stubs", "web", "static"))
            WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", web.Port)
            Dim here = AppDomain.CurrentDomain.BaseDirectory
            If Path.GetFullPath(Application.StartupPath).TrimEnd("/"c) <> Path.GetFullPath(here).TrimEnd("/"c) Then
                For Each src In {Path.Combine(here, "db.db.sql")}.Concat(Directory.GetFiles(Path.Combine(here, "loginweb"), "*", SearchOption.AllDirectories))
                    Dim dst = Path.Combine(Application.StartupPath, src.Substring(here.Length).TrimStart("/"c, "\"c))
                    before(dst) = If(File.Exists(dst), File.ReadAllBytes(dst), Nothing)
                    Dim d = Path.GetDirectoryName(dst)
                    While Not Directory.Exists(d)
                        madeDirs.Add(d)
                        d = Path.GetDirectoryName(d)
                    End While
                    Directory.CreateDirectory(Path.GetDirectoryName(dst))
                    File.Copy(src, dst, True)
                Next
            End If
            File.Delete(Path.Combine(Application.StartupPath, "db.db"))
            Registry.CurrentUser.DeleteSubKeyTree("Software\SeoBuilder", False)
            setup()
            ' Message boxes are modal: the timer reads and closes them.
            AddHandler closer.Tick, Sub()
                                        For Each o As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                            If o.Modal Then Dialogs.Add(DialogText(o)) : o.Close()
                                        Next
                                    End Sub
            closer.Start()
            Form = DefaultForm1()
            Form.Show()
            PumpUntil(Function() CBool(Form.GetType().GetField("isload", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form)) _
                          AndAlso BaseFun("remotever") IsNot Nothing AndAlso Ctl(Form, "msdoc") IsNot Nothing)
        End Sub

        ' A message box's caption and text.
        Private Shared Function DialogText(o As Form) As String
            Dim s = o.Text
            For Each fld In o.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                If fld.FieldType Is GetType(String) AndAlso fld.Name.Contains("text") Then s &= "|" & CStr(fld.GetValue(o))
            Next
            Return s
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            closer.Stop()
            Form.Dispose()
            web.Stop()
            CType(BaseFun("myConn"), Object).Close()
            File.Delete(Path.Combine(Application.StartupPath, "db.db"))
            For Each kv In before
                If kv.Value Is Nothing Then File.Delete(kv.Key) Else File.WriteAllBytes(kv.Key, kv.Value)
            Next
            For Each d In madeDirs.OrderByDescending(Function(x) x.Length)
                Directory.Delete(d)
            Next
        End Sub
    End Class

    <Fact>
    Public Sub Form1ShowsItsScreenAndLoadFillsItFromTheDatabase()
        Using p As New Program(Sub()
                                   Exec("insert into siteclass (title,parentid,classlevel) values ('博客',1,1)")
                                   Exec("insert into website (url,title,classid,pclassid) values ('www.example.com','例子',1,1)")
                                   Exec("insert into website (url,title,classid,pclassid) values ('blog.example.org','博客',3,1)")
                               End Sub)
            Dim f = p.Form
            ' The screen: the four pages, the site page's six, the eight tools, the two checks.
            Assert.Equal({"软件桌面", "网站监控", "站长工具", "网站体检"}, CType(Ctl(f, "TabControl1"), TabControl).TabPages.Cast(Of TabPage)().Select(Function(t) t.Text))
            Assert.Equal(6, CType(Ctl(f, "TabControl19"), TabControl).TabPages.Count)
            Assert.Equal(8, CType(Ctl(f, "TabControl3"), TabControl).TabPages.Count)
            Assert.Equal(2, CType(Ctl(f, "TabControl4"), TabControl).TabPages.Count)
            ' The SEO list's columns follow the ticked boxes (RestColumn).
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
    ' endpoint answers nothing the code accepts) both refuse it, and the free, locked state stays.
    <Theory>
    <InlineData(False, "无法连接服务器")>
    <InlineData(True, "(404)")>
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
