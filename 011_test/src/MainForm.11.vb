Imports LinkBase
Imports System.IO
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares text for a single-quoted MySQL literal by doubling each backslash and each single
    ''' quote, so "it's" becomes "it''s" and "a\b" becomes "a\\b"; Nothing becomes an empty string,
    ''' so every column in the insert always gets a literal.
    ''' </summary>
    Private Function SqlEscape(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Reads every file in the chosen folder, parses its sections into the local variables below,
    ''' and inserts a spiderule row plus a list item only when no row already has that title; the
    ''' count of inserts is shown at the end.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ' With this in force, a statement that throws is skipped and the next one runs, so a
        ' failed parse step leaves its variable at the value it held before, possibly the value
        ' from the previous file.
        On Error Resume Next
        Me.FolderBrowserDialog1.Description = "选择一个目标文件夹,软件将导入该文件夹下的所有txt文件,文件名为采集规则的标题,文件内容为采集规则的内容。"
        ' Clearing the path means a cancelled dialog leaves SelectedPath empty, which the check
        ' below treats as nothing to import.
        FolderBrowserDialog1.SelectedPath = ""
        FolderBrowserDialog1.ShowDialog()
        FolderBrowserDialog1.ShowNewFolderButton = True
        Dim filepath As String = FolderBrowserDialog1.SelectedPath
        Dim titlename, zhengze1, zhengze2, timespan, Charset1, Charset2, zhengze1b As String
        Dim i, ii As Integer
        Dim rsx As New LinkBase.Links
        Dim h As Integer
        Dim classname As String
        If filepath <> "" Then
            Dim listArr As Object
            Dim path As New DirectoryInfo(filepath)
            Dim fileinfo As FileInfo
            Dim sqlstr As String
            Dim listitem As ListViewItem
            Dim importCount As Integer
            ' GetFiles is called without a pattern, so every file in the folder is read, whatever
            ' its extension.
            For Each fileinfo In path.GetFiles()
                titlename = fileinfo.Name
                ' Only the text before the first dot is kept, so "news.rule.txt" gives the title
                ' "news".
                titlename = titlename.Split("."c)(0)
                Dim content As String
                content = BaseFun.LoadFile(fileinfo.FullName)
                ' The first three CRLF-separated lines are positional: line one holds two
                ' comma-separated values, line two the timespan and line three the class name.
                listArr = Split(content, vbCrLf)
                zhengze1 = Split(listArr(0), ",")(0)
                Charset1 = Split(listArr(0), ",")(1)
                timespan = listArr(1)
                classname = listArr(2)

                Dim urllist As String = BaseFun.GetMemo(content, "[列表页]", "[/列表页]")


                zhengze2 = BaseFun.GetMemo(content, "[内容页网址规则-", "//*//]")
                ' Two passes: the first takes the whole section between the opening and closing
                ' markers, the second keeps only the text between the header's closing "]" and the
                ' next "[", which is the body lines.
                zhengze1b = BaseFun.GetMemo(content, "内容页网址规则-", "/内容页网址规则")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa1, bb1 As String
                aa1 = ""
                bb1 = ""
                For ii = 0 To UBound(listArr)
                    If listArr(ii) <> "" Then
                        ' An empty aa1 marks the first entry, so no leading CRLF is added; if a
                        ' line's left part is empty, aa1 stays empty and the next line is also
                        ' treated as first.
                        If aa1 = "" Then
                            aa1 = aa1 & Split(listArr(ii), "//*//")(0)
                            bb1 = bb1 & Split(listArr(ii), "//*//")(1)
                        Else
                            aa1 = aa1 & vbCrLf & Split(listArr(ii), "//*//")(0)
                            bb1 = bb1 & vbCrLf & Split(listArr(ii), "//*//")(1)
                        End If
                    End If
                Next
                ' This value comes from the header of the closing marker, read the same way as the
                ' opening header above.
                Charset2 = BaseFun.GetMemo(content, "[/内容页网址规则-", "//*//]")
                Dim titlezhengze As String
                titlezhengze = BaseFun.GetMemo(content, "[文章标题-", "//*//]")
                zhengze1b = BaseFun.GetMemo(content, "文章标题-", "/文章标题")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa2, bb2 As String
                aa2 = ""
                bb2 = ""
                ' The same left/right split as for the content-page section, collecting title
                ' rules into aa2 and bb2.
                For i = 0 To UBound(listArr)
                    If listArr(i) <> "" Then
                        If aa2 = "" Then
                            aa2 = aa2 & Split(listArr(i), "//*//")(0)
                            bb2 = bb2 & Split(listArr(i), "//*//")(1)
                        Else
                            aa2 = aa2 & vbCrLf & Split(listArr(i), "//*//")(0)
                            bb2 = bb2 & vbCrLf & Split(listArr(i), "//*//")(1)
                        End If
                    End If
                Next
                Dim titlezhengze2 As String = BaseFun.GetMemo(content, "[/文章标题-", "//*//]")

                Dim htmlzhengze1 As String = BaseFun.GetMemo(content, "[文章内容-", "//*//]")
                zhengze1b = BaseFun.GetMemo(content, "文章内容-", "/文章内容")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa3, bb3 As String
                aa3 = ""
                bb3 = ""
                For ii = 0 To UBound(listArr)
                    If listArr(ii) <> "" Then
                        If aa3 = "" Then
                            aa3 = aa3 & Split(listArr(ii), "//*//")(0)
                            bb3 = bb3 & Split(listArr(ii), "//*//")(1)
                        Else
                            aa3 = aa3 & vbCrLf & Split(listArr(ii), "//*//")(0)
                            bb3 = bb3 & vbCrLf & Split(listArr(ii), "//*//")(1)
                        End If
                    End If
                Next
                Dim htmlzhengze2 As String = BaseFun.GetMemo(content, "[/文章内容-", "//*//]")

                ' Unlike the other headers, this one ends at the first "]" and is later stored
                ' through Val, so "5" gives 5 and text without a leading number gives 0.
                Dim timezhengze1 As String = BaseFun.GetMemo(content, "[文章时间-", "]")
                zhengze1b = BaseFun.GetMemo(content, "文章时间-", "/文章时间")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa4, bb4 As String
                aa4 = ""
                bb4 = ""
                For ii = 0 To UBound(listArr)
                    If listArr(ii) <> "" Then
                        If aa4 = "" Then
                            aa4 = aa4 & Split(listArr(ii), "//*//")(0)
                            bb4 = bb4 & Split(listArr(ii), "//*//")(1)
                        Else
                            aa4 = aa4 & vbCrLf & Split(listArr(ii), "//*//")(0)
                            bb4 = bb4 & vbCrLf & Split(listArr(ii), "//*//")(1)
                        End If
                    End If
                Next

                ' The source and author sections below repeat the same header, body and
                ' closing-header pattern as the title and content sections.
                Dim fromzhengze1, fromzhengze2 As String
                fromzhengze1 = BaseFun.GetMemo(content, "[文章来源-", "//*//]")
                zhengze1b = BaseFun.GetMemo(content, "文章来源-", "/文章来源")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa5, bb5 As String
                aa5 = ""
                bb5 = ""
                For ii = 0 To UBound(listArr)
                    If listArr(ii) <> "" Then
                        If aa5 = "" Then
                            aa5 = aa5 & Split(listArr(ii), "//*//")(0)
                            bb5 = bb5 & Split(listArr(ii), "//*//")(1)
                        Else
                            aa5 = aa5 & vbCrLf & Split(listArr(ii), "//*//")(0)
                            bb5 = bb5 & vbCrLf & Split(listArr(ii), "//*//")(1)
                        End If
                    End If
                Next
                fromzhengze2 = BaseFun.GetMemo(content, "[/文章来源-", "//*//]")

                Dim authorzhengze1, authorzhengze2 As String
                authorzhengze1 = BaseFun.GetMemo(content, "[文章作者-", "//*//]")
                zhengze1b = BaseFun.GetMemo(content, "文章作者-", "/文章作者")
                zhengze1b = BaseFun.GetMemo(zhengze1b, "]", "[")
                listArr = Split(zhengze1b, vbCrLf)
                Dim aa6, bb6 As String
                aa6 = ""
                bb6 = ""
                For ii = 0 To UBound(listArr)
                    If listArr(ii) <> "" Then
                        If aa6 = "" Then
                            aa6 = aa6 & Split(listArr(ii), "//*//")(0)
                            bb6 = bb6 & Split(listArr(ii), "//*//")(1)
                        Else
                            aa6 = aa6 & vbCrLf & Split(listArr(ii), "//*//")(0)
                            bb6 = bb6 & vbCrLf & Split(listArr(ii), "//*//")(1)
                        End If
                    End If
                Next
                authorzhengze2 = BaseFun.GetMemo(content, "[/文章作者-", "//*//]")
                ' A file is imported only when no spiderule row has its title. The lookup uses the
                ' trimmed title, while the insert and the list item use titlename as it stands.
                If DbFun.db_check("select id from spiderule where title = '" & SqlEscape(titlename.Trim) & "'") = False Then
                    ' The values follow the column list in order. timespan and the time header go
                    ' in unquoted through Val, so "30" gives 30 and an empty string gives 0; every
                    ' other value is quoted through SqlEscape.
                    sqlstr = "insert into spiderule (" _
   & "title,charset1,charset2,timespan,saveclass," _
   & "urllist,cturlbeginhtm,cturlendhtm,ctbeginhtm,ctendhtm," _
   & "titlebeginhtm,titleendhtm,titlemustin,titlenotin," _
   & "contentbeginhtm,contentendhtm,contentmustin,contentnotin," _
   & "timebeginhtm,timeendhtm,timemustin," _
   & "frombeginhtm,fromendhtm,frommustin,fromnotin," _
   & "authorbeginhtm,authorendhtm,authormustin,authornotin" _
   & ") values ('" _
   & SqlEscape(titlename) & "','" & SqlEscape(zhengze1) & "','" & SqlEscape(Charset1) & "'," & Val(timespan) & ",'" & SqlEscape(classname) & "','" _
   & SqlEscape(urllist) & "','" & SqlEscape(aa1) & "','" & SqlEscape(bb1) & "','" & SqlEscape(zhengze2) & "','" & SqlEscape(Charset2) & "'," _
   & "'" & SqlEscape(aa2) & "','" & SqlEscape(bb2) & "','" & SqlEscape(titlezhengze) & "','" & SqlEscape(titlezhengze2) & "'," _
   & "'" & SqlEscape(aa3) & "','" & SqlEscape(bb3) & "','" & SqlEscape(htmlzhengze1) & "','" & SqlEscape(htmlzhengze2) & "'," _
   & "'" & SqlEscape(aa4) & "','" & SqlEscape(bb4) & "'," & Val(timezhengze1) & "," _
   & "'" & SqlEscape(aa5) & "','" & SqlEscape(bb5) & "','" & SqlEscape(fromzhengze1) & "','" & SqlEscape(fromzhengze2) & "'," _
   & "'" & SqlEscape(aa6) & "','" & SqlEscape(bb6) & "','" & SqlEscape(authorzhengze1) & "','" & SqlEscape(authorzhengze2) & "')"
                    DbFun.db_do(sqlstr)
                    listitem = New ListViewItem
                    listitem.Text = titlename
                    listitem.SubItems.Add(classname)
                    ' Tag gets whatever db_maxid returns for spiderule.id right after the insert,
                    ' and that value is used as the new row's id.
                    h = CInt(DbFun.db_maxid("spiderule", "id"))
                    listitem.Tag = h
                    ListView4.Items.Add(listitem)
                    ' Only inserted rules are counted; files whose title already exists are
                    ' skipped without a message.
                    importCount = importCount + 1
                End If
            Next

            ' The message appears once per run, even when the count is zero.
            MsgBox("成功导入" & importCount & "条数据！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

End Class
