Imports System.IO
Imports LinkBase
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declares the ANSI ShellExecute entry point from shell32. The export handlers and Label220
    ''' use it to open a file or web address with whatever program the system associates with it. A
    ''' show command of 1 asks for a normal window.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses can bind to it. Button4 fills this list with
    ''' five columns per rule: keyword, source, maximum number, date range and class. Button5 reads
    ''' the same five columns back when it exports.
    ''' </summary>
    Friend WithEvents ListView22 As System.Windows.Forms.ListView
    Friend WithEvents ComboBox33 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox34 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox35 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Imports articles from a chosen folder into the content table. The first level of subfolders
    ''' supplies categories, and files directly in the chosen folder take that folder's own name as
    ''' their category. Each imported file is also listed in ListView1.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' Errors from dialogs, file reads or inserts are skipped, and the loop continues with the
        ' next statement.
        On Error Resume Next
        Me.FolderBrowserDialog1.Description = "选择一个目标文件夹,软件将遍历该文件夹下的所有文件夹,导入每个文件夹下的所有txt格式的文章,文件名为文章标题,文件内容为文章内容,文件夹名为文章分类。"
        ' Clearing the path first means a cancelled dialog leaves it empty, and the If below then
        ' does nothing.
        Me.FolderBrowserDialog1.SelectedPath = ""
        Me.FolderBrowserDialog1.ShowDialog()
        Me.FolderBrowserDialog1.ShowNewFolderButton = True
        Dim filepath As String = Me.FolderBrowserDialog1.SelectedPath
        Dim mylinks As New Links
        If filepath <> "" Then
            Dim pdir1 As New DirectoryInfo(filepath)
            ' Only one level of subfolders is walked, and deeper folders are not visited. The
            ' subfolder's name becomes the cls value of every article it holds.
            For Each sdir1 As DirectoryInfo In pdir1.GetDirectories()
                Dim sdir2 As String = sdir1.FullName
                Dim pdir2 As New DirectoryInfo(sdir2)
                For Each s2 As FileInfo In pdir2.GetFiles()
                    Dim hjfilename As String = s2.Name
                    Dim content As String = ""
                    ' The file text is read through the Links object created once above and reused
                    ' for every file.
                    content = mylinks.GetFilePage(s2.FullName)
                    ' The title is the file name minus its last four characters, so "news.txt"
                    ' becomes "news". Both dt and adddt get the current time, and htmurl is left
                    ' empty. Single quotes in the text, title and category are replaced with the
                    ' typographic ’ so they cannot close the SQL string literals.
                    Dim sql As String = "insert into content (content,title,dt,adddt,htmurl,cls) values ('" & content.Replace("'", "’") & "','" & Strings.Left(hjfilename, Len(hjfilename) - 4).Replace("'", "’") & "','" & Now & "','" & Now & "','','" & sdir1.Name.Replace("'", "’") & "')"
                    db_do(sql)
                    Dim newitem1 As New ListViewItem
                    newitem1.Text = hjfilename
                    ' Subfolder items get three columns: file name, folder path and import time.
                    newitem1.SubItems.Add(sdir2)
                    newitem1.SubItems.Add(Now)
                    Me.ListView1.Items.Add(newitem1)
                Next
                ' Lets the window repaint and respond once per subfolder during long imports.
                Application.DoEvents()
            Next
            Application.DoEvents()
            ' Files sitting directly in the chosen folder are imported after all subfolders are
            ' done.
            For Each s2 As FileInfo In pdir1.GetFiles()
                Dim hjfilename As String = s2.Name
                Dim content As String = ""
                content = mylinks.GetFilePage(s2.FullName)
                ' These files are categorised under the chosen folder's own name instead of a
                ' subfolder name.
                Dim sql As String = "insert into content (content,title,dt,adddt,htmurl,cls) values ('" & content.Replace("'", "’") & "','" & Strings.Left(hjfilename, Len(hjfilename) - 4).Replace("'", "’") & "','" & Now & "','" & Now & "','','" & pdir1.Name.Replace("'", "’") & "')"
                db_do(sql)
                Dim newitem1 As New ListViewItem
                newitem1.Text = hjfilename
                ' Root-level items carry no folder path, so the time lands in the second column
                ' rather than the third.
                newitem1.SubItems.Add(Now)
                Me.ListView1.Items.Add(newitem1)
            Next
            MsgBox("导入成功！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Exports the checked rows of ListView22 to a text file, one rule per line. It uses the same
    ''' five-field "|" layout that Button4 reads back in.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error Resume Next
        ' CheckLvSel decides whether anything is selected. If it says no, only the reminder
        ' message is shown.
        If CheckLvSel(ListView22) Then
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
            SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
            SaveFileDialog1.ShowDialog()
            Dim ctkwfilepath As String = SaveFileDialog1.FileName
            If ctkwfilepath <> "" Then
                Dim txt As String
                Dim i As Integer
                For i = 0 To Me.ListView22.Items.Count - 1
                    If Me.ListView22.Items(i).Checked = True Then
                        ' Each checked row is prepended, so the file lists rows in reverse order
                        ' and ends with a line break. For example, checked rows A then B produce
                        ' "B|…" followed by "A|…".
                        txt = Me.ListView22.Items(i).Text & "|" & Me.ListView22.Items(i).SubItems(1).Text & "|" & Me.ListView22.Items(i).SubItems(2).Text & "|" & Me.ListView22.Items(i).SubItems(3).Text & "|" & Me.ListView22.Items(i).SubItems(4).Text & vbCrLf & txt
                        Application.DoEvents()
                    End If
                Next
                ' The error state is cleared first so that errors swallowed earlier by Resume Next
                ' do not trigger the failure message. Only an error raised inside SaveToFile is
                ' reported.
                Err.Clear()
                SaveToFile(txt, ctkwfilepath)
                If Err.Number <> 0 Then MsgBox("导出失败：" & Err.Description, MsgBoxStyle.Exclamation, "提示") : Exit Sub
                MsgBox("导出完成！", MsgBoxStyle.Information)
                ' After a successful save, the exported file is opened in its associated program.
                ShellExecute(Me.Handle.ToInt32(), "Open", ctkwfilepath, "", "", 1)
            End If
        Else
            MsgBox("请至少选择一条规则导出！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Imports keyword rules from a text file into the ctkws table and ListView22. Each line is
    ''' split on "|" into keyword, source, maximum number, date range and class, which matches
    ''' Button5's export order.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.Title = "请选择要导入的Txt文件"
        Me.OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        Me.OpenFileDialog1.ShowDialog()
        Dim ctkwfilepath As String = Me.OpenFileDialog1.FileName
        If ctkwfilepath <> "" Then
            Dim txt As String = LoadFile(ctkwfilepath)
            ' CRLF is the line separator, matching the vbCrLf that the exports write.
            Dim kwArray As Object = Split(txt, vbCrLf)
            Dim num As String
            Dim i As Integer
            Dim ctao As String
            Dim kws As String
            Dim dts As String
            Dim kwclass As String
            Dim sql As String
            Dim tempkws As Object
            For i = 0 To UBound(kwArray)
                tempkws = Split(kwArray(i), "|")
                kws = tempkws(0)
                ' An empty source field falls back to the default source name.
                If tempkws(1) = "" Then
                    ctao = "博客"
                Else
                    ctao = tempkws(1)
                End If
                ' A numeric third field is rounded to an integer, so "12.6" becomes "13". Anything
                ' non-numeric falls back to 10.
                If IsNumeric(tempkws(2)) Then
                    num = CInt(tempkws(2))
                Else
                    num = 10
                End If
                If Not IsNumeric(num) Then
                    num = 10
                End If
                ' Empty date-range and class fields likewise fall back to fixed default texts.
                If tempkws(3) = "" Then
                    dts = "最近一周"
                Else
                    dts = tempkws(3)
                End If
                If tempkws(4) = "" Then
                    kwclass = "默认分类"
                Else
                    kwclass = tempkws(4)
                End If
                ' A rule is skipped when the same trimmed keyword and source pair already exists.
                ' Existing rows are not updated.
                If Not db_check("select id from ctkws where kw = '" & kws.Trim().Replace("'", "’") & "' and source = '" & ctao.Trim().Replace("'", "’") & "'") Then
                    ' maxnum is written without quotes as a numeric literal. All text fields are
                    ' trimmed and have their single quotes replaced before insertion.
                    sql = "insert into ctkws (kw,source,maxnum,dts,class) values ('" & kws.Trim().Replace("'", "’") & "','" & ctao.Trim().Replace("'", "’") & "'," & num & ",'" & dts.Trim().Replace("'", "’") & "','" & kwclass.Trim().Replace("'", "’") & "')"
                    db_do(sql)
                    ' Only newly inserted rules are added to the list. They appear in the same
                    ' five-column order that Button5 exports.
                    Me.ListView22.Items.Add(kws)
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(ctao)
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(num)
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(dts)
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(kwclass)
                End If
            Next
            MsgBox("导入完成！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Exports the checked rows of ListView14 as "first|second|class" lines. Button87 can read this
    ''' layout back in.
    ''' </summary>
    Private Sub Button82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button82.Click
        On Error Resume Next
        If CheckLvSel(ListView14) Then
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
            SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
            SaveFileDialog1.ShowDialog()
            Dim ctkwfilepath As String = SaveFileDialog1.FileName
            If ctkwfilepath <> "" Then
                Dim txt As String
                Dim i As Integer
                For i = 0 To Me.ListView14.Items.Count - 1
                    If Me.ListView14.Items(i).Checked = True Then
                        ' Rows are prepended here as well, so the file lists them in reverse order
                        ' and ends with CRLF.
                        txt = Me.ListView14.Items(i).Text & "|" & Me.ListView14.Items(i).SubItems(1).Text & "|" & Me.ListView14.Items(i).SubItems(2).Text & vbCrLf & txt
                        Application.DoEvents()
                    End If
                Next
                Err.Clear()
                SaveToFile(txt, ctkwfilepath)
                If Err.Number <> 0 Then MsgBox("导出失败：" & Err.Description, MsgBoxStyle.Exclamation, "提示") : Exit Sub
                MsgBox("导出完成！", MsgBoxStyle.Information)
                ShellExecute(Me.Handle.ToInt32(), "Open", ctkwfilepath, "", "", 1)
            End If
        Else
            MsgBox("请至少选择一条记录导出！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Imports keyword pairs into the mykws table and ListView14 from a "first|second|class" text
    ''' file.
    ''' </summary>
    Private Sub Button87_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button87.Click
        On Error Resume Next
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.Title = "请选择要导入的Txt文件"
        Me.OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        Me.OpenFileDialog1.ShowDialog()
        Dim ctkwfilepath As String = Me.OpenFileDialog1.FileName
        If ctkwfilepath <> "" Then
            Dim txt As String = LoadFile(ctkwfilepath)
            Dim kwArray As Object = Split(txt, vbCrLf)
            Dim num As String
            Dim kw1 As String
            Dim kw2 As String
            Dim i As Integer
            Dim sql As String
            Dim kwexists As Boolean
            Dim kwexists2 As Boolean
            Dim tempkws As Object
            For i = 0 To UBound(kwArray)
                ' Lines without a "|" are ignored, which includes the empty line left by a
                ' trailing CRLF.
                If InStr(kwArray(i), "|") Then
                    tempkws = Split(kwArray(i), "|")
                    kw1 = tempkws(0)
                    kw2 = tempkws(1)
                    ' The third field holds the class despite the variable's name. An empty class
                    ' becomes the default class text.
                    num = tempkws(2)
                    If num = "" Then
                        num = "默认分类"
                    End If
                    ' Both orders of the pair are checked, so importing "b|a" is skipped when
                    ' "a|b" is already stored. These lookups use the untrimmed words, while the
                    ' insert below trims them.
                    sql = "select * from mykws where kws1 = '" & kw1.Replace("'", "’") & "' and kws2 = '" & kw2.Replace("'", "’") & "'"
                    kwexists = db_check(sql)
                    sql = "select * from mykws where kws2 = '" & kw1.Replace("'", "’") & "' and kws1 = '" & kw2.Replace("'", "’") & "'"
                    kwexists2 = db_check(sql)
                    If Not kwexists And Not kwexists2 Then
                        sql = "insert into mykws (kws1,kws2,class) values ('" & kw1.Trim().Replace("'", "’") & "','" & kw2.Trim().Replace("'", "’") & "','" & num.Trim().Replace("'", "’") & "')"
                        db_do(sql)
                        Me.ListView14.Items.Add(kw1)
                        Me.ListView14.Items(Me.ListView14.Items.Count - 1).SubItems.Add(kw2)
                        Me.ListView14.Items(Me.ListView14.Items.Count - 1).SubItems.Add(num)
                        ' Each new list item's Tag is set to the value db_maxid returns for
                        ' mykws.id.
                        Me.ListView14.Items(Me.ListView14.Items.Count - 1).Tag = db_maxid("mykws", "id")
                    End If
                End If
            Next
            ' InitWords is called once after the whole import rather than once per inserted pair.
            InitWords()
            MsgBox("导入完成！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Previews the double-clicked record from the Access source. It switches to the second page of
    ''' both tab controls and shows the record's title in TextBox62.
    ''' </summary>
    Private Sub ListView3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView3.DoubleClick
        If Me.ListView3.SelectedItems.Count > 0 Then
            TabControl1.SelectedIndex = 1
            TabControl2.SelectedIndex = 1
            Me.TextBox62.Text = Me.ListView3.SelectedItems(0).Text.Trim()
            ' db_query runs against whatever dbconn points to, so the connection is switched to
            ' accessConn for this one query and restored to myConn right after.
            dbconn = accessConn
            ' The WHERE clause is the key column chosen in ComboBox68, an equals sign and the
            ' item's Tag. For example, "id" and Tag 42 give "id=42".
            Dim str As String = db_query(Me.ComboBox7.Text.Trim(), Me.ComboBox9.Text.Trim(), Me.ComboBox68.Text.Trim() & "=" & Me.ListView3.SelectedItems(0).Tag)
            dbconn = myConn
            ' The content is wrapped in a minimal page with small-font styling. Typographic ’
            ' characters are turned back into single quotes, which reverses the substitution made
            ' when text is inserted.
            Dim str3 As String = "<style> " & vbNewLine & "body{font-size:12px;padding-top:3px;padding-left:3px;padding-right:0px;margin:0px}" & vbNewLine & "p {margin:0;padding:0;}</style>" & vbNewLine & "<body>" & vbNewLine & str.Replace("’", "'") & vbNewLine & "</body>"
            ' The preview browser displays this file, so rewriting it and then calling Refresh
            ' shows the new record.
            SaveToFile(str3, Application.StartupPath & "\HTMLedit\blankpage.htm")
            WebBrowser3.Refresh()
        End If
    End Sub

    Private Sub ListView10_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView10.DoubleClick
        If Me.ListView10.SelectedItems.Count > 0 Then
            TabControl1.SelectedIndex = 1
            TabControl2.SelectedIndex = 1
            Me.TextBox62.Text = Me.ListView10.SelectedItems(0).Text.Trim()
            ' Same preview as ListView3, but the record is read through sqldb_query after
            ' sqldbconn is pointed at sqlserverConn.
            sqldbconn = sqlserverConn
            Dim str As String = sqldb_query(Me.ComboBox47.Text.Trim(), Me.ComboBox45.Text.Trim(), Me.ComboBox52.Text.Trim() & "=" & Me.ListView10.SelectedItems(0).Tag)
            Dim str3 As String = "<style> " & vbNewLine & "body{font-size:12px;padding-top:3px;padding-left:3px;padding-right:0px;margin:0px}" & vbNewLine & "p {margin:0;padding:0;}</style>" & vbNewLine & "<body>" & vbNewLine & str.Replace("’", "'") & vbNewLine & "</body>"
            SaveToFile(str3, Application.StartupPath & "\HTMLedit\blankpage.htm")
            WebBrowser3.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Empties the dependent combo boxes whenever the selection changes, so entries from the
    ''' previous choice do not remain.
    ''' </summary>
    Private Sub ComboBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox11.SelectedIndexChanged
        Me.ComboBox12.Items.Clear()
        Me.ComboBox13.Items.Clear()
        Me.ComboBox14.Items.Clear()
        Me.ComboBox15.Items.Clear()
        Me.ComboBox16.Items.Clear()
        Me.ComboBox33.Items.Clear()
    End Sub

    Private Sub ComboBox27_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox27.SelectedIndexChanged
        Me.ComboBox28.Items.Clear()
        Me.ComboBox29.Items.Clear()
        Me.ComboBox30.Items.Clear()
        Me.ComboBox31.Items.Clear()
        Me.ComboBox32.Items.Clear()
        Me.ComboBox34.Items.Clear()
    End Sub

    Private Sub ComboBox36_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox36.SelectedIndexChanged
        Me.ComboBox35.Items.Clear()
        Me.ComboBox37.Items.Clear()
        Me.ComboBox38.Items.Clear()
        Me.ComboBox39.Items.Clear()
        Me.ComboBox40.Items.Clear()
        Me.ComboBox41.Items.Clear()
    End Sub

    ''' <summary>
    ''' Loads every file from the folder typed into TextBox37, and from its first-level subfolders,
    ''' into ListView6. Each item shows the file name, keeps the full text in its second column and
    ''' keeps the path in its Tag. Nothing is written to the database here.
    ''' </summary>
    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        On Error Resume Next
        If Me.TextBox37.Text.Trim() = "" Then
            MsgBox("请先设置文本文件所在的文件夹路径！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim hjcount As Integer
        Dim filepath As String = Me.TextBox37.Text.Trim()
        Dim mylinks As New Links
        If filepath <> "" Then
            ' The list is cleared first, so each click shows only the current folder's files.
            Me.ListView6.Items.Clear()
            Dim pdir As New DirectoryInfo(filepath)
            For Each sdir1 As DirectoryInfo In pdir.GetDirectories()
                Dim sdir2 As String = sdir1.FullName
                Dim pdir2 As New DirectoryInfo(sdir2)
                For Each s2 As FileInfo In pdir2.GetFiles()
                    Dim hjfilename As String = s2.Name
                    Dim content As String = LoadFile(s2.FullName)
                    Dim newitem3 As New ListViewItem
                    newitem3.Text = hjfilename
                    newitem3.SubItems.Add(content)
                    newitem3.Tag = s2.FullName
                    Me.ListView6.Items.Add(newitem3)
                    hjcount += 1
                    ' Yields to the message loop after every tenth file to keep the window
                    ' responsive.
                    If hjcount Mod 10 = 0 Then Application.DoEvents()
                Next
            Next
            For Each s2 As FileInfo In pdir.GetFiles()
                Dim hjfilename As String = s2.Name
                Dim content As String = LoadFile(s2.FullName)
                Dim newitem3 As New ListViewItem
                newitem3.Text = hjfilename
                newitem3.SubItems.Add(content)
                newitem3.Tag = s2.FullName
                Me.ListView6.Items.Add(newitem3)
                hjcount += 1
                If hjcount Mod 10 = 0 Then Application.DoEvents()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens a fixed help web page in the default browser.
    ''' </summary>
    Private Sub Label220_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label220.Click
        ShellExecute(Me.Handle.ToInt32(), "Open", "http://faq.comsenz.com/viewnews-140", "", "", 1)
    End Sub

    ''' <summary>
    ''' Previews a file loaded by Button42 using the text already stored in the item's second
    ''' column, without querying a database. The page is written to the same preview file and shown
    ''' the same way as the database previews.
    ''' </summary>
    Private Sub ListView6_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView6.DoubleClick
        If Me.ListView6.SelectedItems.Count > 0 Then
            TabControl1.SelectedIndex = 1
            TabControl2.SelectedIndex = 1
            Me.TextBox62.Text = Me.ListView6.SelectedItems(0).Text.Trim()
            Dim content As String = Me.ListView6.SelectedItems(0).SubItems(1).Text
            Dim str3 As String = "<style> " & vbNewLine & "body{font-size:12px;padding-top:3px;padding-left:3px;padding-right:0px;margin:0px}" & vbNewLine & "p {margin:0;padding:0;}</style>" & vbNewLine & "<body>" & vbNewLine & content.Replace("’", "'") & vbNewLine & "</body>"
            SaveToFile(str3, Application.StartupPath & "\HTMLedit\blankpage.htm")
            WebBrowser3.Refresh()
        End If
    End Sub

End Class
