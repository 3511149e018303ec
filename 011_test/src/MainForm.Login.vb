Imports System.Data.OleDb
Imports System.Threading.Thread
Imports System.ComponentModel

Imports LinkBase.Base
Imports LinkBase
Imports System.Security.Cryptography
Imports System.Reflection.Assembly
Imports System.Management

Imports System.Data.SqlClient

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


#Region "变量区"
    ''' <summary>
    ''' Account details filled in by checksqllogin and shown on the user page by
    ''' WebBrowser4_DocumentCompleted. todaylogins holds a count as text.
    ''' </summary>
    Private regdate As String
    Private regqq As String
    Private expdate As String
    Private todaylogins As String
    Private hardcodes As String
    ''' <summary>
    ''' Declared WithEvents so that msdoc_Click fires for the login page. It is set in
    ''' WebBrowser4_DocumentCompleted whenever the local login page loads.
    ''' </summary>
    Private WithEvents msdoc As HtmlDocument
#End Region

    ''' <summary>
    ''' checksqllogin makes this menu item visible once the account passes the checks.
    ''' 文件FToolStripMenuItem is shown only after the full login path.
    ''' </summary>
    Friend WithEvents 在线升级 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 文件FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents WebBrowser4 As System.Windows.Forms.WebBrowser
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents lblexp As System.Windows.Forms.Label
    Friend WithEvents lbluser As System.Windows.Forms.Label


    ''' <summary>
    ''' Writes each checked rule in ListView4 to its own text file, in a folder the user picks,
    ''' named after the rule's title field. Under On Error Resume Next, a failed lookup or save
    ''' neither stops the loop nor shows a message.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        On Error Resume Next

        Dim i, j As Integer
        FolderBrowserDialog1.Description = "选择一个目标文件夹，每个规则导出一个文本文件,规则名为文件名，规则内容为文件内容。"
        ' SelectedPath is cleared first, so a cancelled dialog leaves an empty path and the check
        ' below treats that as cancel.
        FolderBrowserDialog1.SelectedPath = ""
        FolderBrowserDialog1.ShowDialog()
        FolderBrowserDialog1.ShowNewFolderButton = True

        Dim savepath As String = FolderBrowserDialog1.SelectedPath
        If savepath = "" Then Exit Sub

        If CheckLvSel(ListView4) = False Then
            MsgBox("请至少选择一条数据！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim arr
        Dim ars As String
        Dim rsr As OleDbDataReader

        For i = 0 To ListView4.Items.Count - 1
            If ListView4.Items(i).Checked Then
                Dim ruletxt As String = ""

                ' The row is looked up by the id kept in the item's Tag. Only the first row the
                ' reader returns is used.
                ars = "select * from spiderule where id = " & ListView4.Items(i).Tag
                rsr = db_record(ars)
                rsr.Read()

                ' The first three lines hold the two charset values joined by a comma, then the
                ' time span, then the save class, in this fixed order.
                ruletxt = ruletxt & rsr("charset1") & "," & rsr("charset2") & vbCrLf
                ruletxt = ruletxt & rsr("timespan") & vbCrLf
                ruletxt = ruletxt & rsr("saveclass") & vbCrLf

                ruletxt = ruletxt & "[列表页]" & vbCrLf
                ' A null urllist becomes empty, and blank lines are dropped. A value holding "a",
                ' an empty line and "b" writes only the two lines a and b.
                Dim tmpstr As String = IIf(IsDBNull(rsr("urllist")), "", rsr("urllist"))
                arr = Split(tmpstr, vbCrLf)
                For j = 0 To UBound(arr)
                    If arr(j) <> "" Then
                        ruletxt = ruletxt & arr(j) & vbCrLf
                    End If
                Next
                ruletxt = ruletxt & "[/列表页]" & vbCrLf

                ruletxt = ruletxt & "[内容页网址规则-" & rsr("ctbeginhtm") & "//*//]" & vbCrLf
                ruletxt = ruletxt & rsr("cturlbeginhtm") & "//*//" & rsr("cturlendhtm") & vbCrLf
                ruletxt = ruletxt & "[/内容页网址规则-" & rsr("ctendhtm") & "//*//]" & vbCrLf

                ruletxt = ruletxt & "[文章标题-" & rsr("titlemustin") & "//*//]" & vbCrLf
                ruletxt = ruletxt & rsr("titlebeginhtm") & "//*//" & rsr("titleendhtm") & vbCrLf
                ruletxt = ruletxt & "[/文章标题-" & rsr("titlenotin") & "//*//]" & vbCrLf
                ruletxt = ruletxt & "[文章内容-" & rsr("contentmustin") & "//*//]" & vbCrLf
                ruletxt = ruletxt & rsr("contentbeginhtm") & "//*//" & rsr("contentendhtm") & vbCrLf
                ruletxt = ruletxt & "[/文章内容-" & rsr("contentnotin") & "//*//]" & vbCrLf

                ruletxt = ruletxt & "[文章时间-" & rsr("timemustin") & "]" & vbCrLf
                ruletxt = ruletxt & rsr("timebeginhtm") & "//*//" & rsr("timeendhtm") & vbCrLf
                ruletxt = ruletxt & "[/文章时间]" & vbCrLf

                ruletxt = ruletxt & "[文章来源-" & rsr("frommustin") & "//*//]" & vbCrLf
                ruletxt = ruletxt & rsr("frombeginhtm") & "//*//" & rsr("fromendhtm") & vbCrLf
                ruletxt = ruletxt & "[/文章来源-" & rsr("fromnotin") & "//*//]" & vbCrLf

                ruletxt = ruletxt & "[文章作者-" & rsr("authormustin") & "//*//]" & vbCrLf
                ruletxt = ruletxt & rsr("authorbeginhtm") & "//*//" & rsr("authorendhtm") & vbCrLf
                ruletxt = ruletxt & "[/文章作者-" & rsr("authornotin") & "//*//]" & vbCrLf

                ruletxt = ruletxt & "[/列表页]" & vbCrLf


                ' The file name comes straight from the title field and the path is built by plain
                ' concatenation.
                BaseFun.SaveToFile(ruletxt, savepath & "\" & rsr("title") & ".txt")
                rsr.Close()

                ' DoEvents lets the window repaint between rules during a long export.
                My.Application.DoEvents()

            End If
        Next

        ' The completion message appears even if some rules failed under Resume Next.
        MsgBox("导出完成！", MsgBoxStyle.Information, "提示")

    End Sub

    Private Sub ListView4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView4.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Handles two pages. The local login page, recognised by the application folder in its URL, is
    ''' filled from the saved settings and may log in automatically. The user page is filled with
    ''' the account details that checksqllogin stored.
    ''' </summary>
    Private Sub WebBrowser4_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser4.DocumentCompleted
        On Error Resume Next
        Dim doc As HtmlDocument
        Dim ele As HtmlElement = Nothing

        ' Backslashes become slashes so the folder matches its form inside a file URL. For C:\App,
        ' the URL must contain C:/App.
        If InStr(e.Url.ToString, Application.StartupPath.Replace("\", "/")) <> 0 Then
            Dim macstr As String
            macstr = BaseFun.GetMac()
            doc = WebBrowser4.Document
            msdoc = WebBrowser4.Document

            If BaseFun.setting_issave = "save" Then
                If BaseFun.setting_user <> "" Then
                    doc.All.Item("username").SetAttribute("value", BaseFun.setting_user)
                End If
                If BaseFun.setting_pass <> "" Then
                    doc.All.Item("userpass").SetAttribute("value", BaseFun.setting_pass)
                End If
            End If
            If BaseFun.setting_autologin = "auto" Then
                doc.All.Item("autologin").SetAttribute("checked", "checked")
            End If
            If BaseFun.setting_issave = "save" Then
                doc.All.Item("issave").SetAttribute("checked", "checked")
            End If
            ' Hidden fields receive the check URL, the MAC string from BaseFun.GetMac and, when it
            ' is set, SoftKey. msdoc_Click later reads these inputs back by position.
            doc.All.Item("gotocheck").SetAttribute("value", chkloginUrl)
            doc.All.Item("hardcode").SetAttribute("value", macstr)
            If SoftKey <> "" Then
                doc.All.Item("agent").SetAttribute("value", SoftKey)
            End If

            ' Auto-login uses the saved credentials. DoEvents lets the progress text appear before
            ' the blocking database call, and the text is hidden again afterwards whatever the
            ' outcome.
            If BaseFun.setting_autologin = "auto" Then
                doc.GetElementById("infotxt").Style = "display:block"
                Application.DoEvents()

                checksqllogin(BaseFun.setting_user, BaseFun.setting_pass, macstr, BaseFun.setting_issave, BaseFun.setting_autologin)
                msdoc.GetElementById("infotxt").Style = "display:none"
            End If
        Else
            If InStr(e.Url.ToString, "zswyc_user.html") <> 0 Then
                doc = WebBrowser4.Document
                ' These values come from the fields that checksqllogin filled. Before any login
                ' they are Nothing, which & turns into empty text.
                doc.GetElementById("regtime").InnerHtml = "<font color='#333333'>" & regdate & "</font>"
                doc.GetElementById("exptime").InnerHtml = "<font color='#333333'>" & expdate & "</font>"
                doc.GetElementById("logins").InnerHtml = "<font color='#333333'>" & todaylogins & "</font>"
                doc.GetElementById("hardcode").SetAttribute("value", hardcodes)
                doc.GetElementById("info_user").InnerHtml = "<font color='#333333'>" & setting_user & "</font>"
                ' The real password is never written into the page; a fixed mask is shown instead.
                doc.GetElementById("info_pwd").InnerHtml = "<font color='#333333'>******</font>"
                doc.GetElementById("info_qq").InnerHtml = "<font color='#333333'>" & regqq & "</font>"
                doc.GetElementById("version").InnerHtml = "<font color='#FF0000'>" & remotever & "</font>"
                ' SoftKey appears as a path segment in the download link only when it is set. Both
                ' forms of the link include remotever.
                If SoftKey <> "" Then
                    doc.GetElementById("checkdown").InnerHtml = "<font color='#333333'><a href='http://update.dalrenix.example/wyc/" & SoftKey & "/" & remotever & "/" & SoftKey & "伪原创软件.rar' target='_blank'>[下载]</a></font>"
                Else
                    doc.GetElementById("checkdown").InnerHtml = "<font color='#333333'><a href='http://update.dalrenix.example/wyc/" & remotever & "/伪原创软件.rar' target='_blank'>[下载]</a></font>"
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs for any click on the login page but acts only when the focused element is named login.
    ''' Inputs are read by their index among the page's input elements, so adding or reordering
    ''' inputs changes which values are taken.
    ''' </summary>
    Private Sub msdoc_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles msdoc.Click
        On Error Resume Next
        Dim spidername, spiderpwd, spiderflash, issave, autologin As String
        Dim bissave, bautologin As Boolean
        Dim macstr As String

        If Not msdoc.ActiveElement Is Nothing Then
            '处理登录内容
            If msdoc.ActiveElement.Name = "login" Then

                spidername = msdoc.GetElementsByTagName("input").Item(0).GetAttribute("value")
                spiderpwd = msdoc.GetElementsByTagName("input").Item(2).GetAttribute("value")
                macstr = msdoc.GetElementsByTagName("input").Item(3).GetAttribute("value")
                spiderflash = msdoc.GetElementsByTagName("input").Item(6).GetAttribute("value")
                ' The checked attribute text is converted to Boolean, then mapped to the "save"
                ' and "auto" strings that the settings fields use.
                bissave = msdoc.GetElementsByTagName("input").Item(7).GetAttribute("checked")
                bautologin = msdoc.GetElementsByTagName("input").Item(8).GetAttribute("checked")

                If bissave = True Then
                    issave = "save"
                Else
                    issave = ""
                End If
                If bautologin = True Then
                    autologin = "auto"
                Else
                    autologin = ""
                End If

                ' An empty user name or password stops here and puts focus back on that field
                ' before any database work.
                If spidername = "" Then
                    MsgBox("必须输入用户名！")
                    msdoc.GetElementsByTagName("input").Item(0).Focus()
                    Exit Sub
                End If
                If spiderpwd = "" Then
                    MsgBox("必须输入用户密码！")
                    msdoc.GetElementsByTagName("input").Item(2).Focus()
                    Exit Sub
                End If

                msdoc.GetElementById("infotxt").Style = "display:block"
                Application.DoEvents()

                checksqllogin(spidername, spiderpwd, macstr, issave, autologin)
                msdoc.GetElementById("infotxt").Style = "display:none"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks the credentials against softuser, then enforces expiry, the machine limit and the
    ''' daily login limit, records the login and unlocks the UI. Every exit before the update
    ''' statement leaves the database unchanged.
    ''' </summary>
    Private Sub checksqllogin(ByVal u As String, ByVal p As String, ByVal m As String, ByVal issave As String, ByVal autologin As String)
        ' With Resume Next, a failed open or query raises nothing and execution continues with the
        ' following statement.
        On Error Resume Next
        Dim usercheckok As String = ""
        Dim sqlconn As New SqlConnection("Server=" & SqlServer & ";User ID=db_user;Password=db_password;Database=dalrenix")
        sqlconn.Open()
        Dim sqlcmd As New SqlCommand
        Dim rs As SqlDataReader

        Dim onmac As String = m
        Dim uid As Integer
        Dim posnum As Integer

        Dim sqlstr, tmpmsg, logindate, todaylogins2 As String
        Dim logins As Integer

        ' Only rows with softtype 1 or 4 and an Isdel value of at least 0 can match. The user name
        ' and password go in as parameters, with Nothing turned into empty text.
        sqlstr = "select * from softuser where username=@username and userpass=@userpass and (softtype = 4 or softtype =1) and Isdel>=0 "
        sqlcmd.Connection = sqlconn
        sqlcmd.CommandText = sqlstr
        sqlcmd.Parameters.AddWithValue("@username", If(u, ""))
        sqlcmd.Parameters.AddWithValue("@userpass", If(p, ""))
        rs = sqlcmd.ExecuteReader
        If Err.Description <> "" Then
            Debug.Print(Err.Description)
        End If

        ' Only the first matching row is read. When there is no match, a message is shown and the
        ' login ends.
        rs.Read()
        If Not rs.HasRows Then
            tmpmsg = "用户名或密码错误，无法登录使用软件！"
            MsgBox(tmpmsg, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        uid = rs.Item("id")
        ' A missing expdate falls back to a fixed default date, which still goes through the
        ' expiry test below.
        If IsDBNull(rs("expdate")) Then
            expdate = "2008-12-12"
        Else
            expdate = rs.Item("expdate")
        End If
        If IsDBNull(rs("hardcodes")) Then
            hardcodes = ""
        Else
            hardcodes = rs.Item("hardcodes")
        End If

        ' posnum caps how many machine codes the account may hold.
        posnum = rs.Item("posnum")
        If Not IsNumeric(posnum) Then posnum = 3 ' 默认给予3个计算机使用权限

        ' Expiry compares calendar days. On the expiry day DateDiff gives 0 and the login goes on;
        ' from the next day the result is positive and the login stops.
        If DateDiff("d", expdate, Now) > 0 Then
            tmpmsg = "对不起，您的软件已经到期，到期时间：" & expdate & "，请续费后使用！"
            MsgBox(tmpmsg, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        regqq = rs.Item("qq")

        ' hardcodes is a list that starts with # and separates codes with #, so the UBound of the
        ' split equals the number of codes. "#A#B#C" gives 3, which passes with posnum 3; a fourth
        ' code gives 4 and takes this branch.
        If onmac <> "" Then
            If UBound(Split(hardcodes, "#")) > posnum Then
                tmpmsg = "对不起，您的软件客户端超过了最大授权数,请联系客服清空硬件码！"
                MsgBox(tmpmsg, MsgBoxStyle.Information, "提示")
                ' This over-limit branch still saves the settings, shows the account panel and
                ' navigates. It skips the database update and leaves ToolStrip1, TabControl1 and
                ' the file menu as they were.
                logindate = rs.Item("today")
                regdate = rs.Item("adddate")

                If IsDBNull(logindate) Or logindate = "" Then
                    todaylogins = 1
                Else
                    If DateDiff("d", logindate, Today) <> 0 Then
                        todaylogins2 = ""
                        todaylogins = 0
                    Else
                        todaylogins = rs.Item("todaylogins")

                    End If
                End If


                BaseFun.setting_user = u
                BaseFun.setting_pass = p
                BaseFun.setting_issave = issave
                BaseFun.setting_autologin = autologin
                BaseFun.SetRegUser()

                GroupBox32.Visible = True
                lbluser.Text = u
                lblver.Text = "正式版"
                lblexp.Text = expdate

                在线升级.Visible = True
                Application.DoEvents()

                WebBrowser4.Navigate(chkloginUrl)

                Exit Sub
            End If
        End If

        ' todaylogins becomes 1 when no date is stored and 0 when the stored date is another day.
        ' Otherwise it is the stored count plus one: 19 quietly becomes 20, 20 warns and becomes
        ' 21, and 30 or more blocks the login.
        logindate = rs.Item("today")
        regdate = rs.Item("adddate")
        If IsDBNull(logindate) Or logindate = "" Then
            todaylogins = 1
        Else
            If DateDiff("d", logindate, Today) <> 0 Then
                todaylogins2 = ""
                todaylogins = 0
            Else

                todaylogins = rs.Item("todaylogins")
                If todaylogins >= 30 Then
                    tmpmsg = "对不起，您的账户当天累积登录软件的次数超过了限制，暂时被屏蔽！"
                    MsgBox(tmpmsg, MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                If todaylogins >= 20 Then
                    tmpmsg = "对不起，您的账户当天累积登录软件的次数超过了20次，达到30次将被屏蔽，请不要频繁登录软件！"
                    MsgBox(tmpmsg, MsgBoxStyle.Information, "提示")
                    todaylogins = todaylogins + 1
                Else
                    todaylogins = todaylogins + 1

                End If

            End If
        End If

        Dim regcount As Integer
        regcount = rs.Item("logins")
        regcount = regcount + 1

        ' The current machine code is appended after a # only when InStr does not already find it
        ' in the list, so repeat logins from one machine add nothing.
        If onmac <> "" Then
            If InStr(hardcodes, onmac) = 0 Then
                hardcodes = hardcodes & "#" & onmac
            End If
        End If

        ' Counts, times and the id are concatenated into the SQL text, while hardcodes goes in as
        ' a parameter. The earlier username and password parameters stay on the command unused.
        sqlstr = "update softuser set logins = " & regcount & ",hardcodes = @hardcodes,lastlogin = '" & Now & "',todaylogins = " & todaylogins & ",today = '" & Today & "' where id = " & uid


        ' The reader must be closed before ExecuteNonQuery runs on the same connection. A
        ' SqlConnection without multiple active result sets allows only one open reader.
        rs.Close()
        sqlcmd.Parameters.AddWithValue("@hardcodes", If(hardcodes, ""))
        sqlcmd.CommandText = sqlstr
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        sqlconn.Close()

        ' WebBrowser4_DocumentCompleted reads these settings fields to refill the login form and
        ' to auto-login. SetRegUser is called only after all four are set.
        BaseFun.setting_user = u
        BaseFun.setting_pass = p
        BaseFun.setting_issave = issave
        BaseFun.setting_autologin = autologin
        BaseFun.SetRegUser()


        ' Only this full login path enables the toolbar and the tabs and shows the file menu.
        ToolStrip1.Enabled = True
        TabControl1.Enabled = True

        GroupBox32.Visible = True
        lbluser.Text = u
        lblver.Text = "正式版"
        lblexp.Text = expdate

        文件FToolStripMenuItem.Visible = True
        在线升级.Visible = True
        Application.DoEvents()

        WebBrowser4.Navigate(chkloginUrl)


    End Sub

    Private Sub 软件基本设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 软件基本设置ToolStripMenuItem.Click
        BaseSetting.ShowDialog()
    End Sub

    ''' <summary>
    ''' Refuses to switch while keyword collection runs or while status1 reads 进行中..., then selects
    ''' page 1. The 打开 and 保存 handlers below do the same for pages 2 and 3.
    ''' </summary>
    Private Sub 新建NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建NToolStripMenuItem.Click

        If listkws.Count > 0 Then
            MsgBox("正在进行关键词文章采集，请先停止后再切换栏目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub 打开OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开OToolStripMenuItem.Click
        If listkws.Count > 0 Then
            MsgBox("正在进行关键词文章采集，请先停止后再切换栏目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 2
    End Sub

    Private Sub 保存SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存SToolStripMenuItem.Click
        If listkws.Count > 0 Then
            MsgBox("正在进行关键词文章采集，请先停止后再切换栏目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 3
    End Sub
End Class
