' Manages a two-level tree of site categories stored in the siteclass table and the websites filed
' under them in the website table, all through the shared OleDb connection myConn, which each
' method opens if it is closed and leaves open. A category's id travels as a TreeNode Name, as the
' text of txtsiteclass and as the "(id)" suffix of ComboBox21 entries, while each ListView14 row
' keeps its website id in Tag. Clicking a tree node must come first: it sets txtsiteclass, fills
' ListView14 and rebuilds ComboBox21, and the add, edit, move and delete handlers then work from
' that state. SetSeo and SetSeo1 marshal result rows onto the UI thread and append them as
' sub-items.
Imports System.Data.OleDb
Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each node's Name is a siteclass id; ids 1 and 2 are treated as the two root categories by
    ''' the handlers below.
    ''' </summary>
    Friend WithEvents TreeView7 As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Holds the id of the category last clicked in TreeView7; an empty value means no category has
    ''' been chosen yet.
    ''' </summary>
    Friend WithEvents txtsiteclass As System.Windows.Forms.TextBox
    Friend WithEvents ListView18 As System.Windows.Forms.ListView
    Friend WithEvents ListView19 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents Button102 As System.Windows.Forms.Button
    Friend WithEvents Button103 As System.Windows.Forms.Button
    Friend WithEvents Button104 As System.Windows.Forms.Button
    Friend WithEvents Button105 As System.Windows.Forms.Button
    Friend WithEvents ListView25 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each entry ends in "(id)", so Button96_Click can recover the target category id from the
    ''' selected text.
    ''' </summary>
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button95 As System.Windows.Forms.Button
    ''' <summary>
    ''' Each row shows the URL, with the title as sub-item 1 and the website id in Tag.
    ''' </summary>
    Friend WithEvents ListView14 As System.Windows.Forms.ListView
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents ListView21 As System.Windows.Forms.ListView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ListView15 As System.Windows.Forms.ListView
    Friend WithEvents ListView13 As System.Windows.Forms.ListView

#Region "form1中无关的通用方法"
    Private Sub mnuAddNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '右键添加栏目
        If _
            TreeView7.SelectedNode IsNot Nothing AndAlso TreeView7.SelectedNode.Level() > 0 Then
            MsgBox("只允许添加根目录的下级分类", _
            MsgBoxStyle.Information, _
            "提示")
            Exit Sub
        End If

        Dim checkvalue As String
        Dim pndid As String
        Dim ndtxt As String

        Dim ndCT As New System.Windows.Forms.TreeNode
        If _
            TreeView7.SelectedNode Is Nothing Then
            Exit Sub
        Else
            pndid = TreeView7.SelectedNode.Name
        End If

        ndtxt = InputBox("输入要添加的下级分类", _
        "提示")

        If ndtxt <> "" Then

            checkvalue = checknode1(pndid, _
            ndtxt, _
            TreeView7.SelectedNode.Level() + 1)

            ' checknode1 returns -1 for a duplicate title under the same parent and 0 when the
            ' insert fails. Otherwise it returns the id of the inserted row, which becomes the node's Name.
            If checkvalue > 0 Then

                ndCT.Name = checkvalue

                ndCT.Text = ndtxt

                ' The integers convert to the image keys "0" and "1".
                ndCT.SelectedImageKey = 0

                ndCT.ImageKey = 1

                TreeView7.SelectedNode.Nodes.Add(ndCT)

                TreeView7.SelectedNode.Expand()

            ElseIf checkvalue = -1 Then

                MsgBox("您添加的分类名称已经存在，请更换。", _
                MsgBoxStyle.Information, _
                "提示")

            End If
        End If
    End Sub
    Private Sub addnode(ByVal ndtxt As String, _
    ByVal pndid As String, _
    ByVal level As Integer)
        On Error Resume Next
        Dim SQLWRITE As String

        If _
            myConn.State = ConnectionState.Closed Then

            myConn.Open()

        End If

        Dim comm As New OleDbCommand

        comm.Connection = myConn

        ' Inserts without a duplicate check; errors are swallowed by On Error Resume Next, and
        ' pndid must be numeric for CInt.
        SQLWRITE = "insert into siteclass (title,parentid,classlevel) values ('" & Replace(ndtxt, "'", "''") & "'," & CInt(pndid) & "," & level & ")"

        comm.CommandText = SQLWRITE

        comm.ExecuteNonQuery()

    End Sub
    Private Function checknode1(ByVal ndname As String, ByVal ndtxt As String, ByVal level As Integer) As Integer

        On Error Resume Next
        If _
            myConn.State = ConnectionState.Closed Then

            myConn.Open()

        End If

        Dim comm As New OleDbCommand

        comm.Connection = myConn

        Dim SQLREAD As String

        ' The duplicate test compares the trimmed title within a single parent, so the same title
        ' may appear under different parents.
        SQLREAD = "select * from siteclass where title = '" & Replace(ndtxt.Trim, "'", "''") & "' and parentid = " & CInt(ndname)

        comm.CommandText = SQLREAD

        Dim reader As OleDbDataReader

        reader = comm.ExecuteReader

        If _
            reader.HasRows Then

            '已存在该名称
            checknode1 = -1

            reader.Close()

        Else

            '不存在，添加并获取id
            reader.Close()

            SQLREAD = "insert into siteclass (title,parentid,classlevel) values ('" & Replace(ndtxt, "'", "''") & "'," & CInt(ndname) & "," & level & ")"

            comm.CommandText = SQLREAD

            comm.ExecuteNonQuery()

            ' The new row's id is taken to be the largest id in the table.
            SQLREAD = "select max(id) from siteclass "

            comm.CommandText = SQLREAD

            reader = comm.ExecuteReader

            reader.Read()

            checknode1 = CInt(reader.GetValue(0))

            reader.Close()

            comm.Dispose()

        End If

        ' Any error raised along the way is suppressed by Resume Next and reported here as 0,
        ' which the caller treats as neither success nor duplicate.
        If Err.Number <> 0 Then checknode1 = 0
    End Function
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next

        If _
            txtsiteclass.Text = "" Then

            MsgBox("请首先选择一个网站分类", _
            MsgBoxStyle.Information, _
            "提示")

            Exit Sub

        End If

        Dim comm As OleDbCommand

        Dim reader As OleDbDataReader

        Dim SQLREAD As String

        ' Counts every website row; at three or more, adding is refused before any input is asked
        ' for.
        SQLREAD = "select count(*) from website "

        If _
            myConn.State = ConnectionState.Closed Then

            myConn.Open()

        End If

        comm = New OleDbCommand

        comm.Connection = myConn

        comm.CommandText = SQLREAD

        reader = comm.ExecuteReader

        reader.Read()

        If _
            reader.GetValue(0) >= 3 Then

            MsgBox("免费版最多支持三个网站，请升级正式版！", _
            MsgBoxStyle.Information, _
            "提示")

            Exit Sub

        End If

        reader.Close()

        Dim inputresult As String

        inputresult = InputBox("格式为：网站URL#网站名称" & vbCrLf & "示例：www.sohu.com#搜狐", "请输入网站url和名称")

        If _
            inputresult <> "" Then

            Dim sitename As String = ""

            Dim siteurl As String = ""

            Dim tmpid As Integer

            ' Text before the first "#" goes into sitename and is stored as the url, while text
            ' after it goes into siteurl and is stored as the title; for "x.y#Z", sitename is
            ' "x.y" and siteurl is "Z".
            sitename = inputresult.Split("#")(0)

            If _
                InStr(sitename, ".") > 0 AndAlso InStr(inputresult, "#") > 0 Then

                siteurl = inputresult.Split("#")(1)

                sitename = Replace(sitename.Trim.ToLower, "http://", "")

                SQLREAD = "select * from website where url = '" & Replace(sitename, "'", "''") & "'"

                If _
                    db_check(SQLREAD) Then

                    MsgBox("您添加的网站url已经存在，请换一个！", _
                    MsgBoxStyle.Information, _
                    "提示")

                Else

                    ' Roots 1 and 2 are their own parent, so classid and pclassid get the same
                    ' value; for a child category, pclassid is its parent's id from siteclass.
                    If _
                        txtsiteclass.Text = "1" Or txtsiteclass.Text = "2" Then

                        SQLREAD = "insert into website (url,title,classid,pclassid) values ('" & Replace(sitename, "'", "''") & "','" & Replace(siteurl.Trim.ToLower, "'", "''") & "'," & txtsiteclass.Text & "," & txtsiteclass.Text & ")"

                    Else

                        tmpid = CInt(db_query("siteclass", _
                        "parentid", _
                        "id=" & txtsiteclass.Text))

                        SQLREAD = "insert into website (url,title,classid,pclassid) values ('" & Replace(sitename, "'", "''") & "','" & Replace(siteurl.Trim.ToLower, "'", "''") & "'," & txtsiteclass.Text & "," & tmpid & ")"

                    End If

                    db_do(SQLREAD)

                    ListView14.Items.Add(sitename)

                    ListView14.Items.Item(ListView14.Items.Count - 1).SubItems.Add(siteurl)

                    ' The new row's id is read back afterwards so later edits and deletes can
                    ' address it through Tag.
                    ListView14.Items.Item(ListView14.Items.Count - 1).Tag = GetMaxSiteId()

                End If

            Else
                MsgBox("URL格式不正确", _
                MsgBoxStyle.Information, _
                "提示")

            End If

        End If

    End Sub

    Private Sub Panel13_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The list fills the panel less a 40-pixel strip for the buttons; with a 300-pixel panel
        ' the list is 260 high and the buttons sit at 272.
        ListView21.Width = Panel13.Width - 6

        ListView21.Height = Panel13.Height - 40

        Button1.Top = ListView21.Height + 12

        Button2.Top = ListView21.Height + 12

        Button3.Top = ListView21.Height + 12

    End Sub

    Private Sub GroupBox35_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ListView25.Width = GroupBox35.Width - 12
        GroupBox34.Width = GroupBox35.Width - 12
        ' With a 400-pixel group the list is 250 high, the buttons sit at 278 and GroupBox34 at
        ' 310.
        ListView25.Height = GroupBox35.Height - 150
        GroupBox34.Top = ListView25.Height + 60
        Button102.Top = ListView25.Height + 28
        Button103.Top = ListView25.Height + 28
        Button104.Top = ListView25.Height + 28
        Button105.Top = ListView25.Height + 28
    End Sub

    Private Sub Button61_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' The menu opens at the mouse position relative to the button.
        ContextMenuStrip2.Show(Button61, e.Location)

    End Sub
    
    Private Sub ListView14_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' With no selection, Item(0) throws and Resume Next skips the InputBox line; inputresult
        ' stays Nothing, which compares equal to "", so nothing else runs.
        On Error Resume Next

        Dim inputresult As String

        Dim sitename As String

        Dim siteurl As String

        ' The dialog is prefilled as "url#title" from the selected row, so the same split applies
        ' on the way back.
        inputresult = InputBox("格式为：网站URL#网站名称" & vbCrLf & "示例：www.sohu.com#搜狐", "修改网站url和名称", ListView14.SelectedItems.Item(0).Text & "#" & ListView14.SelectedItems.Item(0).SubItems(1).Text)

        If _
            inputresult <> "" Then

            If _
                InStr(inputresult, "#") Then

                sitename = inputresult.Split("#")(0)

                ' Only the segment after the first "#" is kept; any later "#" segments are
                ' dropped.
                siteurl = inputresult.Split("#")(1)

                sitename = Replace(sitename.Trim.ToLower, "http://", "")

                Dim SQLREAD As String

                If _
                    myConn.State = ConnectionState.Closed Then

                    myConn.Open()

                End If

                Dim comm As New OleDbCommand

                Dim reader As OleDbDataReader

                comm.Connection = myConn

                ' The current row's own URL is excluded, so saving without changing the URL is not
                ' reported as a duplicate.
                SQLREAD = "select * from website where url = '" & Replace(sitename, "'", "''") & "' and url <> '" & Replace(ListView14.SelectedItems.Item(0).Text, "'", "''") & "'"

                comm.CommandText = SQLREAD

                reader = comm.ExecuteReader

                If reader.HasRows Then

                    MsgBox("您添加的网站url已经存在，请换一个！", _
                    MsgBoxStyle.Information, _
                    "提示")

                Else
                    SQLREAD = "update website set url ='" & Replace(sitename, "'", "''") & "', title = '" & Replace(siteurl, "'", "''") & "' where id = " & ListView14.SelectedItems.Item(0).Tag

                    ' The reader has to be closed before ExecuteNonQuery can run on the same
                    ' connection.
                    reader.Close()

                    comm.CommandText = SQLREAD

                    comm.ExecuteNonQuery()

                    ListView14.SelectedItems.Item(0).Text = sitename

                    ' Removing sub-item 1 and adding the new title puts the title back at index 1,
                    ' provided the row holds no further sub-items.
                    ListView14.SelectedItems.Item(0).SubItems.RemoveAt(1)

                    ListView14.SelectedItems.Item(0).SubItems.Add(siteurl)

                End If

                reader.Close()

                comm.Dispose()

            Else
                MsgBox("格式不正确", _
                MsgBoxStyle.Information, _
                "提示")

            End If

        End If

    End Sub

    Private Sub TreeView7_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        On Error Resume Next

        ' No reload is allowed while the status label shows the in-progress text.
        If _
            status1.Text = "进行中..." Then

            MsgBox("请选停止进行中的操作！", _
            MsgBoxStyle.Information, _
            "提示")

            Exit Sub

        End If

        Dim reader As OleDbDataReader

        Dim SQLREAD As String

        Dim index As Integer

        Dim checkindex As Integer

        ListView14.Items.Clear()

        ' Later handlers read the selected category from here, so it is set before the list and
        ' combo are rebuilt.
        txtsiteclass.Text = e.Node.Name

        If _
            myConn.State = ConnectionState.Closed Then

            myConn.Open()

        End If

        Dim comm As New OleDbCommand

        comm.Connection = myConn

        ' Roots 1 and 2 list sites by pclassid, covering all their subcategories but capped at
        ' three rows; any other category lists by its own classid.
        If _
            CInt(e.Node.Name) < 3 Then

            SQLREAD = "select top 3 * from website where pclassid = " & CInt(e.Node.Name)

            If _
                CInt(e.Node.Name) = 1 Then

                GroupBox32.Text = "我的网站列表"
            Else

                If _
                    CInt(e.Node.Name) = 2 Then

                    GroupBox32.Text = "我关注网站列表"

                End If

            End If
        Else

            SQLREAD = "select * from website where classid = " & CInt(e.Node.Name)

        End If

        comm.CommandText = SQLREAD

        reader = comm.ExecuteReader

        Do While _
            reader.Read()

            ListView14.Items.Add(Replace(reader.Item("url"), "http://", ""))

            ListView14.Items.Item(ListView14.Items.Count - 1).SubItems.Add(reader.Item("title"))

            ListView14.Items.Item(ListView14.Items.Count - 1).Tag = reader.Item(0)

            ' Rows start checked, so the delete and move buttons act on all of them unless the
            ' user unticks some.
            ListView14.Items.Item(ListView14.Items.Count - 1).Checked = True

        Loop

        reader.Close()

        ComboBox21.Items.Clear()

        '定位到指定的分类
        index = 0

        SQLREAD = "select * from siteclass where parentid =1"

        comm.CommandText = SQLREAD

        reader = comm.ExecuteReader

        ComboBox21.Items.Add("我的网站(1)")

        If _
            CInt(txtsiteclass.Text) = 1 Then

            checkindex = 0

        End If

        Do While _
            reader.Read()

            ComboBox21.Items.Add("|-- " & reader.Item("title") & "(" & reader.Item(0) & ")")

            index += 1

            If reader.Item(0) = CInt(txtsiteclass.Text) Then

                checkindex = index

            End If

        Loop

        reader.Close()

        SQLREAD = "select * from siteclass where parentid =2"

        comm.CommandText = SQLREAD

        reader = comm.ExecuteReader

        ComboBox21.Items.Add("我关注的网站(2)")

        index += 1

        If CInt(txtsiteclass.Text) = 2 Then

            checkindex = index

        End If

        Do While reader.Read()

            ComboBox21.Items.Add("|-- " & reader.Item("title") & "(" & reader.Item(0) & ")")

            index += 1

            If reader.Item(0) = CInt(txtsiteclass.Text) Then

                checkindex = index

            End If

        Loop

        reader.Close()

        comm.Dispose()

        ' If the clicked id is not found, checkindex keeps its default of 0, which selects root 1.
        ComboBox21.SelectedIndex = checkindex


    End Sub

    Private Sub Button62_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim i As Integer

        Dim code As Integer

        Dim haschecked As Boolean

        If _
            myConn.State = ConnectionState.Closed Then

            myConn.Open()

        End If

        Dim comm As New OleDbCommand

        comm.Connection = myConn

        Dim SQLDEL As String

        ' Jumped back to after each delete, because removing an item shifts later indexes while
        ' the For bound stays fixed.
        CHECKCHECKED:

        i = 0

        For _
            i = 0 To ListView14.Items.Count - 1

            If ListView14.Items.Item(i).Checked = True Then

                haschecked = True

                Exit For

            End If

        Next

        If _
            haschecked = True Then

            ' code becomes 1 after the first confirmation, so the question is asked only once per
            ' click even though the scan restarts.
            If _
                code < 1 Then

                If _
                    MsgBox("确实要删除这些网站吗？删除后", _
                    MsgBoxStyle.YesNo, _
                    "提示") = MsgBoxResult.Yes Then

                    code = 1

                Else

                    Exit Sub

                End If
            End If

            For _
                i = 0 To ListView14.Items.Count - 1

                If ListView14.Items.Item(i).Checked = True Then

                    If _
                        code > 0 Then

                        SQLDEL = "delete * from website where id = " & ListView14.Items.Item(i).Tag

                        comm.CommandText = SQLDEL

                        ' Clearing first means only an error from this delete stops the loop, not
                        ' one suppressed earlier.
                        Err.Clear()

                        comm.ExecuteNonQuery()

                        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "提示") : Exit Sub

                        ListView14.Items.Remove(ListView14.Items.Item(i))

                        ' haschecked is never reset, so on the last pass the second loop finds
                        ' nothing checked and the method ends.
                        GoTo CHECKCHECKED

                    End If
                End If
            Next i

        Else

            MsgBox("请选择您要删除的网站(列表打钩)！", _
            MsgBoxStyle.Information, _
            "提示")

        End If
    End Sub

    Private Sub Button95_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim i As Integer

        ' The caption doubles as the toggle state: it flips after each run, so the next click does
        ' the opposite.
        If _
            Button95.Text = "全选" Then

            For _
                i = 0 To ListView14.Items.Count - 1

                '钩上checkbox
                ListView14.Items.Item(i).Checked = True

            Next i

            Button95.Text = "全不选"

        Else

            For _
                i = 0 To ListView14.Items.Count - 1

                ListView14.Items.Item(i).Checked = False

            Next i

            Button95.Text = "全选"

        End If

    End Sub

    Private Sub Button96_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        If _
        myConn.State = ConnectionState.Closed Then

            myConn.Open()

        End If

        Dim comm As New OleDbCommand

        comm.Connection = myConn

        Dim haschecked As Boolean

        Dim i As Integer

        Dim SQLSTR As String

        For _
            i = 0 To ListView14.Items.Count - 1

            If ListView14.Items.Item(i).Checked = True Then

                haschecked = True

                Exit For

            End If

        Next i

        If _
            haschecked = True Then

            Dim CCODE As Integer

            Dim pCCODE As Integer

            ' The id is taken from the "(id)" suffix of the combo text, passed with "(" and ")" as
            ' delimiters.
            CCODE = GetMemo(ComboBox21.Text.Trim, "(", ")")

            ' Ids 1 and 2 are roots and serve as their own parent; for example, moving to child 9
            ' of root 2 gives classid 9 and pclassid 2.
            If _
                CCODE > 2 Then

                pCCODE = db_query("siteclass", "parentid", " id = " & CCODE)

            Else

                pCCODE = CCODE

            End If

            ' Rows remain in ListView14 after the move; the list changes only when a tree node is
            ' clicked again.
            For _
                i = 0 To ListView14.Items.Count - 1

                If ListView14.Items.Item(i).Checked = True Then

                    SQLSTR = "update website set classid = " & CCODE & ",pclassid = " & pCCODE & "  where id = " & ListView14.Items.Item(i).Tag

                    db_do(SQLSTR)

                End If
            Next i

            MsgBox("更改成功！", _
            MsgBoxStyle.Information, _
            "提示")
        Else

            MsgBox("请选择您要更改分类的网站(列表打钩)！", _
            MsgBoxStyle.Information, _
            "提示")

        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim comm As OleDbCommand

        Dim reader As OleDbDataReader

        Dim SQLREAD As String

        SQLREAD = "select count(*) from website "

        If _
            myConn.State = ConnectionState.Closed Then

            myConn.Open()

        End If

        comm = New OleDbCommand

        comm.Connection = myConn

        comm.CommandText = SQLREAD

        reader = comm.ExecuteReader

        reader.Read()

        ' Applies the same three-site count limit as ToolStripMenuItem1_Click before the Addsite
        ' dialog is opened.
        If _
            reader.GetValue(0) >= 3 Then

            MsgBox("免费版最多支持三个网站，请升级正式版！", _
            MsgBoxStyle.Information, _
            "提示")

            Exit Sub

        End If

        reader.Close()

        Addsite.TextBox2.Text = "1"

        Addsite.ShowDialog()
    End Sub
#End Region
#Region "设置项目"
    Private Sub SetSeo1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String)
        If _
            Me.InvokeRequired Then

            ' Calls from a worker thread re-enter this method on the UI thread through Invoke, so
            ' the list updates happen in the Else branch.
            Dim d As New SetTextDelegate4(AddressOf SetSeo1)

            Me.Invoke(d, New Object() {v0, v1, v2, v3, v4})

        Else

            ' v0 is the row index shared by ListView18 and ListView15, and both rows must already
            ' exist; sub-items are appended, so a second call for the same row adds more columns.
            ListView18.Items(CInt(v0)).SubItems.Add(v1)

            ListView18.Items(CInt(v0)).SubItems.Add(v2)

            ListView18.Items(CInt(v0)).SubItems.Add(v3)

            ListView18.Items(CInt(v0)).SubItems.Add(v4)

            ListView15.Items(CInt(v0)).SubItems.Add(v1)

            ListView15.Items(CInt(v0)).SubItems.Add(v2)

            ListView15.Items(CInt(v0)).SubItems.Add(v3)

            ListView15.Items(CInt(v0)).SubItems.Add(v4)

        End If
    End Sub
    Private Sub SetSeo(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String)
        If _
            Me.InvokeRequired Then

            ' Re-enters on the UI thread through Invoke with all seven values.
            Dim d As New SetTextDelegate5(AddressOf SetSeo)

            Me.Invoke(d, New Object() {v0, v1, v2, v3, v4, v5, v6})

        Else

            ' v0 indexes the same row in ListView19 and ListView13, which both receive v1 to v3.
            ListView19.Items(CInt(v0)).SubItems.Add(v1)

            ListView19.Items(CInt(v0)).SubItems.Add(v2)

            ListView19.Items(CInt(v0)).SubItems.Add(v3)

            ListView13.Items(CInt(v0)).SubItems.Add(v1)

            ListView13.Items(CInt(v0)).SubItems.Add(v2)

            ListView13.Items(CInt(v0)).SubItems.Add(v3)

            ' When all three values are "-", one "-" column is added; otherwise they are combined
            ' into one column, so v4=1, v5=2 and v6=3 give "周:1 月:2 年:3".
            If v4 = "-" And v5 = "-" And v6 = "-" Then

                ListView19.Items(CInt(v0)).SubItems.Add("-")

                ListView13.Items(CInt(v0)).SubItems.Add("-")

            Else

                ListView19.Items(CInt(v0)).SubItems.Add("周:" & v4 & " 月:" & v5 & " 年:" & v6)

                ListView13.Items(CInt(v0)).SubItems.Add("周:" & v4 & " 月:" & v5 & " 年:" & v6)

            End If
        End If
    End Sub
#End Region

End Class
End Namespace
