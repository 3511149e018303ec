' Handles the main form's menu commands, sorting by column header for several list views, deleting
' checked history rows, and a few checkbox and button toggles. The sort handlers share one
' comparer, obj. Each handler sets the comparer's value type, column and order, then calls Sort on
' its own list. The menu handlers and the sort handlers check status1's text and refuse to act
' while it reads "进行中...". Deletion uses the shared connection BaseFun.myConn and removes each
' checked row from both the linkcheck table and ListView1.
Imports System.Data.OleDb
Imports System.Management
Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are declared WithEvents so that the Handles clauses in this partial class can bind
    ''' their events.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The ANSI entry point of ShellExecute. Passing the "Open" verb with a URL hands the address
    ''' to the shell's default handler, and nShowCmd 1 shows that window normally.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' This does nothing while an operation is running. Otherwise it switches to the first tab, but
    ''' only when CheckThread returns True.
    ''' </summary>
    Private Sub 软件桌面ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 软件桌面ToolStripMenuItem.Click
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停在当前操作！", MsgBoxStyle.Information, "提示")
        Else
            If CheckThread() Then
                TabControl1.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub 系统基本设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 系统基本设置ToolStripMenuItem.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' After the user confirms, this starts the updater from the program folder and then disposes
    ''' this form. Under On Error Resume Next, a failed Shell call raises no message.
    ''' </summary>
    Private Sub AutoUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoUpdate.Click
        On Error Resume Next
        If MsgBox("在线更新前，将会先关闭本软件，确实要更新吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Shell(Application.StartupPath & "/在线升级.exe", AppWinStyle.NormalFocus)
            Me.Dispose()

        End If

    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click

        About.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Me.Close()
    End Sub

    Private Sub 撤消UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 撤消UToolStripMenuItem.Click

        ' The URL is fixed here, while the handler below uses SoftUrl.
        ShellExecute(Me.Handle.ToInt32, "Open", "http://www.vendor.example", "", "", 1)

    End Sub

    ''' <summary>在线帮助 and 意见和建议 open the site (SoftUrl) as 官方网站 opens its page: this program reads no
    ''' help-page address of its own.</summary>
    Private Sub 自定义CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义CToolStripMenuItem.Click, 选项OToolStripMenuItem.Click
        ShellExecute(Me.Handle.ToInt32, "Open", SoftUrl, "", "", 1)
    End Sub

#Region "11111111111111111111111主功能区信息排序"


    ''' <summary>
    ''' Every ColumnClick handler in this region follows the same steps. It refuses while an
    ''' operation runs, attaches the shared comparer obj, and picks how the clicked column's text is
    ''' compared. Then it records the column, flips the order and re-sorts. ListView18 compares
    ''' column 0 as text and every other column as a number.
    ''' </summary>
    Private Sub ListView18_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView18.ColumnClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' obj is shared by all these lists, so its Sorting value carries over between them. If
        ' ListView19 was left at Ascending, the first header click on ListView18 sets None.
        ListView18.ListViewItemSorter = obj
        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column
        ' The order alternates between Ascending and None only. For example, with Sorting at
        ' Ascending a click sets None, and the next click sets Ascending again.
        If obj.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            obj.Sorting = System.Windows.Forms.SortOrder.None
        Else
            obj.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ListView18.Sort()
    End Sub

    Private Sub ListView19_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView19.ColumnClick
        '主功能区信息排序

        On Error Resume Next

        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView19.ListViewItemSorter = obj
        ' In ListView19, columns 0 and 1 are compared as text and column 4 as a date. All
        ' remaining columns are compared as numbers.
        Select Case e.Column
            Case 0 To 1
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case 4
                obj.Type = ListViewItemComparer.ComparedType.IsDate
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column
        If obj.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            obj.Sorting = System.Windows.Forms.SortOrder.None
        Else
            obj.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ListView19.Sort()

    End Sub

    Private Sub ListView20_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView20.ColumnClick

        On Error Resume Next

        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView20.ListViewItemSorter = obj

        ' In ListView20, columns 0 and 3 are compared as dates and every other column as a number.
        ' No column here is compared as text.
        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.IsDate
            Case 3
                obj.Type = ListViewItemComparer.ComparedType.IsDate

            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column
        If obj.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            obj.Sorting = System.Windows.Forms.SortOrder.None
        Else
            obj.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ListView20.Sort()
    End Sub

    Private Sub ListView21_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView21.ColumnClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView21.ListViewItemSorter = obj
        ' In ListView21, column 0 is compared as text and column 4 as a date. The rest are
        ' compared as numbers.
        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case 4
                obj.Type = ListViewItemComparer.ComparedType.IsDate
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column
        If obj.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            obj.Sorting = System.Windows.Forms.SortOrder.None
        Else
            obj.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ListView21.Sort()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error Resume Next

        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView1.ListViewItemSorter = obj
        ' In ListView1, column 0 is compared as text and columns 4 and 7 as dates. All others are
        ' compared as numbers.
        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case 4, 7
                obj.Type = ListViewItemComparer.ComparedType.IsDate
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column
        If obj.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            obj.Sorting = System.Windows.Forms.SortOrder.None
        Else
            obj.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ListView1.Sort()
    End Sub
    Private Sub ListView17_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView17.ColumnClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView17.ListViewItemSorter = obj
        ' In ListView17, the first two columns are compared as text and the rest as numbers.
        Select Case e.Column
            Case 0, 1
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column
        If obj.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            obj.Sorting = System.Windows.Forms.SortOrder.None
        Else
            obj.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ListView17.Sort()
    End Sub

    Private Sub ListView8_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView8.ColumnClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView8.ListViewItemSorter = obj
        ' In ListView8, columns 0, 6, 7 and 8 are compared as text and column 3 as a date. Every
        ' other column is compared as a number.
        Select Case e.Column
            Case 0, 6, 7, 8
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case 3
                obj.Type = ListViewItemComparer.ComparedType.IsDate
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column
        If obj.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            obj.Sorting = System.Windows.Forms.SortOrder.None
        Else
            obj.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ListView8.Sort()
    End Sub

#End Region

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' BaseFun.SelectAll receives both the button and ListView1, which lets it act on the list
        ' and on the button itself.
        BaseFun.SelectAll(Button8, ListView1)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error Resume Next
        ' The shared connection is opened only when it is closed. This handler never closes it.
        If BaseFun.myConn.State = ConnectionState.Closed Then
            BaseFun.myConn.Open()
        End If
        Dim comm As New OleDbCommand
        comm.Connection = BaseFun.myConn
        Dim i As Integer
        Dim check As Integer
        Dim checkIsTrue As Boolean
        Dim sql As String
' Control jumps back here after each deletion. Removing an item shifts the indices of later items
' and shortens the list, so the For loop's bounds would no longer match the list.
RescanChecked:
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Checked Then
                checkIsTrue = True
                Exit For
            End If
        Next
        If checkIsTrue Then
            ' check starts at 0, so the confirmation appears once. After a Yes it becomes 1, and
            ' the rescans after each deletion skip the prompt.
            If check < 1 Then
                If MsgBox("确实要删除这些历史记录吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    check = 1
                Else
                    Exit Sub
                End If
            End If
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    If check > 0 Then
                        ' OleDb binds parameters by position, so the name "id" does not matter.
                        ' The single ? takes the item's Tag, which holds the row's key in
                        ' linkcheck.
                        sql = "delete * from linkcheck where id = ?"
                        comm.CommandText = sql
                        comm.Parameters.Clear()
                        comm.Parameters.AddWithValue("id", ListView1.Items(i).Tag)
                        ' Err is cleared first so that, under On Error Resume Next, Err.Number
                        ' reflects only this ExecuteNonQuery. On failure the loop stops, and rows
                        ' already deleted stay deleted.
                        Err.Clear()
                        comm.ExecuteNonQuery()
                        If Err.Number <> 0 Then
                            MsgBox("删除历史记录失败：" & Err.Description, MsgBoxStyle.Exclamation, "提示")
                            Exit Sub
                        End If
                        ' Take a list of three items with items 0 and 2 checked. Item 0 is deleted
                        ' and the scan restarts. The old item 2 is now at index 1, so it is
                        ' deleted next. The final rescan finds no checked item and the handler
                        ' ends.
                        ListView1.Items.Remove(ListView1.Items(i))
                        GoTo RescanChecked
                    End If
                End If
            Next
        Else
            ' This runs only when no item is checked on the first scan. After a deletion,
            ' checkIsTrue stays True, so later rescans never reach this message.
            MsgBox("请选择您要删除的历史记录(列表前打钩)！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        ' Panel14 is shown exactly while CheckBox4 is checked.
        If CheckBox4.Checked = True Then
            Panel14.Visible = True
        Else
            Panel14.Visible = False
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        ' The warning appears only when the box becomes checked, not when it is cleared.
        If CheckBox5.Checked Then
            MsgBox("检测外链中是否包含主站链接将较为耗时！")
        End If
    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        ' FilterLink is shown modelessly, unlike About, which opens with ShowDialog and blocks the
        ' form until it closes.
        FilterLink.Show()
    End Sub

    Private Sub TabPage14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage14.Click

    End Sub
End Class
End Namespace
