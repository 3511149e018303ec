' Exports the form's result lists to text, HTML or Excel files, opens a detail dialog for a
' double-clicked link, and finishes link-check and SEO runs from two timers. Each export handler
' first refuses to run when lblver shows the free-edition label, then asks for a path with
' SaveFileDialog1, hands a list view to ListviewToHtml or ListviewToExcel, and offers to open the
' result. The menu exports pick their list from the lastexport string, so whatever sets lastexport
' decides which list they write. Timer5 and Timer6 poll shared state filled elsewhere (list,
' listW, alltags, seook1, seook2). Once a run is complete they save the results, clear that state
' and restore the start button.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports LinkBuilder.BaseLink
Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text export of the list named by lastexport; True is passed to ListviewToHtml for every .txt
    ''' export and False for every .htm export, while the trailing number differs per list and is
    ''' passed through unchanged.
    ''' </summary>
    Private Sub mnu_ExportTxt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExportTxt1.Click
        ' Every export here stops with a message when lblver shows the free-edition label, before
        ' any dialog opens.
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim filename As String
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        ' Clearing FileName first means a cancelled dialog leaves it empty, which is how the check
        ' below detects cancel, since the ShowDialog result is not read.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        filename = SaveFileDialog1.FileName
        ' A lastexport value matching none of the five cases calls no exporter.
        Select Case lastexport
            Case "listview1"
                ListviewToHtml(ListView1, filename, True, 8)
            Case "listview21"
                ListviewToHtml(ListView21, filename, True, 7)
            Case "listview20"
                ListviewToHtml(ListView20, filename, True, 9)
            Case "listview19"
                ListviewToHtml(ListView19, filename, True, 10)
            Case "listview18"
                ListviewToHtml(ListView18, filename, True, 11)
        End Select
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ' The text export opens in Notepad directly, whereas the other exports go through
            ' ShellExecute's Open verb and the file's associated program.
            Shell("notepad " & filename, AppWinStyle.NormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' HTML version of the menu export: same list selection, with False passed to ListviewToHtml.
    ''' </summary>
    Private Sub mnu_ExportHtm1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExportHtm1.Click
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim filename As String
        SaveFileDialog1.Filter = "HTML网页 (*.htm)|*.htm"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        filename = SaveFileDialog1.FileName
        Select Case lastexport
            Case "listview1"
                ListviewToHtml(ListView1, filename, False, 8)
            Case "listview21"
                ListviewToHtml(ListView21, filename, False, 7)
            Case "listview20"
                ListviewToHtml(ListView20, filename, False, 9)
            Case "listview19"
                ListviewToHtml(ListView19, filename, False, 10)
            Case "listview18"
                ListviewToHtml(ListView18, filename, False, 11)
        End Select
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ShellExecute(Me.Handle.ToInt32, "Open", filename, "", "", 1)
        End If
    End Sub

    ''' <summary>
    ''' Excel version of the menu export; the file is offered for opening only when the chosen
    ''' exporter reports success.
    ''' </summary>
    Private Sub mnu_ExportExcel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExportExcel1.Click
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim filename As String
        ' r stays False unless a branch assigns it, so an unmatched lastexport or a failed Excel
        ' write skips the open prompt.
        Dim r As Boolean
        SaveFileDialog1.Filter = "Microsoft Excel (*.xls)|*.xls"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        filename = SaveFileDialog1.FileName
        Select Case lastexport
            Case "listview1"
                r = ListviewToExcel(ListView1, filename)
            Case "listview21"
                r = ListviewToExcel(ListView21, filename)
            Case "listview20"
                r = ListviewToExcel(ListView20, filename)
            Case "listview19"
                r = ListviewToExcel(ListView19, filename)
            Case "listview18"
                r = ListviewToExcel(ListView18, filename)
        End Select
        If r = True Then
            If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                ShellExecute(Me.Handle.ToInt32, "Open", filename, "", "", 1)
            End If
        End If
    End Sub


    Private Sub ListView12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView12.DoubleClick
        ' On Error Resume Next lets any failing statement fall through to the next one; for
        ' example, a header name missing from link raises on lookup, and that row simply gets no
        ' value.
        On Error Resume Next
        If ListView12.SelectedItems.Count = 0 Then Exit Sub
        Dim url2 As String = ListView12.SelectedItems(0).Text.Trim
        Dim i As Integer = 0
        Dim tmpitem As ListViewItem
        ' Finds the first ListView5 row whose trimmed text equals the selected URL; tmpitem keeps
        ' that row for its Tag and sub-items.
        For i = 0 To ListView5.Items.Count - 1
            Dim k As String = ListView5.Items(i).Text.Trim
            If url2 = k Then
                tmpitem = ListView5.Items(i)
                Exit For
            End If

        Next
        If url2 = "" Then Exit Sub
        Dim header As Dictionary(Of String, String)
        Dim link As Dictionary(Of String, String)
        Dim m As String
        Dim arr
        Dim j As Integer
        m = url2
        ' The row's Tag holds $-separated entries; for example "a$$b$" splits into a, empty, b,
        ' empty, and only a and b are listed because empty pieces are skipped.
        arr = Split(CStr(tmpitem.Tag), "$")
        badlink.ListView1.Items.Clear()
        For j = 0 To UBound(arr)
            If arr(j) <> "" Then
                badlink.ListView1.Items.Add(arr(j))
                ' DoEvents after each add lets the window repaint while a long list fills.
                My.Application.DoEvents()
            End If

        Next
        ' listHeader and listLink are dictionaries keyed by the URL text.
        header = listHeader.Item(m)
        link = listLink.Item(m)

        badlink.ListView4.Items.Clear()
        '清除原来的内容
        badlink.ListView4.Items.Add("链接URL")
        ' The eight label rows are added first so the values below can attach to them by fixed
        ' index 0 to 7; reordering the labels means moving the matching SubItems lines too.
        badlink.ListView4.Items.Add("链接状态")
        badlink.ListView4.Items.Add("链接深度")
        badlink.ListView4.Items.Add("网页大小")
        badlink.ListView4.Items.Add("网页类型")
        badlink.ListView4.Items.Add("网页服务器时间")
        badlink.ListView4.Items.Add("网页最后更新时间")
        badlink.ListView4.Items.Add("网页服务器类型")
        badlink.ListView4.Items(0).SubItems.Add(url2)
        ' Status comes from sub-item 2 and depth from sub-item 1 of the matched ListView5 row.
        badlink.ListView4.Items(1).SubItems.Add(tmpitem.SubItems(2).Text)
        badlink.ListView4.Items(2).SubItems.Add(tmpitem.SubItems(1).Text)
        ' The remaining values are read from link by HTTP response header name.
        badlink.ListView4.Items(3).SubItems.Add(link.Item("Content-Length"))
        badlink.ListView4.Items(4).SubItems.Add(link.Item("Content-Type"))
        badlink.ListView4.Items(5).SubItems.Add(link.Item("Date"))
        badlink.ListView4.Items(6).SubItems.Add(link.Item("Last-Modified"))
        badlink.ListView4.Items(7).SubItems.Add(link.Item("Server"))

        ' The dialog is modal, so this handler returns only after it closes.
        badlink.ShowDialog()
    End Sub

    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim filename As String
        SaveFileDialog1.Filter = "Microsoft Excel (*.xls)|*.xls"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        filename = SaveFileDialog1.FileName
        ' Only a True return from ListviewToExcel leads to the open prompt.
        If ListviewToExcel(ListView12, filename) = True Then
            If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                ShellExecute(Me.Handle.ToInt32, "Open", filename, "", "", 1)
            End If
        End If
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim filename As String
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        filename = SaveFileDialog1.FileName
        ' ListView12 exports pass 5 as the trailing argument.
        ListviewToHtml(ListView12, filename, True, 5)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ' Unlike the menu text export, this one opens the file through ShellExecute.
            ShellExecute(Me.Handle.ToInt32, "Open", filename, "", "", 1)
        End If
    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim filename As String
        SaveFileDialog1.Filter = "HTML网页 (*.htm)|*.htm"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        filename = SaveFileDialog1.FileName
        ListviewToHtml(ListView12, filename, False, 5)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ShellExecute(Me.Handle.ToInt32, "Open", filename, "", "", 1)
        End If
    End Sub


#Region "无用代码"


    ''' <summary>
    ''' Polls until every queued item reports ok, then saves the run and resets the form.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        On Error Resume Next
        Dim tfi As Integer
        Dim fi As Integer = 0
        Dim tmpli As String
        Dim i As Integer
        ' Counts entries of list whose listW value is "ok"; the run counts as finished only when
        ' all of them are, and an empty list counts as finished because 0 equals 0.
        For i = 0 To list.Count - 1
            tmpli = list.Item(i)
            If listW.Item(tmpli) = "ok" Then
                fi = fi + 1
            End If
        Next
        If fi = list.Count Then
            ' Stops t1 to t10, every worker Button127 can start.
            For tfi = 1 To 10
                Select Case tfi
                    Case 1
                        t1.Abort()
                    Case 2
                        t2.Abort()
                    Case 3
                        t3.Abort()
                    Case 4
                        t4.Abort()
                    Case 5
                        t5.Abort()
                    Case 6
                        t6.Abort()
                    Case 7
                        t7.Abort()
                    Case 8
                        t8.Abort()
                    Case 9
                        t9.Abort()
                    Case 10
                        t10.Abort()
                End Select
            Next tfi
            ' The site is the GroupBox35 caption up to the first 的; for example a caption
            ' "site.com的…" yields "site.com", and a caption without 的 is used whole.
            Dim tmpsite As String = GroupBox35.Text.Split("的"c)(0)
            ' When CheckLinkSave returns True a new linkcheck row is inserted; otherwise the
            ' newest row for the site, found by highest id, has its checkstr overwritten.
            If CheckLinkSave(tmpsite) Then
                ' Single quotes are doubled so the values stay inside their SQL string literals;
                ' the check time is Now converted to text.
                Dim dd As String = "INSERT into linkcheck (website,checktime,checkstr) values ('" & Replace(tmpsite, "'", "''") & "','" & Now & "','" & Replace(alltags, "'", "''") & "')"
                db_do(dd)
            Else
                Dim sqlstr As String = "select top 1 id from linkcheck where website = '" & Replace(tmpsite, "'", "''") & "' order by id desc"
                Dim xdbita As OleDbDataReader = db_record(sqlstr)
                xdbita.Read()
                ' The id comes from the reader's first column after a single Read, and the reader
                ' is closed only after the update has used it.
                sqlstr = "update linkcheck set checkstr = '" & Replace(alltags, "'", "''") & "' where id =" & xdbita.Item(0)
                db_do(sqlstr)
                xdbita.Close()
            End If
            ' The run's records are cleared after an insert too, so the next run does not store them again.
            alltags = ""

            ' Records the finishing time on the site's row in the website table.
            db_do("update website set lastlinktime = '" & Now & "' where url ='" & Replace(tmpsite, "'", "''") & "'")
            ' Clearing list and listW resets the completion count for the next run, and disabling
            ' Timer5 stops further polling.
            list.Clear()
            listW.Clear()
            GroupBox34.Enabled = True
            Timer5.Enabled = False
            Button128.Enabled = False
            Button127.Text = "开始检测友情链接"
            Button127.Enabled = True
            status1.Text = "就绪"
            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        On Error Resume Next
        ' Both flags must be set before the run ends; they are reset here so the next SEO query
        ' waits for fresh results.
        If seook1 And seook2 Then
            seook1 = False
            seook2 = False
            list.Clear()
            Timer6.Enabled = False
            Button128.Enabled = False
            Button127.Text = "开始查询SEO指数"
            Button127.Enabled = True
            status1.Text = "就绪"
            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' TreeView1 is handed to TreeviewToHtm1 after the free-edition check.
        TreeviewToHtm1(TreeView1)
    End Sub

    Private Sub CheckBox17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged
        ' Keeps chkdomain equal to the box's checked state.
        If CheckBox17.Checked = True Then
            chkdomain = True
        Else
            chkdomain = False
        End If
    End Sub


    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim filename As String
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        filename = SaveFileDialog1.FileName
        If filename = "" Then Exit Sub
        ' ListView4 exports pass 0 as the trailing argument.
        ListviewToHtml(ListView4, filename, True, 0)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ShellExecute(Me.Handle.ToInt32, "Open", filename, "", "", 1)
        End If
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim filename As String
        SaveFileDialog1.Filter = "HTML网页 (*.htm)|*.htm"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        filename = SaveFileDialog1.FileName
        If filename = "" Then Exit Sub
        ' Same ListView4 export with False, matching the .htm filter.
        ListviewToHtml(ListView4, filename, False, 0)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ShellExecute(Me.Handle.ToInt32, "Open", filename, "", "", 1)
        End If
    End Sub

    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim filename As String
        SaveFileDialog1.Filter = "Microsoft Excel (*.xls)|*.xls"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        filename = SaveFileDialog1.FileName
        If filename = "" Then Exit Sub
        ' The file is offered for opening only when the Excel write reports success.
        If ListviewToExcel(ListView4, filename) = True Then
            If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                ShellExecute(Me.Handle.ToInt32, "Open", filename, "", "", 1)
            End If
        End If
    End Sub


#End Region


End Class
End Namespace
