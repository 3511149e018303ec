Imports System.Data.OleDb

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the rule editor as a row in wyc. It builds every column value from the controls, then
    ''' either inserts a new row or updates the row whose id is in txttitleid. Which one depends on
    ''' the button caption that ReadRule and Label132_Click switch between. With On Error Resume
    ''' Next, any failing statement is skipped and execution carries on with the next one.
    ''' </summary>
    Private Sub Button75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button75.Click
        On Error Resume Next
        Dim tihuan, i, xsds, pinlv, dldl, yjdl, fjzh, ffgjc, ljthpl, nrgjcxz, nrcrms, btgjcxz, btcrms As Integer
        Dim htmtag, ljth, nrcr, btcr, fjck As String

        ' Packs the two checkboxes into one number: CheckBox13 alone gives 1, CheckBox14 alone
        ' gives 2, both give 3 and neither gives 0. ReadRule decodes the same values back.
        If CheckBox13.Checked = True And CheckBox14.Checked = True Then
            tihuan = 3
        ElseIf CheckBox13.Checked = False And CheckBox14.Checked = False Then
            tihuan = 0
        ElseIf CheckBox13.Checked = True And CheckBox14.Checked = False Then
            tihuan = 1
        ElseIf CheckBox13.Checked = False And CheckBox14.Checked = True Then
            tihuan = 2
        End If


        ' SelectedIndex is stored as it is, so a combo box with nothing selected goes to the
        ' database as -1.
        xsds = ComboBox56.SelectedIndex
        pinlv = ComboBox57.SelectedIndex

        dldl = IIf(CheckBox15.Checked = True, 1, 0)
        yjdl = IIf(CheckBox16.Checked = True, 1, 0)
        fjzh = ComboBox58.SelectedIndex
        ' fjck holds the ComboBox55 text only when CheckBox17 is ticked. An empty string is what
        ' ReadRule reads back as unticked.
        If CheckBox17.Checked = True Then
            fjck = ComboBox55.Text
        Else
            fjck = ""
        End If
        ffgjc = IIf(CheckBox18.Checked = True, 1, 0)

        ' Every checked tag item is prefixed with "-". Checking "超链接 <a>" and "段落 <p>" gives "-超链接
        ' <a>-段落 <p>", and that leading dash is why ReadRule starts its split at index 1.
        htmtag = ""
        For i = 0 To ListView13.Items.Count - 1
            If ListView13.Items(i).Checked = True Then
                htmtag = htmtag & "-" & ListView13.Items(i).Text.Trim
            End If
        Next
        nrcr = TextBox58.Text.Trim
        nrgjcxz = ComboBox61.SelectedIndex
        nrcrms = ComboBox67.SelectedIndex
        btcr = TextBox68.Text.Trim
        btgjcxz = ComboBox66.SelectedIndex
        btcrms = ComboBox62.SelectedIndex
        ljth = TextBox59.Text.Trim
        ljthpl = ComboBox60.SelectedIndex

        ' The caption decides the mode: "确定添加" is set by Label132_Click for a new rule, and any
        ' other caption means the loaded rule is being edited. Both modes demand a name that is
        ' not blank.
        If TextBox60.Text.Trim = "" Then
            MsgBox("必须输入规则名称！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Looks for another rule already using the name. oldtitle is empty for a new rule, and
        ' excluding the old title means saving a rule under its unchanged name never counts as a
        ' clash.
        Dim sql As String = "select id from wyc where title = '" & Replace(TextBox60.Text.Trim, "'", "''") & "' and title <>'" & Replace(Trim(oldtitle.Text), "'", "''") & "'"
        If db_check(sql) = True Then
            MsgBox("伪原创规则名称：" & TextBox60.Text.Trim & "，已经存在" & vbCrLf & "请重新起一个名称！")
            Exit Sub
        End If
        If Button75.Text = "确定添加" Then
            ' Text values are wrapped in single quotes with embedded quotes doubled, while the
            ' integer settings are concatenated unquoted. The column list and the value list must
            ' stay in the same order one for one.
            sql = "insert into wyc (title,tihuan,moshi,pinlv,dldl,yjdl,fjzh,fjck,ffgjc,htmtag,ljth,ljthpl,nrcr,nrgjcxz,nrcrms,btcr,btgjcxz,btcrms) values ('" & Replace(TextBox60.Text.Trim, "'", "''") & "'," & tihuan & "," & xsds & "," & pinlv & "," & dldl & "," & yjdl & "," & fjzh & ",'" & Replace(fjck, "'", "''") & "'," & ffgjc & ",'" & Replace(htmtag, "'", "''") & "','" & Replace(ljth, "'", "''") & "'," & ljthpl & ",'" & Replace(nrcr, "'", "''") & "'," & nrgjcxz & "," & nrcrms & ",'" & Replace(btcr, "'", "''") & "'," & btgjcxz & "," & btcrms & ")"
            db_do(sql)
            ' The list is rebuilt newest first. Each item's Tag keeps the row id so that a later
            ' double-click can load the rule.
            ListView12.Items.Clear()
            sql = "select * from wyc order by id desc"
            Dim rs As OleDbDataReader = db_record(sql)
            While rs.Read
                ListView12.Items.Add(rs("title"))
                ListView12.Items(ListView12.Items.Count - 1).Tag = rs("id")
            End While
            rs.Close()
            MsgBox("添加成功！", MsgBoxStyle.Information, "提示")
        Else
            ' The row is found by the id that ReadRule put in txttitleid, not by title, so the
            ' rule can be renamed.
            sql = "update wyc set title = '" & Replace(TextBox60.Text.Trim, "'", "''") & "',tihuan = " & tihuan & ",moshi = " & xsds & ",pinlv = " & pinlv & ",dldl = " & dldl & ",yjdl =" & yjdl & ",fjzh =" & fjzh & ",fjck ='" & Replace(fjck, "'", "''") & "',ffgjc =" & ffgjc & ",htmtag ='" & Replace(htmtag, "'", "''") & "',ljth = '" & Replace(ljth, "'", "''") & "',ljthpl =" & ljthpl & ",nrcr='" & Replace(nrcr, "'", "''") & "',nrgjcxz=" & nrgjcxz & ",nrcrms=" & nrcrms & ",btcr='" & Replace(btcr, "'", "''") & "',btgjcxz =" & btgjcxz & ",btcrms =" & btcrms & " where id =" & CInt(txttitleid.Text)
            db_do(sql)
            MsgBox("修改成功！", MsgBoxStyle.Information, "提示")
            ' The list shows only titles, so it is reloaded only when the name was changed.
            If TextBox60.Text.Trim <> Trim(oldtitle.Text) Then
                ListView12.Items.Clear()
                sql = "select * from wyc order by id desc"
                Dim rs As OleDbDataReader = db_record(sql)
                While rs.Read
                    ListView12.Items.Add(rs("title"))
                    ListView12.Items(ListView12.Items.Count - 1).Tag = rs("id")
                End While
                rs.Close()
            End If
        End If


    End Sub

    Private Sub Button78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button78.Click
        ' Hands this button and the rule list to the shared SelectAll helper.
        SelectAll(Button78, ListView12)
    End Sub

    Private Sub Button77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button77.Click
        ' The statement passed to DelListDb stops at the id comparison, so an id value has to be
        ' appended to it before it can run.
        DelListDb(ListView12, "delete * from wyc where id =")
    End Sub

    Private Sub ListView12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView12.DoubleClick
        ' Without a selection there is no rule to load. Otherwise the Tag set when the list was
        ' filled gives the row id.
        If ListView12.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim rid As Int32 = ListView12.SelectedItems(0).Tag
        ReadRule(rid)
    End Sub

    ''' <summary>
    ''' Loads one wyc row into the editor, reversing the encoding that Button75_Click uses, and
    ''' switches the editor into edit mode. isread is True while the controls are being filled and
    ''' is set back to False at the end.
    ''' </summary>
    Private Sub ReadRule(ByVal rid)
        On Error Resume Next
        Dim i, j As Integer
        isread = True
        Dim sql As String = "select * from wyc where id = " & rid
        Dim rs As OleDbDataReader = db_record(sql)
        ' If no reader comes back there is nothing to show, and the editor is left as it was.
        If rs Is Nothing Then
            Exit Sub
        End If
        rs.Read()
        ' Decodes the value built in Button75_Click: 1 is CheckBox13 only, 2 is CheckBox14 only, 3
        ' is both and 0 is neither.
        Select Case rs("tihuan")
            Case 0
                CheckBox13.Checked = False
                CheckBox14.Checked = False
            Case 1
                CheckBox13.Checked = True
                CheckBox14.Checked = False
            Case 2
                CheckBox13.Checked = False
                CheckBox14.Checked = True
            Case 3
                CheckBox13.Checked = True
                CheckBox14.Checked = True
        End Select
        ComboBox56.SelectedIndex = rs("moshi")
        ComboBox57.SelectedIndex = rs("pinlv")
        CheckBox15.Checked = IIf(rs("dldl") = 1, True, False)
        CheckBox16.Checked = IIf(rs("yjdl") = 1, True, False)
        ComboBox58.SelectedIndex = rs("fjzh")
        If rs("fjck") = "" Then
            CheckBox17.Checked = False
        Else
            CheckBox17.Checked = True
            ComboBox55.Text = rs("fjck")
        End If

        CheckBox18.Checked = IIf(rs("ffgjc") = 1, True, False)

        ' All tag items are unchecked first so that tags from a previously loaded rule do not stay
        ' ticked.
        For i = 0 To ListView13.Items.Count - 1
            ListView13.Items(i).Checked = False
        Next
        If rs("htmtag") <> "" Then
            ' Index 0 is the empty text before the first "-", so parsing starts at 1. Each piece
            ' is split at the space to get its tag part; for "-超链接 <a>" that is "<a>".
            Dim temp = Split(rs("htmtag"), "-")
            For i = 1 To UBound(temp)
                If TagPart(temp(i)) <> "" Then
                    ' A tag found inside the built-in list ticks the existing item whose full text
                    ' equals the piece. Any other tag ticks an existing item with the same tag
                    ' part, or else is appended as a new item holding only the tag part, and
                    ' ticked. InStr tests for a substring, so the match is against the joined
                    ' string, not against each entry separately.
                    If InStr("<a><p><font><div><span><img><script><b><br><h1><h2><h3><iframe><*>", TagPart(temp(i))) > 0 Then
                        For j = 0 To ListView13.Items.Count - 1
                            If temp(i) = ListView13.Items(j).Text Then
                                ListView13.Items(j).Checked = True
                                Exit For
                            End If
                        Next
                    Else
                        For j = 0 To ListView13.Items.Count - 1
                            If TagPart(ListView13.Items(j).Text) = TagPart(temp(i)) Then
                                ListView13.Items(j).Checked = True
                                Exit For
                            End If
                        Next
                        If j = ListView13.Items.Count Then
                            ListView13.Items.Add(TagPart(temp(i)))
                            ListView13.Items(ListView13.Items.Count - 1).Checked = True
                        End If
                    End If
                End If
                ' Lets the form handle pending messages between pieces so the window stays
                ' responsive while tags load.
                My.Application.DoEvents()
            Next
        End If

        TextBox59.Text = rs("ljth")
        TextBox58.Text = rs("nrcr")
        TextBox68.Text = rs("btcr")
        ComboBox60.SelectedIndex = rs("ljthpl")
        ComboBox61.SelectedIndex = rs("nrgjcxz")
        ComboBox67.SelectedIndex = rs("nrcrms")
        ComboBox66.SelectedIndex = rs("btgjcxz")
        ComboBox62.SelectedIndex = rs("btcrms")
        ' oldtitle keeps the loaded name for the duplicate check and the refresh decision in
        ' Button75_Click. txttitleid keeps the row id used by the update.
        TextBox60.Text = rs("title")
        oldtitle.Text = rs("title")
        txttitleid.Text = rs("id")
        txtruleid.Text = rid
        ' This caption is what makes the next save an update instead of an insert.
        Button75.Text = "保存修改"
        Label132.Visible = True
        GroupBox24.Text = "修改伪原创规则"
        rs.Close()
        isread = False
    End Sub

    Private Function TagPart(ByVal item As String) As String
        Dim parts() As String = item.Split(" "c)
        If parts.Length > 1 Then
            Return parts(1)
        End If
        Return parts(0)
    End Function

    ''' <summary>
    ''' Puts the editor back into add mode and restores the default selections: ComboBox57 at index
    ''' 1, the other combo boxes at 0, and only CheckBox13 ticked. Changing the caption is what
    ''' makes the next save an insert.
    ''' </summary>
    Private Sub Label132_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label132.Click
        Label132.Visible = False
        Button75.Text = "确定添加"
        GroupBox24.Text = "添加伪原创规则"
        ComboBox56.SelectedIndex = 0
        ComboBox57.SelectedIndex = 1
        ComboBox58.SelectedIndex = 0
        If ComboBox55.Items.Count > 0 Then
            ComboBox55.SelectedIndex = 0
        End If
        ComboBox60.SelectedIndex = 0
        ComboBox61.SelectedIndex = 0
        ComboBox62.SelectedIndex = 0
        ComboBox66.SelectedIndex = 0
        ComboBox67.SelectedIndex = 0
        CheckBox13.Checked = True
        CheckBox14.Checked = False
        ComboBox55.Text = ""
        CheckBox17.Checked = False
        TextBox58.Text = ""
        TextBox59.Text = ""
        TextBox68.Text = ""
        TextBox60.Text = ""
        txtruleid.Text = ""
        oldtitle.Text = ""
    End Sub

    Private Sub Button80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button80.Click
        Dim i As Integer
        ' Adds a custom tag item entered as a name, a space and a tag, for example "超链接 <a>". The
        ' text after the first space must contain both "<" and ">". It must also differ from the
        ' tag part of every existing item, otherwise the input is rejected with a message.
        Dim xintstr As String = InputBox("格式：标签名称+空格+<+标签+>,如：超链接 <a>", "请输入自定义htm标签")
        If InStr(xintstr, " ") Then
            Dim temp = Split(xintstr, " ")(1)
            If InStr(temp, "<") > 0 And InStr(temp, ">") > 0 Then
                For i = 0 To ListView13.Items.Count - 1
                    If temp = TagPart(ListView13.Items(i).Text) Then
                        MsgBox("和已存在的固定标签：" & temp & "冲突！" & vbCrLf & "请重新输入！", MsgBoxStyle.Information, "提示")
                        Exit Sub
                    End If
                Next
                ListView13.Items.Add(xintstr)
            Else
                MsgBox("格式不正确！", MsgBoxStyle.Information, "提示")
            End If
        Else
            MsgBox("格式不正确！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub Button76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button76.Click
        ' Walks backwards so that removing an item does not shift the indexes still to be visited.
        ' Only items after index 13 are removed, so the first fourteen items always stay; that
        ' matches the fourteen tags in ReadRule's built-in list.
        For i = ListView13.Items.Count - 1 To 0 Step -1
            If ListView13.Items(i).Checked = True Then
                If i > 13 Then
                    ListView13.Items.Remove(ListView13.Items(i))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Switches the tab and help text according to the clicked node's index and loads that page's
    ''' data. Nothing happens while the status text shows an operation in progress. Node 2 opens tab
    ''' 3 and node 3 opens tab 2.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        On Error Resume Next
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Select Case e.Node.Index
            Case 0
                Label63.Text = "伪原创规则-功能介绍"
                txthelp0.Text = "在本栏目，你可以设置多个不同的伪原创规则，每个规则由一系列的伪原创设置组成。多个伪原创规则的最大优势是能适应您不同的网站对伪原创设置的不同需求。"
                TabControl2.SelectedIndex = 0
                Dim dr As OleDbDataReader
                Dim sql As String = "select id,title from wyc order by id desc"
                ' Fills the rule list with id tags. The distinct mykws classes then go into
                ' ComboBox55, with the first one selected when any exist so the dictionary choice
                ' has a default.
                dr = db_record(sql)
                ListView12.Items.Clear()
                While dr.Read
                    ListView12.Items.Add(dr("title"))
                    ListView12.Items(ListView12.Items.Count - 1).Tag = dr("id")
                End While
                dr.Close()
                sql = "select distinct class from mykws"
                dr = db_record(sql)
                ComboBox55.Items.Clear()
                While dr.Read
                    ComboBox55.Items.Add(dr(0))
                End While
                If ComboBox55.Items.Count > 0 Then
                    ComboBox55.SelectedIndex = 0
                End If
                dr.Close()
            Case 1
                Label63.Text = "伪原创测试-功能介绍"
                txthelp0.Text = "设置好伪原创规则后，你可以在此栏目对伪原创规则进行测试，测试的方法是：选择一个规则，在上半区内容区输入想要测试的内容，点击开始测试，下半区内容窗口将出现针对该规则伪原创后的内容。"
                TabControl2.SelectedIndex = 1
                Dim dr As OleDbDataReader
                Dim sql As String = "select id,title from wyc order by id desc"
                dr = db_record(sql)

                ' The test page gets rule titles only, with no ids attached.
                ComboBox59.Items.Clear()
                While dr.Read
                    ComboBox59.Items.Add(dr(1))
                End While
                If ComboBox59.Items.Count > 0 Then
                    ComboBox59.SelectedIndex = 0
                End If
                dr.Close()
            Case 3
                Label63.Text = "自定义伪原创词库-功能介绍"
                txthelp0.Text = "软件自带上万伪原创同义词库，您也可以在此栏目添加自定义的同义词替换词库，软件允许您定义多组同义词库（每组包含n个同义词替换组合），多组同义词词库在制定伪原创规则的时候可供选择。"
                TabControl2.SelectedIndex = 2
                Dim dr As OleDbDataReader
                Dim sql As String = "select * from mykws order by id desc"
                ' Each mykws row shows columns 1 to 3 and keeps its id in the Tag. The distinct
                ' classes then fill three combo boxes, but only ComboBox63 gets a default
                ' selection.
                dr = db_record(sql)
                ListView14.Items.Clear()
                While dr.Read
                    ListView14.Items.Add(dr(1))
                    ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(dr(2))
                    ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(dr(3))
                    ListView14.Items(ListView14.Items.Count - 1).Tag = dr("id")
                    My.Application.DoEvents()
                End While
                dr.Close()
                sql = "select distinct class from mykws"
                dr = db_record(sql)
                ComboBox63.Items.Clear()
                ComboBox64.Items.Clear()
                ComboBox65.Items.Clear()
                While dr.Read
                    ComboBox65.Items.Add(dr(0))
                    ComboBox64.Items.Add(dr(0))
                    ComboBox63.Items.Add(dr(0))
                End While
                If ComboBox63.Items.Count > 0 Then
                    ComboBox63.SelectedIndex = 0
                End If
                dr.Close()
            Case 2
                Label63.Text = "自定义非法关键词-功能介绍"
                txthelp0.Text = "非法关键词（敏感关键词）的存在有可能让你的网站承担法律风险，因此本软件的伪原创功能提供了非法关键词替换功能，你可以自定义非法关键词列表，同时利用软件提供的多种替换模式，让网站替换非法关键词后的可读性更强。"
                TabControl2.SelectedIndex = 3
                Dim dr As OleDbDataReader
                Dim sql As String = "select * from badkws order by id desc"
                ' Sensitive-word rows show columns 1 and 2 and keep column 0 in the Tag.
                dr = db_record(sql)
                ListView15.Items.Clear()
                While dr.Read
                    ListView15.Items.Add(dr(1))
                    ListView15.Items(ListView15.Items.Count - 1).SubItems.Add(dr(2))
                    ListView15.Items(ListView15.Items.Count - 1).Tag = dr(0)
                End While
                dr.Close()
        End Select
    End Sub

    ''' <summary>
    ''' The trees of the collection, batch and publish tabs pick the pages of TabControl3, 4 and 5 (pages without
    ''' headers) and title them after the node, with TreeView1_NodeMouseClick's guard.
    ''' </summary>
    Private Sub ShowTreePage(ByVal e As TreeNodeMouseClickEventArgs, ByVal tabs As TabControl, ByVal title As Label)
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        tabs.SelectedIndex = e.Node.Index
        title.Text = e.Node.Text & "-功能介绍"
    End Sub

    Private Sub TreeView2_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseClick
        ShowTreePage(e, TabControl3, Label5)
    End Sub

    Private Sub TreeView3_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreeView3.NodeMouseClick
        ShowTreePage(e, TabControl4, Label16)
    End Sub

    Private Sub TreeView4_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseClick
        ShowTreePage(e, TabControl5, Label25)
    End Sub

    ''' <summary>
    ''' On every resize the browser stays 250 pixels narrower and 20 pixels shorter than its panel.
    ''' </summary>
    Private Sub Panel28_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel28.Resize
        WebBrowser3.Width = Panel28.Width - 250
        WebBrowser3.Height = Panel28.Height - 20
    End Sub

    ''' <summary>
    ''' Uses the same margins as Panel28_Resize, applied to WebBrowser2.
    ''' </summary>
    Private Sub Panel29_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel29.Resize
        WebBrowser2.Width = Panel29.Width - 250
        WebBrowser2.Height = Panel29.Height - 20
    End Sub

    ''' <summary>
    ''' Keeps the group box 80 pixels shorter than the tab page.
    ''' </summary>
    Private Sub TabPage28_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage28.Resize
        GroupBox25.Height = TabPage28.Height - 80
    End Sub

    ''' <summary>
    ''' Lays out the dictionary group from the list height. For a group 400 high, the list becomes
    ''' 290, Panel30's top moves to 350 and GroupBox27's top to 255, so GroupBox27 sits over the
    ''' lower part of the list.
    ''' </summary>
    Private Sub GroupBox25_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox25.Resize
        ListView14.Height = GroupBox25.Height - 110
        Panel30.Top = ListView14.Height + 60
        GroupBox27.Top = ListView14.Height - 35
    End Sub

    ''' <summary>
    ''' Toggles GroupBox27, whereas Button90_Click only hides it.
    ''' </summary>
    Private Sub Button86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button86.Click
        If GroupBox27.Visible = True Then
            GroupBox27.Visible = False
        Else
            GroupBox27.Visible = True
        End If
    End Sub


    Private Sub Button90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button90.Click
        GroupBox27.Visible = False
    End Sub

    Private Sub TabPage29_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage29.Resize
        ' Keeps the group box 80 pixels shorter than the tab page.
        GroupBox28.Height = TabPage29.Height - 80
    End Sub

    ''' <summary>
    ''' Follows the same pattern for the sensitive-word list. For a group 300 high, the list becomes
    ''' 220 and Panel31's top moves to 250.
    ''' </summary>
    Private Sub GroupBox28_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox28.Resize
        ListView15.Height = GroupBox28.Height - 80
        Panel31.Top = ListView15.Height + 30
    End Sub

End Class
