
' 011_test started as its users start it: MainForm shown and its Load run, the login page in WebBrowser4, and a
' login that the licence check refuses (no licence database exists here); the web stand-in is the HTTP proxy.
<Collection("MainForm")>
Public Class StartTests

    Private Shared ReadOnly App As [Assembly] = GetType(test.MainForm).Assembly

    Private Shared Function Field(moduleName As String, name As String) As Object
        Return ProgramHarness.Field(App, "test." & moduleName, name)
    End Function

    ' The schema files and the local pages go beside the runner for the test, db.db and dict.db are made afresh
    ' (what was there before is put back); the settings start empty.
    Private Class Program
        Inherits StartedProgram
        Public Sub New(setup As Action)
            MyBase.New(App, "test.My.MyProject", "MainForm", "test.BaseFun", "Software\lormevio\Config",
                       {"db.db.sql", "dict.db.sql", "loginweb", "HTMLedit"}, {"db.db", "dict.db"}, setup,
                       Function(f) Ctl(f, "WebBrowser4").Document IsNot Nothing AndAlso Ctl(f, "msdoc") IsNot Nothing)
        End Sub
    End Class

    <Fact>
    Public Sub MainFormStartsAndRefusesLogin()
        Using p As New Program(Sub()
                                   Exec(App, "insert into kws (kws1,kws2,stat) values ('美丽','漂亮',1)")
                                   Exec(App, "insert into kws (kws1,kws2,stat) values ('快速','迅速',0)")
                                   Exec(App, "insert into mykws (kws1,kws2,class) values ('文章','文档','默认词库')")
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
