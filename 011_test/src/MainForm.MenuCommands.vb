Imports System.Windows.Forms.ListView

Imports System.IO
Imports System.Management

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents WebBrowser5 As System.Windows.Forms.WebBrowser

    '关键字
    Private Delegate Sub SetTextDelegate(ByVal v0 As String, ByVal v1 As String)
    Private Delegate Sub SetTextDelegate1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)

    ''' <summary>
    ''' Switches to tab page 4 only when two guards pass; the handlers that select page 0 repeat the
    ''' same two guards.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click, ToolStripButton4.Click
        ' A non-empty keyword list means keyword article collection is running, so the switch is
        ' refused with an information box (style 64) and the current page stays.
        If listkws.Count > 0 Then
            MsgBox("正在进行关键词文章采集，请先停止后再切换栏目！", MsgBoxStyle.Information, "提示")
            Return
        End If

        ' This is an exact string comparison; any other status text, including an empty one, lets
        ' the switch go ahead.
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Return
        End If
        TabControl1.SelectedIndex = 4
    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        If listkws.Count > 0 Then
            MsgBox("正在进行关键词文章采集，请先停止后再切换栏目！", MsgBoxStyle.Information, "提示")
            Return
        End If

        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Return
        End If
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub 关于软件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于软件.Click
        ' About is shown modally, so this form waits until the dialog closes; chkpr_Click opens
        ' the same dialog.
        About.ShowDialog()
    End Sub

    Private Sub chkpr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpr.Click
        About.ShowDialog()
    End Sub

    Private Sub chkalexa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkalexa.Click


        Close()

    End Sub


    Private Sub 在线升级_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 在线升级.Click
        On Error Resume Next
        ' Only a Yes answer starts the updater and disposes the form; No leaves everything as it
        ' was.
        If MsgBox("在线更新前，将会先关闭本软件，确实要更新吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' Shell with style 1 starts the updater in a normal focused window and returns at once
            ' without waiting for it, so Dispose follows immediately.
            Shell(Application.StartupPath & "/在线升级.exe", 1)
            Dispose()
            '旧版本自动更新的关闭目前的软件。
        End If

    End Sub

    Private Sub 系统基本设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 系统基本设置ToolStripMenuItem.Click
        Close()

    End Sub
    ''' <summary>
    ''' Imports replacement pairs from a text file, one "word|replacement" per CRLF-separated line,
    ''' into the badkws table and appends each new pair to ListView15.
    ''' </summary>
    Private Sub Button95_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button95.Click
        On Error Resume Next

        Dim value, value1, file As String
        Dim kws, rpkws, chsql As String
        Dim sql As String
        Dim exist As Boolean
        Dim tmpstr As Object
        Dim tmpstr1 As Object
        Dim i As Integer

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择要导入的Txt文件"
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        OpenFileDialog1.ShowDialog()
        file = OpenFileDialog1.FileName
        ' A cancelled dialog leaves FileName empty, so the import stops before touching the
        ' database.
        If file = "" Then Exit Sub
        value1 = BaseFun.LoadFile(file)
        tmpstr = Split(value1, vbCrLf, , CompareMethod.Binary)

        For i = 0 To UBound(tmpstr)
            ' Lines without a pipe, including blank ones, are skipped; for "a|b|c" only "a" and
            ' "b" are used and the rest is ignored.
            If InStr(tmpstr(i), "|", CompareMethod.Binary) Then
                tmpstr1 = Split(tmpstr(i), "|", , CompareMethod.Binary)
                kws = tmpstr1(0)
                rpkws = tmpstr1(1)
                ' Single quotes are doubled so that a value like O'Neil stays inside the SQL
                ' string literal.
                chsql = "select * from badkws where kws = '" + kws.Replace("'", "''") + "' and rpkws = '" + rpkws.Replace("'", "''") + "'"
                exist = DbFun.db_check(chsql)
                ' Pairs that the check finds are neither inserted nor added to the list.
                If Not exist Then
                    sql = "insert into badkws (kws,rpkws) values ('" + kws.Trim().Replace("'", "''") + "','" + rpkws.Trim().Replace("'", "''") + "')"
                    DbFun.db_do(sql)
                    ' The new row shows the values as read from the file, with the replacement in
                    ' the first subitem.
                    ListView15.Items.Add(kws)
                    ListView15.Items(ListView15.Items.Count - 1).SubItems.Add(rpkws)
                    ListView15.Items(ListView15.Items.Count - 1).Tag = DbFun.db_maxid("badkws", "id")
                End If
            End If
        Next

        ' The completion message appears even when no line was imported.
        MsgBox("导入完成！", MsgBoxStyle.Information, "提示")


    End Sub


    ''' <summary>
    ''' Exports the checked rows of ListView15 to a text file in the same "word|replacement" line
    ''' format the import reads, then opens the file with its associated program.
    ''' </summary>
    Private Sub Button93_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button93.Click
        On Error Resume Next
        Dim i As Integer
        Dim tmpstr As String
        Dim file As String

        ' Proceeds only when BaseFun.CheckLvSel reports a selection for ListView15; otherwise a
        ' message asks for at least one record.
        If BaseFun.CheckLvSel(ListView15) = True Then

            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
            SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
            SaveFileDialog1.ShowDialog()
            file = SaveFileDialog1.FileName

            If file = "" Then
                Exit Sub
            End If

            For i = 0 To ListView15.Items.Count - 1 Step 1

                If ListView15.Items(i).Checked = True Then

                    ' Each checked row is prepended, so the file lists rows in reverse order:
                    ' checked rows A|a then B|b give "B|b" CRLF "A|a" CRLF, ending with a line
                    ' break. tmpstr starts as Nothing, which & treats as an empty string.
                    tmpstr = ListView15.Items(i).Text & "|" & ListView15.Items(i).SubItems(1).Text & vbCrLf & tmpstr
                    ' DoEvents keeps the window responsive during long exports, and it also lets
                    ' other UI events run between rows.
                    Application.DoEvents()
                End If


            Next

            Err.Clear()
            BaseFun.SaveToFile(tmpstr, file)
            If Err.Number <> 0 Then MsgBox("导出失败：" & Err.Description, MsgBoxStyle.Exclamation, "提示") : Exit Sub
            MsgBox("导出完成！", MsgBoxStyle.Information)
            ' ShellExecute with the "Open" verb opens the saved file in whatever program is
            ' registered for .txt files.
            ShellExecute(Me.Handle.ToInt32, "Open", file, "", "", 1)
        Else
            MsgBox("请至少选择一条记录导出！", MsgBoxStyle.DefaultButton1 + MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
        End If
    End Sub

     

    Private Sub ComboBox67_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox67.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Removal of list entries for ListView11, 10, 12, 6 and 2 is handed to BaseFun.DelListDb, each
    ''' time with an empty second argument.
    ''' </summary>
    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        BaseFun.DelListDb(ListView11, "")
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        BaseFun.DelListDb(ListView10, "")
    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        BaseFun.DelListDb(ListView12, "")
    End Sub

    Private Sub Button22_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        BaseFun.DelListDb(ListView6, "")
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        BaseFun.DelListDb(ListView2, "")
    End Sub


    Private Sub Label221_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label221.Click
        ShellExecute(Me.Handle.ToInt32, "Open", "http://faq.comsenz.com/viewnews-140", "", "", 1)
    End Sub

    Private Sub Label195_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label195.Click
        ' Label195, Label177 and Label188 show the same ID-field help text, so a change to the
        ' wording must be made in all three.
        MessageBox.Show("ID字段是数据表中值唯一不可重复的字段，一般每个" & vbCrLf & "数据表中都会包含一个ID字段，其值一般为自动增长。" & vbCrLf & "批量伪原创必须保证目标数据表中包含ID字段。", "什么是ID字段", MessageBoxButtons.OK, MessageBoxIcon.Question)
    End Sub

    Private Sub Label177_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label177.Click
        MessageBox.Show("ID字段是数据表中值唯一不可重复的字段，一般每个" & vbCrLf & "数据表中都会包含一个ID字段，其值一般为自动增长。" & vbCrLf & "批量伪原创必须保证目标数据表中包含ID字段。", "什么是ID字段", MessageBoxButtons.OK, MessageBoxIcon.Question)
    End Sub

    Private Sub Label177_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label177.MouseMove
        ' The MouseMove handlers set the hand cursor so these help labels look clickable.
        Cursor.Current = Cursors.Hand
    End Sub

    Private Sub Label188_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label188.Click
        MessageBox.Show("ID字段是数据表中值唯一不可重复的字段，一般每个" & vbCrLf & "数据表中都会包含一个ID字段，其值一般为自动增长。" & vbCrLf & "批量伪原创必须保证目标数据表中包含ID字段。", "什么是ID字段", MessageBoxButtons.OK, MessageBoxIcon.Question)
    End Sub


    Private Sub Label195_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label195.MouseMove
        Cursor.Current = Cursors.Hand
    End Sub

    Private Sub Label188_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label188.MouseMove
        Cursor.Current = Cursors.Hand
    End Sub

    Private Sub CheckBox19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox19.CheckedChanged

    End Sub

    ''' <summary>
    ''' Applies the same two guards as the menu handlers above before selecting page 0.
    ''' </summary>
    Private Sub GroupBox32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox32.Click
        If listkws.Count > 0 Then
            MsgBox("正在进行关键词文章采集，请先停止后再切换栏目！", MsgBoxStyle.Information, "提示")
            Return
        End If

        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Return
        End If
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub GroupBox32_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox32.Enter

    End Sub

    Private Sub GroupBox32_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox32.MouseMove
        Cursor.Current = Cursors.Hand
    End Sub

    Private Sub ListView15_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView15.SelectedIndexChanged

    End Sub

    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckedChanged
        ' The warning tooltip is shown only while the box is checked; setting an empty string
        ' removes it.
        If CheckBox16.Checked = True Then
            ToolTip1.SetToolTip(CheckBox16, "语句打乱会导致文章可读性变差，请谨慎使用。")
        Else
            ToolTip1.SetToolTip(CheckBox16, "")
        End If

    End Sub

    Private Sub ComboBox56_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox56.SelectedIndexChanged

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

    End Sub

    Private Sub ListView12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView12.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Reads version values from the "prever" and "ver" input elements of the loaded page and
    ''' compares them with BaseFun.ver to decide whether to announce an upgrade or start one.
    ''' </summary>
    Private Sub WebBrowser5_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser5.DocumentCompleted
        Dim body As String = WebBrowser5.Document.Body.InnerHtml
        Dim localver As String
        localver = WebBrowser5.Document.GetElementById("prever").GetAttribute("value")

        ' An empty prever falls back to 0.1, which stays below any normal installed version, so
        ' the check moves on to the remote value.
        If localver = "" Then
            localver = "0.1"
        End If

        ' The value is stored on BaseFun.remotever as raw text; it is compared only after
        ' IsNumeric confirms it converts.
        BaseFun.remotever = WebBrowser5.Document.GetElementById("ver").GetAttribute("value")

        ' A higher prever only produces a message and never starts the updater; the wording
        ' depends on whether BaseFun.SoftKey is empty.
        If CDbl(localver) > CDbl(BaseFun.ver) Then
            '本次升级的话，不出现下载链接。
            If Not BaseFun.SoftKey = "" Then
                MsgBox("发现新版本v" & localver & "可用，本次升级不支持自动更新，" & vbCrLf & "请联系软件客服下载最新版软件。", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("发现新版本v" & localver & "可用，本次升级不支持自动更新，" & vbCrLf & "请登陆软件后，在软件桌面全新下载最新版软件。", MsgBoxStyle.Information, "提示")
            End If

        ElseIf IsNumeric(BaseFun.remotever) Then
            ' Example: BaseFun.ver is "1.2" and prever is empty, so it becomes 0.1; with ver "1.3"
            ' the first branch fails, 1.3 > 1.2, and the user is offered the upgrade.
            If CDbl(BaseFun.remotever) > CDbl(BaseFun.ver) Then
                If MsgBox("发现新版本可用，是否现在升级？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then

                    ' After the updater starts, End terminates the whole application at once
                    ' without running the form's closing events.
                    Shell(Application.StartupPath & "\在线升级.exe", 1)
                    End
                End If
            End If
        End If

    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub
End Class
