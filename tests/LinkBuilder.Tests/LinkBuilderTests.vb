
' 005_LinkBuilder's start: Form1 is shown as the program shows it, with the web stand-in as the proxy
' (its static folder serves the version page) and db.db made afresh from the shipped schema.
<Collection("LinkBuilder")>
Public Class LinkBuilderTests

    ' The files the program reads beside itself; in a test its folder is the test runner's, so what
    ' was there is put back afterwards.
    Private Shared Files As RunnerFiles

    ' Starts the web stand-in and shows Form1 once its login and version pages have loaded; db.db
    ' is made afresh from the shipped schema.
    Private Shared Function StartForm(ByRef srv As web.Server) As Form
        Files = New RunnerFiles()
        Files.Put("db.db.sql", Path.Combine("loginweb", "login.html"))
        Files.Clear("db.db")
        srv = StartWeb()
        Dim f As Form = New LinkBuilder.Form1()
        f.Show()
        Dim wb1 As Object = Find(Of Control)(f, "WebBrowser1"), wb2 As Object = Find(Of Control)(f, "WebBrowser2")
        PumpUntil(Function() wb1.Document IsNot Nothing AndAlso wb2.Document IsNot Nothing AndAlso
                             wb1.Document.All("gotocheck").GetAttribute("value") <> "")
        Return f
    End Function

    Private Shared Sub StopForm(ByVal f As Form, ByVal srv As web.Server)
        DisposeForm(f)
        srv.Stop()
        Files.Restore()
    End Sub

    ' Form1_Load: the tabs, the category tree from db.db, the resource categories, the login page
    ' filled by WebBrowser1_DocumentCompleted; the licence keeps the tools locked.
    <Fact>
    Public Sub LoadFillsTreeResourcesAndLoginPage()
        Dim srv As web.Server = Nothing
        Dim f = StartForm(srv)
        Try
            Dim tabs = Find(Of TabControl)(f, "TabControl1")
            Assert.Equal({"软件桌面", "网站管理", "链接工具", "外链拓展"}, tabs.TabPages.Cast(Of TabPage).Select(Function(p) p.Text.Trim()).ToArray())
            Assert.Equal({"我的网站", "我关注的网站"}, Find(Of TreeView)(f, "TreeView7").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
            Dim lv6 = Find(Of ListView)(f, "ListView6")
            Assert.Equal(9, lv6.Items.Count)
            Assert.Equal("博客托管网站|中文|202", String.Join("|", lv6.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
            Dim doc As Object = CType(Find(Of Control)(f, "WebBrowser1"), Object).Document
            Assert.Equal("http://www.vendor.example/linkbuilder_user.html", doc.All("gotocheck").GetAttribute("value"))
            Assert.False(Find(Of ToolStrip)(f, "ToolStrip1").Enabled)
            tabs.SelectedIndex = 2
            Assert.Equal(0, tabs.SelectedIndex)
        Finally
            StopForm(f, srv)
        End Try
    End Sub

    ' A login on the login page goes to checksqllogin, which finds no licence database and
    ' refuses it; the user, edition and toolbar stay as they were.
    <Fact>
    Public Sub LoginIsRefused()
        Dim srv As web.Server = Nothing
        Dim f = StartForm(srv)
        Try
            Dim doc As Object = CType(Find(Of Control)(f, "WebBrowser1"), Object).Document
            doc.All("username").SetAttribute("value", "someone")
            doc.All("userpass").SetAttribute("value", "secret")
            Dim said = AnswerBox(f, Sub() doc.All("login").InvokeMember("click"),
                                 Function(box) CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            Assert.Equal("用户名或密码错误，无法登录使用软件！", said)
            Assert.Equal("-", Find(Of Label)(f, "lbluser").Text)
            Assert.Equal("免费版", Find(Of Label)(f, "lblver").Text)
            Assert.False(Find(Of ToolStrip)(f, "ToolStrip1").Enabled)
        Finally
            StopForm(f, srv)
        End Try
    End Sub

    ' A version page newer than the program gives the prompt at start; its Yes starts 在线升级.exe from the
    ' program's folder and ends the program (End, which would end the test runner too). So the program runs as its
    ' own process, as the start command runs it, with the web stand-in as its proxy, and Yes is clicked on the
    ' screen (xdotool).
    <Fact>
    Public Sub NewerVersionPromptYesStartsUpdater()
        Dim page = Here(Path.Combine("newver", "update.example", "linkbuilder", "ver.htm"))
        Directory.CreateDirectory(Path.GetDirectoryName(page))
        File.WriteAllText(page, "<input id=""prever"" value=""""><input id=""ver"" value=""9.9"">")
        Dim hadDb = File.Exists(Here("db.db")), srv = StartWeb(Here("newver")), updater As Process = Nothing
        Dim start As New ProcessStartInfo("mono", "外链建设者.exe") With {.WorkingDirectory = Here(""), .UseShellExecute = False}
        start.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & srv.Port
        Dim program = Process.Start(start)
        Try
            Process.Start("xdotool", "search --sync --name ^Yes$ mousemove --window %1 5 5 click 1").WaitForExit(60000)
            Assert.True(program.WaitForExit(20000), "the program ran on")
            Dim exe = Path.GetDirectoryName(Here("外链建设者.exe")) & "\在线升级.exe"
            PumpUntil(Function()
                          updater = Process.GetProcesses().FirstOrDefault(Function(x) File.Exists("/proc/" & x.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & x.Id & "/cmdline").Contains(exe))
                          Return updater IsNot Nothing
                      End Function, 10)
            Assert.NotNull(updater)
        Finally
            If Not program.HasExited Then program.Kill()
            If updater IsNot Nothing Then updater.Kill()
            srv.Stop()
            Directory.Delete(Here("newver"), True)
            If Not hadDb Then File.Delete(Here("db.db"))
        End Try
    End Sub
End Class
