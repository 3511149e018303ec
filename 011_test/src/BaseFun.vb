' Holds the program's shared state and the helpers its forms call: database connection objects,
' settings from the application config and the current user's registry, the synonym lists, and
' routines for files, HTTP fetching, HTML stripping, ListView handling and text rewriting. InitReg
' reads SoftVer, so InitSoft must run first. GetHttpPage falls back to setting_trytime, which
' InitReg fills. The rewrite pipeline wyc reads one rule row from the wyc table and applies its
' steps in a fixed order. It takes its synonym pairs from easystr or hardstr, so InitWords must
' have run before it.
Imports MySQLDriverCS
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Xml
Imports System.IO
Imports System.Management
Imports System.Text
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Module BaseFun
    ''定义本地数据库连接
    Public myConn As OleDb.OleDbConnection
    ''定义词库数据库连接
    Public dictConn As OleDb.OleDbConnection
    ''定义本地access数据库连接
    Public accessConn As OleDb.OleDbConnection
    ''定义远程sqlserver数据库连接
    Public sqlserverConn As SqlConnection
    ''定义远程mysql数据连接
    Public mysqlConn As MySQLConnection


    ''定义注册机
    Public isSB As Boolean

    ''' <summary>
    ''' Version string that InitReg rebuilds on every start from SoftVer, or from CurrentVer when
    ''' SoftVer is empty, and then writes back to the registry.
    ''' </summary>
    Public ver As String
    Public remotever As String
    ''定义软件更新地址
    Public SoftUrl As String
    ''定义软件信息
    Public SoftInfo As String
    ''' <summary>
    ''' Filled from the SoftVer app setting. When it is empty, the built-in CurrentVer is used as
    ''' the version.
    ''' </summary>
    Public SoftVer As String
    ''' <summary>
    ''' Synonym pairs packed as "word#synonym|word#synonym|". It holds only kws rows with stat = 1
    ''' plus every mykws row, and wyc uses it when the rule's moshi is 0.
    ''' </summary>
    Public easystr As String
    ''' <summary>
    ''' Same "word#synonym|" format as easystr, but it holds every kws row plus every mykws row. wyc
    ''' uses it when moshi is not 0.
    ''' </summary>
    Public hardstr As String
    Public setting_issave As String
    Public setting_autologin As String
    Public setting_user As String
    Public setting_pass As String
    Public setting_loginmode As String
    Public expdate As String
    Public setting_autosave As String
    Public setting_autosavetype As String
    Public setting_autosavepath As String
    Public setting_autosavenum As String
    ''' <summary>
    ''' Timeout in seconds, stored as text. GetHttpPage multiplies it by 1000, so the default "10"
    ''' gives a 10000 ms request timeout.
    ''' </summary>
    Public setting_trytime As String
    Public setting_autoscroll As String
    Public setting_setse As String

    ''关机所用到的
    Const SE_SHUTDOWN_PRIVILEGE As Long = 19
    ''' <summary>
    ''' Shutdown actions passed to NtShutdownSystem. TurboShutdown maps its Index 1, 2 and 3 onto
    ''' these values 0, 1 and 2.
    ''' </summary>
    Const ShutDown As Long = 0
    Const RESTART As Long = 1
    Const POWEROFF As Long = 2
    ''' <summary>
    ''' Enables or disables a privilege for the process. The previous state comes back through
    ''' OldValue, and TurboShutdown ignores it.
    ''' </summary>
    Private Declare Function RtlAdjustPrivilege Lib "ntdll" (ByVal Privilege As Integer, ByVal NewValue As Integer, ByVal NewThread As Integer, ByRef OldValue As Integer) As Integer
    Private Declare Function NtShutdownSystem Lib "ntdll" (ByVal ShutdownAction As Integer) As Integer
    ''' <summary>
    ''' Key path under HKEY_CURRENT_USER. Every registry routine here opens it, or creates it if it
    ''' is missing.
    ''' </summary>
    Dim RegPath As String = "Software\lormevio\Config"
    ''定义基础名称
    Public BaseName As String = "天工伪原创软件"
    ''' <summary>
    ''' SoftName and SoftKey stay empty until InitSoft copies them from the application config.
    ''' </summary>
    Public SoftName As String = ""
    Public SoftKey As String = ""
    ''' <summary>
    ''' Fallback version used when the config has no SoftVer.
    ''' </summary>
    Public CurrentVer As String = "1.2"
    ''验证url
    Public chkloginUrl As String = "http://www.ralvitro.example/lormevio_user.html"
    ''验证数据库服务器(app.config SqlServer)
    Public SqlServer As String = ""
    ''建立数据库连接
    Public Sub GetConnected()
        ''定义本地数据库
        Dim ConnectionString1 As String = "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & Application.StartupPath & "\db.db"
        ' The connections are only constructed here and not opened. Both point at Jet database
        ' files in the program's startup folder.
        myConn = New OleDb.OleDbConnection(ConnectionString1)
        ''定义词库数据库
        Dim ConnectionString2 As String = "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & Application.StartupPath & "\dict.db"
        dictConn = New OleDb.OleDbConnection(ConnectionString2)


    End Sub
    ''初始化软件
    Public Sub InitSoft()
        ' Lets a failing AppSettings lookup leave its field as it was and carry on with the next
        ' setting.
        On Error Resume Next
        SoftInfo = "是一款集内容采集、伪原创、发布为一体的综合性网站内容处理软件。其核心功能是多伪原创规则处理机制、满足不同网站需求，超强数据采集功能、支持通用采集和规则采集，数据库（Access、SQLServer、MySQL）批量伪原创和发布功能..."
        SoftKey = System.Configuration.ConfigurationManager.AppSettings("SoftKey")
        SoftName = System.Configuration.ConfigurationManager.AppSettings("SoftName")
        SoftUrl = System.Configuration.ConfigurationManager.AppSettings("SoftUrl")
        SoftVer = System.Configuration.ConfigurationManager.AppSettings("SoftVer")
        SqlServer = System.Configuration.ConfigurationManager.AppSettings("SqlServer")
        ' VB string comparison treats Nothing as an empty string, so either test alone already
        ' catches a missing SoftUrl.
        If SoftUrl Is Nothing Or SoftUrl = "" Then
            SoftUrl = "http://www.ralvitro.example/"
        End If
    End Sub
    ''读取同义词库:柔和替换用常用词(stat=1)和自定义词库,暴力替换用全部
    Public Sub InitWords()
        On Error Resume Next
        Dim easy As New StringBuilder
        Dim hard As New StringBuilder
        ' Every kws row goes into hardstr, and only rows whose stat is 1 also go into easystr. For
        ' example, a row ("A","B",1) adds "A#B|" to both strings, while stat 0 adds it to hardstr
        ' only.
        Dim rs As OleDb.OleDbDataReader = db_record("select kws1,kws2,stat from kws")
        ' If the query returns no reader, the routine exits early and easystr and hardstr keep
        ' whatever they held before.
        If rs Is Nothing Then Exit Sub
        While rs.Read()
            If rs(2) = 1 Then easy.Append(rs(0) & "#" & rs(1) & "|")
            hard.Append(rs(0) & "#" & rs(1) & "|")
        End While
        rs.Close()
        ' Custom pairs from mykws are added to both lists, so they apply in both the gentle and
        ' the full replacement modes.
        rs = db_record("select kws1,kws2 from mykws")
        If rs Is Nothing Then Exit Sub
        While rs.Read()
            easy.Append(rs(0) & "#" & rs(1) & "|")
            hard.Append(rs(0) & "#" & rs(1) & "|")
        End While
        rs.Close()
        easystr = easy.ToString
        hardstr = hard.ToString
    End Sub
    ''初始化注册表
    Public Sub InitReg()
        ' Errors are suppressed, so a key that cannot be opened makes the remaining lines fail
        ' silently and the settings stay unset.
        On Error Resume Next
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim r As Microsoft.Win32.RegistryKey
        r = Registry.CurrentUser
        ' The key is opened writable. If it is missing, it is created and opened again, so regkey
        ' is set from then on.
        regkey = r.OpenSubKey(RegPath, True)
        If regkey Is Nothing Then
            r.CreateSubKey(RegPath)
            regkey = r.OpenSubKey(RegPath, True)
        End If
        ''版本
        ver = regkey.GetValue("ver")
        If SoftVer Is Nothing Or SoftVer = "" Then
            ver = CurrentVer
        Else
            ver = SoftVer
        End If
        regkey.SetValue("ver", ver)
      
        ''自动登陆
        setting_autologin = regkey.GetValue("setting_autologin")
        If setting_autologin Is Nothing Then
            regkey.SetValue("setting_autologin", "")
            setting_autologin = ""
        End If

        ''是否保存密码
        setting_issave = regkey.GetValue("setting_issave")
        If setting_issave Is Nothing Then
            regkey.SetValue("setting_issave", "")
            setting_issave = ""
        End If
        setting_user = regkey.GetValue("setting_user")
        If setting_user Is Nothing Then
            regkey.SetValue("setting_user", "")
            setting_user = ""
        End If
        setting_pass = regkey.GetValue("setting_pass")
        If setting_pass Is Nothing Then
            regkey.SetValue("setting_pass", "")
            setting_pass = ""
        End If
        ''自动保存
        setting_autosave = regkey.GetValue("setting_autosave")
        If setting_autosave Is Nothing Then
            regkey.SetValue("setting_autosave", "0")
            setting_autosave = "0"
        End If
        setting_autosavetype = regkey.GetValue("setting_autosavetype")
        If setting_autosavetype Is Nothing Then
            regkey.SetValue("setting_autosavetype", "1")
            setting_autosavetype = "1"
        End If
        setting_autosavepath = regkey.GetValue("setting_autosavepath")
        If setting_autosavepath Is Nothing Then
            regkey.SetValue("setting_autosavepath", Application.StartupPath)
            setting_autosavepath = Application.StartupPath
        End If
        setting_autosavenum = regkey.GetValue("setting_autosavenum")
        If setting_autosavenum Is Nothing Then
            regkey.SetValue("setting_autosavenum", "10")
            setting_autosavenum = "10"
        End If
        setting_trytime = regkey.GetValue("setting_trytime")
        If setting_trytime Is Nothing Then
            regkey.SetValue("setting_trytime", "10")
            setting_trytime = "10"
        End If
        setting_autoscroll = regkey.GetValue("setting_autoscroll")
        If setting_autoscroll Is Nothing Then
            regkey.SetValue("setting_autoscroll", "0")
            setting_autoscroll = "0"
        End If
        setting_setse = regkey.GetValue("setting_setse")
        If setting_setse Is Nothing Then
            regkey.SetValue("setting_setse", "1")
            setting_setse = "1"
        End If
        regkey.Close()
    End Sub

    ''更新注册表
    Public Sub SetRegUser()
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim r As Microsoft.Win32.RegistryKey
        r = Registry.CurrentUser
        regkey = r.OpenSubKey(RegPath, True)
        If regkey Is Nothing Then
            r.CreateSubKey(RegPath)
            regkey = r.OpenSubKey(RegPath, True)
        End If
        regkey.SetValue("setting_user", setting_user)
        regkey.SetValue("setting_pass", setting_pass)
        regkey.SetValue("setting_issave", setting_issave)
        regkey.SetValue("setting_autologin", setting_autologin)
        r.Close()
        regkey.Close()
    End Sub
    ''' <summary>
    ''' Saves only the autosave group. SetRegUser and SetRegSys save the other groups, and InitReg
    ''' reads all of them back.
    ''' </summary>
    Public Sub SetRegAutoSave()
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim r As Microsoft.Win32.RegistryKey
        r = Registry.CurrentUser
        regkey = r.OpenSubKey(RegPath, True)
        If regkey Is Nothing Then
            r.CreateSubKey(RegPath)
            regkey = r.OpenSubKey(RegPath, True)
        End If
        regkey.SetValue("setting_autosave", setting_autosave)
        regkey.SetValue("setting_autosavetype", setting_autosavetype)
        regkey.SetValue("setting_autosavepath", setting_autosavepath)
        regkey.SetValue("setting_autosavenum", setting_autosavenum)
        r.Close()
        regkey.Close()
    End Sub
    ''' <summary>
    ''' Saves the request timeout, the auto-scroll flag and setse, which are the values InitReg
    ''' defaults to "10", "0" and "1".
    ''' </summary>
    Public Sub SetRegSys()
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim r As Microsoft.Win32.RegistryKey
        r = Registry.CurrentUser
        regkey = r.OpenSubKey(RegPath, True)
        If regkey Is Nothing Then
            r.CreateSubKey(RegPath)
            regkey = r.OpenSubKey(RegPath, True)
        End If
        regkey.SetValue("setting_trytime", setting_trytime)
        regkey.SetValue("setting_autoscroll", setting_autoscroll)
        regkey.SetValue("setting_setse", setting_setse)
        r.Close()
        regkey.Close()
    End Sub
    ''获取网卡地址（注册机用到的）
    Public Function GetMac() As String
        ' Queries WMI for network adapter configurations and takes the MAC of the first one with
        ' IPEnabled set. Colons become hyphens, so "AA:BB" gives "AA-BB". If no enabled adapter is
        ' found, the all-zero default is returned.
        Dim classMOS As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim mo As Object
        Dim strMac As String = "00-00-00-00-00-00"
        For Each mo In classMOS.GetInstances()
            If mo("IPEnabled") Then
                strMac = mo.Properties("MACAddress").Value.ToString()
                strMac = strMac.Replace(":", "-")
                Exit For
            End If
        Next
        Return strMac
    End Function
    ''快速关机函数
    Public Sub TurboShutdown(ByVal Index As Integer)
        ' The shutdown privilege is enabled first because NtShutdownSystem needs it. An Index
        ' other than 1, 2 or 3 only enables the privilege and does nothing else.
        Call RtlAdjustPrivilege(SE_SHUTDOWN_PRIVILEGE, 1, 0, 0)
        Select Case Index
            Case 1 '关机代码
                Call NtShutdownSystem(ShutDown)
            Case 2 '重启代码
                Call NtShutdownSystem(RESTART)
            Case 3 '关闭电源
                Call NtShutdownSystem(POWEROFF)        '三个函数都是类似的
        End Select
    End Sub
    ''通用函数－－－－－－－－－－－－－－－－－－－
    ''文件读取函数
    Public Function LoadFile(ByVal FileName As String) As String
        ' An empty name returns "" at once. Any failure to open or read the file also returns "",
        ' so the caller cannot tell an error from an empty file.
        If FileName = "" Then Return ""
        Try
            ' The buffer is sized to the whole file and read in one call. The bytes are then
            ' decoded with the system default ANSI code page, the same one SaveToFile writes with.
            Dim sR As FileStream = File.Open(FileName, FileMode.Open)
            Dim bt(sR.Length - 1) As Byte
            sR.Read(bt, 0, sR.Length)
            Dim flCode As System.Text.Encoding = System.Text.Encoding.Default
            sR.Close()
            sR = Nothing
            Return New String(flCode.GetChars(bt))
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ' 保存(创建)函数
    Public Sub SaveToFile(ByRef Content As String, ByVal FileName As String)
        If FileName = "" Then Exit Sub
        Dim wt As FileStream = Nothing
        Try
            ' File.Create truncates an existing file. The text is written in the default code
            ' page, matching LoadFile, and errors are passed on to the caller.
            wt = File.Create(FileName)
            Dim btt() As Byte
            btt = System.Text.Encoding.Default.GetBytes(Content)
            wt.Write(btt, 0, btt.Length)
            wt.Close()
            wt = Nothing
        Catch ex As Exception
            ' The stream is closed before the exception is rethrown, so the file handle is not
            ' left open.
            If wt IsNot Nothing Then wt.Close()
            Throw
        End Try
    End Sub
    ''获取网站中的指定内容函数
    Public Function GetMemo(ByVal temp, ByVal firststr, ByVal endstr) As String
        On Error Resume Next
        On Error Resume Next
        Dim StartPos, EndPos, x1 As Long
        If (InStr(temp, firststr) > 0 And InStr(temp, firststr) > 0) Then
            StartPos = InStr(temp, firststr)
            If StartPos = 0 Then
                GetMemo = ""
                Exit Function
            Else
                StartPos = StartPos + Len(firststr)
            End If
            EndPos = InStr(CInt(StartPos), temp, endstr)
            If EndPos = 0 Then
                GetMemo = ""
                Exit Function
            Else
                x1 = EndPos - StartPos
            End If
            GetMemo = Mid(temp, StartPos, x1)
        Else
            GetMemo = ""
        End If
    End Function
    ''获取采集规则的正则表达式
    Public Function trimreg(ByVal strs As String) As String
        Dim t As String = strs
        t.Replace("[", "\[")
        t.Replace("]", "\]")
        t.Replace("{", "\{")
        t.Replace("}", "\}")
        t.Replace("(", "\(")
        t.Replace(")", "\)")
        t.Replace("\", "\\")
        t.Replace("?", "\?")
        Return t
    End Function
    ''' <summary>
    ''' Turns stored placeholders back into quotes: "{-1-}" becomes a double quote and "{-2-}" a
    ''' single quote. For example, a{-1-}b becomes a"b.
    ''' </summary>
    Public Function filterrule(ByVal strs As String) As String
        Dim t As String = strs.Replace("{-1-}", """")
        t = t.Replace("{-2-}", "'")
        Return t
    End Function

    ''获取网页内容
    Public Function GetHttpPage(ByVal url As String, ByVal encode As String, Optional ByVal trytime As Integer = 0) As String
        ' Each request gets a fresh cookie container, so no cookies carry over between calls.
        ' encode is an encoding name passed to Encoding.GetEncoding, such as "utf-8". On any
        ' failure the method returns the exception text in place of the page, so callers receive
        ' that text as content.
        Try
            Dim HttpWReq As HttpWebRequest = WebRequest.Create(url)
            Dim CookieJar As New CookieContainer
            HttpWReq.CookieContainer = CookieJar
            ' A trytime of 0 means "use the saved setting". The string is converted implicitly, so
            ' "10" gives 10 seconds.
            If trytime = 0 Then
                trytime = setting_trytime
            End If
            HttpWReq.KeepAlive = True
            HttpWReq.ContentType = "application/x-www-form-urlencoded"
            HttpWReq.Accept = "text/html,application/xhtml+xml,application/xml;q=0.9,*/*;q=0.8"
            HttpWReq.UserAgent = "Mozilla/5.0 (Windows; U; Windows NT 5.2; zh-CN; rv:1.9.2.8) Gecko/20100722 Firefox/3.6.8"
            HttpWReq.Timeout = trytime * 1000
            Using HttpWResp As WebResponse = HttpWReq.GetResponse
                Dim ReceiveStream As Stream = HttpWResp.GetResponseStream
                Dim readStream As StreamReader = New StreamReader(ReceiveStream, System.Text.Encoding.GetEncoding(encode))
                Dim content As String = readStream.ReadToEnd()
                readStream.Close()
                Return content
            End Using
        Catch ex As Exception
            ' An error response still holds a connection, so it is closed before the error text is
            ' returned.
            If TypeOf ex Is WebException AndAlso DirectCast(ex, WebException).Response IsNot Nothing Then
                DirectCast(ex, WebException).Response.Close()
            End If
            Return ex.ToString
        End Try
    End Function
    ''检查列表中是否含有该值
    Public Function CheckInListview(ByVal strs As String, ByVal lvw As ListView) As Boolean
        ' Blank input counts as already present, so callers skip adding it. Items are compared
        ' with the trimmed, lower-cased value, so they only match if they were stored in lower
        ' case.
        If Trim(strs) = "" Then Return True
        For l As Integer = 0 To lvw.Items.Count - 1
            If lvw.Items(l).Text = LCase(Trim(strs)) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''去掉网址中的协议和最后的/
    Public Function GetUrl(ByVal u As String) As String
        Dim ut As String = Trim(LCase(u))
        Dim ua As String = Replace(ut, "http://", "")
        If Right(ua, 1) = "/" Then
            Return Left(ua, Len(ua) - 1)
        Else
            Return ua
        End If
    End Function
    Public Function GetUrl0(ByVal u As String) As String
        Dim ut As String = Trim(LCase(u))
        If Right(ut, 1) = "/" Then
            Return Left(ut, Len(ut) - 1)
        Else
            Return ut
        End If
    End Function
    ''检查是否空字符串
    Public Function CheckNull(ByVal str) As Boolean
        ' Returns True for Nothing, "" or text made only of spaces.
        If str Is Nothing Then Return True
        If Len(Trim(str)) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''清理HTML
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
        ' These two rules remove only the script-protocol prefix and the event-name prefix, not
        ' the rest of the attribute.
        content = ReplaceHtml("(javascript|jscript|vbscript|vbs):", content)
        content = ReplaceHtml("on(mouse|exit|error|click|key)", content)
        content = ReplaceHtml("<\\?xml[^>]*>", content)
        ' Removes namespaced tags such as <o:p>.
        content = ReplaceHtml("<\/?[a-z]+:[^>]*>", content)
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
    ''' <summary>
    ''' Case-insensitive pattern removal. Every match is replaced with an empty string.
    ''' </summary>
    Public Function ReplaceHtml(ByVal patrn As String, ByVal content As String)
        On Error Resume Next
        Dim reg As New Regex(patrn, RegexOptions.IgnoreCase)
        Return reg.Replace(content, "")
    End Function
    ''过时函数
    Public Function OLD_ReplaceHtml(ByVal patrn As String, ByVal content As String)
        On Error Resume Next
        Dim re
        re = CreateObject("vbscript.regexp", "")

        re.Pattern = patrn
        re.IgnoreCase = True
        re.Global = True
        Return re.Replace(content, "")

    End Function
    ''检查字符串是否为中文
    Public Function IsGB2312(ByVal S As String) As Boolean

        ' Only the first character is tested. It is encoded as gb18030 and must give exactly two
        ' bytes, with the lead byte in 176–247 and the trail byte in 161–254. The pair with lead
        ' 215 and trail above 249 is excluded. ASCII gives one byte, so it returns False, as does
        ' any encoding failure.
        If S Is Nothing Then Return False
        If S = "" Then Return False
        If S.Length > 1 Then S = S.Substring(0, 1)

        Dim bytes() As Byte

        Try

            bytes = System.Text.Encoding.GetEncoding("gb18030").GetBytes(S)

            If bytes.Length = 2 Then


                If (bytes(0) < 176 OrElse bytes(0) > 247 OrElse _
                bytes(1) < 161 OrElse bytes(1) > 254) Then

                    Return False

                Else

                    If (bytes(0) = 215 AndAlso bytes(1) > 249) Then

                        Return False

                    End If

                    Return True

                End If

            Else

                Return False

            End If

        Catch

            Return False

        End Try

    End Function
    

    Public Sub ListviewToHtml(ByVal lvw As ListView, ByVal strFilename As String, ByVal txt As Boolean, ByVal id As Integer)
        On Error Resume Next
    End Sub
    ''伪原创内容插入到数据库:kwspider
    Public Function KwSpiderInsert(ByVal content As String, ByVal titles As String, ByVal dts As String, ByVal htmurl As String, ByVal cls As String, ByVal i As Integer) As Boolean
        On Error Resume Next
        If content = "" Then
            Return False
        End If
        If MainForm.CheckBox2.Checked = True Then
            If Len(ClearHtml(content)) > CInt(MainForm.TextBox3.Text) Then
                ' Single quotes in the title and content become the typographic ’, while the other
                ' fields have them doubled for SQL. The current time goes into dt and dts into
                ' adddt. The result of db_do is not checked, so this path returns True.
                Dim sql As String = "insert into content (title,content,dt,adddt,htmurl,cls) values ('" & titles.Trim.Replace("'", "’") & "','" & content.Trim.Replace("'", "’") & "','" & Now() & "','" & dts.Trim.Replace("'", "''") & "','" & htmurl.Trim.Replace("'", "''") & "','" & cls.Trim.Replace("'", "''") & "')"
                db_do(sql)
                Return True
            Else
                Return False
            End If
        Else
            Dim sql As String = "insert into content (title,content,dt,adddt,htmurl,cls) values ('" & titles.Trim.Replace("'", "’") & "','" & content.Trim.Replace("'", "’") & "','" & Now() & "','" & dts.Trim.Replace("'", "''") & "','" & htmurl.Trim.Replace("'", "''") & "','" & cls.Trim.Replace("'", "''") & "')"
            db_do(sql)
            Return True
        End If
    End Function
    ''列表取消全选
    Public Sub SelectAll(ByVal btn As Button, ByVal lst As ListView)
        If btn.Text = "全选" Then
            btn.Text = "全不选"
            For l As Integer = 0 To lst.Items.Count - 1
                lst.Items.Item(l).Checked = True
            Next
        Else
            btn.Text = "全选"
            For l As Integer = 0 To lst.Items.Count - 1
                lst.Items.Item(l).Checked = False
            Next
        End If
    End Sub
    ''删除列表中的记录项
    Public Sub DelListDb(ByVal lst As ListView, ByVal dbsql As String)
        ' The label allows the scan to restart after each removal, because removing an item shifts
        ' the indexes of the ones after it.
        On Error Resume Next
step1:
        ' The Dim has no initializer, so jumping back to step1 does not reset s. After the last
        ' checked item is deleted, s is still True and no prompt appears. The prompt only shows
        ' when nothing was checked on entry.
        Dim s As Boolean
        Dim l As Integer
        Dim sql As String
        For l = 0 To lst.Items.Count - 1
            If lst.Items.Item(l).Checked = True Then
                s = True
                Exit For
            End If
        Next
        If s = True Then
            For l = 0 To lst.Items.Count - 1
                If lst.Items.Item(l).Checked = True Then
                    If dbsql <> "" Then
                        ' dbsql is a SQL prefix that the item's Tag is appended to, for example a
                        ' delete statement ending in "id=" followed by the Tag 5. An empty dbsql
                        ' removes the item from the list only.
                        sql = dbsql & lst.Items.Item(l).Tag
                        db_do(sql)
                    End If
                    lst.Items.Remove(lst.Items.Item(l))
                    GoTo step1
                End If
            Next
        Else
            MsgBox("请选择你要删除的记录", vbInformation, "提示")
        End If
    End Sub
    ''内容管理中，按类别和日期获取内容
    Public Sub GetContent(ByVal lv As ListView, ByVal ct As String, ByVal dt As String)

        Dim rd As OleDb.OleDbDataReader
        Dim sql As String
        If ct.Trim = "所有分类" Then
            sql = "select * from content where 1=1"
        Else
            sql = "select * from content where cls = '" & ct.Trim.Replace("'", "''") & "'"
        End If
        Select Case dt.Trim
            Case "最近一天"
                If Hour(Now()) < 8 Then
                    ' Date.Today is written into the SQL as a date string in the current culture's
                    ' format.
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=2 "
                Else

                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=1 "
                End If
            Case "最近三天"
                If Hour(Now()) < 8 Then
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=4 "
                Else
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=3 "
                End If
            Case "最近一周"
                If Hour(Now()) < 8 Then
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=8 "
                Else
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=7 "
                End If
            Case "最近一月"
                If Hour(Now()) < 8 Then
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=31 "
                Else
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=30 "
                End If
            Case "所有日期"
        End Select
        sql = sql & " order by id desc"
        rd = db_record(sql)
        lv.Items.Clear()
        Dim ii As Integer
        While rd.Read()
            Dim lvi As New ListViewItem
            lvi.Text = rd("title")
            lvi.SubItems.Add(IIf(IsDBNull(rd("cls")), "", rd("cls")))
            lvi.SubItems.Add(IIf(IsDBNull(rd("dt")), "", rd("dt")))
            lvi.SubItems.Add(IIf(IsDBNull(rd("adddt")), "", rd("adddt")))
            lvi.SubItems.Add(IIf(IsDBNull(rd("author")), "", rd("author")))
            lvi.SubItems.Add(IIf(IsDBNull(rd("fromwhere")), "", rd("fromwhere")))
            lv.Items.Add(lvi)
            ' The first column is stored in Tag. DelListDb appends that Tag to its SQL prefix.
            lv.Items.Item(lv.Items.Count - 1).Tag = rd(0)
            ii = ii + 1
            ' Handles pending UI messages every 10 rows so the window stays responsive while a
            ' large list loads.
            If ii Mod 10 = 0 Then
                My.Application.DoEvents()
            End If
        End While
    End Sub
    ''' <summary>
    ''' Same filter and columns as GetContent, but errors are suppressed. The title and the Tag
    ''' content have single quotes replaced by ’, and the Tag holds the content text rather than the
    ''' row key.
    ''' </summary>
    Public Sub GetContent1(ByVal lv As ListView, ByVal ct As String, ByVal dt As String)
        On Error Resume Next
        Dim rd As OleDb.OleDbDataReader
        Dim sql As String
        If ct.Trim = "所有分类" Then
            sql = "select * from content where 1=1"
        Else
            sql = "select * from content where cls = '" & ct.Trim.Replace("'", "''") & "'"
        End If
        Select Case dt.Trim
            Case "最近一天"
                If Hour(Now()) < 8 Then
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=2 "
                Else

                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=1 "
                End If
            Case "最近三天"
                If Hour(Now()) < 8 Then
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=4 "
                Else
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=3 "
                End If
            Case "最近一周"
                If Hour(Now()) < 8 Then
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=8 "
                Else
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=7 "
                End If
            Case "最近一月"
                If Hour(Now()) < 8 Then
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=31 "
                Else
                    sql = sql & " and datediff('d',[dt],'" & Date.Today & "')<=30 "
                End If
            Case "所有日期"
        End Select
        sql = sql & " order by id desc"
        rd = db_record(sql)
        lv.Items.Clear()
        Dim ii As Integer
        While rd.Read()
            Dim lvi As New ListViewItem
            lvi.Text = rd("title").ToString.Replace("'", "’")
            lvi.SubItems.Add(IIf(IsDBNull(rd("cls")), "", rd("cls")))
            lvi.SubItems.Add(IIf(IsDBNull(rd("dt")), "", rd("dt")))
            lvi.SubItems.Add(IIf(IsDBNull(rd("adddt")), "", rd("adddt")))
            lvi.SubItems.Add(IIf(IsDBNull(rd("author")), "", rd("author")))
            lvi.SubItems.Add(IIf(IsDBNull(rd("fromwhere")), "", rd("fromwhere")))
            lv.Items.Add(lvi)
            lv.Items.Item(lv.Items.Count - 1).Tag = rd("content").ToString.Replace("'", "’")
            ii = ii + 1
            If ii Mod 10 = 0 Then
                My.Application.DoEvents()
            End If
        End While
    End Sub
    '检测列表中是否有选中项目
    Public Function CheckLvSel(ByVal lv As ListView) As Boolean
        For t As Integer = 0 To lv.Items.Count - 1
            If lv.Items(t).Checked = True Then
                Return True
            End If
        Next
        Return False
    End Function
    '检测列表中有多少个选中项目
    Public Function CheckLvSelNum(ByVal lv As ListView) As Integer
        Dim ii As Integer
        For t As Integer = 0 To lv.Items.Count - 1
            If lv.Items(t).Checked = True Then
                ii = ii + 1
            End If
        Next
        Return ii
    End Function
    '检测列表中已伪原创的内容数
    Public Function CheckLvOkNum(ByVal lv As ListView) As Integer
        Dim ii As Integer
        For t As Integer = 0 To lv.Items.Count - 1
            If lv.Items(t).Checked = True Then
                If lv.Items(t).ForeColor = System.Drawing.Color.Purple Then
                    ii = ii + 1
                End If

            End If
        Next
        Return ii
    End Function
    ''规则一：段落颠倒
    Public Function rnd1(ByVal info As String) As String
        Dim max, tp As Integer
        Dim mydic As New Dictionary(Of Integer, String)()
        Dim order As New List(Of Integer)()
        info = LCase(info)
        ' The triple replacement must run first. Otherwise "<br><br><br>" would become "<p><br>"
        ' and leave a stray break.
        info = Replace(info, "<br><br><br>", "<p>")
        info = Replace(info, "<br><br>", "<p>")
        Dim reStr As String = ""
        Dim cnt As Object = Split(info, "<p>")
        max = UBound(cnt)

        While mydic.Count <= max
            Randomize()
            tp = Int((max + 1) * Rnd())
            If Not mydic.ContainsKey(tp) Then
                mydic.Add(tp, cnt(tp))
                order.Add(tp)
            End If
        End While
        For i As Integer = 0 To order.Count - 1
            If mydic.Item(order(i)) <> "" Then
                ' Each paragraph is put in front of what has been built so far. With paragraphs A,
                ' B, C drawn in order 2, 0, 1, the result is "<p>B", "<p>A", "<p>C", each followed
                ' by CRLF. Empty paragraphs are dropped.
                reStr = "<p>" & mydic.Item(order(i)) & vbCrLf & reStr
            End If
        Next
        Return reStr
    End Function
    ''规则二：列表句子打乱
    Public Function rnd2(ByVal info As String) As String
        On Error Resume Next
        Dim max, tp As Integer
        Dim mylist As New List(Of String)()
        Dim used As New List(Of Integer)()
        Dim r As Object
        Dim t, p, s As String
        info = LCase(info)
        info = Replace(info, "<br><br><br>", "<p>")
        info = Replace(info, "<br><br>", "<p>")
        info = Replace(info, "?", "？")
        info = Replace(info, ";", "；")
        r = Split(info, "<p>")
        max = UBound(r)
        p = ""
        For i As Integer = 0 To UBound(r)
            If r(i) <> "" Then
                t = r(i)
                t = Replace(t, "？", "？。")
                t = Replace(t, "：", "：。")
                t = Replace(t, "；", "；。")
                Dim cnt As Object = Split(t, "。")
                max = UBound(cnt)
                mylist.Clear()
                used.Clear()
                While mylist.Count <= max
                    Randomize()
                    tp = Int((max + 1) * Rnd())
                    If Not used.Contains(tp) Then
                        used.Add(tp)
                        mylist.Add(cnt(tp))
                    End If
                End While
                For j As Integer = 0 To mylist.Count - 1
                    Dim st As String = ClearHtml(mylist(j))
                    ' Blank pieces and pieces starting with CR or LF are skipped. With input
                    ' "甲。乙？", the pieces are "甲", "乙？" and "", which gives "甲。乙？" or "乙？甲。".
                    If st.Trim <> "" And Asc(st) <> 13 And Asc(st) <> 10 Then
                        If (InStr(st, "？") Or InStr(st, "：") Or InStr(st, "；")) Then
                            s = st + s
                        Else
                            If st <> "" Then
                                s = st & "。" & s
                            End If
                        End If
                    End If
                Next
                If s <> "" Then
                    p = p & vbCrLf & "<p>" & s
                End If
                s = ""
            End If
        Next
        ' If no sentence survives, the lower-cased, normalised input is returned rather than an
        ' empty string.
        If p = "" Then
            p = info
        End If
        Return p
    End Function
    '规则：替换链接
    Public Function replaceLink(ByVal info As String, ByVal link As String, ByVal href As String, ByVal mode As Integer) As String
        href = LCase(href)
        If InStr(href, "http://") = 0 Then
            href = "http://" & href
        End If
        Select Case mode
            Case 0
                Return Replace(info, link, "<a href='" & href & "' target=_blank>" & link & "</a>", 1, 1)
            Case Else
                Return Replace(info, link, "<a href='" & href & "' target=_blank>" & link & "</a>")
        End Select
    End Function

    ''获取随机位置长度
    Public Function GetRndLen(ByVal info, ByVal kw) As String
        Dim sp As Object = Split(info, kw)
        Dim a As String
        Dim b As Integer
        a = sp(UBound(sp) - 1)
        b = InStr(info, a) - Len(kw)
        Return b
    End Function
    ''获取包含发布信息返回的指定TAG内容
    Public Function GetMemo1(ByVal temp, ByVal spstr) As String
        On Error Resume Next
        Dim str As String
        str = Split(temp, spstr)(0)
        str = Right(str, 2)
        Return str
    End Function
    ''伪装超链接插入内容信息
    Private Function insertLink(ByVal info As String, ByVal linkstring As String, ByVal tp As Integer) As String
        Dim re As String = ""
        Dim a, b, max As Integer
        Dim t
        Dim p As String
        Select Case tp
            Case 0
                re = info & "<br>"
                t = Split(linkstring, vbCrLf)
                For a = 0 To UBound(t)
                    If t(a) <> "" Then
                        re = re & "<br>" & t(a)
                    End If
                Next
            Case 2
                t = Split(linkstring, vbCrLf)
                For b = 0 To UBound(t)
                    If t(b) <> "" Then
                        re = re & "<br>" & t(b)
                    End If
                Next
                re = re & "<br><br>" & info
            Case 1
                t = Split(info, "。")
                max = UBound(t)
                Randomize()
                p = Int(max * Rnd())
                re = Replace(info, t(p) & "。", t(p) & linkstring)
        End Select
        Return re
    End Function
    ''' <summary>
    ''' Applies one named rewrite rule from the wyc table to a title and a content. The steps run in
    ''' order: HTML removal, paragraph shuffle, sentence shuffle, synonym replacement, link
    ''' replacement, content insertion, title insertion, traditional-character conversion and
    ''' bad-word replacement. If no rule matches, it returns "".
    ''' </summary>
    Public Function wyc(ByVal wyctitle As String, ByVal title As String, ByVal content As String)
        On Error Resume Next
        Dim rd As OleDb.OleDbDataReader
        rd = db_record("select * from wyc where title = '" & wyctitle.Trim.Replace("'", "''") & "'")

        Dim m1, m2, m3, i, j, rs, htmtag, doMemo As String
        Dim nr, mt As String
        Dim ts, mStr As Object
        Dim po, tp As Integer
        htmtag = ""
        If rd.Read() Then
            htmtag = rd("htmtag")
        Else
            Return ""
        End If
        doMemo = ""
        nr = content.Trim
        mt = title.Trim
        ' An htmtag containing "<*>" strips all HTML through ClearHtml. Otherwise it is a list
        ' such as "<img>-<a>": each entry's name is taken with GetMemo and removed with the
        ' pattern "</?img[^>]*>".
        If InStr(htmtag, "<*>") <> 0 Then
            nr = ClearHtml(nr)
        Else
            ts = Split(htmtag, "-")
            For k As Integer = 0 To UBound(ts)
                If ts(k) <> "" Then
                    nr = ReplaceHtml("</?" & GetMemo(ts(k), "<", ">") & "[^>]*>", nr)
                End If
            Next
        End If
        If rd("dldl") = 1 Then
            nr = rnd1(nr)
        End If
        If rd("yjdl") = 1 Then
            ' Anchors are removed before the sentence shuffle so that link markup is not split
            ' across shuffled sentences.
            nr = ReplaceHtml("</?a[^>]*>", nr)
            nr = rnd2(nr)
        End If
        Dim st As String
        If rd("moshi") = 0 Then
            st = easystr
        Else
            st = hardstr
        End If
        ' The For bound is fixed when the loop starts, so text added past the original length is
        ' not scanned. At each character whose Asc magnitude is between 1000 and 20000, the
        ' two-character word starting there is looked up.
        For i1 As Integer = 1 To Len(nr)
            If Math.Abs(Asc(Mid(nr, i1, 1))) < 20000 And Math.Abs(Asc(Mid(nr, i1, 1))) > 1000 Then
                i = Mid(nr, i1, 2)
                ' Forward lookup: if the word appears as "word#", it is replaced by its synonym.
                ' For example, with "美丽#漂亮|" and "美丽的花", pinlv 0 replaces every "美丽". doMemo
                ' becomes "|漂亮|美丽|", and the scan skips over the inserted synonym.
                If InStr(st, i & "#") <> 0 Then
                    ' doMemo holds both the original and the replacement of every swap. A word
                    ' that was already replaced, or that was produced by a replacement, is never
                    ' swapped again, so the text cannot flip back.
                    If InStr(doMemo, "|" & i) = 0 Then

                        m2 = GetMemo(st, i & "#", "|")
                        If rd("pinlv") = 0 Then
                            nr = Replace(nr, i, m2, 1, -1)
                        ElseIf rd("pinlv") = 1 Then
                            nr = Replace(nr, i, m2, 1, 1)
                        End If
                        doMemo = "|" & m2 & "|" & i & "|" & doMemo
                        i1 = i1 + Len(m2) - 1
                    End If
                End If
                ' Reverse lookup: if the word appears as "#word", GetMemo1 gives the two
                ' characters before it. Here the pinlv meanings are opposite to the forward
                ' branch: 0 replaces only the first occurrence and 1 replaces them all.
                If InStr(st, "#" & i) <> 0 Then
                    If InStr(doMemo, "|" & i) = 0 Then

                        m3 = GetMemo1(st, "#" & i)
                        If rd("pinlv") = 0 Then
                            nr = Replace(nr, i, m3, 1, 1)
                        ElseIf rd("pinlv") = 1 Then
                            nr = Replace(nr, i, m3, 1, -1)
                        End If

                        doMemo = "|" & m3 & "|" & i & "|" & doMemo
                        i1 = i1 + Len(m3) - 1
                    End If
                End If
            End If

        Next
        If rd("ljth") <> "" Then
            ' Existing anchors are stripped first so new links are not nested inside old ones.
            ' Each line is "text#url"; ljthpl 0 links the first occurrence, other values link all.
            nr = ReplaceHtml("</?a[^>]*>", nr)
            ' CRLF is reduced to LF before splitting, so rule text with either line ending gives
            ' one entry per line. Lines without "#" are ignored.
            mStr = Split(rd("ljth").Replace(vbCrLf, vbLf), vbLf)
            For o As Integer = 0 To UBound(mStr)
                If mStr(o) <> "" Then

                    If InStr(mStr(o), "#") <> 0 Then
                        i = Split(mStr(o), "#")(0)
                        j = Split(mStr(o), "#")(1)
                        If rd("ljthpl") = 0 Then
                            nr = Replace(nr, i, "<a href=""http://" & Replace(LCase(j), "http://", "") & """ target=_blank>" & i & "</a>", 1, 1)
                        Else
                            nr = Replace(nr, i, "<a href=""http://" & Replace(LCase(j), "http://", "") & """ target=_blank>" & i & "</a>", 1, -1)

                        End If
                    End If
                End If

            Next
        End If
        If rd("nrcr") <> "" Then
            mStr = Split(rd("nrcr").Replace(vbCrLf, vbLf), vbLf)

            Select Case rd("nrgjcxz")
                Case 0
                    If InStr(mStr(0), "#") <> 0 Then
                        i = Split(mStr(0), "#")(0)
                        j = Split(mStr(0), "#")(1)
                        rs = "<a href=""http://" & Replace(LCase(j), "http://", "") & """ target=_blank>" & i & "</a>"
                    Else
                        rs = mStr(0)
                    End If
                Case 1
                    If mStr(UBound(mStr)) = "" Then
                        rs = mStr(UBound(mStr) - 1)
                    Else
                        rs = mStr(UBound(mStr))
                    End If
                    If InStr(rs, "#") <> 0 Then
                        i = Split(rs, "#")(0)
                        j = Split(rs, "#")(1)
                        rs = "<a href=""http://" & Replace(LCase(j), "http://", "") & """ target=_blank>" & i & "</a>"
                    End If
                Case 2
                    Randomize()
                    If UBound(mStr) > 0 Then
                        ' The product of line count and Rnd is rounded to an Integer, and non-zero
                        ' results are lowered by one. With 3 lines the values 0–3 become 0, 0, 1,
                        ' 2, so the index always stays within the lines.
                        tp = (UBound(mStr) + 1) * Rnd()
                        If tp > 0 Then tp = tp - 1
                    Else
                        tp = 0
                    End If

                    rs = mStr(tp)
                    If InStr(rs, "#") <> 0 Then
                        i = Split(rs, "#")(0)
                        j = Split(rs, "#")(1)
                        rs = "<a href=""http://" & Replace(LCase(j), "http://", "") & """ target=_blank>" & i & "</a>"
                    End If
                Case Else
                    rs = rd("nrcr")
            End Select
            ' nrcrms 0 inserts at a random character position. It tries up to four positions,
            ' looking for one whose following 20 characters contain no < or >, and the fourth draw
            ' is used unchecked. Insertion happens only when the position is before the end: with
            ' length 100 and position 40, the result is the first 40 characters, the insert, then
            ' the last 60.
            If rd("nrcrms") = 0 Then
                ' Mode 3 inserts each line as its own anchor at its own random position. Here each
                ' line must have the form "text#url".
                If rd("nrgjcxz") = 3 Then
                    tp = nr.Length
                    po = UBound(mStr)
                    Dim dis As Integer = tp / po
                    mStr = Split(rs.Replace(vbCrLf, vbLf), vbLf)
                    For i1 As Integer = 0 To UBound(mStr)
                        Randomize()
                        tp = nr.Length
                        po = (tp + 1) * Rnd()
                        m1 = Mid(nr, po, 20)
                        If (InStr(m1, ">") Or InStr(m1, "<")) Then
                            Randomize()
                            tp = nr.Length
                            po = (tp + 1) * Rnd()
                            m1 = Mid(nr, po, 20)
                            If (InStr(m1, ">") Or InStr(m1, "<")) Then
                                Randomize()
                                tp = nr.Length
                                po = (tp + 1) * Rnd()
                                m1 = Mid(nr, po, 20)
                                If (InStr(m1, ">") Or InStr(m1, "<")) Then
                                    Randomize()
                                    tp = nr.Length
                                    po = (tp + 1) * Rnd()
                                End If
                            End If
                        End If
                        If po < tp Then
                            i = Split(mStr(i1), "#")(0)
                            j = Split(mStr(i1), "#")(1)
                            rs = "<a href=""http://" & Replace(LCase(j), "http://", "") & """ target=_blank>" & i & "</a>"
                            nr = Left(nr, po) & rs & Right(nr, tp - po)
                        End If
                    Next
                Else
                    Randomize()
                    tp = nr.Length
                    po = (tp + 1) * Rnd()
                    m1 = Mid(nr, po, 20)
                    If (InStr(m1, ">") Or InStr(m1, "<")) Then
                        Randomize()
                        tp = nr.Length
                        po = (tp + 1) * Rnd()
                        m1 = Mid(nr, po, 20)
                        If (InStr(m1, ">") Or InStr(m1, "<")) Then
                            Randomize()
                            tp = nr.Length
                            po = (tp + 1) * Rnd()
                            m1 = Mid(nr, po, 20)
                            If (InStr(m1, ">") Or InStr(m1, "<")) Then
                                Randomize()
                                tp = nr.Length
                                po = (tp + 1) * Rnd()
                            End If
                        End If
                    End If
                    If po < tp Then
                        nr = Left(nr, po) & rs & Right(nr, tp - po)
                    End If
                End If
            Else
                ' Any other nrcrms appends the insert after two breaks. Mode 3 appends every
                ' non-empty line, each turned into an anchor if it contains "#" and followed by
                ' <br>.
                Dim ss As String = ""
                If rd("nrgjcxz") = 3 Then
                    mStr = Split(rd("nrcr").Replace(vbCrLf, vbLf), vbLf)
                    For i1 As Integer = 0 To UBound(mStr)
                        If mStr(i1) <> "" Then
                            If InStr(mStr(i1), "#") <> 0 Then
                                i = Split(mStr(i1), "#")(0)
                                j = Split(mStr(i1), "#")(1)
                                rs = "<a href=""http://" & Replace(LCase(j), "http://", "") & """ target=_blank>" & i & "</a>"
                                ss = ss & rs & "<br>"
                            Else
                                ss = ss & mStr(i1) & "<br>"
                            End If
                        End If
                    Next

                Else
                    ss = rs
                End If
                nr = nr & "<br><br>" & ss
            End If
        End If
        If rd("btcr") <> "" Then
            mStr = Split(rd("btcr").Replace(vbCrLf, vbLf), vbLf)
            ' Title inserts are plain text with no link conversion. btgjcxz 0 takes the first
            ' line, 1 the last non-empty line and 2 a random line drawn with Int, so 0 to count-1.
            ' Any other value gives "".
            Select Case rd("btgjcxz")
                Case 0
                    rs = mStr(0)
                Case 1
                    If mStr(UBound(mStr)) = "" Then
                        rs = mStr(UBound(mStr) - 1)
                    Else
                        rs = mStr(UBound(mStr))
                    End If
                Case 2
                    Randomize()
                    tp = Int((UBound(mStr) + 1) * Rnd())
                    rs = mStr(tp)
                Case Else
                    rs = ""
            End Select
            ' Mode 3 uses every line. btcrms 0 puts them all in front of the title, another value
            ' other than 1 puts them after it, and 1 spreads them through the title.
            If rd("btgjcxz") = 3 Then
                Select Case rd("btcrms")
                    Case 0
                        mt = Join(mStr, "") & mt
                    Case 1
                        Dim jjj As Integer
                        Dim sss As Integer
                        jjj = mt.Length
                        sss = UBound(mStr)
                        Dim rrr As Integer = jjj / sss
                        For j1 As Integer = 0 To UBound(mStr)
                            Randomize()
                            tp = (rrr + 1) * Rnd()
                            Dim kkk As Integer = ((j1 + 1) * rrr) + tp
                            If kkk < mt.Length Then
                                mt = Left(mt, kkk) & mStr(j1) & Right(mt, mt.Length - kkk)
                            End If
                        Next
                    Case Else
                        mt = mt & Join(mStr, "")
                End Select
            Else
                ' For a single chosen line, btcrms 0 adds it in front of the title, 1 inserts it
                ' at a random position and any other value appends it.
                Select Case rd("btcrms")
                    Case 0
                        mt = rs & mt
                    Case 1
                        Randomize()
                        tp = (mt.Length + 1) * Rnd()
                        mt = Left(mt, tp) & rs & Right(mt, mt.Length - tp)
                    Case Else
                        mt = mt & rs
                End Select

            End If
        End If
        If rd("fjzh") = 1 Then
            ' Converts both the content and the title from simplified to traditional Chinese
            ' characters.
            nr = StrConv(nr, vbTraditionalChinese)
            mt = StrConv(mt, vbTraditionalChinese)
        End If
        ' The flag is read before the reader is closed, because rd is then reused for the badkws
        ' query.
        Dim ffgjc As Object = rd("ffgjc")
        rd.Close()
        If ffgjc = 1 Then
            rd = db_record("select * from badkws")
            While rd.Read()
                ' Column 1 holds the word and column 2 its replacement, both trimmed. Every
                ' occurrence is replaced in the content and the title, in table order.
                nr = nr.Replace(Trim(rd(1)), Trim(rd(2)))
                mt = mt.Replace(Trim(rd(1)), Trim(rd(2)))
                My.Application.DoEvents()
            End While
        End If
        ' Title and content come back as one string joined by a fixed marker, which the caller
        ' splits on to separate them.
        Return mt & "[=lormevio=]" & nr
    End Function
End Module
