''' <summary>006 LinkBase.Links against the corpus sites, through the web stand-in.</summary>
<Collection("web")>
Public Class LinksTests
    ' A page's link to a site: its url, text, position among the outbound links and nofollow.
    <Fact>
    Public Sub CheckLinkDetailFindsTheLinkToTheSite()
        Dim lk As New LinkBase.Links With {.Url = "www.seo-lab.cn"}
        Dim s = lk.CheckLinkDetail("www.chayuan.com.cn")
        Assert.Equal("链接URL:http://www.seo-lab.cn/；链接文字:网站优化实验室；外链位置:1/3；Nofollow:未发现", s)
        Assert.False(lk.linkerr)
        Assert.Equal(1, lk.linkpos)
        Assert.Equal(3, lk.linknum)
    End Sub

    <Fact>
    Public Sub CheckLinkDetailReportsNofollowAndNoLink()
        Dim lk As New LinkBase.Links With {.Url = "www.lvcha.org"}
        Assert.Equal("链接URL:http://www.lvcha.org/；链接文字:绿茶网；外链位置:2/3；Nofollow:发现", lk.CheckLinkDetail("http://www.chayuan.com.cn/"))
        Assert.Equal("http://www.lvcha.org/", lk.linkurl)

        lk.Url = "www.youhua123.com"
        Assert.Equal("未发现本站链接", lk.CheckLinkDetail("http://www.chayuan.com.cn/"))
        Assert.Equal("", lk.linkurl)
        Assert.Equal(0, lk.linkpos)

        ' A page that can't be fetched has no outbound links, whatever the page before had.
        lk.CheckLinkDetail("http://www.chayuan.com.cn/old.html")
        Assert.True(lk.linkerr)
        Assert.Equal(0, lk.linknum)
    End Sub

    ' A URL checked for errors: a missing page is an error with no headers, a page that exists
    ' gives its source and the server's headers.
    <Fact>
    Public Sub CheckBadLinkTellsMissingPagesFromPages()
        Dim lk As New LinkBase.Links
        lk.CheckBadLink("http://www.seo-lab.cn/old.html")
        Assert.True(lk.linkerr)
        Assert.Empty(lk.linkheader)

        Dim src = lk.CheckBadLink("www.seo-lab.cn/article/2.html")
        Assert.False(lk.linkerr)
        Assert.Contains("<title>外链建设的十个方法</title>", src)
        Assert.Equal(src, lk.websrc)
        Assert.Equal("text/html; charset=gb2312", lk.linkheader("Content-Type"))
    End Sub

    ' A page read in its own charset, whether it declares gb2312 or utf-8.
    <Fact>
    Public Sub GetHttpPageReadsEachPageInItsCharset()
        Dim lk As New LinkBase.Links
        Assert.Contains("<title>绿茶网 - 绿茶知识大全</title>", lk.GetHttpPage("http://www.lvcha.org/", ""))
        Assert.Equal("text/html; charset=utf-8", lk.linkheader("Content-Type"))
        Assert.Contains("<title>中国茶园网 - 西湖龙井 绿茶 茶叶批发</title>", lk.GetHttpPage("http://www.chayuan.com.cn/", ""))
        Assert.Contains("<title>绿茶怎么泡才好喝</title>", lk.GetHttpPage("http://www.lvcha.org/paocha.html", "utf-8"))
    End Sub

    ' A local file, read as gb2312.
    <Fact>
    Public Sub GetFilePageReadsALocalGb2312File()
        Dim f = System.IO.Path.GetTempFileName()
        Try
            System.IO.File.WriteAllText(f, "<p>本地文件</p>", System.Text.Encoding.GetEncoding("gb2312"))
            Assert.Equal("<p>本地文件</p>", New LinkBase.Links().GetFilePage(New Uri(f).AbsoluteUri))
        Finally
            System.IO.File.Delete(f)
        End Try
    End Sub
End Class
