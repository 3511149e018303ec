
' The browser pages of 003_SeoBuilder as a user meets them: the login page's shown boxes typed into and its button
' pressed, and the encoders of the tools page, whose Form1 buttons run js.htm's script in WebBrowser3.
Public Class PageTests

    Private Shared ReadOnly App As [Assembly] = GetType(SeoBuilder.Form1).Assembly

    Private Class Program
        Inherits StartedProgram
        Public Sub New()
            MyBase.New(App, "SeoBuilder.My.MyProject", "Form1", "SeoBuilder.BaseFun", "Software\SeoBuilder", {"db.db.sql", "loginweb"}, {"db.db"}, Sub() Return,
                       Function(f) CBool(f.GetType().GetField("isload", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)) _
                           AndAlso Field(App, "SeoBuilder.BaseFun", "remotever") IsNot Nothing AndAlso Ctl(f, "msdoc") IsNot Nothing _
                           AndAlso Ctl(f, "WebBrowser3").Document IsNot Nothing)
        End Sub
    End Class

    ' The controls a browser shows for its page, in page order.
    Private Shared Function Shown(Of T As Control)(browser As Control) As List(Of T)
        Return browser.Controls.Cast(Of Control)().SelectMany(Function(v) v.Controls.OfType(Of T)()).ToList()
    End Function

    <Fact>
    Public Sub ANameAndPasswordTypedOnTheLoginPageAreRefused()
        Using p As New Program()
            Dim browser = CType(Ctl(p.Form, "WebBrowser1"), Control)
            Dim boxes = Shown(Of TextBox)(browser)
            Assert.Equal(2, boxes.Count)
            Assert.Equal("*"c, boxes(1).PasswordChar)
            Assert.Equal(3, Shown(Of CheckBox)(browser).Count)
            boxes(0).Text = "someone"
            boxes(1).Text = "secret"
            Shown(Of Button)(browser).Single(Function(b) b.Text = "登录").PerformClick()
            PumpUntil(Function() p.Dialogs.Count > 0)

            Assert.Equal("someone", CStr(Ctl(p.Form, "WebBrowser1").Document.All("username").GetAttribute("value")))
            Assert.Single(p.Dialogs)
            Assert.Contains("无法连接服务器", p.Dialogs(0))
            Assert.False(CType(Ctl(p.Form, "ToolStrip1"), ToolStrip).Enabled)
            Assert.Equal("免费版", CType(Ctl(p.Form, "lblver"), Label).Text)
        End Using
    End Sub

    ' Each family converts TextBox5 into TextBox6 with its first button, and the second turns that back.
    <Theory>
    <InlineData("Button27", "Button39", "中 a&", "%u4E2D%20a%26")>
    <InlineData("Button28", "Button40", "中 a&", "%E4%B8%AD%20a%26")>
    <InlineData("Button29", "Button41", "<p class=""a"">中</p>", "document.write(""<p class=\""a\"">中</p>"");")>
    <InlineData("Button30", "Button42", "<b>""中""&</b>", "&lt;b&gt;&quot;中&quot;&amp;&lt;/b&gt;")>
    <InlineData("Button32", "Button43", "中文", "5Lit5paH")>
    <InlineData("Button33", "Button44", "<b>粗</b><a href=""http://x.cn/"">链</a>", "[b]粗[/b][url=http://x.cn/]链[/url]")>
    <InlineData("Button23", "Button35", "中a", "\47055\141")>
    <InlineData("Button24", "Button37", "中a", "&#20013;&#97;")>
    <InlineData("Button26", "Button38", "中a", "\u4e2d\x61")>
    Public Sub AnEncoderConvertsTheTextAndBack(encode As String, decode As String, text As String, encoded As String)
        Using p As New Program()
            Dim f = p.Form
            ' Past the licence: the state checkhtmlogin sets on success; then the encoder page of the tools.
            CType(Ctl(f, "ToolStrip1"), ToolStrip).Enabled = True
            CType(Ctl(f, "GroupBox12"), GroupBox).Visible = True
            CType(Ctl(f, "lblver"), Label).Text = "正式版"
            CType(Ctl(f, "TabControl1"), TabControl).SelectedIndex = 2
            Dim tools = CType(Ctl(f, "TabControl3"), TabControl)
            tools.SelectedTab = CType(Ctl(f, "TabPage14"), TabPage)
            Dim input = CType(Ctl(f, "TextBox5"), TextBox), output = CType(Ctl(f, "TextBox6"), TextBox)

            input.Text = text
            CType(Ctl(f, encode), Button).PerformClick()
            Assert.Equal(encoded, output.Text)
            input.Text = output.Text
            output.Text = ""
            CType(Ctl(f, decode), Button).PerformClick()
            Assert.Equal(text, output.Text)
        End Using
    End Sub

End Class
