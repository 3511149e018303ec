Imports System.Windows
Imports System.Xml.XPath
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the background thread that runs SetHardCode. Both paid login paths start it after the
    ''' form is updated, and SetHardCode reaches it again through this field at its end.
    ''' </summary>
    Dim setcode As Thread

    Friend WithEvents AutoUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 文件FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents status2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' SetHardCode reads the user name for its database update from this label's text, so it must
    ''' be set before that thread starts, as both login methods do.
    ''' </summary>
    Friend WithEvents lbluser As System.Windows.Forms.Label
    Friend WithEvents lblexp As System.Windows.Forms.Label
    ''' <summary>
    ''' The edition text held here decides which menus the user page shows and whether the HTML and
    ''' Excel exports are refused.
    ''' </summary>
    Friend WithEvents lblver As System.Windows.Forms.Label

#Region "登陆类"
    ''' <summary>
    ''' Two independent URL tests pick the work. A page loaded from the program's start folder is
    ''' the login page: it is prefilled from the saved settings and may log in at once. A page whose
    ''' URL contains "seobuilder_" is the user page, filled from the BaseFun values that a login
    ''' set. On Error Resume Next skips any element the page lacks, and the remaining lines still
    ''' run.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        On Error Resume Next
        ' StartupPath uses backslashes but the document URL uses forward slashes, so they are
        ' swapped before the test. A nonzero InStr position counts as a match.
        If InStr(e.Url.ToString, Application.StartupPath.Replace("\", "/")) Then
            Dim key As String = BaseFun.GetMac()
            Dim doc As HtmlDocument
            Dim edr As HtmlElement = Nothing

            doc = WebBrowser1.Document
            ' Storing the document in msdoc is what routes its clicks to msdoc_Click, which
            ' handles msdoc.Click.
            Me.msdoc = WebBrowser1.Document
            ' Saved credentials are restored only when the save setting is "save". An empty saved
            ' value leaves that field as the page has it.
            If BaseFun.setting_issave = "save" Then

                If BaseFun.setting_user <> "" Then
                    doc.All("username").SetAttribute("value", BaseFun.setting_user)
                End If
                If BaseFun.setting_pass <> "" Then
                    doc.All("userpass").SetAttribute("value", BaseFun.setting_pass)
                End If
            End If

            If BaseFun.setting_htmlogin = "htm" Then
                doc.All("htmllogin").SetAttribute("checked", "checked")
            End If
            If BaseFun.setting_autologin = "auto" Then
                doc.All("autologin").SetAttribute("checked", "checked")
            End If
            If BaseFun.setting_issave = "save" Then
                doc.All("issave").SetAttribute("checked", "checked")
            End If
            doc.All("gotocheck").SetAttribute("value", BaseFun.chkloginUrl)
            doc.All("hardcode").SetAttribute("value", BaseFun.HardCode)
            If BaseFun.SoftKey <> "" Then doc.All("agent").SetAttribute("value", BaseFun.SoftKey)
            ' Login mode "1" checks sv2 and any other value checks sv1. msdoc_Click reads this
            ' choice back from input 4 into setting_loginmode, which checksqllogin uses to pick
            ' its server.
            If BaseFun.setting_loginmode = "1" Then
                doc.GetElementById("sv2").SetAttribute("checked", "checked")
            Else
                doc.GetElementById("sv1").SetAttribute("checked", "checked")
            End If

            ' With auto login on, the saved settings are passed straight to the chosen login
            ' method. infotxt is shown before the call and DoEvents lets the page repaint, because
            ' the login blocks this thread until it returns.
            If BaseFun.setting_autologin = "auto" Then
                doc.GetElementById("infotxt").Style = "display:block"
                Application.DoEvents()

                If BaseFun.setting_htmlogin = "htm" Then
                    checkhtmlogin(BaseFun.setting_user, BaseFun.setting_pass, BaseFun.HardCode, BaseFun.setting_issave, BaseFun.setting_autologin, BaseFun.setting_htmlogin)

                Else
                    checksqllogin(BaseFun.setting_user, BaseFun.setting_pass, BaseFun.HardCode, BaseFun.setting_issave, BaseFun.setting_autologin, BaseFun.setting_htmlogin)
                End If
                msdoc.GetElementById("infotxt").Style = "display:none"

            End If

        End If
        ' This test is not an ElseIf, so a URL matching both tests runs both blocks. The login
        ' methods reach this page by navigating to an address ending in "seobuilder_user" or
        ' "seobuilder_free".
        If InStr(e.Url.ToString, "seobuilder_") Then
            Dim doc As HtmlDocument
            Dim edr As HtmlElement = Nothing

            doc = WebBrowser1.Document

            ' Every value written below was set during login by checksqllogin or checkhtmlogin. If
            ' this page loads before a login, they show whatever BaseFun held before.
            doc.GetElementById("regtime").InnerHtml = "<font color='#333333'>" + BaseFun.regdate + "</font>"
            doc.GetElementById("exptime").InnerHtml = "<font color='#333333'>" + BaseFun.expdate + "</font>"
            doc.GetElementById("logins").InnerHtml = "<font color='#333333'>" + BaseFun.todaylogins + "</font>"
            doc.GetElementById("hardcode").SetAttribute("value", BaseFun.hardcodes)
            doc.GetElementById("info_user").InnerHtml = "<font color='#333333'>" + BaseFun.setting_user + "</font>"
            ' A fixed mask replaces the password, so it is not put into the page.
            doc.GetElementById("info_pwd").InnerHtml = "<font color='#333333'>******</font>"
            doc.GetElementById("info_qq").InnerHtml = "<font color='#333333'>" + BaseFun.regqq + "</font>"
            doc.GetElementById("ver").InnerHtml = "<font color='#333333'>" + lblver.Text + "</font>"
            doc.GetElementById("version").InnerHtml = "<font color='#FF0000'>" + BaseFun.remotever + "</font>"

            ' A non-empty SoftKey adds itself as an extra path segment and as a prefix of the file
            ' name in the download link.
            If BaseFun.SoftKey <> "" Then
                doc.GetElementById("checkdown").InnerHtml = "<font color='#333333'><a href='http://update.softvendor.example/seobuilder/" & BaseFun.SoftKey & "/" & BaseFun.remotever + "/" & BaseFun.SoftKey & "seo建设者.rar' target='_blank'>[下载]</a></font>"
            Else
                doc.GetElementById("checkdown").InnerHtml = "<font color='#333333'><a href='http://update.softvendor.example/seobuilder/" & BaseFun.remotever + "/seo建设者.rar' target='_blank'>[下载]</a></font>"
            End If
            ' The extra menus depend on the edition text that the login methods wrote into lblver.
            If Me.lblver.Text = "免费版" Then
                升级正式版.Visible = True
                全选AToolStripMenuItem.Visible = True
            Else
                升级正式版.Visible = False
                全选AToolStripMenuItem.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any click in the login page reaches this handler, and the element that holds focus decides
    ''' the action. The element with id "test" logs in with fixed test credentials. The element
    ''' named "login" uses what the user typed. Inputs are read by position in the page's input
    ''' list: 0 user, 1 password, 3 hard code, 4 login mode, and 8, 9 and 10 for the save, auto and
    ''' HTML-login flags. The page's input order therefore has to stay as it is.
    ''' </summary>
    Private Sub msdoc_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles msdoc.Click
        '单击按钮的事件，其实html页面上的任意事件都可以，就这样做的，个人感觉满好用的
        If msdoc.ActiveElement Is Nothing Then Return
        Dim username, userpass, setruntime, hardcode As String
        Dim autologin, htmllogin As String
        Dim savepass As String
        If msdoc.ActiveElement.Id = "test" Then
            username = "test"
            userpass = "test"
            ' GetAttribute returns the checked state as text, which is why it is compared with
            ' "False" below.
            setruntime = msdoc.GetElementsByTagName("input").Item(4).GetAttribute("checked")
            hardcode = msdoc.GetElementsByTagName("input").Item(3).GetAttribute("value")
            Dim dl As Boolean = msdoc.GetElementsByTagName("input").Item(8).GetAttribute("checked")
            Dim zd As Boolean = msdoc.GetElementsByTagName("input").Item(9).GetAttribute("checked")
            Dim js As Boolean = msdoc.GetElementsByTagName("input").Item(10).GetAttribute("checked")

            ' Unchecked gives mode "0" and anything else gives "1". The mode is stored before the
            ' login call because checksqllogin reads it to choose a server.
            If setruntime = "False" Then
                BaseFun.setting_loginmode = "0"
            Else
                BaseFun.setting_loginmode = "1"
            End If


            If dl Then
                savepass = "save"
            Else
                savepass = ""
            End If
            If zd Then
                autologin = "auto"
            Else
                autologin = ""
            End If
            If js Then
                htmllogin = "htm"
            Else
                htmllogin = ""
            End If


            ' The fixed test credentials are also written into the visible fields, so the page
            ' shows what was used.
            Me.WebBrowser1.Document.All("username").SetAttribute("value", username)
            Me.WebBrowser1.Document.All("userpass").SetAttribute("value", userpass)

            msdoc.GetElementById("infotxt").Style = "display:block"
            Application.DoEvents()
            If htmllogin = "htm" Then
                checkhtmlogin(username, userpass, hardcode, savepass, autologin, htmllogin)
            Else
                checksqllogin(username, userpass, hardcode, savepass, autologin, htmllogin)
            End If
            msdoc.GetElementById("infotxt").Style = "display:none"

        End If

        ' This is a separate test from the "test" branch above, not an ElseIf.
        If msdoc.ActiveElement.Name = "login" Then

            Me.status1.Text = "登陆中..."
            username = msdoc.GetElementsByTagName("input").Item(0).GetAttribute("value")
            userpass = msdoc.GetElementsByTagName("input").Item(1).GetAttribute("value")
            hardcode = msdoc.GetElementsByTagName("input").Item(3).GetAttribute("value")
            setruntime = msdoc.GetElementsByTagName("input").Item(4).GetAttribute("checked")
            If setruntime = "False" Then
                BaseFun.setting_loginmode = "0"
            Else
                BaseFun.setting_loginmode = "1"
            End If
            Dim sv As Boolean = msdoc.GetElementsByTagName("input").Item(8).GetAttribute("checked")
            Dim dl As Boolean = msdoc.GetElementsByTagName("input").Item(9).GetAttribute("checked")
            Dim js As Boolean = msdoc.GetElementsByTagName("input").Item(10).GetAttribute("checked")
            If sv Then
                savepass = "save"
            Else
                savepass = ""
            End If
            If dl Then
                autologin = "auto"
            Else
                autologin = ""
            End If
            If js Then
                htmllogin = "htm"
            Else
                htmllogin = ""
            End If
            '执行登录语句
            If username = "" Then
                MsgBox("必须输入用户名！")
                msdoc.GetElementsByTagName("input").Item(0).Focus()
                Return
            End If
            If userpass = "" Then
                MsgBox("必须输入用户密码！")
                msdoc.GetElementsByTagName("input").Item(2).Focus()
                Return
            End If
            ' infotxt stays visible while the blocking login call runs and is hidden when it
            ' returns, whatever the outcome.
            msdoc.GetElementById("infotxt").Style = "display:block"
            Application.DoEvents()
            If htmllogin = "htm" Then
                checkhtmlogin(username, userpass, hardcode, savepass, autologin, htmllogin)
            Else
                checksqllogin(username, userpass, hardcode, savepass, autologin, htmllogin)
            End If
            msdoc.GetElementById("infotxt").Style = "display:none"
        End If
    End Sub


    ''' <summary>
    ''' Logs in through an HTTP check instead of the database. The reply text chooses the result. A
    ''' reply that IsDate accepts means paid, with that expiry. A reply longer than 10 characters is
    ''' shown as a message. "no" means wrong credentials, and "bid" means blocked for the day. Any
    ''' other short reply, an empty one included, logs in as the free edition. Only the two login
    ''' outcomes save the settings and open the user page.
    ''' </summary>
    Private Sub checkhtmlogin(ByVal u As String, ByVal p As String, ByVal m As String, ByVal issave As String, ByVal autologin As String, ByVal htmlogin As String)
        Dim result, urls, msu As String
        urls = "http://www.softvendor.example/chckusrlgin.asp?u=" + u + "&p=" + p + "&t=1&ver=" + BaseFun.ver
        result = BaseFun.GetHttpPage(urls, "gb2312", 25)
        If IsDate(result) Then

            ' The reply is turned into a Date and back into a String, so expdate ends up in the
            ' current culture's date format rather than the server's text.
            BaseFun.expdate = CType(CType(result, Date), String)
            BaseFun.setting_user = u
            BaseFun.setting_pass = p
            BaseFun.setting_issave = issave
            BaseFun.setting_autologin = autologin
            BaseFun.setting_htmlogin = htmlogin
            ' SetRegUser is called after all five settings are assigned, so it sees the new
            ' values.
            BaseFun.SetRegUser()
            GroupBox12.Visible = True

            lbluser.Text = u
            lblver.Text = "正式版"
            lblexp.Text = BaseFun.expdate
            ToolStrip1.Enabled = True
            文件FToolStripMenuItem.Visible = True
            ' The title keeps only its text before the first "_" and then appends the edition. A
            ' title "Name_免费版" becomes "Name_正式版", so repeated logins do not stack suffixes.
            Me.Text = Me.Text.Split("_")(0) & "_正式版"
            Application.DoEvents()
            If BaseFun.SoftUrl <> "" Then
                If InStr(LCase(BaseFun.SoftUrl).Replace("http://", ""), "/") = 0 Then

                    Me.WebBrowser1.Navigate(BaseFun.SoftUrl & "/?seobuilder_user")
                Else


                    Me.WebBrowser1.Navigate(BaseFun.SoftUrl & "?seobuilder_user")
                End If
            Else
                Me.WebBrowser1.Navigate(BaseFun.chkloginUrl)
            End If
            Me.status2.Text = ""
            Me.status1.Text = "就绪"
            ' The hard-code write runs on its own thread after the form is updated, so this method
            ' returns without waiting for it.
            setcode = New Thread(AddressOf SetHardCode)
            setcode.Start()

        Else

            ' The length test comes first, so only replies of 10 characters or fewer reach the
            ' "no" and "bid" checks.
            If Len(result) > 10 Then
                MsgBox(result)
            Else
                If result = "no" Then
                    Me.status1.Text = "就绪"
                    Me.status2.Text = ""
                    msu = "用户名或密码错误，无法登录使用软件！"
                    MsgBox(msu, MsgBoxStyle.Information, "提示")
                Else
                    If result = "bid" Then
                        msu = "对不起，您的账户当天累积登录软件的次数超过了限制，暂时被屏蔽！"
                        MsgBox(msu, MsgBoxStyle.Information, "提示")
                    Else
                        ' The free path saves the settings like the paid one but starts no
                        ' SetHardCode thread. The expiry label shows whatever BaseFun.expdate
                        ' already held.
                        BaseFun.setting_user = u
                        BaseFun.setting_pass = p
                        BaseFun.setting_issave = issave
                        BaseFun.setting_autologin = autologin
                        BaseFun.setting_htmlogin = htmlogin

                        BaseFun.SetRegUser()
                        GroupBox12.Visible = True

                        lbluser.Text = u
                        lblver.Text = "免费版"
                        Me.Text = Me.Text.Split("_")(0) & "_免费版"
                        ToolStrip1.Enabled = True
                        lblexp.Text = BaseFun.expdate
                        文件FToolStripMenuItem.Visible = True


                        Application.DoEvents()
                        If BaseFun.SoftUrl <> "" Then
                            If InStr(LCase(BaseFun.SoftUrl).Replace("http://", ""), "/") = 0 Then

                                Me.WebBrowser1.Navigate(BaseFun.SoftUrl & "/?seobuilder_user")
                            Else


                                Me.WebBrowser1.Navigate(BaseFun.SoftUrl & "?seobuilder_user")
                            End If
                        Else
                            ' With no SoftUrl, the free path opens chkloginUrl with "?free" added.
                            Me.WebBrowser1.Navigate(BaseFun.chkloginUrl + "?free")
                        End If

                        Me.status2.Text = ""
                        Me.status1.Text = "就绪"
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Logs in by querying a database directly. Mode "1" connects to the SqlServer address and
    ''' database tmpkws, and any other mode uses a fixed host. The first query checks the
    ''' credentials in softusers. The second looks for a softuser row with softtype 1 and Isdel
    ''' &gt;= 0: a row means the paid edition, with expiry and daily-login limits, and no row means
    ''' the free edition. On Error Resume Next suppresses failures, so errors are detected through
    ''' Err.Description.
    ''' </summary>
    Public Sub checksqllogin(ByVal u As String, ByVal p As String, ByVal m As String, ByVal issave As String, ByVal autologin As String, ByVal htmlogin As String)
        On Error Resume Next
        Dim msu As String = ""
        Dim sql As String
        Dim dateyz As String
        Dim mcmd As System.Data.SqlClient.SqlCommand
        Dim mContact As System.Data.SqlClient.SqlConnection
        If BaseFun.setting_loginmode = "1" Then
            mContact = New System.Data.SqlClient.SqlConnection("Server=" & SqlServer & ";User ID=seo;Password=YOUR_DB_PASSWORD;Database=tmpkws")
            status2.Text = "正在登陆二号服务器...请稍后"
        Else
            mContact = New System.Data.SqlClient.SqlConnection("Server=www.softvendor.example,13154;User ID=seo;Password=YOUR_DB_PASSWORD;Database=dalrenix")

            status2.Text = "正在登陆一号服务器...请稍后"
        End If
        ' DoEvents lets the status text paint before Open blocks.
        My.Application.DoEvents()

        mContact.Open()
        mcmd = New System.Data.SqlClient.SqlCommand
        ' One command object carries these parameters and is reused for both selects and the
        ' update, so they are added only once.
        mcmd.Parameters.AddWithValue("@u", u)
        mcmd.Parameters.AddWithValue("@p", p)
        Dim mdr As System.Data.SqlClient.SqlDataReader

        Dim uid, tmppoint, tmptype, lgns As Integer
        Dim tmplog As String

        sql = "select * from softusers where username=@u and userpass=@p"

        mcmd.Connection = mContact
        mcmd.CommandText = sql
        mdr = mcmd.ExecuteReader()
        ' A non-empty Err.Description means the Open or this ExecuteReader failed. Errors at
        ' either step land here.
        If Err.Description <> "" Then
            ' The first failure flips the mode and calls this method again, so the other server is
            ' tried. This call then exits, leaving the rest of the work to the inner call.
            ' TryLoginTime is only ever incremented here, so within this file the switch happens
            ' at most once.
            If BaseFun.TryLoginTime = 0 Then
                BaseFun.TryLoginTime = BaseFun.TryLoginTime + 1
                If BaseFun.setting_loginmode = "1" Then
                    BaseFun.setting_loginmode = "0"
                Else
                    BaseFun.setting_loginmode = "1"
                End If
                checksqllogin(u, p, m, issave, autologin, htmlogin)
                Exit Sub
            End If
            Dim msgs As String
            msgs = "无法连接服务器，有可能是本地网络故障或服务器故障，请联系软件客服解决！"
            Me.status2.Text = "登陆远程服务器失败。"
            status1.Text = "就绪"
            MsgBox(msgs, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        mdr.Read()
        ' HasRows is compared with 0, so False means no matching credentials and the login ends
        ' here.
        If mdr.HasRows = 0 Then
            Me.status1.Text = "就绪"
            Me.status2.Text = ""

            msu = "用户名或密码错误，无法登录使用软件！"
            MsgBox(msu, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        My.Application.DoEvents()

        ' The first reader must be closed before the same connection can run the next reader.
        mdr.Close()
        sql = "select * from softuser where username=@u and userpass=@p and  softtype =1 " & " and Isdel>=0 "

        mcmd.Connection = mContact
        mcmd.CommandText = sql
        mdr = mcmd.ExecuteReader()
        If mdr.HasRows Then
            Me.status2.Text = "登陆成功...正在获取用户数据"
            mdr.Read()
            uid = CInt(mdr("id"))
            ' A null expiry falls back to a fixed date already in the past, so the expiry check
            ' below refuses the login.
            If IsDBNull(mdr("expdate")) Then
                BaseFun.expdate = "2008-12-12"
            Else
                BaseFun.expdate = mdr("expdate")
            End If
            tmppoint = mdr("posnum")
            If IsNumeric(tmppoint) = False Then
                tmppoint = 3
            End If
            ' The daily counter is reset to 0 when the stored day is null or differs from today.
            ' The comparison is between the column value and Date.Today as text, so it depends on
            ' both using the same date format.
            BaseFun.maxyun = IIf(IsDBNull(mdr("todayyun")), 0, mdr("todayyun"))
            If Not IsDBNull(mdr("today")) Then
                If mdr("today") <> (Date.Today).ToString Then
                    BaseFun.maxyun = 0
                End If
            Else
                BaseFun.maxyun = 0
            End If


            tmptype = CInt(mdr("softtype"))

            BaseFun.regqq = mdr("qq")
            ' Any text from "-星期" onward is cut off so the remainder can be parsed as a date.
            BaseFun.expdate = Split(BaseFun.expdate, "-星期")(0)
            ' A positive day difference means the expiry date is before today. Expiring yesterday
            ' gives 1 and is refused; expiring today gives 0 and still logs in.
            If DateDiff("d", BaseFun.expdate, Now()) > 0 Then
                msu = "对不起，您的软件已经到期，到期时间：" & BaseFun.expdate & "，请续费后使用！"
                MsgBox(msu, MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            dateyz = mdr("today")
            BaseFun.regdate = CStr(mdr("adddate"))
            ' No stored day starts the count at 1. A stored day other than today resets it to 0.
            ' On the same day, 30 or more refuses the login, and 20 or more warns before
            ' incrementing. A stored 19 becomes 20 with no warning; the next login reads 20, warns
            ' and writes 21. A stored 29 warns and writes 30, and the login after that is refused.
            If IsDBNull(dateyz) Or (dateyz = "") Then
                BaseFun.todaylogins = CStr(1)
            Else

                If DateDiff("d", dateyz, DateTime.Today) <> 0 Then

                    tmplog = ""
                    BaseFun.todaylogins = CStr(0)
                Else


                    BaseFun.todaylogins = mdr("todaylogins")
                    If BaseFun.todaylogins >= 30 Then

                        msu = "对不起，您的账户当天累积登录软件的次数超过了限制，暂时被屏蔽！"

                        MsgBox(msu, MsgBoxStyle.Information, "提示")

                        Exit Sub
                    ElseIf BaseFun.todaylogins >= 20 Then
                        msu = "对不起，您的账户当天累积登录软件的次数超过了20次，达到30次将被屏蔽，请不要频繁登录软件！"

                        MsgBox(msu, MsgBoxStyle.Information, "提示")
                        BaseFun.todaylogins = CType(BaseFun.todaylogins, Double) + 1
                    Else
                        BaseFun.todaylogins = CType(BaseFun.todaylogins, Double) + 1
                    End If
                End If
            End If
            lgns = mdr("logins")
            lgns = lgns + 1
            ' Clearing Err here makes the check below reflect only the update and the steps after
            ' it.
            Err.Clear()


            ' The update stores the new total, the hard code through @hc, the login time, the
            ' daily count, today's date and the program version for this user's id. @hc is added
            ' just before the update runs.
            sql = "update softuser set logins = " + CStr(lgns) + ",checkcode = @hc,lastlogin = '" & CType(Now(), String) & "',todaylogins = " & BaseFun.todaylogins & ",today = '" & CType(Date.Today, String) & "',lastver = '" + BaseFun.ver + "' where id = " + CStr(uid)
            mdr.Close()

            If mContact.State = Data.ConnectionState.Closed Then
                mContact.Open()
            End If

            mcmd.CommandText = sql
            mcmd.Parameters.AddWithValue("@hc", BaseFun.HardCode)
            mcmd.ExecuteNonQuery()
            ' The hard code is recorded for the current mode first and cleared below if the update
            ' raised an error, so the field holds the code only after a successful write.
            If BaseFun.setting_loginmode = "1" Then
                BaseFun.ServerCode1 = BaseFun.HardCode
            Else
                BaseFun.ServerCode0 = BaseFun.HardCode
            End If

            If Err.Description <> "" Then

                If BaseFun.setting_loginmode = "1" Then
                    BaseFun.ServerCode1 = ""
                Else
                    BaseFun.ServerCode0 = ""

                End If


            End If


            mcmd.Dispose()

            mContact.Close()


            BaseFun.setting_user = u
            BaseFun.setting_pass = p
            BaseFun.setting_issave = issave
            BaseFun.setting_autologin = autologin
            BaseFun.setting_htmlogin = htmlogin
            BaseFun.SetRegUser()

            ToolStrip1.Enabled = True
            TabControl1.Enabled = True
            GroupBox12.Visible = True

            lbluser.Text = u
            lblver.Text = "正式版"
            lblexp.Text = BaseFun.expdate
            Me.Text = Me.Text.Split("_")(0) & "_正式版"
            ' The file menu and auto update appear only when the title prefix matches one fixed
            ' name.
            If Me.Text.Split("_")(0) = "SEO建设者" Then
                文件FToolStripMenuItem.Visible = True
                AutoUpdate.Visible = True
            End If

            Application.DoEvents()
            ' In this branch the choice of page depends on SoftKey, not SoftUrl. An empty SoftKey
            ' opens chkloginUrl.
            If BaseFun.SoftKey <> "" Then
                If InStr(LCase(BaseFun.SoftUrl).Replace("http://", ""), "/") = 0 Then

                    Me.WebBrowser1.Navigate(BaseFun.SoftUrl & "/?seobuilder_user")
                Else


                    Me.WebBrowser1.Navigate(BaseFun.SoftUrl & "?seobuilder_user")
                End If
            Else
                Me.WebBrowser1.Navigate(BaseFun.chkloginUrl)
            End If


            Me.status2.Text = ""
            Me.status1.Text = "就绪"
            setcode = New Thread(AddressOf SetHardCode)
            setcode.Start()

        Else

            ' The free path runs no expiry check and no update. It saves the settings and shows
            ' whatever BaseFun.expdate already held.
            Me.status2.Text = "登陆成功...正在获取用户数据"


            BaseFun.setting_user = u
            BaseFun.setting_pass = p
            BaseFun.setting_issave = issave
            BaseFun.setting_autologin = autologin
            BaseFun.setting_htmlogin = htmlogin
            BaseFun.SetRegUser()

            ToolStrip1.Enabled = True
            TabControl1.Enabled = True
            GroupBox12.Visible = True

            lbluser.Text = u
            lblver.Text = "免费版"
            Me.Text = Me.Text.Split("_")(0) & "_免费版"


            lblexp.Text = BaseFun.expdate


            Me.文件FToolStripMenuItem.Visible = True
            AutoUpdate.Visible = True

            Application.DoEvents()
            If BaseFun.SoftKey <> "" Then
                If InStr(LCase(BaseFun.SoftUrl).Replace("http://", ""), "/") = 0 Then

                    ' The "seobuilder_free" query also matches the "seobuilder_" test in
                    ' DocumentCompleted, so the user page is filled the same way.
                    Me.WebBrowser1.Navigate(BaseFun.SoftUrl & "/?seobuilder_free")
                Else


                    Me.WebBrowser1.Navigate(BaseFun.SoftUrl & "?seobuilder_free")
                End If
            Else
                Me.WebBrowser1.Navigate(BaseFun.chkloginUrl + "?free")
            End If
            Me.status2.Text = ""
            Me.status1.Text = "就绪"

        End If
    End Sub
    ''' <summary>
    ''' Runs on the setcode thread and writes HardCode as checkcode for the user shown in lbluser.
    ''' Mode "0" writes to the SqlServer database and mode "1" to the fixed host, which is the
    ''' server the current mode did not log in to. The SqlServer database is paired with ServerCode1
    ''' and the fixed host with ServerCode0, the same pairing checksqllogin uses.
    ''' </summary>
    Private Sub SetHardCode()
        On Error Resume Next
        '写入HardCode
        Dim mcmd As System.Data.SqlClient.SqlCommand
        Dim mContact As System.Data.SqlClient.SqlConnection
        Dim sql As String
        sql = "update softuser set checkcode = @hc where username=@user and  softtype =1 " & " and Isdel>=0 "
        mcmd = New System.Data.SqlClient.SqlCommand
        mcmd.Parameters.AddWithValue("@hc", BaseFun.HardCode)
        mcmd.Parameters.AddWithValue("@user", lbluser.Text)
        mContact = New System.Data.SqlClient.SqlConnection
        If BaseFun.setting_loginmode = "0" Then
            mContact = New System.Data.SqlClient.SqlConnection("Server=" & SqlServer & ";User ID=seo;Password=YOUR_DB_PASSWORD;Database=tmpkws")
            mContact.Open()
            mcmd.CommandText = sql
            mcmd.Connection = mContact
            mcmd.ExecuteNonQuery()
            ' Err.Description covers the Open and the update. Any error empties the code field for
            ' that server, and success stores HardCode in it.
            If Err.Description <> "" Then
                BaseFun.ServerCode1 = ""
            Else
                BaseFun.ServerCode1 = BaseFun.HardCode
            End If
        Else
            mContact = New System.Data.SqlClient.SqlConnection("Server=www.softvendor.example,13154;User ID=seo;Password=YOUR_DB_PASSWORD;Database=dalrenix")
            mContact.Open()
            mcmd.CommandText = sql
            mcmd.Connection = mContact
            mcmd.ExecuteNonQuery()
            If Err.Description <> "" Then
                BaseFun.ServerCode0 = ""
            Else
                BaseFun.ServerCode0 = BaseFun.HardCode
            End If
        End If

        setcode.Abort()
    End Sub

#End Region
    '限制标签切换
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Until a login enables ToolStrip1, any tab change snaps back to page 0.
        If Not ToolStrip1.Enabled Then Me.TabControl1.SelectedIndex = 0
    End Sub

End Class
