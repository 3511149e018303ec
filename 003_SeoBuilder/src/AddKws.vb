' Adds keywords typed one per line to the kws table under the search engine named in Form1's
' caption. A keyword already stored for that engine is skipped. Each new keyword is appended to
' Form1's keyword list, checked, and tagged with an id. The shared myConn is opened here if it is
' closed, and closed when the dialog finishes.
Imports System.Windows.Forms.Application
Public Class AddKws

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("必须要输入关键词！", vbInformation, "提示")
            Exit Sub
        End If
        Dim sql As String, n As String
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim cmd As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        cmd.Connection = myConn
        ' One keyword a line, whether the lines end in CR LF or in LF alone.
        Dim str() As String = Split(TextBox1.Text.Replace(vbCrLf, vbLf), vbLf)
        Dim kws As String
        Dim a, i As Integer
        kws = ""
        a = 0
        ' A site must be selected first, which means Form1's caption text before the first "的"
        ' must not be empty. For example, "abc的…" yields "abc".
        If Form1.GroupBox35.Text.Split("的")(0) = "" Then
            MsgBox("请首先选择一个网站", vbInformation, "提示")
            cmd.Dispose()
            myConn.Close()
            Exit Sub
        End If
        ' The text before "的" in this caption is the engine value stored in the se column.
        n = Form1.GroupBox13.Text.Split("的")(0)
        For i = 0 To UBound(str)
            kws = str(i)
            ' Lines that hold only control characters, or nothing at all, are skipped.
            If checkkws(kws) <> "" Then
                sql = "select id from kws where txt = ? and se = ?"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                ' The insert below reuses these parameters, so the keyword is stored lowercased
                ' and trimmed, while the list shows it trimmed in its original case. For example,
                ' " Foo " is stored as "foo" and shown as "Foo".
                cmd.Parameters.AddWithValue("?", kws.ToLower.Trim)
                cmd.Parameters.AddWithValue("?", n)
                dr = cmd.ExecuteReader
                If Not dr.HasRows Then
                    ' The reader must be closed before another command runs on the same
                    ' connection.
                    dr.Close()
                    sql = "insert into kws (txt,se) values (?,?)"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    a += 1
                    Form1.ListView27.Items.Add(kws.Trim)
                    With Form1.ListView27
                        .Items(.Items.Count - 1).Checked = True
                        .Items(.Items.Count - 1).Tag = GetMaxKwsId()
                    End With
                Else
                    dr.Close()
                End If
            End If
            ' Lets the form repaint and respond to input while a long list is processed.
            DoEvents()
        Next
        MsgBox("成功加入" & a & "个关键词！", vbInformation, "提示")
        cmd.Dispose()
        myConn.Close()
        cmd = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Drops characters with codes 1 to 31, such as tab or CR, and keeps everything else. For
    ''' example, "a" &amp; vbTab &amp; "b" becomes "ab". For empty input the result is Nothing,
    ''' which VB treats as equal to "".
    ''' </summary>
    Public Function checkkws(ByVal k As String) As String
        Dim tmp As String

        Dim i As Integer
        Dim s As String
        For i = 1 To Len(k)
            s = Mid(k, i, 1)
            If Asc(s) < 32 And Asc(s) > 0 Then
            Else
                tmp = tmp & s
            End If
        Next
        Return tmp
    End Function

End Class
