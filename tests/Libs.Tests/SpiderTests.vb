''' <summary>009 kwspider.spider against Baidu news, blog search and Zhidao of the web stand-in.</summary>
<Collection("web")>
Public Class SpiderTests
    ' News for a keyword: titles, times, the date rule, and the article text fetched the way 011
    ' does (the check string from the summary, LinkBase's fetch, GetContent).
    <Fact>
    Public Sub CollectsNewsWithTitlesTimesAndText()
        Dim sp As New kwspider.spider
        Dim items = sp.GetBaiduNewsSp(sp.GetBaiduNewsContent("网站优化"))
        Assert.Equal(2, UBound(items))
        Assert.Equal("调查显示七成中小企业重视网站优化", sp.GetBaiduNewsTitle(items(1)))
        Dim dt = sp.GetBaiduNewsTime(items(1))
        Assert.Equal(Date.Today.AddDays(-1).AddHours(10).AddMinutes(20), CDate(dt))
        Assert.True(sp.checkdate(dt, "最近三天"))
        Assert.False(sp.checkdate(sp.GetBaiduNewsTime(items(2)), "最近一月"))

        Dim url = sp.GetBaiduNewsUrl(items(1))
        Assert.Equal("http://news.sina.com.cn/it/seo-survey.shtml", url)
        Dim chk = sp.GetChkstr(sp.GetBaiduNewsHeader(items(1)))
        Dim page = New LinkBase.Links().GetHttpPage(url, "")
        Dim text = sp.GetContent(LCase(page), chk, url)
        Assert.Contains("七成企业已经把网站优化列入年度推广计划", text)
        Assert.Contains("网站优化的投入正在逐年增加", text)
    End Sub

    ' Blog posts for a keyword, and a post's text read by the blog host's own markers.
    <Fact>
    Public Sub CollectsBlogPostsWithTitlesTimesAndText()
        Dim sp As New kwspider.spider
        Dim items = sp.GetBaiduBlogSp(sp.GetBaiduBlogContent("网站优化"))
        Assert.Equal(2, UBound(items))
        Assert.Equal("我的网站优化心得", sp.GetBaiduBlogTitle(items(1)))
        Assert.Equal(Date.Today.AddDays(-2).AddHours(21).AddMinutes(10), CDate(sp.GetBaiduBlogTime(items(1))))
        Dim url = sp.GetBaiduBlogUrl(items(1))
        Assert.Equal("http://blog.sina.com.cn/s/blog_4a1b2c3d0100seo1.html", url)
        Assert.Contains("坚持原创比什么技巧都重要", sp.GetBlogContent(url, sp.GetBaiduBlogHeader(items(1))))
        Assert.Contains("交换友情链接的经验", sp.GetBlogContent(sp.GetBaiduBlogUrl(items(2)), sp.GetBaiduBlogHeader(items(2))))
    End Sub

    ' Youdao's times of news and blog posts: 昨天 is the day before today; a news time with no
    ' source before it is read as well.
    <Fact>
    Public Sub YoudaoTimesOfYesterdayAreTheDayBefore()
        Dim sp As New kwspider.spider
        Assert.Equal(Date.Today, CDate(sp.GetYoudaoNewsTime("<span class=""stat"">3小时前</span>")))
        Assert.Equal(Date.Today.AddDays(-1), CDate(sp.GetYoudaoNewsTime("<span class=""stat"">新浪网 昨天 10:20</span>")))
        Assert.Equal(Date.Today.AddDays(-1), CDate(sp.GetYoudaoBlogTime("<!--DATE BEGIN-->昨天 10:20</span>")))
    End Sub

    ' Zhidao questions for a keyword (the keyword goes into the address encoded, so a "+" stays
    ' one), and a question's text with its best answer.
    <Fact>
    Public Sub CollectsZhidaoQuestionsWithAnswers()
        Dim sp As New kwspider.spider
        Dim items = sp.GetBaiduZhidaoSp(sp.GetBaiduZhidaoContent("网站优化", 1))
        Assert.Equal(2, UBound(items))
        Assert.Equal("网站优化怎么做？", sp.GetBaiduZhidaoTitle(items(1)))
        Assert.Equal(Date.Today.AddDays(-1), CDate(sp.GetBaiduZhidaoTime(items(1))))
        Dim url = sp.GetBaiduZhidaoUrl(items(1))
        Assert.Equal("http://zhidao.baidu.com/question/101.html", url)
        Dim content = sp.GetZhidaoContent(url)
        Assert.StartsWith("新手刚建了一个网站，想做网站优化，应该从哪里开始？<br><b>问题补充：</b><br>网站是企业站", content)
        Assert.EndsWith("<br><b>最佳答案：</b><br>先把网站结构和每页的标题关键词做好，再坚持更新原创内容，适当交换相关行业的友情链接。", content)
        ' Page 2 of the questions is empty.
        Assert.Equal(0, UBound(sp.GetBaiduZhidaoSp(sp.GetBaiduZhidaoContent("网站优化", 2))))
        Assert.Contains("value=""c++ 教程""", sp.GetBaiduZhidaoContent("c++ 教程", 1))
    End Sub
End Class
