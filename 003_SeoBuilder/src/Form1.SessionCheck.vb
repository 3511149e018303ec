Imports System.Data.SqlClient
Imports System.Threading
Imports System.Data.OleDb
Imports System.Web
Imports System.Collections.Generic
Imports SeoBuilder.BaseFun
Imports SeoBuilder.AllProcess
Imports System.Drawing.Imaging


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "全局变量申明"

#Region "其他变量"
    Private chkcode As Thread
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" _
       (ByVal hwnd As Int32, ByVal lpOperation As String, ByVal lpFile As _
        String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal _
        nShowCmd As Int32) As Int32
#End Region


#End Region


    ''' <summary>
    ''' Each of these handlers calls SetReg only when isload is set, so the value changes raised
    ''' while the form fills its controls are not written back.
    ''' </summary>
    Private Sub chk_baidu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_baidu.CheckedChanged
        If isload Then SetReg()
    End Sub
    Private Sub CheckBox17_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged
        If isload Then SetReg()

    End Sub
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If isload Then SetReg()

    End Sub
    Private Sub ComboBox23_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox23.SelectedIndexChanged
        If isload Then SetReg()

    End Sub
    Private Sub NumericUpDown8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown8.ValueChanged
        If isload Then SetReg()
    End Sub
    Private Sub chk_google_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_google.CheckedChanged
        If isload Then SetReg()
    End Sub

    Private Sub chk_yahoo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_yahoo.CheckedChanged
        If isload Then SetReg()
    End Sub

    Private Sub chk_sogou_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_sogou.CheckedChanged
        If isload Then SetReg()
    End Sub

    Private Sub chk_soso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_soso.CheckedChanged
        If isload Then SetReg()
    End Sub

    Private Sub chk_youdao_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_youdao.CheckedChanged
        If isload Then SetReg()
    End Sub

    Private Sub chk_bing_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_bing.CheckedChanged
        If isload Then SetReg()
    End Sub

    Private Sub ListView26_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView26.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Each tick starts a new thread, so the database round trips in CheckHardCode stay off the UI
    ''' thread. The reference in chkcode is replaced each time.
    ''' </summary>
    Private Sub Timer11_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer11.Tick
        chkcode = New Thread(AddressOf Me.CheckHardCode)
        chkcode.Start()
    End Sub

    ''' <summary>
    ''' Reads the checkcode stored for the user shown in lbluser from each of two servers and
    ''' compares it with the code saved for that server. A mismatch on either server calls SetEnd.
    ''' With On Error Resume Next, each Err.Description test ends the check quietly, without logging
    ''' out, when an open, query, read or cast fails.
    ''' </summary>
    Private Sub CheckHardCode()
        On Error Resume Next
        Dim sqlstr As String
        Dim sqlco As New SqlCommand
        Dim sqlco0 As SqlConnection
        Dim sqlread As SqlDataReader
        ' Only rows with softtype 1 and Isdel of zero or more match. The same command and
        ' parameter serve both servers; only Connection is swapped.
        sqlstr = "select checkcode from softuser where username=@username and   softtype =1 and Isdel>=0 "
        sqlco.Parameters.AddWithValue("@username", lbluser.Text)
        ' An empty ServerCode1 skips the first server entirely. The second server is still checked
        ' if ServerCode0 is set.
        If ServerCode1 <> "" Then
            sqlco0 = New SqlConnection("Server=" & SqlServer & ";User ID=seo;Password=YOUR_DB_PASSWORD;Database=tmpkws")
            sqlco0.Open()
            If Err.Description <> "" Then
                Err.Clear()
                Exit Sub
            End If
            sqlco.Connection = sqlco0
            sqlco.CommandText = sqlstr
            sqlread = sqlco.ExecuteReader()
            If Err.Description <> "" Then
                Err.Clear()
                Exit Sub
            End If
            ' Read's result is not tested. When no row matches, sqlread(0) raises, and the Err
            ' test after it exits without calling SetEnd.
            sqlread.Read()
            If Err.Description <> "" Then
                Err.Clear()
                Exit Sub
            End If
            NowHardCode1 = CType(sqlread(0), String)
            If Err.Description <> "" Then
                Err.Clear()
                Exit Sub
            End If

            ' Both sides are trimmed, so a stored "ABC " and a saved "ABC" count as equal.
            If NowHardCode1.Trim <> ServerCode1.Trim Then
                SetEnd()
            End If
        End If
        ' The second server goes through the same steps, keeping its own NowHardCode0 and
        ' ServerCode0.
        If ServerCode0 <> "" Then
            sqlco0 = New SqlConnection("Server=db.vendor.example,13154;User ID=seo;Password=YOUR_DB_PASSWORD;Database=seores")
            sqlco0.Open()
            If Err.Description <> "" Then
                Err.Clear()
                Exit Sub
            End If
            sqlco.Connection = sqlco0
            sqlco.CommandText = sqlstr
            sqlread = sqlco.ExecuteReader()
            If Err.Description <> "" Then
                Err.Clear()
                Exit Sub
            End If
            sqlread.Read()
            If Err.Description <> "" Then
                Err.Clear()
                Exit Sub
            End If
            NowHardCode0 = CType(sqlread(0), String)
            If Err.Description <> "" Then
                Err.Clear()
                Exit Sub
            End If

            If NowHardCode0.Trim <> ServerCode0.Trim Then
                SetEnd()
            End If
        End If

        ' This is reached only when no step above exited early.
        chkcode.Abort()
    End Sub
    ''' <summary>
    ''' SetEnd has no parameters. VB's relaxed delegate conversion lets it bind to this one-string
    ''' delegate, and the empty string passed through Invoke is dropped. SetAdvTj1 uses the same
    ''' delegate with its one argument.
    ''' </summary>
    Private Delegate Sub SetTextDelegate(ByVal v0 As String)
    ''' <summary>
    ''' When a worker calls this, it marshals to the UI thread. Its only action there is to enable
    ''' Timer12, so the message and the exit happen in Timer12_Tick on the UI thread.
    ''' </summary>
    Private Sub SetEnd()
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf SetEnd)
            Me.Invoke(d, New Object() {""})
        Else
            Timer12.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' The timer is disabled first and its interval raised to 6000000 ms (100 minutes), so no
    ''' second tick fires while the modal message box is open. End stops the process at once, so the
    ''' tray icon is disposed before it.
    ''' </summary>
    Private Sub Timer12_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer12.Tick
        Timer12.Enabled = False
        Timer12.Interval = 6000000
        isexit = True
        MsgBox("您的账户在其他电脑上登陆，您被迫下线！", CType((MsgBoxStyle.OkOnly + MsgBoxStyle.Critical), MsgBoxStyle), "提示")
        NotifyIcon1.Dispose()
        End
    End Sub

    ''' <summary>
    ''' SoftKey is compared in lower case, so any casing of "yiqi" selects the first purchase page.
    ''' Every other key, empty included, opens the second one.
    ''' </summary>
    Private Sub 升级正式版_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 升级正式版.Click
        If SoftKey.ToLower = "yiqi" Then
            ShellExecute(Me.Handle.ToInt32, "Open", "http://www.reseller.example/seo/buy.html", "", "", 1)
        Else
            ShellExecute(Me.Handle.ToInt32, "Open", "http://www.vendor.example/seobuilder/buy.html", "", "", 1)

        End If
    End Sub

    Private Sub Button103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' DocumentCompleted can fire once per frame. Comparing e.Url with the browser's Url keeps only
    ''' the top-level page. The values of the elements with ids "prever" and "ver" drive the version
    ''' decision.
    ''' </summary>
    Private Sub WebBrowser4_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser4.DocumentCompleted
        Dim html As String
        If e.Url <> WebBrowser4.Url Then Exit Sub
        If WebBrowser4.Document Is Nothing OrElse WebBrowser4.Document.Body Is Nothing Then Exit Sub
        html = WebBrowser4.Document.Body.InnerHtml
        Dim preEl As System.Windows.Forms.HtmlElement = WebBrowser4.Document.GetElementById("prever")
        Dim verEl As System.Windows.Forms.HtmlElement = WebBrowser4.Document.GetElementById("ver")
        prever = ""
        If preEl IsNot Nothing Then prever = preEl.GetAttribute("value")
        ' A missing or empty prever becomes "0.1", so on that path it can only count as newer when
        ' ver is below 0.1.
        If prever = "" Then prever = "0.1"
        remotever = ""
        If verEl IsNot Nothing Then remotever = verEl.GetAttribute("value")
        ' prever is tested first and wins. For example, with ver 2.0, prever 2.1 only shows a
        ' manual-download message and the remotever branch is skipped. With prever 1.0 and
        ' remotever 2.1, the user is asked to run the updater.
        If IsNumeric(prever) AndAlso CDbl(prever) > CDbl(ver) Then
            If SoftKey <> "" Then
                ' A non-empty SoftKey selects the text asking the user to contact support.
                ' Otherwise the text tells the user to log in and download again.
                MsgBox("发现新版本v" & prever & "可用，本次升级不支持自动更新，" & vbCrLf & "请联系软件客服下载最新版软件。", CType((MsgBoxStyle.OkOnly + MsgBoxStyle.Information), MsgBoxStyle), "提示")
            Else
                MsgBox("发现新版本v" & prever & "可用，本次升级不支持自动更新，" & vbCrLf & "请登陆软件后，在软件桌面全新下载最新版软件。", CType((MsgBoxStyle.OkOnly + MsgBoxStyle.Information), MsgBoxStyle), "提示")
            End If
        ElseIf IsNumeric(remotever) Then
            If CDbl(remotever) > CDbl(ver) Then
                If MsgBox("发现新版本可用，是否现在升级？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ' Shell does not wait for the updater. End then closes this program
                    ' immediately after launching it.
                    Shell(Application.StartupPath & "\在线升级.exe", AppWinStyle.NormalFocus, False)
                    End
                End If
            End If
        End If
    End Sub

    Private Sub 编辑EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 编辑EToolStripMenuItem.Click

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ListView4.Items.Clear()
    End Sub

    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click

    End Sub

    Private Sub Button98_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        ' ShowDialog blocks the form until the password dialog closes.
        ModifyPwd.ShowDialog()
    End Sub

    Private Sub Button53_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        SelectAll(Button53, ListView19)
    End Sub

    ''' <summary>
    ''' These delegates serve the cross-thread setters in the site check code. The number in a
    ''' delegate's name does not give its parameter count; SetTextDelegate3, for instance, takes 13
    ''' strings, and SetTextDelegate0 takes a header dictionary in its third slot.
    ''' </summary>
    Private Delegate Sub SetTextDelegate0(ByVal v0 As String, ByVal v1 As String, ByVal v2 As Dictionary(Of String, String), ByVal v3 As String, ByVal v4 As String, ByVal v5 As String)
    Private Delegate Sub SetTextDelegate3(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String, ByVal v7 As String, ByVal v8 As String, ByVal v9 As String, ByVal v10 As String, ByVal v11 As String, ByVal v12 As String)
    Private Delegate Sub SetTextDelegate1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
    Private Delegate Sub SetTextDelegate6(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String)
    Private Delegate Sub SetTextDelegate2(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
    Private Delegate Sub SetTextDelegate5(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String)
    Private Delegate Sub SetTextDelegate4(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String)
    Private Delegate Sub SetTextDelegate10(ByVal v0 As String, ByVal v1 As String)
End Class
