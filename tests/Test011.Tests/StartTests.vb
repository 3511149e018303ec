
' 011_test started as its users start it: MainForm shown and its Load run, the login page in WebBrowser4, and a
' login that the licence check refuses (no licence database exists here); the web stand-in is the HTTP proxy.
Public Class StartTests

    Private Shared ReadOnly App As [Assembly] = GetType(test.MainForm).Assembly

    ' A control or component of the form by its field name (WithEvents fields are properties).
    Private Shared Function Ctl(f As Form, name As String) As Object
        Return f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    Private Shared Function Field(moduleName As String, name As String) As Object
        Return App.GetType("test." & moduleName).GetField(name, BindingFlags.Public Or BindingFlags.Static).GetValue(Nothing)
    End Function

    ' The default instance (My.Forms.MainForm) that the code's modules address as MainForm.
    Private Shared Function DefaultMainForm() As Form
        Dim forms = App.GetType("test.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("MainForm").GetValue(forms), Form)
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

    ' A message box's caption and text.
    Private Shared Function DialogText(o As Form) As String
        Dim s = o.Text
        For Each fld In o.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
            If fld.FieldType Is GetType(String) AndAlso fld.Name.Contains("text") Then s &= "|" & CStr(fld.GetValue(o))
        Next
        Return s
    End Function

    ' The program's folder (Application.StartupPath) is the test runner's: the schema files and the local pages go
    ' beside it for the test and are taken away after (what was there before is put back); the settings start empty.
    Private Class Program
        Implements IDisposable
        Public ReadOnly Form As Form
        Public ReadOnly Dialogs As New List(Of String)
        Private ReadOnly web As Global.web.Server
        Private ReadOnly closer As New Timer With {.Interval = 50}
        Private ReadOnly before As New Dictionary(Of String, Byte())
        Private ReadOnly madeDirs As New List(Of String)

        Public Sub New(setup As Action)
            Dim root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
            web = Global.web.Server.Start(0, Path.Combine(root, "stubs", "web", "corpus"), Path.Combine(root, "stubs", "web", "static"))
            WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", web.Port)
            Dim here = AppDomain.CurrentDomain.BaseDirectory
            For Each name In {"db.db", "dict.db"}
                Dim dst = Path.Combine(Application.StartupPath, name)
                before(dst) = If(File.Exists(dst), File.ReadAllBytes(dst), Nothing)
                File.Delete(dst)
            Next
            If Path.GetFullPath(Application.StartupPath).TrimEnd("/"c) <> Path.GetFullPath(here).TrimEnd("/"c) Then
                Dim files = {Path.Combine(here, "db.db.sql"), Path.Combine(here, "dict.db.sql")}.Concat(
                    Directory.GetFiles(Path.Combine(here, "loginweb"), "*", SearchOption.AllDirectories)).Concat(
                    Directory.GetFiles(Path.Combine(here, "HTMLedit"), "*", SearchOption.AllDirectories))
                For Each src In files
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
            Registry.CurrentUser.DeleteSubKeyTree("Software\lormevio\Config", False)
            setup()
            ' Message boxes are modal: the timer reads and closes them.
            AddHandler closer.Tick, Sub()
                                        For Each o As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                            If o.Modal Then Dialogs.Add(DialogText(o)) : o.Close()
                                        Next
                                    End Sub
            closer.Start()
            Form = DefaultMainForm()
            Form.Show()
            Dim wb4 As Object = Ctl(Form, "WebBrowser4")
            PumpUntil(Function() wb4.Document IsNot Nothing AndAlso Ctl(Form, "msdoc") IsNot Nothing)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            closer.Stop()
            Form.Dispose()
            web.Stop()
            CType(Field("BaseFun", "myConn"), Object).Close()
            For Each kv In before
                If kv.Value Is Nothing Then File.Delete(kv.Key) Else File.WriteAllBytes(kv.Key, kv.Value)
            Next
            For Each d In madeDirs.OrderByDescending(Function(x) x.Length)
                Directory.Delete(d, True)
            Next
        End Sub
    End Class

    <Fact>
    Public Sub MainFormStartsAndRefusesLogin()
        Using p As New Program(Sub()
                                   Exec("insert into kws (kws1,kws2,stat) values ('美丽','漂亮',1)")
                                   Exec("insert into kws (kws1,kws2,stat) values ('快速','迅速',0)")
                                   Exec("insert into mykws (kws1,kws2,class) values ('文章','文档','默认词库')")
                               End Sub)
            Dim f = p.Form
            ' Load ran: settings and registry read, the local database as the default connection, the synonym strings
            ' (the gentle mode takes the common words and the user's own, the strong mode all), the free edition with
            ' its six tabs, and the login page filled in.
            Assert.Equal("1.2", CStr(Field("BaseFun", "ver")))
            Assert.Equal("10", CStr(Field("BaseFun", "setting_trytime")))
            Assert.Same(Field("BaseFun", "myConn"), Field("DbFun", "dbconn"))
            Assert.Equal("美丽#漂亮|文章#文档|", CStr(Field("BaseFun", "easystr")))
            Assert.Equal("美丽#漂亮|快速#迅速|文章#文档|", CStr(Field("BaseFun", "hardstr")))
            Assert.Equal("免费版", Ctl(f, "lblver").Text)
            Assert.Equal(6, Ctl(f, "TabControl1").TabPages.Count)
            Dim doc As Object = Ctl(f, "WebBrowser4").Document
            Assert.Equal(CStr(Field("BaseFun", "chkloginUrl")), doc.All("gotocheck").GetAttribute("value"))
            Assert.Empty(p.Dialogs)

            ' A login is refused by the licence check, and the free edition stays.
            doc.All("username").SetAttribute("value", "someone")
            doc.All("userpass").SetAttribute("value", "secret")
            doc.GetElementById("login").InvokeMember("click")
            PumpUntil(Function() p.Dialogs.Count > 0)
            Assert.Contains(p.Dialogs, Function(m) m.Contains("用户名或密码错误"))
            Assert.Equal("免费版", Ctl(f, "lblver").Text)
            Assert.False(Ctl(f, "GroupBox32").Visible)
            Assert.False(Ctl(f, "在线升级").Visible)
        End Using
    End Sub

End Class
