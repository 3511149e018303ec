' Drives several tabs of the main form: a hot-keyword query that downloads one page and fills
' ListView20 row by row, the start of a batch keyword analysis in ListView19, refreshing and
' backing up the db.db file, check-all toggles, and export of list views to text files.
' Long-running work shares the isdoing flag and the status1 text. A button's caption decides
' whether a click starts work or asks it to stop, and running loops check isdoing after
' Application.DoEvents lets that second click run. Export takes two steps: a MouseDown handler
' stores the source list's name in lastexport and opens a context menu, and the menu handler then
' reads lastexport to pick what to write.
Option Explicit On
Imports System.Net 'for httpwebrequest/httpwebresponse/networkcredential/cookiecontainer
Imports System.Web
Imports System.IO
Imports KeyRank.BaseData
Imports KwsBase.BaseFun
Imports KwsBase.BaseKws

Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "百度指数"

    ''' <summary>
    ''' Starts or pauses the scrape of the page whose URL is in txthot. txthoti holds the index of
    ''' the next entry, so a paused run resumes at that entry on the next click. This only holds
    ''' while the same TreeView3 node stays selected; choosing another node clears both the list and
    ''' the index.
    ''' </summary>
    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        ' Any failing step is skipped and execution goes on with the next line. A row whose markup
        ' does not match can therefore leave a row in ListView20 with fewer columns.
        On Error Resume Next
        Dim myarr, arr2 As Object
        Dim tmppm, tmpkw, tmphot, arr3 As String
        Dim i, j As Integer
        Dim mysheng As New CSeo
        If txthot.Text = "" Then
            MsgBox("请选择一个关键词分类！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' lastindex lives across clicks, so the list is cleared only when the selected node
        ' changes, not on every resume.
        If TreeView3.SelectedNode.Index <> lastindex Then
            lastindex = TreeView3.SelectedNode.Index '上一次选中的节点序号
            ListView20.Items.Clear()
            txthoti.Text = ""
        End If
        ' Entries start at 1 because element 0 of the Split result is the text before the first
        ' key cell. For example, a page with three key cells splits into four elements and the
        ' loop runs i = 1 to 3.
        If txthoti.Text = "" Then
            j = 1
        Else
            ' The text is converted implicitly to Integer, which gives the entry where the earlier
            ' run stopped.
            j = txthoti.Text
        End If
        If Button50.Text = "开始查询" Then
            isdoing = True
            Button50.Text = "暂停查询"
            status1.Text = "进行中..."
            ' The whole page is fetched once, decoded as gb2312, and then split on each key cell's
            ' opening tag.
            tmphot = GetHttpPage(txthot.Text.Trim, "gb2312", 0)
            myarr = Split(tmphot, "<td class=""key"">")
            For i = j To UBound(myarr)
                ' The index is written before the pause check. A pause at entry i leaves i
                ' unprocessed, and the next run starts exactly there.
                txthoti.Text = i
                ' isdoing is cleared by the Else branch of this same handler, which can run during
                ' the DoEvents call at the end of each pass.
                If isdoing = False Then
                    Button50.Text = "开始查询"
                    Button50.Enabled = True
                    status1.Text = "已暂停"
                    Exit Sub
                End If
                tmpkw = GetMemo(myarr(i), ">", "<") '获取关键词
                ListView20.Items.Add(tmpkw)
                ' Takes the markup after the keyword cell and splits it on "<td". The number of
                ' pieces shows which of two row layouts the page uses.
                tmppm = GetMemo(myarr(i), "></a></td>", "<td><a")
                arr2 = Split(tmppm, "<td")
                ' UBound = 2 means three pieces: the text before the first cell and two cells,
                ' read as pieces 1 and 2. Any other count reads pieces 2 and 3.
                If UBound(arr2) = 2 Then
                    '关键词与指数在一个td里
                    arr3 = GetMemo(arr2(1), ">", "<")
                    tmppm = GetMemo(arr2(2), ">", "<")
                Else
                    '关键词与指数分开
                    arr3 = GetMemo(arr2(2), ">", "<")
                    tmppm = GetMemo(arr2(3), ">", "<")
                End If
                ListView20.Items(ListView20.Items.Count - 1).SubItems.Add(arr3)
                ' A value containing "%" is shown as "-" instead of being stored.
                If InStr(tmppm, "%") <> 0 Then
                    tmppm = "-"
                End If
                ListView20.Items(ListView20.Items.Count - 1).SubItems.Add(tmppm)
                ' When CheckBox19 is ticked, a fourth column is filled by querying each keyword
                ' through mysheng.GetBaidu, after DelayBaidu. An empty result is shown as "0".
                If CheckBox19.Checked = True Then
                    DelayBaidu()
                    tmppm = mysheng.GetBaidu(tmpkw, "")
                    If tmppm = "" Then tmppm = "0"
                    ListView20.Items(ListView20.Items.Count - 1).SubItems.Add(tmppm)
                End If
                If setting_autoscroll = "1" Then
                    Me.ListView20.TopItem = ListView20.Items(ListView20.Items.Count - 1)
                End If
                ' Keeps the form responsive and lets a second click on Button50 set isdoing to
                ' False before the next pass.
                Application.DoEvents()
            Next
            ' Normal completion resets the caption and status and clears txthoti, so the next run
            ' starts again at entry 1.
            Button50.Text = "开始查询"
            Button50.Enabled = True
            status1.Text = "就绪"
            TreeView3.Focus()
            txthoti.Text = ""
        Else
            ' Only the flag is cleared here. The loop restores the caption and re-enables the
            ' button at its next check, and the button stays disabled until then so no third click
            ' can arrive.
            isdoing = False
            Button50.Text = "正在停止"
            Button50.Enabled = False
        End If
    End Sub
#End Region

#Region "关键词分析"

    ''' <summary>
    ''' Toggles the batch analysis. Keywords in TextBox17 are separated by "#", and empty pieces
    ''' from doubled or trailing separators are dropped.
    ''' </summary>
    Private Sub Button46_Click() Handles Button46.Click
        On Error Resume Next
        '开始分析
        Dim i As Integer
        statuspg.Minimum = 0
        If TextBox17.Text = "" Then
            MsgBox("请输入要分析的关键词，多个用#分开", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Button46.Text = "开始分析" Then
            ' The list is rebuilt only when the trimmed text differs from oldkw(3). Re-running the
            ' same text keeps the existing rows and the progress bar value, and the maximum is
            ' reset to the row count either way. For example, "a##b#" gives two rows, a and b.
            If Trim(TextBox17.Text) <> oldkw(3) Then
                statuspg.Value = 0
                oldkw(3) = Trim(TextBox17.Text)
                ListView19.Items.Clear()
                txtkw.Text = ""
                Dim mystrsp As Object
                mystrsp = Split(oldkw(3), "#")
                For i = 0 To UBound(mystrsp)
                    If mystrsp(i) <> "" Then
                        '去除空白关键词
                        ListView19.Items.Add(mystrsp(i))
                    End If
                Next
            End If
            statuspg.Maximum = ListView19.Items.Count
            Button46.Text = "暂停分析"
            status1.Text = "进行中..."
            isdoing = True
            ' Duibi receives the untrimmed TextBox17 text, not oldkw(3).
            Call Duibi(TextBox17.Text)
        Else
            ' As in the other toggles, stopping only clears isdoing and disables the button until
            ' the running work notices.
            isdoing = False
            Button46.Text = "正在停止..."
            Button46.Enabled = False
        End If


    End Sub

#End Region

    ''' <summary>
    ''' Shows the help cursor while the pointer is over Button49.
    ''' </summary>
    Private Sub Button49_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button49.MouseMove
        Cursor.Current = Cursors.Help
    End Sub


#Region "数据库管理"

    ''' <summary>
    ''' Node 0 refreshes the database list and node 1 backs up db.db. All other nodes do nothing.
    ''' Clicks are ignored while status1 shows work in progress.
    ''' </summary>
    Private Sub TreeView4_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseClick
        Dim tmpstr As String
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停进行中的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Select Case e.Node.Index
            Case 0 '刷新
                TabControl4.SelectedIndex = 0
                ' From the tree, a refresh starts only when ListView22 is empty. Once rows exist,
                ' refreshing goes through Button64 instead.
                If ListView22.Items.Count = 0 Then
                    Button64.Text = "停止刷新"
                    Button63.Enabled = False
                    GroupBox19.Enabled = False
                    status1.Text = "进行中..."
                    isdoing = True
                    RefreshDb()
                End If

            Case 1 '备份数据库
                If MsgBox("是否真的要备份", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    SaveFileDialog1.Filter = "数据库文件 (*.db)|*.db"
                    SaveFileDialog1.FileName = ""
                    SaveFileDialog1.ShowDialog()
                    ' FileName was reset before the dialog opened, so an empty name here means the
                    ' dialog was cancelled.
                    If SaveFileDialog1.FileName = "" Then
                        MsgBox("请输入备份数据库文件名！", MsgBoxStyle.Information, "提示")
                        Exit Sub
                    End If
                    tmpstr = SaveFileDialog1.FileName
                    ' This is an exact string comparison against the startup folder path plus
                    ' "\db.db".
                    If tmpstr = Application.StartupPath & "\db.db" Then
                        MsgBox("不能覆盖当前正在使用的数据库文件！", MsgBoxStyle.Information, "提示")
                        Exit Sub
                    End If
                    ' File.Copy without the overwrite flag throws when the target exists, so an
                    ' existing target is deleted first.
                    If File.Exists(tmpstr) Then
                        File.Delete(tmpstr) '先删除文件
                    End If
                    File.Copy(Application.StartupPath & "\db.db", tmpstr)
                    MsgBox("备份成功！", MsgBoxStyle.Information, "提示")
                End If

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Keeps ListView22 250 px narrower and 120 px shorter than the tab, and places the button row
    ''' 30 px below the list's height. For example, a 500 px tab gives a 380 px list and buttons at
    ''' Top 410.
    ''' </summary>
    Private Sub TabPage13_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage13.Resize
        On Error Resume Next
        ListView22.Width = TabPage13.Width - 250
        ListView22.Height = TabPage13.Height - 120
        Button67.Top = ListView22.Height + 30
        Button68.Top = ListView22.Height + 30
        Button69.Top = ListView22.Height + 30
        Button72.Top = ListView22.Height + 30
        Button73.Top = ListView22.Height + 30
        Button74.Top = ListView22.Height + 30
    End Sub

    ''' <summary>
    ''' Old rows are cleared only when status1 reads "已完成" or "就绪"; in any other status they are
    ''' kept. The caption then decides whether the click starts a refresh or asks a running one to
    ''' stop.
    ''' </summary>
    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        If status1.Text = "已完成" Or status1.Text = "就绪" Then
            ListView22.Items.Clear()
        End If
        If Button64.Text = "刷新数据库" Then
            Button64.Text = "停止刷新"
            status1.Text = "进行中..."
            isdoing = True
            GroupBox19.Enabled = False
            Button63.Enabled = False
            RefreshDb()
        Else
            Button64.Text = "正在停止"
            isdoing = False
        End If
    End Sub
    ''' <summary>
    ''' Only shows the upgrade message.
    ''' </summary>
    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        MsgBox("免费版不支持此功能，请升级正式版！")
    End Sub

#End Region

#Region "全选功能"

    ''' <summary>
    ''' The caption records the current state: "全选" checks every row of ListView19 and flips the
    ''' caption, and any other caption unchecks all rows.
    ''' </summary>
    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        Dim i As Integer
        If Button48.Text = "全选" Then
            For i = 0 To ListView19.Items.Count - 1
                ListView19.Items(i).Checked = True
            Next
            Button48.Text = "全不选"
        Else
            For i = 0 To ListView19.Items.Count - 1
                ListView19.Items(i).Checked = False
            Next
            Button48.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Same check-all toggle as Button48, applied to ListView22.
    ''' </summary>
    Private Sub Button68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button68.Click
        Dim i As Integer
        If Button68.Text = "全选" Then
            For i = 0 To ListView22.Items.Count - 1
                ListView22.Items(i).Checked = True
            Next
            Button68.Text = "全不选"
        Else
            For i = 0 To ListView22.Items.Count - 1
                ListView22.Items(i).Checked = False
            Next
            Button68.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Same check-all toggle, applied to ListView20.
    ''' </summary>
    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        Dim i As Integer
        If Button60.Text = "全选" Then
            For i = 0 To ListView20.Items.Count - 1
                ListView20.Items(i).Checked = True
            Next
            Button60.Text = "全不选"
        Else
            For i = 0 To ListView20.Items.Count - 1
                ListView20.Items(i).Checked = False
            Next
            Button60.Text = "全选"
        End If
    End Sub

#End Region

#Region "排序功能"
    ''' <summary>
    ''' Clicking a column header only shows a message. No sorting is done.
    ''' </summary>
    Private Sub ListView1_ColumnClick1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        MsgBox("免费版不支持点击表头排序功能！", MsgBoxStyle.Information, "提示")
    End Sub
#End Region

#Region "导出功能"

    ''' <summary>
    ''' lastlistview is set on any mouse button, but the menu opens only on a right click, when no
    ''' work is running and the list has rows.
    ''' </summary>
    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        If status1.Text = "进行中..." Then
            Exit Sub
        End If
        lastlistview = "listview1"
        If ListView1.Items.Count > 0 Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Me.ContextMenuStrip2.Show(ListView1, e.Location)
            End If
        End If
    End Sub


    ''' <summary>
    ''' This flag is read by mnu_exportTxt_Click to choose between exporting only checked rows or
    ''' the whole list.
    ''' </summary>
    Private Sub mnu_exportSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exportSel.Click
        mnu_exportSel.Checked = Not mnu_exportSel.Checked
    End Sub

    ''' <summary>
    ''' Keeps the menu item, BaseSetting.CheckBox4 and setting_autosave ("1" or "0") in step, then
    ''' calls SetRegAutoSave.
    ''' </summary>
    Private Sub mnu_autosave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_autosave.Click
        mnu_autosave.Checked = Not mnu_autosave.Checked
        BaseSetting.CheckBox4.Checked = mnu_autosave.Checked
        If mnu_autosave.Checked = True Then
            setting_autosave = "1"
        Else
            setting_autosave = "0"
        End If
        SetRegAutoSave()
    End Sub

    ''' <summary>
    ''' Each export button stores its list's name in lastexport and opens ContextMenuStrip3 at the
    ''' click point. mnu_exportKey is shown for listview19, listview20 and listview22 and hidden for
    ''' listview14 and listview21.
    ''' </summary>
    Private Sub Button33_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button33.MouseDown
        mnu_exportKey.Visible = False
        lastexport = "listview14"
        Me.ContextMenuStrip3.Show(Button33, e.Location)
    End Sub

    Private Sub Button49_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button49.MouseDown
        mnu_exportKey.Visible = True
        lastexport = "listview19"
        Me.ContextMenuStrip3.Show(Button49, e.Location)
    End Sub

    Private Sub Button57_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button57.MouseDown
        mnu_exportKey.Visible = False
        lastexport = "listview21"
        Me.ContextMenuStrip3.Show(Button57, e.Location)
    End Sub

    Private Sub Button61_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button61.MouseDown
        mnu_exportKey.Visible = True
        lastexport = "listview20"
        Me.ContextMenuStrip3.Show(Button61, e.Location)
    End Sub


    Private Sub Button69_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button69.MouseDown
        mnu_exportKey.Visible = True
        lastexport = "listview22"
        Me.ContextMenuStrip3.Show(Button69, e.Location)
    End Sub

    ''' <summary>
    ''' These four buttons store their list's name and open ContextMenuStrip4 instead, leaving
    ''' mnu_exportKey as it is.
    ''' </summary>
    Private Sub Button51_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button51.MouseDown
        lastexport = "listview9"
        Me.ContextMenuStrip4.Show(Button51, e.Location)
    End Sub

    Private Sub Button52_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button52.MouseDown
        lastexport = "listview10"
        Me.ContextMenuStrip4.Show(Button52, e.Location)
    End Sub

    Private Sub Button53_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button53.MouseDown
        lastexport = "listview11"
        Me.ContextMenuStrip4.Show(Button53, e.Location)
    End Sub

    Private Sub Button54_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button54.MouseDown
        lastexport = "listview12"
        Me.ContextMenuStrip4.Show(Button54, e.Location)
    End Sub

    ''' <summary>
    ''' Only toggles the check mark on the item.
    ''' </summary>
    Private Sub mnu_exportKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exportKey.Click
        mnu_exportKey.Checked = Not mnu_exportKey.Checked
    End Sub

#Region "普通导出"
    Private Sub mnu_exportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exportExcel.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub
    Private Sub mnu_exportHtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exportHtm.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Writes the list named by lastexport to a chosen .txt file through ListviewToHtml. When only
    ''' checked rows are wanted, they are first copied into a staging list (1→24, 8→26, 14→27,
    ''' 21→28, 19→29, 20→30, 22→31), and that staging list is written instead.
    ''' </summary>
    Private Sub mnu_exportTxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exportTxt.Click
        On Error Resume Next
        Dim savef As String
        Dim i, j As Integer
        Dim ischecked, isusetemp As Boolean
        ischecked = False
        isusetemp = True
        ' Each case clears its staging list, then copies the text and columns 1 to Columns.Count-1
        ' of every checked row. A row with fewer subitems than columns raises an error that is
        ' skipped, so its copy is shorter.
        If mnu_exportSel.Checked = True Then
            '使用只导出选中项
            Select Case lastexport
                Case "listview1"
                    ListView24.Items.Clear()
                    For i = 0 To ListView1.Items.Count - 1
                        If ListView1.Items(i).Checked = True Then
                            ListView24.Items.Add(ListView1.Items(i).Text)
                            For j = 1 To ListView1.Columns.Count - 1
                                ListView24.Items(ListView24.Items.Count - 1).SubItems.Add(ListView1.Items(i).SubItems(j).Text)
                            Next
                            ischecked = True
                        End If
                    Next

                Case "listview8"
                    ListView26.Items.Clear()
                    For i = 0 To ListView8.Items.Count - 1
                        If ListView8.Items(i).Checked = True Then
                            ListView26.Items.Add(ListView8.Items(i).Text)
                            For j = 1 To ListView8.Columns.Count - 1
                                ListView26.Items(ListView26.Items.Count - 1).SubItems.Add(ListView8.Items(i).SubItems(j).Text)
                            Next
                            ischecked = True
                        End If
                    Next

                Case "listview14"
                    ListView27.Items.Clear()
                    For i = 0 To ListView14.Items.Count - 1
                        If ListView14.Items(i).Checked = True Then
                            ListView27.Items.Add(ListView14.Items(i).Text)
                            For j = 1 To ListView14.Columns.Count - 1
                                ListView27.Items(ListView27.Items.Count - 1).SubItems.Add(ListView14.Items(i).SubItems(j).Text)
                            Next
                            ischecked = True
                        End If
                    Next
                Case "listview21"
                    ListView28.Items.Clear()
                    For i = 0 To ListView21.Items.Count - 1
                        If ListView21.Items(i).Checked = True Then
                            ListView28.Items.Add(ListView21.Items(i).Text)
                            For j = 1 To ListView21.Columns.Count - 1
                                ListView28.Items(ListView28.Items.Count - 1).SubItems.Add(ListView21.Items(i).SubItems(j).Text)
                            Next
                            ischecked = True
                        End If
                    Next
                Case "listview19"
                    ListView29.Items.Clear()
                    For i = 0 To ListView19.Items.Count - 1
                        If ListView19.Items(i).Checked = True Then
                            ListView29.Items.Add(ListView19.Items(i).Text)
                            For j = 1 To ListView19.Columns.Count - 1
                                ListView29.Items(ListView29.Items.Count - 1).SubItems.Add(ListView19.Items(i).SubItems(j).Text)
                            Next
                            ischecked = True
                        End If
                    Next
                Case "listview20"
                    ListView30.Items.Clear()
                    For i = 0 To ListView20.Items.Count - 1
                        If ListView20.Items(i).Checked = True Then
                            ListView30.Items.Add(ListView20.Items(i).Text)
                            For j = 1 To ListView20.Columns.Count - 1
                                ListView30.Items(ListView30.Items.Count - 1).SubItems.Add(ListView20.Items(i).SubItems(j).Text)
                            Next
                            ischecked = True
                        End If
                    Next
                Case "listview22"
                    ListView31.Items.Clear()
                    For i = 0 To ListView22.Items.Count - 1
                        If ListView22.Items(i).Checked = True Then
                            ListView31.Items.Add(ListView22.Items(i).Text)
                            For j = 1 To ListView22.Columns.Count - 1
                                ListView31.Items(ListView31.Items.Count - 1).SubItems.Add(ListView22.Items(i).SubItems(j).Text)
                            Next
                            ischecked = True
                        End If
                    Next
            End Select
            ' ischecked stays False both when no row is checked and when lastexport matches none
            ' of the cases. Either way the user is told to check a row, and nothing is written.
            If ischecked = False Then
                MsgBox("请至少选中一项,再导出！", MsgBoxStyle.Information, "提示")
                Exit Sub '没有选中项
            End If
        End If
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        ' FileName was cleared before the dialog opened, so an empty name means the dialog was
        ' cancelled.
        If SaveFileDialog1.FileName = "" Then Exit Sub
        savef = SaveFileDialog1.FileName
        ' Stops quietly if BaseFun.CanWriteFile rejects the chosen path.
        If Not BaseFun.CanWriteFile(savef) Then Exit Sub
        ' Each source list passes its own fixed integer argument (for example 5 for listview1 and
        ' 10 for listview22), and its staging copy uses the same value. A new source needs a case
        ' here and one in the copy block above.
        Select Case lastexport
            '导出关键词
            Case "listview1"
                If mnu_exportSel.Checked = True Then
                    ListviewToHtml(ListView24, savef, True, 5, status2)
                Else
                    ListviewToHtml(ListView1, savef, True, 5, status2)
                End If

            Case "listview8"
                If mnu_exportSel.Checked = True Then
                    ListviewToHtml(ListView26, savef, True, 12, status2)
                Else
                    ListviewToHtml(ListView8, savef, True, 12, status2) '行业关键词管理
                End If

            Case "listview14"
                If mnu_exportSel.Checked = True Then
                    ListviewToHtml(ListView27, savef, True, 6, status2)
                Else
                    ListviewToHtml(ListView14, savef, True, 6, status2) '行业关键词管理
                End If
            Case "listview21"
                If mnu_exportSel.Checked = True Then
                    ListviewToHtml(ListView28, savef, True, 9, status2)
                Else
                    ListviewToHtml(ListView21, savef, True, 9, status2) '行业关键词管理
                End If
            Case "listview19"
                If mnu_exportSel.Checked = True Then
                    ListviewToHtml(ListView29, savef, True, 8, status2)
                Else
                    ListviewToHtml(ListView19, savef, True, 8, status2) '批量关键词分析
                End If
            Case "listview20"
                If mnu_exportSel.Checked = True Then
                    ListviewToHtml(ListView30, savef, True, 7, status2)
                Else
                    ListviewToHtml(ListView20, savef, True, 7, status2) '热门关键词挖掘
                End If
            Case "listview22"
                If mnu_exportSel.Checked = True Then
                    ListviewToHtml(ListView31, savef, True, 10, status2)
                Else
                    ListviewToHtml(ListView22, savef, True, 10, status2) '数据库管理
                End If
        End Select
        ' Choosing OK opens the file in Notepad. The path is wrapped in quotes so paths containing
        ' spaces stay a single argument.
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            Shell("notepad """ & savef & """", AppWinStyle.NormalFocus)
        End If
    End Sub

#End Region

#Region "含排名导出"
    ''' <summary>
    ''' Both export options in this group only show the upgrade message.
    ''' </summary>
    Private Sub mnu_ExportExcel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExportExcel1.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub
    Private Sub mnu_ExportHtm1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExportHtm1.Click
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub
#End Region
#End Region

End Class
End Namespace
