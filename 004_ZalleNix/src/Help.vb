' Shows a help form whose title label and read-out text explain one keyword metric, chosen by
' helpid when the form loads.
Namespace ZalleNix
Public Class Help
    ' 帮助代码 - 0  百度优化指数 1 关键词竞争度 2 搜索量
    Public helpid As Integer = 0

    Private Sub Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tmps As String = ""
        ' helpid must be set before Load fires; any value other than 0, 1 or 2 leaves Label1
        ' unchanged and the text box empty.
        Select Case helpid
            Case 0
                Label1.Text = "百度优化指数"

                ' For example, 5000 monthly searches and 1,000,000 indexed pages give 5000 X 1000
                ' / 1000000 = 5.
                tmps = """百度优化指数"" = ""关键词月均搜索量"" X 1000 / ""关键词百度收录量"" " & vbCrLf
                tmps += """百度优化指数""从一定意义上反应了一组相关关键词直接的优化难易程度的对比（值越大约容易优化）。如需要" & _
                        "对关键词的优化难易度进行更精确分析，请使用软件的""关键词竞争度分析功能"""
            Case 1
                Label1.Text = "关键词竞争指数"

                tmps = """关键词竞争指数""是根据每个关键词的在百度的一些相关属性（搜索量，收录量，TOP10结果独立网站比例、TOP10结果快照三天内网站比例等指数。）综合得到的一个数值，基本上反映了该关键词的竞争强度（越大竞争越激烈），详细的竞争度分析请使用关键词竞争度分析功能。"

            Case 2
                Label1.Text = "关键词搜索量"
                tmps = """关键词搜索量""取自关键词的百度指数(index.baidu.com)，""昨日搜索量""表示关键词最新的百度指数，""月均搜索量""表示" & _
                       "最近一个月该关键词的平均每天的百度指数，由于百度指数对于一般搜索量小于50的关键词不显示具体的指数值，因此软件" & _
                       "统一用0表示，实际该关键词的搜索量可能为0-50。"

        End Select

        TextBox1.Text = tmps
        ' Puts the caret at the start with nothing selected.
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0
    End Sub
End Class
End Namespace
