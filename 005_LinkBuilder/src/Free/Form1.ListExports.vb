' Event handlers on the main form that export list views to text, HTML or Excel files, show one
' site's link details in the badlink dialog, and finish two background checks that timers poll.
' The export handlers share SaveFileDialog1: each sets its own filter, clears the file name, and
' stops if the name is still empty after the dialog. Timer5 waits until every URL in list is
' marked "ok" in listW. It then stops the worker threads, stores alltags in the linkcheck table
' and resets the buttons. Timer6 waits for the seook1 and seook2 flags instead, and several
' buttons only report that the free edition lacks the feature.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Namespace Free
Partial Public Class Form1
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Picks the list view from the lowercase name held in lastexport, and each case passes its own
  ''' number as the last argument to ListviewToHtml. True is the value this file uses for its text
  ''' exports.
  ''' </summary>
  Private Sub mnu_ExportTxt1_Click(sender As System.Object, e As System.EventArgs)
    Dim tempFileName As String
    Dim tempListView As String
    SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
    ' Clearing FileName lets the empty-name check below detect a cancelled dialog, since the
    ' result of ShowDialog is never read.
    SaveFileDialog1.FileName = ""
    SaveFileDialog1.ShowDialog()
    If SaveFileDialog1.FileName = "" Then
      Exit Sub
    End If
    tempFileName = SaveFileDialog1.FileName
    tempListView = lastexport
    Select Case tempListView
      Case "listview1"
        ListviewToHtml(ListView1, tempFileName, True, 8)
      Case "listview21"
        ListviewToHtml(ListView21, tempFileName, True, 7)
      Case "listview20"
        ListviewToHtml(ListView20, tempFileName, True, 9)
      Case "listview19"
        ListviewToHtml(ListView19, tempFileName, True, 10)
      Case "listview18"
        ListviewToHtml(ListView18, tempFileName, True, 11)
    End Select
    If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
      ' The path is wrapped in quotes so that a path containing spaces reaches Notepad as one
      ' argument.
      Shell("notepad """ & tempFileName & """", AppWinStyle.NormalFocus)
    End If
  End Sub

  Private Sub mnu_ExportHtm1_Click(sender As System.Object, e As System.EventArgs)
    MsgBox("免费版不支持此功能,请升级正式版！", MsgBoxStyle.Information, "提示")
  End Sub

  Private Sub mnu_ExportExcel1_Click(sender As System.Object, e As System.EventArgs)
    MsgBox("免费版不支持此功能,请升级正式版！", MsgBoxStyle.Information, "提示")
  End Sub

  ''' <summary>
  ''' Finds the selected site's row in ListView5 by its trimmed text. That row's Tag and subitems,
  ''' plus the header values from listLink, fill the two lists of the badlink dialog before it opens
  ''' modally.
  ''' </summary>
  Private Sub ListView12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim tempItem As ListViewItem
    Dim tempWeb As String
    Dim tempArray
    Dim i As Integer
    Dim templink As String
    ' With On Error Resume Next, any statement below that raises an error is skipped and the
    ' handler carries on with the next line.
    On Error Resume Next
    If ListView12.SelectedItems.Count = 0 Then
      Exit Sub
    End If
    tempWeb = ListView12.SelectedItems(0).Text.Trim
    For i = 0 To ListView5.Items.Count - 1
      If tempWeb = ListView5.Items(i).Text.Trim Then
        tempItem = ListView5.Items(i)
        Exit For
      End If
    Next
    If tempWeb = "" Then Exit Sub
    templink = tempWeb
    '列出该站点所有外链
    tempArray = Split(tempItem.Tag, "$")
    badlink.ListView1.Items.Clear()
    For i = 0 To UBound(tempArray)
      If tempArray(i) <> "" Then
        badlink.ListView1.Items.Add(tempArray(i))
        ' DoEvents lets the form repaint between additions when a site has many links.
        My.Application.DoEvents()
      End If
    Next
    Dim tempMemoHeader As Dictionary(Of String, String)
    Dim tempMemoLink As Dictionary(Of String, String)
    tempMemoHeader = listHeader(templink)
    ' listLink returns values keyed by HTTP header names such as Content-Length and Server, and
    ' each one feeds the matching row below.
    tempMemoLink = listLink(templink)
    badlink.ListView4.Items.Clear()
    ' These eight label rows are added in a fixed order, and the SubItems.Add calls below address
    ' them by index 0 to 7, so both lists must change together.
    badlink.ListView4.Items.Add("链接URL")
    badlink.ListView4.Items.Add("链接状态")
    badlink.ListView4.Items.Add("链接深度")
    badlink.ListView4.Items.Add("网页大小")
    badlink.ListView4.Items.Add("网页类型")
    badlink.ListView4.Items.Add("网页服务器时间")
    badlink.ListView4.Items.Add("网页最后更新时间")
    badlink.ListView4.Items.Add("网页服务器类型")
    badlink.ListView4.Items(0).SubItems.Add(tempWeb)
    ' Status is read from subitem 2 and depth from subitem 1 of the matched ListView5 row.
    badlink.ListView4.Items(1).SubItems.Add(tempItem.SubItems(2).Text)
    badlink.ListView4.Items(2).SubItems.Add(tempItem.SubItems(1).Text)
    badlink.ListView4.Items(3).SubItems.Add(tempMemoLink.Item("Content-Length"))
    badlink.ListView4.Items(4).SubItems.Add(tempMemoLink.Item("Content-Type"))
    badlink.ListView4.Items(5).SubItems.Add(tempMemoLink.Item("Date"))
    badlink.ListView4.Items(6).SubItems.Add(tempMemoLink.Item("Last-Modified"))
    badlink.ListView4.Items(7).SubItems.Add(tempMemoLink.Item("Server"))

    badlink.ShowDialog()
  End Sub

  Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    SaveFileDialog1.Filter = "Microsoft Excel (*.xls)|*.xls"
    SaveFileDialog1.FileName = ""
    SaveFileDialog1.ShowDialog()
    If SaveFileDialog1.FileName = "" Then
      Exit Sub
    End If
    Dim tempFileName As String
    tempFileName = SaveFileDialog1.FileName
    ' The success prompt appears only when ListviewToExcel reports True.
    If ListviewToExcel(ListView12, tempFileName) = True Then
      If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
        ' ShellExecute with the "Open" verb opens the file in whatever program is registered for
        ' its extension.
        ShellExecute(Handle.ToInt32, "Open", tempFileName, "", "", 1)
      End If
    End If
  End Sub

  Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim tempFileName As String
    SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
    SaveFileDialog1.FileName = ""
    SaveFileDialog1.ShowDialog()
    If SaveFileDialog1.FileName = "" Then
      Exit Sub
    End If
    tempFileName = SaveFileDialog1.FileName
    ' Button42 and Button41 export the same list with the same last argument; True is passed for
    ' .txt output and False for .htm output.
    ListviewToHtml(ListView12, tempFileName, True, 5)
    If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
      ShellExecute(Handle.ToInt32, "Open", tempFileName, "", "", 1)
    End If
  End Sub

  Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim tempFileName As String
    SaveFileDialog1.Filter = "HTML网页 (*.htm)|*.htm"
    SaveFileDialog1.FileName = ""
    SaveFileDialog1.ShowDialog()
    If SaveFileDialog1.FileName = "" Then
      Exit Sub
    End If
    tempFileName = SaveFileDialog1.FileName
    ListviewToHtml(ListView12, tempFileName, False, 5)
    If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
      ShellExecute(Handle.ToInt32, "Open", tempFileName, "", "", 1)
    End If
  End Sub

  ''' <summary>
  ''' Counts the URLs in list whose listW entry is "ok". With 3 URLs and 2 done, it waits for a
  ''' later tick. An empty list gives 0 = 0 and finishes at once.
  ''' </summary>
  Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim i As Integer
    Dim tempWeb, tempUrl As String
    Dim dr As OleDbDataReader
    Dim sqlstr As String
    On Error Resume Next
    Dim okNum As Integer
    For i = 0 To list.Count - 1
      tempUrl = list(i)
      If listW(tempUrl) = "ok" Then
        okNum = okNum + 1
      End If
    Next

    If okNum = list.Count Then
      ' Aborts worker threads t1 through t5 in turn.
      For j As Integer = 1 To 5
        Select Case j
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
            If t6.IsAlive Then t6.Abort()
          Case 7
            If t7.IsAlive Then t7.Abort()
          Case 8
            If t8.IsAlive Then t8.Abort()
          Case 9
            If t9.IsAlive Then t9.Abort()
          Case 10
            If t10.IsAlive Then t10.Abort()
        End Select
      Next
      ' The site name is the GroupBox35 caption up to its first "的". For example, "abc.com的友情链接"
      ' gives "abc.com".
      tempWeb = GroupBox35.Text.Split("的"c)(0)
      ' If CheckLinkSave returns True, a new linkcheck row is inserted. Otherwise the newest
      ' existing row for the site is overwritten. Single quotes are doubled so the values stay
      ' inside the SQL string literals.
      If CheckLinkSave(tempWeb) Then
        sqlstr = "INSERT into linkcheck (website,checktime,checkstr) values ('" & Replace(tempWeb, "'", "''") & "','" & Now() & "','" & Replace(alltags, "'", "''") & "')"
        DbFun.db_do(sqlstr)
      Else
        ' Ordering by id descending with top 1 selects the most recently inserted check for this
        ' site.
        sqlstr = "select top 1 id from linkcheck where website = '" & Replace(tempWeb, "'", "''") & "' order by id desc"
        dr = DbFun.db_record(sqlstr)
        dr.Read()
        sqlstr = "update linkcheck set checkstr = '" & Replace(alltags, "'", "''") & "' where id =" & dr.Item(0)
        DbFun.db_do(sqlstr)
        dr.Close()
        alltags = ""
      End If
      ' Records when this site's links were last checked.
      sqlstr = "update website set lastlinktime = '" & Now() & "' where url ='" & Replace(tempWeb, "'", "''") & "'"
      DbFun.db_do(sqlstr)
      ' Emptying list and listW and disabling Timer5 keeps a later tick from saving the same
      ' results again.
      list.Clear()
      listW.Clear()
      Timer5.Enabled = False
      Button128.Enabled = False
      Button127.Text = "开始检测友情链接"
      Button127.Enabled = True
      status1.Text = "就绪"
      MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
    End If
  End Sub

  Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' Both SEO lookups must report done. The flags are reset so that the next query starts with
    ' both false.
    If seook1 = True And seook2 = True Then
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
    ' Writes TreeView3's contents out through TreeviewToTxt.
    TreeviewToTxt(TreeView3)
  End Sub

  Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
    MsgBox("免费版不具备此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
  End Sub

  Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
    MsgBox("免费版不具备此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
  End Sub

  Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
    MsgBox("免费版不具备此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
  End Sub

  Private Sub CheckBox17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged
    ' Mirrors the checkbox state into the chkdomain field, which other code reads.
    If CheckBox17.Checked Then chkdomain = True Else chkdomain = False
  End Sub

  Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim tempFileName As String
    SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
    SaveFileDialog1.FileName = ""
    SaveFileDialog1.ShowDialog()
    If SaveFileDialog1.FileName = "" Then
      Exit Sub
    End If
    tempFileName = SaveFileDialog1.FileName
    If tempFileName = "" Then
      Exit Sub
    End If
    ' Exports ListView4 as a text file, passing 0 as the last argument.
    ListviewToHtml(ListView4, tempFileName, True, 0)
    If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
      ShellExecute(Handle.ToInt32, "Open", tempFileName, "", "", 1)
    End If
  End Sub

  Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    MsgBox("免费版不具备此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
  End Sub

  Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    MsgBox("免费版不具备此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
  End Sub


End Class
End Namespace
