' Batch-adds websites or friend links typed one per line into TextBox1, writing them through the
' shared OleDb connection myConn and adding each new row to one of Form1's list views. TextBox2
' holds the mode: "1" adds to the website table under the class in Form1.txtsiteclass, and "2"
' adds to the links table for the site named at the start of Form1.GroupBox35's caption. Each line
' is split on "#" into a URL and a title, and it is inserted only when no matching row exists. A
' final message gives how many rows were inserted, then the connection is closed and the form
' hidden.
Imports System.Data.oledb


Namespace Free
Public Class Addsite

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A line that fails is skipped and the next line runs, so one bad line does not stop the
        ' batch.
        If TextBox1.Text = "" Then
            MsgBox("必须要输入关键词！", vbInformation, "提示")
            Exit Sub
        End If
        ' Opens the connection only when it is closed, so a connection already open elsewhere is
        ' reused rather than opened twice.
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim myCmd As New OleDbCommand
        myCmd.Connection = myConn
        Dim myReader As OleDbDataReader

        Dim i, SiteID, LinkID As Integer
        Dim Site, SiteTitle, SiteDescription As String
        Dim Str() As String
        Dim TempStr As String
        Dim SqlStr As String = TextBox1.Text
        ' Splitting on carriage return alone leaves the line feed of a CRLF at the start of each
        ' later line: "a.com#A" CRLF "b.com#B" gives "a.com#A" and LF "b.com#B". A blank line
        ' becomes a lone LF, which has no "." and is skipped.
        Str = SqlStr.Split(Chr(13))
        Site = ""
        SiteTitle = ""
        Dim strWord As String = ""
        Dim Count As Integer = 0
        For i = 0 To UBound(Str) Step 1
            Application.DoEvents()
            TempStr = Str(i)
            If TempStr <> "" Then
                Try

                ' The mode is read again for every line; "3" and any other value do nothing.
                Select Case TextBox2.Text.Trim
                    Case "1"
                        If Form1.txtsiteclass.Text = "" Then
                            MsgBox("请首先选择一个网站分类", vbInformation, "提示")
                            Exit Sub
                        End If
                        ' The whole website table is counted for every line, and once it holds
                        ' three rows the handler exits mid-batch. Rows already inserted stay, and
                        ' no count message is shown. With one site already stored and five lines,
                        ' the first two are inserted and the third exits.
                        Dim SQL As String = "select count(*) from website "
                        If myConn.State = ConnectionState.Closed Then myConn.Open()

                        Dim obj As New OleDbCommand
                        obj.Connection = myConn
                        obj.CommandText = SQL
                        Dim reader As OleDbDataReader = obj.ExecuteReader()
                        reader.Read()
                        If reader(0) >= 3 Then
                            MsgBox("免费版最多支持三个网站，请升级正式版！", vbInformation, "提示")
                            Exit Sub
                        End If
                        reader.Close()
                        strWord = "网站"
                        Site = TempStr.Split(Chr(35))(0)
                        ' InStr returns the position of the dot, and zero (false) means there is
                        ' none, so lines whose URL has no dot are skipped.
                        If InStr(Site, ".") Then
                            ' A line with a dot but no "#" has no second field, so this throws and
                            ' the Catch skips the line.
                            SiteTitle = TempStr.Split(Chr(35))(1)
                            SqlStr = "select id from website where url = ?"
                            myCmd.CommandText = SqlStr
                            myCmd.Parameters.Clear()
                            myCmd.Parameters.AddWithValue("@url", Replace(Site.ToLower.Trim, "http://", ""))
                            myReader = myCmd.ExecuteReader
                            If myReader.HasRows = False Then
                                myReader.Close()
                                ' OleDb binds "?" placeholders by position, so parameters are
                                ' added in the same order as the insert's columns.
                                myCmd.Parameters.Clear()
                                myCmd.Parameters.AddWithValue("@url", Replace(Site.ToLower.Trim, "http://", ""))
                                myCmd.Parameters.AddWithValue("@title", SiteTitle.Trim.ToLower)
                                ' Classes "1" and "2" are stored as their own parent. Any other
                                ' class takes its pclassid from db_query on siteclass.parentid for
                                ' that id.
                                If Form1.txtsiteclass.Text = "1" Or Form1.txtsiteclass.Text = "2" Then
                                    SqlStr = "insert into website (url,title,classid,pclassid) values (?,?,?,?)"
                                    myCmd.Parameters.AddWithValue("@classid", CInt(Form1.txtsiteclass.Text))
                                    myCmd.Parameters.AddWithValue("@pclassid", CInt(Form1.txtsiteclass.Text))
                                Else
                                    Dim classid As Integer = db_query("siteclass", "parentid", "id=" & Form1.txtsiteclass.Text)
                                    SqlStr = "insert into website (url,title,classid,pclassid) values (?,?,?,?)"
                                    myCmd.Parameters.AddWithValue("@classid", CInt(Form1.txtsiteclass.Text))
                                    myCmd.Parameters.AddWithValue("@pclassid", classid)
                                End If
                                myCmd.CommandText = SqlStr
                                myCmd.ExecuteNonQuery()
                                myCmd.Parameters.Clear()
                                Count += 1
                                Form1.ListView14.Items.Add(Site)
                                Form1.ListView14.Items(Form1.ListView14.Items.Count - 1).SubItems.Add(SiteTitle)
                                ' The item's Tag holds whatever GetMaxSiteId returns right after
                                ' the insert.
                                SiteID = GetMaxSiteId()
                                Form1.ListView14.Items(Form1.ListView14.Items.Count - 1).Tag = SiteID
                            Else
                                myReader.Close()
                            End If
                        End If
                        Application.DoEvents()
                    Case "2"
                        ' The selected site is the caption text before its first "的", and an empty
                        ' result stops the batch.
                        If Form1.GroupBox35.Text.Split("的")(0) = "" Then
                            MsgBox("请首先选择一个网站", vbInformation, "提示")
                            Exit Sub
                        End If
                        strWord = "友链网站"
                        Site = TempStr.Split(Chr(35))(0)
                        If InStr(Site, ".") Then
                            SiteTitle = TempStr.Split(Chr(35))(1)
                            ' Duplicates are checked per website, so the same URL can be a link
                            ' under several sites.
                            SqlStr = "select id from links where website = ? and linkurl = ?"
                            myCmd.CommandText = SqlStr
                            myCmd.Parameters.Clear()
                            myCmd.Parameters.AddWithValue("@website", Form1.GroupBox35.Text.Split("的")(0))
                            myCmd.Parameters.AddWithValue("@linkurl", Replace(Site.ToLower.Trim, "http://", ""))
                            myReader = myCmd.ExecuteReader
                            If myReader.HasRows = False Then
                                myReader.Close()
                                SqlStr = "insert into links (website,linktitle,linkurl) values (?,?,?)"
                                myCmd.Parameters.Clear()
                                myCmd.Parameters.AddWithValue("@website", Form1.GroupBox35.Text.Split("的")(0))
                                myCmd.Parameters.AddWithValue("@linktitle", SiteTitle.ToLower.Trim)
                                myCmd.Parameters.AddWithValue("@linkurl", Replace(Site.ToLower.Trim, "http://", ""))
                                myCmd.CommandText = SqlStr
                                myCmd.ExecuteNonQuery()
                                myCmd.Parameters.Clear()
                                Count += 1
                                Form1.ListView25.Items.Add(Site)
                                Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).SubItems.Add(SiteTitle)
                                LinkID = GetMaxLinkId()
                                Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Tag = LinkID
                            Else
                                myReader.Close()
                            End If
                        End If
                        Application.DoEvents()

                    Case "3"
                End Select
                Catch
                End Try
            End If
        Next i
        ' Count includes only new inserts; strWord stays empty if no non-empty line reached mode
        ' "1" or "2".
        MsgBox("成功加入" & Count & "个" & strWord & "！", vbInformation, "提示")
        myCmd.Dispose()
        ' Closing here is safe for the next click because it reopens the connection when it is
        ' closed.
        myConn.Close()
        myCmd = Nothing
        ' The form is hidden, not closed, so the same instance can be shown again.
        Me.Hide()
    End Sub

    Private Sub Addsite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only modes "1" and "2" set a caption; other values keep the default title.
        Select Case TextBox2.Text.Trim
            Case "1"
                Me.Text = "批量添加网站"
            Case "2"
                Me.Text = "批量添加友情链接"
        End Select

    End Sub
End Class
End Namespace
