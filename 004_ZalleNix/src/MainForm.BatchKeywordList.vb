' Handles the main form's navigation between its keyword-mining modes, keeps panels and lists
' sized to their tabs, and manages a batch keyword list held both in ListViews and in the kwlist
' table reached through the shared OleDb connection myConn. Most handlers first compare status1's
' text with the in-progress string and refuse to act while it matches, so that label serves as the
' form's busy flag. Batch keywords are loaded from kwlist into ListView6 on first visit, imported
' from a text file into ListView3 and kwlist, exported back to text, and deleted from both the
' list and the table. Progress is kept as "done/total" text in status4 and copied into statuspg.
' showjzd turns the rows of ListView14 into counts, ratios and a difficulty score and shows them
' on KwsReport.
Imports ADODB
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.ListView
Imports System.Collections.Generic
Imports System.Web
Imports System.ComponentModel
Imports PH.KWS
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Configuration
Imports System.Management
Imports Scripting

Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tab page and help text are chosen from the clicked node's index; with On Error Resume
    ''' Next, any failing line (for example a status4 text without a slash) is skipped and execution
    ''' goes on with the next one.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停进行中的操作！", MsgBoxStyle.Information, "提示")
        Else
            ' Node 0 opens tab 2, nodes 1 and 3 open tab 0, node 4 opens tab 4 and node 2 changes
            ' no tab; nodes 2 and 4 only show their text and a message box.
            Select Case e.Node.Index
                Case 0
                    TabControl2.SelectedIndex = 2
                    Label63.Text = "多线程挖掘-功能介绍"
                    txthelp0.Text = "多线程挖掘关键词，在常规挖掘的基础上速度提升1-10倍（根据线程数量）。免费版可无限挖掘长尾词，但不支持同时查询搜索量和收录量，不支持数据导出。"
                    ' Clearing the highlight of nodes 1 and 2 puts them back to white on black
                    ' when node 0 is chosen.
                    TreeView1.Nodes(1).BackColor = Color.White
                    TreeView1.Nodes(2).BackColor = Color.White
                    TreeView1.Nodes(1).ForeColor = Color.Black
                    TreeView1.Nodes(2).ForeColor = Color.Black
                Case 1
                    TabControl2.SelectedIndex = 0
                    Label63.Text = "批量挖掘-功能介绍"
                    txthelp0.Text = "您可以批量输入多个关键词，软件将根据您的设置，依次批量查询这些词的所有长尾关键词，每个词查完后，可以自动保存查询结果，所有词查完后，可以设定自动关机。"
                    ' The format list is rebuilt on every visit, so repeated clicks do not add
                    ' duplicate entries, and Txt at index 0 is reselected.
                    ComboBox6.Items.Clear()
                    ComboBox6.Items.Add("Txt")
                    ComboBox6.Items.Add("Html")
                    ComboBox6.Items.Add("Excel")
                    ComboBox6.SelectedIndex = 0
                    TextBox6.Text = Application.StartupPath
                    ' kwlist is read only while ListView6 is empty, so later visits keep the
                    ' user's checks. Each row's second column becomes the item text, with one
                    ' blank subitem, checked by default. DoEvents keeps the window responsive but
                    ' lets other handlers run during the load.
                    If ListView6.Items.Count = 0 Then
                        Dim strSql As String
                        Dim Cmd As OleDbCommand
                        Dim dr As OleDbDataReader
                        strSql = "select * from kwlist"
                        If myConn.State = ConnectionState.Closed Then myConn.Open()
                        Cmd = New OleDbCommand(strSql, myConn)
                        dr = Cmd.ExecuteReader
                        ListView6.Items.Clear()
                        While dr.Read
                            ListView6.Items.Add(dr(1))
                            ListView6.Items(ListView6.Items.Count - 1).SubItems.Add("")
                            ListView6.Items(ListView6.Items.Count - 1).Checked = True
                            status1.Text = "正在加载关键词列表"
                            Application.DoEvents()
                        End While
                        dr.Close()
                        Cmd.Dispose()
                        ' The connection is closed after loading; the other handlers reopen it
                        ' only when they find it closed.
                        myConn.Close()
                    End If
                    status1.Text = "就绪"

                Case 2
                    Label63.Text = "云挖掘-功能介绍"
                    txthelp0.Text = "提供访问多达2千万关键词数据的关键词云服务器接口，速度提升10-100倍。(2.71版改进了挖掘的机制，调整了云服务器，采用了服务器集群构架。解决了老版本经常提示连接云服务器失败，和挖掘过程中非热门关键词很卡的Bug。新版速度更快，更稳定，任何关键词都适用。)"
                    MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
                Case 3
                    ' The three status labels are restored from the first three elements of aa
                    ' before the normal-mining tab is shown.
                    status2.Text = aa(0)
                    status3.Text = aa(1)
                    status4.Text = aa(2)
                    TabControl2.SelectedIndex = 0
                    Label63.Text = "常规挖掘-功能介绍"
                    txthelp0.Text = "您输入一个关键词，软件将根据您的设置查询出该词的所有长尾关键词（相关关键词），查询过程中，你可以任意暂停重启，并对查询结果进行过滤、导出等操作。免费版只支持挖掘深度为一级的长尾词！"
                Case 4
                    TabControl2.SelectedIndex = 4
                    Label63.Text = "云挖掘-功能介绍"
                    txthelp0.Text = "提供访问多达2千万关键词数据的关键词云服务器接口，速度提升10-100倍。(2.71版改进了挖掘的机制，调整了云服务器，采用了服务器集群构架。解决了老版本经常提示连接云服务器失败，和挖掘过程中非热门关键词很卡的Bug。新版速度更快，更稳定，任何关键词都适用。)"
                    MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            End Select

            ' status4 holds "done/total"; "3/10" gives Maximum 10 and then Value 3. Setting
            ' Maximum first makes room for the new value before it is assigned.
            If status4.Text <> "" Then
                statuspg.Maximum = status4.Text.Split("/")(1)
                statuspg.Value = status4.Text.Split("/")(0)
            Else
                statuspg.Value = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each double-click flips Panel1 between shown and hidden.
    ''' </summary>
    Private Sub Splitter1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Splitter1.DoubleClick
        If Panel1.Visible = False Then
            Panel1.Visible = True
        Else
            Panel1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon switches between Minimized and Maximized only; a window in the
    ''' Normal state is minimized.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        If WindowState = FormWindowState.Minimized Then
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Minimized
        End If
    End Sub

    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' Panel2 is kept 10 pixels narrower than Panel1.
        Panel2.Width = Panel1.Width - 10
    End Sub

    ''' <summary>
    ''' ListView1 keeps 335 px free on the right and 120 px below, and the button row sits 30 px
    ''' under its bottom; a 1000×600 page gives a 665×480 list, buttons at Top 510 and the label at
    ''' 516.
    ''' </summary>
    Private Sub TabPage3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage3.Resize
        On Error Resume Next
        ListView1.Width = TabPage3.Width - 335
        ListView1.Height = TabPage3.Height - 120
        Button2.Top = ListView1.Height + 30
        Button4.Top = ListView1.Height + 30
        Button101.Top = ListView1.Height + 30
        Button91.Top = ListView1.Height + 30
        Label61.Top = ListView1.Height + 36
    End Sub

    ''' <summary>
    ''' Removes opening and closing tags whose name begins with "a" and keeps their inner text, so
    ''' "&lt;a href=x&gt;word&lt;/a&gt;" becomes "word"; a tag such as "&lt;abbr&gt;" matches as
    ''' well.
    ''' </summary>
    Private Function clear(ByVal ss As String) As String
        Dim reg As New Regex("</?a[^>]*>")
        Return reg.Replace(ss, "")
    End Function

    ''' <summary>
    ''' Toolbar buttons 1–3 select top-level tabs 1–3, but only while no operation is running.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 2
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 3
    End Sub

    Private Sub GroupBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Click

    End Sub

    Private Sub GroupBox2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox2.MouseMove
        ' Shows a hand cursor while the mouse is over the group box.
        Cursor.Current = Cursors.Hand
    End Sub


    ''' <summary>
    ''' Hides the toolbar; the system-settings menu item below makes it visible again.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStrip1.Visible = False
    End Sub


    Private Sub 系统设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 系统设置ToolStripMenuItem.Click
        ToolStrip1.Visible = True

    End Sub

    ''' <summary>
    ''' Sorting uses the shared comparer obj: column 0 gets Type 0 and every other column Type 2.
    ''' Each click flips Sorting between Ascending and None. listviewsort(0) then records that
    ''' ListView1 has been sorted.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请暂停后再进行排序！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView1.ListViewItemSorter = obj

        Select Case e.Column
            Case 0
                obj.Type = 0
            Case Else
                obj.Type = 2
        End Select

        obj.Column = e.Column

        If obj.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            obj.Sorting = System.Windows.Forms.SortOrder.None
        Else
            obj.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If

        ListView1.Sort()
        listviewsort(0) = True

    End Sub

    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow

    End Sub

    ''' <summary>
    ''' Button14's caption decides the direction. ListView6 is updated at the same index as
    ''' ListView1, so both lists are expected to hold the same rows in the same order.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Button14.Text = "全选" Then
            Dim i As Integer
            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = True
                ListView6.Items(i).Checked = True
            Next
            Button14.Text = "全不选"
        Else
            Dim i As Integer
            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = False
                ListView6.Items(i).Checked = False
            Next
            Button14.Text = "全选"
        End If

    End Sub

    ''' <summary>
    ''' Deletes checked rows from ListView1 and ListView6 one at a time. After each removal the scan
    ''' starts over from WhileLoop, because removing a row shifts later indexes. The loop ends when
    ''' a full pass finds nothing checked.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim m As Integer
        Dim h As Boolean
        On Error Resume Next
WhileLoop:
        m = 0
        For m = 0 To ListView1.Items.Count - 1
            If ListView1.Items(m).Checked Then
                h = True
                Exit For
            End If
        Next
        If h Then
            Dim i As Integer
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    ' The done count in status4 is adjusted so it still points at the same
                    ' keyword. With "5/10", deleting the fifth row (i = 4) gives "4/10" and
                    ' colours the new fourth row red. Deleting row i = 2 also gives "4/10".
                    ' Deleting a row after the fifth leaves the count alone.
                    If i + 1 = CInt(status4.Text.Split("/")(0)) Then
                        status4.Text = CInt(status4.Text.Split("/")(0)) - 1 & "/" & status4.Text.Split("/")(1)
                        ListView1.Items(CInt(status4.Text.Split("/")(0)) - 1).ForeColor = Color.Red
                    ElseIf i + 1 < CInt(status4.Text.Split("/")(0)) Then
                        status4.Text = CInt(status4.Text.Split("/")(0)) - 1 & "/" & status4.Text.Split("/")(1)
                    End If
                    ListView1.Items.Remove(ListView1.Items(i))
                    ListView6.Items.Remove(ListView6.Items(i))

                    ' After each removal the total in status4 and the bar's Maximum are reset to
                    ' the new row count; "4/10" becomes "4/9".
                    statuspg.Value = status4.Text.Split("/")(0)
                    statuspg.Maximum = ListView1.Items.Count
                    status4.Text = status4.Text.Split("/")(0) & "/" & ListView1.Items.Count
                    GoTo WhileLoop
                End If
            Next

        Else
            MsgBox("请选择你要删除的关键词", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    ''' <summary>
    ''' At least one of the five filter text boxes must be filled in. All rows are then unchecked
    ''' and FrmFilter opens modally with its lists cleared and Timer1 running, so the filtering
    ''' itself runs inside that dialog.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TextBox3.Text = "" And TextBox4.Text = "" And TextBox5.Text = "" And TextBox6.Text = "" And TextBox7.Text = "" Then
            MsgBox("请至少输入一个过滤条件！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = False
        Next
        FrmFilter.TabControl1.SelectedIndex = 0
        FrmFilter.Timer1.Enabled = True
        FrmFilter.ListView1.Items.Clear()
        FrmFilter.ListView11.Items.Clear()
        FrmFilter.ShowDialog()
    End Sub

    ''' <summary>
    ''' Both lists share one size, 335 px narrower and 90 px shorter than the page, so either can
    ''' fill the same area.
    ''' </summary>
    Private Sub TabPage4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage4.Resize
        On Error Resume Next
        ListView4.Width = TabPage4.Width - 335
        ListView4.Height = TabPage4.Height - 90
        ListView5.Width = TabPage4.Width - 335
        ListView5.Height = TabPage4.Height - 90
        Button95.Top = ListView4.Height + 30
        Button94.Top = ListView4.Height + 30
        Button96.Top = ListView4.Height + 30
    End Sub


    ''' <summary>
    ''' KwsList is given "1" in TextBox2 before it opens modally.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        KwsList.TextBox2.Text = "1"
        KwsList.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each line is lowercased and trimmed. A line is added to ListView3 and inserted into kwlist
    ''' with setting 1 only if CheckInListview does not already find it in ListView3.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error Resume Next
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName = "" Then
            MsgBox("请输入文件名", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim filePath As String = OpenFileDialog1.FileName
        ' A chosen path containing no dot ends the import without any message.
        If filePath.IndexOf(".") < 0 Then Exit Sub

        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim Cmd As Data.OleDb.OleDbCommand
        Cmd = New OleDbCommand
        Cmd.Connection = myConn

        Dim myFSO As New FileSystemObject
        Dim myTS As TextStream
        myTS = myFSO.OpenTextFile(filePath, IOMode.ForReading, False)
        Dim line As String '读取一行数据
        Dim sqlstr As String
        Do While Not myTS.AtEndOfStream
            line = myTS.ReadLine.ToLower.Trim    '将读到的数据赋值到line变量中
            If CheckInListview(line, ListView3) = False Then
                ListView3.Items.Add(line)
                ' The limit is checked after the add: the eleventh new keyword stays in ListView3,
                ' its insert is skipped, and the file and connection are closed before returning.
                If ListView3.Items.Count > 10 Then
                    MsgBox("免费版最多批量查询10个关键词的长尾词，请升级正式版！", MsgBoxStyle.Information, "提示")
                    myTS.Close()
                    Cmd.Dispose()
                    myConn.Close()
                    Exit Sub
                End If
                ' The keyword is passed as a positional OleDb parameter; the "@kws" name does not
                ' matter, only its order.
                sqlstr = "insert into kwlist (kws,setting) values (?,1)"
                Cmd.CommandText = sqlstr
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@kws", line)
                Cmd.ExecuteNonQuery()
            End If
            Application.DoEvents()
        Loop
        myTS.Close()

        Cmd.Dispose()
        myConn.Close()
        Cmd = Nothing

        MsgBox("导入完成！", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Writes the text of each non-blank ListView3 row as one line, replacing any existing file.
    ''' Notepad then opens it if the user confirms; the path is quoted so spaces in it survive.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        On Error Resume Next
        If ListView3.Items.Count = 0 Then
            MsgBox("没有数据需要导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        If SaveFileDialog1.FileName = "" Then
            MsgBox("请输入文件名", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim filePath As String = SaveFileDialog1.FileName
        Dim myFSO As New FileSystemObject
        Dim myTS As TextStream
        Dim count As Integer
        myTS = myFSO.CreateTextFile(filePath, True)
        For count = 0 To ListView3.Items.Count - 1
            If ListView3.Items(count).Text <> "" Then
                myTS.WriteLine(ListView3.Items(count).Text)
            End If
        Next
        myTS.Close()
        If MsgBox("导出完成，是否打开文件?", MsgBoxStyle.OkCancel, "提示") = MsgBoxResult.Ok Then
            Shell("notepad """ & filePath & """", AppWinStyle.NormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the folder dialog leaves TextBox9 unchanged.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        FolderBrowserDialog1.Description = "请选择保存路径"
        FolderBrowserDialog1.ShowNewFolderButton = True
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBox9.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Button8's caption both shows and stores which way the next click will go.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If Button8.Text = "全选" Then
            Dim i As Integer
            For i = 0 To ListView3.Items.Count - 1
                ListView3.Items(i).Checked = True
            Next
            Button8.Text = "全不选"
        Else
            Dim i As Integer
            For i = 0 To ListView3.Items.Count - 1
                ListView3.Items(i).Checked = False
            Next
            Button8.Text = "全选"
        End If
    End Sub

    ''' <summary>
    ''' Each checked ListView3 row is deleted from kwlist by its trimmed text, which removes every
    ''' table row holding that keyword, and then from the list. The scan restarts after each removal
    ''' because indexes shift. The connection is closed once nothing checked remains.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Dim m As Integer
        Dim h As Boolean
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim Cmd As Data.OleDb.OleDbCommand
        Cmd = New OleDbCommand
        Cmd.Connection = myConn
        Dim sqlstr As String
WhileLoop:
        m = 0
        For m = 0 To ListView3.Items.Count - 1
            If ListView3.Items(m).Checked Then
                h = True
                Exit For
            End If
        Next
        If h Then
            Dim i As Integer
            For i = 0 To ListView3.Items.Count - 1
                If ListView3.Items(i).Checked Then
                    ' "delete * from" is Access/Jet SQL syntax.
                    sqlstr = "delete * from kwlist where kws = ?"
                    Cmd.CommandText = sqlstr
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@kws", Trim(ListView3.Items(i).Text))
                    Cmd.ExecuteNonQuery()
                    ListView3.Items.Remove(ListView3.Items(i))
                    GoTo WhileLoop
                End If
            Next

        Else
            MsgBox("请选择你要删除的关键词", MsgBoxStyle.Information, "提示")
        End If
        Cmd.Dispose()
        myConn.Close()
        Cmd = Nothing
    End Sub

    Public Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub TabPage6_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
    End Sub


    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' ListView8 is kept 50 px narrower than its tab.
    ''' </summary>
    Private Sub TabPage7_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage7.Resize
        ListView8.Width = TabPage7.Width - 50

    End Sub

    ''' <summary>
    ''' ListView14 keeps 260 px free on the right and 140 px below; its buttons sit 45 px under its
    ''' bottom.
    ''' </summary>
    Private Sub TabPage8_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage8.Resize
        On Error Resume Next
        ListView14.Width = TabPage8.Width - 260
        ListView14.Height = TabPage8.Height - 140
        Button31.Top = ListView14.Height + 45
        Button32.Top = ListView14.Height + 45
        Button33.Top = ListView14.Height + 45
        Button58.Top = ListView14.Height + 45
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click

        showjzd()
    End Sub

    Private Sub showjzd()
        On Error Resume Next
        Dim i As Integer
        Dim cgshu, adshu, dmshu, kzshu As Long
        Dim bl1, bl2, bl3, bl4 As Double
        Dim jzd As String
        Dim maxadshu, maxkz As Long

        For i = 0 To ListView14.Items.Count - 1
            If ListView14.Items(i).ImageKey = "guang" Then
                maxadshu = maxadshu + 1
            ElseIf ListView14.Items(i).ImageKey = "long" Then
                adshu = adshu + 1
            Else
                cgshu = cgshu + 1
                If ListView14.Items(i).SubItems(2).Text <> "" Then
                    If ListView14.Items(i).SubItems(1).Text <> "" Then
                        ' DateDiff with "d" counts calendar days from the column 1 date to today.
                        If DateDiff("d", ListView14.Items(i).SubItems(1).Text, Date.Today) <= 3 Then
                            kzshu = kzshu + 1
                        End If
                    End If
                End If
                If ListView14.Items(i).SubItems(2).Text <> "" AndAlso CInt(ListView14.Items(i).SubItems(2).Text) >= 4 Then
                    maxkz = maxkz + 1
                End If
                If InStr(Replace(ListView14.Items(i).Text, "http://", ""), "/") = 0 Then
                    dmshu = dmshu + 1
                End If
            End If
        Next
        KwsReport.lblnum.Text = ListView14.Items.Count
        KwsReport.lblad.Text = maxadshu
        KwsReport.lblld.Text = adshu
        ' The ordinary count is derived as total minus the two special kinds, which equals cgshu.
        KwsReport.lblcg.Text = ListView14.Items.Count - maxadshu - adshu
        KwsReport.lblpr.Text = maxkz
        KwsReport.lblkz.Text = kzshu
        KwsReport.lbldm.Text = dmshu


        ' With no ordinary rows the score is fixed at 4, the hardest band. An empty ListView14
        ' also lands here, which avoids dividing by zero.
        If ListView14.Items.Count - maxadshu - adshu = 0 Then
            jzd = 4
            KwsReport.lbljzd.Text = jzd
            KwsReport.lblkey.Text = "本关键词要进入百度前" & ComboBox2.Text & "页"
            KwsReport.lblnandu.Text = "几乎不可能"
        Else
            ' The score is the sum of four ratios; a "long" row weighs twice a "guang" row. For 10
            ' rows with 1 guang, 1 long and 8 ordinary rows (4 maxkz, 2 kzshu, 2 dmshu): 0.3 + 0.5
            ' + 0.25 + 0.25 = 1.3.
            bl1 = (maxadshu + adshu * 2) / ListView14.Items.Count
            bl2 = maxkz / (ListView14.Items.Count - maxadshu - adshu)
            bl3 = kzshu / (ListView14.Items.Count - maxadshu - adshu)
            bl4 = dmshu / (ListView14.Items.Count - maxadshu - adshu)
            jzd = bl1 + bl2 + bl3 + bl4
            ' The score is cut to two decimals through its string form, not rounded: 1.3456
            ' becomes "1.34".
            If InStr(jzd, ".") <> 0 Then
                jzd = Split(jzd, ".")(0) & "." & Microsoft.VisualBasic.Left(Split(jzd, ".")(1), 2)
            End If
            KwsReport.lbljzd.Text = jzd
            KwsReport.lblkey.Text = "本关键词要进入百度前" & ComboBox2.Text & "页"
            ' jzd is a string, so these comparisons convert it to a number. The bands are 2 and
            ' above, 1.2 and above, 0.6 and above, and below 0.6; the 1.3 example falls in the
            ' second band.
            If jzd >= 2 Then
                KwsReport.lblnandu.Text = "非常难"
            ElseIf jzd >= 1.2 Then
                KwsReport.lblnandu.Text = "比较难"
            ElseIf jzd >= 0.6 Then
                KwsReport.lblnandu.Text = "比较容易"
            Else
                KwsReport.lblnandu.Text = "非常容易"
            End If
        End If

        KwsReport.ShowDialog()
    End Sub

    ''' <summary>
    ''' The left group box loses 450 px of the page height and the right one fills the page less 90
    ''' px high and 470 px wide. The lists inside follow their boxes, and the buttons stay 52 px
    ''' under ListView21.
    ''' </summary>
    Private Sub TabPage9_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage9.Resize
        On Error Resume Next
        GroupBox15.Height = TabPage9.Height - 450
        ListView18.Height = GroupBox15.Height - 30
        GroupBox17.Height = TabPage9.Height - 90
        GroupBox17.Width = TabPage9.Width - 470
        ListView21.Height = GroupBox17.Height - 85
        ListView21.Width = GroupBox17.Width - 16
        Button55.Top = ListView21.Height + 52
        Button56.Top = ListView21.Height + 52
        Button57.Top = ListView21.Height + 52
    End Sub

End Class
End Namespace
