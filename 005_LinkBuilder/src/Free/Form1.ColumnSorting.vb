' Handles column sorting for the form's list views, deletion of checked history rows, menu
' commands, and a group of controls that show an upgrade message and undo the user's change. Every
' column-click handler shares the single comparer obj. Each one refuses to sort while status1
' reads "进行中...", picks a comparison type from the clicked column index, toggles the sort order
' and then calls Sort. History deletion removes checked ListView1 rows from the linkcheck table
' through the shared BaseFun.myConn connection and also from the list. The remaining handlers open
' web pages through ShellExecute, launch an updater or close the form.
Imports System.Windows.Forms
Imports System.Threading
Imports System.Data
Imports System.Data.OleDb
Imports System.Management

Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ListView20 As System.Windows.Forms.ListView
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ListView7 As System.Windows.Forms.ListView
    Friend WithEvents ListView11 As System.Windows.Forms.ListView
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents ListView9 As System.Windows.Forms.ListView
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button


#Region "辅助"
    ''' <summary>
    ''' Delegate signatures taking 2, 3, 4, 5, 7, 8 or 13 strings; SetTextDelegate and
    ''' SetTextDelegate0 have the same two-string shape.
    ''' </summary>
    Private Delegate Sub SetTextDelegate(ByVal k As String, ByVal d As String)
    Private Delegate Sub SetTextDelegate0(ByVal k As String, ByVal d As String)
    Private Delegate Sub SetTextDelegate1(ByVal k As String, ByVal v1 As String, ByVal v2 As String)
    Private Delegate Sub SetTextDelegate2(ByVal k As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
    Private Delegate Sub SetTextDelegate3(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String, ByVal v7 As String, ByVal v8 As String, ByVal v9 As String, ByVal v10 As String, ByVal v11 As String, ByVal v12 As String)
    Private Delegate Sub SetTextDelegate4(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String)
    Private Delegate Sub SetTextDelegate5(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String)
    Private Delegate Sub SetTextDelegate6(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String, ByVal v7 As String)

#End Region

#Region "通过DZ论坛网址首页查找"

#End Region

#Region "友链出售列表操作"

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        ' The name is cleared before the dialog is shown, so an empty FileName afterwards means
        ' the user cancelled and the check below leaves without exporting.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        Dim nku As String
        nku = SaveFileDialog1.FileName
        ' Writes ListView7's contents to the chosen path through BaseFun.ListviewToHtml, then
        ' offers to open that file in Notepad.
        BaseFun.ListviewToHtml(ListView7, nku, True, 1)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then Shell("notepad " & (nku), AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' This handler and the three after it do nothing except show the upgrade message.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("免费版不支持此功能，请升级正式版！", vbInformation, "提示")
    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("免费版不支持此功能，请升级正式版！", vbInformation, "提示")
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("免费版不支持此功能，请升级正式版！", vbInformation, "提示")
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("免费版不支持此功能，请升级正式版！", vbInformation, "提示")
    End Sub

#End Region

#Region "友链列表操作"

#End Region

#Region "设置事件处理"

    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Values above 2 are clamped back to 2. Setting Value raises ValueChanged again, but the
        ' second call sees 2, fails the test and shows no second message.
        If NumericUpDown4.Value > 2 Then
            NumericUpDown4.Value = 2
            MsgBox("免费版最多支持的检测深度为2级，正式版不限制，请升级正式版！", vbInformation, "提示")
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Unchecking here raises CheckedChanged again, and that second call takes the unchecked
        ' path, so the message appears only once.
        If CheckBox4.Checked Then
            CheckBox4.Checked = False
            MsgBox("免费版不支持此功能,请升级正式版！", vbInformation, "提示")
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox5.Checked Then
            CheckBox5.Checked = False
            MsgBox("免费版不支持此功能,请升级正式版！", vbInformation, "提示")
        End If
    End Sub
#End Region

#Region "友情连接交易市场"

    Private Sub ListView8_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView8.DoubleClick    '打开网站链接
        If ListView8.SelectedItems.Count > 0 Then
            ShellExecute(Me.Handle.ToInt32, "open", "http://" & ListView8.SelectedItems(0).Text.ToLower.ToString.Replace("http://", ""), String.Empty, String.Empty, 1)
        End If
    End Sub

#End Region

#Region "网站交易市场"

    Private Sub ListView7_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListView7.SelectedItems.Count > 0 Then
            MsgBox("免费版不支持双击打开外链资源网址的功能,请升级正式版！", vbInformation, "提示")
        End If
    End Sub

#End Region

#Region "友情连接"

    ''' <summary>
    ''' The comparer type is chosen from the column: 0 and 1 compare as strings, 6 as numbers, and
    ''' every other column uses DateType.
    ''' </summary>
    Private Sub ListView11_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        ' Any error raised while assigning the sorter or sorting is skipped, and execution
        ' continues with the next statement.
        On Error Resume Next
        ' Sorting is refused while a run is in progress, which is detected only from status1's
        ' text.
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", vbInformation, "提示")
            Exit Sub
        End If
        ' obj is the same comparer shared by every ColumnClick handler, so its Sorting state
        ' carries over between lists and between columns.
        Me.ListView11.ListViewItemSorter = obj
        Select Case e.Column
            Case 0, 1
                obj.Type = ListViewItemComparer.ComparedType.String
            Case 6
                obj.Type = ListViewItemComparer.ComparedType.Numerica
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.DateType
        End Select
        obj.Column = e.Column
        ' Each click flips Sorting between Ascending and None. It does not use Descending, and the
        ' flip happens even when a different column was clicked. For example, clicking column 6
        ' gives Numerica and Ascending, and a following click on column 2 gives DateType and None.
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView11.Sort()
    End Sub

    Private Sub ListView11_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListView11.SelectedItems.Count > 0 Then
            MsgBox("免费版不支持双击打开友链网站的功能,请升级正式版！", vbInformation, "提示")
        End If
    End Sub

#End Region

#Region "菜单事件处理"

    Private Sub 软件桌面ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停在当前操作！", vbInformation, "提示")
            Exit Sub
        End If
        ' After the status guard, the view switches to the first tab only when CheckThread returns
        ' True.
        If CheckThread() Then
            TabControl1.SelectedIndex = 0
        End If
    End Sub

    Private Sub 系统基本设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 系统基本设置ToolStripMenuItem.Click
        ' This menu item closes the form.
        Me.Close()
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    Private Sub AutoUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoUpdate.Click
        On Error Resume Next
        If MsgBox("在线更新前，将会先关闭本软件，确实要更新吗？", vbYesNo, "提示") = MsgBoxResult.Yes Then
            ' Starts the updater executable from the application's startup folder, then disposes
            ' this form so the updater can run while the program is closed. Under On Error Resume
            ' Next, a failed launch is skipped and Dispose still runs.
            Shell(System.Windows.Forms.Application.StartupPath & "/在线升级.exe", AppWinStyle.NormalFocus)
            Me.Dispose()
        End If
    End Sub


    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows the About form modally, so this handler returns only when that dialog closes.
        About.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Me.Close()
    End Sub

    Private Sub 撤消UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 撤消UToolStripMenuItem.Click
        ' This handler and the next one open fixed web pages through ShellExecute with the "Open"
        ' verb.
        ShellExecute(Me.Handle.ToInt32, "Open", "http://www.vendor.example", String.Empty, String.Empty, 1)
    End Sub

    Private Sub 全选AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全选AToolStripMenuItem.Click
        ShellExecute(Me.Handle.ToInt32, "Open", "http://www.vendor.example/buy.html", String.Empty, String.Empty, 1)
    End Sub
#End Region

#Region "搜索器排序操作"

    ''' <summary>
    ''' For ListView18, column 0 compares as a string and every other column as DateType. The guard
    ''' and the sort-order toggle work as in ListView11_ColumnClick.
    ''' </summary>
    Private Sub ListView18_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", vbInformation, "提示")
            Exit Sub
        End If
        Me.ListView18.ListViewItemSorter = obj
        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.String
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.DateType
        End Select
        obj.Column = e.Column
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView18.Sort()
    End Sub

    ''' <summary>
    ''' For ListView19, columns 0 and 1 compare as strings, 4 as a number, and the rest as DateType.
    ''' </summary>
    Private Sub ListView19_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", vbInformation, "提示")
            Exit Sub
        End If
        Me.ListView19.ListViewItemSorter = obj
        Select Case e.Column
            Case 0, 1
                obj.Type = ListViewItemComparer.ComparedType.String
            Case 4
                obj.Type = ListViewItemComparer.ComparedType.Numerica
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.DateType
        End Select
        obj.Column = e.Column
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView19.Sort()
    End Sub

    ''' <summary>
    ''' For ListView20, columns 0 and 3 compare as numbers, and every other column uses DateType; no
    ''' column here uses String.
    ''' </summary>
    Private Sub ListView20_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", vbInformation, "提示")
            Exit Sub
        End If
        Me.ListView20.ListViewItemSorter = obj
        Select Case e.Column
            Case 0, 3
                obj.Type = ListViewItemComparer.ComparedType.Numerica
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.DateType
        End Select
        obj.Column = e.Column
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView20.Sort()
    End Sub

    ''' <summary>
    ''' For ListView21, column 0 compares as a string, 4 as a number, and the rest as DateType.
    ''' </summary>
    Private Sub ListView21_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", vbInformation, "提示")
            Exit Sub
        End If
        Me.ListView21.ListViewItemSorter = obj
        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.String
            Case 4
                obj.Type = ListViewItemComparer.ComparedType.Numerica
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.DateType
        End Select
        obj.Column = e.Column
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView21.Sort()
    End Sub
#End Region

#Region "交易市场"

    ''' <summary>
    ''' For ListView1, column 0 compares as a string, 4 and 7 as numbers, and the others as
    ''' DateType.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", vbInformation, "提示")
            Exit Sub
        End If
        Me.ListView1.ListViewItemSorter = obj
        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.String
            Case 4, 7
                obj.Type = ListViewItemComparer.ComparedType.Numerica
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.DateType
        End Select
        obj.Column = e.Column
        If obj.Sorting = SortOrder.Ascending Then
            obj.Sorting = SortOrder.None
        Else
            obj.Sorting = SortOrder.Ascending
        End If
        ListView1.Sort()
    End Sub
#End Region

#Region "历史记录查询"

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Passes both the button and ListView1 to BaseFun.SelectAll.
        BaseFun.SelectAll(Button8, ListView1)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error Resume Next
        Dim sql As String
        Dim k, allshanchu As Integer
        Dim hasch As Boolean
        ' The shared connection is opened only when it is closed. This handler leaves it open
        ' afterwards.
        If BaseFun.myConn.State = ConnectionState.Closed Then BaseFun.myConn.Open()
        Dim cmd As OleDbCommand = New OleDbCommand
        cmd.Connection = BaseFun.myConn
' Each pass through this label removes at most one checked row and then restarts. Removing a row
' shifts the indexes of later items, so the For loop below cannot safely continue after a removal.
Xunhuan:
        For k = 0 To ListView1.Items.Count - 1
            If ListView1.Items(k).Checked = True Then
                hasch = True
                Exit For
            End If
        Next
        ' hasch is never reset, so after the first pass it stays True. Later passes still reach
        ' the delete loop, and the handler ends when that loop finds no checked row left.
        If hasch = True Then
            ' allshanchu becomes 1 after the first Yes, so the confirmation appears only once per
            ' click. Choosing No leaves the handler before anything is deleted.
            If allshanchu < 1 Then
                If MsgBox("确实要删除这些历史记录吗？", vbYesNo, "提示") = vbYes Then allshanchu = 1 Else Exit Sub
            End If
            For k = 0 To ListView1.Items.Count - 1
                If ListView1.Items(k).Checked = True Then
                    If allshanchu > 0 Then
                        sql = "delete * from linkcheck where id = ?"
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        ' OLE DB binds "?" placeholders by position, so the name "id" is only a
                        ' label. The row's key comes from its Tag, converted with CLng.
                        cmd.Parameters.AddWithValue("id", CLng(ListView1.Items(k).Tag))
                        cmd.ExecuteNonQuery()
                        ListView1.Items.Remove(ListView1.Items(k))
                        ' Restarts the scan from the top. For example, with checked rows at
                        ' indexes 1, 4 and 5, the first pass deletes index 1, and the rows that
                        ' were at 4 and 5 move to 3 and 4. Three checked rows need three deleting
                        ' passes and one final scan that finds nothing.
                        GoTo Xunhuan
                    End If
                End If
            Next
        Else
            MsgBox("请选择您要删除的历史记录(列表前打钩)！", vbInformation, "提示")
        End If
    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        MsgBox("免费版不具备此功能，请升级正式版！", vbInformation, "提示")
    End Sub

    Private Sub CheckBox5_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        ' Shows the message before unchecking. Unchecking raises CheckedChanged again, and that
        ' second call skips the If block.
        If CheckBox5.Checked Then
            MsgBox("免费版不具备此功能，请升级正式版！", vbInformation, "提示")
            CheckBox5.Checked = False
            Exit Sub
        End If
    End Sub

#End Region

    Private Sub ListView7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        MsgBox("免费版不具备此功能，请升级正式版！", vbInformation, "提示")
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        MsgBox("免费版不具备此功能，请升级正式版！", vbInformation, "提示")
    End Sub

    Private Sub ListView11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckBox4_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        ' Panel14 is shown only while CheckBox4 is checked and is hidden otherwise.
        If CheckBox4.Checked = True Then
            Panel14.Visible = True
        Else
            Panel14.Visible = False
        End If
    End Sub
End Class
End Namespace
