
''' <summary>
''' Page fetching and text cutting for KwsRank, as the BaseFun modules of the programs do it.
''' </summary>
Module BaseFun
    '获取首尾字符串之间的字符串
    Function GetMemo(ByVal temp As String, ByVal firststr As String, ByVal endstr As String) As String
        ' InStr is 1-based and gives 0 when absent, so a missing marker returns "". For "a[x]b"
        ' with "[" and "]": F=2, T=3, E=4, so Mid returns "x".
        Dim F As Integer = InStr(temp, firststr)
        If F = 0 Then Return ""
        Dim T As Integer = Len(firststr) + F
        Dim E As Integer = InStr(T, temp, endstr)
        If E = 0 Then Return ""
        Return Mid(temp, T, E - T)
    End Function

    'Get到html
    Function GetHttpPage(ByVal url As String, ByVal encode As String) As String
        Try
            Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
            req.CookieContainer = New System.Net.CookieContainer
            req.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; Maxthon)"
            ' Timeout is in milliseconds, so a request waits at most ten seconds.
            req.Timeout = 10000
            Using resp As System.Net.WebResponse = req.GetResponse
                ' An encoding name GetEncoding does not know throws, which ends in the Catch
                ' below.
                Dim reader As New StreamReader(resp.GetResponseStream, System.Text.Encoding.GetEncoding(encode))
                Dim content As String = reader.ReadToEnd
                reader.Close()
                Return content
            End Using
        Catch ex As Exception
            ' On any failure the exception text is returned in place of the page. A WebException's
            ' response is closed first to release it.
            If TypeOf ex Is System.Net.WebException AndAlso DirectCast(ex, System.Net.WebException).Response IsNot Nothing Then
                DirectCast(ex, System.Net.WebException).Response.Close()
            End If
            Return ex.ToString
        End Try
    End Function
End Module
