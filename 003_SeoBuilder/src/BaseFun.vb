' Shared helpers for the main form. They store options under a per-user registry key, fetch and
' post web pages, cut and strip HTML, collect outbound links from a page into a ListView, and
' export ListView rows to text, HTML or an Excel workbook. InitSoft should run before InitReg,
' because InitReg uses the SoftVer that InitSoft reads from app.config. InitReg loads the saved
' keyword-search options into Form1's controls, and SetReg writes those same controls back as the
' same '#'-joined string. The two HTTP helpers take their default timeout from setting_trytime,
' which InitReg fills. CheckSiteLinks depends on GetMemo, GetLinkPos and the two ListView
' duplicate checks to choose which links to add.
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Text
Imports System.Management
Imports System.Runtime
Imports System.Net
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Text.Encoding
Imports System.Data.OleDb


Module BaseFun

    ''' <summary>
    ''' Built by GetConnected but never opened there, so callers must open and close it themselves.
    ''' </summary>
    Public myConn As Data.OleDb.OleDbConnection  '系统数据库连接变量
    ''' <summary>
    ''' Relative to HKEY_CURRENT_USER, and used by InitReg, SetReg and SetRegUser alike.
    ''' </summary>
    Private RegPath As String = "Software\SeoBuilder\Config"
    Public BaseName As String = "SEO建设者"
    Public SoftName As String = ""
    Public SoftKey As String = ""
    ''' <summary>
    ''' Fallback value for ver when app.config gives no SoftVer.
    ''' </summary>
    Public CurrentVer As String = "3.45"

    Public chkloginUrl As String = "http://www.softvendor.example/seobuilder_user.html"
    Public chkloginUrl1 As String = "http://login.seotools.example/checklogin1.asp"

    ''' <summary>
    ''' Builds a Jet 4.0 OLE DB connection string for db.db in the application startup folder and
    ''' replaces any previous myConn object; no connection is made at this point.
    ''' </summary>
    Public Sub GetConnected()
        Dim strCon As String = "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" + Application.StartupPath + "\db.db"
        myConn = New OleDb.OleDbConnection(strCon)
    End Sub

    ''' <summary>
    ''' Timeout in seconds, kept as a string; GetHttpPage and PostHttpPage multiply it by 1000
    ''' whenever their caller passes the default of 10.
    ''' </summary>
    Public setting_trytime As String
    Public maxyun As Integer
    Public TryLoginTime As Integer  '最大登率次数?
    Public ver, remotever, prever, SoftUrl As String
    Public SoftInfo As String '软件信息
    Public SoftVer As String
    Public isexit As Boolean
    Public regdate, regqq, expdate, todaylogins, hardcodes, HardCode As String
    Public ServerCode1, ServerCode0 As String '==服务器验证码
    Public NowHardCode1, NowHardCode0 As String '==本地机器码
    Public setting_htmlogin As String
    Public setting_issave, setting_autologin As String
    Public setting_user, setting_pass, setting_loginmode As String
    Public setting_autosave As String
    Public setting_autosavetype As String
    Public setting_autosavepath As String
    Public setting_autosavenum As String

    Public SqlServer As String '==SQL Server 地址(app.config SqlServer)

    '初始化软件
    Public Sub InitSoft()
        ' Any failure while reading configuration is skipped, so fields that could not be read
        ' keep their current values.
        On Error Resume Next
        SoftKey = System.Configuration.ConfigurationManager.AppSettings("SoftKey")
        SoftName = System.Configuration.ConfigurationManager.AppSettings("SoftName")
        SoftUrl = System.Configuration.ConfigurationManager.AppSettings("SoftUrl")
        SoftVer = System.Configuration.ConfigurationManager.AppSettings("SoftVer")
        SqlServer = System.Configuration.ConfigurationManager.AppSettings("SqlServer")
        ' The description text depends first on whether SoftKey is set and then on SoftName, which
        ' gives three possible texts.
        If SoftKey <> "" Then
            If SoftName = "亿奇SEO工具" Then
                SoftInfo = "是一款综合白帽SEO软件，它整合了本站开发的其他几款软件（百度关键词助手、外链建设者、伪原创软件等）的所有功能。一款软件，几乎囊括了所有的SEO应用，是广大站长进行SEO优化、网站推广的最佳选择..."
            Else
                SoftInfo = "是一款综合白帽SEO软件，它整合了本站开发的其他几款软件（深度百度关键词助手、外链建设者、伪原创软件等）的所有功能。一款软件，几乎囊括了所有的SEO应用，是广大站长进行SEO优化、网站推广的最佳选择..."
            End If

        Else
            SoftInfo = "是站神软件倾力打造的一款综合白帽SEO软件，它整合了本站开发的其他几款软件（百度关键词助手、外链建设者、站神伪原创软件等）的所有功能。一款软件，几乎囊括了所有的SEO应用，是广大站长进行SEO优化、网站推广的最佳选择..."
        End If

    End Sub

    '初始化注册表
    Public Sub InitReg()
        ' Every failing statement is skipped. For example, a stored kwssetting with fewer than
        ' seven '#' parts makes the later index reads fail quietly, and the rest of the method
        ' still runs.
        On Error Resume Next
        '==将userkey变量 设置为注册表根项 
        Dim UserKey As RegistryKey = Registry.CurrentUser
        Dim r As RegistryKey
        ' Opens the key for writing, and creates it if it is missing. CreateSubKey's return value
        ' is ignored, so the key is opened a second time after creation.
        r = UserKey.OpenSubKey(RegPath, True)
        If r Is Nothing Then
            UserKey.CreateSubKey(RegPath)
            r = UserKey.OpenSubKey(RegPath, True)
        End If
        ' The registry "ver" value is overwritten on every start with either the configured
        ' version or CurrentVer.
        If SoftVer = Nothing Or SoftVer = "" Then
            ver = CurrentVer
        Else
            ver = SoftVer
        End If
        r.SetValue("ver", ver)

        ' CStr of a missing registry value gives Nothing, so each Is Nothing test detects a first
        ' run and writes a default, which later starts then find. The defaults are: empty for the
        ' login fields, "0" for loginmode and autosave, "1" for autosavetype, the startup folder
        ' for the save path, and "10" for autosavenum and trytime.
        setting_htmlogin = CStr(r.GetValue("setting_htmlogin"))
        If setting_htmlogin Is Nothing Then
            r.SetValue("setting_htmlogin", "")
            setting_htmlogin = ""
        End If

        setting_autologin = CStr(r.GetValue("setting_autologin"))
        If setting_autologin Is Nothing Then
            r.SetValue("setting_autologin", "")
            setting_autologin = ""
        End If

        setting_issave = CStr(r.GetValue("setting_issave"))
        If setting_issave Is Nothing Then
            r.SetValue("setting_issave", "")
            setting_issave = ""
        End If
        setting_user = CStr(r.GetValue("setting_user"))
        If setting_user Is Nothing Then
            r.SetValue("setting_user", "")
            setting_user = ""
        End If
        setting_pass = CStr(r.GetValue("setting_pass"))
        If setting_pass Is Nothing Then
            r.SetValue("setting_pass", "")
            setting_pass = ""
        End If
        setting_loginmode = CStr(r.GetValue("setting_loginmode"))
        If setting_loginmode Is Nothing Then
            r.SetValue("setting_loginmode", "0")
            setting_loginmode = "0"
        End If
        setting_autosave = CStr(r.GetValue("setting_autosave"))
        If setting_autosave Is Nothing Then
            r.SetValue("setting_autosave", "0")
            setting_autosave = "0"
        End If
        setting_autosavetype = CStr(r.GetValue("setting_autosavetype"))
        If setting_autosavetype Is Nothing Then
            r.SetValue("setting_autosavetype", "1")
            setting_autosavetype = "1"
        End If

        setting_autosavepath = CStr(r.GetValue("setting_autosavepath"))
        If setting_autosavepath Is Nothing Then
            r.SetValue("setting_autosavepath", Application.StartupPath)
            setting_autosavepath = Application.StartupPath
        End If
        setting_autosavenum = CStr(r.GetValue("setting_autosavenum"))
        If setting_autosavenum Is Nothing Then
            r.SetValue("setting_autosavenum", "10")
            setting_autosavenum = "10"
        End If
        setting_trytime = CStr(r.GetValue("setting_trytime"))
        If setting_trytime Is Nothing Then
            r.SetValue("setting_trytime", "10")
            setting_trytime = "10"
        End If
        ' Holds seven '#'-separated fields in this order: CheckBox1 flag, ComboBox23 index,
        ' NumericUpDown8 value, ComboBox8 index, CheckBox17 flag, NumericUpDown1 value, and the
        ' joined engine names. SetReg writes the fields in this same order.
        Dim kwssetting As String = CStr(r.GetValue("kwssetting"))

        If kwssetting Is Nothing Then
            ' The default gives CheckBox1 checked, ComboBox23 index 3, NumericUpDown8 set to 5,
            ' ComboBox8 index 0, CheckBox17 unchecked, NumericUpDown1 set to 0, and two engines.
            r.SetValue("kwssetting", "1#3#5#0#0#0#百度谷歌")
            kwssetting = "1#3#5#0#0#0#百度谷歌"

        End If
        ' kwsstr is declared As Object, so the lines below are late-bound and convert each string
        ' part as they assign it.
        Dim kwsstr As Object = kwssetting.Split("#"c)
        Form1.CheckBox1.Checked = kwsstr(0) = "1"
        ' An index outside the combo's item range throws; On Error skips that assignment and the
        ' control keeps its current selection.
        Form1.ComboBox23.SelectedIndex = kwsstr(1)
        ' A value outside the NumericUpDown's Minimum to Maximum range throws, and is skipped in
        ' the same way.
        Form1.NumericUpDown8.Value = CInt(kwsstr(2))
        Form1.ComboBox8.SelectedIndex = kwsstr(3)
        Form1.CheckBox17.Checked = kwsstr(4) = "1"
        Form1.NumericUpDown1.Value = CInt(kwsstr(5))

        ' Every engine found in the saved names is checked, so "百度谷歌" checks Baidu and
        ' Google.
        If InStr(kwsstr(6), "百度") Then
            ' Checks are only ever set here, never cleared, so any engine missing from the saved
            ' string keeps whatever state the form already gave it.
            Form1.chk_baidu.Checked = True
        End If
        If InStr(kwsstr(6), "谷歌") Then
            Form1.chk_google.Checked = True
        End If
        If InStr(kwsstr(6), "雅虎") Then
            Form1.chk_yahoo.Checked = True
        End If
        If InStr(kwsstr(6), "搜狗") Then
            Form1.chk_sogou.Checked = True
        End If
        If InStr(kwsstr(6), "搜搜") Then
            Form1.chk_soso.Checked = True
        End If
        If InStr(kwsstr(6), "有道") Then
            Form1.chk_youdao.Checked = True
        End If
        If InStr(kwsstr(6), "必应") Then
            Form1.chk_bing.Checked = True
        End If


    End Sub

    '保存注册表
    Public Sub SetReg()
        ' Failures are skipped here as well, so if the key cannot be opened, nothing is saved and
        ' no error is reported.
        On Error Resume Next
        '==将userkey变量 设置为注册表根项 
        Dim UserKey As RegistryKey = Registry.CurrentUser

        Dim r As RegistryKey
        r = UserKey.OpenSubKey(RegPath, True)
        If r Is Nothing Then
            UserKey.CreateSubKey(RegPath)
            r = UserKey.OpenSubKey(RegPath, True)
        End If
        ' Names are joined in a fixed order with no separator. InitReg finds each one with InStr,
        ' so both order and adjacency are harmless when the string is read back.
        Dim kws As String = ""
        If Form1.chk_baidu.Checked = True Then
            kws = kws & "百度"
        End If
        If Form1.chk_google.Checked = True Then
            kws = kws & "谷歌"
        End If
        If Form1.chk_yahoo.Checked = True Then
            kws = kws & "雅虎"
        End If
        If Form1.chk_sogou.Checked = True Then
            kws = kws & "搜狗"
        End If
        If Form1.chk_soso.Checked = True Then
            kws = kws & "搜搜"
        End If
        If Form1.chk_youdao.Checked = True Then
            kws = kws & "有道"
        End If
        If Form1.chk_bing.Checked = True Then
            kws = kws & "必应"
        End If
        ' Must match the field order InitReg reads. For example, CheckBox1 checked, ComboBox23
        ' index 2, NumericUpDown8 at 5, ComboBox8 index 1, CheckBox17 unchecked and NumericUpDown1
        ' at 3 give "1#2#5#1#0#3#" followed by the engine names. A combo with no selection writes
        ' -1, and InitReg later assigns that back, which leaves the combo with no selection.
        Dim kwssetting As String = IIf(Form1.CheckBox1.Checked = True, "1", "0") & "#" & _
                                      Form1.ComboBox23.SelectedIndex & "#" & _
                                      Form1.NumericUpDown8.Value & "#" & _
                                      Form1.ComboBox8.SelectedIndex & "#" & _
                                      IIf(Form1.CheckBox17.Checked = True, "1", "0") & "#" & _
                                      Form1.NumericUpDown1.Value & "#" & _
                                      kws

        ' Only the keyword-search options are saved here; the login fields are saved by
        ' SetRegUser.
        r.SetValue("kwssetting", kwssetting)


        UserKey.Close()
        r.Close()


    End Sub

    '保存到文件
    Public Sub SaveToFile(ByRef Content As String, ByVal FileName As String)
        ' An empty file name means nothing is written, and no error is raised.
        If FileName = "" Then
            Exit Sub
        End If
        Try
            Dim Stream As System.IO.FileStream
            ' File.Create replaces any existing file, so each save overwrites the file rather than
            ' appending to it.
            Stream = File.Create(FileName)
            ' Encodes with the system ANSI code page. LoadFile decodes with the same
            ' Encoding.Default, so text written and read on the same machine round-trips.
            Dim info As Byte() = System.Text.Encoding.Default.GetBytes(Content)
            Stream.Write(info, 0, info.Length)
            Stream.Close()
            Stream = Nothing
        Catch ex As Exception
        End Try

    End Sub

    '从文件读取到字符串
    Public Function LoadFile(ByVal FileName As String) As String
        ' An empty name, a missing or locked file, and an empty file all give back an empty
        ' string, so callers cannot tell these cases apart.
        If FileName = "" Then
            Return ""
        End If
        Try
            Dim Stream As System.IO.FileStream
            Dim info As Byte()
            Stream = File.Open(FileName, FileMode.Open)
            ' The buffer is sized to the whole file; for a zero-length file ReDim to -1 gives an
            ' empty array, and the method returns "".
            ReDim info(CInt(Stream.Length) - 1)
            Stream.Read(info, 0, CInt(Stream.Length))
            Dim d_encoding As Encoding = System.Text.Encoding.Default
            Stream.Close()
            Stream = Nothing
            Return New String(d_encoding.GetChars(info))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '截取HTML源码字符串
    Public Function GetMemo(ByVal temp As Object, ByVal firststr As Object, ByVal endstr As Object) As String
        On Error Resume Next

        On Error Resume Next
        If InStr(temp, firststr) > 0 And InStr(temp, firststr) > 0 Then
            Dim p1 As Long
            Dim p2 As Long
            Dim p3 As Integer
            p1 = InStr(temp, firststr)
            If p1 = 0 Then
                Return ""
            End If
            ' Starts the endstr search after the end of firststr, so an endstr that overlaps or
            ' comes before firststr is never matched.
            p3 = (p1 + Len(firststr))
            p2 = InStr(p3, temp, endstr)
            If p2 = 0 Then
                Return ""
            End If
            Dim l As Long
            l = p2 - p3
            Return Mid(temp, p3, CInt(l))
        Else
            Return ""
        End If

    End Function


    '获取目标网页URL源码
    Public Function GetHttpPage(ByVal url As String, ByVal encode As String, Optional ByVal trytime As Integer = 10) As String
        Try
            If Strings.Left(url, 7).ToLower <> "http://" And Strings.Left(url, 8).ToLower <> "https://" Then
                url = "http://" & url
            End If
            Dim objReq As System.Net.HttpWebRequest
            objReq = CType(WebRequest.Create(url), HttpWebRequest)
            ' A new container is created on each call, so cookies from earlier calls are never
            ' sent.
            Dim objCookieContainer As New System.Net.CookieContainer()
            objReq.CookieContainer = objCookieContainer
            ' The value 10 means "use the setting", so even an explicit 10 is replaced. With
            ' setting_trytime "30", both timeouts become 30000 ms.
            If trytime = 10 Then
                trytime = CInt(setting_trytime)
            End If
            objReq.Timeout = trytime * 1000
            objReq.ReadWriteTimeout = trytime * 1000
            Dim objStream As Stream
            Dim objReader As StreamReader

            Using objResp As WebResponse = objReq.GetResponse()
                objStream = objResp.GetResponseStream()
                ' encode must be a known encoding name; an unknown name throws and is handled by
                ' the Catch below.
                objReader = New StreamReader(objStream, System.Text.Encoding.GetEncoding(encode))
                Dim content As String
                content = objReader.ReadToEnd()
                objReader.Close()
                ' Lets the form handle pending messages before returning, since these calls run on
                ' the UI thread.
                My.Application.DoEvents()
                Return content
            End Using
        Catch ex As Exception
            ' On failure the exception text is returned as if it were page content, so callers
            ' receive text in every case. Closing an error response frees its connection.
            If TypeOf ex Is WebException AndAlso DirectCast(ex, WebException).Response IsNot Nothing Then
                DirectCast(ex, WebException).Response.Close()
            End If
            Return ex.ToString
        End Try

    End Function

    '执行POST提交
    Public Function PostHttpPage(ByVal posturl As String, ByVal encode As String, ByVal postdata As String, Optional ByVal trytime As Integer = 10) As String
        ' The request body is encoded with the system ANSI code page, whatever encode is.
        Dim bytes As Byte() = Text.Encoding.Default.GetBytes(postdata) '把字符串转换为字节

        Dim req As HttpWebRequest = DirectCast(WebRequest.Create(posturl), HttpWebRequest) '指定提交的地址
        req.Method = "POST" '指定提交方式为POST
        req.ContentType = "application/x-www-form-urlencoded" '指定内容类型
        req.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; Maxthon)"

        ' Uses the same rule as GetHttpPage: a trytime of 10 is replaced by the saved setting.
        If trytime = 10 Then
            trytime = CInt(setting_trytime)
        End If


        req.Timeout = trytime * 1000
        req.ReadWriteTimeout = trytime * 1000

        ' ContentLength has to be set before GetRequestStream is called. There is no Try in this
        ' method, so network errors reach the caller.
        req.ContentLength = bytes.Length '获取要发送的数据长度
        Dim os As Stream = req.GetRequestStream() '获取用于写入请求数据的Stream对象
        os.Write(bytes, 0, bytes.Length) '把数据写入请求流中
        os.Close() '关闭请求流

        Using res As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse) '获取Web请求的响应
        ' A non-200 reply that does not raise an exception returns "". The response is always
        ' decoded as GB2312.
        If res.StatusCode = HttpStatusCode.OK Then
            Dim objStream As Stream
            Dim objReader As StreamReader

            objStream = res.GetResponseStream()
            objReader = New StreamReader(objStream, System.Text.Encoding.GetEncoding("GB2312")) '页面编码为GB2312
            Dim content As String = objReader.ReadToEnd() '取得HTML代码
            objReader.Close()
            Return content
        Else
            Return ""
        End If
        End Using
    End Function

    '判断指示数据是否存在于ListView
    Public Function CheckInListview(ByVal strs As String, ByVal lvw As ListView) As Boolean
        ' Blank input counts as already present, so callers never add blank entries.
        If Trim(strs) = "" Then
            Return True
        End If
        Dim i As Integer
        For i = 0 To lvw.Items.Count - 1
            ' The item text is compared exactly with the lowercased, trimmed value. Items added
            ' with "(title)" text appended therefore never match here, which is why CheckSiteLinks
            ' also checks the Tag.
            If lvw.Items(i).Text = LCase(Trim(strs)) Then
                Return True
            End If
        Next
        Return False
    End Function

    '文本处理_清除网页代码
    Public Function ClearHtml(ByVal content As String)
        On Error Resume Next

        ' The whole text is lowercased first, so the result is all lowercase, including text
        ' outside tags.
        content = LCase(content)

        ' Each pattern removes only the tag markers, not the text between them, so script or style
        ' bodies stay in the result. Short patterns such as "</?b[^>]*>" or "</?i[^>]*>" also
        ' match any tag whose name starts with that letter.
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
        ' Removes these letter sequences anywhere in the text, not only inside attributes.
        content = ReplaceHtml("on(mouse|exit|error|click|key)", content)
        content = ReplaceHtml("<\\?xml[^>]*>", content)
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


    '文本处理_清除网页代码_替换符合规则的文本
    Public Function ReplaceHtml(ByVal patrn As String, ByVal content As String)
        On Error Resume Next
        ' Matching ignores case, and every match is replaced with an empty string.
        Dim pattern As New Regex(patrn, RegexOptions.IgnoreCase)
        Return pattern.Replace(content, "")
    End Function


    '检测指定网页中的符合条件的链接
    Public Sub CheckSiteLinks(ByVal lv As ListView, ByVal chkurl As String, ByVal linkstr As String, ByVal checksub As Boolean, ByVal showtxt As Boolean)
        ' Adds external links from chkurl's page to lv, with no duplicates. When linkstr is
        ' "first|last", only the external links numbered from the first URL's position to the last
        ' URL's position are added.
        Dim tmppos As String
        Dim linkpos1 As Integer
        Dim linkpos2 As Integer
        ' The page is fetched through this object's GetHttpPage with an empty encoding argument,
        ' not through the module's own GetHttpPage.
        Dim chkobj As LinkBase.Links = New LinkBase.Links
        Dim linktext As String '链接标题
        Dim i As Integer
        Dim linkparts() As String
        Dim allhref As String '当前链接全部
        Dim allhrefs As String '当前链接部分
        Dim linkhref As String  '当前提取的链接URL全部
        Dim linkhref_this As String  '当前提取的链接URL全部--最终版,用于判断和保存
        Dim currentsite As String
        Dim currenturl As String
        Dim tmplink As String
        Dim linkcount1 As Integer = 0

        tmplink = chkobj.GetHttpPage(chkurl, "")
        ' The page is lowercased so that every later match ignores case.
        tmplink = LCase(tmplink)
        ' Replace starting at 1 removes every occurrence. With the "<a href=" prefix gone,
        ' javascript, favourites, mailto, in-page and tencent links are no longer split out as
        ' links below.
        tmplink = Replace(tmplink, "<a href=""javascript", "", 1)
        tmplink = Replace(tmplink, "<a href=javascript", "", 1)
        tmplink = Replace(tmplink, "<a href='javascript", "", 1)

        tmplink = Replace(tmplink, "<a href=""addfavorite", "", 1)
        tmplink = Replace(tmplink, "<a href=addfavorite", "", 1)
        tmplink = Replace(tmplink, "<a href='addfavorite", "", 1)


        tmplink = Replace(tmplink, "<a href=""mailto", "", 1)
        tmplink = Replace(tmplink, "<a href=mailto", "", 1)
        tmplink = Replace(tmplink, "<a href='mailto", "", 1)

        tmplink = Replace(tmplink, "<a href=""#", "", 1)
        tmplink = Replace(tmplink, "<a href=#", "", 1)
        tmplink = Replace(tmplink, "<a href='#", "", 1)

        tmplink = Replace(tmplink, "<a href=""tencent:", "", 1)
        tmplink = Replace(tmplink, "<a href=tencent:", "", 1)
        tmplink = Replace(tmplink, "<a href='tencent", "", 1)

        If InStr(chkurl, "www.") > 0 Then
            currentsite = Split(chkurl, "www.")(1)
        ElseIf InStr(chkurl, "http://") > 0 Then
            currentsite = Split(chkurl, "http://")(1)
        Else
            currentsite = chkurl
        End If
        If Strings.Right(currentsite, 1) = "/" Then currentsite = Strings.Left(currentsite, Len(currentsite) - 1)

        currenturl = "www." & currentsite


        ' With checksub, the www host is the filter, so links to other subdomains do not contain
        ' it and count as external. Without it, the bare domain is the filter, so links to any
        ' subdomain count as internal and are skipped.
        Dim tmpcursite As String = If(checksub, currenturl, currentsite)
        '获取指定关键词URL的位置==开始
        If linkstr <> "" Then
            ' GetLinkPos returns "start|end" as link numbers. It counts links with the same
            ' filters as the loop below, so both number the same links.
            tmppos = GetLinkPos(tmpcursite, tmplink, linkstr)
            linkpos1 = CInt(Split(CStr(tmppos), "|")(0))
            linkpos1 = CInt(linkpos1)

            linkpos2 = CInt(Split(CStr(tmppos), "|")(1))
            linkpos2 = CInt(linkpos2)

        End If
        '获取指定关键词URL的位置==结束

        linkparts = Split(LCase(tmplink), "<a ")
        ' Starts at 1 because element 0 is the text before the first "<a ".
        For i = 1 To UBound(linkparts)
            allhref = GetMemo(LCase(linkparts(i)), "href=", "</a>")
            If allhref <> "" Then
                allhrefs = Split(allhref, ">")(0)
                linkhref = Split(allhrefs, " ")(0)
                linkhref_this = Replace(Replace(linkhref, "'", ""), """", "")
                linkhref_this = LCase(Trim(linkhref_this))
                ' Hrefs that are empty, contain "]" or contain ".exe" are ignored and not counted.
                If InStr(linkhref_this, "]") = 0 And InStr(linkhref_this, ".exe") = 0 And linkhref_this <> "" Then
                    If InStr(allhref, ">") Then

                        linktext = Replace(allhref, Split(allhref, ">")(0) & ">", "")
                    Else
                        linktext = ""
                    End If


                    If InStr(linkhref_this, "http://") = 1 And InStr(linkhref_this, tmpcursite) = 0 Then

                        ' Counted before the trailing slash is trimmed, in the same order as
                        ' GetLinkPos, so the numbers match its start and end values.
                        linkcount1 += 1
                        If Strings.Right(linkhref_this, 1) = "/" Then
                            linkhref_this = Strings.Left(linkhref_this, Len(linkhref_this) - 1)
                        End If
                        If linkstr <> "" Then
                            ' Both ends of the window are inclusive. For example, start 2 and end
                            ' 4 adds the second, third and fourth external links.
                            If linkcount1 >= linkpos1 And linkcount1 <= linkpos2 Then

                                ' Checked twice: the shown text without the scheme, and the full
                                ' URL in Tag. This catches duplicates even when link text was
                                ' appended.
                                If CheckInListview(Replace(linkhref_this, "http://", ""), lv) = False AndAlso CheckTagInListview(linkhref_this, lv) = False Then
                                    If showtxt = True Then
                                        lv.Items.Add(Replace(linkhref_this, "http://", "") & "(" & linktext & ")")
                                    Else
                                        lv.Items.Add(Replace(linkhref_this, "http://", ""))
                                    End If

                                    lv.Items(lv.Items.Count - 1).Tag = linkhref_this
                                End If


                            End If
                        Else
                            If CheckInListview(Replace(linkhref_this, "http://", ""), lv) = False AndAlso CheckTagInListview(linkhref_this, lv) = False Then
                                If showtxt = True Then
                                    lv.Items.Add(Replace(linkhref_this, "http://", "") & "(" & linktext & ")")
                                Else
                                    lv.Items.Add(Replace(linkhref_this, "http://", ""))
                                End If

                                lv.Items(lv.Items.Count - 1).Tag = linkhref_this
                            End If
                        End If
                    End If
                End If
            End If
        Next i
    End Sub

    '判断链接URL是否已存在于ListView的Tag中
    Private Function CheckTagInListview(ByVal tagstr As String, ByVal lvw As ListView) As Boolean
        ' An exact, case-sensitive comparison of each item's Tag with the full URL.
        Dim i As Integer
        For i = 0 To lvw.Items.Count - 1
            If CStr(lvw.Items(i).Tag) = tagstr Then
                Return True
            End If
        Next
        Return False
    End Function

    '获取指定关键词URL在网页中中的关键词位置
    Private Function GetLinkPos(ByVal tmpurl As String, ByVal websrc As String, ByVal Linkstr As String) As String
        ' Linkstr must contain "|", or the Split(...)(1) below throws. This method has no error
        ' handler, so that exception reaches CheckSiteLinks' caller.
        Dim linkparts As Object = Split(websrc, "<a ")
        Dim i As Integer
        Dim linkcount As Integer = 0
        Dim linkpos1 As Integer '开始关键词URL
        Dim linkpos2 As Integer '最终关键词URL
        Dim linkstr1 As String = LCase(Trim(Split(Linkstr, "|")(0)))
        Dim linkstr2 As String = LCase(Trim(Split(Linkstr, "|")(1)))

        For i = 1 To UBound(linkparts)
            Dim allhref As String = GetMemo(LCase(linkparts(i)), "href=", "</a>")

            If allhref <> "" Then
                Dim allhrefs As String = Split(allhref, ">")(0)
                Dim linkhref As String = Split(allhrefs, " ")(0)
                Dim linkhref_this As String = Replace(Replace(linkhref, "'", ""), """", "")
                linkhref_this = LCase(Trim(linkhref_this))

                If InStr(linkhref_this, "]") = 0 And InStr(linkhref_this, ".exe") = 0 And linkhref_this <> "" Then
                    If InStr(linkhref_this, "http://") = 1 And InStr(linkhref_this, tmpurl) = 0 Then
                        linkcount += 1
                        linkhref_this = Replace(linkhref_this, "http://", "")
                        If Strings.Right(linkhref_this, 1) = "/" Then '如果URL以“/”结尾，则截取掉最后一个"/"
                            linkhref_this = Strings.Left(linkhref_this, Len(linkhref_this) - 1)
                        End If
                        If linkhref_this = linkstr1 Then

                            linkpos1 = linkcount
                        End If
                        If linkhref_this = linkstr2 Then

                            linkpos2 = linkcount

                        End If


                    End If

                End If
            End If

        Next


        ' A start URL that was not found leaves 0, so the window begins at the first external
        ' link.
        If linkpos1 = 0 Then
            linkpos1 = CInt("0")
        End If
        ' An end URL that was not found becomes linkcount + 1, so the window runs past the last
        ' link. Example with external links a, b, c, d: "b.com|d.com" gives "2|4", "x|c.com" gives
        ' "0|3", and "b.com|zz" gives "2|5".
        If linkpos2 <> 0 Then
            linkpos2 = CInt(CStr(linkpos2))
        Else
            '设置位置默认
            linkpos2 = linkcount + 1
        End If

        Return CStr(linkpos1) & "|" & CStr(linkpos2)
    End Function

    '让ListView全选
    Public Sub SelectAll(ByVal btn As Button, ByVal lst As ListView)
        Dim i As Integer
        ' The button's caption serves as the toggle state: "全选" checks every item and switches the
        ' caption, and the other caption clears every item.
        If btn.Text = "全选" Then
            btn.Text = "全不选"
            For i = 0 To lst.Items.Count - 1
                lst.Items(i).Checked = True
            Next
        Else
            btn.Text = "全选"
            For i = 0 To lst.Items.Count - 1
                lst.Items(i).Checked = False
            Next
        End If

    End Sub

    '删除ListView中的记录
    Public Sub DelListDb(ByVal lst As ListView, ByVal dbsql As String)
        On Error Resume Next
        Dim wjc As Boolean
        ' Deletes one checked item per pass, then jumps to delb to start the While again, because
        ' removing an item shifts the later indexes. wjc is never reset, so the "nothing selected"
        ' message appears only if no item was checked at the start; once all checked items are
        ' gone, the loop ends through Exit While.
        While (1)
            Dim i As Integer
            Dim tmpsql As String
            For i = 0 To lst.Items.Count - 1
                If lst.Items(i).Checked = True Then
                    wjc = True
                    Exit For
                End If
            Next
            If wjc = True Then
                For i = 0 To lst.Items.Count - 1
                    If lst.Items(i).Checked = True Then
                        If dbsql <> "" Then
                            ' The item's Tag is appended to the SQL text, so "delete from t where
                            ' id=" with Tag 12 gives "delete from t where id=12".
                            tmpsql = dbsql & lst.Items(i).Tag
                            ' Err is cleared before the call, so the check below sees only this
                            ' call's error. On an error the method stops, and items already
                            ' removed stay removed.
                            Err.Clear()
                            DbFun.db_do(tmpsql)
                            If Err.Number <> 0 Then
                                MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
                                Exit Sub
                            End If
                        End If
                        lst.Items.Remove(lst.Items(i))
                        GoTo delb
                    End If
                Next
            Else
                MsgBox("请选择你要删除的记录", MsgBoxStyle.Information, "提示")
            End If
            Exit While
delb:
        End While

    End Sub


    '检查ListView中是否有勾选的项
    Public Function CheckLvSel(ByVal lv As ListView) As Boolean
        ' True as soon as any item is checked; an empty list gives False.
        Dim i As Integer
        For i = 0 To lv.Items.Count - 1
            If lv.Items(i).Checked = True Then
                Return True
            End If
        Next
        Return False
    End Function

    '检查ListView中勾选了几项
    Public Function CheckLvSelNum(ByVal lv As ListView) As Integer
        ' num starts at 0, so an empty list or one with nothing checked gives 0.
        Dim i As Integer, num As Integer
        For i = 0 To lv.Items.Count - 1

            If lv.Items(i).Checked = True Then
                num += 1
            End If
        Next
        Return num
    End Function

    '判断是否中文字符
    Public Function checkgb(ByVal str As String) As String
        ' Looks only at the first character. Under a double-byte ANSI code page Asc is negative
        ' for such a character, and the Boolean is returned as the string "True" or "False". Asc
        ' throws on an empty string.
        If Asc(str) < 0 Then
            Return True
        End If
        Return False
    End Function

    '获取本机MAC地址
    Public Function GetMac() As String
        ' Queries WMI for network adapter configurations and uses the first one with IPEnabled, in
        ' the order WMI returns them. Colons are turned into dashes, so "AA:BB:CC:DD:EE:FF"
        ' becomes "AA-BB-CC-DD-EE-FF". If no adapter qualifies, the placeholder string is
        ' returned.
        Dim objNetworkConfig As ManagementClass = _
         New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim macAddress As String = "00-00-00-00-00-00"
        For Each objNetwork As Object In _
objNetworkConfig.GetInstances()
            If CType(objNetwork("IPEnabled"), Boolean) = True Then
                macAddress = objNetwork.Properties("MACAddress").Value.ToString()
                macAddress = macAddress.Replace(":", "-")

                Exit For
            End If
        Next
        Return macAddress
    End Function

    '保存用户名密码至注册表
    Public Sub SetRegUser()
        '==将userkey变量 设置为注册表根项 
        Dim UserKey As RegistryKey = Registry.CurrentUser

        ' There is no error handler here, so a registry failure reaches the caller.
        Dim r As RegistryKey
        r = UserKey.OpenSubKey(RegPath, True)
        If r Is Nothing Then
            UserKey.CreateSubKey(RegPath)
            r = UserKey.OpenSubKey(RegPath, True)
        End If


        ' Writes the six login-related module fields as they are; callers set those fields before
        ' calling.
        r.SetValue("setting_user", setting_user)
        r.SetValue("setting_pass", setting_pass)
        r.SetValue("setting_issave", setting_issave)
        r.SetValue("setting_autologin", setting_autologin)
        r.SetValue("setting_htmlogin", setting_htmlogin)
        r.SetValue("setting_loginmode", setting_loginmode)


        UserKey.Close()
        r.Close()
    End Sub

    '设置html导出文件
    '导出ListView控件中的数据到html格式
    'strFilename为路径文件名
    Public Sub ListviewToHtml(ByVal lvw As ListView, ByVal strFilename As String, ByVal txt As Boolean, ByVal id As Integer)
        ' id chooses the header text and txt chooses plain text or HTML. An id outside 5 to 12
        ' leaves the header empty, and only the rows and the closing tags are written.
        On Error Resume Next

        Dim i As Integer, j As Integer
        Dim f As String = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Select Case id
            Case 5
                If txt = True Then
                    f = "链接URL        链接深度    链接状态    链入数    链出数"
                Else
                    f = "<html><title>死链接分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='50%'>链接URL</td><td width='10%'>链接深度</td><td width='15%'>链接状态</td><td width='15%'>链入数</td><td width='10%'>链出数</td></tr>"
                End If
            Case 6
                If txt = True Then
                    f = "友情链接                PR   百度收录      百度快照日期    谷歌收录   Alexa   本站链接信息       本站链接的位置"
                Else
                    f = "<html><title>网站友链分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='25%' height='25'>友情链接</td><td width='5%'>PR</td><td width='10%'>百度收录</td><td width='10%'>百度快照日期</td><td width='10%'>谷歌收录</td><td width='10%'>Alexa</td><td width='20%'>本站链接信息</td><td width='10%'>本站链接位置</td></tr>"
                End If
            Case 7
                If txt = True Then
                    f = "友情链接                PR   百度收录      百度快照日期    谷歌收录   Alexa   本站链接信息    "
                Else
                    f = "<html><title>网站友情链接检测报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='25%' height='25'>友情链接</td><td width='5%'>PR</td><td width='10%'>百度收录</td><td width='10%'>百度快照日期</td><td width='10%'>谷歌收录</td><td width='10%'>Alexa</td><td width='30%'>本站链接信息</td></tr>"
                End If
            Case 8
                If txt = True Then
                    f = "友情链接                PR   Alexa   百度收录      百度快照日期    谷歌收录     本站链接信息    检测日期"
                Else
                    f = "<html><title>网站友情链接检测历史分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='20%' height='25'>友情链接</td><td width='5%'>PR</td><td width='10%'>Alexa</td><td width='10%'>百度收录</td><td width='10%'>百度快照日期</td><td width='10%'>谷歌收录</td><td width='25%'>本站链接信息</td><td width='10%'>检测日期</td></tr>"
                End If
            Case 9
                If txt = True Then
                    f = "查询日期 百度收录 百度反链 百度快照日期 百度一周收录 百度一月收录 百度一年收录 谷歌收录 谷歌反链 谷歌快照日期 谷歌一周收录 谷歌一月收录 谷歌一年收录 雅虎收录 雅虎反链 雅虎快照日期 搜狗收录 搜狗反链 搜狗快照日期 搜搜收录 搜搜反链 搜搜快照日期 有道收录 有道反链 有道快照日期 PR Alexa SogouRank ChinaRank"
                Else
                    f = "<html><title>相关关键词分析报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='4%' height='25'>查询日期</td><td width='4%'>百度收录</td><td width='4%'>百度反链</td><td width='4%'>百度快照日期</td><td width='4%'>百度一周收录</td><td width='4%'>百度一月收录</td><td width='4%'>百度一年收录</td><td width='4%'>谷歌收录</td><td width='4%'>谷歌反链</td><td width='4%'>谷歌一周收录</td><td width='4%'>谷歌一月收录</td><td width='4%'>谷歌一年收录</td><td width='4%'>雅虎收录</td><td width='4%'>雅虎快照日期</td><td width='4%'>搜狗收录</td><td width='4%'>搜狗反链</td><td width='4%'>搜狗快照日期</td><td width='4%'>搜搜收录</td><td width='4%'>搜搜快照日期</td><td width='4%'>有道收录</td><td width='4%'>有道反链</td><td width='4%'>有道快照日期</td><td width='4%'>PR</td><td width='4%'>Alexa</td><td width='4%'>SogouRank</td><td width='4%'>网站</td></tr>"
                End If
            Case 10
                If txt = True Then
                    ' Case 10 builds its header from Form1.ListView19's columns, not from the lvw
                    ' passed in.
                    For j = 0 To Form1.ListView19.Columns.Count - 1
                        f = f & "  " & Form1.ListView19.Columns(j).Text.Trim
                    Next
                Else
                    f = "<html><title>SEO指数查询报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>"
                    For j = 0 To Form1.ListView19.Columns.Count - 1
                        f = f & "<td width='10%' height='25'>" & Form1.ListView19.Columns(j).Text.Trim & "</td>"
                    Next

                    f = f & "</tr>"
                End If
            Case 11
                If txt = True Then
                    f = " PR   Alexa    SogouRank    ChinaRank      查询网站  "
                Else
                    f = "<html><title>SEO指数查询报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='10%' height='25'>PR</td><td width='22%'>Alexa</td><td width='22%'>SogouRank</td><td width='22%'>ChinaRank</td><td width='34%'>查询网站</td></tr>"
                End If
            Case 12
                If txt = True Then
                    f = " 搜索引擎   网站    关键词    排名   收录网页      查询日期"
                Else
                    f = "<html><title>关键词排名查询报告</title><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" /><body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'><td width='10%' height='25'>搜索引擎</td><td width='30%'>网站</td><td width='10%'>关键词</td><td width='10%'>排名</td><td width='30%'>收录网页</td><td width='10%'>查询日期</td></tr>"
                End If


        End Select

        ' In text mode a notice line and a blank line are put before the header.
        If txt = True Then
            Dim str As String = "@@@@@@@@@@@@   txt格式的数据导出显示效果较差，如需较好的效果请导出为Excel或Html格式  @@@@@@@@@@@@ " & vbCrLf
            f = str & vbCrLf & f
        End If

        For i = 0 To lvw.Items.Count - 1
            If txt = True Then
                ' Each row starts on a new line, with its cells separated by spaces. Nothing
                ' aligns the cells under the header.
                f = f & vbCrLf & lvw.Items(i).Text & "    "
                For j = 1 To lvw.Columns.Count - 1
                    f = f & lvw.Items(i).SubItems(j).Text & "     "
                Next
            Else
                Select Case id
                    Case 5, 6, 7, 8 '网站友链分析报告
                        f = f & "<tr align='center'><td><a href='http://" & WebUtility.HtmlEncode(lvw.Items(i).Text.ToLower.Replace("http://", "")) & "' target='_blank'>" & WebUtility.HtmlEncode(lvw.Items(i).Text) & "</a></td>"
                        For j = 1 To lvw.Columns.Count - 1
                            f = f & "<td>" & WebUtility.HtmlEncode(lvw.Items(i).SubItems(j).Text) & "</td>"
                        Next
                    Case Else
                        f = f & "<tr align='center'><td>" & WebUtility.HtmlEncode(lvw.Items(i).Text) & "</td>"
                        For j = 1 To lvw.Columns.Count - 1
                            f = f & "<td>" & WebUtility.HtmlEncode(lvw.Items(i).SubItems(j).Text) & "</td>"
                        Next
                End Select

            End If
        Next
        If txt = False Then
            f = f & "</tr></table></body></html>"
        End If
        ' The file is saved through SaveToFile and its system code page encoding, while the HTML
        ' header declares gb2312.
        SaveToFile(f, strFilename)
        System.Windows.Forms.Cursor.Current = Cursors.Arrow


    End Sub

    Public Function ListviewToExcel(ByVal lvw As ListView, ByVal strFilename As String) As Boolean
        ' CreateObject starts Excel through late-bound COM. Error 429 means the object could not
        ' be created, and the method returns False.
        On Error Resume Next

        Dim str As String, i As Integer, j As Integer
        Dim oExcel As Object = CreateObject("Excel.Application")
        If Err.Number = 429 Then
            MsgBox("未检测到您的电脑安装Excel,请安装后再使用本功能！")
            Return False
        Else
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            If oExcel.Visible = True Then oExcel.Visible = False ' 隐藏 Microsoft Excel.

            Dim oBook, oSheet, oSheets As Object
            oBook = oExcel.Workbooks.Add '增加一个工作簿

            oSheets = oBook.Sheets(1) '第一个表
            ' oSheet is the first row's range, so the font settings make only the header row bold.
            ' Cells(r, c) on that range counts from row 1, so data still lands on sheet row i + 2.
            oSheet = oSheets.rows(1)

            oSheet.Font.Size = 12
            oSheet.Font.Bold = True
            For j = 0 To lvw.Columns.Count - 1 '写标题行。
                oSheet.cells(1, j + 1) = lvw.Columns(j).Text
            Next
            For i = 0 To lvw.Items.Count - 1
                For j = 0 To lvw.Columns.Count - 1
                    If j = 0 Then
                        str = lvw.Items(i).Text
                    Else
                        str = lvw.Items(i).SubItems(j).Text
                    End If
                    ' Text that passes IsNumeric is stored as a Double, so the workbook gets
                    ' numeric cells instead of text.
                    If IsNumeric(str) Then
                        oSheet.cells(i + 2, j + 1) = CDbl(str)
                    Else
                        oSheet.cells(i + 2, j + 1) = str
                    End If
                Next
            Next
            oSheets.Columns.AutoFit() '自动调整列的宽度.
            ' After saving, the Excel process is quit. Errors after creation are skipped by On
            ' Error, so True is returned even if a later step failed.
            oSheets.SaveAs(strFilename)
            oExcel.Quit()
            oSheet = Nothing
            oSheets = Nothing
            oBook = Nothing
            oExcel = Nothing
            System.Windows.Forms.Cursor.Current = Cursors.Arrow
            Return True
        End If

    End Function


End Module
