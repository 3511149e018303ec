Imports System.Data.OleDb

Imports System.Timers

Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Data.Odbc
Imports System.Net.Mail
Imports test.Win32API

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the synonym-pair and banned-word lists and the article rewrite workflow on the main
    ''' form, with each action sending a hand-built SQL string through DbFun and mirroring the
    ''' change in a ListView. The list rows keep the record id in Tag. A double-click copies that id
    ''' into a hidden text box (txtmykwsid, txtbadkwsid) and switches the add button's caption to
    ''' edit mode, and the save handlers read both back. Articles travel through HTML files under
    ''' HTMLedit: a loaded article is written to blankpage.htm and shown in WebBrowser3. Button81
    ''' then takes the edited body from that browser's HtmlEditor frame, rewrites it with a stored
    ''' rule and writes the result to blankpage1.htm.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox64 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents Button91 As System.Windows.Forms.Button
    Friend WithEvents TextBox63 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox64 As System.Windows.Forms.TextBox
    Friend WithEvents Button97 As System.Windows.Forms.Button
    Friend WithEvents ListView15 As System.Windows.Forms.ListView
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents txtmykwsid As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Keeps the banned word as it was when the row was opened, so the duplicate check on edit can
    ''' leave out the row's own old value.
    ''' </summary>
    Friend WithEvents oldbadkws As System.Windows.Forms.TextBox
    Friend WithEvents txtbadkwsid As System.Windows.Forms.TextBox
    Friend WithEvents Panel32 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Adds or updates a synonym pair, with the button caption choosing the mode: "确定添加" means add,
    ''' and any other caption means edit of the row whose id is in txtmykwsid.
    ''' </summary>
    Private Sub Button88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button88.Click
        On Error Resume Next
        If TextBox66.Text = "" Or TextBox65.Text = "" Then
            MsgBox("必须输入一对同义替换关键词！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If Button88.Text = "确定添加" Then
            ' A pair counts as existing in either order, so with (a, b) stored, entering (b, a) is
            ' refused just like entering (a, b) again.
            Dim sqlstr As String = "select * from mykws where kws1 = '" & TextBox66.Text.Trim.Replace("'", "''") & "' and kws2 = '" & TextBox65.Text.Trim.Replace("'", "''") & "'"
            Dim ifexist As Boolean = DbFun.db_check(sqlstr)
            sqlstr = "select * from mykws where kws2 = '" & TextBox66.Text.Trim.Replace("'", "''") & "' and kws1 = '" & TextBox65.Text.Trim.Replace("'", "''") & "'"
            Dim ifexist2 As Boolean = DbFun.db_check(sqlstr)
            If ifexist = False And ifexist2 = False Then
                ' An empty category combo falls back to the "默认词库" category, and the list view
                ' repeats the same fallback.
                sqlstr = "insert into mykws (kws1,kws2,class) values ('" & TextBox66.Text.Trim.Replace("'", "''") & "','" & TextBox65.Text.Trim.Replace("'", "''") & "','" & IIf(ComboBox65.Text = "", "默认词库", ComboBox65.Text.Trim.Replace("'", "''")) & "')"
                DbFun.db_do(sqlstr)
                InitWords()
                ListView14.Items.Clear()
                ' After an insert the whole list is reloaded newest first, so the new row gets its
                ' real id in Tag without a separate id lookup.
                sqlstr = "select * from mykws order by id desc"
                Dim dr As OleDbDataReader = DbFun.db_record(sqlstr)
                While dr.Read
                    ' The reader columns are taken by position as id, kws1, kws2 and class, so the
                    ' item text is kws1 and its two subitems are kws2 and class.
                    ListView14.Items.Add(dr(1))
                    ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(dr(2))
                    ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(dr(3))
                    ListView14.Items(ListView14.Items.Count - 1).Tag = dr(0)
                    ' Lets the form keep painting and answering input while a long table is read
                    ' row by row.
                    My.Application.DoEvents()
                End While
                dr.Close()
                MsgBox("添加成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("添加的同义替换关键词已经存在！请更换别的。", MsgBoxStyle.Information, "提示")
            End If


        Else
            ' On edit the same two-way check runs with the new values, and a match on another row
            ' blocks the update.
            Dim sqlstr As String = "select * from mykws where kws1 = '" & TextBox66.Text.Trim.Replace("'", "''") & "' and kws2 = '" & TextBox65.Text.Trim.Replace("'", "''") & "' and id <> " & CInt(txtmykwsid.Text)
            Dim ifexist As Boolean = DbFun.db_check(sqlstr)
            sqlstr = "select * from mykws where kws2 = '" & TextBox66.Text.Trim.Replace("'", "''") & "' and kws1 = '" & TextBox65.Text.Trim.Replace("'", "''") & "' and id <> " & CInt(txtmykwsid.Text)
            Dim ifexist2 As Boolean = DbFun.db_check(sqlstr)
            If ifexist = False And ifexist2 = False Then

                ' The update targets the id that ListView14_DoubleClick put in txtmykwsid, so a
                ' double-click has to come before an edit save.
                sqlstr = "update mykws set kws1 ='" & TextBox66.Text.Trim.Replace("'", "''") & "',kws2 ='" & TextBox65.Text.Trim.Replace("'", "''") & "',class= '" & IIf(ComboBox65.Text = "", "默认词库", ComboBox65.Text.Trim.Replace("'", "''")) & "' where id = " & CInt(txtmykwsid.Text)
                DbFun.db_do(sqlstr)
                InitWords()
                Dim i As Integer
                For i = 0 To ListView14.Items.Count - 1
                    ' Only the on-screen row whose Tag matches the edited id is changed, so the
                    ' list is not reloaded from the database.
                    If CInt(ListView14.Items(i).Tag) = CInt(txtmykwsid.Text) Then
                        ListView14.Items(i).Text = TextBox66.Text.Trim
                        ' SubItems counts the item text as entry 0, so a row has three entries;
                        ' removing the last two leaves only the text, and the two adds rebuild
                        ' kws2 and class.
                        ListView14.Items(i).SubItems.RemoveAt(ListView14.Items(i).SubItems.Count - 1)
                        ListView14.Items(i).SubItems.RemoveAt(ListView14.Items(i).SubItems.Count - 1)
                        ListView14.Items(i).SubItems.Add(TextBox65.Text.Trim)
                        ListView14.Items(i).SubItems.Add(IIf(ComboBox65.Text = "", "默认词库", ComboBox65.Text.Trim))
                        Exit For
                    End If
                Next

                MsgBox("更新成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("更新的同义替换关键词已经存在！请更换别的。", MsgBoxStyle.Information, "提示")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens a synonym pair for editing: it loads the row by the id in Tag, fills the inputs,
    ''' records the id and puts Button88 into edit mode.
    ''' </summary>
    Private Sub ListView14_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView14.DoubleClick
        On Error Resume Next
        If ListView14.SelectedItems.Count = 0 Then Exit Sub
        Dim id As Integer = ListView14.SelectedItems(0).Tag
        txtmykwsid.Text = id
        Dim sqlstr As String = "select * from mykws where id = " & id
        Dim dr As OleDbDataReader = DbFun.db_record(sqlstr)
        dr.Read()
        TextBox66.Text = dr(1)
        TextBox65.Text = dr(2)
        ComboBox65.Text = dr(3)
        Button88.Text = "确定修改"
        ' Label154 is shown as the way back to add mode, and Label154_Click hides it again.
        Label154.Visible = True
        GroupBox26.Text = "修改同义替换词"
        dr.Close()
    End Sub

    ''' <summary>
    ''' Moves every checked synonym row to the category in ComboBox64, with an empty value falling
    ''' back to the default category, then reloads the list.
    ''' </summary>
    Private Sub Button89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button89.Click
        On Error Resume Next
        Dim ifselect As Boolean
        Dim i As Integer
        Dim sqlstr As String
        ' This first pass only learns whether any row is checked, so the message can be shown
        ' without touching the database.
        For i = 0 To ListView14.Items.Count - 1
            If ListView14.Items(i).Checked = True Then
                ifselect = True
                Exit For
            End If
        Next
        If ifselect Then
            For i = 0 To ListView14.Items.Count - 1
                If ListView14.Items(i).Checked = True Then
                    sqlstr = "update mykws set class = '" & IIf(ComboBox64.Text.Trim = "", "默认词库", ComboBox64.Text.Trim.Replace("'", "''")) & "' where id =" & ListView14.Items(i).Tag
                    DbFun.db_do(sqlstr)

                End If
            Next
            InitWords()
            ListView14.Items.Clear()
            sqlstr = "select * from mykws order by id desc"
            Dim dr As OleDbDataReader = DbFun.db_record(sqlstr)
            While dr.Read
                ListView14.Items.Add(dr(1))
                ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(dr(2))
                ListView14.Items(ListView14.Items.Count - 1).SubItems.Add(dr(3))
                ListView14.Items(ListView14.Items.Count - 1).Tag = dr(0)
                My.Application.DoEvents()
            End While
            dr.Close()
            MsgBox("更改分类成功！", MsgBoxStyle.Information, "提示")
            ' Hides the category-change group once the move is done.
            GroupBox27.Visible = False

        Else
            MsgBox("请至少选中一条记录进行操作！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub Button84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button84.Click
        ' Hands the toggle button and list to SelectAll, which checks or unchecks the rows in
        ' bulk.
        SelectAll(Button84, ListView14)
    End Sub

    Private Sub Button83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button83.Click
        ' DelListDb gets a delete prefix that ends in "id =", so the id of each row it removes is
        ' added to the end of this string.
        DelListDb(ListView14, "delete * from mykws where id =")
        InitWords()
    End Sub

    Private Sub Button97_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button97.Click
        SelectAll(Button97, ListView15)
    End Sub

    Private Sub Button96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button96.Click
        DelListDb(ListView15, "delete * from badkws where id =")
    End Sub

    ''' <summary>
    ''' Panel32 is enabled only while RadioButton5 is checked.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then
            Panel32.Enabled = True
        Else
            Panel32.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Adds or edits a banned word, with the add or edit mode read from Button91's caption in the
    ''' same way as the synonym form.
    ''' </summary>
    Private Sub Button91_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button91.Click
        On Error Resume Next
        If TextBox64.Text = "" Then
            MsgBox("必须输入非法关键词！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If Button91.Text = "确定添加" Then
            Dim sqlstr As String = "select * from badkws where kws = '" & TextBox64.Text.Trim.Replace("'", "''") & "'"
            If DbFun.db_check(sqlstr) = False Then
                ' A new banned word is stored with itself as its replacement (kws and rpkws are
                ' both taken from TextBox64), and a separate replacement is set only when the word
                ' is edited.
                sqlstr = "insert into badkws (kws,rpkws) values ('" & TextBox64.Text.Trim.Replace("'", "''") & "','" & TextBox64.Text.Trim.Replace("'", "''") & "')"
                DbFun.db_do(sqlstr)
                ListView15.Items.Add(TextBox64.Text.Trim)
                ListView15.Items(ListView15.Items.Count - 1).SubItems.Add(TextBox64.Text.Trim)
                ' The new row's Tag is taken from DbFun.db_maxid on badkws.id, on the basis that
                ' the row just inserted holds the highest id.
                ListView15.Items(ListView15.Items.Count - 1).Tag = DbFun.db_maxid("badkws", "id")
                MsgBox("添加成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("该非法关键词已经添加，请更换！", MsgBoxStyle.Information, "提示")
            End If

        Else

            ' The duplicate check leaves out the old word held in oldbadkws. For example, editing
            ' "x" and saving it again as "x" finds no other row and passes, while renaming it to
            ' an existing "y" is refused.
            Dim sqlstr As String = "select id from badkws where kws='" & Trim(TextBox64.Text.Trim).Replace("'", "''") & "' and kws <>'" & Trim(oldbadkws.Text.Trim).Replace("'", "''") & "'"
            If DbFun.db_check(sqlstr) Then
                MsgBox("相同设置的关键词已经存在！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            sqlstr = "update badkws set  kws='" & TextBox64.Text.Trim.Replace("'", "''") & "',rpkws ='" & TextBox63.Text.Trim.Replace("'", "''") & "' where id =" & CInt(txtbadkwsid.Text)
            DbFun.db_do(sqlstr)
            Dim i As Integer
            For i = 0 To ListView15.Items.Count - 1
                If CInt(ListView15.Items(i).Tag) = CInt(txtbadkwsid.Text) Then
                    ListView15.Items(i).Text = TextBox64.Text.Trim
                    ' Each banned row has the word as its text and one subitem for the
                    ' replacement, so one removal and one add swap the replacement.
                    ListView15.Items(i).SubItems.RemoveAt(ListView15.Items(i).SubItems.Count - 1)
                    ListView15.Items(i).SubItems.Add(TextBox63.Text.Trim)
                End If
            Next

            MsgBox("更新成功！", MsgBoxStyle.Information, "提示")

        End If
    End Sub

    ''' <summary>
    ''' Opens a banned word for editing. The stored word is copied both into the input and into
    ''' oldbadkws for the duplicate check on save.
    ''' </summary>
    Private Sub ListView15_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView15.DoubleClick
        If ListView15.SelectedItems.Count = 0 Then Exit Sub
        Dim id As Integer = ListView15.SelectedItems(0).Tag
        txtbadkwsid.Text = id
        Dim sqlstr As String = "select * from badkws where id = " & id
        Dim dr As OleDbDataReader = DbFun.db_record(sqlstr)
        dr.Read()
        TextBox64.Text = dr(1)
        TextBox63.Text = dr(2)
        oldbadkws.Text = dr(1)
        Button91.Text = "确定修改"
        Label157.Visible = True
        GroupBox29.Text = "修改非法关键词替换"
        dr.Close()
    End Sub

    ''' <summary>
    ''' Returns the synonym form to add mode by restoring the add caption and clearing the inputs,
    ''' so the next Button88 click inserts a row.
    ''' </summary>
    Private Sub Label154_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label154.Click
        Label154.Visible = False
        Button88.Text = "确定添加"
        GroupBox26.Text = "添加同义替换词"
        TextBox66.Text = ""
        TextBox65.Text = ""
        ComboBox65.Text = ""
    End Sub

    ''' <summary>
    ''' Returns the banned-word form to add mode, as Label154_Click does for synonyms.
    ''' </summary>
    Private Sub Label157_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label157.Click
        Label157.Visible = False
        Button91.Text = "确定添加"
        GroupBox29.Text = "添加非法关键词替换"
        TextBox64.Text = ""
        TextBox63.Text = ""

    End Sub


    ''' <summary>
    ''' Rewrites the article shown in WebBrowser3 with the rule whose title is in ComboBox59.
    ''' </summary>
    Private Sub Button81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button81.Click
        On Error Resume Next
        Dim sourcehtml As String
        ' The article body is read from the BODY of the frame named HtmlEditor inside WebBrowser3,
        ' so the editor page must have finished loading first.
        sourcehtml = WebBrowser3.Document.Window.Frames.Item("HtmlEditor").Document.GetElementsByTagName("BODY")(0).InnerHtml() '数据

        Dim title As String = TextBox62.Text.Trim

        ' BaseFun.wyc gives back one string holding two parts divided by the "[=lormevio=]"
        ' marker: part 0 goes to TextBox61, part 1 is the rewritten HTML body.
        Dim wycdone As String = BaseFun.wyc(ComboBox59.Text, title, sourcehtml)
        TextBox61.Text = Split(wycdone, "[=lormevio=]")(0)

        Dim strh As String
        ' The same style header and body wrapper are used for every page written here, so the
        ' preview panes share font size and paragraph spacing.
        strh = "<style> " & vbNewLine & _
            "body{font-size:12px;padding-top:3px;padding-left:3px;padding-right:0px;margin:0px}" & vbNewLine & _
            "p {margin:0;padding:0;}</style>" & vbNewLine & "<body>" & vbNewLine & Split(wycdone, "[=lormevio=]")(1) & vbNewLine & "</body>"
        ' The result goes to blankpage1.htm, separate from the source file blankpage.htm, so the
        ' original and the rewritten text stay apart.
        SaveToFile(strh, Application.StartupPath & "\HTMLedit\blankpage1.htm")
        ' WebBrowser2 is refreshed after the file is written, so a page it loads from that file
        ' shows the new text.
        WebBrowser2.Refresh()

    End Sub

    ''' <summary>
    ''' Takes the rule picked in the rule list (its id is in txtruleid), puts its title into
    ''' ComboBox59 and switches to the rewrite tab, where Button81 uses that title.
    ''' </summary>
    Private Sub Button74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button74.Click
        If txtruleid.Text = "" Then
            MsgBox("请先双击选中一个规则！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The id is run through CInt, so non-numeric text in txtruleid fails here before any
        ' database call.
        Dim ruletitle As String = DbFun.db_query("wyc", "title", "id=" & CInt(txtruleid.Text))
        ComboBox59.Text = ruletitle
        TabControl2.SelectedIndex = 1

    End Sub

    Private Sub CheckBox17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged
        If CheckBox17.Checked = True Then
            ComboBox55.Enabled = True
        Else
            ComboBox55.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the double-clicked saved article into the rewrite tab, using the row's Tag as the
    ''' content id.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        If ListView2.SelectedItems.Count > 0 Then
            TabControl1.SelectedIndex = 1
            TabControl2.SelectedIndex = 1

            TextBox62.Text = ListView2.SelectedItems(0).Text.Trim
            Dim doccontent As String = DbFun.db_query("content", "content", "id=" & ListView2.SelectedItems(0).Tag)

            Dim strh As String
            strh = "<style> " & vbNewLine & _
                "body{font-size:12px;padding-top:3px;padding-left:3px;padding-right:0px;margin:0px}" & vbNewLine & _
                "p {margin:0;padding:0;}</style>" & vbNewLine & "<body>" & vbNewLine & doccontent.Replace("’", "'") & vbNewLine & "</body>"
            ' Writing blankpage.htm and refreshing WebBrowser3 is how an article reaches the
            ' HtmlEditor frame that Button81 later reads.
            SaveToFile(strh, Application.StartupPath & "\HTMLedit\blankpage.htm")
            WebBrowser3.Refresh()

        End If

    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Reverse of Button74: it looks up the id of the rule named in ComboBox59, loads it with
    ''' ReadRule and switches back to the rule tab.
    ''' </summary>
    Private Sub Button92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button92.Click
        Dim ruleid As Integer = DbFun.db_query("wyc", "id", "title = '" & ComboBox59.Text.Trim.Replace("'", "''") & "'")
        ReadRule(ruleid)
        TabControl2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Imports the synonym dictionary file 1.dict into the kws table, one pair per line.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        On Error Resume Next
        Dim dict As String = BaseFun.LoadFile(Application.StartupPath & "\1.dict")
        ' The text is split on LF alone, so a line of a CRLF file still ends in CR, and that CR
        ' is cut off next.
        Dim kwss() As String = dict.Split(vbLf)
        Dim iscom As Integer
        Dim kws1 As String
        Dim kws2 As String
        Dim ifexi1, ifexi2, sqlstr, tmpword As String
        Dim i As Integer
        For i = 0 To UBound(kwss)
            If kwss(i) <> "" Then
                ' For a line "1abc→xyz" plus a trailing CR: tmpword becomes "1abc→xyz",
                ' kws1 "1abc", kws2 "xyz", iscom 1, and then kws1 becomes "abc".
                tmpword = kwss(i).TrimEnd(ControlChars.Cr)
                kws1 = Split(tmpword, "→")(0)
                kws2 = Split(tmpword, "→")(1)
                ' The first character of the left word is a numeric flag, stored in the stat
                ' column.
                iscom = Microsoft.VisualBasic.Left(kws1, 1)
                kws1 = Microsoft.VisualBasic.Right(kws1, Microsoft.VisualBasic.Len(kws1) - 1)
                ifexi1 = "select id from kws where kws1 ='" & Replace(kws1, "'", "''") & "' and kws2 = '" & Replace(kws2, "'", "''") & "'"
                ifexi2 = "select id from kws where kws1 ='" & Replace(kws2, "'", "''") & "' and kws2 = '" & Replace(kws1, "'", "''") & "'"
                ' As in the synonym form, a pair is skipped if it is already stored in either
                ' order, so running the import again adds no duplicates.
                If InStr(tmpword, "→") > 0 And IsNumeric(Microsoft.VisualBasic.Left(tmpword, 1)) And DbFun.db_check(ifexi1) = False And DbFun.db_check(ifexi2) = False Then
                    sqlstr = "insert into kws (kws1,kws2,stat) values ('" & Replace(kws1, "'", "''") & "','" & Replace(kws2, "'", "''") & "'," & iscom & ")"
                    DbFun.db_do(sqlstr)
                End If

                ' Keeps the window responsive while a large dictionary is imported.
                My.Application.DoEvents()
            End If
        Next
        InitWords()
        MsgBox("OK")
    End Sub

    Private Sub Button94_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button94.Click
        ' Opens blankpage2.htm with the shell's "Open" verb, so it appears in the default HTML
        ' handler; a show command of 1 is a normal window.
        Dim hwnd As Integer = Me.Handle.ToInt32
        ShellExecute(hwnd, "Open", Application.StartupPath & "\HTMLedit\blankpage2.htm", "", "", 1)
    End Sub

    ''' <summary>
    ''' Reloads the current article (id in txtdocid) into the rewrite tab. The title comes from
    ''' TextBox2 and any earlier rewritten title in TextBox61 is cleared.
    ''' </summary>
    Private Sub Button98_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button98.Click
        On Error Resume Next
        If txtdocid.Text = "" Then
            MsgBox("请先选择一篇文章！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim sqlstr As String = "select * from content where id = " & CInt(txtdocid.Text)
        Dim dr As OleDbDataReader = DbFun.db_record(sqlstr)
        dr.Read()
        ' The title comes from the edit box, not the database row, so a title that was changed but
        ' not yet saved is carried over.
        TextBox62.Text = TextBox2.Text
        TextBox61.Text = ""
        Dim strh As String
        strh = "<style> " & vbNewLine & _
            "body{font-size:12px;padding-top:3px;padding-left:3px;padding-right:0px;margin:0px}" & vbNewLine & _
            "p {margin:0;padding:0;}</style>" & vbNewLine & "<body>" & vbNewLine & dr("content").ToString.Replace("’", "'") & vbNewLine & "</body>"
        SaveToFile(strh, Application.StartupPath & "\HTMLedit\blankpage.htm")
        WebBrowser3.Refresh()
        TabControl2.SelectedIndex = 1
        TabControl1.SelectedIndex = 1
        dr.Close()

    End Sub

    ''' <summary>
    ''' Saves the edited article: title, body from WebBrowser1's HtmlEditor frame, source, author
    ''' and date, and then updates the matching ListView1 row.
    ''' </summary>
    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        Dim i As Integer

        ' The duplicate check leaves out the old title held in olddoctitle, so saving an article
        ' under its own title is not counted as a clash.
        Dim sqlstr As String = "select id from content where title='" & TextBox2.Text.Trim.Replace("'", "''") & "' and title <>'" & Trim(olddoctitle.Text.Trim).Replace("'", "''") & "'"
        Dim iff As Boolean = DbFun.db_check(sqlstr)

        If iff Then
            MsgBox("相同设置的关键词已经存在！", MsgBoxStyle.Information, "提示")
            Exit Sub
        Else
            ' The body is stored with each ' replaced by ’ instead of being doubled, which is why
            ' the loaders change ’ back to '.
            sqlstr = "update content set  title = '" & Trim(TextBox2.Text.Trim).Replace("'", "''") & "',content = '" & WebBrowser1.Document.Window.Frames.Item("HtmlEditor").Document.GetElementsByTagName("BODY")(0).InnerHtml().Replace("'", "’") & "',fromwhere = '" & TextBox14.Text.Trim.Replace("'", "''") & "',author = '" & TextBox23.Text.Trim.Replace("'", "''") & "',adddt = '" & TextBox24.Text.Trim.Replace("'", "''") & "' where id = " & CLng(txtdocid.Text.Trim)
            DbFun.db_do(sqlstr)
            MsgBox("修改成功！", MsgBoxStyle.Information, "提示")
        End If

        For i = 0 To ListView1.Items.Count - 1
            ' Tag is compared with the id text, so the row found is the one for the article in
            ' txtdocid.
            If ListView1.Items(i).Tag = txtdocid.Text.Trim Then
                ListView1.Items(i).Text = TextBox2.Text.Trim
                ' A ListView1 row ends in date, author and source (GetContent), so three removals
                ' leave the title, category and collection time, and the adds rebuild those three.
                ListView1.Items(i).SubItems.RemoveAt(ListView1.Items(i).SubItems.Count - 1)
                ListView1.Items(i).SubItems.RemoveAt(ListView1.Items(i).SubItems.Count - 1)
                ListView1.Items(i).SubItems.RemoveAt(ListView1.Items(i).SubItems.Count - 1)
                ListView1.Items(i).SubItems.Add(TextBox24.Text.Trim)
                ListView1.Items(i).SubItems.Add(TextBox23.Text.Trim)
                ListView1.Items(i).SubItems.Add(TextBox14.Text.Trim)
            End If
        Next

    End Sub

End Class
