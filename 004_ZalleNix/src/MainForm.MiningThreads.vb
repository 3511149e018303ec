
Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True once MainForm_Load has run; the settings handlers write the registry only then.
    ''' </summary>
    Private isload As Boolean
    ''' <summary>Index of the hot-keyword node last opened in TreeView3.</summary>
    Private lastindex As Integer = -1
    ''' <summary>A keyword waiting for its rank from the server ("prefix-keyword[|parent]"), and the ticks spent on it.</summary>
    Private rechastr As String = ""
    Private rechaTryNum As Integer
    ''' <summary>The progress text of the last Timer8 tick and the count of ticks it stood still.</summary>
    Private NowLocalIndex As String
    Private LocalOknum As Integer
    ''' <summary>Stop flags of the spider threads t4-t6 (g1-g3 are those of t1-t3).</summary>
    Private g4, g5, g6 As Boolean

    ''' <summary>
    ''' First thread of a mining run (t10, started by Button1 and Button75 with the seed): clears
    ''' the stop flags, starts the index poller when the index is asked for, expands the seed's
    ''' related searches, gives the start/stop buttons back (SetButtoninfo), starts the first
    ''' checker when figures are asked for and then hands the list to the spider threads t1-t3.
    ''' </summary>
    Private Sub BackgroundProcessBaidu(ByVal k As Object)
        On Error Resume Next
        g1 = False : g2 = False : g3 = False
        g4 = False : g5 = False : g6 = False
        If chkbaidusindex Then
            If BaseFun.CheckConn Is Nothing Then BaseFun.CheckConn = New SqlClient.SqlConnection(TmpKwsConnStr)
            tCheckIndex = New Thread(AddressOf Me.CheckIndex)
            tCheckIndex.Start(IIf(tab2 = 0, CStr(k), "multiThread"))
        End If
        If listkws(CStr(k)) = "" Then SpiderBaiduKws(CStr(k))
        SetButtoninfo()
        ' The first checker starts here (the timers start the others once it has checked a word).
        If chkbaidus Or chkbaidusindex Then
            s1 = True : s2 = False : s3 = False
            scheck1 = New Thread(AddressOf SearchCheck1)
            scheck1.Start(k)
        End If
        t1 = New Thread(AddressOf SpiderBaiduKws1)
        t1.Start()
        t2 = New Thread(AddressOf SpiderBaiduKws2)
        t2.Start()
        t3 = New Thread(AddressOf SpiderBaiduKws3)
        t3.Start()
    End Sub

    ''' <summary>
    ''' The spider threads t1-t3: each takes the keywords not yet expanded (listkws "") until none
    ''' is left or the run is stopped; d1-d3 tell the timers a thread is still at work.
    ''' </summary>
    Private Sub SpiderBaiduKws1()
        d1 = True
        SpiderBaiduList()
        d1 = False
    End Sub

    Private Sub SpiderBaiduKws2()
        d2 = True
        SpiderBaiduList()
        d2 = False
    End Sub

    Private Sub SpiderBaiduKws3()
        d3 = True
        SpiderBaiduList()
        d3 = False
    End Sub

    Private Sub SpiderBaiduList()
        On Error Resume Next
        Dim found As Boolean = True
        While found
            found = False
            For i As Integer = 0 To list.Count - 1
                If g1 Or g2 Or g3 Then Exit Sub
                Dim u As String = list(i)
                Dim claimed As Boolean = False
                Monitor.Enter(Me.listkws)
                If listkws(u) = "" Then
                    listkws(u) = "wait"
                    claimed = True
                End If
                Monitor.Exit(Me.listkws)
                If claimed Then
                    found = True
                    SpiderBaiduKws(u)
                    Thread.Sleep(Me.NumericUpDown4.Value * 1000)
                End If
            Next
        End While
    End Sub

    ''' <summary>
    ''' Expands one keyword with the related searches of Baidu, Youdao and Sogou (as SpiderKws does)
    ''' and marks it "baidu", which the timers count as expanded.
    ''' </summary>
    Private Sub SpiderBaiduKws(ByVal u As String)
        On Error Resume Next
        Dim p, p1 As String
        listkws.Item(u) = "wait"
        p = BaseFun.GetHttpPage("http://www.baidu.com/s?wd=" & System.Web.HttpUtility.UrlEncode(u, System.Text.Encoding.GetEncoding("gb2312")), "gb2312", 0)
        p1 = BaseFun.GetMemo(p, "相关搜索</th><th>", "</th></tr></table>")
        SetSpiderKws(Split(p1, "<a "), u, 0)
        p = BaseFun.GetHttpPage("http://www.youdao.com/search?q=" & System.Web.HttpUtility.UrlEncode(u, System.Text.Encoding.GetEncoding("utf-8")), "utf-8", 0)
        p1 = BaseFun.GetMemo(p, "相关搜索：</th>", "</tbody>")
        SetSpiderKws(Split(p1, "<a onclick"), u, 0)
        p = BaseFun.GetHttpPage("http://www.sogou.com/web?query=" & System.Web.HttpUtility.UrlEncode(u, System.Text.Encoding.GetEncoding("gb2312")), "gb2312", 0)
        p1 = BaseFun.GetMemo(p, "<caption>相关搜索</caption>", "</table>")
        SetSpiderKws(Split(p1, "<td><a"), u, 0)
        listkws.Item(u) = "baidu"
    End Sub

    ''' <summary>The checker threads scheck1-3 of a mining run, each on its own connections.</summary>
    Private Sub SearchCheck1(ByVal k As Object)
        If BaseFun.IndexConn1 Is Nothing Then BaseFun.IndexConn1 = New SqlClient.SqlConnection(IndexConnStr)
        If BaseFun.CheckConn1 Is Nothing Then BaseFun.CheckConn1 = New SqlClient.SqlConnection(TmpKwsConnStr)
        CheckKwsInfo1(CStr(k))
    End Sub

    Private Sub SearchCheck2(ByVal k As Object)
        If BaseFun.IndexConn2 Is Nothing Then BaseFun.IndexConn2 = New SqlClient.SqlConnection(IndexConnStr)
        If BaseFun.CheckConn2 Is Nothing Then BaseFun.CheckConn2 = New SqlClient.SqlConnection(TmpKwsConnStr)
        CheckKwsInfo2(CStr(k))
    End Sub

    Private Sub SearchCheck3(ByVal k As Object)
        If BaseFun.IndexConn3 Is Nothing Then BaseFun.IndexConn3 = New SqlClient.SqlConnection(IndexConnStr)
        If BaseFun.CheckConn3 Is Nothing Then BaseFun.CheckConn3 = New SqlClient.SqlConnection(TmpKwsConnStr)
        CheckKwsInfo3(CStr(k))
    End Sub

    ''' <summary>scheck1 as Timer6 restarts it after it stalled.</summary>
    Private Sub CheckKwsThread1(ByVal k As Object)
        SearchCheck1(k)
    End Sub

    ''' <summary>The checker of the index query (Button15), on the connections Button15 opened.</summary>
    Private Sub CheckKwsInfo0()
        CheckKwsInfo1("")
    End Sub

    ''' <summary>
    ''' Re-check of one row (mnu_recha1): the result count and the index of the keyword, shown by
    ''' the updaters of the list on the current tab. getkright gets "keyword|parent" (ListView1).
    ''' </summary>
    Private Sub getkright(ByVal k As Object)
        On Error Resume Next
        Dim seo As New CSeo
        Dim cindex As New baiduindex.GetIndex
        Dim kw As String = Split(CStr(k), "|")(0)
        Dim pk As String = Split(CStr(k) & "|", "|")(1)
        Dim zx As String = seo.GetBaidu(kw, "")
        Dim indexinfo As String = cindex.GetData(kw, BaseKws.keystr, BaseKws.cook)
        If indexinfo = "-0" Then indexinfo = "0-0"
        BaseKws.keystr = cindex.RndKey
        BaseKws.cook = cindex.Cookies
        SetKwsInfos1(kw, zx, pk)
        SetKwsInfos(kw, Split(indexinfo, "-")(0), pk)
    End Sub

    Private Sub getkright1(ByVal k As Object)
        getkright(k)
    End Sub

    Private Sub getkright2(ByVal k As Object)
        getkright(k)
    End Sub

    Private Sub getkright3(ByVal k As Object)
        getkright(k)
    End Sub

    ' The servers of the keyword tables, as Button15 names them.
    Private ReadOnly Property TmpKwsConnStr As String
        Get
            Return "Server=" & BaseFun.SqlServer & ",13154;User ID=seo;Password=<password>;Database=tmpkws"
        End Get
    End Property
    Private ReadOnly Property IndexConnStr As String
        Get
            Return "Server=" & BaseFun.SqlServer & ",13154;User ID=seo;Password=<password>;Database=fennera"
        End Get
    End Property

End Class
End Namespace
