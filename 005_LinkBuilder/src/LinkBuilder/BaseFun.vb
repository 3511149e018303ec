Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.Management
Imports System.Management.ManagementObject
Imports System.Net
Imports Microsoft.Win32
Namespace LinkBuilder
''' <summary>
''' Shared state and helpers used across the program. It loads global settings from the app config
''' and the current user's registry, and provides file and HTTP helpers. It scrapes a page's
''' outbound links into a ListView and exports ListViews to text, HTML or Excel. It also reads
''' hardware identifiers through WMI and runs the SQL Server login check that fills the licence
''' fields and unlocks the main form.
''' </summary>
Module BaseFun
    Public BaseName As String = "外链建设者"
    Public SoftName As String = ""
    Public SoftKey As String = ""
    Public ver As String
    ''' <summary>
    ''' Fallback version that InitReg uses when the SoftVer app setting is missing or empty.
    ''' </summary>
    Public CurrentVer As String = "3.2"
    Public remotever As String
    ''' <summary>
    ''' Page loaded into the main form's browser after a login, on both the normal path and the
    ''' over-limit path of checksqllogin.
    ''' </summary>
    Public chkloginUrl As String = "http://www.vendor.example/linkbuilder_user.html"
    Public SoftUrl As String
    Public SoftInfo As String
    Public SoftVer As String
    ''' <summary>
    ''' Server name for the login database connection; InitSoft reads it from the SqlServer app
    ''' setting.
    ''' </summary>
    Public SqlServer As String
    ''' <summary>
    ''' regdate, regqq, expdate, todaylogins and hardcodes are filled by checksqllogin from the
    ''' matched user row; hardcodes holds '#'-separated machine codes.
    ''' </summary>
    Public regdate As String
    Public regqq As String
    Public expdate As String
    Public todaylogins As String
    Public hardcodes As String
    ''' <summary>
    ''' Jet connection that GetConnected builds; it is only constructed there, not opened.
    ''' </summary>
    Public myConn As OleDbConnection
    ''' <summary>
    ''' Subkey under HKEY_CURRENT_USER that both InitReg and SetRegUser use.
    ''' </summary>
    Private RegPath As String = "Software\LinkBuilder\Config"
    ''' <summary>
    ''' The setting_* values are all strings, loaded from the registry by InitReg. SetRegUser writes
    ''' back only the user, password, save, autologin and login mode values. setting_trytime is a
    ''' timeout in seconds used by the HTTP helpers.
    ''' </summary>
    Public setting_trytime As String
    Public setting_issave As String
    Public setting_autologin As String
    Public setting_user As String
    Public setting_pass As String
    Public setting_loginmode As String
    Public setting_autosave As String
    Public setting_autosavetype As String
    Public setting_autosavepath As String
    Public setting_autosavenum As String

    ''' <summary>
    ''' Builds myConn for a Jet file named db.db and prefers the parent of the startup folder over
    ''' the startup folder itself. Example: startup "C:\App\bin" splits with "bin" as its last part,
    ''' and removing "\bin" gives "C:\App". So "C:\App\db.db" is used if it exists, otherwise
    ''' "C:\App\bin\db.db".
    ''' </summary>
    Sub GetConnected()
        Dim encodingstr As String
        Dim DbArray() As String
        DbArray = Split(Application.StartupPath, IO.Path.DirectorySeparatorChar)
        Dim webroot As String = Replace(Application.StartupPath, IO.Path.DirectorySeparatorChar & DbArray(UBound(DbArray)), "")
        If System.IO.File.Exists(webroot & "\db.db") Then
            encodingstr = "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & webroot & "\db.db"
            myConn = New OleDbConnection(encodingstr)
        Else
            encodingstr = "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & Application.StartupPath & "\db.db"
            myConn = New OleDbConnection(encodingstr)
        End If

    End Sub

    ''' <summary>
    ''' Loads product settings from the config's appSettings and must run before InitReg, which
    ''' reads SoftVer. With On Error Resume Next, a failing read leaves that field unset and startup
    ''' continues.
    ''' </summary>
    Sub InitSoft()
        On Error Resume Next
        SoftInfo = "是一款主要针对网站链接尤其是外链接建设的辅助软件。通过外链建设者可以管理自己多个网站的友情链接，随时发现可疑链接；强大的整站死链接检测功能，杜绝网站的死链接，查询任意网站的详细外部链接，让你轻松掌控竞争对手外链情况..."
        SoftKey = System.Configuration.ConfigurationManager.AppSettings("SoftKey")
        SoftName = System.Configuration.ConfigurationManager.AppSettings("SoftName")
        SoftUrl = System.Configuration.ConfigurationManager.AppSettings("SoftUrl")
        SoftVer = System.Configuration.ConfigurationManager.AppSettings("SoftVer")
        SqlServer = System.Configuration.ConfigurationManager.AppSettings("SqlServer")
        ' A missing key gives Nothing and an empty value gives ""; in either case the default site
        ' address is used.
        If SoftUrl Is Nothing Or SoftUrl = "" Then
            SoftUrl = "http://www.vendor.example/"
        End If
    End Sub

    ''' <summary>
    ''' Opens the config key under HKEY_CURRENT_USER, creating it on first run, and loads every
    ''' setting_* field. Each absent value is written with its default so later reads find it.
    ''' Values stored as empty strings are kept as they are.
    ''' </summary>
    Sub InitReg()
        On Error Resume Next
        Dim ConfigReg As RegistryKey
        Dim reg As RegistryKey = Microsoft.Win32.Registry.CurrentUser
        ConfigReg = reg.OpenSubKey(RegPath, True)
        If ConfigReg Is Nothing Then
            ' The key returned by CreateSubKey is not kept; the key is reopened writable so the
            ' same ConfigReg serves both paths.
            reg.CreateSubKey(RegPath)
            ConfigReg = reg.OpenSubKey(RegPath, True)
        End If

        ver = CStr(ConfigReg.GetValue("ver"))
        ' The version is set from SoftVer, or from CurrentVer when SoftVer is empty, and is
        ' written back to the registry. The stored value is therefore refreshed on each start.
        If SoftVer Is Nothing Or SoftVer = "" Then
            ver = CurrentVer
        Else
            ver = SoftVer
        End If
        ConfigReg.SetValue("ver", ver)
        setting_autologin = CStr(ConfigReg.GetValue("setting_autologin"))
        ' GetValue returns Nothing for a missing name and CStr keeps it Nothing; that is how a
        ' missing setting is detected.
        If setting_autologin Is Nothing Then
            ConfigReg.SetValue("setting_autologin", "")
            setting_autologin = ""
        End If
        setting_issave = CStr(ConfigReg.GetValue("setting_issave"))
        If setting_issave Is Nothing Then
            ConfigReg.SetValue("setting_issave", "")
            setting_issave = ""
        End If
        setting_user = CStr(ConfigReg.GetValue("setting_user"))
        If setting_user Is Nothing Then
            ConfigReg.SetValue("setting_user", "")
            setting_user = ""
        End If
        setting_pass = CStr(ConfigReg.GetValue("setting_pass"))
        If setting_pass Is Nothing Then
            ConfigReg.SetValue("setting_pass", "")
            setting_pass = ""
        End If
        ' Defaults written on first run: login mode "0", autosave "0", autosave type "1", autosave
        ' path the startup folder, autosave count "10", timeout "10" seconds.
        setting_loginmode = CStr(ConfigReg.GetValue("setting_loginmode"))
        If setting_loginmode Is Nothing Then
            ConfigReg.SetValue("setting_loginmode", "0")
            setting_loginmode = "0"
        End If
        setting_autosave = CStr(ConfigReg.GetValue("setting_autosave"))
        If setting_autosave Is Nothing Then
            ConfigReg.SetValue("setting_autosave", "0")
            setting_autosave = "0"
        End If
        setting_autosavetype = CStr(ConfigReg.GetValue("setting_autosavetype"))
        If setting_autosavetype Is Nothing Then
            ConfigReg.SetValue("setting_autosavetype", "1")
            setting_autosavetype = "1"
        End If
        setting_autosavepath = CStr(ConfigReg.GetValue("setting_autosavepath"))
        If setting_autosavepath Is Nothing Then
            ConfigReg.SetValue("setting_autosavepath", Application.StartupPath)
            setting_autosavepath = Application.StartupPath
        End If
        setting_autosavenum = CStr(ConfigReg.GetValue("setting_autosavenum"))
        If setting_autosavenum Is Nothing Then
            ConfigReg.SetValue("setting_autosavenum", "10")
            setting_autosavenum = "10"
        End If
        ' GetHttpPage and PostHttpPage multiply this value by 1000 to get milliseconds.
        setting_trytime = CStr(ConfigReg.GetValue("setting_trytime"))
        If setting_trytime Is Nothing Then
            ConfigReg.SetValue("setting_trytime", "10")
            setting_trytime = "10"
        End If
    End Sub
    ''' <summary>
    ''' Writes Content to FileName using the system default code page, creating or overwriting the
    ''' file. An empty name does nothing, and any I/O failure is swallowed, so the caller gets no
    ''' sign that the save failed.
    ''' </summary>
    Public Sub SaveToFile(ByRef Content As String, ByVal FileName As String)
        If FileName = "" Then Exit Sub
        Try
            Dim fout As System.IO.FileStream = System.IO.File.Create(FileName)
            Dim bytesContent As Byte() = System.Text.Encoding.Default.GetBytes(Content)
            fout.Write(bytesContent, 0, bytesContent.Length)
            fout.Close()
            fout = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads the whole file and decodes it with the system default code page, matching SaveToFile.
    ''' Returns "" for an empty name, a missing file (FileMode.Open does not create one) or any read
    ''' error. An empty file gives a zero-length buffer and also "".
    ''' </summary>
    Public Function LoadFile(ByVal FileName As String) As String
        If FileName = "" Then Return ""
        Try
            Dim infileStream As System.IO.FileStream
            Dim lenbyte As Byte()
            Dim encoding As System.Text.Encoding

            infileStream = System.IO.File.Open(FileName, System.IO.FileMode.Open)
            ' ReDim takes an upper bound, hence Length - 1; a 10-byte file gets indices 0 to 9.
            ReDim lenbyte(infileStream.Length - 1)
            infileStream.Read(lenbyte, 0, infileStream.Length)
            encoding = System.Text.Encoding.Default
            infileStream.Close()
            infileStream = Nothing
            ' GetChars yields a Char array, which VB converts to the String result.
            Return encoding.GetChars(lenbyte)
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the text between the first firststr and the next endstr after it, or "" if either is
    ''' missing. Example: temp "a[b]c" with "[" and "]" gives firststart 2; the search for "]" from
    ''' 3 finds 4. The length is 4 - 2 - 1 = 1, so Mid returns "b".
    ''' </summary>
    Function GetMemo(ByVal temp, ByVal firststr, ByVal endstr) As String
        On Error Resume Next

        Dim firstlen, firststart, firstend As Long
        If InStr(temp, firststr) > 0 And InStr(temp, firststr) > 0 Then
            firststart = InStr(temp, firststr)
            If firststart = 0 Then
                GetMemo = ""
                Exit Function
            Else
                ' The search starts just past firststr, so an endstr that precedes or overlaps it
                ' is not matched.
                firstend = InStr(CInt(firststart + Len(firststr)), temp, endstr)
                If firstend = 0 Then
                    GetMemo = ""
                    Exit Function
                Else
                    firstlen = firstend - firststart - Len(firststr)
                    GetMemo = Mid(temp, firststart + Len(firststr), firstlen)

                End If
            End If
        Else
            GetMemo = ""
        End If
    End Function
    Public Function GetHttpPage(ByVal url As String, ByVal encode As String, Optional ByVal trytime As Integer = 10) As String
        Try
            If Left(url, 7).ToLower <> "http://" And Left(url, 8).ToLower <> "https://" Then url = "http://" & url
            Dim request As HttpWebRequest = HttpWebRequest.Create(url)
            Dim container As CookieContainer = New CookieContainer()
            request.CookieContainer = container
            ' 10 is the default and means "use the stored setting", so an explicit 10 is replaced
            ' too. With setting_trytime "15" the timeout becomes 15000 ms.
            If trytime = 10 Then trytime = setting_trytime
            request.Timeout = trytime * 1000
            ' Using disposes the response once the body has been read.
            Using response As WebResponse = request.GetResponse()
            Dim responseStream As System.IO.Stream = response.GetResponseStream()
            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(responseStream, System.Text.Encoding.GetEncoding(encode))
            GetHttpPage = sr.ReadToEnd()
            End Using
            ' Lets the UI thread handle pending messages after each download.
            My.Application.DoEvents()
        Catch ex As Exception
            ' When the server answered with an error status, closing that response frees its
            ' connection.
            If TypeOf ex Is WebException AndAlso DirectCast(ex, WebException).Response IsNot Nothing Then DirectCast(ex, WebException).Response.Close()
            GetHttpPage = ex.ToString()
        End Try

    End Function
    'postURL就是post到的地址，encode就是网页的编码格式
    Public Function PostHttpPage(ByVal posturl As String, ByVal encode As String, ByVal postdata As String, ByVal ref As String, Optional ByVal trytime As Integer = 10) As String
        ' Posts postdata as a form-encoded body in the system default code page, with a fixed
        ' browser user agent and an optional Referer. The reply is decoded as GB2312, and any
        ' status other than OK gives "". There is no Try here, so request failures reach the
        ' caller as exceptions.
        Dim bys As Byte() = System.Text.Encoding.Default.GetBytes(postdata)
        Dim request As HttpWebRequest = HttpWebRequest.Create(posturl)
        request.Method = "POST"
        request.ContentType = "application/x-www-form-urlencoded"
        request.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; Maxthon)"
        If ref <> "" Then request.Referer = ref
        ' Same timeout rule as GetHttpPage; the value also limits reads and writes on the streams.
        If trytime = 10 Then trytime = setting_trytime
        request.Timeout = trytime * 1000
        request.ReadWriteTimeout = trytime * 1000
        ' ContentLength must be set before GetRequestStream. The stream is closed before
        ' GetResponse so the whole body is sent first.
        request.ContentLength = bys.Length
        Dim newStream As System.IO.Stream = request.GetRequestStream()
        newStream.Write(bys, 0, bys.Length)
        newStream.Close()
        ' Using disposes the response even when the Return inside it runs.
        Using response As HttpWebResponse = request.GetResponse()
        If response.StatusCode = HttpStatusCode.OK Then
            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(response.GetResponseStream(), System.Text.Encoding.GetEncoding("GB2312"))
            Return sr.ReadToEnd()
        End If
        End Using
        Return ""

    End Function
    ''' <summary>
    ''' Reports whether any item's text equals strs trimmed and lowercased. A blank strs counts as
    ''' present, so callers skip it. The comparison is case-sensitive, so item texts must be
    ''' lowercase to match.
    ''' </summary>
    Function CheckInListview(ByVal strs As String, ByVal lvw As ListView) As Boolean
        If Trim(strs) = "" Then Return True
        Dim i As Integer
        For i = 0 To lvw.Items.Count - 1
            If lvw.Items(i).Text = LCase(Trim(strs)) Then Return True
        Next i
        Return False
    End Function
    ''' <summary>
    ''' Lowercases content and removes numeric entities, &amp;nbsp;, script-handler fragments and
    ''' the listed tags, leaving the visible text. The patterns match tag-name prefixes, so
    ''' "&lt;/?b[^&gt;]*&gt;" also removes &lt;br&gt; or &lt;body&gt;, and "&lt;/?p[^&gt;]*&gt;"
    ''' also removes &lt;param&gt;. Each pass works on the result of the previous one.
    ''' </summary>
    Function ClearHtml(ByVal content As String)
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
        content = ReplaceHtml("<\\\\?xml[^>]*>", content)
        content = ReplaceHtml("<\\/?[a-z]+:[^>]*>", content)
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
    ''' Removes every case-insensitive match of patrn from content, compiling a new Regex on each
    ''' call.
    ''' </summary>
    Function ReplaceHtml(ByVal patrn As String, ByVal content As String)
        On Error Resume Next
        Dim Reg As New Regex(patrn, RegexOptions.IgnoreCase)
        Return Reg.Replace(content, "")
    End Function
    Public Sub CheckSiteLinks(ByVal lv As ListView, ByVal chkurl As String, ByVal linkstr As String, ByVal checksub As Boolean, ByVal showtxt As Boolean)
        Dim collectlinks As New LinkBase.Links
        Dim Ls As String
        Dim websrc As String = LCase(collectlinks.GetHttpPage(chkurl, ""))
        ' Removing the "<a href=" part of javascript, addfavorite, mailto, "#" and tencent anchors
        ' keeps the later split on "<a " from seeing them.
        websrc = Replace(websrc, "<a href=""javascript", "")
        websrc = Replace(websrc, "<a href=javascript", "")
        websrc = Replace(websrc, "<a href='javascript", "")
        websrc = Replace(websrc, "<a href=""addfavorite", "")
        websrc = Replace(websrc, "<a href=addfavorite", "")
        websrc = Replace(websrc, "<a href='addfavorite", "")
        websrc = Replace(websrc, "<a href=""mailto", "")
        websrc = Replace(websrc, "<a href=mailto", "")
        websrc = Replace(websrc, "<a href='mailto", "")
        websrc = Replace(websrc, "<a href=""#", "")
        websrc = Replace(websrc, "<a href=#", "")
        websrc = Replace(websrc, "<a href='#", "")
        websrc = Replace(websrc, "<a href=""tencent:", "")
        websrc = Replace(websrc, "<a href=tencent:", "")
        websrc = Replace(websrc, "<a href='tencent", "")
        Dim linkarray() As String
        Dim url, Linktxt As String
        Dim subsrc As String
        Dim host As String
        Dim Target As String
        Dim tmplinksarr() As String
        Dim tmpurl As String
        If InStr(chkurl, "www.") > 0 Then
            tmpurl = Split(chkurl, "www.")(1)
        ElseIf InStr(chkurl, "http://") > 0 Then
            tmpurl = Split(chkurl, "http://")(1)
        Else
            tmpurl = chkurl
        End If
        If Right(tmpurl, 1) = "/" Then tmpurl = Left(tmpurl, Len(tmpurl) - 1)
        subsrc = "www." & tmpurl
        If checksub Then
            host = subsrc
        Else
            host = tmpurl
        End If
        Dim strLinkPos As String
        Dim intLinkPos, intLinkPosStart, intLinkPosEnd As Integer
        ' GetLinkPos scans the same stripped source with the same host, so its numbering matches
        ' intLinkPos below. Without linkstr both bounds stay 0 and are not used.
        If linkstr <> "" Then
            strLinkPos = GetLinkPos(host, websrc, linkstr)
            intLinkPosStart = Split(strLinkPos, "|")(0)
            intLinkPosStart = CLng(intLinkPosStart)
            intLinkPosEnd = Split(strLinkPos, "|")(1)
            intLinkPosEnd = CLng(intLinkPosEnd)
        End If
        ' Element 0 is the text before the first anchor, so the loop starts at 1.
        linkarray = Split(LCase(websrc), "<a ")
        Dim i As Integer
        For i = 1 To UBound(linkarray)
            Target = GetMemo(LCase(linkarray(i)), "href=", "</a>")
            If Not Target = "" Then
                tmplinksarr = Split(Target, ">")
                Linktxt = tmplinksarr(0)
                tmplinksarr = Split(Linktxt, " ")
                url = tmplinksarr(0)
                url = Replace(Replace(url, "'", ""), """", "")
                url = LCase(Trim(url))
                ' Empty URLs and those containing "]" or ".exe" are ignored, the same filter
                ' GetLinkPos applies.
                If InStr(url, "]") = 0 And InStr(url, ".exe") = 0 And Not url = "" Then
                    If InStr(Target, ">") Then
                        Ls = Replace(Target, Split(Target, ">")(0) & ">", "")
                    Else
                        Ls = ""
                    End If

                    If InStr(url, "http://") = 1 And InStr(url, host) = 0 Then
                        intLinkPos = intLinkPos + 1
                        If Right(url, 1) = "/" Then url = Left(url, Len(url) - 1)
                        If linkstr <> "" Then
                            ' Example: with bounds 2|3, the second and third outbound links are
                            ' added and the rest are skipped.
                            If intLinkPos >= intLinkPosStart And intLinkPos <= intLinkPosEnd Then
                                ' Both checks are needed because with showtxt the item text
                                ' includes the anchor text and no longer equals the bare URL,
                                ' while the Tag always does.
                                If Not CheckInListview(Replace(url, "http://", ""), lv) AndAlso Not CheckTagInListview(url, lv) Then
                                    If showtxt Then
                                        Call lv.Items.Add(Replace(url, "http://", "") & "(" & Ls & ")")
                                    Else
                                        Call lv.Items.Add(Replace(url, "http://", ""))
                                    End If
                                    lv.Items(lv.Items.Count - 1).Tag = url
                                End If
                            End If
                        Else

                            If InStr(url, "miibeian.gov.cn") = 0 Then
                                If Not CheckInListview(Replace(url, "http://", ""), lv) AndAlso Not CheckTagInListview(url, lv) Then
                                    If showtxt Then
                                        lv.Items.Add(Replace(url, "http://", "") & "(" & Ls & ")")
                                    Else
                                        lv.Items.Add(Replace(url, "http://", ""))
                                    End If
                                    lv.Items(lv.Items.Count - 1).Tag = url
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next

    End Sub
    '判断链接URL是否已存在于ListView的Tag中
    Private Function CheckTagInListview(ByVal tagstr As String, ByVal lvw As ListView) As Boolean
        Dim i As Integer
        For i = 0 To lvw.Items.Count - 1
            If CStr(lvw.Items(i).Tag) = tagstr Then Return True
        Next i
        Return False
    End Function
    ''' <summary>
    ''' Numbers the page's outbound links with the same order and filters as CheckSiteLinks and
    ''' returns "start|end": the numbers of the links equal to the two URLs in Linkstr, which must
    ''' contain "|". A start URL that is not found gives 0, so the range begins at the first link.
    ''' An end URL that is not found gives the count plus one, so the range runs to the last link.
    ''' Example: links a, b, c, d with "b|c" give "2|3", and "b|z" gives "2|5". A repeated URL keeps
    ''' its last position.
    ''' </summary>
    Private Function GetLinkPos(ByVal tmpurl As String, ByVal websrc As String, ByVal Linkstr As String) As String
        Dim linkarray As Object
        Dim url, Linktxt As String
        Dim tmplinksarr() As String
        linkarray = Split(websrc, "<a ")
        Dim i As Integer
        Dim linksPosStart As String = LCase(Trim(Split(Linkstr, "|")(0)))
        Dim linksPosEnd As String = LCase(Trim(Split(Linkstr, "|")(1)))
        Dim Target As String
        Dim intLinkPos, intLinkPosStart, intLinkPosEnd As Integer
        For i = 1 To UBound(linkarray)
            Target = GetMemo(LCase(linkarray(i)), "href=", "</a>")
            If Not Target = "" Then
                tmplinksarr = Split(Target, ">")
                Linktxt = tmplinksarr(0)
                tmplinksarr = Split(Linktxt, " ")
                url = tmplinksarr(0)
                url = Replace(Replace(url, "'", ""), """", "")
                url = LCase(Trim(url))
                If InStr(url, "]") = 0 And InStr(url, ".exe") = 0 And Not url = "" Then
                    If InStr(url, "http://") = 1 And InStr(url, tmpurl) = 0 Then
                        intLinkPos = intLinkPos + 1
                        url = Replace(url, "http://", "")
                        If Right(url, 1) = "/" Then url = Left(url, Len(url) - 1)
                        If url = linksPosStart Then
                            intLinkPosStart = intLinkPos
                        End If
                        If url = linksPosEnd Then
                            intLinkPosEnd = intLinkPos
                        End If
                    End If
                End If
            End If
        Next
        If intLinkPosStart = 0 Then intLinkPosStart = "0"
        If intLinkPosEnd <> 0 Then
            intLinkPosEnd = CStr(intLinkPosEnd)
        Else
            intLinkPosEnd = intLinkPos + 1
        End If

        Return CStr(intLinkPosStart) & "|" & CStr(intLinkPosEnd)
    End Function
    '主要是用来子程序里面，全选和全不选
    Public Sub SelectAll(ByVal btn As Button, ByVal lst As ListView)
        If btn.Text = "全选" Then
            btn.Text = "全不选"
            Dim i As Integer

            For i = 0 To lst.Items.Count - 1
                lst.Items(i).Checked = True
            Next
        Else
            btn.Text = "全选"
            Dim i As Integer

            For i = 0 To lst.Items.Count - 1
                lst.Items(i).Checked = False
            Next
        End If
    End Sub
    '从数据库删除记录
    Public Sub DelListDb(ByVal lst As ListView, ByVal dbsql As String)
        On Error Resume Next
        Dim ssql As String
        Dim i As Integer
        Dim j As Boolean
        Do While True
            For i = 0 To lst.Items.Count - 1
                If lst.Items(i).Checked = True Then
                    j = True
                    Exit For
                End If
            Next
            If j = True Then '如果已经选择，就可以删除下面的循环主要是用来删除的，一条条的删除
                ' Each pass removes only the first checked item, then the GoTo restarts the Do
                ' loop because removal shifts later indices. A pass that finds nothing checked
                ' reaches Exit Do, since j stays True after the first pass.
                For i = 0 To lst.Items.Count - 1
                    If lst.Items(i).Checked = True Then
                        If dbsql <> "" Then
                            ssql = dbsql & lst.Items(i).Tag
                            DbFun.db_do(ssql)
                        End If
                        lst.Items.Remove(lst.Items(i))
                        GoTo label
                    End If
                Next
            Else
                MsgBox("请选择你要删除的记录", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Exit Do
label:
        Loop
    End Sub
    '检测listview是否已经选择
    Public Function CheckLvSel(ByVal lv As ListView) As Boolean
        Dim i As Integer
        For i = 0 To lv.Items.Count - 1
            If lv.Items(i).Checked = True Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Counts checked items, using the function name as the accumulator, which starts at 0.
    ''' </summary>
    Public Function CheckLvSelNum(ByVal lv As ListView) As Integer
        Dim i As Integer
        For i = 0 To lv.Items.Count - 1
            If lv.Items(i).Checked Then CheckLvSelNum = CheckLvSelNum + 1
        Next
    End Function
    '获得mac地址
    Public Function GetMac() As String
        Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc As ManagementObjectCollection
        Dim mo As Object
        Dim mymac As String = "00-00-00-00-00-00"

        moc = mc.GetInstances
        For Each mo In moc
            ' mo is late-bound, so the property is read by name.
            If mo("IPEnabled") Then
                mymac = mo.Properties("MACAddress").Value.ToString
                mymac = mymac.Replace(":", "-")
                Exit For
            End If
        Next
        Return mymac
    End Function
    '获得cpu
    Public Function GetCPU() As String
        Dim MC As New ManagementClass("Win32_Processor")
        Dim MOC As ManagementObjectCollection
        Dim MO As Object
        Dim CPUussn As String = ""
        Dim CPUSn As String = ""
        MOC = MC.GetInstances
        For Each MO In MOC
            '取出CPU的序列号
            CPUSn &= MO.Properties("ProcessorId").Value.ToString
        Next
        CPUussn = CPUSn
        Return CPUussn
    End Function
    '获得hard
    Public Function GetHard() As String
        Dim MC As New ManagementClass("Win32_DiskDrive")
        Dim MOC As ManagementObjectCollection
        Dim MO As Object
        Dim CPUussn As String = ""
        Dim CPUSn As String = ""
        MOC = MC.GetInstances
        For Each MO In MOC
            '取出硬盘的型号
            CPUSn &= MO.Properties("Model").Value.ToString
        Next
        CPUussn = CPUSn
        Return CPUussn
    End Function
    '获得主板序列号
    Public Function GetMainBord() As String
        Dim MC As New ManagementObjectSearcher("select * from Win32_baseboard")
        Dim MOC As ManagementObjectCollection
        Dim MO As Object
        Dim MainBord As String = ""
        Dim MainLog As String = ""
        MOC = MC.Get
        For Each MO In MOC
            '取出主板的序列号
            MainLog &= MO.Properties("SerialNumber").Value.ToString
        Next
        MainBord = MainLog
        Return MainBord
    End Function
    ''' <summary>
    ''' Writes only the five login-related settings back under RegPath, creating the key if needed;
    ''' checksqllogin calls it once the account checks pass.
    ''' </summary>
    Sub SetRegUser()
        Dim ConfigReg As RegistryKey
        Dim reg As RegistryKey = Microsoft.Win32.Registry.CurrentUser
        ConfigReg = reg.OpenSubKey(RegPath, True)
        If ConfigReg Is Nothing Then
            reg.CreateSubKey(RegPath)
            ConfigReg = reg.OpenSubKey(RegPath, True)
        End If
        ConfigReg.SetValue("setting_user", setting_user)
        ConfigReg.SetValue("setting_pass", setting_pass)
        ConfigReg.SetValue("setting_issave", setting_issave)
        ConfigReg.SetValue("setting_autologin", setting_autologin)
        ConfigReg.SetValue("setting_loginmode", setting_loginmode)
        reg.Close()
        ConfigReg.Close()
    End Sub
    ''' <summary>
    ''' Checks u and p against the softuser table on SqlServer. On success it records the login,
    ''' adds machine code m to the user's hardcodes, saves the login settings and unlocks the main
    ''' form. A missing row, an expired account, or 300 or more logins today end it with a message.
    ''' Too many machine codes shows a message and the user panel but records nothing. On Error
    ''' Resume Next skips any failing statement and continues with the next one.
    ''' </summary>
    Public Sub checksqllogin(ByVal u As String, ByVal p As String, ByVal m As String, ByVal issave As String, ByVal autologin As String)
        On Error Resume Next
        Dim str1, str2, emsg As String
        str1 = "" '接收到的字符串
        str2 = m '请求的字符串
        Dim myConnection As SqlConnection
        Dim strConnection As String = "Server=" & SqlServer & ";" & "User ID=YOUR_DB_USER;" & "Password=YOUR_DB_PASSWORD;" & "Database=seores"
        myConnection = New SqlConnection(strConnection)
        myConnection.Open()

        '创建 Command 对象
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand()
        Dim myDataReader As SqlDataReader
        '检验用户名和帐号是都存在
        Dim strSQL As String = "select * from softuser where username=@username and userpass=@userpass and (softtype = 3 or softtype =1) and Isdel>=0 "

        '指定 Command 的对象
        myCommand.Connection = myConnection
        myCommand.CommandText = strSQL
        myCommand.Parameters.AddWithValue("@username", If(u, ""))
        myCommand.Parameters.AddWithValue("@userpass", If(p, ""))
        myDataReader = myCommand.ExecuteReader()

        If Not Err().Description = "" Then
            Debug.Print(Err().Description)
        End If

        ' Only the first matching row is read.
        myDataReader.Read()
        If myDataReader.HasRows <> True Then
            emsg = "用户名或密码错误，无法登录使用软件！"
            MsgBox(emsg, 64, "提示")
            Exit Sub
        End If

        ' The row id is kept for the update at the end, after the reader has been closed.
        Dim sgid As Integer = CInt(myDataReader("id"))
        ' A null expiry falls back to a fixed past date, which the expiry check below then
        ' rejects.
        If IsDBNull(myDataReader("expdate")) Then
            expdate = "2008-12-12"
        Else
            expdate = CStr(myDataReader("expdate"))
        End If
        If IsDBNull(myDataReader("hardcodes")) Then
            hardcodes = ""
        Else
            hardcodes = CStr(myDataReader("hardcodes"))
        End If
        Dim posnum As Integer = myDataReader("posnum")
        If Not IsNumeric(posnum) Then
            posnum = 3
        End If

        ' DateDiff in days turns positive once today is past the expiry day; on the expiry day
        ' itself it is 0 and the login continues.
        If DateDiff("d", expdate, Now) > 0 Then '计算到期时间是否大于当前时间
            emsg = "对不起，您的软件已经到期，到期时间：" + expdate + "，请续费后使用！"
            MsgBox(emsg, 64, "提示")
            Exit Sub
        End If
        regqq = CStr(myDataReader("qq"))

        If Not str2 = "" Then
            Dim harrs() As String '判断硬件码
            harrs = Split(hardcodes, "#")

            ' When hardcodes is built by the append below starting from empty, k stored codes
            ' split into k + 1 parts, so UBound is k. With posnum 3, four stored codes (UBound 4)
            ' lead here.
            If UBound(harrs) > posnum Then
                emsg = "对不起，您的软件客户端超过了最大授权数,请联系客服清空硬件码！"
                MsgBox(emsg, 64, "提示")

                ' Same daily-count logic as below, but the count is only kept in memory because
                ' this branch never writes to the database.
                Dim lastlogin As String = CStr(myDataReader("today"))
                regdate = CStr(myDataReader("adddate"))
                If (IsDBNull(lastlogin) Or lastlogin = "") Then
                    todaylogins = CStr(1)
                Else

                    If Not DateDiff("d", lastlogin, Date.Today) = 0 Then
                        Dim onecha As String = ""
                        todaylogins = CStr(0)

                    Else
                        todaylogins = CStr(myDataReader("todaylogins"))
                    End If
                End If

                ' This branch saves the settings and shows the user panel but returns before the
                ' database update, leaving the tool strip and tab control as they were.
                setting_user = u
                setting_pass = p
                setting_issave = issave
                setting_autologin = autologin
                SetRegUser()
                Form1.GroupBox12.Visible = True
                Form1.lbluser.Text = u
                Form1.lblver.Text = "正式版"
                Form1.lblexp.Text = expdate
                Form1.AutoUpdate.Visible = True
                Application.DoEvents()
                Form1.WebBrowser1.Navigate(chkloginUrl)
                Exit Sub
            End If
        End If

        ' If the last login was on a different day, the day's count resets to 0; on the same day
        ' the stored count is checked and incremented.
        Dim lastlogin1 As String = CStr(myDataReader("today"))
        regdate = CStr(myDataReader("adddate"))
        If (IsDBNull(lastlogin1) Or lastlogin1 = "") Then
            todaylogins = CStr(1)
        Else
            If Not DateDiff("d", lastlogin1, Date.Today) = 0 Then

                Dim onecha As String = ""
                todaylogins = CStr(0)
            Else
                todaylogins = CStr(myDataReader("todaylogins"))
                ' todaylogins is a String, and the comparisons convert it to a number. At 300 or
                ' more the login stops; from 200 a warning is shown and the login continues.
                If todaylogins >= 300 Then
                    emsg = "对不起，您的账户当天累积登录软件的次数超过了限制，暂时被屏蔽！"
                    MsgBox(emsg, 64, "提示")
                    Exit Sub
                End If
                If todaylogins >= 200 Then
                    emsg = "对不起，您的账户当天累积登录软件的次数超过了20次，达到30次将被屏蔽，请不要频繁登录软件！"
                    MsgBox(emsg, 64, "提示")
                    todaylogins += 1
                Else
                    todaylogins += 1
                End If
            End If
        End If
        Dim logins As Integer = myDataReader("logins")
        logins = logins + 1
        If Not str2 = "" Then
            ' InStr tests for a substring, so a code already contained in hardcodes, even inside a
            ' longer code, is not appended again.
            If InStr(hardcodes, str2) = 0 Then
                hardcodes += "#" & str2
            End If
        End If

        ' Numbers are concatenated into the statement, while strings go in as parameters. The
        ' reader is closed first because the connection cannot run another command while a reader
        ' is open.
        strSQL = "update softuser set logins = " & logins & ",hardcodes = @hardcodes,lastlogin = @lastlogin,todaylogins = " & todaylogins & ",today = @today,lastver = @lastver where id = " & sgid
        myDataReader.Close()
        myCommand.CommandText = strSQL
        ' Clearing the old parameters leaves the update with only its own.
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@hardcodes", If(hardcodes, ""))
        myCommand.Parameters.AddWithValue("@lastlogin", CStr(Now))
        myCommand.Parameters.AddWithValue("@today", CStr(Date.Today))
        myCommand.Parameters.AddWithValue("@lastver", If(ver, ""))
        myCommand.ExecuteNonQuery()
        '消毁资源
        myCommand.Dispose()
        myConnection.Close()

        '保存用户名密码等信息
        setting_user = u
        setting_pass = p
        setting_issave = issave
        setting_autologin = autologin
        SetRegUser()

        ' The tool strip, tab control and file menu are enabled only on this full-success path.
        Form1.ToolStrip1.Enabled = True
        Form1.TabControl1.Enabled = True
        Form1.GroupBox12.Visible = True
        Form1.lbluser.Text = u
        Form1.lblver.Text = "正式版"
        Form1.lblexp.Text = expdate
        Form1.文件FToolStripMenuItem.Visible = True
        Form1.AutoUpdate.Visible = True
        Application.DoEvents()
        Form1.WebBrowser1.Navigate(chkloginUrl)
    End Sub
    ''' <summary>
    ''' Exports lvw to strFilename as text or as an HTML table, picking the header by id (0, 1, 2
    ''' and 5 to 12); any other id leaves the header empty. Each row is the item text followed by
    ''' subitems 1 to Columns.Count - 1, so every item needs a subitem for each column. The file is
    ''' written through SaveToFile in the system default code page.
    ''' </summary>
    Public Sub ListviewToHtml(ByVal lvw As ListView, ByVal strFilename As String, ByVal txt As Boolean, ByVal id As Integer)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Dim str As String
        Dim i As Integer
        Dim j As Integer
        Select Case id
            Case 0
                If txt Then
                    str = "死链接URL"
                Else
                    str = "<html><title>死链接分析报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='50%'>死链接URL</td>" _
                     + "</tr>"
                End If
            Case 1
                If txt Then
                    str = "网站名称  网站URL   网站"
                Else
                    str = "<html><title>外链资源库导出报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='30%'>网站名称</td>" + "<td width='40%'>网站URL</td>" + "<td width='30%'>备注&说明</td></tr>"
                End If
            Case 2
                If txt Then
                    str = "网站名称  网站URL   价格   PR   Alexa " _
                    + " 百度收录" _
                    + "  百度首页快照" _
                    + "   谷歌收录"
                Else
                    str = "<html><title>链接市场导出报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='20%'>网站名称URL</td>" + "<td width='20%'>网站名称URL</td>" + "<td width='10%'>价格</td><td width='5%'>PR</td><td width='10%'>Alexa</td><td width='10%'>百度收录</td><td width='15%'>百度首页快照</td><td width='10%'>谷歌收录</td>" _
                    + "</tr>"
                End If
            Case 5
                If txt Then
                    str = "链接URL        链接深度    链接状态    链入数    链出数"
                Else
                    str = "<html><title>死链接分析报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='50%'>链接URL</td>" + "<td width='10%'>链接深度</td>" + "<td width='15%'>链接状态</td>" + "<td width='15%'>链入数</td>" + "<td width='10%'>链出数</td>" _
                     + "</tr>"
                End If
            Case 6
                If txt Then
                    str = "友情链接                PR   百度收录      百度快照日期    谷歌收录   Alexa   本站链接信息       本站链接的位置  NoFollow检测"
                Else
                    str = "<html><title>网站友链分析报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='20%' height='25'>友情链接</td>" + "<td width='5%'>PR</td>" + "<td width='10%'>百度收录</td>" + "<td width='10%'>百度快照日期</td>" + "<td width='10%'>谷歌收录</td>" + "<td width='10%'>Alexa</td>" + "<td width='15%'>本站链接信息</td>" + "<td width='10%'>本站链接位置</td>" + "<td width='10%'>NoFollow检测</td></tr>"
                End If
            Case 7
                If txt Then
                    str = "友情链接                PR   百度收录      百度快照日期    谷歌收录   Alexa   本站链接信息    "
                Else
                    str = "<html><title>网站友情链接检测报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='25%' height='25'>友情链接</td>" + "<td width='5%'>PR</td>" + "<td width='10%'>百度收录</td>" + "<td width='10%'>百度快照日期</td>" + "<td width='10%'>谷歌收录</td>" + "<td width='10%'>Alexa</td>" + "<td width='30%'>本站链接信息</td></tr>"
                End If
            Case 8
                If txt Then
                    str = "友情链接                PR   Alexa   百度收录      百度快照日期    谷歌收录     本站链接信息    检测日期"
                Else
                    str = "<html><title>网站友情链接检测历史分析报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='20%' height='25'>友情链接</td>" + "<td width='5%'>PR</td>" + "<td width='10%'>Alexa</td>" + "<td width='10%'>百度收录</td>" + "<td width='10%'>百度快照日期</td>" + "<td width='10%'>谷歌收录</td>" + "<td width='25%'>本站链接信息</td>" + "<td width='10%'>检测日期</td></tr>"
                End If
            Case 9
                If txt Then
                    str = "查询日期 百度收录 百度反链 百度快照日期 百度一周收录 百度一月收录 百度一年收录 谷歌收录 谷歌反链 谷歌快照日期 谷歌一周收录 谷歌一月收录 谷歌一年收录 雅虎收录 雅虎反链 雅虎快照日期 搜狗收录 搜狗反链 搜狗快照日期 搜搜收录 搜搜反链 搜搜快照日期 有道收录 有道反链 有道快照日期 PR Alexa SogouRank ChinaRank"
                Else
                    str = "<html><title>相关关键词分析报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='4%' height='25'>查询日期</td>" + "<td width='4%'>百度收录</td>" + "<td width='4%'>百度反链</td>" + "<td width='4%'>百度快照日期</td>" + "<td width='4%'>百度一周收录</td>" + "<td width='4%'>百度一月收录</td>" + "<td width='4%'>百度一年收录</td>" + "<td width='4%'>谷歌收录</td>" + "<td width='4%'>谷歌反链</td>" + "<td width='4%'>谷歌一周收录</td>" + "<td width='4%'>谷歌一月收录</td>" + "<td width='4%'>谷歌一年收录</td>" + "<td width='4%'>雅虎收录</td>" + "<td width='4%'>雅虎反链</td>" + "<td width='4%'>雅虎快照日期</td>" + "<td width='4%'>搜狗收录</td>" + "<td width='4%'>搜狗反链</td>" + "<td width='4%'>搜狗快照日期</td>" + "<td width='4%'>搜搜收录</td>" + "<td width='4%'>搜搜快照日期</td>" + "<td width='4%'>有道收录</td>" + "<td width='4%'>有道反链</td>" + "<td width='4%'>有道快照日期</td>" + "<td width='4%'>PR</td>" + "<td width='4%'>Alexa</td>" + "<td width='4%'>SogouRank</td>" + "<td width='4%'>ChinaRank</td>" + "</tr>"
                End If
            Case 10
                If txt Then
                    str = "搜索引擎   收录数量    反向链接数量    首页快照日期    指定日期网页收录    查询网站"
                Else
                    str = "<html><title>SEO指数查询报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='18%' height='25'>搜索引擎</td>" + "<td width='15%'>收录数量</td>" + "<td width='15%'>反向链接数量</td>" + "<td width='15%'>首页快照日期</td>" + "<td width='15%'>指定日期网页收录</td>" + "<td width='22%'>查询网站</td>" + "</tr>"
                End If
            Case 11
                If txt Then
                    str = " PR   Alexa    SogouRank    ChinaRank      查询网站  "
                Else
                    str = "<html><title>SEO指数查询报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='10%' height='25'>PR</td>" + "<td width='22%'>Alexa</td>" + "<td width='22%'>SogouRank</td>" + "<td width='22%'>ChinaRank</td>" + "<td width='34%'>查询网站</td></tr>"
                End If
            Case 12
                If txt Then
                    str = " 链接URL              链接锚文本            PR  "
                Else
                    str = "<html><title>网站外链检测报告</title>" + "<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />" + "<body><table width='100%' border='0' style='font-size:12px'><tr align=center style='font-weight:bold'>" + "<td width='45%'>链接URL</td>" + "<td width='45%'>链接锚文本</td>" + "<td width='10%'>PR</td></tr>"
                End If
        End Select
        ' Text exports start with a notice line and a blank line before the header.
        If txt Then
            Dim headstr As String = "@@@@@@@@@@@@   txt格式的数据导出显示效果较差，如需较好的效果请导出为Excel或Html格式  @@@@@@@@@@@@ " & vbCrLf
            str = headstr & vbCrLf & str
        End If

        For i = 0 To lvw.Items.Count - 1
            If txt Then
                str = str & vbCrLf & lvw.Items(i).Text & "    "
                For j = 1 To lvw.Columns.Count - 1
                    str = str & lvw.Items(i).SubItems(j).Text & "     "
                Next j
            Else
                Select Case id
                    Case 1, 2 '带链接的
                        str = str & "<tr align='center'><td>" & lvw.Items(i).Text & "</td>"
                        For j = 1 To lvw.Columns.Count - 1
                            If j = 1 Then
                                str = str & "<td><a href='http://" & lvw.Items(i).SubItems(j).Text.ToLower.Replace("http://", "") & "' target='_blank'>" & lvw.Items(i).SubItems(j).Text & "</a></td>"
                            Else
                                str = str & "<td>" & lvw.Items(i).SubItems(j).Text & "</td>"
                            End If

                        Next
                    ' For these ids the item text itself is the URL and is linked the same way.
                    Case 5, 6, 7, 8, 12 '带链接的
                        str = str & "<tr align='center'><td><a href='http://" & lvw.Items(i).Text.ToLower.Replace("http://", "") & "' target='_blank'>" & lvw.Items(i).Text & "</a></td>"
                        For j = 1 To lvw.Columns.Count - 1
                            str = str & "<td>" & lvw.Items(i).SubItems(j).Text & "</td>"
                        Next

                    Case Else
                        str = str & "<tr align='center'><td>" & lvw.Items(i).Text & "</td>"
                        For j = 1 To lvw.Columns.Count - 1
                            str = str & "<td>" & lvw.Items(i).SubItems(j).Text & "</td>"
                        Next
                End Select
            End If

        Next i
        If Not txt Then
            str = str + "</tr></table></body></html>"
        End If


        Call SaveToFile(str, strFilename)
        Cursor.Current = Cursors.Arrow
    End Sub
    '将Listview中数据保存到Excel文件中
    Public Function ListviewToExcel(ByVal lvw As ListView, ByVal strFilename As String) As Boolean
        On Error Resume Next
        Dim objApp As Object
        Dim objBooks, objBook As Object
        Dim objSheets, objSheet As Object
        Dim objRows As Object
        Dim i As Integer
        Dim j As Integer
        Dim txt As String

        objApp = CreateObject("Excel.Application")
        If Err.Number = 429 Then
            MsgBox("未检测到您的电脑安装Excel,请安装后再使用本功能！")
            Return False
        End If

        Cursor.Current = Cursors.WaitCursor

        If objApp.Visible = True Then objApp.Visible = False

        objBooks = objApp.Workbooks
        objBook = objBooks.Add

        objSheets = objBook.Sheets(1)
        objRows = objSheets.rows(1)

        objRows.Font.Size = 12
        objRows.Font.Bold = True

        For j = 0 To lvw.Columns.Count - 1
            objRows.cells(1, j + 1) = lvw.Columns(j).Text
        Next

        For i = 0 To lvw.Items.Count - 1
            For j = 0 To lvw.Columns.Count - 1
                If j = 0 Then
                    txt = lvw.Items(i).Text
                Else
                    txt = lvw.Items(i).SubItems(j).Text
                End If

                ' Numeric-looking text is written as a Double so Excel stores a number; "12"
                ' becomes 12, while "12a" stays text.
                If IsNumeric(txt) Then
                    objRows.cells(i + 2, j + 1) = CDbl(txt)
                Else
                    objRows.cells(i + 2, j + 1) = txt
                End If
            Next
        Next

        objSheets.Columns.AutoFit()
        objSheets.SaveAs(strFilename)
        ' Quitting closes the hidden Excel instance that CreateObject started.
        objApp.Quit()

        objRows = Nothing
        objSheets = Nothing
        objBooks = Nothing
        objApp = Nothing
        Cursor.Current = Cursors.Arrow

        Return True
    End Function

    ' Whether the worker thread running this was stopped with Thread.Abort: under Mono, On Error Resume Next swallows
    ' the abort, so the workers' loops ask this and end themselves.
    Public Function AbortRequested() As Boolean
        ' ThreadState is a set of flags; And keeps only the AbortRequested bit, and a nonzero
        ' result converts to True.
        Return Thread.CurrentThread.ThreadState And Threading.ThreadState.AbortRequested
    End Function
End Module
End Namespace
