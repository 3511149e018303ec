
Namespace baiduindex
    ''' <summary>
    ''' The Baidu index (search volume) of a keyword, read from the index page
    ''' http://index.baidu.com/main/word.php?word= (gb2312, the page BaseKws.GetBaiduIndexStr reads).
    ''' GetData returns "monthly average-yesterday" (the order of ListView4's columns 月均搜索量 and
    ''' 昨日搜索量); a figure the page lacks is "" for the month and "0" for yesterday, so a word
    ''' without an index gives "-0", as the callers expect. The page's key (rndkey) and the session
    ''' cookies are handed back in RndKey and Cookies for the next request.
    ''' </summary>
    Public Class GetIndex
        Private m_Key As String = ""
        Private m_Cookies As CookieContainer

        Public ReadOnly Property RndKey() As String
            Get
                Return m_Key
            End Get
        End Property

        Public ReadOnly Property Cookies() As CookieContainer
            Get
                Return m_Cookies
            End Get
        End Property

        Public Function GetData(ByVal kw As String, ByVal keystr As String, ByVal cook As CookieContainer) As String
            Dim month As String = ""
            Dim yesterday As String = "0"
            m_Key = keystr & ""
            m_Cookies = IIf(cook Is Nothing, New CookieContainer, cook)
            Try
                Dim url As String = "http://index.baidu.com/main/word.php?word=" & HttpUtility.UrlEncode(kw, Encoding.GetEncoding("gb2312"))
                If m_Key <> "" Then url = url & "&rndkey=" & HttpUtility.UrlEncode(m_Key)
                Dim req As HttpWebRequest = WebRequest.Create(url)
                req.CookieContainer = m_Cookies
                req.Timeout = 15000
                req.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1)"
                Dim page As String
                Using res As WebResponse = req.GetResponse()
                    Using sr As New IO.StreamReader(res.GetResponseStream(), Encoding.GetEncoding("gb2312"))
                        page = sr.ReadToEnd()
                    End Using
                End Using
                Dim k As String = BaseFun.GetMemo(page, "rndkey=""", """")
                If k <> "" Then m_Key = k
                month = Figure(BaseFun.GetMemo(page, "月平均值：", "<"))
                yesterday = Figure(BaseFun.GetMemo(page, "昨日：", "<"))
                If yesterday = "" Then yesterday = "0"
            Catch ex As Exception
            End Try
            Return month & "-" & yesterday
        End Function

        ' Digits only: "1,234" gives "1234".
        Private Function Figure(ByVal s As String) As String
            Dim r As New StringBuilder
            For Each c As Char In s
                If Char.IsDigit(c) Then r.Append(c)
            Next
            Return r.ToString()
        End Function
    End Class
End Namespace
