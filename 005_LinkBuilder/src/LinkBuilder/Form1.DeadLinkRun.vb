' Runs a website dead-link check from this form and handles several other form events. The
' start/pause button normalizes the typed URL and seeds ListView5 with the root row at depth 0. It
' then calls FillList synchronously and starts up to ten BackgroundProcess1 threads held in the
' fields t1 to t10, which Button18 later aborts. The field oldchkurl decides whether a click is a
' fresh run or a resume. The row text keys the listHeader and listLink dictionaries that the
' double-click detail view reads. The remaining handlers fill the embedded browser's login or
' account pages, rename a site category in the database, and export checked links to a text file.
Imports System.Net.Sockets
Imports System.Windows.Forms.HtmlElement
Imports System.Data.OleDb


Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Toggles on the button caption: the start caption begins or resumes a run, and any other
    ''' caption pauses the workers. Because of On Error Resume Next, a failing statement is skipped
    ''' and the handler carries on with whatever state exists.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        On Error Resume Next
        ' Empty or whitespace-only input stops here, before any flag, list or thread is touched.
        If ComboBox8.Text.Trim = "" Then MsgBox("必须要输入检测的网址！", MsgBoxStyle.Information, "提示") : Exit Sub
        If Button16.Text = "开始检测" Then
            GroupBox11.Enabled = False

            status1.Text = "进行中..."
            Button16.Text = "暂停检测"

            ' The checkbox values are copied into chkdomain and chklinktxt on each start or
            ' resume, so changing a checkbox mid-run does not change these flags until the next
            ' click.
            If CheckBox16.Checked = True Then
                chkdomain = True
            Else
                chkdomain = False
            End If

            If CheckBox23.Checked = True Then
                chklinktxt = True
            Else
                chklinktxt = False
            End If

            chkurl = "http://" + ComboBox8.Text.Trim.ToLower.Replace("http://", "")

            ' A URL different from the previous run makes earlier results stale, so live workers
            ' are stopped and both list views emptied. The same URL keeps the rows, which sends
            ' the code to the resume branch below.
            If chkurl <> oldchkurl Then
                For Each t As System.Threading.Thread In New System.Threading.Thread() {t1, t2, t3, t4, t5, t6, t7, t8, t9, t10}
                    If t IsNot Nothing AndAlso t.IsAlive Then
                        ' A suspended thread is resumed first because Thread.Abort raises
                        ' ThreadStateException on a suspended thread.
                        If (t.ThreadState And Threading.ThreadState.Suspended) <> 0 Then t.Resume()
                        t.Abort()
                    End If
                Next
                ' On the very first run oldchkurl is still empty, so the shared lists are cleared
                ' only when a previous run existed.
                If oldchkurl <> "" Then
                    list.Clear()
                    listW.Clear()
                End If
                ListView5.Items.Clear()
                ListView12.Items.Clear()
            End If
            oldchkurl = chkurl
            If InStr(chkurl, "http://") <> 0 Then chkurl = Replace(chkurl.ToLower, "http://", "") Else chkurl = chkurl.ToLower
            chkurl = "http://" & chkurl

            ' An empty ListView5 means a fresh run; a non-empty one means the same URL after a
            ' pause.
            If ListView5.Items.Count = 0 Then
                ' The button is disabled while FillList processes the root on the UI thread, so it
                ' cannot be clicked again before the worker threads exist.
                Button16.Enabled = False
                listHeader.Clear()
                listLink.Clear()
                ListView5.Items.Add(chkurl)
                ' Subitem 1 holds the depth, "0" for the root. The double-click view reads that
                ' subitem as depth and subitem 2 as status.
                ListView5.Items(0).SubItems.Add("0")
                ListView5.Items(0).ForeColor = Color.Red
                FillList(chkurl, 0)
                Button16.Enabled = True
                Button30.Enabled = True
                ' If FillList added no rows beyond the root and the root's status is the dead-link
                ' text, there is nothing left to crawl. All state is reset, and clearing oldchkurl
                ' makes the next start count as a new URL.
                If ListView5.Items.Count = 1 Then
                    If ListView5.Items(0).SubItems(2).Text = "死链接" Then
                        list.Clear()
                        listW.Clear()
                        listPr.Clear()
                        oldchkurl = ""

                        Timer3.Enabled = False
                        Button16.Enabled = True
                        Button16.Text = "开始检测"
                        status1.Text = "就绪"
                        Button30.Enabled = False
                        GroupBox11.Enabled = True
                        MsgBox("检测完毕", MsgBoxStyle.Information, "提示")
                        Exit Sub
                    End If
                End If
                ' The progress bar counts rows found so far. A root plus 24 discovered links gives
                ' the text "1/25".
                statuspg.Value = 1
                statuspg.Maximum = ListView5.Items.Count
                status3.Text = "1/" & CStr(ListView5.Items.Count)

                ' Runs only when NumericUpDown4 is above zero. The NumericUpDown1 value sets how
                ' many workers start, one per case. Only cases 1 to 10 exist, so a value of 12
                ' still starts ten threads.
                If NumericUpDown4.Value > 0 Then
                    For index As Decimal = 1 To NumericUpDown1.Value
                        Select Case index
                            Case 1
                                t1 = New System.Threading.Thread(AddressOf Me.BackgroundProcess1)
                                t1.Start()
                            Case 2
                                t2 = New System.Threading.Thread(AddressOf Me.BackgroundProcess1)
                                t2.Start()
                            Case 3
                                t3 = New System.Threading.Thread(AddressOf Me.BackgroundProcess1)
                                t3.Start()
                            Case 4
                                t4 = New System.Threading.Thread(AddressOf Me.BackgroundProcess1)
                                t4.Start()
                            Case 5
                                t5 = New System.Threading.Thread(AddressOf Me.BackgroundProcess1)
                                t5.Start()
                            Case 6
                                t6 = New System.Threading.Thread(AddressOf Me.BackgroundProcess1)
                                t6.Start()
                            Case 7
                                t7 = New System.Threading.Thread(AddressOf Me.BackgroundProcess1)
                                t7.Start()
                            Case 8
                                t8 = New System.Threading.Thread(AddressOf Me.BackgroundProcess1)
                                t8.Start()
                            Case 9
                                t9 = New System.Threading.Thread(AddressOf Me.BackgroundProcess1)
                                t9.Start()
                            Case 10
                                t10 = New System.Threading.Thread(AddressOf Me.BackgroundProcess1)
                                t10.Start()
                        End Select
                    Next
                End If

                ' Timer3 is enabled only on this path; the dead-root exit above leaves it off.
                Timer3.Enabled = True
            Else
                ' Resume branch: workers 1 through the NumericUpDown1 count that are still alive
                ' continue from where Suspend stopped them.
                If NumericUpDown4.Value > 0 Then
                    For index As Decimal = 1 To NumericUpDown1.Value
                        Select Case index
                            Case 1
                                If t1.IsAlive Then t1.Resume()
                            Case 2
                                If t2.IsAlive Then t2.Resume()
                            Case 3
                                If t3.IsAlive Then t3.Resume()
                            Case 4
                                If t4.IsAlive Then t4.Resume()
                            Case 5
                                If t5.IsAlive Then t5.Resume()
                            Case 6
                                If t6.IsAlive Then t6.Resume()
                            Case 7
                                If t7.IsAlive Then t7.Resume()
                            Case 8
                                If t8.IsAlive Then t8.Resume()
                            Case 9
                                If t9.IsAlive Then t9.Resume()
                            Case 10
                                If t10.IsAlive Then t10.Resume()
                        End Select
                    Next
                End If
            End If
        Else
            ' The paused status text is also what Button18 checks before aborting. The caption
            ' goes back to the start text so the next click resumes. GroupBox11 stays disabled
            ' while paused.
            status1.Text = "已暂停"
            Button16.Text = "开始检测"
            If NumericUpDown4.Value > 0 Then
                For index As Decimal = 1 To NumericUpDown1.Value
                    Select Case index
                        Case 1
                            If t1.IsAlive Then t1.Suspend()
                        Case 2
                            If t2.IsAlive Then t2.Suspend()
                        Case 3
                            If t3.IsAlive Then t3.Suspend()
                        Case 4
                            If t4.IsAlive Then t4.Suspend()
                        Case 5
                            If t5.IsAlive Then t5.Suspend()
                        Case 6
                            If t6.IsAlive Then t6.Suspend()
                        Case 7
                            If t7.IsAlive Then t7.Suspend()
                        Case 8
                            If t8.IsAlive Then t8.Suspend()
                        Case 9
                            If t9.IsAlive Then t9.Suspend()
                        Case 10
                            If t10.IsAlive Then t10.Suspend()
                    End Select
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles two kinds of page. Pages under the application's startup folder are the login form,
    ''' filled from saved settings. Pages whose URL contains "linkbuilder_" are account and help
    ''' pages, filled with account data.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        On Error Resume Next
        Dim elem As HtmlElement = Nothing
        Dim mydoc As HtmlDocument  '需要登录时页面的doc 

        If InStr(e.Url.ToString, Application.StartupPath.Replace("\", "/")) <> 0 Then
            ' The MAC address from GetMac goes into the form's hardcode field, and is also passed
            ' to checksqllogin when logging in automatically.
            Dim mac As String = GetMac()
            mydoc = WebBrowser1.Document
            ' The document is also kept in msdoc, which is used after checksqllogin to hide the
            ' info element again.
            msdoc = WebBrowser1.Document
            If setting_issave = "save" Then '记住用户名密码
                If setting_user <> "" Then
                    mydoc.All("username").SetAttribute("value", setting_user)
                End If
                If setting_pass <> "" Then
                    mydoc.All("userpass").SetAttribute("value", setting_pass)
                End If

            End If

            If setting_autologin = "auto" Then
                mydoc.All("autologin").SetAttribute("checked", "checked")
            End If
            If setting_issave = "save" Then
                mydoc.All("issave").SetAttribute("checked", "checked")
            End If
            mydoc.All("gotocheck").SetAttribute("value", chkloginUrl)
            mydoc.All("hardcode").SetAttribute("value", mac)
            If SoftKey <> "" Then mydoc.All("agent").SetAttribute("value", SoftKey)

            ' The info element is shown, and DoEvents lets the browser repaint it before the
            ' blocking checksqllogin call. Afterwards it is hidden through msdoc.
            If setting_autologin = "auto" Then
                '自动登录
                mydoc.GetElementById("infotxt").Style = "display:block"  '前面和js中的加起来都是display:none
                Application.DoEvents()
                checksqllogin(setting_user, setting_pass, mac, setting_issave, setting_autologin)
                msdoc.GetElementById("infotxt").Style = "display:none"

            End If

        Else
            If InStr(e.Url.ToString, "linkbuilder_") <> 0 Then


                '目录型页面消息更新
                mydoc = WebBrowser1.Document


                ' Each value is written as HTML inside a font tag. An element id missing from the
                ' page makes that statement fail, and it is then skipped.
                mydoc.GetElementById("regtime").InnerHtml = "<font color='#333333'>" & regdate & "</font>"
                mydoc.GetElementById("exptime").InnerHtml = "<font color='#333333'>" & expdate & "</font>"
                mydoc.GetElementById("logins").InnerHtml = "<font color='#333333'>" & todaylogins & "</font>"
                mydoc.GetElementById("hardcode").SetAttribute("value", hardcodes)
                mydoc.GetElementById("info_user").InnerHtml = "<font color='#333333'>" & setting_user & "</font>"
                mydoc.GetElementById("info_pwd").InnerHtml = "<font color='#333333'>" & setting_pass & "</font>"
                mydoc.GetElementById("info_qq").InnerHtml = "<font color='#333333'>" & regqq & "</font>"

                '帮助菜单更新
                mydoc.GetElementById("version").InnerHtml = "<font color='#FF0000'>" & remotever & "</font>"

                ' With a SoftKey set, the key appears both as a path segment and as the file-name
                ' prefix of the download link.
                If SoftKey <> "" Then
                    mydoc.GetElementById("checkdown").InnerHtml = "<font color='#333333'><a href='http://update.vendor.example/seobuilder/" & SoftKey & "/" & remotever & "/" & SoftKey & "seo建设者.rar' target='_blank'>[下载]</a></font>"
                Else
                    mydoc.GetElementById("checkdown").InnerHtml = "<font color='#333333'><a href='http://update.vendor.example/seobuilder/" & remotever & "/seo建设者.rar' target='_blank'>[下载]</a></font>"
                End If


            End If
        End If

    End Sub

    ''' <summary>
    ''' Stops workers 1 through the NumericUpDown6 count. Each is resumed first when the status
    ''' shows paused, since a suspended thread cannot be aborted. It then clears list and listCheck,
    ''' stops Timer2 and restores Button25 and GroupBox24.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        On Error Resume Next
        For index As Decimal = 1 To NumericUpDown6.Value
            Select Case index
                Case 1
                    If t1.IsAlive Then
                        If status1.Text = "已暂停" Then t1.Resume()
                        t1.Abort()
                    End If
                Case 2
                    If t2.IsAlive Then
                        If status1.Text = "已暂停" Then t2.Resume()
                        t2.Abort()
                    End If
                Case 3
                    If t3.IsAlive Then
                        If status1.Text = "已暂停" Then t3.Resume()
                        t3.Abort()
                    End If
                Case 4
                    If t4.IsAlive Then
                        If status1.Text = "已暂停" Then t4.Resume()
                        t4.Abort()
                    End If
                Case 5
                    If t5.IsAlive Then
                        If status1.Text = "已暂停" Then t5.Resume()
                        t5.Abort()
                    End If
                Case 6
                    If t6.IsAlive Then
                        If status1.Text = "已暂停" Then t6.Resume()
                        t6.Abort()
                    End If
                Case 7
                    If t7.IsAlive Then
                        If status1.Text = "已暂停" Then t7.Resume()
                        t7.Abort()
                    End If
                Case 8
                    If t8.IsAlive Then
                        If status1.Text = "已暂停" Then t8.Resume()
                        t8.Abort()
                    End If
                Case 9
                    If t9.IsAlive Then
                        If status1.Text = "已暂停" Then t9.Resume()
                        t9.Abort()
                    End If
                Case 10
                    If t10.IsAlive Then
                        If status1.Text = "已暂停" Then t10.Resume()
                        t10.Abort()
                    End If
            End Select
        Next
        list.Clear()
        listCheck.Clear()
        Timer2.Enabled = False
        Button25.Text = "开始检测"
        Button25.Enabled = True
        Button18.Enabled = False
        GroupBox24.Enabled = True
        ' Clearing oldchkurl makes the next Button16 start treat its URL as new and discard old
        ' rows.
        oldchkurl = ""

        status1.Text = "就绪"
        MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

    End Sub

    ''' <summary>
    ''' Shows the selected row in the badlink dialog. The row's Tag entries go to ListView1. Header
    ''' values from the listLink dictionary, keyed by the row text, go to ListView4.
    ''' </summary>
    Private Sub ListView5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView5.DoubleClick
        On Error Resume Next
        '二合一版本　显示URL
        If ListView5.SelectedItems.Count = 0 Then Exit Sub
        Dim mkey As String = ListView5.SelectedItems(0).Text.Trim
        Dim arr
        Dim objHeader As Dictionary(Of String, String)
        Dim objHeadercom As Dictionary(Of String, String)


        ' The Tag is split on "$". Empty pieces, such as the one after a trailing "$", are
        ' skipped.
        arr = Split(ListView5.SelectedItems(0).Tag, "$")  '主分隔符，用一个不会在内容中出现的字符来分割
        badlink.ListView1.Items.Clear()

        For iii As Integer = 0 To UBound(arr)

            If arr(iii) <> "" Then
                badlink.ListView1.Items.Add(arr(iii))
                My.Application.DoEvents()

            End If
        Next
        ' A URL missing from listHeader or listLink makes these lookups fail and be skipped, so
        ' the dependent rows below get no value.
        objHeader = listHeader.Item(mkey)

        objHeadercom = listLink.Item(mkey)

        ' The eight labels are added in a fixed order. The SubItems calls below fill them by index
        ' 0 to 7, so the two lists must stay aligned.
        badlink.ListView4.Items.Clear()
        badlink.ListView4.Items.Add("链接URL")
        badlink.ListView4.Items.Add("链接状态")
        badlink.ListView4.Items.Add("链接深度")
        badlink.ListView4.Items.Add("网页大小")
        badlink.ListView4.Items.Add("网页类型")
        badlink.ListView4.Items.Add("网页服务器时间")
        badlink.ListView4.Items.Add("网页最后更新时间")
        badlink.ListView4.Items.Add("网页服务器类型")

        badlink.ListView4.Items(0).SubItems.Add(ListView5.SelectedItems(0).Text)
        badlink.ListView4.Items(1).SubItems.Add(ListView5.SelectedItems(0).SubItems(2).Text) '搜索更改判断状态
        badlink.ListView4.Items(2).SubItems.Add(ListView5.SelectedItems(0).SubItems(1).Text) '搜索更改深度
        badlink.ListView4.Items(3).SubItems.Add(objHeadercom.Item("Content-Length"))
        badlink.ListView4.Items(4).SubItems.Add(objHeadercom.Item("Content-Type"))
        badlink.ListView4.Items(5).SubItems.Add(objHeadercom.Item("Date"))
        badlink.ListView4.Items(6).SubItems.Add(objHeadercom.Item("Last-Modified"))
        badlink.ListView4.Items(7).SubItems.Add(objHeadercom.Item("Server"))

        badlink.ShowDialog()
    End Sub

    ''' <summary>
    ''' The node's Name holds the siteclass id as integer text. Clearing the box or cancelling
    ''' InputBox returns "", which leaves the name unchanged.
    ''' </summary>
    Private Sub mnuEditNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditNode.Click
        On Error Resume Next
        If TreeView7.SelectedNode Is Nothing Then Exit Sub
        Dim ndtxt As String = InputBox("输入新的分类名称", "提示", TreeView7.SelectedNode.Text)
        If ndtxt <> "" Then
            ' A State of 0 is ConnectionState.Closed, so the shared connection is opened only when
            ' it is closed.
            If BaseFun.myConn.State = 0 Then
                BaseFun.myConn.Open()
            End If
            Dim myCommand As New OleDbCommand("update siteclass set title = ? where id = ?", BaseFun.myConn)
            ' OleDb binds "?" placeholders by position, so the title must be added before the id.
            myCommand.Parameters.AddWithValue("?", ndtxt)
            myCommand.Parameters.AddWithValue("?", CInt(TreeView7.SelectedNode.Name))
            myCommand.ExecuteNonQuery()
            TreeView7.SelectedNode.Text = ndtxt
        End If
    End Sub

    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        On Error Resume Next
        If Not CheckLvSel(ListView14) Then MsgBox("请至少选择一个友情链接导出！", MsgBoxStyle.Information, "提示") : Exit Sub
        ' FileName is cleared first so that cancelling the dialog leaves it empty and nothing is
        ' written.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.ShowDialog()
        Dim fname As String = SaveFileDialog1.FileName
        Dim i As Integer
        Dim str_all As String = ""
        If fname <> "" Then
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items.Item(i).Checked = True Then
                    str_all &= ListView14.Items.Item(i).Text & "#" & ListView14.Items.Item(i).SubItems(1).Text & vbNewLine
                    My.Application.DoEvents()
                End If
            Next
            SaveToFile(str_all, fname)
            MsgBox("导出完成！", MsgBoxStyle.Information)
            ' Opens the saved file with its associated program; the final 1 is the Win32
            ' SW_SHOWNORMAL window mode.
            ShellExecute(Me.Handle.ToInt32, "Open", fname, "", "", 1)

        End If
    End Sub

End Class
End Namespace
