' Crawls a web site from the address in ComboBox9 and builds a link tree in TreeView1, where each
' node's children are the anchors found in that node's page, marked "ok", "why" (the reply
' mentions a timeout) or "no". FillNode1 with Nothing fetches the root page directly through a
' Links object; with a node, it walks that node's children down to depth dep and gets each page
' through GetLink. GetLink does not fetch anything itself: it names the URL in waiting and polls
' listLink111 until BackgroundProcess1111, which fetches pages for the URLs in list, stores the
' HTML there. Every URL added to list also gets a "" entry in listLink111, which is how the
' background loop knows it still needs fetching. Each checked node is cloned into TreeView6,
' failed URLs go to ListView4, and allhtm records the URLs already placed in the tree.
Imports System.Data.OleDb
Imports System.Threading
Imports LinkBase
Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim allhtm As String
    ''' <summary>
    ''' URL that GetLink is currently blocked on, or "" when nothing is waiting;
    ''' BackgroundProcess1111 fetches this URL ahead of the ones in list.
    ''' </summary>
    Dim waiting As String

    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView

    ''' <summary>
    ''' With node = Nothing, this creates the root node and lists its links; otherwise it visits
    ''' node's existing children, fetching and expanding those above depth dep and only
    ''' status-checking those at the NumericUpDown5 level, so each call grows the tree by about one
    ''' level.
    ''' </summary>
    Private Sub FillNode1(ByVal node As TreeNode, ByVal dep As Integer) '将指定的节点添加到指定集合
        On Error Resume Next
        Dim adddom1 As Boolean
        Dim nodeText As String
        Dim i, ii As Integer
        Dim found As Boolean

        Dim kword, tempStr, temps1, temps2, golink, oklink As String
        Dim getStr As Object
        Dim getlinkStatic As Boolean
        Dim newnode11 As TreeNode
        Dim MyLink As New Links


        If InStr(ComboBox9.Text, "http://") <> 0 Then
            nodeText = Replace(ComboBox9.Text.ToLower, "http://", "")
        Else
            nodeText = ComboBox9.Text.ToLower
        End If

        If node Is Nothing Then
            nodeText = "http://" & nodeText
            TreeView1.Nodes.Add(nodeText)
            node = TreeView1.Nodes.Item(0)
            MyLink.TryTime = 10
            ' The root page is fetched synchronously through its own Links object, not through
            ' GetLink and the background loop, so the first pass does not depend on listLink111.
            tempStr = MyLink.CheckBadLink(nodeText)
            If MyLink.linkerr = False Then
                node.ImageKey = "ok"
                node.SelectedImageKey = "ok"
                ' Splitting on "<a " leaves the text before the first anchor at index 0, which is
                ' why the loop starts at 1; each later element begins just after an anchor's
                ' opening.
                getStr = Split(tempStr, "<a ")
                For i = 1 To UBound(getStr)
                    ' checkbadgo is polled on every anchor so a stop request ends the crawl
                    ' mid-page; DoEvents keeps the form responsive while the loop runs.
                    If checkbadgo = False Then
                        Exit Sub
                    End If
                    My.Application.DoEvents()
                    getStr(i) = LCase(getStr(i))
                    temps1 = GetMemo(getStr(i), "href=", "</a>")
                    If temps1 <> "" Then

                        ' If temps1 is "'/a/b.html#top' class=x>Home", the part before ">" and
                        ' then before the first space gives "'/a/b.html#top'"; the next lines
                        ' strip the quotes and the fragment, leaving "/a/b.html".
                        temps2 = Split(temps1, ">")(0)
                        golink = Split(temps2, " ")(0)
                        ' Script, add-to-favourites, mail and tencent: links are dropped by
                        ' leaving the Then branch empty.
                        If InStr(golink, "javascript") Or InStr(temps1, "addfavorite") Or InStr(temps1, "mailto") Or InStr(temps1, "mailto") Or InStr(temps1, "tencent:") Then
                        Else
                            golink = Replace(Replace(golink, "'", ""), """", "")
                            golink = Replace(golink, "\", "/")
                            If InStr(golink, "#") <> 0 Then golink = Split(golink, "#")(0)
                            If Microsoft.VisualBasic.Right(golink, 1) = "/" Then golink = Microsoft.VisualBasic.Left(golink, Len(golink) - 1)

                            If InStr(temps1, ">") <> 0 Then
                                ' Anchor text is taken as the piece after the first ">" of the
                                ' ClearHtml result; it is shown in parentheses only when
                                ' CheckBox18 is checked.
                                kword = Split(ClearHtml(temps1), ">")(1).Trim.ToString
                            Else
                                kword = ""
                            End If

                            ' Rejects empty targets, targets containing "]", .exe and .rar
                            ' downloads, and the leftovers "#", "/" and "http:/" produced by the
                            ' clean-up above.
                            If golink <> "" And InStr(golink, "]") = 0 And Microsoft.VisualBasic.Right(golink, 4) <> ".exe" And Microsoft.VisualBasic.Right(golink, 4) <> ".rar" And golink <> "#" And golink <> "/" And golink <> "" And golink <> "http:/" Then
                                newnode11 = New TreeNode
                                If InStr(golink, "http://") <> 0 Then
                                    found = checkmult(golink, node)
                                    If found = False Then
                                        If InStr(allhtm & "#", "#" & golink & "#") <> 0 Then
                                            ' When CheckBox28 is checked, a URL already in allhtm
                                            ' is left out of the tree; when unchecked, it is added
                                            ' again under every parent that links to it.
                                            If CheckBox28.Checked = True Then
                                                adddom1 = False
                                            Else
                                                adddom1 = True
                                            End If
                                        Else
                                            adddom1 = True
                                            allhtm = allhtm & "#" & golink
                                        End If
                                        If adddom1 = True Then
                                            If CheckBox18.Checked = True Then
                                                newnode11.Text = golink & "(" & kword & ")"
                                            Else
                                                newnode11.Text = golink
                                            End If
                                            node.Nodes.Add(newnode11)
                                            node.ExpandAll()
                                            FillNode1(newnode11, dep)
                                            ' list and listLink111 are extended together so the
                                            ' background loop finds a "" entry and fetches the
                                            ' page before GetLink asks for it.
                                            If list.Contains(golink) = False Then
                                                list.Add(golink)
                                                listLink111.Add(golink, "")
                                            End If
                                        End If
                                    End If
                                Else
                                    ' Same steps as the absolute branch, applied to the URL that
                                    ' GetTrueUrl builds from the parent's text and the relative
                                    ' target.
                                    oklink = GetTrueUrl(node.Text, golink)
                                    found = checkmult(oklink, node)
                                    If found = False Then
                                        If InStr(allhtm & "#", "#" & oklink & "#") <> 0 Then
                                            If CheckBox28.Checked = True Then
                                                adddom1 = False
                                            Else
                                                adddom1 = True
                                            End If
                                        Else
                                            adddom1 = True
                                            allhtm = allhtm & "#" & oklink
                                        End If
                                        If adddom1 = True Then
                                            If CheckBox18.Checked = True Then
                                                newnode11.Text = oklink & "(" & kword & ")"
                                            Else
                                                newnode11.Text = oklink
                                            End If
                                            node.Nodes.Add(newnode11)
                                            node.ExpandAll()
                                            FillNode1(newnode11, dep)
                                            If list.Contains(oklink) = False Then
                                                list.Add(oklink)
                                                listLink111.Add(oklink, "")
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If
                Next

                ' The root is cloned into TreeView6 only after all its links are added, so the
                ' copy carries its children; Button14 and Button38 become usable once the first
                ' level exists.
                TreeView6.Nodes.Add(node.Clone)
                If node.Parent Is Nothing = False Then
                    TreeView6.Nodes(TreeView6.Nodes.Count - 1).Tag = node.Text
                End If
                Button14.Enabled = True
                Button38.Enabled = True
                Button38.Text = "暂停检测"
            Else
                ' A failed reply that mentions "timeout" or "超时" gets the "why" icon; any other
                ' failure gets "no" and the URL is also listed in ListView4.
                If InStr(tempStr.ToLower, "timeout") Or InStr(tempStr.ToLower, "超时") Then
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
            ' Second and later passes: each existing child is visited in order, and checkbadgo is
            ' checked before each one so the crawl can stop between pages.
            For ii = 0 To node.Nodes.Count - 1
                If checkbadgo = False Then
                    Exit Sub
                End If
                If checknodego(node.Nodes.Item(ii)) = False Then
                    ' Children labelled "url(anchor text)" are cut at the first "(" to recover the
                    ' URL used for fetching and lookups.
                    If InStr(node.Nodes(ii).Text, "(") <> 0 Then
                        nodeText = node.Nodes(ii).Text.Split("(")(0)
                    Else
                        nodeText = node.Nodes(ii).Text
                    End If
                    ' node.Level is the parent's depth. With dep = 2, children of the root (level
                    ' 0) and of level-1 nodes are fetched and expanded, and the ElseIf handles
                    ' children of a node at the NumericUpDown5 level.
                    If node.Level < dep Then

                        If node Is Nothing Then
                            adddom1 = True
                        Else
                            ' When checkurl returns True for the start address and this URL, the
                            ' child is neither fetched nor expanded on this pass.
                            If checkurl(ComboBox9.Text, nodeText) Then
                                adddom1 = False
                            Else
                                adddom1 = True
                            End If
                        End If
                        If adddom1 = True Then
                            ' A child that already has children was expanded earlier, so the
                            ' recursion goes one level deeper through it before the child itself
                            ' is looked at.
                            If node.Nodes(ii).Nodes.Count > 0 Then
                                FillNode1(node.Nodes(ii), dep)
                            End If
                            ' checkdup returns a node already handled for this URL, or Nothing;
                            ' only Nothing leads to a fetch, and otherwise that node's status is
                            ' reused below.
                            newnode11 = checkdup(nodeText)
                            If newnode11 Is Nothing = True Then
                                ' GetLink waits on the background fetch; its entry is then removed
                                ' from listLink111 and the HTML is kept in the child's Tag.
                                tempStr = GetLink(nodeText)
                                listLink111.Remove(nodeText)
                                node.Nodes(ii).Tag = tempStr
                                ' Replies of 300 characters or fewer count as failures. An empty
                                ' string from a GetLink timeout contains neither "timeout" nor
                                ' "超时", so that page is marked "no".
                                If Len(tempStr) > 300 Then
                                    node.Nodes(ii).ImageKey = "ok"
                                    node.Nodes(ii).SelectedImageKey = "ok"
                                    ' Links are extracted as in the root branch, but the new nodes
                                    ' are added without recursion; they are fetched on a later
                                    ' call when this child's level is below dep.
                                    getStr = Split(tempStr, "<a ")
                                    For i = 1 To UBound(getStr)
                                        If checkbadgo = False Then
                                            Exit Sub
                                        End If
                                        getStr(i) = LCase(getStr(i))
                                        temps1 = GetMemo(getStr(i), "href=", "</a>")
                                        If temps1 <> "" Then

                                            temps2 = Split(temps1, ">")(0)
                                            golink = Split(temps2, " ")(0)
                                            If InStr(golink, "javascript") Or InStr(temps1, "addfavorite") Or InStr(temps1, "mailto") Or InStr(temps1, "mailto") Or InStr(temps1, "tencent:") Then
                                            Else
                                                If InStr(temps1, ">") <> 0 Then
                                                    kword = Split(ClearHtml(temps1), ">")(1).Trim.ToString
                                                Else
                                                    kword = ""
                                                End If
                                                ' The cleaned target is kept in temps2 so golink can
                                                ' hold the resolved URL in the relative branch
                                                ' below.
                                                temps2 = Replace(Replace(golink, "'", ""), """", "")
                                                temps2 = Replace(temps2, "\", "/")
                                                If InStr(temps2, "#") <> 0 Then temps2 = Split(temps2, "#")(0)

                                                If Microsoft.VisualBasic.Right(temps2, 1) = "/" Then temps2 = Microsoft.VisualBasic.Left(temps2, Len(temps2) - 1)

                                                ' The same target filter as the root branch, applied
                                                ' to temps2.
                                                If temps2 <> "" And InStr(temps2, "]") = 0 And Microsoft.VisualBasic.Right(temps2, 4) <> ".exe" And Microsoft.VisualBasic.Right(temps2, 4) <> ".rar" And temps2 <> "#" And temps2 <> "/" And temps2 <> "" And temps2 <> "http:/" Then
                                                    newnode11 = New TreeNode
                                                    If InStr(temps2, "http://") <> 0 Then
                                                        ' Duplicate checks are made against the child being
                                                        ' expanded, node.Nodes(ii), not against node.
                                                        getlinkStatic = checkmult(temps2, node.Nodes(ii))
                                                        If getlinkStatic = False Then
                                                            If InStr(allhtm & "#", "#" & temps2 & "#") <> 0 Then
                                                                If CheckBox28.Checked = True Then
                                                                    adddom1 = False
                                                                Else
                                                                    adddom1 = True
                                                                End If
                                                            Else
                                                                adddom1 = True
                                                                allhtm = allhtm & "#" & temps2
                                                            End If
                                                            If adddom1 = True Then
                                                                If CheckBox18.Checked = True Then
                                                                    newnode11.Text = temps2 & "(" & kword & ")"
                                                                Else
                                                                    newnode11.Text = temps2
                                                                End If
                                                                node.Nodes(ii).Nodes.Add(newnode11)
                                                                node.Nodes(ii).ExpandAll()
                                                                If list.Contains(temps2) = False Then
                                                                    list.Add(temps2)
                                                                    listLink111.Add(temps2, "")
                                                                End If
                                                            End If
                                                        End If
                                                    Else
                                                        golink = GetTrueUrl(node.Nodes(ii).Text, temps2)
                                                        getlinkStatic = checkmult(golink, node.Nodes(ii))
                                                        If getlinkStatic = False Then
                                                            If InStr(allhtm & "#", "#" & golink & "#") <> 0 Then
                                                                If CheckBox28.Checked = True Then
                                                                    adddom1 = False
                                                                Else
                                                                    adddom1 = True
                                                                End If
                                                            Else
                                                                adddom1 = True
                                                                allhtm = allhtm & "#" & golink
                                                            End If
                                                            If adddom1 = True Then
                                                                If CheckBox18.Checked = True Then
                                                                    newnode11.Text = golink & "(" & kword & ")"
                                                                Else
                                                                    newnode11.Text = golink
                                                                End If
                                                                node.Nodes(ii).Nodes.Add(newnode11)
                                                                node.Nodes(ii).ExpandAll()
                                                                If list.Contains(golink) = False Then
                                                                    list.Add(golink)
                                                                    listLink111.Add(golink, "")
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If


                                            End If
                                        End If
                                        ' The progress maximum follows list.Count, which grows as
                                        ' new links are found, so the bar's range widens during a
                                        ' page.
                                        statuspg.Maximum = list.Count
                                        status3.Text = TreeView6.Nodes.Count & "/" & list.Count
                                    Next
                                    ' The child is cloned into TreeView6 after its links are
                                    ' added, so the copy includes them.
                                    TreeView6.Nodes.Add(node.Nodes(ii).Clone)
                                    My.Application.DoEvents()
                                Else
                                    If InStr(tempStr.ToLower, "timeout") Or InStr(tempStr.ToLower, "超时") Then
                                        node.Nodes(ii).ImageKey = "why"
                                        node.Nodes(ii).SelectedImageKey = "why"
                                    Else
                                        node.Nodes(ii).ImageKey = "no"
                                        node.Nodes(ii).SelectedImageKey = "no"
                                    End If

                                    ' Failed URLs are added to list if missing so the "done/total"
                                    ' text counts them.
                                    If list.Contains(nodeText) = False Then
                                        list.Add(nodeText)
                                    End If
                                    TreeView6.Nodes.Add(node.Nodes(ii).Clone)
                                    ListView4.Items.Add(nodeText)
                                    My.Application.DoEvents()
                                End If
                                ' TreeView6 holds one clone per checked page, so its count is the
                                ' number done and list.Count is the number known.
                                statuspg.Maximum = list.Count
                                statuspg.Value = TreeView6.Nodes.Count
                                status3.Text = TreeView6.Nodes.Count & "/" & list.Count
                                My.Application.DoEvents()
                            Else
                                ' For a URL already handled, the parent's text is appended to that
                                ' node's Tag with "$" unless checktag reports it, building a
                                ' '$'-separated list of linking pages; the icon is copied so this
                                ' child shows the same status.
                                If checktag(newnode11.Tag, node.Text) = False Then newnode11.Tag = newnode11.Tag & "$" & node.Text
                                node.Nodes(ii).SelectedImageKey = newnode11.SelectedImageKey
                                node.Nodes(ii).ImageKey = newnode11.ImageKey
                                My.Application.DoEvents()
                            End If
                        End If
                    ElseIf node.Level = NumericUpDown5.Value Then
                        ' Nodes at the NumericUpDown5 level only have their status checked: the
                        ' page is fetched but no links are extracted from it.
                        newnode11 = checkdup(nodeText)
                        If newnode11 Is Nothing = True Then
                            tempStr = GetLink(nodeText)
                            listLink111.Remove(nodeText)
                            If Len(tempStr) > 300 Then
                                node.Nodes(ii).ImageKey = "ok"
                                node.Nodes(ii).SelectedImageKey = "ok"
                                TreeView6.Nodes.Add(node.Nodes(ii).Clone)
                                ' The clone's Tag records the parent's URL, so each entry in
                                ' TreeView6 at this level shows which page linked to it.
                                TreeView6.Nodes(TreeView6.Nodes.Count - 1).Tag = node.Text
                            Else
                                If InStr(tempStr.ToLower, "timeout") Or InStr(tempStr.ToLower, "超时") Then
                                    node.Nodes(ii).ImageKey = "why"
                                    node.Nodes(ii).SelectedImageKey = "why"
                                Else
                                    node.Nodes(ii).ImageKey = "no"
                                    node.Nodes(ii).SelectedImageKey = "no"
                                End If
                                TreeView6.Nodes.Add(node.Nodes(ii).Clone)
                                TreeView6.Nodes(TreeView6.Nodes.Count - 1).Tag = node.Text
                                ListView4.Items.Add(nodeText)
                            End If
                            My.Application.DoEvents()
                            statuspg.Maximum = list.Count
                            statuspg.Value = TreeView6.Nodes.Count
                            status3.Text = TreeView6.Nodes.Count & "/" & list.Count

                        Else
                            ' Same reuse of an earlier result as on the expanding path: the parent
                            ' is recorded in the Tag and the icon is copied.
                            If checktag(newnode11.Tag, node.Text) = False Then newnode11.Tag = newnode11.Tag & "$" & node.Text
                            node.Nodes(ii).SelectedImageKey = newnode11.SelectedImageKey
                            node.Nodes(ii).ImageKey = newnode11.ImageKey
                            My.Application.DoEvents()
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns the HTML that BackgroundProcess1111 stored for strs, or "" if none arrives within
    ''' the time limit; it sets waiting so that URL is fetched first.
    ''' </summary>
    Private Function GetLink(ByVal strs As String) As String '抓取网页内容（获取网页HTML）
        On Error Resume Next
        Dim starttime = Now
        ' Values shorter than 5 characters count as not ready: "" (not yet fetched) and "wait" (4
        ' characters, fetch in progress) both keep the loop polling.
        While listLink111(strs).Length < 5
            waiting = strs
            My.Application.DoEvents()
            ' DateDiff in whole seconds must exceed 6, so the wait ends between 6 and 7 seconds
            ' after starting.
            If DateDiff("s", starttime, Now) > 6 Then
                waiting = ""
                Return ""
            End If
        End While
        ' Clearing waiting lets the background loop go back to working through list in order.
        waiting = ""
        Return listLink111(strs)
    End Function
    ''' <summary>
    ''' Endless fetch loop over list: each URL whose listLink111 entry is "" is downloaded and its
    ''' HTML stored under the same key for GetLink to pick up.
    ''' </summary>
    Private Sub BackgroundProcess1111()
        On Error Resume Next
        Dim MyLink As New Links
        Dim i As Integer
        Dim nameid11 As String
        Dim html11 As String
        ' While True has no exit condition, so the scan over list repeats for as long as the
        ' routine runs.
        While True
            For i = 0 To list.Count - 1
                nameid11 = list(i)
                ' While waiting is set, every iteration uses that URL in place of list(i), so the
                ' URL GetLink needs is served before the rest of list.
                If waiting <> "" Then
                    nameid11 = waiting
                End If
                html11 = listLink111(nameid11)
                If html11 = "" Then
                    ' Marking the entry "wait" before the download means a later pass will not
                    ' fetch the same URL again, and GetLink keeps polling because "wait" is under
                    ' 5 characters.
                    listLink111(nameid11) = "wait"
                    MyLink.CheckBadLink(nameid11)
                    html11 = MyLink.websrc
                    ' The page source is read from MyLink.websrc after CheckBadLink returns, and
                    ' the return value of CheckBadLink is not used.
                    listLink111(nameid11) = html11
                End If
            Next
        End While

    End Sub

End Class
End Namespace
