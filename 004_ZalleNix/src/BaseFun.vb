Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Management
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Net
Imports System.IO
Imports System.Configuration


Namespace ZalleNix
Module BaseFun

    'Winxp系统定义
    <DllImport("ntdll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Function RtlAdjustPrivilege(ByVal Privilege As Long, ByVal NewValue As Long, ByVal NewThread As Long, ByVal OldValue As Long) As Long
    End Function
    <DllImport("ntdll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Function NtShutdownSystem(ByVal ShutdownAction As Long) As Long
    End Function
    Private Const SE_SHUTDOWN_PRIVILEGE As Long = 19
    Private Const ShutDown As Long = 0
    Private Const RESTART As Long = 1
    Private Const POWEROFF As Long = 2

    Public myConn As System.Data.OleDb.OleDbConnection    '数据库连接对象  


    Public CheckConn, CheckConn1, CheckConn2, CheckConn3 As SqlConnection   '检测用数据库连接
    Public RechaConn As SqlConnection '充值专用数据库连接
    Public IndexConn0, IndexConn3, IndexConn1, IndexConn2 As SqlConnection   '收录查询数据库连接
    Public SqlConn As SqlConnection

    '系统全局变量
    Public RegPath As String = "Software\BaiduKeywordsHelper\Config"  '存放软件的安装路径以及版本号
    Public BaseName As String = "百度关键词助手"  '注册表项基本名
    Public SoftName As String = ""
    Public SoftKey As String = ""
    Public isSB As Boolean

    '软件升级参数
    Public CurrentVer As String = "5.73" '当前版本
    Public ver As String '本机版本 
    Public remotever As String '远程版本
    Public SoftUrl As String '软件官方站地址
    Public SoftInfo As String '软件基本简单介绍信息，从配置文件中读取
    Public IntroUrl As String '介绍页面链接：用于在线帮助。加载用户密码
    Public BuyUrl As String '购买页面链接
    Public Softqq As String '客服qq
    Public chkloginUrl As String = "http://www.softvendor.example/baidukey_user.html" '主程序登录成功后跳转地址
    Public chkloginUrl1 As String = "http://login.keyservice.example/checklogin2.asp" '登录验证地址
    Public SoftVer As String


    '本地注册表普通用户信息
    Public regdate, regqq, expdate, todaylogins, hardcodes As String
    Public maxyun As Integer '云挖掘最大URL数

    '程序设置项
    Public setting_issave, setting_autologin, setting_user, setting_pass, setting_loginmode As String '用户登录信息
    Public setting_autosave, setting_autosavetype, setting_autosavepath, setting_autosavenum As String '自动导出设置
    Public setting_trytime As String 'http超时设置
    Public setting_autoscroll As String '是否自动滚动listview
    Public setting_setse As String '是否使用 sendkeys

    '初始化定义
    Sub GetConnected()
        Dim strConnection As String
        strConnection = "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & Application.StartupPath & "\db.db"
        myConn = New OleDbConnection(strConnection)
        dbconn = myConn
    End Sub

    Public SqlServer As String '==SQL Server 地址(app.config SqlServer)

    Public Sub InitSoft()
        On Error Resume Next
        SoftInfo = "是目前网络上功能最强的长尾关键词分析工具。支持常规挖掘、批量挖掘、手工挖掘、多线程挖掘、云挖掘等多种长尾词挖掘方式，瞬间可挖掘成千上外的相关关键词，同时可显示关键词的百度指数、搜索量等。此外软件还提供强大的关键词辅助分析功能：关键词对比分析、关键词排名查询、关键词竞争度分析、百度热门关键词等。"

        SoftKey = Global.System.Configuration.ConfigurationManager.AppSettings("SoftKey")
        SoftName = Global.System.Configuration.ConfigurationManager.AppSettings("SoftName")
        SoftUrl = Global.System.Configuration.ConfigurationManager.AppSettings("SoftUrl")
        SoftVer = Global.System.Configuration.ConfigurationManager.AppSettings("SoftVer")
        IntroUrl = Global.System.Configuration.ConfigurationManager.AppSettings("IntroUrl") '介绍页面链接：用于在线帮助。加载用户密码
        BuyUrl = Global.System.Configuration.ConfigurationManager.AppSettings("BuyUrl") '购买页面链接
        Softqq = Global.System.Configuration.ConfigurationManager.AppSettings("Softqq") '客服qq
        SqlServer = Global.System.Configuration.ConfigurationManager.AppSettings("SqlServer")

        If SoftUrl Is Nothing Or SoftUrl = "" Then SoftUrl = "http://www.softvendor.example"
        If IntroUrl = "" Then IntroUrl = SoftUrl
        If BuyUrl = "" Then BuyUrl = SoftUrl & "/buy.html"
    End Sub

    '初始化本地消息
    Public Sub InitReg()
        On Error Resume Next
        Dim kwssetting1, kwssetting2, kwssetting3, kwssetting4, kwssetting5 As String
        '打开注册表分支
        Dim app As RegistryKey, appsub As RegistryKey

        app = Registry.CurrentUser
        appsub = app.OpenSubKey(RegPath, True)
        If appsub Is Nothing Then
            app.CreateSubKey(RegPath)
            appsub = app.OpenSubKey(RegPath, True)
        End If

        '设置版本号
        ver = appsub.GetValue("ver")
        If SoftVer Is Nothing Or SoftVer = "" Then
            ver = CurrentVer
        Else
            ver = SoftVer
        End If
        appsub.SetValue("ver", ver)


        setting_autologin = appsub.GetValue("setting_autologin")
        If setting_autologin Is Nothing Then
            appsub.SetValue("setting_autologin", "")
            setting_autologin = ""
        End If

        setting_issave = appsub.GetValue("setting_issave")
        If setting_issave Is Nothing Then
            appsub.SetValue("setting_issave", "")
            setting_issave = ""
        End If

        setting_user = appsub.GetValue("setting_user")
        If setting_user Is Nothing Then
            appsub.SetValue("setting_user", "")
            setting_user = ""
        End If

        setting_pass = appsub.GetValue("setting_pass")
        If setting_pass Is Nothing Then
            appsub.SetValue("setting_pass", "")
            setting_pass = ""
        End If

        setting_loginmode = appsub.GetValue("setting_loginmode")
        If setting_loginmode Is Nothing Then
            appsub.SetValue("setting_loginmode", "0")
            setting_loginmode = "0"
        End If

        setting_autosave = appsub.GetValue("setting_autosave")
        If setting_autosave Is Nothing Then
            appsub.SetValue("setting_autosave", "0")
            setting_autosave = "0"
        End If

        setting_autosavetype = appsub.GetValue("setting_autosavetype")
        If setting_autosavetype Is Nothing Then
            appsub.SetValue("setting_autosavetype", "1")
            setting_autosavetype = "1"
        End If

        setting_autosavepath = appsub.GetValue("setting_autosavepath")
        If setting_autosavepath Is Nothing Then
            appsub.SetValue("setting_autosavepath", Application.StartupPath)
            setting_autosavepath = Application.StartupPath
        End If

        setting_autosavenum = appsub.GetValue("setting_autosavenum")
        If setting_autosavenum Is Nothing Then
            appsub.SetValue("setting_autosavenum", "10")
            setting_autosavenum = "10"
        End If

        setting_trytime = appsub.GetValue("setting_trytime")
        If setting_trytime Is Nothing Then
            appsub.SetValue("setting_trytime", "10")
            setting_trytime = "10"
        End If

        setting_autoscroll = appsub.GetValue("setting_autoscroll")
        If setting_autoscroll Is Nothing Then
            appsub.SetValue("setting_autoscroll", "0")
            setting_autoscroll = "0"
        End If

        setting_setse = appsub.GetValue("setting_setse")
        If setting_setse Is Nothing Then
            appsub.SetValue("setting_setse", "1")
            setting_setse = "1"
        End If

        '获取设置信息
        kwssetting1 = appsub.GetValue("kwssetting1")
        If kwssetting1 Is Nothing Then
            appsub.SetValue("kwssetting1", "#0#0#1#1#0##")
            kwssetting1 = "#0#0#1#1#0##"
        End If
        Dim emp As Object = kwssetting1.Split(New Char() {"#"})
        kwssetting2 = appsub.GetValue("kwssetting2")
        If kwssetting2 Is Nothing Then
            appsub.SetValue("kwssetting2", "100#1#" & Application.StartupPath & "#0#0#0#1#1#0##")
            kwssetting2 = "100#1#" & Application.StartupPath & "#0#0#0#1#1#0##"
        End If
        emp = kwssetting2.Split(New Char() {"#"})
        MainForm.TextBox8.Text = emp(0)
        MainForm.ComboBox1.SelectedIndex = emp(1)
        MainForm.TextBox9.Text = emp(2)
        If emp(3) = "0" Then
            MainForm.CheckBox6.Checked = False
        Else
            MainForm.CheckBox6.Checked = True
        End If
        If emp(4) = "0" Then
            MainForm.CheckBox11.Checked = False
        Else
            MainForm.CheckBox11.Checked = True
        End If
        If emp(5) = "0" Then
            MainForm.CheckBox10.Checked = False
        Else
            MainForm.CheckBox10.Checked = True
        End If
        If emp(6) = "0" Then
            MainForm.CheckBox9.Checked = False
        Else
            MainForm.CheckBox9.Checked = True
        End If
        If emp(7) = "0" Then
            MainForm.CheckBox8.Checked = False
        Else
            MainForm.CheckBox8.Checked = True
        End If
        If emp(8) = "0" Then
            MainForm.CheckBox7.Checked = False
        Else
            MainForm.CheckBox7.Checked = True
        End If
        MainForm.TextBox10.Text = emp(9)

        kwssetting3 = appsub.GetValue("kwssetting3")
        If kwssetting3 Is Nothing Then
            appsub.SetValue("kwssetting3", "0#0#1#1#0##")
            kwssetting3 = "0#0#1#1#0##"
        End If
        emp = kwssetting3.Split(New Char() {"#"})

        kwssetting4 = appsub.GetValue("kwssetting4")
        If kwssetting4 Is Nothing Then
            appsub.SetValue("kwssetting4", "0#0#0#0#0#0")
            kwssetting4 = "0#0#0#0#0#0"
        End If
        emp = kwssetting4.Split(New Char() {"#"})
        MainForm.ComboBox2.SelectedIndex = emp(0)
        If emp(1) = "0" Then
            MainForm.RadioButton1.Checked = True
            RadionKws()
        Else
            MainForm.RadioButton2.Checked = True
            RadionUrls()
        End If
        MainForm.ComboBox8.SelectedIndex = emp(2)
        If emp(3) = "0" Then
            MainForm.CheckBox17.Checked = False
        Else
            MainForm.CheckBox17.Checked = True
        End If
        If emp(4) = "0" Then
            MainForm.CheckBox18.Checked = False
        Else
            MainForm.CheckBox18.Checked = True
        End If
        If emp(5) = "0" Then
            MainForm.CheckBox19.Checked = False
        Else
            MainForm.CheckBox19.Checked = True
        End If

        kwssetting5 = appsub.GetValue("kwssetting5")
        If kwssetting5 Is Nothing Then
            appsub.SetValue("kwssetting5", "1#1#0")
            kwssetting5 = "1#1#0"
        End If
        emp = kwssetting5.Split(New Char() {"#"})
        If emp(0) = "0" Then
            MainForm.CheckBox20.Checked = False
        Else
            MainForm.CheckBox20.Checked = True
        End If
        If emp(1) = "0" Then
            MainForm.CheckBox21.Checked = False
        Else
            MainForm.CheckBox21.Checked = True
        End If
        If emp(2) = "0" Then
            MainForm.CheckBox22.Checked = False
        Else
            MainForm.CheckBox22.Checked = True
        End If
    End Sub

    '1.关闭注册表
    Sub SetReg1()
        Dim rege As String
        Dim app As RegistryKey, appsub As RegistryKey
        app = Registry.CurrentUser
        appsub = app.OpenSubKey(RegPath, True)
        If appsub Is Nothing Then
            app.CreateSubKey(RegPath)
            appsub = app.OpenSubKey(RegPath, True)
        End If

    End Sub

    '2.生成注册信息
    Sub SetReg2()
        Dim rege As String
        Dim app As RegistryKey, appsub As RegistryKey
        app = Registry.CurrentUser
        appsub = app.OpenSubKey(RegPath, True)
        If appsub Is Nothing Then
            app.CreateSubKey(RegPath)
            appsub = app.OpenSubKey(RegPath, True)
        End If
        rege = MainForm.TextBox8.Text.ToLower.Trim & "#" & MainForm.ComboBox1.SelectedIndex & "#" & MainForm.TextBox9.Text.Trim & "#" & IIf(MainForm.CheckBox6.Checked = True, "1", "0") & "#" & IIf(MainForm.CheckBox11.Checked = True, "1", "0") & "#" & IIf(MainForm.CheckBox10.Checked = True, "1", "0") & "#" & IIf(MainForm.CheckBox9.Checked = True, "1", "0") & "#" & IIf(MainForm.CheckBox8.Checked = True, "1", "0") & "#" & IIf(MainForm.CheckBox7.Checked = True, "1", "0") & "#" & MainForm.TextBox10.Text.Trim.ToLower
        appsub.SetValue("kwssetting2", rege)
        app.Close()

        appsub.Close()
    End Sub

    '3.关闭注册表
    Sub SetReg3()
        Dim rege As String
        Dim app As RegistryKey, appsub As RegistryKey
        app = Registry.CurrentUser
        appsub = app.OpenSubKey(RegPath, True)
        If appsub Is Nothing Then
            app.CreateSubKey(RegPath)
            appsub = app.OpenSubKey(RegPath, True)
        End If

    End Sub

    '4.关键词删除设置生成注册信息
    Sub SetReg4()
        Dim rege As String
        Dim app As RegistryKey, appsub As RegistryKey
        app = Registry.CurrentUser
        appsub = app.OpenSubKey(RegPath, True)
        If appsub Is Nothing Then
            app.CreateSubKey(RegPath)
            appsub = app.OpenSubKey(RegPath, True)
        End If
        rege = MainForm.ComboBox2.SelectedIndex & "#" & IIf(MainForm.RadioButton1.Checked = True, "0", "1") & "#" & MainForm.ComboBox8.SelectedIndex & "#" & IIf(MainForm.CheckBox17.Checked = True, "1", "0") & "#" & IIf(MainForm.CheckBox18.Checked = True, "1", "0") & "#" & IIf(MainForm.CheckBox19.Checked = True, "1", "0")
        appsub.SetValue("kwssetting4", rege)
        app.Close()
        appsub.Close()
    End Sub

    '5.生成注册信息
    Sub SetReg5()
        Dim rege As String
        Dim app As RegistryKey, appsub As RegistryKey
        app = Registry.CurrentUser
        appsub = app.OpenSubKey(RegPath, True)
        If appsub Is Nothing Then
            app.CreateSubKey(RegPath)
            appsub = app.OpenSubKey(RegPath, True)
        End If
        rege = IIf(MainForm.CheckBox20.Checked = True, "1", "0") & "#" & IIf(MainForm.CheckBox21.Checked = True, "1", "0") & "#" & IIf(MainForm.CheckBox22.Checked = True, "1", "0")
        appsub.SetValue("kwssetting5", rege)
        app.Close()
        appsub.Close()
    End Sub

    '登录时保存用户名密码信息到注册表---------------------------------
    Sub SetRegUser()
        Dim app As RegistryKey, appsub As RegistryKey
        app = Registry.CurrentUser
        appsub = app.OpenSubKey(RegPath, True)
        If appsub Is Nothing Then
            app.CreateSubKey(RegPath)
            appsub = app.OpenSubKey(RegPath, True)
        End If

        appsub.SetValue("setting_user", setting_user)
        appsub.SetValue("setting_pass", setting_pass)
        appsub.SetValue("setting_issave", setting_issave)
        appsub.SetValue("setting_autologin", setting_autologin)
        appsub.SetValue("setting_loginmode", setting_loginmode)
        app.Close()
        appsub.Close()
    End Sub

    '保存自动导出设置到注册表--------------------------------------
    Sub SetRegAutoSave()
        Dim app As RegistryKey, appsub As RegistryKey
        app = Registry.CurrentUser
        appsub = app.OpenSubKey(RegPath, True)
        If appsub Is Nothing Then
            app.CreateSubKey(RegPath)
            appsub = app.OpenSubKey(RegPath, True)
        End If
        appsub.SetValue("setting_autosave", setting_autosave)
        appsub.SetValue("setting_autosavetype", setting_autosavetype)
        appsub.SetValue("setting_autosavepath", setting_autosavepath)
        appsub.SetValue("setting_autosavenum", setting_autosavenum)
        app.Close()
        appsub.Close()
    End Sub
    '保存平台设置到注册表--------------------------------------
    Sub SetRegSys()
        Dim app As RegistryKey, appsub As RegistryKey
        app = Registry.CurrentUser
        appsub = app.OpenSubKey(RegPath, True)
        If appsub Is Nothing Then
            app.CreateSubKey(RegPath)
            appsub = app.OpenSubKey(RegPath, True)
        End If
        appsub.SetValue("setting_trytime", setting_trytime)
        appsub.SetValue("setting_autoscroll", setting_autoscroll)
        appsub.SetValue("setting_setse", setting_setse)
        app.Close()
        appsub.Close()
    End Sub

    '远程登录验证
    Function checkhtmlogin(ByVal u As String, ByVal p As String, ByVal m As String, ByVal issave As String, ByVal autologin As String) As String
        On Error Resume Next
        Dim rege As String = ""
        Dim loginurl, getstr, errt As String
        loginurl = chkloginUrl1 & "?s=2&u=" & System.Web.HttpUtility.UrlEncode(u, System.Text.Encoding.GetEncoding("gb2312")) & "&p=" & p & "&m=" & m
        rege = GetHttpPage(loginurl, "gb2312")
        If rege.IndexOf("expdate=") < 0 Then
            Return rege
        End If
        getstr = Split(rege, "&errcode=")(1)
        Select Case getstr
            Case "0"
                errt = "对不起，您的账户当天累积登录软件的次数超过了限制，暂时被屏蔽！"
            Case "1"
                errt = "对不起，您的账户当天累积登录软件的次数超过了20次，达到30次将被屏蔽，请不要频繁登录软件！"
            Case "2"
                errt = "对不起，您的账户当天累积登录软件的IP数超过了限制，暂时被屏蔽！"
            Case "3"
                errt = "对不起，您的账户当天累积登录软件的IP超过了15个，达到25个将被屏蔽，请不要频繁换IP登录软件！"
            Case Else
                errt = ""
        End Select

        If errt <> "" Then MsgBox(errt, MsgBoxStyle.Information, "提示")
        setting_user = u
        setting_pass = p
        expdate = GetMemo(rege, "expdate=", "&")
        setting_issave = issave
        setting_autologin = autologin
        SetRegUser()

        MainForm.ToolStrip1.Enabled = True
        MainForm.TabControl1.Enabled = True
        MainForm.GroupBox2.Visible = True
        MainForm.lbluser.Text = u
        MainForm.lblver.Text = "正式版"
        MainForm.lblexp.Text = expdate
        MainForm.文件FToolStripMenuItem.Visible = True
        MainForm.在线升级.Visible = True
        Application.DoEvents()

        If SoftKey <> "" Then
            If InStr(LCase(IntroUrl).Replace("http://", ""), "/") = 0 Then
                MainForm.WebBrowser1.Navigate(IntroUrl & "/?baidukey_user")
            Else
                MainForm.WebBrowser1.Navigate(IntroUrl & "?baidukey_user")
            End If
        Else
            MainForm.WebBrowser1.Navigate(chkloginUrl)
        End If

        Return "ok"

    End Function


    '本地sqlserver登录验证
    Sub checksqllogin(ByVal u As String, ByVal p As String, ByVal m As String, ByVal issave As String, ByVal autologin As String)
        On Error Resume Next
        Dim rege As String = ""
        Dim iscmd As SqlCommand
        Dim iconn As SqlConnection

        If setting_loginmode = "0" Then
            iconn = New SqlConnection("Server=" & SqlServer & ",13154;User ID=seo;Password=YOUR_DB_PASSWORD;Database=keydb")
        Else
            iconn = New SqlConnection("Server=" & SqlServer & ",13154;User ID=seo;Password=YOUR_DB_PASSWORD;Database=keydb")
        End If
        iconn.Open()
        iscmd = New SqlCommand
        Dim ireader As SqlDataReader
        Dim sql, pc, errstr, today, lastsql As String
        Dim uid, li, grade, pn As Integer
        pc = m
        sql = "select * from softuser where username=@username and userpass=@userpass and (softtype = 2 or softtype =1) and Isdel>=0 "

        iscmd.Connection = iconn
        iscmd.CommandText = sql
        iscmd.Parameters.AddWithValue("@username", u)
        iscmd.Parameters.AddWithValue("@userpass", p)
        ireader = iscmd.ExecuteReader()
        If Err().Description <> "" Then Debug.Print(Err().Description)
        ireader.Read()
        If Not ireader.HasRows Then
            errstr = "用户名或密码错误，无法登录使用软件！"
            MsgBox(errstr, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        uid = ireader.Item("id")

        If IsDBNull(ireader.Item("expdate")) Then
            expdate = "2008-12-12"
        Else
            expdate = ireader.Item("expdate")
        End If

        If IsDBNull(ireader.Item("hardcodes")) Then
            hardcodes = ""
        Else
            hardcodes = ireader.Item("hardcodes")
        End If

        pn = ireader.Item("posnum")
        If Not IsNumeric(pn) Then pn = 3
        grade = ireader.Item("softtype")
        regqq = ireader.Item("qq")
        If DateDiff("d", expdate, Now) > 0 Then
            errstr = "对不起，您的软件已经到期，到期时间：" & expdate & "，请续费后使用！"
            MsgBox(errstr, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If pc <> "" Then
            If UBound(Split(hardcodes, "#")) > pn Then
                errstr = "对不起，您的软件客户端超过了最大授权数,请联系客服清空硬件码！"
                MsgBox(errstr, MsgBoxStyle.Information, "提示")

                today = ireader.Item("today")
                regdate = ireader.Item("adddate")
                If IsDBNull(today) Or today = "" Then
                    todaylogins = 1
                Else
                    If DateDiff("d", today, System.DateTime.Today) <> 0 Then
                        lastsql = ""
                        todaylogins = 0
                    Else
                        todaylogins = ireader.Item("todaylogins")
                    End If
                End If
                setting_user = u
                setting_pass = p
                setting_issave = issave
                setting_autologin = autologin
                SetRegUser()
                MainForm.GroupBox2.Visible = True
                MainForm.lbluser.Text = u
                MainForm.lblexp.Text = expdate
                MainForm.在线升级.Visible = True
                Application.DoEvents()
                If SoftKey <> "" Then
                    If InStr(LCase(IntroUrl).Replace("http://", ""), "/") = 0 Then
                        MainForm.WebBrowser1.Navigate(IntroUrl & "/?baidukey_user")
                    Else
                        MainForm.WebBrowser1.Navigate(IntroUrl & "?baidukey_user")
                    End If
                End If

                Exit Sub
            End If
        End If
        today = ireader.Item("today")
        regdate = ireader.Item("adddate")
        If IsDBNull(today) Or today = "" Then
            todaylogins = 1
        Else
            If DateDiff("d", today, System.DateTime.Today) <> 0 Then
                lastsql = ""
                todaylogins = 0
            Else
                todaylogins = ireader.Item("todaylogins")

                If todaylogins >= 30 Then
                    errstr = "对不起，您的账户当天累积登录软件的次数超过了限制，暂时被屏蔽！"
                    MsgBox(errstr, MsgBoxStyle.Information, "提示")
                    Exit Sub
                ElseIf todaylogins >= 20 Then
                    errstr = "对不起，您的账户当天累积登录软件的次数超过了20次，达到30次将被屏蔽，请不要频繁登录软件！"
                    MsgBox(errstr, MsgBoxStyle.Information, "提示")
                    todaylogins = todaylogins + 1
                Else
                    todaylogins = todaylogins + 1
                End If
            End If
        End If

        li = ireader.Item("logins")
        li = li + 1
        If pc <> "" Then
            If InStr(hardcodes, pc) = 0 Then hardcodes = hardcodes & "#" & pc
        End If
        sql = "update softuser set logins = " & li & ",hardcodes = @hardcodes,lastlogin = '" & Now() & "',todaylogins = " & todaylogins & ",today = '" & System.DateTime.Today & "',lastver = @lastver where id = " & uid

        ireader.Close()

        iscmd.CommandText = sql
        iscmd.Parameters.Clear()
        iscmd.Parameters.AddWithValue("@hardcodes", hardcodes)
        iscmd.Parameters.AddWithValue("@lastver", ver)
        iscmd.ExecuteNonQuery()
        iscmd.Dispose()
        iconn.Close()
        setting_user = u
        setting_pass = p
        setting_issave = issave
        setting_autologin = autologin
        SetRegUser()

        MainForm.ToolStrip1.Enabled = True
        MainForm.TabControl1.Enabled = True
        MainForm.GroupBox2.Visible = True
        MainForm.lbluser.Text = u
        MainForm.lblver.Text = "正式版"
        MainForm.lblexp.Text = expdate
        MainForm.文件FToolStripMenuItem.Visible = True
        MainForm.在线升级.Visible = True
        Application.DoEvents()
        If SoftKey <> "" Then
            If InStr(LCase(IntroUrl).Replace("http://", ""), "/") = 0 Then
                MainForm.WebBrowser1.Navigate(IntroUrl & "/?baidukey_user")
            Else
                MainForm.WebBrowser1.Navigate(IntroUrl & "?baidukey_user")
            End If
        Else
            MainForm.WebBrowser1.Navigate(chkloginUrl)
        End If

    End Sub


    '获取客户端硬件Mac地址
    Function GetMac() As String
        Dim mo As Object
        Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim strMac As String = "00-00-00-00-00-00"
        For Each mo In mc.GetInstances
            If mo("IPEnabled") Then
                strMac = mo.Properties("MACAddress").Value.ToString
                strMac = strMac.Replace(":", "-")
                Exit For
            End If
        Next
        Return strMac
    End Function

    Sub TurboShutdown(ByVal Index As Integer)
        RtlAdjustPrivilege(SE_SHUTDOWN_PRIVILEGE, 1, 0, 0)
        Select Case Index
            Case 1
                NtShutdownSystem(ShutDown)
            Case 2
                NtShutdownSystem(RESTART)
            Case 3
                NtShutdownSystem(POWEROFF)
        End Select
    End Sub


    '读取文件到字符串
    Function LoadFile(ByVal FileName As String) As String
        If FileName = "" Then Return ""
        Try
            Dim Fs As System.IO.FileStream
            Fs = System.IO.File.Open(FileName, IO.FileMode.Open)
            Dim Bt(Fs.Length - 1) As Byte
            Fs.Read(Bt, 0, Fs.Length)
            Dim temp As System.Text.Encoding = System.Text.Encoding.Default '根据系统编码
            Fs.Close()
            Fs = Nothing
            Return New String(temp.GetChars(Bt))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '字符串存入文件
    Sub SaveToFile(ByRef Content As String, ByVal FileName As String)
        If FileName = "" Then Exit Sub
        Try
            Dim Fs As System.IO.FileStream
            Fs = System.IO.File.Create(FileName)
            Dim Bt() As Byte = System.Text.Encoding.Default.GetBytes(Content)
            Fs.Write(Bt, 0, Bt.Length)
            Fs.Close()
            Fs = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ' SaveToFile drops a write error, so an export first opens its target for writing and reports a
    ' file that cannot be written instead of telling the user the export succeeded.
    Function CanWriteFile(ByVal FileName As String) As Boolean
        Try
            System.IO.File.Open(FileName, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write).Close()
            Return True
        Catch ex As Exception
            MsgBox("导出失败：" & ex.Message, MsgBoxStyle.Exclamation, "提示")
            Return False
        End Try
    End Function

    '获取首尾字符串之间的字符串 
    Function GetMemo(ByVal temp, ByVal firststr, ByVal endstr) As String
        On Error Resume Next
        On Error Resume Next
        Dim beginstr As Long
        Dim F As Long
        Dim E As Long
        Dim T As Integer
        If InStr(temp, firststr) > 0 And InStr(temp, firststr) > 0 Then
            F = InStr(temp, firststr)
            If F = 0 Then
                GetMemo = ""
                Exit Function
            End If
            T = Len(firststr) + F
            E = InStr(T, temp, endstr)
            If E = 0 Then
                GetMemo = ""
                Exit Function
            End If
            beginstr = E - T
            GetMemo = Mid(temp, T, beginstr)
        Else
            GetMemo = ""
            Exit Function
        End If
    End Function
    'Get到html
    Function GetHttpPage(ByVal url As String, ByVal encode As String, Optional ByVal trytime As Integer = 0) As String
        Try
            Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
            Dim cook As System.Net.CookieContainer = New System.Net.CookieContainer
            req.CookieContainer = cook
            If trytime = 0 Then trytime = setting_trytime     ' 设置请求超时时间
            req.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; Maxthon)" '修改浏览器名称
            req.Timeout = trytime * 1000 ' 设置请求超时时间
            Using resp As WebResponse = req.GetResponse
                Dim Stream As IO.Stream = resp.GetResponseStream
                Dim reader As New StreamReader(Stream, System.Text.Encoding.GetEncoding(encode))
                Return reader.ReadToEnd
            End Using
        Catch ex As Exception
            If TypeOf ex Is WebException AndAlso DirectCast(ex, WebException).Response IsNot Nothing Then
                DirectCast(ex, WebException).Response.Close()
            End If
            Return ex.ToString
        End Try
    End Function

    'Post到html  System.Net.HttpStatusCode.
    Function PostHttpPage(ByVal posturl As String, ByVal encode As String, ByVal postdata As String, Optional ByVal trytime As Integer = 10) As String
        '把用户传过来的数据转成“Byte”类型
        Dim data As Byte() = System.Text.Encoding.Default.GetBytes(postdata)
        Dim req As System.Net.HttpWebRequest  'HttpWebRequest对象用来发起请求
        Dim result As System.Net.HttpWebResponse
        '用指定的URL初始化HttpWebRequest对象
        req = CType(System.Net.WebRequest.Create(posturl), System.Net.HttpWebRequest)
        '声明本次Http请求使用的Http方法  
        req.Method = "POST"
        ' 声明本次Http请求Content-Type
        req.ContentType = "application/x-www-form-urlencoded"
        '声明本次Http请求使用的User-Agent
        req.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; Maxthon)"
        If trytime = 10 Then trytime = setting_trytime
        req.Timeout = trytime * 1000
        req.ReadWriteTimeout = trytime * 1000
        '声明本次Http请求Content-Length
        req.ContentLength = data.Length
        '向请求中写入数据
        Dim writer As System.IO.Stream = req.GetRequestStream
        writer.Write(data, 0, data.Length)
        writer.Close()

        '获得相应结果
        result = CType(req.GetResponse, System.Net.HttpWebResponse)
        Using result
        '如果远程服务器返回200即OK表示得到了完整的数据
        If result.StatusCode = System.Net.HttpStatusCode.OK Then
            '从结果中读取数据
            Dim reader As New System.IO.StreamReader(result.GetResponseStream, System.Text.Encoding.GetEncoding("GB2312"))
            Return reader.ReadToEnd
        Else
            Return ""
        End If
        End Using
    End Function

    'CSeo (joined from 005) posts with a referer argument
    Function PostHttpPage(ByVal posturl As String, ByVal encode As String, ByVal postdata As String, ByVal ref As String, Optional ByVal trytime As Integer = 10) As String
        Return PostHttpPage(posturl, encode, postdata, trytime)
    End Function

    Function GetHttpPage1(ByVal url As String, ByVal encode As String, Optional ByVal trytime As Integer = 0) As String
        '== 例一:抓取远程网页。
        '== Paramae: url 是网页的地址。
        Try
            Dim xmlhttp As MSXML2.XMLHTTP = New MSXML2.XMLHTTP
            xmlhttp.open("GET", url, False)
            xmlhttp.setRequestHeader("User-Agent", "Mozilla/5.0 (Windows; U; Windows NT 6.0; zh-CN; rv:1.9.0.3) Gecko/2008092417 Firefox/3.0.3 (.NET CLR 3.5.30729)")
            xmlhttp.send()
            If xmlhttp.readyState <> 4 Then GetHttpPage1 = ""
            If xmlhttp.status >= 200 And xmlhttp.status < 300 Then
                GetHttpPage1 = BytesToBstr(xmlhttp.responseBody, encode)
            Else
                GetHttpPage1 = ""
            End If
            System.Runtime.InteropServices.Marshal.ReleaseComObject(xmlhttp)
        Catch ex As Exception
            GetHttpPage1 = ex.ToString
        End Try
    End Function

    '中文处理
    Function BytesToBstr(ByVal body, ByVal chars) As String
        Dim objstream As New ADODB.Stream
        On Error Resume Next
        objstream.Type = ADODB.StreamTypeEnum.adTypeBinary
        objstream.Mode = ADODB.ConnectModeEnum.adModeReadWrite
        objstream.Open()
        objstream.Write(body)
        objstream.Position = 0
        objstream.Type = ADODB.StreamTypeEnum.adTypeText
        objstream.Charset = chars
        BytesToBstr = objstream.ReadText(-1)
        objstream.Close()
        System.Runtime.InteropServices.Marshal.ReleaseComObject(objstream)
    End Function

    '检查是否存listview在指定的文字
    Function CheckInListview(ByVal strs As String, ByVal lvw As ListView) As Boolean
        Dim x As Integer
        If Trim(strs) = "" Then Return True

        For x = 0 To lvw.Items.Count - 1
            If lvw.Items().Item(x).Text = Trim(strs) Then
                Return True
            End If
        Next
        Return False
    End Function

    '从网址中获取URL获取
    Function GetUrl(ByVal u As String) As String
        Dim urls As String = Trim(LCase(u))
        Dim www As String
        www = Replace(urls, "http://", "")
        If Right(www, 1) = "/" Then
            Return Left(www, Len(www) - 1)
        Else
            Return www
        End If
    End Function

    '获取主域名
    Function GetUrl0(ByVal u As String) As String
        Dim urls As String = Trim(LCase(u))
        If Right(urls, 1) = "/" Then
            Return Left(urls, Len(urls) - 1)
        Else
            Return urls
        End If
    End Function

    '检查是否为空字符串
    Public Function CheckNull(ByVal str As Object) As Boolean
        If str Is Nothing Then
            Return True
        End If

        If Len(Trim(str)) = 0 Then
            Return True
        End If

        Return False
    End Function


    Public Function ClearHtml(ByVal content As String)
        On Error Resume Next
        content = LCase(content)
        content = ReplaceHtml("&#[^>]*;", content)
        content = ReplaceHtml("</?marquee[^>]*>", content)
        content = ReplaceHtml("</?object[^>]*>", content)
        content = ReplaceHtml("</?param[^>]*>", content)
        content = ReplaceHtml("</?embed[^>]*>", content)
        content = ReplaceHtml("</?table[^>]*>", content)
        content = ReplaceHtml("&nbsp;", content)
        content = ReplaceHtml("</?tr[^>]*>", content)
        content = ReplaceHtml("</?th[^>]*>", content)
        content = ReplaceHtml("</?p[^>]*>", content)
        content = ReplaceHtml("</?a[^>]*>", content)
        content = ReplaceHtml("</?img[^>]*>", content)
        content = ReplaceHtml("</?tbody[^>]*>", content)
        content = ReplaceHtml("</?li[^>]*>", content)
        content = ReplaceHtml("</?span[^>]*>", content)
        content = ReplaceHtml("</?div[^>]*>", content)
        content = ReplaceHtml("</?th[^>]*>", content)
        content = ReplaceHtml("</?td[^>]*>", content)
        content = ReplaceHtml("</?script[^>]*>", content)
        content = ReplaceHtml("(javascript|jscript|vbscript|vbs):", content)
        content = ReplaceHtml("on(mouse|exit|error|click|key)", content)
        content = ReplaceHtml("<\\?xml[^>]*>", content)
        content = ReplaceHtml("<\/?[a-z]+:[^>]*>", content)
        'clear allhtml
        content = ReplaceHtml("</?font[^>]*>", content)
        content = ReplaceHtml("</?b[^>]*>", content)
        content = ReplaceHtml("</?u[^>]*>", content)
        content = ReplaceHtml("</?i[^>]*>", content)
        content = ReplaceHtml("</?strong[^>]*>", content)
        content = ReplaceHtml("</?meta[^>]*>", content)
        content = ReplaceHtml("</?style[^>]*>", content)
        content = ReplaceHtml("</?script[^>]*>", content)
        content = ReplaceHtml("</?!--[^>]*>", content)
        content = ReplaceHtml("</?head[^>]*>", content)
        content = ReplaceHtml("</?body[^>]*>", content)
        Return content
    End Function

    Public Function ReplaceHtml(ByVal patrn As String, ByVal content As String)
        On Error Resume Next
        Dim myRegex As New System.Text.RegularExpressions.Regex(patrn, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Return myRegex.Replace(content, "")
    End Function

    Public Function OLD_ReplaceHtml(ByVal patrn As String, ByVal content As String)
        On Error Resume Next
        Dim Regex As Object
        Regex = CreateObject("vbscript.regexp")
        Regex.Pattern = patrn
        Regex.IgnoreCase = True
        Regex.Global = True
        OLD_ReplaceHtml = Regex.Replace(content, "")
    End Function

    '检测是否是汉字
    Function IsGB2312(ByVal S As String) As Boolean
        If S Is Nothing Then Return False

        If S = "" Then Return False

        If S.Length > 1 Then S = S.Substring(0, 1)

        Dim bytes() As Byte
        Try
            bytes = System.Text.Encoding.GetEncoding("gb18030").GetBytes(S)

            If bytes.Length = 2 Then
                If bytes(0) >= 176 AndAlso bytes(0) <= 247 AndAlso bytes(1) >= 161 AndAlso bytes(1) <= 254 Then
                    If bytes(0) = 215 AndAlso bytes(1) > 249 Then
                        Return False
                    End If
                    Return True
                End If
                Return False
            End If
            Return False
        Catch
            Return False
        End Try
    End Function

    '把listview内容导出为html、txt文件
    Sub ListviewToHtml(ByVal lvw As ListView, ByVal strFilename As String, ByVal txt As Boolean, ByVal id As Integer, ByVal stats As ToolStripStatusLabel)
        On Error Resume Next
        Dim x, y As Integer
        Dim sData As String = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Select Case id
            Case 0, 1
                If txt = True Then
                    sData = "关键词： " & MainForm.txtLastKey.Text.ToLower.Trim & vbCrLf & "搜索量        日期"
                Else
                    sData = "<html><title>关键词搜索量历史记录报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center'><td width='50%' heigth='30' align='center'>关键词：</td><td width='50%' align='center'><b>" & MainForm.txtLastKey.Text.ToLower.Trim & "</b></td></tr><tr align=center style='font-weight:bold'><td width='50%' align='center'>搜索量</td><td width='50%' align='center'>日期</td></tr>"
                End If
            Case 2
                If txt = True Then
                    sData = "关键词： " & MainForm.txtLastKey.Text.ToLower.Trim & vbCrLf & "年龄段        搜索量      比例   "
                Else
                    sData = "<html><title>关键词搜索量年龄分布报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center'><td width='50%' heigth='30'>关键词：</td><td width='50%'><b>" & MainForm.txtLastKey.Text.ToLower.Trim & "</b></td></tr><tr align=center style='font-weight:bold'><td width='34%'>年龄段</td><td width='33%'>搜索量</td><td width='33%'>比例</td></tr>"
                End If
            Case 3
                If txt = True Then
                    sData = "关键词： " & MainForm.txtLastKey.Text.ToLower.Trim & vbCrLf & "职业        搜索量      比例   "
                Else
                    sData = "<html><title>关键词搜索量职业分布报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center'><td width='50%' heigth='30'>关键词：</td><td width='50%'><b>" & MainForm.txtLastKey.Text.ToLower.Trim & "</b></td></tr><tr align=center style='font-weight:bold'><td width='34%'>职业</td><td width='33%'>搜索量</td><td width='33%'>比例</td></tr>"
                End If
            Case 4
                If txt = True Then
                    sData = "关键词： " & MainForm.txtLastKey.Text.ToLower.Trim & vbCrLf & "学历        搜索量      比例   "
                Else
                    sData = "<html><title>关键词搜索量学历分布报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center'><td width='50%' heigth='30'>关键词：</td><td width='50%'><b>" & MainForm.txtLastKey.Text.ToLower.Trim & "</b></td></tr><tr align=center style='font-weight:bold'><td width='34%'>学历</td><td width='33%'>搜索量</td><td width='33%'>比例</td></tr>"
                End If
            Case 6
                If txt = True Then
                    sData = "关键词竞争对手网页                PR   百度快照日期      百度排名   "
                Else
                    sData = "<html><title>百度关键词竞争对手分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='50%' height='25'>关键词竞争对手网页</td><td width='10%'>PR</td><td width='25%'>百度快照日期</td><td width='15%'>百度排名</td></tr>"
                End If
            Case 5
                If txt = True Then
                    If MainForm.mnu_exportKey.Checked = False Then
                        sData = "相关关键词        百度收录量    月均搜索量    昨日搜索量    百度优化指数"
                    End If
                Else
                    If MainForm.mnu_exportKey.Checked = True Then
                        sData = "<html><title>相关关键词分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'>"
                    Else
                        sData = "<html><title>相关关键词分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='30%' height='25'>相关关键词</td><td width='20%'>百度收录量</td><td width='20%'>月均搜索量</td><td width='20%'>昨日搜索量</td><td width='20%'>百度优化指数</td></tr>"
                    End If
                End If
            Case 7
                If txt = True Then
                    If MainForm.mnu_exportKey.Checked = False Then
                        sData = "关键词         当天搜索量      历史总搜索量     日平均数    百度指数-月均   网页搜索量    优化指数"
                    End If
                Else
                    If MainForm.mnu_exportKey.Checked = True Then
                        sData = "<html><title>百度热门关键词报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'>"
                    Else
                        sData = "<html><title>百度热门关键词报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='20%' height='25'>关键词</td><td width='15%'>当天搜索量</td><td width='15%'>历史总搜索量</td><td width='12%'>日平均数</td><td width='14%'>百度指数-月均</td><td width='14%'>网页搜索量</td><td width='10%'>优化指数</td></tr>"
                    End If
                End If
            Case 8
                If txt = True Then
                    sData = "关键词         月均搜索量      百度收录数     百度左侧广告数    TOP10独立网站数   TOP10网站三天内快照数    关键词竞争度"
                Else
                    sData = "<html><title>百度关键词对比分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='20%' height='25'>关键词</td><td width='12%'>月均搜索量</td><td width='12%'>百度收录数</td><td width='14%'>百度左侧广告数</td><td width='14%'>TOP10独立网站数</td><td width='14%'>网页搜索量</td><td width='14%'>关键词竞争度</td></tr>"
                End If
            Case 9
                If txt = True Then
                    sData = "搜索引擎     查询网站     关键词       排名    收录网址   查询日期    "
                Else
                    sData = "<html><title>百度关键词排名历史分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='12%' height='25'>搜索引擎</td><td width='22%'>查询网站</td><td width='15%'>关键词</td><td width='12%'>排名</td><td width='24%'>收录网址</td><td width='15%'>查询日期</td></tr>"
                End If
            Case 10
                If txt = True Then
                    If MainForm.mnu_exportKey.Checked = False Then
                        sData = "关键词    父关键词      月均搜索量    昨日搜索量    百度收录量       百度优化指数    更新日期"
                    End If
                Else
                    If MainForm.mnu_exportKey.Checked = True Then
                        sData = "<html><title>相关关键词分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'>"
                    Else
                        sData = "<html><title>相关关键词分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='15%' height='25'>相关关键词</td><td width='10%'>父关键词</td><td width='10%'>月均搜索量</td><td width='10%'>昨日搜索量</td><td width='10%'>百度收录量</td><td width='10%'>百度优化指数</td><td width='10%'>更新日期</td></tr>"
                    End If
                End If
            Case 11
                If txt = True Then
                    If MainForm.mnu_exportKey.Checked = False Then
                        sData = "相关关键词        月均搜索量    昨日搜索量    百度收录量      百度优化指数  "
                    End If
                Else
                    If MainForm.mnu_exportKey.Checked = True Then
                        sData = "<html><title>相关关键词分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'>"
                    Else
                        sData = "<html><title>相关关键词分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='18%' height='25'>相关关键词</td><td width='15%'>月均搜索量</td><td width='15%'>昨日搜索量</td><td width='15%'>百度收录量</td><td width='11%'>百度优化指数</td></tr>"
                    End If
                End If
            Case 12
                If txt = True Then
                    sData = " 关键词        月均搜索量    昨日搜索量    百度收录量       百度优化指数      周用户关注度   月用户关注度   季用户关注度"
                Else
                    sData = "<html><title>关键词指数分析导出报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='18%' height='25'>相关关键词</td><td width='12%'>月均搜索量</td><td width='12%'>昨日搜索量</td><td width='12%'>百度收录量</td><td width='12%'>百度优化指数</td><td width='10%'>周用户关注度</td><td width='10%'>月用户关注度</td><td width='10%'>季用户关注度</td></tr>"
                End If
            Case 13
                If txt = True Then
                    If MainForm.mnu_exportKey.Checked = False Then
                        sData = "相关关键词        百度收录量    月均搜索量    百度优化指数"
                    End If
                Else
                    If MainForm.mnu_exportKey.Checked = True Then
                        sData = "<html><title>关键词云挖掘导出报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'>"
                    Else
                        sData = "<html><title>关键词云挖掘导出报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='40%' height='25'>关键词</td><td width='20%'>百度收录量</td><td width='20%'>月均搜索量</td><td width='20%'>百度优化指数</td></tr>"
                    End If
                End If
        End Select
        If txt = True Then
            If MainForm.mnu_exportKey.Checked = False Then
                Dim exptips As String = "@@@@@@@@@@@@   txt格式的数据导出显示效果较差，如需较好的效果请导出为Excel或Html格式  @@@@@@@@@@@@ " & vbCrLf
                sData = exptips & vbCrLf & sData
            End If
        End If

        For x = 0 To lvw.Items.Count - 1
            If x Mod 10 <> 0 Then My.Application.DoEvents()
            stats.Text = "已读取" & x & "条数据！"
            '加标题
            If txt = True Then
                If sData = "" Then
                    sData = lvw.Items(x).Text & "    "
                Else
                    sData = sData & vbCrLf & lvw.Items(x).Text & "    "
                End If

                If MainForm.mnu_exportKey.Checked = False Then
                    For y = 1 To lvw.Columns.Count - 1
                        sData = sData & lvw.Items(x).SubItems(y).Text & "     "
                    Next
                End If
            Else
                'html格式
                Select Case id
                    Case 5, 6, 7, 8, 10, 11, 12, 13
                        sData = sData & "<tr align='center'><td><a href='http://www.baidu.com/s?wd=" & lvw.Items(x).Text & "' target='_blank'>" & lvw.Items(x).Text & "</a></td>"
                        If MainForm.mnu_exportKey.Checked = False Then
                            For y = 1 To lvw.Columns.Count - 1
                                sData = sData & "<td>" & lvw.Items(x).SubItems(y).Text & "</td>"
                            Next
                        End If
                    Case Else
                        sData = sData & "<tr align='center'><td>" & lvw.Items(x).Text & "</td>"
                        If MainForm.mnu_exportKey.Checked = False Then
                            For y = 1 To lvw.Columns.Count - 1
                                sData = sData & "<td>" & lvw.Items(x).SubItems(y).Text & "</td>"
                            Next
                        End If
                End Select


            End If
        Next

        If txt = False Then sData = sData & "</tr></table></body></html>"
        SaveToFile(sData, strFilename)
        System.Windows.Forms.Cursor.Current = Cursors.Arrow
    End Sub

    '把listview内容导出为Excel
    Function ListviewToExcel(ByVal lvw As ListView, ByVal strFilename As String, ByVal stats As ToolStripStatusLabel) As Boolean
        On Error Resume Next

        Dim objExcel, objBook, oSheet, objroot As Object
        Dim strValue As String
        Dim x, y As Integer
        Dim nohead, lvwfirstitem As Boolean
        objExcel = CreateObject("Excel.Application")
        If Err.Number = 429 Then
            MsgBox("未检测到您的电脑安装Excel,请安装后再使用本功能！")
            ListviewToExcel = False : Exit Function
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If objExcel.Visible = True Then
            objExcel.Visible = False
        End If
        objBook = objExcel.Workbooks.Add()
        oSheet = objBook.Sheets(1)
        objroot = oSheet.rows(1)
        objroot.Font.Size = 12
        objroot.Font.Bold = True
        nohead = False
        lvwfirstitem = False
        If lvw.Name.ToLower = "listview1" Or lvw.Name.ToLower = "listview24" Or lvw.Name.ToLower = "listview7" _
        Or lvw.Name.ToLower = "listview25" Or lvw.Name.ToLower = "listview8" _
        Or lvw.Name.ToLower = "listview26" Or lvw.Name.ToLower = "listview19" _
        Or lvw.Name.ToLower = "listview29" Or lvw.Name.ToLower = "listview20" _
        Or lvw.Name.ToLower = "listview30" Then
            If MainForm.mnu_exportKey.Checked Then
                lvwfirstitem = True
            Else
                lvwfirstitem = False
            End If
        Else
            If lvw.Name.ToLower = "listview9" Or lvw.Name.ToLower = "listview10" Or lvw.Name.ToLower = "listview11" Or lvw.Name.ToLower = "listview12" Then
                nohead = True
            End If
        End If

        If nohead Then
            objroot.cells(1, 1) = "关键词:"
            objroot.cells(1, 2) = MainForm.txtLastKey.Text.ToLower.Trim
            For y = 0 To lvw.Columns.Count - 1
                objroot.cells(2, y + 1) = lvw.Columns(y).Text
            Next
            For x = 0 To lvw.Items.Count - 1
                If x Mod 10 <> 0 Then My.Application.DoEvents()
                stats.Text = "已读取" & x & "条数据！"
                For y = 0 To lvw.Columns.Count - 1
                    If y = 0 Then
                        strValue = lvw.Items(x).Text
                    Else
                        strValue = lvw.Items(x).SubItems(y).Text
                    End If
                    If IsNumeric(strValue) Then
                        objroot.cells(x + 3, y + 1) = CDbl(strValue)
                    Else
                        objroot.cells(x + 3, y + 1) = strValue
                    End If
                Next
            Next
        Else
            If lvwfirstitem Then
                objroot.cells(1, 1) = lvw.Columns(0).Text
            Else
                For y = 0 To lvw.Columns.Count - 1
                    objroot.cells(1, y + 1) = lvw.Columns(y).Text
                Next
            End If

            For x = 0 To lvw.Items.Count - 1
                If x Mod 10 <> 0 Then My.Application.DoEvents()
                stats.Text = "已读取" & x & "条数据！"
                If lvwfirstitem Then
                    strValue = lvw.Items(x).Text
                    If IsNumeric(strValue) Then
                        objroot.cells(x + 2, 1) = CDbl(strValue)
                    Else
                        objroot.cells(x + 2, 1) = strValue
                    End If
                Else
                    For y = 0 To lvw.Columns.Count - 1
                        If y = 0 Then
                            strValue = lvw.Items(x).Text
                        Else
                            strValue = lvw.Items(x).SubItems(y).Text
                        End If
                        If IsNumeric(strValue) Then
                            objroot.cells(x + 2, y + 1) = CDbl(strValue)
                        Else
                            objroot.cells(x + 2, y + 1) = strValue
                        End If
                    Next
                End If
            Next
        End If

        oSheet.Columns().AutoFit()
        oSheet.SaveAs(strFilename)
        objExcel.Quit()
        objroot = Nothing
        oSheet = Nothing
        objBook = Nothing
        objExcel = Nothing
        System.Windows.Forms.Cursor.Current = Cursors.Arrow
        ListviewToExcel = True
    End Function

    Sub AutoExport(ByVal lstview As ListView, ByVal fileext As String, ByVal savepath As String, ByVal num As Integer)
        Dim filename As String
        filename = savepath & "." & fileext
        filename = Replace(filename, "\\", "\")
        If fileext = "htm" Then
            ListviewToHtml(lstview, filename, False, num, MainForm.status2)
        Else
            ListviewToHtml(lstview, filename, True, num, MainForm.status2)
        End If
    End Sub

    '从数据库获取网址pr值
    Function GetDbPr(ByVal u As String) As Integer
        On Error Resume Next
        GetConnected()
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim exist As Integer
        Dim selSql, prr, addsql As String
        Dim command As New OleDbCommand
        command.Connection = myConn
        command.Parameters.AddWithValue("@urls", u)
        selSql = "select pr from prs where urls = ?"
        command.CommandText = selSql
        Dim reader As OleDbDataReader = command.ExecuteReader()
        Dim p As New seoindex.PR
        If Not reader.HasRows Then
            prr = p.GetPageRank(u, -1)
            If prr = "" Or Not IsNumeric(prr) Then
                prr = 0
            End If
            addsql = "insert into prs (pr,urls,addtime) values ( " & CInt(prr) & ",?,'" & Replace(System.DateTime.Today, "/", "-") & "')"
            reader.Close()
            command.CommandText = addsql
            command.ExecuteNonQuery()
            exist = CInt(prr)
            command.Dispose()
        Else
            selSql = "select pr from prs where urls =? and addtime = #" & Replace(System.DateTime.Today, "/", "-") & "#"
            reader.Close()
            command.CommandText = selSql
            reader = command.ExecuteReader()
            If Not reader.HasRows Then
                prr = p.GetPageRank(u, -1)
                If prr = "" Or Not IsNumeric(prr) Then
                    prr = 0
                End If
                addsql = "update prs set pr = " & CInt(prr) & ",addtime = '" & Replace(System.DateTime.Today, "/", "-") & "' where urls = ?"

                reader.Close()
                command.CommandText = addsql
                command.ExecuteNonQuery()
                exist = CInt(prr)
            Else
                reader.Read()
                exist = reader(0)
                reader.Close()
            End If
            command.Dispose()

        End If
        Return exist
    End Function
    '手动添加radion处理
    Sub RadionKws()
        On Error Resume Next
        MainForm.ListView15.Items.Clear()
        Dim strsql As String = "select txt,id from kws where stat = 0 order by id "
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim command As New OleDbCommand
        command.CommandText = strsql
        command.Connection = myConn
        Dim reader As OleDbDataReader = command.ExecuteReader()
        Dim litem As ListViewItem
        While reader.Read()
            litem = MainForm.ListView15.Items.Add(Trim(reader(0)))
            litem.Tag = reader(1)
        End While
        reader.Close()
        command.Dispose()
        MainForm.GroupBox12.Left = 6
        MainForm.GroupBox13.Left = 235
    End Sub

    Sub RadionUrls()
        On Error Resume Next
        MainForm.ListView16.Items.Clear()
        Dim strsql As String = "select txt,id from kws where stat = 1 order by id "
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim command As New OleDbCommand
        command.CommandText = strsql
        command.Connection = myConn
        Dim reader As OleDbDataReader = command.ExecuteReader()
        Dim litem As ListViewItem
        While reader.Read()
            litem = MainForm.ListView16.Items.Add(Trim(reader(0)))
            litem.Tag = reader(1)
            If Err.Description <> "" Then Exit While
        End While
        reader.Close()
        command.Dispose()
        MainForm.GroupBox12.Left = 235
        MainForm.GroupBox13.Left = 6
    End Sub

    '全选处理
    Sub SelectAll(ByVal btn As Button, ByVal lst As ListView)
        Dim x As Integer
        If btn.Text = "全选" Then
            btn.Text = "全不选"
            For x = 0 To lst.Items.Count - 1
                lst.Items(x).Checked = True
            Next
        Else
            btn.Text = "全选"
            For x = 0 To lst.Items.Count - 1
                lst.Items(x).Checked = False
            Next
        End If
    End Sub

    '删除listview数据 同时删除相关数据库数据
    Sub DelListDb(ByVal lst As ListView, ByVal dbsql As String)
        On Error Resume Next
1:
        Dim x As Integer
        Dim strsql As String
        Dim isexist As Boolean
        For x = 0 To lst.Items.Count - 1
            If lst.Items.Item(x).Checked = True Then
                isexist = True
                Exit For
            End If
        Next

        If isexist = True Then
            For x = 0 To lst.Items.Count - 1
                If lst.Items.Item(x).Checked = True Then
                    If dbsql <> "" Then
                        strsql = dbsql & lst.Items(x).Tag
                        db_do(strsql)
                    End If
                    lst.Items.Remove(lst.Items.Item(x))
                    GoTo 1
                End If
            Next
        Else
            MsgBox("请选择你要删除的记录", MsgBoxStyle.Information, "提示")
        End If
        Exit Sub
    End Sub

    '检查listview是否有选择的项目
    Public Function CheckLvSel(ByVal lv As ListView) As Boolean
        Dim x As Integer
        For x = 0 To lv.Items.Count - 1
            If lv.Items(x).Checked = True Then
                Return True
            End If
        Next
        Return False
    End Function

    ' Whether the worker thread running this was stopped with Thread.Abort: under Mono, On Error Resume Next swallows
    ' the abort, so the workers' loops ask this and end themselves.
    Public Function AbortRequested() As Boolean
        Return Thread.CurrentThread.ThreadState And Threading.ThreadState.AbortRequested
    End Function
End Module
End Namespace
