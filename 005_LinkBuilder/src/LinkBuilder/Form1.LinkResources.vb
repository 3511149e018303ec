' Event handlers on the main form for link-exchange data: deleting site categories from a tree,
' importing and exporting links and websites as text files, and browsing a link-resource
' catalogue. Each import reads a text file of "url|title" lines, skips rows the database already
' holds (db_check), inserts new ones (db_do) and appends them to the visible ListView. The current
' site comes from GroupBox35's caption, and the placeholder "网站" there means no site is chosen.
' ListView6 is kept to one checked category, which Button19 maps to a cid when reading rows from
' SQL Server into ListView7. Resize handlers keep lists and their button rows fitted to their tab
' pages.
Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the category Button19 last fetched; only Button19 assigns it.
    ''' </summary>
    Dim lasttype As Integer

    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents ListView6 As System.Windows.Forms.ListView
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents ListView7 As System.Windows.Forms.ListView
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents ListView11 As System.Windows.Forms.ListView

    ''' <summary>
    ''' The selected node's Name holds its siteclass id, and CInt makes it enter the delete
    ''' statement as a number; root nodes (Level 0) are refused before any confirmation.
    ''' </summary>
    Private Sub mnuDelNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelNode.Click
        On Error Resume Next
        If TreeView7.SelectedNode Is Nothing Then Exit Sub
        If TreeView7.SelectedNode.Level = 0 Then
            MsgBox("顶级分类不能删除!", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("是否真的要删除此分类？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Dim sql As String = "delete * from siteclass where id = " & CInt(TreeView7.SelectedNode.Name)
            db_do(sql)
            TreeView7.SelectedNode.Remove()
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ' Takes the caption text before the suffix: "abc.com的友情链接" gives "abc.com", while
        ' "网站的友情链接" gives "网站", the placeholder meaning no site is selected.
        Dim webname As String = Split(GroupBox35.Text, "的友情链接")(0)
        If webname = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        AddLink.ShowDialog()
        Exit Sub


    End Sub

    ''' <summary>
    ''' Imports links for the site named in GroupBox35; each new row is stored against that site and
    ''' shown in ListView25.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        On Error Resume Next
        Dim _sfile As String
        Dim webname As String = Split(GroupBox35.Text, "的友情链接")(0)
        If webname = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择要导入的Txt文件"
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"

        OpenFileDialog1.ShowDialog()
        _sfile = OpenFileDialog1.FileName
        ' Cancelling the dialog leaves FileName empty, because it was cleared just above, so
        ' nothing is imported.
        If _sfile = "" Then Exit Sub

        Dim ss As String = LoadFile(_sfile)
        ' Lines are split on CRLF only, so a file that uses bare LF line ends arrives as one
        ' single line.
        Dim aa = Split(ss, vbCrLf)
        Dim bb
        Dim sql As String
        Dim i As Integer

        For i = 0 To UBound(aa)
            ' Appending "|" guarantees bb(1) exists even when a line has no title: "a.com" gives
            ' {"a.com", ""}, "a.com|Home" gives {"a.com", "Home", ""}.
            bb = Split(aa(i) & "|", "|")
            ' Lines whose URL part is three characters or fewer, blank lines included, are
            ' skipped; the length is taken before trimming.
            If Len(bb(0)) > 3 Then
                ' A URL counts as a duplicate only within the same site; single quotes are doubled
                ' so they stay inside the SQL string literals.
                If Not db_check("select * from links where linkurl = '" & Replace(Trim(bb(0)), "'", "''") & "' and website = '" & Replace(webname, "'", "''") & "'") Then

                    ' The stored URL is trimmed, and the stored title also loses all spaces and
                    ' null characters, but the ListView rows below show the raw bb(0) and bb(1).
                    sql = "insert into links (website,linkurl,linktitle) values ('" & Replace(webname, "'", "''") & "','" & Replace(Trim(bb(0)), "'", "''") & "','" & Replace(Trim(bb(1)).Replace(" ", "").Replace(ControlChars.NullChar, ""), "'", "''") & "')"
                    db_do(sql)
                    ListView25.Items.Add(bb(0))
                    ListView25.Items(ListView25.Items.Count - 1).SubItems.Add(bb(1))
                End If
            End If
        Next
        MsgBox("导入完成！", MsgBoxStyle.Information, "提示")

    End Sub

    Private Sub Button102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button102.Click
        On Error Resume Next
        ' Only checked rows are exported, so the export stops early when CheckLvSel reports none
        ' checked.
        If CheckLvSel(ListView25) = False Then MsgBox("请至少选择一个友情链接导出！", MsgBoxStyle.Information, "提示") : Exit Sub
        Dim filen As String
        Dim i As Integer
        Dim _str As String = ""

        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"

        SaveFileDialog1.ShowDialog()
        filen = SaveFileDialog1.FileName
        If filen = "" Then Exit Sub
        ' Builds the same "url|title" lines joined by CRLF that the import handlers read, so an
        ' exported file can be imported again.
        For i = 0 To ListView25.Items.Count - 1
            If ListView25.Items(i).Checked = True Then
                If _str = "" Then
                    _str = ListView25.Items(i).Text & "|" & ListView25.Items(i).SubItems(1).Text
                Else
                    _str = _str & vbCrLf & ListView25.Items(i).Text & "|" & ListView25.Items(i).SubItems(1).Text
                End If

                ' DoEvents lets the window repaint while long lists are joined.
                Application.DoEvents()
            End If
        Next
        SaveToFile(_str, filen)
        MsgBox("导出完成！", MsgBoxStyle.Information)

        ' Opens the saved file with the program associated with it; show value 1 asks for a normal
        ' window.
        ShellExecute(Me.Handle.ToInt32, "Open", filen, "", "", 1)


    End Sub

    ''' <summary>
    ''' Imports websites into the category whose id is in txtsiteclass.Text; unlike the link import
    ''' it does not require a site to be chosen first.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        On Error Resume Next
        Dim _sfile As String
        Dim webname As String = Split(GroupBox35.Text, "的友情链接")(0)

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择要导入的Txt文件"
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"

        OpenFileDialog1.ShowDialog()
        _sfile = OpenFileDialog1.FileName
        If _sfile = "" Then Exit Sub

        Dim ss As String = LoadFile(_sfile)
        Dim aa = Split(ss, vbCrLf)
        Dim bb
        Dim sql As String
        Dim i As Integer

        For i = 0 To UBound(aa)
            bb = Split(aa(i) & "|", "|")
            If Len(Trim(bb(0))) > 3 Then
                If Not db_check("select id from website where url =  '" & Replace(Replace(CStr(bb(0)).Trim.ToLower, "http://", ""), "'", "''") & "'") Then
                    Dim pid As Integer
                    ' Categories 1 and 2 are their own parent, so the id goes into both classid
                    ' and pclassid; any other category reads its parentid from siteclass, e.g.
                    ' category 7 with parent 2 stores classid 7, pclassid 2.
                    If txtsiteclass.Text = "1" Or txtsiteclass.Text = "2" Then
                        sql = "insert into website (url,title,classid,pclassid) values ('" & Replace(Replace(CStr(bb(0)).Trim.ToLower, "http://", ""), "'", "''") & "','" & Replace(bb(1).ToString.Trim, "'", "''") & "'," & txtsiteclass.Text & "," & txtsiteclass.Text & ")"
                    Else
                        pid = db_query("siteclass", "parentid", "id=" & txtsiteclass.Text)
                        sql = "insert into website (url,title,classid,pclassid) values ('" & Replace(Replace(CStr(bb(0)).Trim.ToLower, "http://", ""), "'", "''") & "','" & Replace(bb(1).ToString.Trim, "'", "''") & "'," & txtsiteclass.Text & "," & CStr(pid) & ")"
                    End If

                    ' Clearing Err first means the check below sees only an error raised by this
                    ' insert, not one left from earlier steps under Resume Next.
                    Err.Clear()
                    db_do(sql)
                    ' A row that was not stored (no category chosen, or the insert failed) ends the import.
                    If Err.Number <> 0 Then
                        MsgBox("导入失败：" & Err.Description, MsgBoxStyle.Exclamation, "提示")
                        Exit Sub
                    End If
                    ListView14.Items.Add(bb(0))
                    ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(bb(1))
                    ' The Tag takes BaseLink.GetMaxSiteId() read straight after the insert,
                    ' pairing the new row in the list with that id.
                    ListView14.Items(ListView14.Items.Count - 1).Tag = BaseLink.GetMaxSiteId()
                End If

            End If
        Next
        MsgBox("导入完成！", MsgBoxStyle.Information, "提示")

    End Sub

    ''' <summary>
    ''' The list fills the page less 265 wide and 110 high, and the buttons sit 20 below it: an
    ''' 800x500 page gives a 535x390 list with buttons at Top 410.
    ''' </summary>
    Private Sub TabPage13_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage13.Resize
        ListView7.Width = TabPage13.Width - 265
        ListView7.Height = TabPage13.Height - 110
        Button20.Top = ListView7.Height + 20
        Button21.Top = ListView7.Height + 20
        Button22.Top = ListView7.Height + 20
        Button50.Top = ListView7.Height + 20
        Button51.Top = ListView7.Height + 20
    End Sub
    Private Sub TreeView4_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseClick
        ' Switching tools is refused while status1 shows the in-progress text, so a running fetch
        ' is not interrupted.
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' Node 0 shows the resource-analysis intro on tab 0; node 1 shows the link-market intro,
        ' rebuilds ListView9 with four fixed market entries (cleared first so revisits do not
        ' duplicate them) and resets ComboBox13 to its first entry.
        Select Case e.Node.Index
            Case 0
                Label64.Text = "网站友链分析-功能介绍"
                TextBox28.Text = "本工具包含了共七大类涵盖中英文网站的共计一万多个可以获取外链的网站资源。站长们可以根据自己的网站特性，挑选合适的资源快速增加外链。特别提醒：此功能只是提供获取外链的资源的网址，并不提供针对这些网址的群发服务。"
                TabControl4.SelectedIndex = 0
            Case 1
                Label64.Text = "友链市场-功能介绍"
                TextBox28.Text = "本工具可以快速查询多个知名友情链接市场的友链信息，可以对链接信息对比排序，自由导出，方便找到最合适的友链信息。"
                ListView9.Items.Clear()
                ListView9.Items.Add("www.384.cc")
                ListView9.Items(ListView9.Items.Count - 1).SubItems.Add("384友情链接平台")
                ListView9.Items.Add("www.zzzhu.net")
                ListView9.Items(ListView9.Items.Count - 1).SubItems.Add("站长助链接平台")
                ListView9.Items.Add("jy.chinaz.com")
                ListView9.Items(ListView9.Items.Count - 1).SubItems.Add("ChinaZ链接平台")
                ListView9.Items.Add("www.ruuhu.com")
                ListView9.Items(ListView9.Items.Count - 1).SubItems.Add("儒虎友情链接平台")
                TabControl4.SelectedIndex = 1
                ComboBox13.SelectedIndex = 0
        End Select
    End Sub
    ''' <summary>
    ''' Same layout rule as TabPage13 but with 300 reserved beside ListView11.
    ''' </summary>
    Private Sub TabPage14_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage14.Resize
        ListView11.Width = TabPage14.Width - 300
        ListView11.Height = TabPage14.Height - 110
        Button29.Top = ListView11.Height + 20
        Button37.Top = ListView11.Height + 20
        Button39.Top = ListView11.Height + 20
        Button59.Top = ListView11.Height + 20
        Button63.Top = ListView11.Height + 20
    End Sub

    ''' <summary>
    ''' Keeps only the first checked item checked by unchecking every later one; if none is checked
    ''' slv stays 0 and nothing changes. Unchecking here raises ItemChecked again, and each nested
    ''' call finds the same first item, so it settles.
    ''' </summary>
    Private Sub ListView6_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView6.ItemChecked
        Dim slv As Integer
        For i As Integer = 0 To ListView6.Items.Count - 1
            If ListView6.Items(i).Checked = True Then
                slv = i
                Exit For
            End If
        Next
        For i As Integer = slv + 1 To ListView6.Items.Count - 1
            If ListView6.Items(i).Checked = True Then ListView6.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Selecting a row moves the single check onto it: all checks are cleared, then the first
    ''' selected item is checked.
    ''' </summary>
    Private Sub ListView6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView6.SelectedIndexChanged
        For i As Integer = 0 To ListView6.Items.Count - 1
            ListView6.Items(i).Checked = False
        Next
        If ListView6.SelectedItems.Count > 0 Then ListView6.SelectedItems(0).Checked = True
    End Sub


    Private Sub chglist(ByVal Index As Integer)
        Dim str As String
        Dim a() As String
        Select Case Index
            Case 1 ' 最新免费外链

                str = GetHttpPage("http://linkbuilder.example/sublist.asp", "gb2312", 10)
                str = Microsoft.VisualBasic.Left(str, Len(str) - 1)
                a = Split(str, "~")
                For i As Integer = 0 To UBound(a) - 1
                Next
            Case 3 '友链中心
        End Select
    End Sub
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        On Error Resume Next
        ' -1 marks that no category is checked; it stays so when the list is empty.
        Dim selindex As Integer = -1

        For i As Integer = 0 To ListView6.Items.Count - 1
            If ListView6.Items(i).Checked = True Then
                selindex = i
                Exit For
            End If
        Next
        If selindex = -1 Then MsgBox("请选择一个资源分类！", MsgBoxStyle.Information, "提示") : Exit Sub
        ' The list is cleared on every fetch, so fetching the same category again does not
        ' append its rows a second time. lasttype records the last category fetched.
        ListView7.Items.Clear()
        If lasttype <> selindex Then
            lasttype = selindex
        End If
        Dim command As New SqlClient.SqlCommand
        Dim conn As SqlClient.SqlConnection
        Dim sql As String
        Dim cin As String = "Server=" & SqlServer & ";User ID=YOUR_USER;Password=YOUR_PASSWORD;Database=linkresdb"
        Dim dr As SqlClient.SqlDataReader
        ' The button is disabled for the fetch and re-enabled on both the failure exit and the
        ' normal end.
        Button19.Enabled = False
        ' Maps the checked row to a cid: rows 0 to 7 give 1, 10, 11, 3, 9, 5, 6, 7, and any later
        ' row gives 8.
        Select Case selindex
            Case 0
                sql = "select * from linkres  where cid =1"
            Case 1
                sql = "select * from linkres  where cid =10"
            Case 2
                sql = "select * from linkres  where cid =11"
            Case 3
                sql = "select * from linkres  where cid =3"
            Case 4
                sql = "select * from linkres  where cid =9"
            Case 5
                sql = "select * from linkres  where cid =5"
            Case 6
                sql = "select * from linkres  where cid =6"
            Case 7
                sql = "select * from linkres  where cid =7"
            Case Else
                sql = "select * from linkres  where cid =8"
        End Select

        conn = New SqlClient.SqlConnection(cin)
        conn.Open()
        command.CommandText = sql
        command.Connection = conn
        dr = command.ExecuteReader()
        ' No database (or no answer): there is no reader to walk, and the error is shown.
        If dr Is Nothing Then MsgBox(Err.Description, MsgBoxStyle.Critical, "提示") : conn.Dispose() : Button19.Enabled = True : Exit Sub
        status1.Text = "正在获取数据..."
        Application.DoEvents()

        ' Clearing Err before reading lets the check inside the loop end it on the first row that
        ' fails, and the clear at the loop end resets it after each good row.
        Err.Clear()
        While dr.Read()
            If Err.Number <> 0 Then Exit While
            ' Rows whose column 1 is null are skipped; columns 1, 2 and 4 fill the text and two
            ' subitems, with nulls in 2 or 4 shown as empty text.
            If Not IsDBNull(dr(1)) Then
                ListView7.Items.Add(IIf(IsDBNull(dr(1)), "", dr(1)))
                ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr(2)), "", dr(2)))
                ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr(4)), "", dr(4)))
            End If

            Err.Clear()
        End While
        dr.Close()
        command.Dispose()
        conn.Dispose()
        status1.Text = "就绪"
        Button19.Enabled = True
    End Sub
    ''' <summary>
    ''' Exports ListView11 through ListviewToHtml to the chosen file; the export is refused while
    ''' lblver reads "免费版".
    ''' </summary>
    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim _sfile As String

        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        _sfile = SaveFileDialog1.FileName
        ListviewToHtml(ListView11, _sfile, True, 2)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            ' The path is wrapped in quotes so a path with spaces reaches Notepad as one argument.
            Shell("notepad """ & _sfile & """", AppWinStyle.NormalFocus)
        End If
    End Sub

End Class
End Namespace
