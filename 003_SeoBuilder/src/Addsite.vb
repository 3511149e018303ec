' Bulk-adds websites or friend links, typed one per line into the dialog, through OleDb and
' mirrors each new row into a list on Form1. The mode comes from TextBox2: Addsite_Load titles the
' dialog from it, and Button1_Click uses it to choose between the website table and the links
' table. Each line is read as an address, a "#", then a title. The address is normalized and
' checked against existing rows, then inserted only if absent and counted for the closing message.
Imports System.Data.OleDb
Public Class Addsite

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any failing statement is skipped and the next one runs, so a line with no "#" leaves its
        ' title empty instead of stopping the batch.
        On Error Resume Next
        If TextBox1.Text = "" Then
            MsgBox("必须要输入关键词！", MsgBoxStyle.Information, "提示")
        Else
            ' The connection is opened only if it is closed, and it is closed again after the loop
            ' and the summary message.
            If myConn.State = ConnectionState.Closed Then myConn.Open()

            Dim myCmd As New System.Data.OleDb.OleDbCommand

            myCmd.Connection = myConn

            Dim sqlstr As String
            Dim mstr As String = TextBox1.Text
            ' One line a piece, whether the lines end in CR LF or in LF alone.
            Dim txtarray() As String = Split(mstr.Replace(vbCrLf, vbLf), vbLf)
            Dim siteurl As String = ""
            Dim sitetitle As String = ""
            Dim subtype As String = ""
            Dim insertcount As Integer = 0
            For m As Integer = 0 To UBound(txtarray)
                Application.DoEvents()
                Dim n As String = txtarray(m)
                ' Blank lines are skipped, including the empty piece left after a trailing
                ' newline.
                If n <> "" Then
                    Select Case TextBox2.Text.Trim
                        Case "1"'批量添加网站
                            ' This is checked for each line, but with no class chosen the first
                            ' nonblank line ends the handler before any insert, so no summary is
                            ' shown.
                            If Form1.txtsiteclass.Text = "" Then
                                MsgBox("请首先选择一个网站分类", MsgBoxStyle.Information, "提示")
                                Exit Sub
                            End If
                            subtype = "网站"
                            siteurl = n.Split("#")(0)
                            ' An address without a dot is skipped silently and is not counted.
                            If InStr(siteurl, ".") <> 0 Then
                                ' The title is reset first so that, when the line has no "#" and
                                ' the next statement fails, the title stays empty instead of
                                ' keeping the previous line's title.
                                sitetitle = ""
                                sitetitle = n.Split("#")(1)
                                sqlstr = "select id from website where url = ?"
                                myCmd.CommandText = sqlstr
                                myCmd.Parameters.Clear()
                                myCmd.Parameters.AddWithValue("@url", Replace(siteurl.ToLower.Trim, "http://", ""))
                                Dim theReader As OleDbDataReader = myCmd.ExecuteReader()
                                If theReader.HasRows = False Then
                                    theReader.Close()
                                    ' Classes 1 and 2 are stored as their own parent; any other
                                    ' class takes its parent id from db_query on the siteclass
                                    ' table.
                                    If Form1.txtsiteclass.Text = "1" Or Form1.txtsiteclass.Text = "2" Then
                                        sqlstr = "insert into website (url,title,classid,pclassid) values (?,?,?,?)"
                                        myCmd.Parameters.Clear()
                                        myCmd.Parameters.AddWithValue("@url", Replace(siteurl.ToLower.Trim, "http://", ""))
                                        myCmd.Parameters.AddWithValue("@title", sitetitle)
                                        myCmd.Parameters.AddWithValue("@classid", CInt(Form1.txtsiteclass.Text))
                                        myCmd.Parameters.AddWithValue("@pclassid", CInt(Form1.txtsiteclass.Text))
                                    Else
                                        Dim psiteclass As Integer = db_query("siteclass", "parentid", "id=" & Form1.txtsiteclass.Text)
                                        sqlstr = "insert into website (url,title,classid,pclassid) values (?,?,?,?)"
                                        myCmd.Parameters.Clear()
                                        myCmd.Parameters.AddWithValue("@url", Replace(siteurl.ToLower.Trim, "http://", ""))
                                        myCmd.Parameters.AddWithValue("@title", sitetitle)
                                        myCmd.Parameters.AddWithValue("@classid", CInt(Form1.txtsiteclass.Text))
                                        myCmd.Parameters.AddWithValue("@pclassid", psiteclass)
                                    End If
                                    ' Both branches share the same insert text, and it is set
                                    ' here, after the parameters but before execution.
                                    myCmd.CommandText = sqlstr
                                    myCmd.ExecuteNonQuery()
                                    insertcount = insertcount + 1

                                    ' The list shows the address as typed, not the lowercased
                                    ' stored form.
                                    Form1.ListView14.Items.Add(siteurl.Trim)
                                    Form1.ListView14.Items(Form1.ListView14.Items.Count - 1).SubItems.Add(sitetitle)
                                    ' The list item's Tag holds the id that GetMaxSiteId returns
                                    ' right after the insert.
                                    Dim theid As Integer = GetMaxSiteId()
                                    Form1.ListView14.Items(Form1.ListView14.Items.Count - 1).Tag = theid

                                Else
                                    theReader.Close()
                                End If
                            End If
                            Application.DoEvents()
                        Case "2"'批量添加友链
                            Dim webtitle As String
                            ' The website name is the GroupBox35 caption up to its first "的"; an
                            ' empty part there means no site is selected.
                            If Form1.GroupBox35.Text.Split("的")(0) = "" Then
                                MsgBox("请首先选择一个网站", MsgBoxStyle.Information, "提示")
                                Exit Sub
                            End If
                            webtitle = Form1.GroupBox35.Text.Split("的")(0)
                            subtype = "友链网站"
                            siteurl = n.Split("#")(0)
                            If InStr(siteurl, ".") <> 0 Then
                                sitetitle = ""
                                sitetitle = n.Split("#")(1)
                                ' A link counts as a duplicate only for the same address under the
                                ' same website, so one address can be added to several sites.
                                sqlstr = "select id from links where linkurl = ? and website = ?"
                                myCmd.CommandText = sqlstr
                                myCmd.Parameters.Clear()
                                myCmd.Parameters.AddWithValue("@linkurl", Replace(siteurl.ToLower.Trim, "http://", ""))
                                myCmd.Parameters.AddWithValue("@website", webtitle)
                                Dim theReader As OleDbDataReader = myCmd.ExecuteReader()
                                If theReader.HasRows = False Then
                                    theReader.Close()
                                    sqlstr = "insert into links (website,linktitle,linkurl) values (?,?,?)"
                                    myCmd.Parameters.Clear()
                                    myCmd.Parameters.AddWithValue("@website", Form1.GroupBox35.Text.Split("的")(0))
                                    ' The stored title is lowercased and trimmed, while the list
                                    ' below shows it as typed.
                                    myCmd.Parameters.AddWithValue("@linktitle", sitetitle.ToLower.Trim)
                                    myCmd.Parameters.AddWithValue("@linkurl", Replace(siteurl.ToLower.Trim, "http://", ""))
                                    myCmd.CommandText = sqlstr
                                    myCmd.ExecuteNonQuery()
                                    insertcount = insertcount + 1
                                    Form1.ListView25.Items.Add(siteurl.Trim)
                                    Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).SubItems.Add(sitetitle)

                                    ' As with websites, the Tag takes the id read right after the
                                    ' insert.
                                    Dim theid As Integer = GetMaxLinkId()
                                    Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Tag = theid

                                Else
                                    theReader.Close()
                                End If
                            End If
                            Application.DoEvents()
                        Case "3"

                    End Select
                End If

            Next

            ' subtype stays empty when no nonblank line reached mode 1 or 2, so the message then
            ' names no type; skipped duplicates and dotless addresses are not in the count.
            MsgBox("成功加入" & insertcount & "个" & subtype & "！", MsgBoxStyle.Information, "提示")

            myCmd.Dispose()
            myConn.Close()
            myCmd = Nothing
            ' Closing a dialog does not dispose it, so the same instance can be shown again.
            Me.Close()


        End If
    End Sub

    Private Sub Addsite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only modes 1 and 2 set a title; any other value keeps the current caption.
        Select Case TextBox2.Text.Trim
            Case "1"
                Me.Text = "批量添加网站"
            Case "2"
                Me.Text = "批量添加友情链接"
        End Select
    End Sub
End Class
