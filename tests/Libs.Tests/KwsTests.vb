''' <summary>007 KwsBase.CKws against the engines of the web stand-in.</summary>
<Collection("web")>
Public Class KwsTests
    Private Shared Function Words(pieces As Object, kw As Func(Of String, String)) As List(Of String)
        Dim list As New List(Of String)
        For i = 1 To UBound(pieces)
            list.Add(kw(pieces(i)))
        Next
        Return list
    End Function

    ' Related keywords of a seed from Baidu, Youdao and Sogou.
    <Fact>
    Public Sub RelatedKeywordsOfASeed()
        Dim k As New KwsBase.CKws
        Dim baidu = Words(k.GetBaiduSrc("绿茶"), AddressOf k.GetBaiduKw)
        Assert.Equal({"绿茶价格", "喝绿茶的好处", "绿茶功效", "绿茶减肥", "绿茶的作用", "绿茶品种", "绿茶怎么泡", "绿茶冲泡方法"}, baidu)
        Assert.Equal(baidu, Words(k.GetYoudaoSrc("绿茶"), AddressOf k.GetYoudaoKw))
        Assert.Equal(baidu, Words(k.GetSogouSrc("绿茶"), AddressOf k.GetSogouKw))
        Assert.Empty(Words(k.GetBaiduSrc("西湖龙井的产地"), AddressOf k.GetBaiduKw))
    End Sub

    ' A Baidu result page read the way 004 reads it: ads told from organic results, the
    ' advertiser's shown host, the organic result's address and snapshot date.
    <Fact>
    Public Sub BaiduResultPageWithAnAd()
        Dim k As New KwsBase.CKws
        Dim pieces = k.GetBaiduUrlSrc("网站优化", 0)
        Dim ads As New List(Of String), urls As New List(Of String), dates As New List(Of String)
        For i = 1 To UBound(pieces)
            If k.checktg(pieces(i)) > 0 Then
                Assert.Equal(2, k.checktg(pieces(i)))
                ads.Add(k.GetBaiduUrls(pieces(i)))
            Else
                urls.Add(k.GetBaiduUrls(pieces(i)))
                dates.Add(k.GetBaiduUrlsDate(pieces(i)))
            End If
        Next
        Assert.Equal({"www.youhua123.com"}, ads)
        Assert.Equal(10, urls.Count)
        Assert.Equal("http://www.seo-lab.cn", urls(0))
        Assert.Equal(Date.Today.AddDays(-1), CDate(dates(0)))
        Assert.Equal(Date.Today.AddDays(-40), CDate(dates(2)))
    End Sub

    ' Page 2 (pn=10) holds the rest of the results and no ad.
    <Fact>
    Public Sub BaiduSecondPageHasTheRestAndNoAd()
        Dim k As New KwsBase.CKws
        Dim pieces = k.GetBaiduUrlSrc("网站优化", 10)
        Assert.Equal(2, UBound(pieces))
        Assert.Equal(0, k.checktg(pieces(1)) + k.checktg(pieces(2)))
    End Sub
End Class
