' Event handlers for the main form's link-checking, link-import and site-category screens. Two
' stop handlers resume and abort the worker threads that are still alive, then clear the shared
' queues (list, listPr, listCheck) and put the controls back in their idle state so a new check
' can start. A double-click handler fills the badlink dialog from a result row's Tag and from the
' header dictionary returned by listLink. Two import handlers read pipe-delimited text files,
' insert new rows through db_check and db_do, and add the same rows to the list views.
Imports System.Data.OleDb
Imports System.Environment
Imports System.Web.HttpUtility
Imports System.Web
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Math
Imports System.net
Imports System.net.Sockets
Imports <xmlns:ns="http://www.microsoft.com/SMI/2005/WindowsSettings">
Imports System.Threading.Timer

Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops the first NumericUpDown6.Value worker threads, t1 to t10. For example, a value of 3
    ''' stops only t1, t2 and t3, and values above 10 match no case. A thread is resumed before
    ''' Abort when the status shows paused, because aborting a suspended thread raises
    ''' ThreadStateException. On Error Resume Next keeps a failure on one thread from skipping the
    ''' cleanup below.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next
        For i As Decimal = 1 To NumericUpDown6.Value
            Select Case i
                Case 1
                    If t1.IsAlive = True Then
                        If status1.Text = "已暂停" Then
                            t1.Resume()
                        End If
                        t1.Abort()
                    End If
                Case 2
                    If t2.IsAlive = True Then
                        If status1.Text = "已暂停" Then
                            t2.Resume()
                        End If
                        t2.Abort()
                    End If
                Case 3
                    If t3.IsAlive = True Then
                        If status1.Text = "已暂停" Then
                            t3.Resume()
                        End If
                        t3.Abort()
                    End If
                Case 4
                    If t4.IsAlive = True Then
                        If status1.Text = "已暂停" Then
                            t4.Resume()
                        End If
                        t4.Abort()
                    End If
                Case 5
                    If t5.IsAlive = True Then
                        If status1.Text = "已暂停" Then
                            t5.Resume()
                        End If
                        t5.Abort()
                    End If
                Case 6
                    If t6.IsAlive = True Then
                        If status1.Text = "已暂停" Then
                            t6.Resume()
                        End If
                        t6.Abort()
                    End If
                Case 7
                    If t7.IsAlive = True Then
                        If status1.Text = "已暂停" Then
                            t7.Resume()
                        End If
                        t7.Abort()
                    End If
                Case 8
                    If t8.IsAlive = True Then
                        If status1.Text = "已暂停" Then
                            t8.Resume()
                        End If
                        t8.Abort()
                    End If
                Case 9
                    If t9.IsAlive = True Then
                        If status1.Text = "已暂停" Then
                            t9.Resume()
                        End If
                        t9.Abort()
                    End If
                Case 10
                    If t10.IsAlive = True Then
                        If status1.Text = "已暂停" Then
                            t10.Resume()
                        End If
                        t10.Abort()
                    End If
            End Select
        Next
        ' The queues are cleared only after the loop, so a following run starts with empty lists
        ' and with oldchkurl reset.
        list.Clear()
        listCheck.Clear()
        Timer2.Enabled = False
        Button25.Text = "开始检测"
        Button25.Enabled = True
        Button18.Enabled = False
        GroupBox24.Enabled = True
        oldchkurl = ""
        status1.Text = "就绪"
        MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")

    End Sub
    ''' <summary>
    ''' tPr and tCheck are stopped only when their checkboxes are ticked, so each check box decides
    ''' whether that thread is touched. Unlike Button18, this handler also clears listPr and
    ''' checklinkgo, and it leaves the status text empty instead of the ready text.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        On Error Resume Next
        If CheckBox4.Checked = True Then
            If tPr.IsAlive = True Then
                If status1.Text = "已暂停" Then
                    tPr.Resume()
                End If
                tPr.Abort()
            End If
        End If
        If CheckBox5.Checked = True Then
            If tCheck.IsAlive = True Then
                If status1.Text = "已暂停" Then
                    tCheck.Resume()
                End If
                tCheck.Abort()
            End If
        End If
        checklinkgo = False
        list.Clear()
        listPr.Clear()
        listCheck.Clear()
        Timer1.Enabled = False
        Button28.Text = "开始检测"
        Button28.Enabled = True
        Button17.Enabled = False
        GroupBox9.Enabled = True
        oldchkurl = ""
        status1.Text = ""
        MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
    End Sub
    ''' <summary>
    ''' The Tag of the clicked row holds a "$"-separated list, and each non-empty piece becomes one
    ''' row in badlink.ListView1. For example, "a$$b" adds "a" and "b".
    ''' </summary>
    Private Sub ListView5_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next
        If ListView5.SelectedItems.Count = 0 Then Exit Sub
        Dim appName As String
        appName = ListView5.SelectedItems(0).Text.Trim()
        Dim temp As Object = Split(ListView5.SelectedItems(0).Tag, "$")
        badlink.ListView1.Items.Clear()
        For i = 0 To UBound(temp)
            If temp(i) <> "" Then
                badlink.ListView1.Items.Add(temp(i))
                ' DoEvents lets the form repaint while a long Tag list is added.
                My.Application.DoEvents()
            End If
        Next

        Dim tmpl As Dictionary(Of String, String) = listHeader(appName)
        Dim tmp As Dictionary(Of String, String) = listLink(appName)


        badlink.ListView4.Items.Clear()

        ' The eight caption rows are added in a fixed order, because the lines below fill them by
        ' index 0 to 7.
        badlink.ListView4.Items.Add("链接URL")
        badlink.ListView4.Items.Add("链接状态")
        badlink.ListView4.Items.Add("链接深度")
        badlink.ListView4.Items.Add("网页大小")
        badlink.ListView4.Items.Add("网页类型")
        badlink.ListView4.Items.Add("网页服务器时间")
        badlink.ListView4.Items.Add("网页最后更新时间")
        badlink.ListView4.Items.Add("网页服务器类型")


        badlink.ListView4.Items(0).SubItems.Add(ListView5.SelectedItems(0).Text)
        ' Row 1 takes the result's column 2 and row 2 takes column 1, so the column order in
        ' ListView5 matters here.
        badlink.ListView4.Items(1).SubItems.Add(ListView5.SelectedItems(0).SubItems(2).Text)
        badlink.ListView4.Items(2).SubItems.Add(ListView5.SelectedItems(0).SubItems(1).Text)

        ' tmp is keyed by HTTP response header names. A missing key makes the Dictionary indexer
        ' throw, and On Error Resume Next then skips that line, so the row stays without a value.
        badlink.ListView4.Items(3).SubItems.Add(tmp("Content-Length"))
        badlink.ListView4.Items(4).SubItems.Add(tmp("Content-Type"))
        badlink.ListView4.Items(5).SubItems.Add(tmp("Date"))
        badlink.ListView4.Items(6).SubItems.Add(tmp("Last-Modified"))
        badlink.ListView4.Items(7).SubItems.Add(tmp("Server"))

        badlink.ShowDialog()
    End Sub
    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("免费版不支持此功能,请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub
    ''' <summary>
    ''' A node's Name holds its siteclass id. A non-numeric Name makes CInt throw, because this
    ''' handler has no error trap. Top-level nodes (Level 0) are refused.
    ''' </summary>
    Private Sub mnuDelNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TreeView7.SelectedNode Is Nothing Then Exit Sub
        If TreeView7.SelectedNode.Level = 0 Then
            MsgBox("顶级分类不能删除!", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("是否真的要删除此分类？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' The database row is deleted before the tree node is removed, so the tree only
            ' changes after db_do has been called.
            Dim sql = "delete * from siteclass where id = " & CInt(TreeView7.SelectedNode.Name)
            db_do(sql)
            TreeView7.Nodes.Remove(TreeView7.SelectedNode)
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim webtitle As String
        ' The site name is the GroupBox35 caption text before the link-list suffix. If that prefix
        ' equals the placeholder caption, no site has been chosen yet.
        webtitle = Split(GroupBox35.Text, "的友情链接")(0)
        If webtitle = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        AddLink.ShowDialog()
    End Sub
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        On Error Resume Next
        Dim webtitle As String
        webtitle = Split(GroupBox35.Text, "的友情链接")(0)
        If webtitle = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择要导入的Txt文件"
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        OpenFileDialog1.ShowDialog()
        Dim sPath As String
        sPath = OpenFileDialog1.FileName
        ' An empty FileName means the dialog was cancelled, because FileName was cleared before
        ' ShowDialog.
        If sPath = "" Then Exit Sub
        Dim bodysrc As String
        bodysrc = LoadFile(sPath)

        Dim linkstr, linkinfo
        ' Lines are split only on CR+LF, so a file with LF-only line endings is read as a single
        ' line.
        linkstr = Split(bodysrc, vbCrLf)
        For m = 0 To UBound(linkstr)
            linkinfo = Split(linkstr(m), "|")
            ' A line is kept only if the URL is longer than 3 characters and at least one "|"
            ' follows it.
            If Len(linkinfo(0)) > 3 AndAlso UBound(linkinfo) >= 1 Then
                ' A URL that already exists for this website is skipped, so importing the same
                ' file twice adds no duplicates. Single quotes are doubled to keep the SQL literal
                ' intact.
                If Not db_check("select * from links where linkurl = '" & Replace(linkinfo(0), "'", "''") & "' and website = '" & Replace(webtitle, "'", "''") & "'") Then
                    Dim sql = "insert into links (website,linkurl,linktitle) values ('" & Replace(webtitle, "'", "''") & "','" & Replace(linkinfo(0), "'", "''") & "','" & Replace(linkinfo(1), "'", "''") & "')"
                    db_do(sql)
                    ListView25.Items.Add(linkinfo(0))
                    ListView25.Items(ListView25.Items.Count - 1).SubItems.Add(linkinfo(1))
                End If
            End If
        Next
        MsgBox("导入完成！", MsgBoxStyle.Information, "提示")
    End Sub
    Private Sub Button102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("免费版不支持此功能,请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim webtitle As String
        webtitle = Split(GroupBox35.Text, "的友情链接")(0)

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择要导入的Txt文件"
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        OpenFileDialog1.ShowDialog()
        Dim sPath As String
        sPath = OpenFileDialog1.FileName
        If sPath = "" Then Exit Sub
        Dim bodysrc As String
        bodysrc = LoadFile(sPath)

        Dim linkstr, linkinfo
        Dim ss As String
        linkstr = Split(bodysrc, vbCrLf)

        For m = 0 To UBound(linkstr)
            linkinfo = Split(linkstr(m), "|")
            If Len(Trim(linkinfo(0))) > 3 AndAlso UBound(linkinfo) >= 1 Then
                ' The duplicate check uses the same normalised URL that is inserted, so
                ' differences in case or in the scheme do not create a second row.
                If Not db_check("select id from website where url =  '" & Replace(Replace(linkinfo(0).ToString.Trim.ToLower, "http://", ""), "'", "''") & "'") Then
                    ' Ids 1 and 2 are stored as their own parent. Any other id gets its pclassid
                    ' from the parentid column of siteclass. txtsiteclass is concatenated without
                    ' quotes, so it must be numeric.
                    If txtsiteclass.Text = "1" Or txtsiteclass.Text = "2" Then
                        ss = "insert into website (url,title,classid,pclassid) values ('" & Replace(Replace(linkinfo(0).ToString.Trim.ToLower, "http://", ""), "'", "''") & "','" & Replace(linkinfo(1).ToString.Trim, "'", "''") & "'," & txtsiteclass.Text & "," & txtsiteclass.Text & ")"
                    Else

                        Dim mmy As Integer = db_query("siteclass", "parentid", "id=" & txtsiteclass.Text)

                        ss = "insert into website (url,title,classid,pclassid) values ('" & Replace(Replace(linkinfo(0).ToString.Trim.ToLower, "http://", ""), "'", "''") & "','" & Replace(linkinfo(1).ToString.Trim, "'", "''") & "'," & txtsiteclass.Text & "," & mmy & ")"
                    End If
                    db_do(ss)
                    ListView14.Items.Add(linkinfo(0))
                    ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(linkinfo(1))
                End If
            End If
        Next
        MsgBox("导入完成！", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Keeps ListView7 at a fixed 265-pixel width margin and 110-pixel height margin inside the
    ''' tab, and keeps the button row 20 pixels below the list's height. For example, an 800×500 tab
    ''' gives a 535×390 list and buttons at Top 410.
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
End Class
End Namespace
