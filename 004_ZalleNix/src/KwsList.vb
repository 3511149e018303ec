Imports System.Data.OleDb
Namespace ZalleNix
Public Class KwsList

    ''' <summary>
    ''' The hidden TextBox2 carries the mode: "1" adds to ListView6 and table kwlist, "2" adds
    ''' nothing, "3" adds to ListView22, ListView23 and table keywords. Only mode "3" counts and
    ''' reports the added keywords.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        If TextBox1.Text = "" Then
            MsgBox("必须要输入关键词！", MsgBoxStyle.Information, "提示")
        Else

            BaseFun.GetConnected()

            If BaseFun.myConn.State = ConnectionState.Closed Then BaseFun.myConn.Open()
            Dim myCmd1 As OleDbCommand
            myCmd1 = New OleDbCommand
            myCmd1.Connection = BaseFun.myConn

            Dim tmpstr As String, sqls As String
            Dim myDr1 As OleDbDataReader


            Dim tmparr() As String
            Dim j As Integer
            Dim kws As String = TextBox1.Text

            ' One keyword a line, whether the lines end in CR LF or in LF alone.
            tmparr = Split(kws.Replace(vbCrLf, vbLf), vbLf)
            Dim suss As Integer = 0
            For j = 0 To UBound(tmparr)
                ' Keeps the window responsive while a long list is added.
                Application.DoEvents()
                tmpstr = tmparr(j)
                If tmpstr.Trim <> "" Then
                    Select Case TextBox2.Text.Trim
                        Case "1"
                            ' Duplicates are judged only against ListView6, by trimmed lower-case
                            ' text, not against the kwlist table.
                            If BaseFun.CheckInListview(tmpstr.Trim.ToLower, MainForm.ListView6) = False Then
                                MainForm.ListView6.Items.Add(tmpstr.Trim.ToLower)
                                MainForm.ListView6.Items.Item(MainForm.ListView6.Items.Count - 1).SubItems.Add("")

                                MainForm.ListView6.Items.Item(MainForm.ListView6.Items.Count - 1).Checked = True
                                sqls = "insert into kwlist (kws,setting) values (?,1)"
                                myCmd1.CommandText = sqls
                                myCmd1.Parameters.Clear()
                                myCmd1.Parameters.AddWithValue("@kws", tmpstr.Trim.ToLower)
                                myCmd1.ExecuteNonQuery()
                            End If
                        Case "2"

                        Case "3"
                            ' Duplicates are judged against the keywords table by trimmed
                            ' lower-case text, so existing keys are skipped and not counted.
                            sqls = "select id from keywords where keys = ?"
                            myCmd1.CommandText = sqls
                            myCmd1.Parameters.Clear()
                            myCmd1.Parameters.AddWithValue("@keys", tmpstr.ToLower.Trim)
                            myDr1 = myCmd1.ExecuteReader
                            If myDr1.HasRows = False Then
                                ' The reader must be closed before the same connection can run the
                                ' insert below.
                                myDr1.Close()

                                MainForm.ListView22.Items.Add(tmpstr)
                                MainForm.ListView22.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add(tmpstr)
                                MainForm.ListView22.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add("-")
                                MainForm.ListView22.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add("-")
                                MainForm.ListView22.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add("-")
                                MainForm.ListView22.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add("-")
                                ' The date string follows the current culture's short date format,
                                ' with slashes turned into dashes.
                                MainForm.ListView22.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add(Replace(Date.Today, "/", "-"))

                                MainForm.ListView23.Items.Add(tmpstr)
                                MainForm.ListView23.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add(tmpstr)
                                MainForm.ListView23.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add("-")
                                MainForm.ListView23.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add("-")
                                MainForm.ListView23.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add("-")
                                MainForm.ListView23.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add("-")
                                MainForm.ListView23.Items.Item(MainForm.ListView22.Items.Count - 1).SubItems.Add(Replace(Date.Today, "/", "-"))


                                sqls = "insert into keywords (keys,parentkeys,monthrank,dayrank,baidunum,adddate) values (?,?,'-','-','-',?)"

                                myCmd1.CommandText = sqls
                                myCmd1.Parameters.Clear()
                                myCmd1.Parameters.AddWithValue("@keys", tmpstr.ToLower.Trim)
                                myCmd1.Parameters.AddWithValue("@parentkeys", tmpstr.ToLower.Trim)
                                myCmd1.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                                myCmd1.ExecuteNonQuery()
                                suss = suss + 1
                            Else
                                myDr1.Close()

                            End If
                            Application.DoEvents()

                    End Select
                End If
            Next
            If TextBox2.Text = "3" Then
                MsgBox("成功加入" & suss & "个关键词！", MsgBoxStyle.Information, "提示")
            End If

            myCmd1.Dispose()
            BaseFun.myConn.Close()
            myCmd1 = Nothing
            Me.Close()
        End If

    End Sub

End Class
End Namespace
