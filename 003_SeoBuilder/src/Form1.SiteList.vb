' Runs the main form's site-management screen. It guards tab navigation with the busy text in
' status1, loads the site-class tree and the website URL lists from an OLE DB database at startup,
' and recalculates layouts on resize. It also adds, edits, deletes and reclassifies website rows
' shown in ListView14. Every database step goes through the shared connection myConn, which each
' handler opens if it is closed. Classes live in siteclass and are linked by id and parentid; each
' website row stores its classid and that class's parent as pclassid. Each ListView14 item keeps
' its website id in Tag, which the edit, delete and reclassify handlers use to target rows.
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the clicked node's Name key to a page of TabControl3. Node "13" opens page 3 and "21"
    ''' opens page 2, so keys and page order do not run in parallel. Names not listed leave the
    ''' current page unchanged. Nothing switches while status1 shows the in-progress text.
    ''' </summary>
    Private Sub TreeView2_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseClick
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", vbInformation, "提示")
            Exit Sub
        End If
        Dim nodetext As String = e.Node.Name
        Select Case nodetext
            Case "1", "11"
                TabControl3.SelectedIndex = 0
            Case "12"
                TabControl3.SelectedIndex = 1
            Case "13"
                TabControl3.SelectedIndex = 3
            Case "21"
                TabControl3.SelectedIndex = 2

            Case "2", "22"
                TabControl3.SelectedIndex = 4
            Case "23"
                TabControl3.SelectedIndex = 5
            Case "24"
                TabControl3.SelectedIndex = 6
            Case "3"
                TabControl3.SelectedIndex = 7
        End Select

    End Sub

    ''' <summary>
    ''' Switches TabControl1 to page 1, refusing while an operation is still in progress.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", vbInformation, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Switches TabControl1 to page 3 under the same in-progress guard.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", vbInformation, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 3
    End Sub

    ''' <summary>
    ''' Starts one of two helper executables in the baidukey folder, chosen by a case-insensitive
    ''' match on BaseFun.SoftKey. User, password and lblexp's text are passed as space-separated
    ''' arguments, and window style 1 opens it normally with focus. A missing executable is
    ''' swallowed by On Error Resume Next.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        On Error Resume Next
        If BaseFun.SoftKey.ToLower = "dradatix" Then

            Shell(Application.StartupPath & "\baidukey\深度百度关键词助手.exe " & setting_user & " " & setting_pass & " " & Me.lblexp.Text, 1)
            Exit Sub
        Else
            Shell(Application.StartupPath & "\baidukey\百度关键词助手.exe " & setting_user & " " & setting_pass & " " & Me.lblexp.Text, 1)

        End If

    End Sub

    ''' <summary>
    ''' Switches TabControl1 to page 2 under the same in-progress guard.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", vbInformation, "提示")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' Closing needs both an OK confirmation and no running operation; otherwise e.Cancel keeps the
    ''' form open.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MessageBox.Show("您确定要退出系统吗！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            If status1.Text = "进行中..." Then
                MsgBox("请选停止进行中的操作！", vbInformation, "提示")
                e.Cancel = True
            Else
                ' The tray icon is disposed before End so it does not linger in the notification
                ' area once the process is terminated.
                Me.NotifyIcon1.Dispose()
                End
            End If

        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Startup order matters: the connection comes first, then the class tree and URL lists, then
    ''' InitSoft and InitReg. Titles, browser pages and the isload flag follow, with isload set last
    ''' of all.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim myDataReader As OleDbDataReader

        Dim cmdstr As String
        TabControl1.Location = New System.Drawing.Point(2, 26)
        TabControl1.SelectedIndex = 0
        GetConnected()
        ' OleDbConnection is a reference type, so after this assignment dbconn and myConn name the
        ' same connection.
        dbconn = myConn
        ' Parent id 0 with no node selects the top-level rows and adds them straight to TreeView7;
        ' FillNode recurses from there.
        FillNode(0, Nothing)
        Timer1.Enabled = False

        ComboBox23.SelectedIndex = 3

        cmdstr = "select url from website order by id "
        ' One reader pass feeds both ComboBox2 and ComboBox3, so they hold the same URLs in id
        ' order.
        myDataReader = db_record(cmdstr)

        While myDataReader.Read
            ComboBox2.Items.Add(myDataReader(0))
            ComboBox3.Items.Add(myDataReader(0))
        End While

        ' Only one reader can be open on an OleDb connection at a time, so this one is closed
        ' before later calls reuse myConn.
        myDataReader.Close()
        InitSoft()
        InitReg()

        HardCode = GetMac()

        ComboBox8.SelectedIndex = 0
        ComboBox4.SelectedIndex = 0
        ' One specific soft name leaves BaseName out. The tray text has no space before V while
        ' the window title does; for SoftName "X" and ver "2.1" they read "XV2.1" and "X V2.1".
        If SoftName = "亿奇SEO工具" Then
            Me.NotifyIcon1.Text = SoftName & "V" & ver
            Me.Text = SoftName & " V" & ver
        Else
            Me.NotifyIcon1.Text = SoftName & BaseName & "V" & ver
            Me.Text = SoftName & BaseName & " V" & ver
        End If

        ' Suppressing script errors keeps the loaded pages from raising script error dialogs.
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser2.ScriptErrorsSuppressed = True
        WebBrowser3.ScriptErrorsSuppressed = True
        WebBrowser4.ScriptErrorsSuppressed = True
        WebBrowser1.Navigate(Application.StartupPath & "\loginweb\login.html")
        WebBrowser2.Navigate(Application.StartupPath & "\loginweb\htm\htm2ubb.htm")
        WebBrowser3.Navigate(Application.StartupPath & "\loginweb\htm\js.htm")
        ' An empty SoftKey loads the generic version page; otherwise the page is taken from a
        ' subfolder named after the key.
        If SoftKey = "" Then
            WebBrowser4.Navigate("http://update.dalrenix.com/seobuilder/ver.htm")
        Else
            WebBrowser4.Navigate("http://update.dalrenix.com/seobuilder/" & SoftKey & "/ver.htm")
        End If

        isload = True
    End Sub

    ''' <summary>
    ''' Builds the class tree depth-first, running one query per node. Column 0 becomes the node
    ''' Name and column 1 its Text, so this relies on siteclass's column order. Rows id 1 (parent 0)
    ''' and id 11 (parent 1) give a root "1" holding child "11".
    ''' </summary>
    Private Sub FillNode(ByVal pid As String, ByVal node As TreeNode)
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim cmd As New OleDbCommand
        cmd.Connection = myConn
        Dim reader As OleDbDataReader
        Dim sqlstr As String = "select * from siteclass where parentid = " & pid
        cmd.CommandText = sqlstr
        reader = cmd.ExecuteReader()


        While reader.Read()

            Dim ndtmp As New TreeNode
            ndtmp.Text = reader(1)
            ndtmp.Name = reader(0)
            If node Is Nothing Then
                TreeView7.Nodes.Add(ndtmp)
            Else
                node.Nodes.Add(ndtmp)
            End If


            ' Recursing with the new node attaches that row's children before the next sibling is
            ' read.
            FillNode(reader(0), ndtmp) '递归

        End While
        reader.Close()
        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Sizes follow the form. A form 800 by 600 gives TabControl1 790 by 580 and WebBrowser1 a
    ''' height of 520.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        TabControl1.Width = Me.Width - 10
        TabControl1.Height = Me.Height - 20
        WebBrowser1.Height = Me.Height - 80
        GroupBox12.Left = Me.Width - GroupBox2.Width - 30
    End Sub

    ''' <summary>
    ''' A TabPage22 height of 500 gives GroupBox32 and TabControl19 a height of 424; the width
    ''' subtracts 250.
    ''' </summary>
    Private Sub TabPage22_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage22.Resize
        On Error Resume Next
        GroupBox32.Height = TabPage22.Height - 76
        TabControl19.Height = TabPage22.Height - 76
        TabControl19.Width = TabPage22.Width - 250
    End Sub

    ''' <summary>
    ''' Button127 is placed first because CheckBox1 and Panel14 derive from it. ListView14's height
    ''' is set before the row of buttons under it. At a height of 600, Button127 sits at 535,
    ''' ListView14 is 450 tall, Button60 sits at 475 and CheckBox1 at 580.
    ''' </summary>
    Private Sub GroupBox32_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox32.Resize
        On Error Resume Next

        Button127.Top = GroupBox32.Height - 65
        Button128.Top = GroupBox32.Height - 65
        ListView14.Height = GroupBox32.Height - 150
        Button60.Top = ListView14.Height + 25
        Button61.Top = ListView14.Height + 25
        Button62.Top = ListView14.Height + 25
        Button95.Top = ListView14.Height + 25
        Label48.Top = ListView14.Height + 62
        ComboBox21.Top = ListView14.Height + 58
        Button96.Top = ListView14.Height + 56
        CheckBox1.Top = Button127.Top + 45
        Panel14.Top = Button127.Top + 32

    End Sub



    ''' <summary>
    ''' A TabPage29 height of 400 gives ListView19 a height of 290 and puts GroupBox19 at 298, just
    ''' below it.
    ''' </summary>
    Private Sub TabPage29_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage29.Resize
        On Error Resume Next


        ListView19.Width = TabPage29.Width - 20
        GroupBox19.Width = TabPage29.Width - 20
        ListView19.Height = TabPage29.Height - 110
        GroupBox19.Top = ListView19.Height + 8
    End Sub

    ''' <summary>
    ''' Classes are only added under a level-0 node, so the tree stays at most two levels deep below
    ''' the roots.
    ''' </summary>
    Private Sub mnuAddNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddNode.Click
        On Error Resume Next

        If TreeView7.SelectedNode.Level > 0 Then
            MsgBox("只允许添加根目录的下级分类", vbInformation, "提示")
            Exit Sub
        End If

        Dim cls As New TreeNode
        Dim node As TreeNode
        Dim treetxt As String
        Dim txtparentid As String
        Dim nodename As String
        node = TreeView7.SelectedNode
        If node Is Nothing Then
            Exit Sub
        Else
            treetxt = InputBox("输入要添加的下级分类", "提示")
        End If
        ' Cancelling InputBox returns an empty string, so nothing is added.
        If treetxt <> "" Then
            ' checknode1 both checks for a duplicate and inserts the row. It returns -1 for a
            ' duplicate, otherwise the new id, which becomes the node Name to match the keys
            ' FillNode assigns.
            nodename = checknode1(node.Name, treetxt, TreeView7.SelectedNode.Level + 1)
            If nodename >= 0 Then
                cls.Name = nodename
                cls.Text = treetxt.Trim

                cls.SelectedImageKey = 0
                cls.ImageKey = 1
                TreeView7.SelectedNode.Nodes.Add(cls)
                TreeView7.SelectedNode.Expand()
            Else
                MsgBox("您添加的分类名称已经存在，请更换。", vbInformation, "提示")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Inserts a class row with the title bound as a parameter. The parent id and level are
    ''' concatenated as numbers, with CInt applied to the parent id. No id is returned.
    ''' </summary>
    Private Sub addnode(ByVal ndtxt As String, ByVal pndid As String, ByVal level As Integer)
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim cmd As New OleDbCommand
        cmd.Connection = myConn
        Dim sqlstr = "insert into siteclass (title,parentid,classlevel) values (?," & CInt(pndid) & "," & level & ")"
        cmd.CommandText = sqlstr
        cmd.Parameters.AddWithValue("@title", ndtxt)
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Duplicates are matched on the trimmed title under the same parent only, so the same title
    ''' may exist under different parents. For parent "1" and title " News ", the code inserts
    ''' ("News", 1, level) and returns max(id), say 12.
    ''' </summary>
    Private Function checknode1(ByVal ndname As String, ByVal ndtxt As String, ByVal level As Integer) As Integer
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim cmd As New OleDbCommand
        cmd.Connection = myConn
        Dim reader As OleDbDataReader

        Dim sqlstr As String = "select * from siteclass where title = ? and parentid = " & CInt(ndname)
        cmd.CommandText = sqlstr
        cmd.Parameters.AddWithValue("@title", ndtxt.Trim)
        reader = cmd.ExecuteReader()
        If reader.HasRows Then
            checknode1 = -1
            reader.Close()
            cmd.Dispose()
        Else
            reader.Close()
            sqlstr = "insert into siteclass (title,parentid,classlevel) values (?," & CInt(ndname) & "," & level & ")"
            ' OleDb binds ? placeholders by position rather than name, so parameters are cleared
            ' before each new statement on the reused command.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@title", ndtxt.Trim)
            cmd.CommandText = sqlstr
            cmd.ExecuteNonQuery()
            ' The new id is read as the largest id straight after the insert, which assumes ids
            ' grow.
            sqlstr = "select max(id) from siteclass "
            cmd.Parameters.Clear()
            cmd.CommandText = sqlstr
            reader = cmd.ExecuteReader()
            reader.Read()
            checknode1 = reader(0)
            reader.Close()
            cmd.Dispose()

        End If

    End Function

    ''' <summary>
    ''' Adds a website from "URL#name" input. The free edition blocks the add once website already
    ''' holds three or more rows.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        On Error Resume Next

        If lblver.Text = "免费版" Then
            Dim sqlstr = "select count(*) from website "

            If myConn.State = ConnectionState.Closed Then
                myConn.Open()
            End If
            Dim cmd = New OleDbCommand
            cmd.Connection = myConn
            cmd.CommandText = sqlstr
            Dim reader = cmd.ExecuteReader()
            reader.Read()
            If reader(0) >= 3 Then
                MsgBox("免费版最多支持三个网站，请升级正式版！", vbInformation, "提示")
                Exit Sub
            End If
            reader.Close()


        End If


        Dim txt As String
        If txtsiteclass.Text = "" Then
            MsgBox("请首先选择一个网站分类", vbInformation, "提示")
            Exit Sub
        End If
        txt = InputBox("格式为：网站URL#网站名称" & vbCrLf & "示例：www.sohu.com#搜狐", "请输入网站url和名称")


        Dim title As String = ""
        Dim url As String = ""

        If txt <> "" Then
            ' The URL must contain a dot. Without a '#' there is no index 1, and On Error Resume
            ' Next skips that assignment, so the title stays empty.
            url = txt.Split("#"c)(0)
            If InStr(url, ".") > 0 Then
                title = txt.Split("#"c)(1)
                url = Replace(url.Trim.ToLower, "http://", "")
                If myConn.State = ConnectionState.Closed Then
                    myConn.Open()
                End If
                Dim reader As OleDbDataReader
                Dim cmd As New OleDbCommand
                cmd.Connection = myConn
                Dim sqlstr As String = "select * from website where url = ?"

                cmd.CommandText = sqlstr
                cmd.Parameters.AddWithValue("@url", url)
                reader = cmd.ExecuteReader()
                If reader.HasRows Then
                    MsgBox("您添加的网站url已经存在，请换一个！", vbInformation, "提示")
                Else
                    Dim pid As Integer
                    ' Classes 1 and 2 are top-level, so each is its own pclassid. Any other class
                    ' gets its parent from siteclass.
                    If txtsiteclass.Text = "1" Or txtsiteclass.Text = "2" Then
                        sqlstr = "insert into website (url,title,classid,pclassid) values (?,?," & txtsiteclass.Text & "," & txtsiteclass.Text & ")"
                    Else
                        pid = db_query("siteclass", "parentid", "id=" & txtsiteclass.Text)
                        sqlstr = "insert into website (url,title,classid,pclassid) values (?,?," & txtsiteclass.Text & "," & pid & ")"
                    End If
                    reader.Close()
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@url", url)
                    cmd.Parameters.AddWithValue("@title", title)
                    cmd.CommandText = sqlstr
                    ' Err is cleared so the check below sees only this insert. On failure the
                    ' handler stops before touching the list, keeping the list in step with the
                    ' table.
                    Err.Clear()
                    cmd.ExecuteNonQuery()
                    If Err.Number <> 0 Then
                        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
                        Exit Sub
                    End If
                    Me.ListView14.Items.Add(url)
                    ListView14.Items(Me.ListView14.Items.Count - 1).SubItems.Add(title)
                    ' The Tag holds the stored id, which the edit, delete and reclassify handlers
                    ' use in their where clauses.
                    ListView14.Items(Me.ListView14.Items.Count - 1).Tag = BaseLink.GetMaxSiteId()
                End If
                reader.Close()
                cmd.Dispose()
            Else
                MsgBox("URL格式不正确", vbInformation, "提示")
            End If

        End If


    End Sub

    ''' <summary>
    ''' A Panel13 height of 300 gives ListView21 a height of 260 and puts the three buttons at 272.
    ''' </summary>
    Private Sub Panel13_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel13.Resize
        On Error Resume Next
        ListView21.Width = Panel13.Width - 6
        ListView21.Height = Panel13.Height - 40
        Button1.Top = ListView21.Height + 12
        Button2.Top = ListView21.Height + 12
        Button3.Top = ListView21.Height + 12
    End Sub


    ''' <summary>
    ''' A GroupBox35 height of 500 gives ListView25 a height of 350, puts the buttons at 378 and
    ''' places GroupBox34 at 410.
    ''' </summary>
    Private Sub GroupBox35_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox35.Resize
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


    ''' <summary>
    ''' Any mouse press on Button61 opens ContextMenuStrip2 at the press point, relative to the
    ''' button.
    ''' </summary>
    Private Sub Button61_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button61.MouseDown
        ContextMenuStrip2.Show(Button61, e.Location)

    End Sub

    ''' <summary>
    ''' The prompt is prefilled with the selected item's "url#title", using the same cleanup as
    ''' adding.
    ''' </summary>
    Private Sub ListView14_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView14.DoubleClick
        On Error Resume Next

        Dim txt As String
        txt = InputBox("格式为：网站URL#网站名称" & vbCrLf & "示例：www.sohu.com#搜狐", "修改网站url和名称", ListView14.SelectedItems(0).Text & "#" & ListView14.SelectedItems(0).SubItems(1).Text)
        If txt = "" Then Exit Sub
        Dim title As String
        Dim url As String
        Dim sqlstr As String
        If InStr(txt, "#") <> 0 Then
            url = txt.Split("#"c)(0)
            title = txt.Split("#"c)(1)
            url = Replace(url.Trim.ToLower, "http://", "")
            If myConn.State = ConnectionState.Closed Then

                myConn.Open()
            End If
            Dim reader As OleDbDataReader
            Dim cmd As New OleDbCommand
            cmd.Connection = myConn
            ' Excluding the item's own old URL lets it keep that URL while still catching a clash
            ' with other rows.
            sqlstr = "select * from website where url = ? and url <> ?"
            cmd.CommandText = sqlstr
            cmd.Parameters.AddWithValue("@url", url)
            cmd.Parameters.AddWithValue("@oldurl", ListView14.SelectedItems(0).Text)
            reader = cmd.ExecuteReader()
            If reader.HasRows Then
                MsgBox("您添加的网站url已经存在，请换一个！", vbInformation, "提示")
            Else
                ' The row is updated by the id stored in Tag. The title subitem is then replaced
                ' by removing it and appending the new value.
                sqlstr = "update website set url = ?, title = ? where id = " & ListView14.SelectedItems(0).Tag
                reader.Close()
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@url", url)
                cmd.Parameters.AddWithValue("@title", title)
                cmd.CommandText = sqlstr
                cmd.ExecuteNonQuery()
                ListView14.SelectedItems(0).Text = url
                ListView14.SelectedItems(0).SubItems.RemoveAt(1)
                ListView14.SelectedItems(0).SubItems.Add(title)
            End If
            reader.Close()
            cmd.Dispose()
        Else
            MsgBox("格式不正确", vbInformation, "提示")
        End If


    End Sub

    ''' <summary>
    ''' Deletes every checked site after a single confirmation, recorded in flg.
    ''' </summary>
    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        On Error Resume Next

        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim cmd As New OleDbCommand

        cmd.Connection = myConn
        Dim flg As Integer, i As Integer
        Dim sqlstr As String
        Dim HasChecked As Boolean
        ' Each removal shifts the indexes, so Continue While restarts the scan from the top. With
        ' A, B and C where A and C are checked, A goes first and C goes on the next pass.
        ' HasChecked is never reset, so the last pass finds nothing and leaves quietly without the
        ' selection warning.
        While 1
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items.Item(i).Checked Then
                    HasChecked = True
                    Exit For
                End If
            Next
            If HasChecked Then
                If flg < 1 Then
                    If MsgBox("确实要删除这些网站吗？删除后", vbYesNo, "提示") = vbYes Then
                        flg = 1
                    Else
                        Exit Sub
                    End If

                End If
                For i = 0 To ListView14.Items.Count - 1
                    If ListView14.Items.Item(i).Checked Then
                        If flg > 0 Then
                            sqlstr = "delete * from website where id = " & ListView14.Items(i).Tag
                            cmd.CommandText = sqlstr
                            ' A failed delete stops everything before that item is removed, so the
                            ' list still shows the row that failed.
                            Err.Clear()
                            cmd.ExecuteNonQuery()
                            If Err.Number <> 0 Then
                                MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
                                Exit Sub
                            End If
                            ListView14.Items.Remove(ListView14.Items(i))
                            Continue While
                        End If
                    End If
                Next
            Else
                MsgBox("请选择您要删除的网站(列表打钩)！", vbInformation, "提示")
            End If
            Exit While
        End While
    End Sub


    ''' <summary>
    ''' The button's own text holds the toggle state, flipping between checking and unchecking every
    ''' item.
    ''' </summary>
    Private Sub Button95_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button95.Click
        Dim i As Integer
        If Button95.Text = "全选" Then
            For i = 0 To ListView14.Items.Count - 1
                ListView14.Items.Item(i).Checked = True
            Next
            Button95.Text = "全不选"
        Else
            For i = 0 To ListView14.Items.Count - 1
                ListView14.Items.Item(i).Checked = False
            Next
            Button95.Text = "全选"
        End If

    End Sub

    ''' <summary>
    ''' Moves all checked sites to the class whose id sits in parentheses in ComboBox21's text, read
    ''' with GetMemo.
    ''' </summary>
    Private Sub Button96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button96.Click
        On Error Resume Next

        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim cmd As New OleDbCommand

        cmd.Connection = myConn
        Dim flg As Integer, i As Integer
        Dim sqlstr As String
        Dim classid As Integer, pclassid As Integer


        Dim HasChecked As Boolean

        For i = 0 To ListView14.Items.Count - 1
            If ListView14.Items.Item(i).Checked Then
                HasChecked = True
                Exit For
            End If
        Next
        If HasChecked Then
            classid = GetMemo(ComboBox21.Text.Trim, "(", ")")
            ' Uses the same parent rule as adding: ids 1 and 2 are their own parent, and higher
            ' ids look theirs up in siteclass. The list items themselves are not changed.
            If classid > 2 Then
                pclassid = db_query("siteclass", "parentid", " id = " & classid)
            Else
                pclassid = classid
            End If
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items.Item(i).Checked Then
                    sqlstr = "update website set classid = " & classid & ",pclassid = " & pclassid & "  where id = " & ListView14.Items(i).Tag
                    db_do(sqlstr)
                End If
            Next
            MsgBox("更改成功！", vbInformation, "提示")


        Else
            MsgBox("请选择您要更改分类的网站(列表打钩)！", vbInformation, "提示")

        End If

    End Sub


    ''' <summary>
    ''' Applies the same free-edition limit of three sites, then opens the Addsite dialog modally
    ''' with its TextBox2 preset to "1".
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click

        If lblver.Text = "免费版" Then
            Dim sqlstr = "select count(*) from website "

            If myConn.State = ConnectionState.Closed Then
                myConn.Open()
            End If
            Dim cmd = New OleDbCommand
            cmd.Connection = myConn
            cmd.CommandText = sqlstr
            Dim reader = cmd.ExecuteReader()
            reader.Read()
            If reader(0) >= 3 Then
                MsgBox("免费版最多支持三个网站，请升级正式版！", vbInformation, "提示")
                Exit Sub
            End If
            reader.Close()


        End If
        My.Forms.Addsite.TextBox2.Text = "1"
        My.Forms.Addsite.ShowDialog()
    End Sub


End Class
