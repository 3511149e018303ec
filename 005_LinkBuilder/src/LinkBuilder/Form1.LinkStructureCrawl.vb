' Crawls a site from the address in ComboBox9 and grows a tree of its links in TreeView1, giving
' each fetched page node the image key ok, why (timeout text) or no. FillNode1 called with Nothing
' fetches the root page itself and builds the first level of children. Called with a node, it
' walks that node's children, fetching each page through GetLink and hanging that page's links
' beneath it. Page text comes from BackgroundProcess1111, which fetches URLs in list whose
' listLink111 value is empty. GetLink sets waiting so that loop serves its URL first. Checked
' nodes are cloned into TreeView6, whose count against list.Count drives statuspg and status3.
Imports System.Net.Dns
Imports LinkBase
Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as Nothing, which concatenates as an empty string, so after two URLs a and b it holds
    ''' "#a#b". Testing a then searches "#a#b#" for "#a#" and finds it.
    ''' </summary>
    Private allhtm As String
    ''' <summary>
    ''' URL that GetLink is blocked on, shared with BackgroundProcess1111 so that loop fetches it
    ''' out of turn; an empty string means no request is pending.
    ''' </summary>
    Private waiting As String

    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents TreeView6 As System.Windows.Forms.TreeView
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView

    Private Sub FillNode1(ByVal node As TreeNode, ByVal dep As Integer) '生成树
        ' With Resume Next, a failing statement is skipped and the variable it was assigning keeps
        ' its earlier value.
        On Error Resume Next
        Dim addIt As Boolean
        Dim i As Integer
        Dim bResult As Boolean
        Dim crLink As New LinkBase.Links
        Dim simLink As String
        Dim httphref As String, mhref As String, nhref As String, hrefs As String
        Dim iback As Integer
        Dim backlink As Object
        Dim nohtml As String
        Dim strsurl As String
        Dim strHtml As String

        If InStr(ComboBox9.Text, "http://") Then
            simLink = Replace(ComboBox9.Text.ToLower, "http://", "")
        Else
            simLink = ComboBox9.Text.ToLower
        End If
        If node Is Nothing Then
            simLink = "http://" & simLink
            TreeView1.Nodes.Add(simLink)
            node = TreeView1.Nodes(0)
            ' The root page is fetched here directly with up to 10 tries, not through the
            ' listLink111 queue that child pages use.
            crLink.TryTime = 10 '自定义最大尝试次数

            ' CheckBadLink returns the page text, or error text that is searched for timeout
            ' wording below, and sets linkerr.
            strHtml = crLink.CheckBadLink(simLink)
            If crLink.linkerr = False Then
                node.ImageKey = "ok"
                node.SelectedImageKey = "ok"
                ' Element 0 is the text before the first anchor, so the loop starts at 1. The same
                ' parsing is repeated further down, and both copies must stay in step.
                backlink = Split(strHtml, "<a ")

                For iback = 1 To UBound(backlink)
                    ' checkbadgo False abandons the crawl at once, leaving the tree as built so
                    ' far.
                    If checkbadgo = False Then
                        Exit Sub
                    End If
                    ' Lets the form repaint and handle clicks, such as the one that clears
                    ' checkbadgo, while anchors are parsed.
                    My.Application.DoEvents()
                    ' The lowercased segment is passed with the markers href= and </a>. The code
                    ' below treats the result as attribute text up to the first >, followed by the
                    ' link text.
                    mhref = GetMemo(LCase(backlink(iback)), "href=", "</a>")
                    If Not mhref = "" Then
                        hrefs = Split(mhref, ">")(0)
                        ' Example: mhref = "/news/" class="x">News gives hrefs = "/news/"
                        ' class="x" and nhref = "/news/".
                        nhref = Split(hrefs, " ")(0)
                        ' javascript is tested only on the address part, while addfavorite, mailto
                        ' and tencent: are tested on the whole anchor text. A match drops the
                        ' anchor.
                        If InStr(nhref, "javascript") Or InStr(mhref, "addfavorite") Or InStr(mhref, "mailto") Or InStr(mhref, "mailto") Or InStr(mhref, "tencent:") Then
                        Else
                            ' Continuing the example, quotes are removed to give /news/, and
                            ' backslashes then become forward slashes.
                            httphref = Replace(Replace(nhref, "'", ""), Chr(34), "")
                            httphref = Replace(httphref, "\", "/")
                            ' Only the part before the first # is kept, so page.htm#top and
                            ' page.htm are treated as the same URL.
                            If InStr(httphref, "#") Then
                                httphref = Split(httphref, "#")(0)
                            End If

                            ' Trimming one trailing slash gives /news, so a and a/ collapse to one
                            ' entry in allhtm and list.
                            If Strings.Right(httphref, 1) = "/" Then
                                httphref = Strings.Left(httphref, Len(httphref) - 1)
                            End If
                            ' nohtml is the link text shown in brackets when CheckBox18 is
                            ' checked; an anchor without > gets an empty label.
                            If InStr(mhref, ">") Then
                                nohtml = Split(ClearHtml(mhref), ">")(1).Trim
                            Else
                                nohtml = ""
                            End If
                            ' Skips empty and bare-slash addresses, anything containing ],
                            ' downloads ending .exe or .rar, and the leftover http:/.
                            If httphref <> Nothing And InStr(httphref, "]") = 0 And Strings.Right(httphref, 4) <> ".exe" And Strings.Right(httphref, 4) <> ".rar" And httphref <> "#" And httphref <> "/" And httphref <> "" And httphref <> "http:/" Then
                                Dim newNode As New TreeNode
                                If InStr(httphref, "http://") Then
                                    ' When checkmult returns True for this URL and parent node,
                                    ' the link is dropped before the allhtm test.
                                    bResult = checkmult(httphref, node)

                                    If Not bResult Then
                                        ' allhtm is one "#"-separated string of every URL seen,
                                        ' and the test matches a whole entry. With CheckBox28
                                        ' checked, a URL seen anywhere is not added again.
                                        ' Unchecked, it is added under each parent.
                                        If InStr(allhtm & "#", "#" & httphref & "#") <> 0 Then
                                            If CheckBox28.Checked Then
                                                addIt = False
                                            Else
                                                addIt = True
                                            End If
                                        Else
                                            addIt = True
                                            allhtm = allhtm & "#" & httphref
                                        End If
                                        If addIt Then
                                            If CheckBox18.Checked Then
                                                newNode.Text = httphref & "(" & nohtml & ")"
                                            Else
                                                newNode.Text = httphref
                                            End If
                                            ' The child's text is the URL, optionally followed by
                                            ' (link text). The later walk strips everything from
                                            ' the first ( before using it as an address.
                                            node.Nodes.Add(newNode) '添加子节点
                                            node.ExpandAll()

                                            ' newNode was just created and has no children, so the
                                            ' walk over its children in this call finds nothing to
                                            ' fetch.
                                            FillNode1(newNode, dep)
                                            ' Adding the URL to listLink111 with an empty value is
                                            ' what queues it for BackgroundProcess1111. The
                                            ' list.Contains guard stops a second Add for the same
                                            ' key.
                                            If Not list.Contains(httphref) Then
                                                list.Add(httphref)
                                                listLink111.Add(httphref, "")
                                            End If
                                        End If
                                    End If
                                Else

                                    ' Relative links are resolved against the parent's text, so
                                    ' the same href under two different pages can yield two
                                    ' different URLs.
                                    strsurl = GetTrueUrl(node.Text, httphref)
                                    bResult = checkmult(strsurl, node)
                                    If Not bResult Then
                                        If InStr(allhtm & "#", "#" & strsurl & "#") <> 0 Then
                                            If CheckBox28.Checked Then
                                                addIt = False
                                            Else
                                                addIt = True
                                            End If
                                        Else
                                            addIt = True
                                            allhtm = allhtm & "#" & strsurl
                                        End If
                                        If addIt Then
                                            If CheckBox18.Checked Then
                                                newNode.Text = strsurl & "(" & nohtml & ")"
                                            Else
                                                newNode.Text = strsurl
                                            End If
                                            node.Nodes.Add(newNode) '添加子节点
                                            node.ExpandAll()
                                            FillNode1(newNode, dep)

                                            If Not list.Contains(strsurl) Then
                                                list.Add(strsurl)
                                                listLink111.Add(strsurl, "")
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next

                ' TreeView6 gets one clone per checked page, and its node count is the numerator
                ' shown in status3 and statuspg.
                TreeView6.Nodes.Add(node.Clone)
                If Not node.Parent Is Nothing Then TreeView6.Nodes(TreeView6.Nodes.Count - 1).Tag = node.Text

                ' The buttons are enabled only after a successful root fetch; the failure branch
                ' leaves them as they were.
                Button14.Enabled = True
                Button38.Enabled = True
                Button38.Text = "暂停检测"
            Else
                ' A failed fetch whose text mentions a timeout, in English or Chinese, gets the
                ' why image; any other failure gets no and is listed in ListView4.
                If InStr(strHtml.ToLower, "timeout") Or InStr(strHtml.ToLower, "超时") Then
                    '超时
                    node.ImageKey = "why"
                    node.SelectedImageKey = "why"
                Else

                    node.ImageKey = "no"
                    node.SelectedImageKey = "no"
                End If

                TreeView6.Nodes.Add(node.Clone)
                ListView4.Items.Add(node.Text)
            End If

        Else
            ' Nodes.Count is read once, which is safe here because new links are added under
            ' node.Nodes(i), never under node itself.
            For i = 0 To node.Nodes.Count - 1 '子节点数

                If checkbadgo = False Then
                    Exit Sub
                End If
                ' Only children for which checknodego returns False are processed; the rest are
                ' passed over.
                If checknodego(node.Nodes(i)) = False Then
                    If InStr(node.Nodes(i).Text, "(") Then
                        simLink = node.Nodes(i).Text.Split("(")(0)
                    Else
                        simLink = node.Nodes(i).Text
                    End If


                    ' The root has Level 0, so with dep = 2 the root's children and grandchildren
                    ' are fetched. Children of a node at Level 2 or deeper are left untouched.
                    If node.Level < dep Then


                        If node Is Nothing Then
                            bResult = True
                        Else

                            ' When checkurl returns False, the page is fetched and its links are
                            ' added. When it returns True, the page is only fetched to set its
                            ' status image.
                            If checkurl(ComboBox9.Text, simLink) Then
                                bResult = False
                            Else
                                bResult = True
                            End If
                        End If
                        If bResult Then
                            ' A child that already has a subtree from an earlier call is descended
                            ' into first, so deeper levels are handled before this child's own
                            ' fetch.
                            If node.Nodes(i).Nodes.Count > 0 Then FillNode1(node.Nodes(i), dep)
                            Dim mdel As TreeNode
                            ' A non-Nothing result is an existing node for the same URL. That page
                            ' is not fetched again; its image is reused instead.
                            mdel = checkdup(simLink)
                            If mdel Is Nothing Then

                                ' GetLink pumps messages while it waits, so this can block for
                                ' several seconds. It returns an empty string when the background
                                ' loop has not stored the page in time.
                                strHtml = GetLink(simLink)
                                ' The page text moves from listLink111 into this node's Tag.
                                listLink111.Remove(simLink)
                                node.Nodes(i).Tag = strHtml

                                ' Text of 300 characters or fewer counts as a failed fetch,
                                ' including the empty string a GetLink timeout returns.
                                If (Len(strHtml)) > 300 Then
                                    node.Nodes(i).ImageKey = "ok"
                                    node.Nodes(i).SelectedImageKey = "ok"

                                    ' Same parsing as the root branch, but new grandchildren are
                                    ' not recursed into here. They are reached by a later call
                                    ' through the Nodes.Count test above.
                                    backlink = Split(strHtml, "<a ")
                                    For iback = 1 To UBound(backlink)
                                        If checkbadgo = False Then
                                            Exit Sub
                                        End If
                                        mhref = GetMemo(LCase(backlink(iback)), "href=", "</a>")
                                        If Not mhref = "" Then
                                            hrefs = Split(mhref, ">")(0)
                                            nhref = Split(hrefs, " ")(0)
                                            If InStr(nhref, "javascript") Or InStr(mhref, "addfavorite") Or InStr(mhref, "mailto") Or InStr(mhref, "mailto") Or InStr(mhref, "tencent:") Then
                                            Else
                                                If InStr(mhref, ">") Then
                                                    nohtml = Split(ClearHtml(mhref), ">")(1).Trim
                                                Else
                                                    nohtml = ""
                                                End If
                                                httphref = Replace(Replace(nhref, "'", ""), Chr(34), "")
                                                httphref = Replace(httphref, "\", "/")

                                                If InStr(httphref, "#") Then
                                                    httphref = Split(httphref, "#")(0)
                                                End If
                                                If Strings.Right(httphref, 1) = "/" Then
                                                    httphref = Strings.Left(httphref, Len(httphref) - 1)
                                                End If

                                                If httphref <> Nothing And InStr(httphref, "]") = 0 And Strings.Right(httphref, 4) <> ".exe" And Strings.Right(httphref, 4) <> ".rar" And httphref <> "#" And httphref <> "/" And httphref <> "" And httphref <> "http:/" Then
                                                    Dim childNode As New TreeNode


                                                    If InStr(httphref, "http://") Then
                                                        bResult = checkmult(httphref, node.Nodes(i))

                                                        If Not bResult Then
                                                            If InStr(allhtm & "#", "#" & httphref & "#") Then
                                                                If CheckBox28.Checked Then
                                                                    addIt = False
                                                                Else
                                                                    addIt = True
                                                                End If
                                                            Else
                                                                addIt = True
                                                                allhtm = allhtm & "#" & httphref
                                                            End If
                                                            If addIt Then
                                                                If CheckBox18.Checked Then
                                                                    childNode.Text = httphref & "(" & nohtml & ")"
                                                                Else
                                                                    childNode.Text = httphref
                                                                End If

                                                                node.Nodes(i).Nodes.Add(childNode)
                                                                node.Nodes(i).ExpandAll()

                                                                If Not list.Contains(httphref) Then
                                                                    list.Add(httphref)
                                                                    listLink111.Add(httphref, "")
                                                                End If
                                                            End If

                                                        End If
                                                    Else
                                                        strsurl = GetTrueUrl(node.Nodes(i).Text, httphref)
                                                        bResult = checkmult(strsurl, node.Nodes(i))
                                                        If Not bResult Then
                                                            If InStr(allhtm & "#", "#" & strsurl & "#") Then
                                                                If CheckBox28.Checked Then
                                                                    addIt = False
                                                                Else
                                                                    addIt = True
                                                                End If
                                                            Else
                                                                addIt = True
                                                                allhtm = allhtm & "#" & strsurl
                                                            End If
                                                            If addIt Then
                                                                If CheckBox18.Checked Then
                                                                    childNode.Text = strsurl & "(" & nohtml & ")"
                                                                Else
                                                                    childNode.Text = strsurl
                                                                End If
                                                                node.Nodes(i).Nodes.Add(childNode)
                                                                node.Nodes(i).ExpandAll()
                                                                If Not list.Contains(strsurl) Then
                                                                    list.Add(strsurl)
                                                                    listLink111.Add(strsurl, "")
                                                                End If

                                                            End If

                                                        End If
                                                    End If

                                                End If
                                            End If
                                        End If
                                        ' The progress maximum is refreshed after each anchor,
                                        ' because list grows as links are found.
                                        statuspg.Maximum = list.Count
                                        status3.Text = TreeView6.Nodes.Count & "/" & list.Count

                                    Next

                                    ' The clone is made after all of this page's links are
                                    ' attached, so TreeView6 receives the child together with its
                                    ' new subtree.
                                    TreeView6.Nodes.Add(node.Nodes(i).Clone)
                                    My.Application.DoEvents()
                                Else
                                    If InStr(strHtml.ToLower, "timeout") Or InStr(strHtml.ToLower, "超时") Then
                                        '超时
                                        node.Nodes(i).ImageKey = "why"
                                        node.Nodes(i).SelectedImageKey = "why"
                                    Else
                                        node.Nodes(i).ImageKey = "no"
                                        node.Nodes(i).SelectedImageKey = "no"
                                    End If
                                    ' Failed URLs are still counted in list, so they stay in the
                                    ' progress denominator.
                                    If Not list.Contains(simLink) Then
                                        list.Add(simLink)
                                    End If

                                    TreeView6.Nodes.Add(node.Nodes(i).Clone)
                                    ListView4.Items.Add(simLink)
                                    My.Application.DoEvents()

                                End If
                                statuspg.Maximum = list.Count
                                ' Value is TreeView6's count, so each page adds one to the
                                ' progress whether its fetch succeeded or failed.
                                statuspg.Value = TreeView6.Nodes.Count
                                status3.Text = TreeView6.Nodes.Count & "/" & list.Count
                                My.Application.DoEvents()
                            Else
                                ' The duplicate's Tag collects every parent page linking to it,
                                ' joined by $, for example "p1$p2"; checktag prevents repeats.
                                If Not checktag(mdel.Tag, node.Text) Then mdel.Tag = mdel.Tag & "$" & node.Text

                                node.Nodes(i).SelectedImageKey = mdel.SelectedImageKey
                                node.Nodes(i).ImageKey = mdel.ImageKey
                                My.Application.DoEvents()
                            End If

                        Else
                            Dim mdel As TreeNode
                            mdel = checkdup(simLink)
                            If mdel Is Nothing Then

                                strHtml = GetLink(simLink)
                                listLink111.Remove(simLink)
                                If (Len(strHtml)) > 300 Then
                                    node.Nodes(i).ImageKey = "ok"
                                    node.Nodes(i).SelectedImageKey = "ok"

                                    ' In this fetch-only branch, the TreeView6 clone's Tag records
                                    ' the parent page's text instead of page HTML.
                                    TreeView6.Nodes.Add(node.Nodes(i).Clone)
                                    TreeView6.Nodes(TreeView6.Nodes.Count - 1).Tag = node.Text
                                Else
                                    If InStr(strHtml.ToLower, "timeout") Or InStr(strHtml.ToLower, "超时") Then
                                        '超时
                                        node.Nodes(i).ImageKey = "why"
                                        node.Nodes(i).SelectedImageKey = "why"
                                    Else
                                        node.Nodes(i).ImageKey = "no"
                                        node.Nodes(i).SelectedImageKey = "no"
                                    End If
                                    TreeView6.Nodes.Add(node.Nodes(i).Clone)
                                    TreeView6.Nodes(TreeView6.Nodes.Count - 1).Tag = node.Text
                                    ListView4.Items.Add(simLink)
                                End If
                                My.Application.DoEvents()
                                statuspg.Maximum = list.Count
                                statuspg.Value = TreeView6.Nodes.Count
                                status3.Text = TreeView6.Nodes.Count & "/" & list.Count
                            Else
                                If Not checktag(mdel.Tag, node.Text) Then mdel.Tag = mdel.Tag & "$" & node.Text

                                node.Nodes(i).SelectedImageKey = mdel.SelectedImageKey
                                node.Nodes(i).ImageKey = mdel.ImageKey
                                My.Application.DoEvents()
                            End If

                        End If

                    Else
                        If node.Level = NumericUpDown5.Value Then
                        End If
                    End If
                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' Blocks by polling until BackgroundProcess1111 has stored page text of at least 5 characters
    ''' for strs, pumping messages meanwhile.
    ''' </summary>
    Private Function GetLink(ByVal strs As String) As String

        On Error Resume Next
        ' Now is stored as a string, and DateDiff converts it back to a date for each
        ' elapsed-seconds check.
        Dim startTime As String = Now
        ' Both "" (queued) and "wait" (being fetched, 4 characters) keep the loop running, so only
        ' real content ends it.
        While listLink111(strs).Length < 5
            waiting = strs
            My.Application.DoEvents()
            ' After more than 6 whole seconds, waiting is cleared so the background loop resumes
            ' its normal order, and the caller gets an empty string.
            If DateDiff("s", startTime, Now) > 6 Then waiting = "" : Return ""
        End While
        waiting = ""
        Return listLink111(strs)
    End Function
    ''' <summary>
    ''' Fetches page text for queued URLs, meant to run beside FillNode1, which waits on its results
    ''' through GetLink.
    ''' </summary>
    Private Sub BackgroundProcess1111()
        On Error Resume Next
        Dim j As Integer
        Dim crLink As New LinkBase.Links
        Dim s As String
        Dim pagehtml As String
        ' Runs until AbortRequested returns True, which is checked before each pass and each URL.
        While (1)
            If AbortRequested() Then Exit Sub
            ' The For bound is read once per pass. URLs added to list meanwhile are picked up on
            ' the next pass of the outer loop, which ends only when the thread is stopped.
            For j = 0 To (list.Count - 1)
                If AbortRequested() Then Exit Sub

                s = list(j)
                ' While waiting is set, every iteration checks that URL. Once its text is stored,
                ' pagehtml is non-empty and nothing is refetched.
                If waiting <> "" Then
                    s = waiting
                End If

                ' A non-empty value means the URL is already fetched or in progress, so only
                ' entries added with an empty value are fetched.
                pagehtml = listLink111(s)
                If pagehtml = "" Then
                    ' The "wait" marker is written before the fetch so GetLink sees a placeholder,
                    ' not an empty queued entry, while CheckBadLink runs.
                    listLink111(s) = "wait"
                    crLink.CheckBadLink(s)
                    ' This reads the page text from the websrc property instead of the
                    ' CheckBadLink return value used for the root page.
                    pagehtml = crLink.websrc
                    listLink111(s) = pagehtml
                End If
            Next
        End While
    End Sub
End Class
End Namespace
