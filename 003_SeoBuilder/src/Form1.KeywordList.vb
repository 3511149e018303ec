' Keyword-list handlers on the main form manage per-site keywords in the kws table of a shared
' OleDb connection: add, bulk import, delete, export and reload. They also drive the
' ranking-history filters, column sorting and the site-class tree. GetKws sets GroupBox13's
' caption to the site URL followed by 的关键词列表, and the add and import handlers split that caption
' to recover the current site. Rows in ListView27 carry the kws id in Tag, and the delete handler
' relies on that id. Most handlers run under On Error Resume Next, so a failed step falls through
' to the next line unless Err is checked.
Imports System.Net.Sockets
Imports System.Net.Mail
Imports SeoBuilder.ListViewItemComparer
Imports System.Web
Imports System.Data.OleDb
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records which list ("listview26" or "listview28") the shared export menu ContextMenuStrip5
    ''' was last opened for.
    ''' </summary>
    Dim lastexport As String
    ''' <summary>
    ''' When False, changing ComboBox4 away from 指定日期 only hides the date pickers and does not
    ''' refresh the history.
    ''' </summary>
    Dim isload As Boolean

    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip

    Private Sub Button51_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button51.MouseDown
        ' e.Location is relative to Button51, so the menu appears where the button was pressed.
        ContextMenuStrip6.Show(Me.Button51, e.Location)
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        ' Any failure, such as a closed connection or a failed reader, skips to the next line; the
        ' insert is checked through Err before a row is added to the list.
        On Error Resume Next
        Dim myWebKey As String
        Dim mySite As String
        ' Text before 的关键词列表 in the caption is the site URL written by GetKws; a caption prefix of
        ' 网站 is treated as no site selected.
        mySite = Split(GroupBox13.Text, "的关键词列表")(0)
        If mySite = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        myWebKey = InputBox("请输入要检测排名的关键词", "网站关键词", "")
        If myWebKey = "" Then Exit Sub
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myCmd1 As New System.Data.OleDb.OleDbCommand
        myCmd1.Connection() = myConn
        Dim myDataReader1 As System.Data.OleDb.OleDbDataReader
        Dim sSQL As String = "select * from kws where se = ? and txt = ?"
        ' OleDb binds ? placeholders by position, not name, so se must be added before txt to
        ' match the query order.
        myCmd1.Parameters.AddWithValue("se", mySite.Trim.ToLower)
        myCmd1.Parameters.AddWithValue("txt", myWebKey)
        myCmd1.CommandText = sSQL
        myDataReader1 = myCmd1.ExecuteReader
        If myDataReader1.HasRows = True Then
            MsgBox("您添加的关键词已经存在，请换一个！", MsgBoxStyle.Information, "提示")
        Else
            ' The reader must be closed before the same command and connection can run the insert.
            sSQL = "insert into kws (txt,se) values (?,?)"
            myDataReader1.Close()
            myCmd1.Parameters.Clear()
            ' The insert lists txt before se, so the parameters are re-added in that order after
            ' clearing the previous pair.
            myCmd1.Parameters.AddWithValue("txt", myWebKey)
            myCmd1.Parameters.AddWithValue("se", mySite)
            myCmd1.CommandText = sSQL
            Err.Clear()
            myCmd1.ExecuteNonQuery()
            If Err.Number = 0 Then
                ListView27.Items.Add(myWebKey)
                ' Tag is set from GetMaxKwsId, called immediately after the insert; the delete
                ' handler later reads Tag as the kws row id.
                ListView27.Items(ListView27.Items.Count - 1).Tag = GetMaxKwsId()
                ListView27.Items(ListView27.Items.Count - 1).Checked = True
            Else
                MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
            End If
        End If
        myDataReader1.Close()
        myCmd1.Dispose()
    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myCmd1 As New System.Data.OleDb.OleDbCommand
        myCmd1.Connection() = myConn
        Dim i As Integer
        Dim iDelBegin As Integer
        Dim bHasChecked As Boolean
        Dim sSQL As String
' Deleting shifts the list's indices, so after each removal control jumps back here and rescans
' from index 0.
RS:
        For i = 0 To ListView27.Items.Count - 1
            If ListView27.Items(i).Checked = True Then
                bHasChecked = True
                Exit For
            End If
        Next
        If bHasChecked Then
            ' iDelBegin survives the GoTo, so the confirmation box is shown only on the first pass
            ' and not after every deleted row.
            If iDelBegin < 1 Then
                '开始删除，通过消息框确认一下。
                If MsgBox("确实要删除这些关键词吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    iDelBegin = 1
                Else
                    Exit Sub
                End If
            End If
            For i = 0 To ListView27.Items.Count - 1
                If ListView27.Items(i).Checked = True Then
                    If iDelBegin > 0 Then
                        '从数据库删除
                        sSQL = "delete * from kws where id = " & ListView27.Items(i).Tag
                        myCmd1.CommandText = sSQL
                        Err.Clear()
                        myCmd1.ExecuteNonQuery()
                        If Err.Number <> 0 Then
                            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
                            ' On a failed delete the loop stops, and rows already removed stay
                            ' removed both in the database and in the list.
                            Exit Sub
                        End If
                        ListView27.Items.Remove(ListView27.Items(i))
                        GoTo RS
                    End If
                End If
            Next
        Else
            MsgBox("请选择您要删除的关键词(列表打钩)！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        AddKws.ShowDialog()
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        ' The button caption doubles as the toggle state: 全选 checks every row, and any other
        ' caption unchecks them and restores 全选.
        If Button63.Text = "全选" Then
            Dim i As Integer
            For i = 0 To ListView27.Items.Count - 1
                ListView27.Items(i).Checked = True
            Next
            Button63.Text = "全不选"
        Else
            Dim i As Integer
            For i = 0 To ListView27.Items.Count - 1
                ListView27.Items(i).Checked = False
            Next
            Button63.Text = "全选"
        End If
    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        On Error Resume Next
        Dim a1 As String
        Dim s As String
        Dim sArr As Object
        Dim wsArr As String
        Dim i As Integer
        Dim sar As Object
        s = Split(GroupBox13.Text, "的关键词列表")(0)
        If s = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Resetting FileName makes a cancelled dialog leave it empty, which the check below treats
        ' as nothing chosen.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择要导入的Txt文件"
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        OpenFileDialog1.ShowDialog()
        a1 = OpenFileDialog1.FileName
        If a1 <> "" Then
            wsArr = LoadFile(a1)
            sArr = Split(wsArr, vbCrLf)
            For i = 0 To UBound(sArr)
                ' Each line may carry extra fields after |; only the first is used, so "seo
                ' tools|123" imports "seo tools", and empty lines are skipped.
                sar = Split(sArr(i), "|")
                If Len(sar(0)) <> 0 Then
                    ' Single quotes are doubled for the Access SQL literal, so O'Neil becomes
                    ' O''Neil.
                    Dim sSQL As String = "select * from kws where txt = '" & Replace(sar(0), "'", "''") & "' and se = '" & Replace(s, "'", "''") & "'"
                    ' Keywords already stored for this site are skipped, so importing the same
                    ' file twice adds nothing.
                    If db_check(sSQL) = False Then '如果不存在则插入
                        sSQL = "insert into kws (se,txt) values ('" & Replace(s, "'", "''") & "','" & Replace(sar(0), "'", "''") & "')"
                        Err.Clear()
                        db_do(sSQL)
                        If Err.Number <> 0 Then
                            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
                            ' A failed insert ends the import; lines before it stay inserted and
                            ' listed, and the completion message is not shown.
                            Exit Sub
                        End If
                        ListView27.Items.Add(sar(0))
                        ListView27.Items(ListView27.Items.Count - 1).Checked = True

                        ListView27.Items(ListView27.Items.Count - 1).Tag = GetMaxKwsId()
                        ' DoEvents keeps the form repainting while a long file is imported.
                        My.Application.DoEvents()
                    End If
                End If
            Next
            MsgBox("导入完成！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        On Error Resume Next
        ' Export stops with a prompt when CheckLvSel returns False for the keyword list.
        If CheckLvSel(ListView27) = False Then
            MsgBox("请至少选择一个关键词导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.ShowDialog()
        Dim wa As String
        wa = SaveFileDialog1.FileName
        If wa = "" Then
            Exit Sub
        End If
        Dim i As Integer
        Dim n As String
        n = ""
        ' Checked rows are trimmed and joined with CRLF, with no trailing line break; three
        ' checked rows give three lines.
        For i = 0 To ListView27.Items.Count - 1
            If ListView27.Items(i).Checked = True Then
                If n = "" Then
                    n = ListView27.Items(i).Text.Trim
                Else
                    n = n & vbCrLf & ListView27.Items(i).Text.Trim
                End If
                My.Application.DoEvents()
            End If
        Next
        SaveToFile(n, wa)
        MsgBox("导出完成！", MsgBoxStyle.Information)
        ' The written file is opened with its registered handler so the result can be viewed right
        ' away.
        ShellExecute(Me.Handle.ToInt32, "Open", wa, "", "", 1)
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click

    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        ' Master switch that checks or unchecks all seven search-engine boxes together.
        If CheckBox8.Checked = True Then
            chk_baidu.Checked = True
            chk_google.Checked = True
            chk_bing.Checked = True
            chk_sogou.Checked = True
            chk_soso.Checked = True
            chk_yahoo.Checked = True
            chk_youdao.Checked = True
        Else
            chk_baidu.Checked = False
            chk_google.Checked = False
            chk_bing.Checked = False
            chk_sogou.Checked = False
            chk_soso.Checked = False
            chk_yahoo.Checked = False
            chk_youdao.Checked = False
        End If
    End Sub

    Private Sub ListView29_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView29.SelectedIndexChanged
        ' Changing the selection also raises this event for the deselection, so the history
        ' reloads only when a row is actually selected.
        If ListView29.SelectedItems.Count > 0 Then GetKwsCheckHis()
    End Sub

    ''' <summary>
    ''' Each engine filter box and both date pickers reload the ranking history whenever they
    ''' change.
    ''' </summary>
    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cks_baidu.CheckedChanged
        GetKwsCheckHis()
    End Sub

    Private Sub CheckBox15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cks_google.CheckedChanged
        GetKwsCheckHis()
    End Sub

    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cks_yahoo.CheckedChanged
        GetKwsCheckHis()
    End Sub

    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cks_soso.CheckedChanged
        GetKwsCheckHis()
    End Sub

    Private Sub cks_sogou_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cks_sogou.CheckedChanged
        GetKwsCheckHis()
    End Sub

    Private Sub cks_youdao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cks_youdao.CheckedChanged
        GetKwsCheckHis()
    End Sub

    Private Sub cks_bing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cks_bing.CheckedChanged
        GetKwsCheckHis()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        GetKwsCheckHis()
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        GetKwsCheckHis()
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        ' Choosing 指定日期 only shows the date pickers; the reload then comes from their ValueChanged
        ' handlers.
        If ComboBox4.Text = "指定日期" Then
            DateTimePicker1.Visible = True
            DateTimePicker2.Visible = True
            Label28.Visible = True
        Else
            DateTimePicker1.Visible = False
            DateTimePicker2.Visible = False
            Label28.Visible = False
            If isload Then
                ' Reloads only when the part of GroupBox16's caption before the first 关 is
                ' non-empty.
                If GroupBox16.Text.Split("关"c)(0) <> "" Then GetKwsCheckHis()
            End If
        End If
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        On Error Resume Next
        If Button66.Text = "全选" Then
            Dim i As Integer
            For i = 0 To ListView28.Items.Count - 1
                ListView28.Items(i).Checked = True
            Next
            Button66.Text = "全不选"
        Else
            Dim i As Integer
            For i = 0 To ListView28.Items.Count - 1
                ListView28.Items(i).Checked = False
            Next
            Button66.Text = "全选"
        End If
    End Sub

    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        DelListDb(ListView28, "delete * from keywords where id =")
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        DelListDb(ListView26, "")
    End Sub

    Private Sub Button64_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button64.MouseDown
        ' ContextMenuStrip5 is shared by several buttons, so the target list is recorded before it
        ' is shown.
        lastexport = "listview28"
        ContextMenuStrip5.Show(Me.Button64, e.Location)
    End Sub

    Private Sub Button26_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button26.MouseDown
        lastexport = "listview26"
        ContextMenuStrip5.Show(Me.Button26, e.Location)
    End Sub

    Private Sub ListView26_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView26.ColumnClick
        On Error Resume Next
        ' obj is one comparer shared by ListView26 and ListView28, so its Sorting state carries
        ' over between the two lists.
        ListView26.ListViewItemSorter = obj
        Select Case e.Column
            ' Column 3 compares as numbers and column 5 as dates; every other column compares as
            ' text.
            Case 3
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
            Case 5
                obj.Type = ListViewItemComparer.ComparedType.IsDate
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsString
        End Select
        obj.Column = e.Column
        ' Sorting alternates between Ascending and None on each click regardless of column, so
        ' clicking a new column right after an ascending sort sets None.
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView26.Sort()
    End Sub

    Private Sub ListView28_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView28.ColumnClick
        On Error Resume Next
        ' Same scheme as ListView26: column 3 numeric, column 5 date, and Sorting toggled on the
        ' shared comparer.
        ListView28.ListViewItemSorter = obj
        Select Case e.Column
            Case 3
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
            Case 5
                obj.Type = ListViewItemComparer.ComparedType.IsDate
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsString
        End Select
        obj.Column = e.Column
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView28.Sort()
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        SelectAll(Button49, ListView26)
    End Sub

    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click

    End Sub

    Private Sub Button46_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button46.MouseDown
        lastexport = "listview26"
        ContextMenuStrip5.Show(Me.Button46, e.Location)
    End Sub


    Private Sub ListView19_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView19.SelectedIndexChanged

    End Sub


    Private Sub 自定义CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义CToolStripMenuItem.Click
        '帮助
        If SoftKey = "Calmefen" Then ShellExecute(Me.Handle.ToInt32, "Open", "http://www.vendor.example/help_zhongxin/seo/ ", "", "", 1)
    End Sub


    Private Sub 选项OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 选项OToolStripMenuItem.Click
        ' Opens the forum page in the default browser only when SoftKey equals the fixed value
        ' tested here.
        If SoftKey = "Calmefen" Then ShellExecute(Me.Handle.ToInt32, "Open", "http://www.vendor.example/bbs/", "", "", 1)
    End Sub

    Private Sub TreeView7_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView7.NodeMouseClick
        On Error Resume Next
        ' The site list is not rebuilt while the status bar shows an operation in progress.
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView14.Items.Clear()
        txtsiteclass.Text = e.Node.Name()
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim i, i1 As Integer
        Dim i2 As Integer
        Dim myCmd1 As New System.Data.OleDb.OleDbCommand
        myCmd1.Connection() = myConn
        Dim myDataReader1 As System.Data.OleDb.OleDbDataReader
        Dim sSQL As String
        ' Node names hold numeric ids; 1 and 2 are the two top-level groups and list sites by
        ' pclassid, while higher ids list sites by classid.
        If CInt(e.Node.Name) < 3 Then
            sSQL = "select * from website where pclassid = " & CInt(e.Node.Name)
            If CInt(e.Node.Name) = 1 Then
                GroupBox32.Text = "我的网站列表"
            ElseIf CInt(e.Node.Name) = 2 Then
                GroupBox32.Text = "我关注网站列表"
            End If
        Else
            sSQL = "select * from website where classid = " & CInt(e.Node.Name)
        End If
        myCmd1.CommandText = sSQL
        myDataReader1 = myCmd1.ExecuteReader
        i = 0
        i2 = 0
        Do While myDataReader1.Read()
            ListView14.Items.Add(Replace(myDataReader1("url"), "http://", ""))
            ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(myDataReader1("title"))
            ListView14.Items(ListView14.Items.Count - 1).Tag = myDataReader1(0)
            ListView14.Items(ListView14.Items.Count - 1).Checked = True
        Loop
        myDataReader1.Close()
        ComboBox21.Items.Clear()
        i1 = 0
        sSQL = "select * from siteclass where parentid =1"
        myCmd1.CommandText = sSQL
        myDataReader1 = myCmd1.ExecuteReader
        ' The combo lists group 1 at index 0, its subclasses, then group 2 and its subclasses; i1
        ' counts items added so far, and i2 becomes the index of the current class.
        ComboBox21.Items.Add("我的网站(1)")
        If CInt(txtsiteclass.Text) = 1 Then
            i2 = 0
        End If
        Do While myDataReader1.Read()
            ComboBox21.Items.Add("|-- " & myDataReader1("title") & "(" & myDataReader1(0) & ")")
            i1 = i1 + 1
            If (myDataReader1(0) = CInt(txtsiteclass.Text)) Then
                '读取他在下拉框的序号
                i2 = i1
            End If
        Loop
        myDataReader1.Close()
        sSQL = "select * from siteclass where parentid =2"
        myCmd1.CommandText = sSQL
        myDataReader1 = myCmd1.ExecuteReader
        ComboBox21.Items.Add("我关注的网站(2)")
        ' With three subclasses under group 1, i1 is 3 after that loop, so 我关注的网站(2) lands at
        ' index 4 and its first subclass at 5.
        i1 = i1 + 1
        If CInt(txtsiteclass.Text) = 2 Then
            i2 = i1
        End If
        Do While myDataReader1.Read()
            ComboBox21.Items.Add("|-- " & myDataReader1("title") & "(" & myDataReader1(0) & ")")
            i1 = i1 + 1
            If (myDataReader1(0) = CInt(txtsiteclass.Text)) Then
                '读取他在下拉框的序号
                i2 = i1
            End If
        Loop
        myDataReader1.Close()
        myCmd1.Dispose()
        ComboBox21.SelectedIndex = i2
        ListView19.Items.Clear()
        ' ListView19 is refilled with the ListView22 rows whose first column appears in the site
        ' list just loaded, copying every remaining column.
        For i = 0 To ListView22.Items.Count - 1
            If CheckInListview(ListView22.Items(i).Text, ListView14) Then
                ListView19.Items.Add(ListView22.Items(i).Text)
                For i1 = 1 To ListView22.Columns.Count - 1
                    ListView19.Items(ListView19.Items.Count - 1).SubItems.Add(ListView22.Items(i).SubItems(i1).Text)
                Next
            End If
        Next
    End Sub

    Public Sub GetKws(ByVal siteurl As String)
        On Error Resume Next
        ' Called from worker threads as well as the UI thread; Invoke re-enters this method on the
        ' UI thread before any control is touched.
        If Me.InvokeRequired Then
            Dim b As New SetTextDelegate(AddressOf GetKws)
            Me.Invoke(b, New Object() {siteurl})
        Else
            ListView27.Items.Clear()
            ' This caption format is what the add and import handlers split on to recover the
            ' current site.
            GroupBox13.Text = siteurl & "的关键词列表"
            listkey.Clear()
            If myConn.State = ConnectionState.Closed Then myConn.Open()
            Dim myCmd1 As New System.Data.OleDb.OleDbCommand
            myCmd1.Connection() = myConn
            ' Keywords are read in id order, so the list matches insertion order.
            Dim sSQL As String = "select * from kws where se = ? order by id"
            myCmd1.Parameters.AddWithValue("se", siteurl)
            myCmd1.CommandText = sSQL
            Dim myDataReader1 As System.Data.OleDb.OleDbDataReader = myCmd1.ExecuteReader
            ListView27.Items.Clear()
            Do While myDataReader1.Read
                ListView27.Items.Add(myDataReader1("txt"))
                ListView27.Items(ListView27.Items.Count - 1).Tag = myDataReader1(0)
                ListView27.Items(ListView27.Items.Count - 1).Checked = True
                ' listkey mirrors the texts shown in ListView27 and is cleared and refilled along
                ' with the list.
                listkey.Add(myDataReader1("txt"))
            Loop
            myDataReader1.Close()
            myCmd1.Dispose()
        End If
    End Sub

End Class
