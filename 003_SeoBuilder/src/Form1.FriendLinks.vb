' Handlers for the friend-link and site-list tabs of the main form: they keep panel layouts sized,
' delete link-check history and site categories, and import and export links and websites as
' "url|title" text files. Database writes go through the form's shared myConn connection or the
' db_do/db_check/db_query helpers, with single quotes doubled in any value spliced into SQL. The
' current site is read from GroupBox35's caption, taken as the text before "的友情链接". Button6
' fetches a page, strips styles, scripts and tags with removetostr and strip, and splits the text
' at the punctuation that checkdelay accepts. It then reports how often each keyword occurs
' relative to a count built from those splits.
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Security.Cryptography


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps ListView1 filling the panel, with 60 pixels left below it; the three buttons sit 30
    ''' pixels under the list's bottom edge.
    ''' </summary>
    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ListView1.Width = Panel1.Width - 6
        ListView1.Height = Panel1.Height - 60
        Button4.Top = ListView1.Height + 30
        Button5.Top = ListView1.Height + 30
        Button8.Top = ListView1.Height + 30
    End Sub

    ''' <summary>
    ''' ListView3 leaves 380 pixels of the group box's height for the controls above it, including
    ''' ListView2.
    ''' </summary>
    Private Sub GroupBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Resize
        ListView3.Height = GroupBox1.Height - 380
        ListView3.Width = GroupBox1.Width - 12
        ListView2.Width = GroupBox1.Width - 12
    End Sub

    ''' <summary>
    ''' The lowercased, trimmed text is stored in the label before GetLinkCheckHis is called, so the
    ''' label holds the current selection when that call runs.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If ListView2.SelectedItems.Count > 0 Then
            lblcheckdate.Text = ListView2.SelectedItems(0).Text.Trim.ToLower
            GetLinkCheckHis()
        End If
    End Sub
    Private Sub ListView3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView3.SelectedIndexChanged
        If ListView3.SelectedItems.Count > 0 Then
            lblchecklink.Text = ListView3.SelectedItems(0).Text.Trim.ToLower
            GetLinkCheckHis()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the linkcheck rows for every checked date in ListView2 and removes those items.
    ''' Errors are suppressed for the whole method.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim kk As Integer
        Dim select1 As Boolean
        On Error Resume Next
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim oCommand As New OleDbCommand
        oCommand.Connection = myConn

' Removing an item shifts the indexes of later items, so after each delete the scan restarts from
' the top.
skipstart:
        Dim i As Integer = 0
        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Checked Then select1 = True : Exit For
        Next
        If select1 = True Then
            ' kk records that the user confirmed, so the prompt appears once even though the code
            ' jumps back to skipstart after each delete.
            If kk < 1 Then
                If MsgBox("确实要删除这些时间段的历史记录吗？", MsgBoxStyle.YesNo, "提示") = vbYes Then kk = 1 Else Exit Sub
            End If
            Dim sqlstr As String
            For i = 0 To ListView2.Items.Count - 1
                If ListView2.Items(i).Checked Then
                    ' The "所有日期" entry is never deleted. If it is the only checked item, the loop
                    ' finishes without deleting anything.
                    If kk > 0 And ListView2.Items(i).Text <> "所有日期" Then
                        sqlstr = "delete * from linkcheck where checktime = ?"
                        oCommand.CommandText = sqlstr
                        oCommand.Parameters.Clear()
                        oCommand.Parameters.AddWithValue("checktime", ListView2.Items(i).Text.Trim)
                        oCommand.ExecuteNonQuery()
                        ListView2.Items.Remove(ListView2.Items(i))
                        GoTo skipstart
                    End If
                End If
            Next
        Else
            MsgBox("请选择您要删除的网站(列表打钩)！", vbInformation, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Top-level nodes are refused. For any other node, its Name is converted to an integer and
    ''' used as the siteclass id.
    ''' </summary>
    Private Sub mnuDelNode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelNode.Click
        If TreeView7.SelectedNode Is Nothing Then Exit Sub
        If TreeView7.SelectedNode.Level = 0 Then
            MsgBox("顶级分类不能删除!", vbInformation, "提示")
            Exit Sub
        End If
        Dim sqlstr As String
        If MsgBox("是否真的要删除此分类？", MsgBoxStyle.YesNo, "提示") = vbYes Then
            sqlstr = "delete * from siteclass where id = " & CInt(TreeView7.SelectedNode.Name)
            db_do(sqlstr)
            TreeView7.SelectedNode.Remove()
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Dim tmparr() As String
        ' The caption has the form "<site>的友情链接". When the part before that suffix is the
        ' placeholder "网站", no site is selected.
        tmparr = Split(GroupBox35.Text, "的友情链接")
        If tmparr(0) = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        AddLink.ShowDialog()
    End Sub

    ''' <summary>
    ''' Imports friend links for the current site from a text file with one "url|title" entry per
    ''' CRLF-separated line.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        On Error Resume Next
        Dim tmparr() As String
        tmparr = Split(GroupBox35.Text, "的友情链接")
        If tmparr(0) = "网站" Then
            MsgBox("请先在网站列表中选择一个网站", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择要导入的Txt文件"
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        OpenFileDialog1.ShowDialog()
        Dim filenames As String
        filenames = OpenFileDialog1.FileName
        If filenames = "" Then Exit Sub

        Dim ts1 As String
        Dim nname As String
        Dim narr() As String
        Dim aarr
        Dim i As Integer

        ts1 = LoadFile(filenames)
        narr = Split(ts1, vbCrLf)
        For i = 0 To UBound(narr)
            aarr = Split(narr(i), "|")
            ' Lines whose first field is three characters or fewer, such as blank lines, are
            ' skipped.
            If Len(aarr(0)) > 3 Then
                ' A URL already stored for this website is skipped. This check uses the raw field,
                ' while the insert uses the trimmed one.
                If db_check("select * from links where linkurl = '" & Replace(aarr(0), "'", "''") & "' and website = '" & Replace(tmparr(0), "'", "''") & "'") = False Then
                    ' Spaces and null characters are removed from the title, so "My Site" is
                    ' stored as "MySite".
                    nname = "insert into links (website,linkurl,linktitle) values ('" & Replace(tmparr(0), "'", "''") & "','" & Replace(Trim(aarr(0)), "'", "''") & "','" & Replace(Trim(aarr(1)).Replace(" ", "").Replace(vbNullChar, ""), "'", "''") & "')"
                    db_do(nname)
                    ListView25.Items.Add(aarr(0))
                    ListView25.Items(ListView25.Items.Count - 1).SubItems.Add(aarr(1))
                    ' The new row's id is read back with GetMaxLinkId and kept in the item's Tag.
                    ListView25.Items(ListView25.Items.Count - 1).Tag = GetMaxLinkId()
                End If
            End If
        Next
        MsgBox("导入完成！", vbInformation, "提示")
    End Sub

    ''' <summary>
    ''' Writes the checked ListView25 items in the same "url|title" line format that the link import
    ''' reads.
    ''' </summary>
    Private Sub Button102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button102.Click
        On Error Resume Next
        ' The export is blocked when lblver shows the free edition.
        If lblver.Text = "免费版" Then
            MsgBox("免费版不支持此功能！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If CheckLvSel(ListView25) = False Then
            MsgBox("请至少选择一个友情链接导出！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.ShowDialog()
        Dim filenames As String
        filenames = SaveFileDialog1.FileName
        If filenames = "" Then Exit Sub
        Dim i As Integer
        Dim ts1 As String = ""

        For i = 0 To ListView25.Items.Count - 1
            If ListView25.Items(i).Checked Then
                If ts1 = "" Then
                    ts1 = ListView25.Items(i).Text & "|" & ListView25.Items(i).SubItems(1).Text
                Else
                    ts1 = ts1 & vbCrLf & ListView25.Items(i).Text & "|" & ListView25.Items(i).SubItems(1).Text
                End If
                My.Application.DoEvents()
            End If
        Next

        SaveToFile(ts1, filenames)
        MsgBox("导出完成！", MsgBoxStyle.Information)
        ' The exported file is then opened through the shell's "Open" verb with show-window value
        ' 1.
        ShellExecute(Me.Handle.ToInt32, "Open", filenames, "", "", 1)
    End Sub

    ''' <summary>
    ''' Imports websites from a "url|title" text file into the category held in txtsiteclass.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        On Error Resume Next
        Dim tmparr() As String
        tmparr = Split(GroupBox35.Text, "的友情链接")
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择要导入的Txt文件"
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        OpenFileDialog1.ShowDialog()
        Dim filenames As String
        filenames = OpenFileDialog1.FileName
        If filenames = "" Then Exit Sub
        Dim nname As String
        Dim narr() As String
        Dim aarr As Object
        Dim i As Integer

        Dim ts1 As String
        Dim nn As Integer
        ts1 = LoadFile(filenames)
        narr = Split(ts1, vbCrLf)
        For i = 0 To UBound(narr)
            aarr = Split(narr(i), "|")
            If Len(Trim(aarr(0))) > 3 Then
                If db_check("select id from website where url =  '" & Replace(Replace(aarr(0).ToString.Trim.ToLower, "http://", ""), "'", "''") & "'") = False Then
                    ' For categories 1 and 2 the parent category id equals the category itself.
                    ' For any other category, the parentid of that siteclass row is looked up.
                    If txtsiteclass.Text = "1" Or txtsiteclass.Text = "2" Then
                        nname = "insert into website (url,title,classid,pclassid) values ('" & Replace(Replace(aarr(0).ToString.Trim.ToLower, "http://", ""), "'", "''") & "','" & Replace(aarr(1).ToString.Trim, "'", "''") & "'," & Val(txtsiteclass.Text) & "," & Val(txtsiteclass.Text) & ")"
                    Else
                        nn = db_query("siteclass", "parentid", "id=" & Val(txtsiteclass.Text))
                        nname = "insert into website (url,title,classid,pclassid) values ('" & Replace(Replace(aarr(0).ToString.Trim.ToLower, "http://", ""), "'", "''") & "','" & Replace(aarr(1).ToString.Trim, "'", "''") & "'," & Val(txtsiteclass.Text) & "," & nn & ")"
                    End If

                    db_do(nname)
                    With ListView14.Items.Add(aarr(0))
                        .SubItems.Add(aarr(1))
                        ' The inserted site's id comes from BaseLink.GetMaxSiteId and is stored as
                        ' the item's Tag.
                        .Tag = BaseLink.GetMaxSiteId()
                    End With
                End If
            End If
        Next
        MsgBox("导入完成！", vbInformation, "提示")
    End Sub

    ''' <summary>
    ''' Keyword density: for each "#"-separated keyword it lists its occurrence count, the unit
    ''' count resultstr and the percentage, rounded to one decimal place.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error Resume Next
        If TextBox2.Text = "" Then MsgBox("请输入网址！", vbInformation, "提示") : Exit Sub
        If TextBox3.Text = "" Then MsgBox("请输入关键词！", vbInformation, "提示") : Exit Sub
        Button6.Text = "查询中..."
        Button6.Enabled = False
        Dim s As New LinkBase.Links
        Dim strlen As Integer
        Dim strlen1 As Integer
        Dim i As Integer, ii As Integer
        Dim resultstr As Integer
        Dim strtext As String
        Dim strtext1 As String
        Dim tmpval As Decimal
        Dim spnum1 As String
        Dim strchar As String

        strtext = s.GetHttpPage(TextBox2.Text.Trim, "")

        ' Each pass removes the first remaining style block. The number of passes equals the
        ' number of "</style>" closing tags, and each pass also lowercases the text.
        strlen = UBound(Split(LCase(strtext), "</style>"))
        For ii = 1 To strlen
            strtext = removetostr(LCase(strtext), "<style", "</style>")
        Next

        strlen1 = UBound(Split(LCase(strtext), "</script>"))
        For ii = 1 To strlen1
            strtext = removetostr(LCase(strtext), "<script", "</script>")
        Next

        ' Tags are stripped only after the style and script bodies are gone, so their contents are
        ' not counted as text.
        strtext1 = strip(strtext)

        strtext = Replace(Replace(Replace(Replace(strtext1, "&nbsp;", " "), "&amp;", "&"), "&lt;", "<"), "&quot;", Chr(34))

        ' spnum1 starts with position 1, followed by the 1-based position of every delimiter
        ' character, for example "1,6,12".
        spnum1 = "1"
        For ii = 1 To Len(strtext)
            strchar = Mid(strtext, ii, 1)
            If checkdelay(strchar) Then spnum1 = spnum1 & "," & ii
        Next

        ' resultstr counts the passes of this loop and becomes the divisor for every keyword's
        ' percentage.
        spnum = Split(spnum1, ",")
        For ii = 1 To UBound(spnum) - 1
            Checknum(ii)
            resultstr = resultstr + 1
            ii = ii + i
            i = 0
        Next

        Dim secarr() As String
        Dim shulen
        secarr = Split(TextBox3.Text.Trim, "#")
        For ii = 0 To UBound(secarr)
            If secarr(ii) <> "" Then
                ' Splitting on the keyword yields one more piece than the number of matches, so
                ' UBound is the occurrence count.
                shulen = Split(strtext, secarr(ii).ToString.Trim)
                ' Example: 3 occurrences with resultstr = 60 gives 100 × 3 / 60 = 5.0%.
                tmpval = (100 * UBound(shulen)) / resultstr
                ListView8.Items.Add(TextBox2.Text.Trim)
                ListView8.Items(ListView8.Items.Count - 1).SubItems.Add(secarr(ii).ToString.Trim)
                ListView8.Items(ListView8.Items.Count - 1).SubItems.Add(UBound(shulen))
                ListView8.Items(ListView8.Items.Count - 1).SubItems.Add(resultstr)
                ListView8.Items(ListView8.Items.Count - 1).SubItems.Add(Decimal.Round(tmpval, 1) & "%")
            End If
        Next
        Button6.Text = "开始查询"
        Button6.Enabled = True

    End Sub

    ''' <summary>
    ''' Removes HTML tags by splitting on "&gt;". In each piece, the text before "&lt;" is kept.
    ''' Example: "&lt;b&gt;hi&lt;/b&gt;" splits into "&lt;b", "hi&lt;/b" and "", which yields "hi".
    ''' </summary>
    Function strip(ByVal strtext As String) As String
        Dim strarr() As String
        Dim i
        Dim skiplast
        Dim strresult As String
        On Error Resume Next
        strarr = Split(strtext, ">")
        ' When the input ends with ">", the last piece is empty and is left out of the loop.
        If Len(strarr(UBound(strarr))) > 0 Then
            skiplast = 0
        Else
            skiplast = 1
        End If

        For i = 0 To UBound(strarr) - skiplast
            ' A piece that starts with "<" lies between two adjacent tags and holds no text, so it
            ' is dropped.
            If Strings.Left(strarr(i), 1) <> "<" Then
                strresult = strresult & Split(strarr(i), "<")(0)
            End If
        Next
        If Err.Number <> 0 Then
            Err.Clear()
        End If
        Return strresult
    End Function

    ''' <summary>
    ''' Removes the first span that begins at remove1 and ends at the first following remove2. If
    ''' remove1 is absent, the source is returned unchanged.
    ''' </summary>
    Function removetostr(ByVal sourcestr As Object, ByVal remove1 As Object, ByVal remove2 As Object) As String
        Dim i As Integer, ii As Integer, str1 As String
        On Error Resume Next
        i = InStr(sourcestr, remove1) - 1
        ' Example: "ab<style>x</style>cd" with "<style" gives i = 2 and str1 = "e>x</style>cd".
        ' Then ii = 11, so the result is "ab" & "cd" = "abcd".
        str1 = Strings.Right(sourcestr, Len(sourcestr) - i - Len(remove1) + 1)
        ii = InStr(str1, remove2) + Len(remove2) - 1
        If i < 0 Then
            removetostr = sourcestr
        Else
            Return Strings.Left(sourcestr, i) & Strings.Right(str1, Len(str1) - ii)
        End If

    End Function

    ''' <summary>
    ''' True when the single character is one of the listed Chinese or ASCII punctuation marks or a
    ''' space. These are the points where the density text is split.
    ''' </summary>
    Function checkdelay(ByVal strs As String) As Boolean
        If InStr("""?？.。,，‘'；：""！! 、", strs) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
