' Runs the result tabs of a filtering form, which hold five list views, each with buttons to
' select all, delete, stop and export, plus combo boxes that pick comparison operators. Load puts
' the form into its in-progress state with the tabs disabled and fills every combo with either
' contains/not-contains or the >, <, = operators. A stop button clears the run flags and enables
' the tabs again. The text of status1 acts as a shared gate: while it shows the in-progress text,
' column sorting and the export menu are refused. An export button's MouseDown stores its list in
' lastlistview before it shows the shared context menu, and the menu handlers read that field to
' choose which list to write.
Imports adodb
Imports System.Threading
Imports KwsBase
Imports System.Web
Imports System.Runtime.InteropServices

Namespace ZalleNix
Partial Public Class FrmFilter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One comparer instance serves all five list views, so its Column, Type and Sorting settings
    ''' carry over from one list to the next.
    ''' </summary>
    Dim obj As New ListViewItemComparer
    ''' <summary>
    ''' Holds one of the lowercase strings "listview1" to "listview5", set by the export buttons'
    ''' MouseDown handlers. The export menu handlers match it exactly in their Select Case, and a
    ''' value that matches no case exports nothing.
    ''' </summary>
    Dim lastlistview As String ''最后右键点击到listview

    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button87 As System.Windows.Forms.Button
    Friend WithEvents Button88 As System.Windows.Forms.Button
    Friend WithEvents Button89 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox23 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox24 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox25 As System.Windows.Forms.ComboBox
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button

    '#######################################################################################
    '### Declare statements used for Execute later in Sub
    '#######################################################################################

    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, _
                      ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer


    '#######################################################################################

    Private Sub FrmFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The ColumnClick and export MouseDown handlers compare status1 against this exact string,
        ' so sorting and the export menu stay blocked until a stop button changes the text.
        status1.Text = "进行中..."
        status2.Text = "0"
        ' The tabs stay disabled until one of the stop buttons sets Enabled back to True.
        TabControl1.Enabled = False

        ' Clearing before adding keeps a repeated Load from duplicating entries. SelectedIndex 0
        ' starts each contains-style combo on the contains option.
        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("包含")
        ComboBox3.Items.Add("不包含")
        ComboBox3.SelectedIndex = 0

        ' Each operator combo starts on ">", the first item added.
        ComboBox4.Items.Clear()
        ComboBox4.Items.Add(">")
        ComboBox4.Items.Add("<")
        ComboBox4.Items.Add("=")
        ComboBox4.SelectedIndex = 0

        ComboBox5.Items.Clear()
        ComboBox5.Items.Add(">")
        ComboBox5.Items.Add("<")
        ComboBox5.Items.Add("=")
        ComboBox5.SelectedIndex = 0

        ComboBox6.Items.Clear()
        ComboBox6.Items.Add(">")
        ComboBox6.Items.Add("<")
        ComboBox6.Items.Add("=")
        ComboBox6.SelectedIndex = 0

        ComboBox7.Items.Clear()
        ComboBox7.Items.Add(">")
        ComboBox7.Items.Add("<")
        ComboBox7.Items.Add("=")
        ComboBox7.SelectedIndex = 0

        ' The combos fall into five groups, each with one contains/not-contains combo and four
        ' operator combos: 3 to 7, then 10, 9, 8, 2, 1, then 15 to 11, then 20 to 16, then 25, 24,
        ' 23, 21.
        ComboBox10.Items.Clear()
        ComboBox10.Items.Add("包含")
        ComboBox10.Items.Add("不包含")
        ComboBox10.SelectedIndex = 0

        ComboBox9.Items.Clear()
        ComboBox9.Items.Add(">")
        ComboBox9.Items.Add("<")
        ComboBox9.Items.Add("=")
        ComboBox9.SelectedIndex = 0

        ComboBox8.Items.Clear()
        ComboBox8.Items.Add(">")
        ComboBox8.Items.Add("<")
        ComboBox8.Items.Add("=")
        ComboBox8.SelectedIndex = 0

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add(">")
        ComboBox2.Items.Add("<")
        ComboBox2.Items.Add("=")
        ComboBox2.SelectedIndex = 0

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add(">")
        ComboBox1.Items.Add("<")
        ComboBox1.Items.Add("=")
        ComboBox1.SelectedIndex = 0

        ComboBox15.Items.Clear()
        ComboBox15.Items.Add("包含")
        ComboBox15.Items.Add("不包含")
        ComboBox15.SelectedIndex = 0

        ComboBox14.Items.Clear()
        ComboBox14.Items.Add(">")
        ComboBox14.Items.Add("<")
        ComboBox14.Items.Add("=")
        ComboBox14.SelectedIndex = 0

        ComboBox13.Items.Clear()
        ComboBox13.Items.Add(">")
        ComboBox13.Items.Add("<")
        ComboBox13.Items.Add("=")
        ComboBox13.SelectedIndex = 0

        ComboBox12.Items.Clear()
        ComboBox12.Items.Add(">")
        ComboBox12.Items.Add("<")
        ComboBox12.Items.Add("=")
        ComboBox12.SelectedIndex = 0

        ComboBox11.Items.Clear()
        ComboBox11.Items.Add(">")
        ComboBox11.Items.Add("<")
        ComboBox11.Items.Add("=")
        ComboBox11.SelectedIndex = 0

        ComboBox20.Items.Clear()
        ComboBox20.Items.Add("包含")
        ComboBox20.Items.Add("不包含")
        ComboBox20.SelectedIndex = 0

        ComboBox19.Items.Clear()
        ComboBox19.Items.Add(">")
        ComboBox19.Items.Add("<")
        ComboBox19.Items.Add("=")
        ComboBox19.SelectedIndex = 0

        ComboBox18.Items.Clear()
        ComboBox18.Items.Add(">")
        ComboBox18.Items.Add("<")
        ComboBox18.Items.Add("=")
        ComboBox18.SelectedIndex = 0

        ComboBox17.Items.Clear()
        ComboBox17.Items.Add(">")
        ComboBox17.Items.Add("<")
        ComboBox17.Items.Add("=")
        ComboBox17.SelectedIndex = 0

        ComboBox16.Items.Clear()
        ComboBox16.Items.Add(">")
        ComboBox16.Items.Add("<")
        ComboBox16.Items.Add("=")
        ComboBox16.SelectedIndex = 0

        ComboBox25.Items.Clear()
        ComboBox25.Items.Add("包含")
        ComboBox25.Items.Add("不包含")
        ComboBox25.SelectedIndex = 0

        ComboBox24.Items.Clear()
        ComboBox24.Items.Add(">")
        ComboBox24.Items.Add("<")
        ComboBox24.Items.Add("=")
        ComboBox24.SelectedIndex = 0

        ComboBox23.Items.Clear()
        ComboBox23.Items.Add(">")
        ComboBox23.Items.Add("<")
        ComboBox23.Items.Add("=")
        ComboBox23.SelectedIndex = 0

        ComboBox21.Items.Clear()
        ComboBox21.Items.Add(">")
        ComboBox21.Items.Add("<")
        ComboBox21.Items.Add("=")
        ComboBox21.SelectedIndex = 0

    End Sub

    Private Sub FrmFilter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''''========FrmFilter_Resize=======
    Private Sub FrmFilter_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The tab control keeps a fixed margin from the form's outer size. For example, an 800 by
        ' 600 form gives a 760 by 510 tab control.
        TabControl1.Width = Me.Width - 40
        TabControl1.Height = Me.Height - 90
    End Sub

    Private Sub TabPage1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Resize

        ' The list fills the tab page and leaves a 45-pixel strip for the button row. A 600 by 400
        ' page gives a 585 by 355 list.
        ListView1.Width = TabPage1.Width - 15
        ListView1.Height = TabPage1.Height - 45

        ' The whole button row sits 15 pixels below the list's height. With a list 355 high, every
        ' button's Top becomes 370.
        Button1.Top = ListView1.Height + 15
        Button87.Top = ListView1.Height + 15
        Button88.Top = ListView1.Height + 15
        Button89.Top = ListView1.Height + 15
        Button18.Top = ListView1.Height + 15

        ' Right-aligns Button1 with the list's right edge. With a list 585 wide and a button 75
        ' wide, Left becomes 510.
        Button1.Left = ListView1.Width - Button1.Width

    End Sub

    ''' <summary>
    ''' TabPage6 holds ListView2 and its buttons, and gets the same 15/45 layout as TabPage1.
    ''' </summary>
    Private Sub TabPage6_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage6.Resize
        ListView2.Width = TabPage6.Width - 15
        ListView2.Height = TabPage6.Height - 45

        Button2.Top = ListView2.Height + 15
        Button3.Top = ListView2.Height + 15
        Button4.Top = ListView2.Height + 15
        Button5.Top = ListView2.Height + 15
        Button23.Top = ListView2.Height + 15
        Button2.Left = ListView2.Width - Button2.Width
    End Sub

    ''' <summary>
    ''' TabPage2 holds ListView3. The page numbers and list numbers do not line up, so keep this
    ''' pairing when you change the layout.
    ''' </summary>
    Private Sub TabPage2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage2.Resize
        ListView3.Width = TabPage2.Width - 15
        ListView3.Height = TabPage2.Height - 45

        Button6.Top = ListView3.Height + 15
        Button7.Top = ListView3.Height + 15
        Button8.Top = ListView3.Height + 15
        Button9.Top = ListView3.Height + 15
        Button26.Top = ListView3.Height + 15
        Button6.Left = ListView3.Width - Button6.Width
    End Sub

    ''' <summary>
    ''' TabPage3 holds ListView4, with Button10 right-aligned the same way.
    ''' </summary>
    Private Sub TabPage3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage3.Resize
        ListView4.Width = TabPage3.Width - 15
        ListView4.Height = TabPage3.Height - 45

        Button10.Top = ListView4.Height + 15
        Button11.Top = ListView4.Height + 15
        Button12.Top = ListView4.Height + 15
        Button13.Top = ListView4.Height + 15
        Button29.Top = ListView4.Height + 15
        Button10.Left = ListView4.Width - Button10.Width
    End Sub

    Private Sub Button89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button89.Click
        BaseFun.SelectAll(Button89, ListView1)
    End Sub

    Private Sub Button88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button88.Click
        BaseFun.DelListDb(ListView1, "")
    End Sub

    ''' <summary>
    ''' TabPage4 holds ListView5, with Button14 right-aligned the same way.
    ''' </summary>
    Private Sub TabPage4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage4.Resize
        ListView5.Width = TabPage4.Width - 15
        ListView5.Height = TabPage4.Height - 45

        Button14.Top = ListView5.Height + 15
        Button15.Top = ListView5.Height + 15
        Button16.Top = ListView5.Height + 15
        Button17.Top = ListView5.Height + 15
        Button32.Top = ListView5.Height + 15
        Button14.Left = ListView5.Width - Button14.Width
    End Sub


    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        BaseFun.SelectAll(Button17, ListView5)
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        BaseFun.DelListDb(ListView5, "")
    End Sub

    ''' <summary>
    ''' Stop button for the ListView5 tab. Button2, Button6 and Button10 run the same four steps for
    ''' the other tabs.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' Setting isexit and isdo and turning off Timer1 ends the running work. Changing status1
        ' away from the in-progress text then lifts the sort and export gate, and enabling the
        ' tabs returns the form to its idle state.
        isexit = True
        '过滤完停止作业
        Timer1.Enabled = False
        isdo = False
        status1.Text = "已完成"
        TabControl1.Enabled = True
    End Sub

    Private Sub ListView5_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView5.ColumnClick
        ' Any error in the steps below, including the sort itself, is suppressed, and execution
        ' continues with the next statement.
        On Error Resume Next
        ' Sorting is refused while the filter still shows the in-progress status, and the user
        ' gets a message box instead.
        If status1.Text = "进行中..." Then
            MsgBox("请等待过滤结束后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView5.ListViewItemSorter = obj

        ' Column 0 is compared as text and every other column as a number.
        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column

        ' Flips the shared direction. Any state other than Descending becomes Descending, so
        ' clicks alternate between descending and ascending. Because obj is shared, the first
        ' click on another list continues from whatever direction the last sort left.
        If obj.Sorting = Windows.Forms.SortOrder.Descending Then
            obj.Sorting = Windows.Forms.SortOrder.Ascending
        Else
            obj.Sorting = Windows.Forms.SortOrder.Descending
        End If
        ListView5.Sort()
    End Sub

    ''' <summary>
    ''' MouseDown rather than Click lets the menu open at the press point. e.Location is relative to
    ''' the button, and Show places the menu relative to that same control.
    ''' </summary>
    Private Sub Button15_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button15.MouseDown

        If status1.Text = "进行中..." Then
            Exit Sub
        End If

        ' Records the target list before the menu opens, because the menu item handlers decide
        ' what to export only from lastlistview.
        lastlistview = "listview5"
        ContextMenuStrip3.Show(Button15, e.Location)
    End Sub

    ''' <summary>
    ''' Plain-text export. It calls the same ListviewToHtml helper as the HTML export but passes
    ''' True where the HTML export passes False. ListView4 and ListView5 get different integer
    ''' arguments from the other three lists.
    ''' </summary>
    Private Sub mnu_exportTxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exportTxt.Click
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        ' Resetting FileName means a cancelled dialog leaves it empty, so the next line can detect
        ' the cancel.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub '没选择要替换的文件返回
        ' If BaseFun.CanWriteFile rejects the chosen path, the handler returns before anything is
        ' written or the status changes.
        If Not BaseFun.CanWriteFile(SaveFileDialog1.FileName) Then Exit Sub

        Dim filename As String = SaveFileDialog1.FileName

        ' status2 is handed to the export helper, and status1 shows the exporting text while it
        ' runs.
        status1.Text = "正在导出"
        Select Case lastlistview
            Case "listview1"
                BaseFun.ListviewToHtml(ListView1, filename, True, 5, status2)
            Case "listview2"
                BaseFun.ListviewToHtml(ListView2, filename, True, 5, status2)
            Case "listview3"
                BaseFun.ListviewToHtml(ListView3, filename, True, 5, status2)
            Case "listview4"
                BaseFun.ListviewToHtml(ListView4, filename, True, 10, status2)
            Case "listview5"
                BaseFun.ListviewToHtml(ListView5, filename, True, 13, status2)
        End Select

        '右键菜单导出1

        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.[Information]) = System.Windows.Forms.DialogResult.OK Then
            ' The path is wrapped in double quotes so that Notepad receives a path with spaces as
            ' a single argument.
            Shell("notepad """ & filename & """", AppWinStyle.NormalFocus)
        End If
        ' Any text other than the in-progress string keeps sorting and export available. The text
        ' export ends on the completed text, while the HTML and Excel exports end on the ready
        ' text.
        status1.Text = "已完成"
    End Sub

    ''' <summary>
    ''' HTML export. It uses the same helper and per-list integers as the text export, with False as
    ''' the third argument.
    ''' </summary>
    Private Sub mnu_exportHtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exportHtm.Click
        SaveFileDialog1.Filter = "HTML网页 (*.htm)|*.htm"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        ' Leaving the dialog empty, for example by cancelling, ends the handler before the status
        ' changes.
        If SaveFileDialog1.FileName = "" Then Exit Sub '没选择要替换的文件返回
        If Not BaseFun.CanWriteFile(SaveFileDialog1.FileName) Then Exit Sub

        Dim filename As String = SaveFileDialog1.FileName

        status1.Text = "正在导出"

        Select Case lastlistview
            Case "listview1"
                BaseFun.ListviewToHtml(ListView1, filename, False, 5, status2)
            Case "listview2"
                BaseFun.ListviewToHtml(ListView2, filename, False, 5, status2)
            Case "listview3"
                BaseFun.ListviewToHtml(ListView3, filename, False, 5, status2)
            Case "listview4"
                BaseFun.ListviewToHtml(ListView4, filename, False, 10, status2)
            Case "listview5"
                BaseFun.ListviewToHtml(ListView5, filename, False, 13, status2)
        End Select
        '右键菜单导出3

        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.[Information]) = System.Windows.Forms.DialogResult.OK Then
            ' ShellExecute with the "Open" verb opens the file in whatever program Windows
            ' associates with .htm. A show command of 1 is SW_SHOWNORMAL.
            Dim hwnd As System.IntPtr = Me.Handle
            ShellExecute(hwnd.ToInt32(), "Open", filename, "", "", 1)
        End If
        status1.Text = "就绪"
    End Sub

    ''' <summary>
    ''' Excel export through BaseFun.ListviewToExcel. Unlike the other two exports, it offers to
    ''' open the file only when the helper reports success.
    ''' </summary>
    Private Sub mnu_exportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exportExcel.Click
        ' The flag starts as True, so if lastlistview matches no case, the open prompt still
        ' appears. Only a False return from ListviewToExcel suppresses the prompt.
        Dim ifSuccess As Boolean = True
        SaveFileDialog1.Filter = "Microsoft Excel (*.xls)|*.xls"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        ' A cancelled dialog leaves FileName empty and the handler returns. This path makes no
        ' CanWriteFile check before exporting.
        If SaveFileDialog1.FileName = "" Then Exit Sub '没选择要替换的文件返回

        Dim filename As String = SaveFileDialog1.FileName

        status1.Text = "正在导出"

        Select Case lastlistview
            Case "listview1"
                ifSuccess = BaseFun.ListviewToExcel(ListView1, filename, status2)
            Case "listview2"
                ifSuccess = BaseFun.ListviewToExcel(ListView2, filename, status2)
            Case "listview3"
                ifSuccess = BaseFun.ListviewToExcel(ListView3, filename, status2)
            Case "listview4"
                ifSuccess = BaseFun.ListviewToExcel(ListView4, filename, status2)
            Case "listview5"
                ifSuccess = BaseFun.ListviewToExcel(ListView5, filename, status2)
        End Select
        ' A False result skips the prompt, and the status still returns to the ready text below.
        If ifSuccess Then
            '右键菜单导出6
            If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.[Information]) = System.Windows.Forms.DialogResult.OK Then
                Dim hwnd As System.IntPtr = Me.Handle
                ShellExecute(hwnd.ToInt32(), "Open", filename, "", "", 1)
            End If
        End If
        status1.Text = "就绪"
    End Sub

    ''' <summary>
    ''' Export button for ListView1. Button3, Button7, Button11 and Button15 do the same for
    ''' ListView2 to ListView5, and all of them share ContextMenuStrip3.
    ''' </summary>
    Private Sub Button87_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button87.MouseDown

        ' While the filter is in progress, the press is ignored without any message and the menu
        ' does not open.
        If status1.Text = "进行中..." Then
            Exit Sub
        End If

        lastlistview = "listview1"
        ContextMenuStrip3.Show(Button87, e.Location)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        BaseFun.SelectAll(Button9, ListView3)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        BaseFun.DelListDb(ListView3, "")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        BaseFun.SelectAll(Button5, ListView2)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        BaseFun.DelListDb(ListView2, "")
    End Sub

    Private Sub Button3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseDown
        If status1.Text = "进行中..." Then
            Exit Sub
        End If

        lastlistview = "listview2"
        ContextMenuStrip3.Show(Button3, e.Location)
    End Sub

    ''' <summary>
    ''' Stop button for the ListView2 tab, with the same shutdown sequence as Button14.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        isexit = True
        '过滤完停止作业
        Timer1.Enabled = False
        isdo = False
        status1.Text = "已完成"
        TabControl1.Enabled = True
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Errors in the steps below are suppressed, and execution continues with the next
        ' statement.
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请等待过滤结束后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Every list view gets the same comparer, so its settings from the last sort on any list
        ' are the starting point here.
        ListView1.ListViewItemSorter = obj

        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column

        ' Shares its direction state with the other lists. If ListView5 was last sorted
        ' descending, the next click here sorts ascending.
        If obj.Sorting = Windows.Forms.SortOrder.Descending Then
            obj.Sorting = Windows.Forms.SortOrder.Ascending
        Else
            obj.Sorting = Windows.Forms.SortOrder.Descending
        End If
        ListView1.Sort()
    End Sub

    ''' <summary>
    ''' Same gated sort as ListView1, applied to ListView2. Column 0 is text and the other columns
    ''' are numbers.
    ''' </summary>
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请等待过滤结束后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView2.ListViewItemSorter = obj

        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column

        If obj.Sorting = Windows.Forms.SortOrder.Descending Then
            obj.Sorting = Windows.Forms.SortOrder.Ascending
        Else
            obj.Sorting = Windows.Forms.SortOrder.Descending
        End If
        ListView2.Sort()
    End Sub

    ''' <summary>
    ''' Same gated sort applied to ListView3. Column 0 is text and the other columns are numbers.
    ''' </summary>
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请等待过滤结束后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView3.ListViewItemSorter = obj

        Select Case e.Column
            Case 0
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select
        obj.Column = e.Column

        If obj.Sorting = Windows.Forms.SortOrder.Descending Then
            obj.Sorting = Windows.Forms.SortOrder.Ascending
        Else
            obj.Sorting = Windows.Forms.SortOrder.Descending
        End If
        ListView3.Sort()
    End Sub


    ''' <summary>
    ''' ListView4 differs from the other lists: columns 0 and 1 are both compared as text, and only
    ''' columns from 2 on are compared as numbers.
    ''' </summary>
    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请等待过滤结束后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView4.ListViewItemSorter = obj

        Select Case e.Column
            ' A click on column 1, for example, uses string comparison here, where any other list
            ' would compare that column as a number.
            Case 0, 1
                obj.Type = ListViewItemComparer.ComparedType.IsString
            Case Else
                obj.Type = ListViewItemComparer.ComparedType.IsNumeric
        End Select

        obj.Column = e.Column

        If obj.Sorting = Windows.Forms.SortOrder.Descending Then
            obj.Sorting = Windows.Forms.SortOrder.Ascending
        Else
            obj.Sorting = Windows.Forms.SortOrder.Descending
        End If
        ListView4.Sort()

    End Sub
    ''' <summary>
    ''' Stop button for the ListView3 tab. It ends the run and enables the tabs in the same order as
    ''' the other stop buttons.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        isexit = True
        '过滤完停止作业
        Timer1.Enabled = False
        isdo = False
        status1.Text = "已完成"
        TabControl1.Enabled = True
    End Sub

    ''' <summary>
    ''' Stop button for the ListView4 tab, with the same four-step shutdown.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        isexit = True
        '过滤完停止作业
        Timer1.Enabled = False
        isdo = False
        status1.Text = "已完成"
        TabControl1.Enabled = True
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        BaseFun.SelectAll(Button13, ListView4)
    End Sub
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        BaseFun.DelListDb(ListView4, "")
    End Sub
    ''' <summary>
    ''' Export menu for ListView3. Nothing happens while the status still shows the in-progress
    ''' text.
    ''' </summary>
    Private Sub Button7_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button7.MouseDown
        If status1.Text = "进行中..." Then
            Exit Sub
        End If

        lastlistview = "listview3"
        ContextMenuStrip3.Show(Button7, e.Location)
    End Sub

    ''' <summary>
    ''' Export menu for ListView4. The export handlers pass this list a different integer argument
    ''' from ListView1 to ListView3.
    ''' </summary>
    Private Sub Button11_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button11.MouseDown
        If status1.Text = "进行中..." Then
            Exit Sub
        End If

        lastlistview = "listview4"
        ContextMenuStrip3.Show(Button11, e.Location)
    End Sub

End Class

End Namespace
