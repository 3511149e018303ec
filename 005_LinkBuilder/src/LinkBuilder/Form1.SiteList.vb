' Manages a two-level tree of site categories and the websites filed under them, stored in the
' OleDb tables siteclass and website through the shared connection BaseFun.myConn, which each
' handler opens if it is closed. Clicking a tree node loads that category's websites into
' ListView14, stores the category id in txtsiteclass and rebuilds ComboBox21. The add, edit,
' delete and move handlers then act on ListView14 rows, and each row's Tag holds its website id.
' Most handlers use On Error Resume Next, so a failing statement is skipped and the next one runs.
' Two helpers at the end marshal result columns onto other list views from worker threads.
Imports System.Web
Imports System.Management
Imports System.Data.OleDb

Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below attach to these controls' events.
    ''' </summary>
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents Button102 As System.Windows.Forms.Button
    Friend WithEvents Button103 As System.Windows.Forms.Button
    Friend WithEvents Button104 As System.Windows.Forms.Button
    Friend WithEvents Button105 As System.Windows.Forms.Button
    Friend WithEvents ListView25 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button95 As System.Windows.Forms.Button
    Friend WithEvents ListView14 As System.Windows.Forms.ListView
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents ListView21 As System.Windows.Forms.ListView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

    ''' <summary>
    ''' Children may be added only under a level-0 node, which keeps the category tree two levels
    ''' deep. checknode1 returns the new id when it is positive, -1 for a duplicate, and 0 after an
    ''' error; for 0 no node is added and no message is shown.
    ''' </summary>
    Private Sub mnuAddNode_Click(sender As Object, e As EventArgs) Handles mnuAddNode.Click
        On Error Resume Next
        If TreeView7.SelectedNode.Level > 0 Then
            MsgBox("只允许添加根目录的下级分类", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim newNd As New TreeNode
        Dim parentNd As TreeNode, ndname As String, ndtxt As String

        parentNd = TreeView7.SelectedNode
        If IsNothing(parentNd) Then
            Exit Sub
        Else
            ndname = parentNd.Name
        End If
        ndtxt = InputBox("输入要添加的下级分类", "提示")
        If ndtxt <> "" Then
            ' The integer result is kept as a string and compared numerically through implicit
            ' conversion. A positive value becomes the node's Name, which other handlers read back
            ' with CInt as the category id.
            Dim myid As String = checknode1(ndname, ndtxt, TreeView7.SelectedNode.Level + 1)
            If myid > 0 Then
                newNd.Name = myid
                newNd.Text = ndtxt
                newNd.SelectedImageKey = 0
                newNd.ImageKey = 1
                TreeView7.SelectedNode.Nodes.Add(newNd)
                TreeView7.SelectedNode.Expand()
            ElseIf myid = -1 Then
                MsgBox("您添加的分类名称已经存在，请更换。", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Inserts a category row without checking for duplicates and without returning its id. The
    ''' title is a bound parameter, while the parent id and level are concatenated after CInt, so a
    ''' non-numeric pndid raises an error that is swallowed.
    ''' </summary>
    Private Sub addnode(ndtxt As String, pndid As String, level As Integer)
        On Error Resume Next
        If BaseFun.myConn.State = 0 Then
            BaseFun.myConn.Open()
        End If
        Dim myCommand As New OleDbCommand
        Dim mysql As String
        myCommand.Connection = BaseFun.myConn
        mysql = "insert into siteclass (title,parentid,classlevel) values (?," & CInt(pndid) & "," & level & ")"
        myCommand.CommandText = mysql
        myCommand.Parameters.AddWithValue("?", ndtxt)
        myCommand.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Returns -1 if the parent already has a category with this title. Otherwise it inserts the
    ''' row and returns the largest id in siteclass, which it treats as the id of the new row.
    ''' </summary>
    Private Function checknode1(ndname As String, ndtxt As String, level As Integer) As Integer
        On Error Resume Next
        If BaseFun.myConn.State = 0 Then
            BaseFun.myConn.Open()
        End If
        Dim myCommand As New OleDbCommand
        Dim mydr As OleDbDataReader
        Dim mysql As String
        myCommand.Connection = BaseFun.myConn
        mysql = "select * from siteclass where title = ? and parentid = " & CInt(ndname)
        myCommand.CommandText = mysql
        myCommand.Parameters.AddWithValue("?", ndtxt.Trim)
        mydr = myCommand.ExecuteReader
        If mydr.HasRows Then
            ' The string "-1" is converted to the Integer return value -1.
            checknode1 = "-1"
            mydr.Close()
            Exit Function
        Else
            ' The reader must be closed before the same connection runs another command.
            mydr.Close()
            mysql = "insert into siteclass (title,parentid,classlevel) values (?," & CInt(ndname) & "," & level & ")"
            myCommand.CommandText = mysql
            ' OleDb parameters bind by position, so the select's parameter is cleared first; a
            ' leftover one would shift the insert's values.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("?", ndtxt)
            myCommand.ExecuteNonQuery()
            mysql = "select max(id) from siteclass "
            myCommand.CommandText = mysql
            myCommand.Parameters.Clear()
            mydr = myCommand.ExecuteReader
            mydr.Read()
            checknode1 = CInt(mydr(0))
            mydr.Close()
            myCommand.Dispose()
        End If
        ' After any error the result is 0, which the caller treats as neither success nor
        ' duplicate.
        If Err.Number <> 0 Then checknode1 = 0
    End Function

    ''' <summary>
    ''' Adds a website to the category whose id is in txtsiteclass, which is set when a tree node is
    ''' clicked.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        On Error Resume Next
        If txtsiteclass.Text = "" Then
            MsgBox("请首先选择一个网站分类", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim tmptxt As String = InputBox("格式为：网站URL#网站名称" & Chr(13) & Chr(10) & "示例：www.sohu.com#搜狐", "请输入网站url和名称")
        If tmptxt <> "" Then
            Dim myurl As String = "", myname As String = ""
            myurl = tmptxt.Split("#")(0)
            If InStr(myurl, ".") > 0 AndAlso InStr(tmptxt, "#") > 0 Then
                myname = tmptxt.Split("#")(1)
                myurl = Replace(myurl.Trim.ToLower, "http://", "")
                If BaseFun.myConn.State = 0 Then
                    BaseFun.myConn.Open()
                End If
                Dim myCommand As New OleDbCommand
                Dim mydr As OleDbDataReader
                Dim mysql As String
                myCommand.Connection = BaseFun.myConn
                mysql = "select * from website where url = ?"
                myCommand.CommandText = mysql
                myCommand.Parameters.AddWithValue("?", myurl)
                mydr = myCommand.ExecuteReader
                If mydr.HasRows Then
                    MsgBox("您添加的网站url已经存在，请换一个！", MsgBoxStyle.Information, "提示")
                Else
                    ' Ids 1 and 2 are the two root categories, so they are their own parent. For
                    ' any other id, pclassid is that category's parentid read from siteclass.
                    If txtsiteclass.Text = "1" Or txtsiteclass.Text = "2" Then
                        mysql = "insert into website (url,title,classid,pclassid) values (?,?," & txtsiteclass.Text & "," & txtsiteclass.Text & ")"
                    Else
                        Dim pid As Integer = DbFun.db_query("siteclass", "parentid", "id=" & txtsiteclass.Text)
                        mysql = "insert into website (url,title,classid,pclassid) values (?,?," & txtsiteclass.Text & "," & pid & ")"
                    End If

                    mydr.Close()
                    myCommand.CommandText = mysql
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("?", myurl)
                    myCommand.Parameters.AddWithValue("?", myname)
                    myCommand.ExecuteNonQuery()
                    ListView14.Items.Add(myurl)
                    ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(myname)
                    ' The Tag is the website id that the edit, delete and move handlers put into
                    ' their SQL. It is taken as the largest site id right after the insert.
                    ListView14.Items(ListView14.Items.Count - 1).Tag = BaseLink.GetMaxSiteId()
                End If
                mydr.Close()
                myCommand.Dispose()
            Else
                MsgBox("URL格式不正确", MsgBoxStyle.Information, "提示")
            End If
        End If

    End Sub
    ''' <summary>
    ''' The list fills the panel minus margins, and the buttons sit 12 pixels below it. For example,
    ''' a panel height of 300 gives a list height of 260 and a button top of 272.
    ''' </summary>
    Private Sub Panel13_Resize(sender As Object, e As EventArgs) Handles Panel13.Resize
        On Error Resume Next
        ListView21.Width = Panel13.Width - 6
        ListView21.Height = Panel13.Height - 40
        Button1.Top = ListView21.Height + 12
        Button2.Top = ListView21.Height + 12
        Button3.Top = ListView21.Height + 12
    End Sub
    ''' <summary>
    ''' For example, a group box height of 400 gives a list height of 250, a button top of 278 and a
    ''' GroupBox34 top of 310.
    ''' </summary>
    Private Sub GroupBox35_Resize(sender As Object, e As EventArgs) Handles GroupBox35.Resize
        On Error Resume Next
        ListView25.Width = GroupBox35.Width - 12
        GroupBox34.Width = GroupBox35.Width - 12
        ListView25.Height = GroupBox35.Height - 150
        GroupBox34.Top = ListView25.Height + 60
        Button102.Top = ListView25.Height + 28
        Button103.Top = ListView25.Height + 28
        Button104.Top = ListView25.Height + 28
        Button105.Top = ListView25.Height + 28
    End Sub

    Private Sub Button61_MouseDown(sender As Object, e As MouseEventArgs) Handles Button61.MouseDown
        ' The menu opens at the click point, relative to the button.
        ContextMenuStrip2.Show(Button61, e.Location)
    End Sub
    Private Sub ListView14_DoubleClick(sender As Object, e As EventArgs) Handles ListView14.DoubleClick
        On Error Resume Next
        ' The prompt is prefilled with the selected row's current "url#name".
        Dim tmptxt As String = InputBox("格式为：网站URL#网站名称" & Chr(13) & Chr(10) & "示例：www.sohu.com#搜狐", "修改网站url和名称", ListView14.SelectedItems(0).Text & "#" & ListView14.SelectedItems(0).SubItems(1).Text)
        If tmptxt <> "" Then
            ' InStr returns a position, and any nonzero value counts as True.
            If InStr(tmptxt, "#") Then
                Dim myurl As String
                Dim myname As String
                myurl = tmptxt.Split("#")(0)
                ' Only the text between the first and second "#" is kept. For example, "a.com#x#y"
                ' gives the name "x".
                myname = tmptxt.Split("#")(1)
                myurl = Replace(myurl.Trim.ToLower, "http://", "")

                If BaseFun.myConn.State = 0 Then
                    BaseFun.myConn.Open()
                End If
                Dim myCommand As New OleDbCommand
                Dim mydr As OleDbDataReader
                Dim mysql As String
                myCommand.Connection = BaseFun.myConn
                ' The second parameter excludes the row's own current URL, so saving an unchanged
                ' URL does not count as a duplicate.
                mysql = "select * from website where url = ? and url <> ?"
                myCommand.CommandText = mysql
                myCommand.Parameters.AddWithValue("?", myurl)
                myCommand.Parameters.AddWithValue("?", ListView14.SelectedItems(0).Text)
                mydr = myCommand.ExecuteReader
                If mydr.HasRows Then
                    MsgBox("您添加的网站url已经存在，请换一个！", MsgBoxStyle.Information, "提示")
                Else
                    mysql = "update website set url = ?, title = ? where id = " & ListView14.SelectedItems(0).Tag
                    mydr.Close()
                    myCommand.CommandText = mysql
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("?", myurl)
                    myCommand.Parameters.AddWithValue("?", myname)
                    myCommand.ExecuteNonQuery()
                    ListView14.SelectedItems(0).Text = myurl
                    ' The name sub-item is replaced by removing it and appending the new value.
                    ListView14.SelectedItems(0).SubItems.RemoveAt(1)
                    ListView14.SelectedItems(0).SubItems.Add(myname)
                End If

                mydr.Close()
                myCommand.Dispose()
            Else
                MsgBox("格式不正确", MsgBoxStyle.Information, "提示")
            End If
        End If
    End Sub

    Private Sub TreeView7_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView7.NodeMouseClick
        On Error Resume Next
        ' Category switching is refused while status1 shows that an operation is running.
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ListView14.Items.Clear()
        ' txtsiteclass holds the selected category id for the add and list handlers.
        txtsiteclass.Text = e.Node.Name
        Dim GroupBox32Index As Integer
        If BaseFun.myConn.State = 0 Then
            BaseFun.myConn.Open()
        End If
        Dim myCommand As New OleDbCommand
        Dim mydr As OleDbDataReader
        Dim mysql As String
        myCommand.Connection = BaseFun.myConn
        ' For root ids 1 and 2, pclassid selects every site whose parent is that root, including
        ' sites in its subcategories. For deeper ids, classid selects only that category's own
        ' sites.
        If CInt(e.Node.Name) < 3 Then
            mysql = "select * from website where pclassid = " & CInt(e.Node.Name)
            If CInt(e.Node.Name) = 1 Then
                GroupBox32.Text = "我的网站列表"
            ElseIf CInt(e.Node.Name) = 2 Then
                GroupBox32.Text = "我关注网站列表"
            End If
        Else
            mysql = "select * from website where classid = " & CInt(e.Node.Name)
        End If

        myCommand.CommandText = mysql
        mydr = myCommand.ExecuteReader
        Do While mydr.Read
            ListView14.Items.Add(Replace(mydr("url"), "http://", ""))
            ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(mydr("title"))
            ' Column 0 is stored in the Tag as the row's website id. Every loaded row starts
            ' checked.
            ListView14.Items(ListView14.Items.Count - 1).Tag = mydr(0)
            ListView14.Items(ListView14.Items.Count - 1).Checked = True
        Loop
        mydr.Close()

        ' Combo entries end in "(id)" so that Button96 can read the id back out. The index of the
        ' entry matching the current category is tracked as the combo is filled.
        ComboBox21.Items.Clear()
        Dim comboxindex As Integer = 0
        mysql = "select * from siteclass where parentid =1"
        myCommand.CommandText = mysql
        mydr = myCommand.ExecuteReader
        ComboBox21.Items.Add("我的网站(1)")
        If CInt(txtsiteclass.Text) = 1 Then
            GroupBox32Index = 0
        End If
        ' Example: root 1 has children 5 and 6, and root 2 has child 7. The combo indexes are then
        ' 0 for root 1, 1 for 5, 2 for 6, 3 for root 2 and 4 for 7. Selecting category 6 gives
        ' index 2, and an id that is not found leaves index 0.
        Do While mydr.Read
            ComboBox21.Items.Add("|-- " & mydr("title") & "(" & mydr(0) & ")")
            comboxindex += 1
            If mydr(0) = CInt(txtsiteclass.Text) Then
                GroupBox32Index = comboxindex
            End If
        Loop
        mydr.Close()

        mysql = "select * from siteclass where parentid =2"
        myCommand.CommandText = mysql
        mydr = myCommand.ExecuteReader
        ComboBox21.Items.Add("我关注的网站(2)")
        comboxindex += 1
        If CInt(txtsiteclass.Text) = 2 Then
            GroupBox32Index = comboxindex
        End If
        Do While mydr.Read
            ComboBox21.Items.Add("|-- " & mydr("title") & "(" & mydr(0) & ")")
            comboxindex += 1
            If mydr(0) = CInt(txtsiteclass.Text) Then
                GroupBox32Index = comboxindex
            End If
        Loop
        mydr.Close()
        myCommand.Dispose()

        ComboBox21.SelectedIndex = GroupBox32Index
    End Sub

    ''' <summary>
    ''' Deletes the checked websites after a single confirmation. flag1 records that the user has
    ''' already said yes, so the prompt is not repeated.
    ''' </summary>
    Private Sub Button62_Click(sender As Object, e As EventArgs) Handles Button62.Click
        Dim flag1 As Integer
        Dim isok As Boolean
        On Error Resume Next
        If BaseFun.myConn.State = 0 Then
            BaseFun.myConn.Open()
        End If
        Dim myCommand As New OleDbCommand
        myCommand.Connection = BaseFun.myConn

        Dim i As Integer
        Dim mysql As String
        ' Each pass deletes and removes the first checked row, then restarts with Continue Do.
        ' Removing an item shifts the indexes, and the For bound was fixed before the removal.
        ' Once no checked row remains, the inner loop finds nothing and Exit Do ends the loop.
        Do While 1 = 1
            i = 0
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items(i).Checked = True Then
                    isok = True
                    Exit For
                End If
            Next
            If isok = True Then
                If flag1 < 1 Then
                    If MsgBox("确实要删除这些网站吗？删除后", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                        flag1 = 1
                    Else
                        Exit Sub
                    End If
                End If
                For i = 0 To ListView14.Items.Count - 1
                    If ListView14.Items(i).Checked = True Then
                        If flag1 > 0 Then
                            mysql = "delete * from website where id = " & ListView14.Items(i).Tag
                            myCommand.CommandText = mysql
                            ' Clearing Err first means the check below sees only this delete's
                            ' error. On failure the remaining rows are left in place.
                            Err.Clear()
                            myCommand.ExecuteNonQuery()
                            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "提示") : Exit Sub
                            ListView14.Items.Remove(ListView14.Items(i))
                            Continue Do
                        End If
                    End If
                Next
            Else
                MsgBox("请选择您要删除的网站(列表打钩)！", MsgBoxStyle.Information, "提示")
            End If
            Exit Do
        Loop
    End Sub
    Private Sub Button95_Click(sender As Object, e As EventArgs) Handles Button95.Click
        Dim i As Integer
        ' The button caption doubles as the toggle state between check all and uncheck all.
        If Button95.Text = "全选" Then
            For i = 0 To ListView14.Items.Count - 1
                ListView14.Items(i).Checked = True
            Next
            Button95.Text = "全不选"
        Else
            For i = 0 To ListView14.Items.Count - 1
                ListView14.Items(i).Checked = False
            Next
            Button95.Text = "全选"
        End If
    End Sub
    ''' <summary>
    ''' Moves the checked websites to the category chosen in ComboBox21.
    ''' </summary>
    Private Sub Button96_Click(sender As Object, e As EventArgs) Handles Button96.Click
        On Error Resume Next
        If BaseFun.myConn.State = 0 Then
            BaseFun.myConn.Open()
        End If
        Dim myCommand As New OleDbCommand
        myCommand.Connection = BaseFun.myConn

        Dim i As Integer
        Dim mysql As String
        Dim isok As Boolean

        For i = 0 To ListView14.Items.Count - 1
            If ListView14.Items(i).Checked = True Then
                isok = True
                Exit For
            End If
        Next

        If isok = True Then
            ' The parentheses are passed as delimiters to BaseFun.GetMemo to get the id written in
            ' the combo entry.
            Dim tmpid As Integer = BaseFun.GetMemo(ComboBox21.Text.Trim, "(", ")")

            Dim pid As Integer
            ' For a subcategory, pclassid is its parent. For root 1 or 2, the root is its own
            ' pclassid, matching the rule used when sites are added.
            If tmpid > 2 Then
                pid = DbFun.db_query("siteclass", "parentid", " id = " & tmpid)
            Else
                pid = tmpid
            End If

            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items(i).Checked = True Then
                    mysql = "update website set classid = " & tmpid & ",pclassid = " & pid & "  where id = " & ListView14.Items(i).Tag
                    DbFun.db_do(mysql)
                End If
            Next
            MsgBox("更改成功！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("请选择您要更改分类的网站(列表打钩)！", MsgBoxStyle.Information, "提示")
        End If
    End Sub


    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' TextBox2 on the Addsite dialog is set to "1" before the dialog is shown modally.
        Addsite.TextBox2.Text = "1"
        Addsite.ShowDialog()
    End Sub
    ''' <summary>
    ''' When called from a worker thread, the method re-invokes itself on the UI thread with the
    ''' same arguments. It then appends four columns to row v0, given as an index string, in both
    ''' ListView18 and ListView15.
    ''' </summary>
    Private Sub SetSeo1(ByVal v0 As String, ByVal V1 As String, ByVal V2 As String, ByVal V3 As String, ByVal v4 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim ets As New SetTextDelegate4(AddressOf SetSeo1)
            Me.Invoke(ets, New Object() {v0, V1, V2, V3, v4})
        Else
            ListView18.Items(CInt(v0)).SubItems.Add(V1)
            ListView18.Items(CInt(v0)).SubItems.Add(V2)
            ListView18.Items(CInt(v0)).SubItems.Add(V3)
            ListView18.Items(CInt(v0)).SubItems.Add(v4)

            ListView15.Items(CInt(v0)).SubItems.Add(V1)
            ListView15.Items(CInt(v0)).SubItems.Add(V2)
            ListView15.Items(CInt(v0)).SubItems.Add(V3)
            ListView15.Items(CInt(v0)).SubItems.Add(v4)
        End If
    End Sub
    ''' <summary>
    ''' Appends three columns to row v0 in ListView19 and ListView13, then a fourth combined column
    ''' built from v4, v5 and v6.
    ''' </summary>
    Private Sub SetSeo(ByVal v0 As String, ByVal V1 As String, ByVal V2 As String, ByVal V3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim ets As New SetTextDelegate5(AddressOf SetSeo)
            Me.Invoke(ets, New Object() {v0, V1, V2, V3, v4, v5, v6})
        Else
            ListView19.Items(CInt(v0)).SubItems.Add(V1)
            ListView19.Items(CInt(v0)).SubItems.Add(V2)
            ListView19.Items(CInt(v0)).SubItems.Add(V3)

            ListView13.Items(CInt(v0)).SubItems.Add(V1)
            ListView13.Items(CInt(v0)).SubItems.Add(V2)
            ListView13.Items(CInt(v0)).SubItems.Add(V3)

            ' If all three values are "-", a single "-" is shown. Otherwise, for example, v4="3",
            ' v5="10" and v6="50" give "周:3 月:10 年:50".
            If v4 = "-" And v5 = "-" And v6 = "-" Then
                ListView19.Items(CInt(v0)).SubItems.Add("-")
                ListView13.Items(CInt(v0)).SubItems.Add("-")
            Else
                ListView19.Items(CInt(v0)).SubItems.Add("周:" & v4 & " 月:" & v5 & " 年:" & v6)
                ListView13.Items(CInt(v0)).SubItems.Add("周:" & v4 & " 月:" & v5 & " 年:" & v6)
            End If
        End If
    End Sub
End Class
End Namespace
