Imports Microsoft.Win32
Imports System.Configuration
Imports System.Net
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
''' <summary>
''' Compares a locally recorded version with the version published on an update page, lists the
''' files that page offers, downloads them under the application folder and then starts the main
''' program. The handlers share state through localver, remotever and softname: Load and
''' DocumentCompleted fill them, and the button handlers read them.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' This key sits under HKEY_CURRENT_USER, and its "ver" value holds the last installed version.
    ''' Form1_Load reads that value and Button2_Click writes it after a complete update.
    ''' </summary>
    Dim RegPath As String = "Software\lormevio\Free"
    Dim localver As String = "1.0"
    Dim remotever As String
    Dim softver As String

    Dim softkey As String
    Dim softname As String

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim regRoot As RegistryKey = Registry.CurrentUser
        Dim regSubKey As RegistryKey
        ' The key is opened writable, or created and then reopened, so that later GetValue and
        ' SetValue calls have a key to work on.
        regSubKey = regRoot.OpenSubKey(RegPath, True)
        If regSubKey Is Nothing Then
            regRoot.CreateSubKey(RegPath)
            regSubKey = regRoot.OpenSubKey(RegPath, True)
        End If
        localver = regSubKey.GetValue("ver")

        softkey = ConfigurationManager.AppSettings("SoftKey")
        softname = ConfigurationManager.AppSettings("SoftName")
        softver = ConfigurationManager.AppSettings("SoftVer")


        ' The version is taken from the registry "ver" value first, then from the SoftVer app
        ' setting, and otherwise defaults to "1.0".
        If localver Is Nothing Then
            If softver <> "" Then
                localver = softver
            Else
                localver = "1.0"
            End If
        End If

        If softkey <> "" Then
            ' Slashes are removed from the key so that it stays a single URL path segment.
            ' Navigation is asynchronous, and its result is handled in wb1_DocumentCompleted.
            wb1.Navigate("http://update.dalrenix.example/lormevio/" & softkey.Replace("/", "") & "/freever.htm")
        Else
            wb1.Navigate("http://update.dalrenix.example/lormevio/freever.htm")
        End If

        regSubKey.Close()
        regRoot.Close()
    End Sub

    ''' <summary>
    ''' Reads the whole file as bytes and decodes them with the system default code page. An empty
    ''' name or any error returns an empty string.
    ''' </summary>
    Public Function LoadFile(ByVal FileName As String) As String ' 读文本文件
        If FileName = "" Then
            LoadFile = ""
            Exit Function
        End If
        Try
            Dim fs As FileStream = IO.File.Open(FileName, FileMode.Open)
            Dim rtntext(CType(fs.Length, Int32)) As Byte
            fs.Read(rtntext, 0, CType(fs.Length, Int32))
            fs.Close()
            fs = Nothing
            LoadFile = New String(System.Text.Encoding.Default.GetChars(rtntext))
        Catch ex As Exception
            LoadFile = ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the text between the first firststr and the next endstr after it. For example, with
    ''' temp "a[b]c": startpos 2, tempb 3, ec 4, ed 1, so the result is "b". If either marker is
    ''' missing, the result is an empty string.
    ''' </summary>
    Public Function GetMemo(ByVal temp, ByVal firststr, ByVal endstr) As String
        Dim startpos As Long
        Dim ec As Long
        Dim ed As Long
        On Error Resume Next
        On Error Resume Next
        If InStr(temp, firststr) > 0 And InStr(temp, firststr) > 0 Then
            startpos = InStr(temp, firststr)
            If startpos = 0 Then
                GetMemo = ""
                Exit Function
            End If
            Dim tempb As Integer
            tempb = startpos + Len(firststr)
            ec = InStr(tempb, temp, endstr)
            If ec = 0 Then
                GetMemo = ""
                Exit Function
            End If
            ed = ec - tempb
            GetMemo = Mid(temp, tempb, ed)
        Else
            GetMemo = ""
        End If
    End Function


    ''' <summary>
    ''' The loaded page must hold elements with ids "ver" and "files", whose value attributes carry
    ''' the remote version and the file list.
    ''' </summary>
    Private Sub wb1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wb1.DocumentCompleted
        On Error Resume Next
        Dim H As HtmlDocument = wb1.Document
        remotever = H.GetElementById("ver").GetAttribute("value")
        If remotever = "" Or remotever Is Nothing Then
            lblver.Text = "未获取远程版本"
            lblver1.Text = "无法启动在线更新"
        Else

            ' Versions are compared as numbers through CDbl, so "1.10" reads as 1.1 and ranks
            ' below "1.2".
            If CDbl(remotever) > CDbl(localver) Then
                lblver.Text = "可更新版本：" & remotever
                lblver1.Text = "本地的版本：" & localver
            Else
                lblver.Text = "当前已是最新版本"
                lblver1.Text = "无须更新"
            End If
        End If

        Dim remotefile As String
        remotefile = H.GetElementById("files").GetAttribute("value")

        Dim d() As String


        ' Entries are separated by "~", and each entry has the form "url|name|subfolder". For
        ' example, "u|a.dll|\lib\" becomes a row with text a.dll, first subitem \lib\ and Tag u.
        d = remotefile.Split("~")

        Dim i As Integer


        For i = 0 To UBound(d)
            remotefile = d(i)
            ListView1.Items.Add(Split(remotefile, "|")(1))
            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(Split(remotefile, "|")(2))
            ListView1.Items(ListView1.Items.Count - 1).Tag = Split(remotefile, "|")(0)
        Next

    End Sub

    ''' <summary>
    ''' Downloads every listed row. The remote version is recorded only if no download failed, and
    ''' only then is the main program started and this form closed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        If remotever = "" Then
            MsgBox("远程版本信息获取失败，升级无法进行！", MsgBoxStyle.Critical, "提示")
            Exit Sub
        End If
        Button1.Enabled = False
        Button2.Enabled = False
        Prog.Visible = True
        Dim rf As String
        Dim lf As String
        Dim i As Integer
        Dim failed As Boolean
        For i = 0 To ListView1.Items.Count - 1
            rf = ListView1.Items(i).Tag
            ' The local path is the startup folder plus the subfolder plus the trimmed name, with
            ' doubled backslashes collapsed. For example, C:\App with \lib\ and a.dll gives
            ' C:\App\lib\a.dll.
            lf = Application.StartupPath & ListView1.Items(i).SubItems(1).Text
            lf = Replace(Replace(lf, "\\", "\") & ListView1.Items(i).Text.Trim, "\", Path.DirectorySeparatorChar)
            ' A row that resolves outside the startup folder is skipped: it is neither downloaded
            ' nor counted as failed.
            If Not IsInsideFolder(Application.StartupPath, lf) Then
                Continue For
            End If
            If Not DownloadFile(rf, lf, ListView1, i) Then failed = True
            Application.DoEvents()
        Next
        ' A file that did not come whole keeps the old version recorded, so the update can be run again.
        If failed Then
            MsgBox("部分文件下载失败，请重新更新！", MsgBoxStyle.Critical, "提示")
            Button2.Enabled = True
            Exit Sub
        End If

        Dim regRoot As RegistryKey = Registry.CurrentUser
        Dim regSubKey As RegistryKey
        regSubKey = regRoot.OpenSubKey(RegPath, True)
        If regSubKey Is Nothing Then
            regRoot.CreateSubKey(RegPath)
            regSubKey = regRoot.OpenSubKey(RegPath, True)
        End If
        ' Once written here, this value becomes localver the next time the form loads.
        regSubKey.SetValue("ver", remotever)

        regSubKey.Close()
        regRoot.Close()
        MsgBox("更新成功", MsgBoxStyle.Information, "提示")
        ' Backslashes and quotes are stripped from softname so that it stays a single folder name
        ' inside the quoted command line.
        Shell("""" & Application.StartupPath & "\" & softname.Replace("\", "").Replace("""", "") & "\伪原创.exe""", AppWinStyle.NormalFocus)
        Button1.Enabled = True
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Both paths are made absolute, so ".." segments are resolved before the comparison. The root
    ''' gets exactly one trailing separator, so C:\App2\x does not match the root C:\App. A
    ''' malformed path returns False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal target As String) As Boolean
        Try
            Dim root As String = Path.GetFullPath(baseDir).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim full As String = Path.GetFullPath(target)
            Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Returns True once the file came whole; until then it is written beside its place (.part), so a failed
    ' download leaves the old file as it was.
    Public Function DownloadFile(ByVal URL As String, ByVal Filename As String, ByVal lstview As ListView, ByVal loopno As Integer) As Boolean
        On Error Resume Next
        Dim myHttpWebRequest As HttpWebRequest
        Dim myHttpWebResponse As HttpWebResponse
        myHttpWebRequest = WebRequest.Create(URL)
        myHttpWebResponse = myHttpWebRequest.GetResponse()

        ' -1 (no size) stays when the request failed.
        Dim fsize As Long = -1
        fsize = myHttpWebResponse.ContentLength
        ' The row gains subitem 2 for the size and subitem 3 for the status. Subitem 3 is removed
        ' after the loop and replaced with the final status.
        lstview.Items(loopno).SubItems.Add(fsize)
        lstview.Items(loopno).SubItems.Add("正在下载")

        ' The progress bar's maximum is the announced length, and its value follows the running
        ' byte total j.
        Prog.Maximum = fsize

        Dim mystream As Stream = myHttpWebResponse.GetResponseStream()
        Dim wfs As Stream = New FileStream(Filename & ".part", FileMode.Create)
        ' VB array bounds are upper indexes, so this buffer holds 1025 bytes.
        Dim getb(1024) As Byte

        Dim j As Long = 0
        Dim i As Integer = mystream.Read(getb, 0, getb.Length)

        While i > 0
            j = i + j
            Application.DoEvents()
            wfs.Write(getb, 0, i)
            Prog.Value = j
            ' A read that fails leaves i at 0 and ends the loop.
            i = 0
            i = mystream.Read(getb, 0, getb.Length)
        End While
        ' Stays False when the response or the file is missing or holds fewer bytes than were announced.
        Dim whole As Boolean = (wfs.Length = fsize)

        lstview.Items(loopno).SubItems.RemoveAt(3)

        wfs.Close()
        mystream.Close()
        If whole Then
            ' The old file is deleted first because File.Move does not overwrite an existing
            ' target.
            File.Delete(Filename)
            File.Move(Filename & ".part", Filename)
        End If
        ' A .part file still there means the download or the move failed: it goes, and the row says so.
        whole = whole And Not File.Exists(Filename & ".part")
        File.Delete(Filename & ".part")
        lstview.Items(loopno).SubItems.Add(IIf(whole, "已经完成", "下载失败"))
        Return whole
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' Starts the main program without updating, using the same sanitised folder name as
        ' Button2_Click, and then closes the form.
        Shell("""" & Application.StartupPath & "\" & softname.Replace("\", "").Replace("""", "") & "\伪原创.exe""", AppWinStyle.NormalFocus)
        Me.Dispose()
    End Sub
End Class
