Option Strict Off
Option Explicit On

Imports System
Imports System.Management
Imports KeywordsTool
Imports System.Web
Imports Microsoft.Win32

Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The address box that this handler fills in. Each branch replaces its whole Text, so anything
    ''' typed there or left by an earlier click is overwritten rather than added to.
    ''' </summary>
    Friend WithEvents txthot As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Runs for a click with any mouse button on any node, including group nodes. Selecting a node
    ''' with the keyboard does not raise this event, so the box is not updated that way. A label not
    ''' listed below falls through every branch and leaves the previous address in the box.
    ''' </summary>
    Private Sub TreeView3_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView3.NodeMouseClick
        ' Holds the clicked node's label for the comparisons below. It is read once, so every test
        ' in the chain checks the same string.
        Dim sName As String
        ' The match is on the node's visible Text, not its Name or Tag. Renaming a node in the
        ' designer quietly stops it from filling in an address until its string here is changed to
        ' match.
        sName = e.Node.Text
        ' Each label appears only once in this chain, so branch order does not change the result.
        ' A label added twice would only ever reach its first branch.
        If sName = "实时热点" Then
            ' Each branch assigns one complete, absolute page address. The box therefore holds a
            ' usable address as soon as the click is handled, with no parts left to join.
            txthot.Text = "http://top.baidu.com/buzz/top10.html"
        ElseIf sName = "七日关注" Then
            txthot.Text = "http://top.baidu.com/buzz/weekhotspot.html"
        ElseIf sName = "热门搜索" Then
            txthot.Text = "http://top.baidu.com/buzz/top_keyword.html"
        ElseIf sName = "世说新词" Then
            ' The test looks only at the label, never at the parent node. A short label like this
            ' one gives the same address wherever a node with that exact text sits in the tree,
            ' and two such nodes under different parents cannot be told apart.
            txthot.Text = "http://top.baidu.com/buzz/shishuoxinchi.html"
        ElseIf sName = "最近" Then
            txthot.Text = "http://top.baidu.com/buzz/shijian.html"
        ElseIf sName = "上周" Then
            txthot.Text = "http://top.baidu.com/buzz/shijian_lastweek.html"
        ElseIf sName = "上月" Then
            txthot.Text = "http://top.baidu.com/buzz/shijian_lastmonth.html"
        ElseIf sName = "热点人物" Then
            ' From here through the wealth list, the labels name lists of people. Each label maps
            ' to exactly one page, and no two labels share an address.
            txthot.Text = "http://top.baidu.com/buzz/hotman.html"
        ElseIf sName = "美女" Then
            txthot.Text = "http://top.baidu.com/buzz/girls.html"
        ElseIf sName = "帅哥" Then
            txthot.Text = "http://top.baidu.com/buzz/boys.html"
        ElseIf sName = "女明星" Then
            txthot.Text = "http://top.baidu.com/buzz/ymingxing.html"
        ElseIf sName = "男明星" Then
            txthot.Text = "http://top.baidu.com/buzz/nmingxing.html"
        ElseIf sName = "女歌手" Then
            txthot.Text = "http://top.baidu.com/buzz/ygeshou.html"
        ElseIf sName = "男歌手" Then
            txthot.Text = "http://top.baidu.com/buzz/ngeshou.html"
        ElseIf sName = "互联网人物" Then
            txthot.Text = "http://top.baidu.com/buzz/internet.html"
        ElseIf sName = "体坛人物" Then
            txthot.Text = "http://top.baidu.com/buzz/titan.html"
        ElseIf sName = "政坛人物" Then
            txthot.Text = "http://top.baidu.com/buzz/zhengtan.html"
        ElseIf sName = "历史人物" Then
            txthot.Text = "http://top.baidu.com/buzz/lishiren.html"
        ElseIf sName = "名家人物" Then
            txthot.Text = "http://top.baidu.com/buzz/mingjia.html"
        ElseIf sName = "财经人物" Then
            txthot.Text = "http://top.baidu.com/buzz/caijing.html"
        ElseIf sName = "富豪" Then
            txthot.Text = "http://top.baidu.com/buzz/rich.html"
        ElseIf sName = "快乐男声" Then
            ' These labels cover film, television, variety shows, sport, cartoons, books and
            ' similar topics. The page names differ from one another even where the labels are
            ' close in meaning: the novel and book labels go to separate pages.
            txthot.Text = "http://top.baidu.com/buzz/happyboy.html"
        ElseIf sName = "电影" Then
            txthot.Text = "http://top.baidu.com/buzz/movie.html"
        ElseIf sName = "电视剧" Then
            txthot.Text = "http://top.baidu.com/buzz/tv.html"
        ElseIf sName = "综艺" Then
            txthot.Text = "http://top.baidu.com/buzz/dianshi.html"
        ElseIf sName = "体育热点" Then
            txthot.Text = "http://top.baidu.com/buzz/sport.html"
        ElseIf sName = "动漫卡通" Then
            txthot.Text = "http://top.baidu.com/buzz/katong.html"
        ElseIf sName = "小说" Then
            txthot.Text = "http://top.baidu.com/buzz/book.html"
        ElseIf sName = "书籍" Then
            txthot.Text = "http://top.baidu.com/buzz/shu.html"
        ElseIf sName = "风景名胜" Then
            txthot.Text = "http://top.baidu.com/buzz/fengjingmingsheng.html"
        ElseIf sName = "宠物" Then
            txthot.Text = "http://top.baidu.com/buzz/pet.html"
        ElseIf sName = "数码产品" Then
            txthot.Text = "http://top.baidu.com/buzz/shuma.html"
        ElseIf sName = "房地产" Then
            txthot.Text = "http://top.baidu.com/buzz/fangdichan.html"
        ElseIf sName = "化妆品品牌" Then
            txthot.Text = "http://top.baidu.com/buzz/hzp.html"
        ElseIf sName = "高校" Then
            txthot.Text = "http://top.baidu.com/buzz/school.html"
        ElseIf sName = "软件" Then
            txthot.Text = "http://top.baidu.com/buzz/soft.html"
        ElseIf sName = "服饰品牌" Then
            txthot.Text = "http://top.baidu.com/buzz/clothes.html"
        ElseIf sName = "运动服饰品牌" Then
            txthot.Text = "http://top.baidu.com/buzz/sportdress.html"
        ElseIf sName = "微型车" Then
            txthot.Text = "http://top.baidu.com/buzz/minicar.html"
        ElseIf sName = "小型车" Then
            txthot.Text = "http://top.baidu.com/buzz/smallcar.html"
        ElseIf sName = "紧凑型车" Then
            txthot.Text = "http://top.baidu.com/buzz/jincoucar.html"
        ElseIf sName = "中级车" Then
            txthot.Text = "http://top.baidu.com/buzz/zhongjicar.html"
        ElseIf sName = "中高级车" Then
            txthot.Text = "http://top.baidu.com/buzz/midcar.html"
        ElseIf sName = "豪华车" Then
            txthot.Text = "http://top.baidu.com/buzz/luxurycar.html"
        ElseIf sName = "SUV" Then
            txthot.Text = "http://top.baidu.com/buzz/suv.html"
        ElseIf sName = "MPV" Then
            txthot.Text = "http://top.baidu.com/buzz/mpv.html"
        ElseIf sName = "跑车" Then
            txthot.Text = "http://top.baidu.com/buzz/racingcar.html"
        ElseIf sName = "汽车品牌" Then
            txthot.Text = "http://top.baidu.com/buzz/automobile.html"
        ElseIf sName = "网游" Then
            txthot.Text = "http://top.baidu.com/buzz/mmogame.html"
        ElseIf sName = "网页游戏" Then
            txthot.Text = "http://top.baidu.com/buzz/web_game.html"
        ElseIf sName = "休闲游戏" Then
            txthot.Text = "http://top.baidu.com/buzz/leisure_game.html"
        ElseIf sName = "魔幻RPG" Then
            txthot.Text = "http://top.baidu.com/buzz/magic_rpg.html"
        ElseIf sName = "武侠RPG" Then
            txthot.Text = "http://top.baidu.com/buzz/martial_arts_rpg.html"
        ElseIf sName = "神话RPG" Then
            txthot.Text = "http://top.baidu.com/buzz/myth_rpg.html"
        ElseIf sName = "历史RPG" Then
            txthot.Text = "http://top.baidu.com/buzz/history_rpg.html"
        ElseIf sName = "科幻RPG" Then
            txthot.Text = "http://top.baidu.com/buzz/sf_game.html"
        ElseIf sName = "网游运营商" Then
            txthot.Text = "http://top.baidu.com/buzz/operator.html"
        ElseIf sName = "网页游戏平台" Then
            txthot.Text = "http://top.baidu.com/buzz/wangyeyungame.html"
        ElseIf sName = "PC品牌" Then
            txthot.Text = "http://top.baidu.com/buzz/pc_brand.html"
        ElseIf sName = "笔记本品牌" Then
            txthot.Text = "http://top.baidu.com/buzz/notebook_brand.html"
        ElseIf sName = "台式机品牌" Then
            txthot.Text = "http://top.baidu.com/buzz/desktop_brand.html"
        ElseIf sName = "笔记本产品" Then
            txthot.Text = "http://top.baidu.com/buzz/notebook_product.html"
        ElseIf sName = "台式机产品" Then
            txthot.Text = "http://top.baidu.com/buzz/desktop_product.html"
        ElseIf sName = "语言培训" Then
            txthot.Text = "http://top.baidu.com/buzz/yuyanpeixun.html"
        ElseIf sName = "英语培训" Then
            txthot.Text = "http://top.baidu.com/buzz/yingyupeixun.html"
        ElseIf sName = "职业培训" Then
            txthot.Text = "http://top.baidu.com/buzz/zhiyepeixun.html"
        ElseIf sName = "基础教育" Then
            txthot.Text = "http://top.baidu.com/buzz/jichujiaoyu.html"
        ElseIf sName = "留学机构" Then
            txthot.Text = "http://top.baidu.com/buzz/liuxuejg.html"
        ElseIf sName = "中资银行" Then
            txthot.Text = "http://top.baidu.com/buzz/chinese_bank.html"
        ElseIf sName = "外资银行" Then
            txthot.Text = "http://top.baidu.com/buzz/foreign_bank.html"
        ElseIf sName = "基金公司" Then
            txthot.Text = "http://top.baidu.com/buzz/fund_company.html"
        ElseIf sName = "开放式基金" Then
            txthot.Text = "http://top.baidu.com/buzz/open_ended_fund.html"
        ElseIf sName = "封闭式基金" Then
            txthot.Text = "http://top.baidu.com/buzz/closed_ended_fund.html"
        ElseIf sName = "手机品牌" Then
            txthot.Text = "http://top.baidu.com/buzz/shoujipinpai.html"
        ElseIf sName = "手机产品" Then
            txthot.Text = "http://top.baidu.com/buzz/shoujichanpin.html"
        ElseIf sName = "滑盖手机" Then
            txthot.Text = "http://top.baidu.com/buzz/huagaishouji.html"
        ElseIf sName = "翻盖手机" Then
            txthot.Text = "http://top.baidu.com/buzz/fangaishouji.html"
        ElseIf sName = "直板手机" Then
            txthot.Text = "http://top.baidu.com/buzz/zhibanshouji.html"
        ElseIf sName = "诺基亚手机" Then
            txthot.Text = "http://top.baidu.com/buzz/nokiashouji.html"
        ElseIf sName = "三星手机" Then
            ' This is the last of the 80 label tests, and there is no Else. A new category works
            ' only once it has its own ElseIf with the exact label and its address, and a node
            ' whose text matches none of the 80 labels gets no address.
            txthot.Text = "http://top.baidu.com/buzz/sanxingshouji.html"
        End If
    End Sub

End Class
End Namespace
