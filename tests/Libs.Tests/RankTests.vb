''' <summary>010 KeyRank.KwsRank against the seven engines of the web stand-in.</summary>
<Collection("web")>
Public Class RankTests
    Private Shared Function Ranks(site As String, keyword As String, baiduMax As Integer, pages As Integer) As Integer()
        Dim r As New KeyRank.KwsRank With {.Url = site, .Keyword = keyword, .Maxnum = baiduMax}
        Dim baidu = r.GetBaiduRank(0, 0)
        r.Maxnum = pages
        Return {baidu, r.GetGoogleRank(0, 0), r.GetYahooRank(0, 0), r.GetSogouRank(0, 0), r.GetSoSoRank(0, 0), r.GetYoudaoRank(0, 0), r.GetBingRank(0, 0)}
    End Function

    ' A site's rank on each of the seven engines, and the address found: www.seo-tools.com.cn is
    ' 9th of the 12 corpus pages that hold 网站优化.
    <Fact>
    Public Sub RankOfASiteOnSevenEngines()
        Dim r As New KeyRank.KwsRank With {.Url = "www.seo-tools.com.cn", .Keyword = "网站优化", .Maxnum = 10}
        Assert.Equal(9, r.GetBaiduRank(0, 0))
        Assert.Equal("www.seo-tools.com.cn", r.BaiduUrlStr)
        r.Maxnum = 1
        Assert.Equal(9, r.GetGoogleRank(0, 0))
        Assert.Equal(9, r.GetYahooRank(0, 0))
        Assert.Equal(9, r.GetSogouRank(0, 0))
        Assert.Equal(9, r.GetSoSoRank(0, 0))
        Assert.Equal(9, r.GetYoudaoRank(0, 0))
        Assert.Equal(9, r.GetBingRank(0, 0))
        Assert.Equal({"www.seo-tools.com.cn", "www.seo-tools.com.cn", "www.seo-tools.com.cn", "www.seo-tools.com.cn", "www.seo-tools.com.cn", "www.seo-tools.com.cn"},
                     {r.GoogleUrlStr, r.YahooUrlStr, r.SogouUrlStr, r.SoSoUrlStr, r.YoudaoUrlStr, r.BingUrlStr})
    End Sub

    ' A keyword no engine finds (their no-result pages) and a site missing from the results rank 0.
    <Fact>
    Public Sub SiteNotInTheResultsRanksZero()
        Assert.Equal({0, 0, 0, 0, 0, 0, 0}, Ranks("www.seo-lab.cn", "没有这个词", 10, 1))
        Assert.Equal({0, 0, 0, 0, 0, 0, 0}, Ranks("www.chayuan.com.cn", "网站优化", 10, 1))
    End Sub

    ' Results past the first page: Baidu's 1000 mode reads pages of 100, Google and Yahoo count
    ' page 2 from 11, Youdao from its start offset.
    <Fact>
    Public Sub RanksPastTheFirstPage()
        Dim r As New KeyRank.KwsRank With {.Url = "www.seo-lab.cn/about.html", .Keyword = "网站优化", .Maxnum = 1000}
        Assert.Equal(11, r.GetBaiduRank(0, 0))
        r.Maxnum = 2
        Assert.Equal(11, r.GetGoogleRank(0, 0))
        Assert.Equal(1, r.GoogleUrlPage)
        Assert.Equal(11, r.GetYahooRank(0, 0))
        Assert.Equal(11, r.GetYoudaoRank(0, 0))
    End Sub
End Class
