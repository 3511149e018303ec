''' <summary>
''' The change-password dialog that ToolStripMenuItem16 opens (Form1.SessionCheck.vb): old, new and repeated password; OK
''' changes the password in the tables checksqllogin reads (softusers, softuser) on the same server.
''' </summary>
Public Class ModifyPwd

    ''' <summary>
    ''' Rejects an empty new password or a mismatched repeat first, then updates softusers where
    ''' both user name and old password match. It reads zero changed rows as a wrong old password,
    ''' and only after a hit updates softuser and keeps the new password.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Errors do not stop the handler; the Err.Description test after the first update is the
        ' only failure check.
        On Error Resume Next
        If TextBox2.Text = "" Then MsgBox("请输入新密码！", vbInformation, "提示") : Exit Sub
        If TextBox2.Text <> TextBox3.Text Then MsgBox("两次输入的新密码不一致！", vbInformation, "提示") : Exit Sub
        Dim mcmd As New System.Data.SqlClient.SqlCommand
        Dim mContact As System.Data.SqlClient.SqlConnection
        ' Login mode "1" uses the database on BaseFun.SqlServer; any other mode uses the fixed
        ' remote host.
        If BaseFun.setting_loginmode = "1" Then
            mContact = New System.Data.SqlClient.SqlConnection("Server=" & BaseFun.SqlServer & ";User ID=seo;Password=YOUR_DB_PASSWORD;Database=tmpkws")
        Else
            mContact = New System.Data.SqlClient.SqlConnection("Server=www.softvendor.example,13154;User ID=seo;Password=YOUR_DB_PASSWORD;Database=dalrenix")
        End If
        ' Clearing here means the check below sees only errors from Open and the first update.
        Err.Clear()
        mContact.Open()
        mcmd.Connection = mContact
        mcmd.Parameters.AddWithValue("@n", TextBox2.Text)
        mcmd.Parameters.AddWithValue("@u", BaseFun.setting_user)
        mcmd.Parameters.AddWithValue("@p", TextBox1.Text)
        mcmd.CommandText = "update softusers set userpass=@n where username=@u and userpass=@p"
        ' The count is 0 when no row has this user with the old password.
        Dim n As Integer = mcmd.ExecuteNonQuery()
        If Err.Description <> "" Then
            MsgBox("无法连接服务器，有可能是本地网络故障或服务器故障，请联系软件客服解决！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' With a wrong old password, softuser is left untouched.
        If n = 0 Then MsgBox("原密码错误！", vbInformation, "提示") : mContact.Close() : Exit Sub
        ' Reuses the same connection and parameters; this row count is not checked.
        mcmd.CommandText = "update softuser set userpass=@n where username=@u and userpass=@p"
        mcmd.ExecuteNonQuery()
        mContact.Close()
        ' Stored in setting_pass only after both updates, then SetRegUser runs.
        BaseFun.setting_pass = TextBox2.Text
        BaseFun.SetRegUser()
        MsgBox("密码修改成功！", vbInformation, "提示")
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
