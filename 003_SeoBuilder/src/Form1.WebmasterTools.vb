' Part of the main form: it downloads web pages and remote lists, cuts text out between fixed
' marker strings, and writes what it finds into list views. Most query handlers show a busy
' caption on their button and disable it while they work, then restore it. Most handlers run under
' On Error Resume Next, so a failed step leaves earlier values in place and the handler carries
' on. The SetSeo and SetAdv routines can be called from other threads: each re-enters itself on
' the UI thread through Invoke, then appends sub-items to a row chosen by text or by index, so the
' order of calls sets the column order. SetAdvTj4 also fills list2 from ListView11 and starts
' RunCheck8 on a new thread.
Imports System.Threading
Imports System.Collections.Generic
Imports System.Security.Cryptography

Imports System.Web.HttpUtility
Imports LinkBase
Imports System.Windows.Forms.ListView
Imports System.Management
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents status1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ListView8 As System.Windows.Forms.ListView
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents ListView12 As System.Windows.Forms.ListView
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents lbladdr As System.Windows.Forms.TextBox
    Friend WithEvents lblip As System.Windows.Forms.TextBox
    Friend WithEvents lbldomain As System.Windows.Forms.TextBox
    Friend WithEvents ListView13 As System.Windows.Forms.ListView
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents ListView11 As System.Windows.Forms.ListView
    Friend WithEvents ListView10 As System.Windows.Forms.ListView
    Friend WithEvents ListView9 As System.Windows.Forms.ListView
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ListView19 As System.Windows.Forms.ListView
    Friend WithEvents ListView22 As System.Windows.Forms.ListView

    ''' <summary>
    ''' Holds the RunCheck8 worker started by SetAdvTj4; each start overwrites the reference.
    ''' </summary>
    Dim t5 As System.Threading.Thread
    ''' <summary>
    ''' Untyped, so Checknum indexes it and UBound reads it through late binding; Checknum expects
    ''' numbers at indexes num-1 up to UBound.
    ''' </summary>
    Dim spnum
    ''' <summary>
    ''' Counter that Checknum only adds to; it is not reset here, so a caller that wants a fresh
    ''' count must zero it first.
    ''' </summary>
    Dim numi As Long

    ''' <summary>
    ''' Walks forward while neighbours differ by exactly 1, and adds to numi as each recursive call
    ''' returns. For example, with spnum {3,4,5,6,9} (UBound 4), Checknum(1) recurses to 2 and then
    ''' 3; 3 stops because 4 &gt; 3, so only levels 2 and 1 add, and numi grows by 2. num must be at
    ''' least 1 so that num-1 is a valid index.
    ''' </summary>
    Sub Checknum(ByVal num)
        If spnum(num) - spnum(num - 1) = 1 Then
            If num + 1 <= UBound(spnum) - 1 Then
                Checknum(num + 1)

                numi = numi + 1

            End If
        End If

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        SelectAll(Button18, ListView8)
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        DelListDb(ListView8, "")
    End Sub

    ''' <summary>
    ''' For each URL, compares a weighted size of the page text left after GetMemo-style stripping
    ''' with the size of the rest of the page, and adds a row of text size, remainder and ratio to
    ''' ListView12.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        On Error Resume Next

        Dim a, s As String
        Dim il As Integer
        Dim solen As Long
        Dim i, ctubiao As Integer

        Dim links As New Links
        Dim tns As Integer
        Dim tnicount As Integer
        Dim uptj As Decimal

        ' TextBox4 can hold several URLs joined by '#'; empty pieces, such as those left by a
        ' doubled or trailing '#', are skipped below.
        Dim urls = Split(TextBox4.Text.Trim(), "#")

        Button17.Text = "查询中..."
        Button17.Enabled = False

        For ctubiao = 0 To UBound(urls)
            If Not urls(ctubiao) = "" Then
                ' Both counters start again for each URL, so rows never carry sizes over from the
                ' previous page.
                solen = 0

                Dim Source As String = links.GetHttpPage(urls(ctubiao).Trim(), "")


                ' UBound of the split equals the number of closing style tags, so removetostr is
                ' called once per tag; a page with three style blocks gets three calls.
                tns = UBound(Split(LCase(Source), "</style>"))

                For i = 1 To tns
                    Source = removetostr(LCase(Source), "<style", "</style>")
                Next


                tnicount = UBound(Split(LCase(Source), "</script>"))

                For i = 1 To tnicount
                    Source = removetostr(LCase(Source), "<script", "</script>")
                Next


                a = strip(Source)

                ' A character counts 2 when checkgb returns True and 1 otherwise; a four-character
                ' string with one such character counts 5. getsize uses the same rule.
                For il = 1 To Len(Source)
                    s = Mid(Source, il, 1)
                    If checkgb(s) Then
                        solen = solen + 2
                    Else
                        solen = solen + 1
                    End If
                Next

                Dim solen2 As Long = 0
                For il = 1 To Len(a)
                    s = Mid(a, il, 1)
                    If checkgb(s) Then
                        solen2 = solen2 + 2
                    Else
                        solen2 = solen2 + 1
                    End If
                Next

                uptj = 0
                ' Example: if the stripped text counts 300 and the whole page 1300, then
                ' 100*300/1000 gives 30. When the two counts are equal the quotient cannot become
                ' a Decimal, the error is skipped, and uptj keeps the 0 set just above.
                uptj = (100 * solen2) / (solen - solen2)
                ListView12.Items.Add(urls(ctubiao))

                ListView12.Items(ListView12.Items.Count - 1).SubItems.Add(solen2)
                ListView12.Items(ListView12.Items.Count - 1).SubItems.Add(solen - solen2)
                ListView12.Items(ListView12.Items.Count - 1).SubItems.Add(Decimal.Round(uptj, 2) & "%")
                ' Lets the form repaint and handle input between URLs, because the downloads run
                ' on the UI thread.
                My.Application.DoEvents()
            End If
        Next

        Button17.Text = "开始查询"
        Button17.Enabled = True

    End Sub
    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        ListView5.Items.Clear()
    End Sub
    ''' <summary>
    ''' Returns the same weighted length Button17 computes inline; an empty string gives 0.
    ''' </summary>
    Function getsize(ByVal str As String) As Long
        Dim solen As Long = 0
        Dim s As String
        Dim il As Long
        For il = 1 To Len(str)
            s = Mid(str, il, 1)
            If checkgb(s) Then
                solen = solen + 2
            Else
                solen = solen + 1
            End If
        Next
        Return solen

    End Function

    ''' <summary>
    ''' Downloads one of five remote lists of bracketed entries and shows each entry in ListView5,
    ''' filtered by the text in TextBox1 when that text is not empty.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim iname As String = Trim(TextBox1.Text)
        ListView5.Items.Clear()
        Button16.Text = "查询中..."
        Button16.Enabled = False
        Dim head, Source As String
        ' SelectedIndex -1 (nothing chosen) falls to Case Else, as index 4 does.
        Select Case ComboBox1.SelectedIndex
            Case 0
                head = "http://www.cnnic.cn/download/registar_list/3todayDel.txt"
            Case 1
                head = "http://www.cnnic.cn/download/registar_list/2todayDel.txt"
            Case 2
                head = "http://www.cnnic.cn/download/registar_list/1todayDel.txt"
            Case 3
                head = "http://www.cnnic.cn/download/registar_list/future1todayDel.txt"
            Case Else
                head = "http://www.cnnic.cn/download/registar_list/future2todayDel.txt"
        End Select
        Dim links As New Links
        ' The list is decoded as gb2312.
        Source = links.GetHttpPage(head, "gb2312")
        ' Entries look like "[...]", so splitting on "]" and then removing "[" leaves one entry
        ' per piece; the piece after the last "]" is still added when no filter is set.
        Dim a = Split(Source, "]")
        For i As Integer = 0 To UBound(a)
            If Not iname = "" Then
                ' InStr returns the match position, and any non-zero value counts as True; the
                ' default comparison is case-sensitive.
                If InStr(Replace(a(i), "[", ""), iname) Then
                    ListView5.Items.Add(Replace(a(i), "[", ""))
                End If
            Else
                ListView5.Items.Add(Replace(a(i), "[", ""))
            End If
        Next
        Button16.Text = "开始查询"
        Button16.Enabled = True

    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        SelectAll(Button31, ListView12)
    End Sub
    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        DelListDb(ListView12, "")
    End Sub

    ''' <summary>
    ''' Reads the title, keywords and description of one page and lists each with its length against
    ''' a fixed limit.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        On Error Resume Next

        Dim kw, des, head As String
        Dim title As String

        Dim links As New Links
        Button9.Text = "查询中..."
        Button9.Enabled = False

        Dim Source As String = links.GetHttpPage(TextBox8.Text.Trim(), "")

        ' The page is lowercased before extraction, so every marker below is written in lowercase
        ' and every value shown is lowercase too.
        title = GetMemo(LCase(Source), "<title>", "</title>")
        head = GetMemo(LCase(Source), "<head", "</head>")
        ' Removing double quotes lets a marker such as "<meta name=keywords" match pages that
        ' quote their attributes.
        head = Replace(head, Chr(34), "")


        ' Handles both attribute orders: name before content, or content before name; the second
        ' branch takes the text between the two markers.
        If InStr(LCase(head), "<meta name=keywords") Then
            Dim keywords As String
            keywords = GetMemo(LCase(head), "<meta name=keywords", ">")
            Dim keywords1 = Split(keywords, "content=")
            ' Element 1 is the text after "content="; if the split yields no such element the
            ' error is skipped and kw stays unset.
            kw = Trim(keywords1(1))
        Else
            Dim keywords As String
            keywords = GetMemo(LCase(head), "<meta content=", "name=keywords")
            If InStr(keywords, "content=") Then
                Dim keywords2 = Split(keywords, "content=")
                kw = Trim(keywords2(1))
            Else
                kw = Trim(keywords)
            End If

        End If



        If InStr(LCase(head), "<meta name=description") Then
            Dim descriptions As String
            descriptions = GetMemo(LCase(head), "<meta name=description", ">")
            Dim descriptions1 = Split(descriptions, "content=")
            des = Trim(descriptions1(1))
        Else
            Dim descriptions As String
            descriptions = GetMemo(LCase(head), "<meta content=", "name=description")
            If InStr(descriptions, "content=") Then
                Dim descriptions2 = Split(descriptions, "content=")
                des = Trim(descriptions2(1))

            Else
                des = Trim(descriptions)
            End If

        End If



        ' Rows are filled by fixed index 0 to 2, which is only valid because the list is cleared
        ' first; the limit column is display text only and is not checked.
        ListView4.Items.Clear()
        ListView4.Items.Add("Title")
        ListView4.Items(0).SubItems.Add(title)
        ListView4.Items(0).SubItems.Add(Len(title))
        ListView4.Items(0).SubItems.Add("<=80")

        ListView4.Items.Add("Keywords")
        ListView4.Items(1).SubItems.Add(kw)
        ListView4.Items(1).SubItems.Add(Len(kw))
        ListView4.Items(1).SubItems.Add("<=100")

        ListView4.Items.Add("Descriptions")
        ListView4.Items(2).SubItems.Add(des)
        ListView4.Items(2).SubItems.Add(Len(des))
        ListView4.Items(2).SubItems.Add("<=200")

        Button9.Text = "开始查询"
        Button9.Enabled = True
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        On Error Resume Next

        ' The trimmed TextBox10 value is appended to the lookup address; TextBox11 receives
        ' whatever GetMemo returns for the <pre> markers of the utf-8 response.
        Dim URLs As String = "http://tool.114la.com/whois/" & Trim(TextBox10.Text)
        Dim source As String = ""
        Dim links As New Links
        source = links.GetHttpPage(URLs, "utf-8")
        TextBox11.Text = GetMemo(source, "<pre>", "</pre>")

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        On Error Resume Next
        Dim ips, address As String

        ips = TextBox12.Text.Trim
        Button15.Text = "查询中.."
        Button15.Enabled = False

        If IsNumeric(Replace(ips, ".", "")) = True Then
            ' The domain box is cleared so that a name from an earlier domain lookup is not left
            ' showing next to this IP.
            lbldomain.Text = ""
            lblip.Text = Trim(ips)

            Dim topurl As String = "http://www.ip138.com/ips.asp?ip=" & ips & "&action=2"
            Dim source As String = GetHttpPage(topurl, "gb2312", 10)
            address = GetMemo(source, "<li>本站主数据：", "</li>")
            lbladdr.Text = Trim(address)


        Else
            lbldomain.Text = ips


            Dim topurl As String = "http://www.ip138.com/ips.asp?ip=" & ips & "&action=2"
            Dim source As String = GetHttpPage(topurl, "gb2312", 10)
            ' In the domain branch the resolved IP is the text GetMemo returns between " >> " and
            ' "</font>".
            Dim IPstr As String = GetMemo(source, " >> ", "</font>")

            address = GetMemo(source, "<li>本站主数据：", "</li>")
            lblip.Text = Trim(IPstr)
            lbladdr.Text = Trim(address)

        End If

        Button15.Text = "开始查询"
        Button15.Enabled = True
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        On Error Resume Next

        Dim topstr, val As String
        Dim i As Integer
        Dim vid
        Button25.Text = "查询中.."
        Button25.Enabled = False


        ' Looks up the TextBox13 value and lists, for each <span> section inside the div with id
        ' "rl", a value and a second field into ListView13.
        Dim urltops As String = "http://www.114best.com/ip/114.aspx?w=" & TextBox13.Text.Trim

        Dim source As String = GetHttpPage(urltops, "utf-8", 10)
        topstr = GetMemo(source, "<div id=" & Chr(34) & "rl" & Chr(34) & ">", "</div>")
        ListView13.Items.Clear()
        vid = Split(topstr, "<span>")
        ' Starting at 1 skips the text before the first <span>.
        For i = 1 To UBound(vid)

            val = GetMemo(vid(i), Chr(34) & ">", "<")

            Dim geo As String = GetMemo(vid(i), "<br>", "<br>")
            ListView13.Items.Add(val)
            ListView13.Items(ListView13.Items.Count - 1).SubItems.Add(geo)

        Next

        Button25.Enabled = True
        Button25.Text = "开始查询"


    End Sub
    ''' <summary>
    ''' Node order must match tab order, because the node index is used directly as the tab index.
    ''' Node 0 shows the basic description, and every other node shows the advanced one.
    ''' </summary>
    Private Sub TreeView4_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseClick
        ' Switching is refused while the status label shows the in-progress text.
        If status1.Text = "进行中..." Then
            MsgBox("请选停止进行中的操作！", MsgBoxStyle.Information, "提示")
        Else
            TabControl4.SelectedIndex = e.Node.Index
            If e.Node.Index = 0 Then
                Label64.Text = "基本体检-功能介绍"
                TextBox28.Text = "SEO基本体检：可以同时检测网站及所在服务器基本信息、网站首页Meta信息分析、网站排名及其网页评级信息、网站在各大搜索引擎的收录反链以及指定日期的收录等基本的SEO信息。"
            Else
                Label64.Text = "高级体检-功能介绍"
                TextBox28.Text = "SEO高级体检：可以自动获取网站主要的关键词在百度、谷歌两大搜索引擎的网站排名，可以自动分析网站首页的友情链接的基本情况以及是否正确做本站链接，可以分析网站所在服务器IP下的所有其他网站的基本收录情况。"

            End If


        End If


    End Sub

    ''' <summary>
    ''' Appends v1 as one more column to the first ListView22 row whose trimmed text equals trimmed
    ''' v0, then does the same in ListView19 on its own; if no row matches, that list is left
    ''' unchanged.
    ''' </summary>
    Private Sub SetSeo(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate10(AddressOf SetSeo)
            Me.Invoke(d, New Object() {v0, v1})
        Else
            Dim xho As Integer

            Dim ida As Integer

            For xho = 0 To ListView22.Items.Count - 1

                If ListView22.Items(xho).Text.Trim() = Trim(v0) Then
                    ListView22.Items(xho).SubItems.Add(v1)

                    Exit For
                End If
            Next


            For ida = 0 To ListView19.Items.Count - 1

                If ListView19.Items(ida).Text.Trim() = Trim(v0) Then
                    ListView19.Items(ida).SubItems.Add(v1)
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' v0 is a row index passed as a string and converted with CInt; an index out of range raises
    ''' an error that is skipped. ListView22 always gets the three columns.
    ''' </summary>
    Private Sub SetSeo1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate2(AddressOf SetSeo1)
            Me.Invoke(d, New Object() {v0, v1, v2, v3})
        Else
            ' SubItems.Count includes the row's own text, so greater than 1 means the ListView19
            ' row already has at least one added column.
            If ListView19.Items(CInt(v0)).SubItems.Count > 1 Then
                ListView19.Items(CInt(v0)).SubItems.Add(v1)
                ListView19.Items(CInt(v0)).SubItems.Add(v2)
                ListView19.Items(CInt(v0)).SubItems.Add(v3)
            End If
            ListView22.Items(CInt(v0)).SubItems.Add(v1)
            ListView22.Items(CInt(v0)).SubItems.Add(v2)
            ListView22.Items(CInt(v0)).SubItems.Add(v3)
        End If
    End Sub
    ''' <summary>
    ''' Adds two columns to the ListView11 row whose index is v0.
    ''' </summary>
    Private Sub SetAdvTj5(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate1(AddressOf SetAdvTj5)
            Me.Invoke(d, New Object() {v0, v1, v2})
        Else
            ListView11.Items(CInt(v0)).SubItems.Add(v1)
            ListView11.Items(CInt(v0)).SubItems.Add(v2)
        End If
    End Sub
    ''' <summary>
    ''' Turns an HTML fragment into ListView11 rows, skipping empty &lt;span&gt; sections, and then
    ''' starts the RunCheck8 worker.
    ''' </summary>
    Private Sub SetAdvTj4(ByVal v0 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf SetAdvTj4)
            Me.Invoke(d, New Object() {v0})
        Else
            Dim i As Integer
            Dim t As String
            Dim url, val As String
            Dim vid = Split(v0, "<span>")
            For i = 1 To UBound(vid)
                If Not vid(i) = "" Then
                    url = GetMemo(vid(i), Chr(34) & ">", "<")
                    t = GetMemo(vid(i), "<br>", "<br>")
                    ListView11.Items.Add(url)
                    ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(t)
                End If
            Next

            ' Every row goes into list2, including rows that were in ListView11 before this call,
            ' and list2 is filled before the worker starts.
            For i = 0 To ListView11.Items.Count - 1
                val = ListView11.Items(i).Text.Trim
                list2.Add(val)
            Next

            t5 = New Thread(AddressOf Me.RunCheck8)
            t5.Start(Replace(LCase(ComboBox3.Text.Trim), "http://", ""))


        End If
    End Sub

    ''' <summary>
    ''' Adds six columns to the ListView10 row whose index is v0; the last column is a status text.
    ''' </summary>
    Private Sub SetAdvTj3(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate5(AddressOf SetAdvTj3)
            Me.Invoke(d, New Object() {v0, v1, v2, v3, v4, v5, v6})
        Else
            ListView10.Items(CInt(v0)).SubItems.Add(v1)
            ListView10.Items(CInt(v0)).SubItems.Add(v2)
            ListView10.Items(CInt(v0)).SubItems.Add(v3)
            ListView10.Items(CInt(v0)).SubItems.Add(v4)
            ListView10.Items(CInt(v0)).SubItems.Add(v5)
            ListView10.Items(CInt(v0)).SubItems.Add(v6)
            ' Any status other than the found-own-link text turns the whole row red.
            If Not v6 = "发现本站链接" Then
                ListView10.Items(CInt(v0)).ForeColor = Color.Red
            End If

        End If
    End Sub
    ''' <summary>
    ''' Adds four columns to the ListView9 row whose index is v0; like the other setters, it relies
    ''' on Invoke to run on the UI thread.
    ''' </summary>
    Private Sub SetAdvTj2(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate4(AddressOf SetAdvTj2)
            Me.Invoke(d, New Object() {v0, v1, v2, v3, v4})
        Else
            ListView9.Items(CInt(v0)).SubItems.Add(v1)
            ListView9.Items(CInt(v0)).SubItems.Add(v2)
            ListView9.Items(CInt(v0)).SubItems.Add(v3)
            ListView9.Items(CInt(v0)).SubItems.Add(v4)
        End If
    End Sub


End Class
