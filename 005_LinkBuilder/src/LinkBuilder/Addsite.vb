Imports System.Data.OleDb
Namespace LinkBuilder
Public Class Addsite

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.TextBox1.Text = "" Then
            MsgBox("必须要输入关键词！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim mycm As New OleDbCommand
        mycm.Connection = myConn
        Dim myrd As OleDbDataReader
        Dim i As Integer, xm As Integer, compid As Integer
        Dim mstr As String, siteurl As String, sitetitle As String
        Dim str As String
        Dim myarray() As String
        Dim mysearch As String, ss As String
        Dim str2 As String
        Dim psiteclass As Integer
        mysearch = Me.TextBox1.Text
        ss = mysearch
        myarray = Split(ss.Replace(vbCrLf, vbLf), vbLf)
        siteurl = ""
        sitetitle = ""
        mstr = ""
        xm = 0
        For i = 0 To UBound(myarray)
            System.Windows.Forms.Application.DoEvents()
            str = myarray(i)
            If str <> "" Then
                Try
                '地址，标题
                Select Case Me.TextBox2.Text.Trim
                    Case "1"
                        If Form1.txtsiteclass.Text = "" Then
                            MsgBox("请首先选择一个网站分类", MsgBoxStyle.Information, "提示")
                            Exit Sub
                        Else
                            mstr = "网站"
                            siteurl = str.Split("#")(0)

                            If InStr(siteurl, ".") Then
                                sitetitle = str.Split("#")(1)
                                str2 = "select id from website where url = ?"
                                mycm.CommandText = str2
                                mycm.Parameters.Clear()
                                mycm.Parameters.AddWithValue("@url", Replace(siteurl.ToLower.Trim, "http://", ""))
                                myrd = mycm.ExecuteReader
                                If Not myrd.HasRows Then
                                    myrd.Close()
                                    If Form1.txtsiteclass.Text = "1" Or Form1.txtsiteclass.Text = "2" Then
                                        str2 = "insert into website (url,title,classid,pclassid) values (?,?,?,?)"
                                        mycm.Parameters.Clear()
                                        mycm.Parameters.AddWithValue("@url", Replace((siteurl.ToLower.Trim), "http://", ""))
                                        mycm.Parameters.AddWithValue("@title", sitetitle)
                                        mycm.Parameters.AddWithValue("@classid", CInt(Form1.txtsiteclass.Text))
                                        mycm.Parameters.AddWithValue("@pclassid", CInt(Form1.txtsiteclass.Text))
                                    Else
                                        psiteclass = DbFun.db_query("siteclass", "parentid", "id=" & Form1.txtsiteclass.Text)
                                        str2 = "insert into website (url,title,classid,pclassid) values (?,?,?,?)"
                                        mycm.Parameters.Clear()
                                        mycm.Parameters.AddWithValue("@url", Replace((siteurl.ToLower.Trim), "http://", ""))
                                        mycm.Parameters.AddWithValue("@title", sitetitle)
                                        mycm.Parameters.AddWithValue("@classid", CInt(Form1.txtsiteclass.Text))
                                        mycm.Parameters.AddWithValue("@pclassid", psiteclass)
                                    End If
                                    mycm.CommandText = str2
                                    mycm.ExecuteNonQuery()
                                    xm = xm + 1
                                    Form1.ListView14.Items.Add(siteurl)
                                    Form1.ListView14.Items(Form1.ListView14.Items.Count - 1).SubItems.Add(sitetitle)
                                    compid = BaseLink.GetMaxSiteId
                                    Form1.ListView14.Items(Form1.ListView14.Items.Count - 1).Tag = compid
                                Else
                                    myrd.Close()
                                End If
                            End If
                        End If
                        System.Windows.Forms.Application.DoEvents()
                    Case "2"
                        If Form1.GroupBox35.Text.Split("的")(0) = "" Then
                            MsgBox("请首先选择一个网站", MsgBoxStyle.Information, "提示")
                            Exit Sub
                        End If
                        mstr = "友链网站"
                        siteurl = str.Split("#")(0)
                        If InStr(siteurl, ".") Then
                            sitetitle = str.Split("#")(1)
                            str2 = "select id from links where website = ? and linkurl = ?"
                            mycm.CommandText = str2
                            mycm.Parameters.Clear()
                            mycm.Parameters.AddWithValue("@website", Form1.GroupBox35.Text.Split("的")(0))
                            mycm.Parameters.AddWithValue("@linkurl", Replace(siteurl.ToLower.Trim, "http://", ""))
                            myrd = mycm.ExecuteReader
                            If Not myrd.HasRows Then
                                myrd.Close()
                                str2 = "insert into links (website,linktitle,linkurl) values (?,?,?)"
                                mycm.Parameters.Clear()
                                mycm.Parameters.AddWithValue("@website", Form1.GroupBox35.Text.Split("的")(0))
                                mycm.Parameters.AddWithValue("@linktitle", sitetitle.ToLower.Trim)
                                mycm.Parameters.AddWithValue("@linkurl", Replace((siteurl.ToLower.Trim), "http://", ""))
                                mycm.CommandText = str2
                                mycm.ExecuteNonQuery()
                                xm = xm + 1
                                Form1.ListView25.Items.Add(siteurl)
                                Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).SubItems.Add(sitetitle)
                                compid = BaseLink.GetMaxLinkId
                                Form1.ListView25.Items(Form1.ListView25.Items.Count - 1).Tag = compid
                            Else
                                myrd.Close()
                            End If
                        End If
                        System.Windows.Forms.Application.DoEvents()
                    Case "3"

                End Select
                Catch
                End Try
            End If
        Next
        MsgBox("成功加入" & xm & "个" & mstr & "！", MsgBoxStyle.Information, "提示")
        mycm.Dispose()
        myConn.Close()
        mycm = Nothing
        Me.Close()
    End Sub

    Private Sub Addsite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Select Case Me.TextBox2.Text.Trim
            Case "1"
                Me.Text = "批量添加网站"
            Case "2"
                Me.Text = "批量添加友情链接"
        End Select
    End Sub
End Class
End Namespace
