' Runs a link crawler and dead-link checker for a Windows Forms window, along with the layout code
' for several of its tabs. Three endless worker loops share one work queue (list), a per-URL state
' table (listHeader), a table of response headers (listLink) and, for the second and third loops,
' a claim table (listW). Each loop fetches a queued URL through LinkBase.Links, records ok, bad or
' timeout, and reports to the form through the SetText helpers. While the page is within the depth
' limit, each loop also extracts its anchors and queues new URLs one level deeper. A separate
' recursive routine checks the links held in a TreeView and marks each node with an image key.
Imports System.Threading
Imports BaseFun
Imports System.Web
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Threading.Timer
Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Crawls the shared queue without the listW claim table; an entry is taken by changing its
    ''' status from empty to wait. The For bound is read once per pass, so URLs appended during a
    ''' pass are only reached on the next pass of the outer Do.
    ''' </summary>
    Private Sub BackgroundProcess1()
        ' Any statement that raises an error is skipped and the loop goes on, so one bad page or
        ' missing key does not stop the crawl.
        On Error Resume Next
        On Error Resume Next
        ' The Do has no exit, so passes repeat forever; entries whose status is no longer empty
        ' are skipped, so later passes only do work for newly queued URLs.
        Do
            For c As Integer = 0 To list.Count - 1
                Dim uuu As Dictionary(Of String, String)
                Dim u As String = list.Item(c)

                ' Each entry holds the keys status, dep and websrc; this file adds a URL to list
                ' only together with its listHeader entry.
                uuu = listHeader.Item(u)
                If uuu.Item("status") = "" Then
                    ' The status changes before the slow fetch, so the entry stops matching the
                    ' empty-status test even if the fetch fails partway.
                    uuu.Item("status") = "wait"
                    SetText11(u, uuu.Item("dep"))
                    Dim i2 As New LinkBase.Links
                    ' The crawl passes 20 here, while checknode passes 10 for tree checks.
                    i2.TryTime = 20
                    i2.CheckBadLink(u)

                    Dim hh As Dictionary(Of String, String) = i2.linkheader
                    listHeader.Item(u) = uuu

                    ' Only the first header dictionary recorded for a URL is kept.
                    If listLink.ContainsKey(u) = False Then
                        listLink.Add(u, hh)
                    End If
                    ' Element 0 is the text before the first anchor, so UBound equals the number
                    ' of "<a " openings; a page with three of them gives 3. Split compares
                    ' case-sensitively, so "<A " is not split.
                    Dim toget2 As Object = Split(i2.websrc, "<a ")
                    If i2.linkerr = False Then
                        uuu.Item("status") = "ok"
                        SetText1(u, "ok", UBound(toget2))
                    Else
                        ' InStr returns a position, and Or of two positions is nonzero when either
                        ' of the two timeout markers occurs, which selects timeout over bad.
                        If InStr(i2.websrc.ToLower, "timeout") Or InStr(i2.websrc, "超时") Then
                            uuu.Item("status") = "timeout"
                            SetText1(u, "timeout", i2.websrc)
                        Else
                            uuu.Item("status") = "bad"
                            SetText1(u, "bad", i2.websrc)

                        End If
                    End If

                    Dim jx As Boolean
                    Dim tx As Boolean
                    ' With NumericUpDown4 at 2, pages at dep 0 and 1 have their links followed,
                    ' while pages at dep 2 are checked but not expanded.
                    If CInt(uuu.Item("dep")) < NumericUpDown4.Value Then jx = True Else jx = False
                    ' A URL for which checkurl(chkurl, u) returns True is checked but its links
                    ' are not extracted.
                    If checkurl(chkurl, u) Then tx = False Else tx = True

                    If jx = True And tx = True Then

                        ' Starts at 1 to skip the text in front of the first anchor.
                        For b As Integer = 1 To UBound(toget2) Step 1

                            Dim sight As String
                            ' The anchor text is lowercased here, so every later comparison is in
                            ' lowercase; a queued link takes back its original case.
                            sight = GetMemo(LCase(toget2(b)), "href=", "</a>")
                            If sight <> "" Then
                                Dim one2 As String
                                Dim two2 As String
                                ' If sight is "/a/b.html" class=x>Text with its quotes, one2
                                ' becomes "/a/b.html" class=x and two2 becomes the quoted
                                ' "/a/b.html".
                                one2 = Split(sight, ">")(0)
                                two2 = Split(one2, " ")(0)
                                ' The Then branch is empty, so these links are dropped.
                                If InStr(two2, "javascript") Or InStr(sight, "addfavorite") Or InStr(sight, "mailto") Or InStr(sight, "mailto") Or InStr(sight, "tencent:") Then
                                Else
                                    Dim link2 As String = Replace(Replace(two2, "'", ""), Chr(34), "")

                                    link2 = Replace(link2, "\", "/")
                                    If InStr(link2, "#") Then link2 = Split(link2, "#")(0)
                                    If Microsoft.VisualBasic.Right(link2, 1) = "/" Then link2 = Microsoft.VisualBasic.Left(link2, Len(link2) - 1)
                                    If link2 <> "" And InStr(link2, "]") = 0 And Microsoft.VisualBasic.Right(link2, 4) <> ".exe" And Microsoft.VisualBasic.Right(link2, 4) <> ".rar" And link2 <> "#" And link2 <> "/" And link2 <> "" And link2 <> "http:/" Then
                                        Dim it As New ListViewItem
                                        ' Restores the case the link had in the page, so the
                                        ' stored URL matches what the server was sent.
                                        link2 = KeepCase(toget2(b), link2)
                                        If InStr(LCase(link2), "http://") Then


                                            ' The lookup is exact, so two links differing only in
                                            ' case become separate entries.
                                            Dim c2 As Boolean = listHeader.ContainsKey(link2)

                                            If c2 = False Then
                                                Dim x As New Dictionary(Of String, String)
                                                x.Add("status", "")
                                                ' The new entry starts one level deeper than the
                                                ' page it was found on, which is what the depth
                                                ' limit above compares against.
                                                x.Add("dep", CInt(uuu.Item("dep")) + 1)
                                                x.Add("websrc", "")
                                                listHeader.Add(link2, x)
                                                list.Add(link2)

                                            Else
                                                ' An already known URL is not queued again; SetText2
                                                ' receives it with the page that links to it.
                                                SetText2(link2, u)

                                            End If
                                        Else
                                            ' GetTrueUrl combines the current page address u with
                                            ' the relative link to form the key used for the
                                            ' lookup.
                                            Dim newlink As String = GetTrueUrl(u, link2)
                                            Dim c2 As Boolean = listHeader.ContainsKey(newlink)

                                            If c2 = False Then
                                                Dim x As New Dictionary(Of String, String)
                                                x.Add("status", "")
                                                x.Add("dep", CInt(uuu.Item("dep")) + 1)
                                                x.Add("websrc", "")
                                                listHeader.Add(newlink, x)
                                                list.Add(newlink)

                                            Else
                                                SetText2(newlink, u)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next b
                    End If

                End If
            Next c
        Loop

    End Sub
    ''' <summary>
    ''' Makes one pass, then loops for the next. listW marks a URL as taken while it is
    ''' processed, and a pass skips URLs already in it. BackgroundProcess3 runs the same steps
    ''' against the same listW. Unlike BackgroundProcess1, the page source is stored, there is no
    ''' timeout status and new links are shown through SetText.
    ''' </summary>
    Private Sub BackgroundProcess2()
        On Error Resume Next

        On Error Resume Next

        ' The bound is read once, so links appended during this pass wait for the next pass.
        Do
        For c As Integer = 0 To list.Count - 1
            Dim u As String = list.Item(c)

            ' The claim is taken before any work, and the same u is removed again below whatever
            ' its status was.
            If listW.ContainsKey(u) = False Then
                listW.Add(u, "")

                Dim uuu As Dictionary(Of String, String)
                uuu = listHeader.Item(u)
                If uuu.Item("status") = "" Then

                    Dim i2 As New LinkBase.Links
                    i2.CheckBadLink(u)

                    Dim hh As Dictionary(Of String, String) = i2.linkheader
                    ' Unlike BackgroundProcess1, the fetched source is kept in the entry.
                    uuu.Item("websrc") = i2.websrc
                    listHeader.Item(u) = uuu


                    ' There is no ContainsKey test here; an add that fails on an existing key is
                    ' passed over by On Error Resume Next.
                    listLink.Add(u, hh)

                    Dim toget2 As Object = Split(i2.websrc, "<a ")
                    If i2.linkerr = False Then
                        uuu.Item("status") = "ok"
                        SetText1(u, "ok", UBound(toget2))
                    Else
                        uuu.Item("status") = "bad"
                        ' A failed page reports 0 anchors instead of the source text.
                        SetText1(u, "bad", 0)
                    End If

                    Dim jx As Boolean
                    Dim tx As Boolean
                    If CInt(uuu.Item("dep")) < NumericUpDown4.Value Then jx = True Else jx = False
                    If checkurl(chkurl, u) Then tx = False Else tx = True

                    If jx = True And tx = True Then

                        For b As Integer = 1 To UBound(toget2) Step 1

                            Dim sight As String
                            sight = GetMemo(LCase(toget2(b)), "href=", "</a>")
                            If sight <> "" Then
                                Dim one2 As String
                                Dim two2 As String
                                one2 = Split(sight, ">")(0)
                                two2 = Split(one2, " ")(0)
                                If InStr(two2, "javascript") Or InStr(sight, "addfavorite") Or InStr(sight, "mailto") Or InStr(sight, "mailto") Or InStr(sight, "tencent:") Then
                                Else
                                    Dim link2 As String = Replace(Replace(two2, "'", ""), Chr(34), "")

                                    link2 = Replace(link2, "\", "/")
                                    If InStr(link2, "#") Then link2 = Split(link2, "#")(0)
                                    If Microsoft.VisualBasic.Right(link2, 1) = "/" Then link2 = Microsoft.VisualBasic.Left(link2, Len(link2) - 1)
                                    If link2 <> "" And InStr(link2, "]") = 0 And Microsoft.VisualBasic.Right(link2, 4) <> ".exe" And Microsoft.VisualBasic.Right(link2, 4) <> ".rar" And link2 <> "#" And link2 <> "/" And link2 <> "" And link2 <> "http:/" Then
                                        Dim it As New ListViewItem
                                        link2 = KeepCase(toget2(b), link2)
                                        If InStr(LCase(link2), "http://") Then


                                            Dim c2 As Boolean = listHeader.ContainsKey(link2)

                                            If c2 = False Then
                                                Dim x As New Dictionary(Of String, String)
                                                x.Add("status", "")
                                                x.Add("dep", CInt(uuu.Item("dep")) + 1)
                                                x.Add("websrc", "")
                                                listHeader.Add(link2, x)
                                                list.Add(link2)
                                                ' New links are also reported to the form with their
                                                ' depth and the page they came from.
                                                SetText(link2, CInt(uuu.Item("dep")) + 1, u)
                                            Else
                                                SetText2(link2, u)

                                            End If
                                        Else
                                            Dim newlink As String = GetTrueUrl(u, link2)
                                            Dim c2 As Boolean = listHeader.ContainsKey(newlink)

                                            If c2 = False Then
                                                Dim x As New Dictionary(Of String, String)
                                                x.Add("status", "")
                                                x.Add("dep", CInt(uuu.Item("dep")) + 1)
                                                x.Add("websrc", "")
                                                listHeader.Add(newlink, x)
                                                list.Add(newlink)
                                                SetText(newlink, CInt(uuu.Item("dep")) + 1, u)
                                            Else
                                                SetText2(newlink, u)

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next b
                    End If

                End If
                ' Releasing the claim lets another pass look at u again, where the non-empty
                ' status makes it skip.
                listW.Remove(u)

                ' Clears any error left by this URL so it does not carry into the handling of the
                ' next one.
                Err.Clear()
            End If
        Next c
        Loop
    End Sub
    ''' <summary>
    ''' Repeats BackgroundProcess2 step for step against the same listW, list and listHeader, so a
    ''' change to one loop needs the same change in the other.
    ''' </summary>
    Private Sub BackgroundProcess3()
        On Error Resume Next
        On Error Resume Next

        Do
        For c As Integer = 0 To list.Count - 1
            Dim u As String = list.Item(c)

            If listW.ContainsKey(u) = False Then
                listW.Add(u, "")

                Dim uuu As Dictionary(Of String, String)
                uuu = listHeader.Item(u)
                If uuu.Item("status") = "" Then

                    Dim i2 As New LinkBase.Links
                    i2.CheckBadLink(u)

                    Dim hh As Dictionary(Of String, String) = i2.linkheader
                    uuu.Item("websrc") = i2.websrc
                    listHeader.Item(u) = uuu


                    listLink.Add(u, hh)

                    Dim toget2 As Object = Split(i2.websrc, "<a ")
                    If i2.linkerr = False Then
                        uuu.Item("status") = "ok"
                        SetText1(u, "ok", UBound(toget2))
                    Else
                        uuu.Item("status") = "bad"
                        SetText1(u, "bad", 0)
                    End If

                    Dim jx As Boolean
                    Dim tx As Boolean
                    If CInt(uuu.Item("dep")) < NumericUpDown4.Value Then jx = True Else jx = False
                    If checkurl(chkurl, u) Then tx = False Else tx = True

                    If jx = True And tx = True Then

                        For b As Integer = 1 To UBound(toget2) Step 1

                            Dim sight As String
                            sight = GetMemo(LCase(toget2(b)), "href=", "</a>")
                            If sight <> "" Then
                                Dim one2 As String
                                Dim two2 As String
                                one2 = Split(sight, ">")(0)
                                two2 = Split(one2, " ")(0)
                                If InStr(two2, "javascript") Or InStr(sight, "addfavorite") Or InStr(sight, "mailto") Or InStr(sight, "mailto") Or InStr(sight, "tencent:") Then
                                Else
                                    Dim link2 As String = Replace(Replace(two2, "'", ""), Chr(34), "")

                                    link2 = Replace(link2, "\", "/")
                                    If InStr(link2, "#") Then link2 = Split(link2, "#")(0)
                                    If Microsoft.VisualBasic.Right(link2, 1) = "/" Then link2 = Microsoft.VisualBasic.Left(link2, Len(link2) - 1)
                                    If link2 <> "" And InStr(link2, "]") = 0 And Microsoft.VisualBasic.Right(link2, 4) <> ".exe" And Microsoft.VisualBasic.Right(link2, 4) <> ".rar" And link2 <> "#" And link2 <> "/" And link2 <> "" And link2 <> "http:/" Then
                                        Dim it As New ListViewItem
                                        link2 = KeepCase(toget2(b), link2)
                                        If InStr(LCase(link2), "http://") Then


                                            Dim c2 As Boolean = listHeader.ContainsKey(link2)

                                            If c2 = False Then
                                                Dim x As New Dictionary(Of String, String)
                                                x.Add("status", "")
                                                x.Add("dep", CInt(uuu.Item("dep")) + 1)
                                                x.Add("websrc", "")
                                                listHeader.Add(link2, x)
                                                list.Add(link2)
                                                SetText(link2, CInt(uuu.Item("dep")) + 1, u)
                                            Else
                                                SetText2(link2, u)

                                            End If
                                        Else
                                            Dim newlink As String = GetTrueUrl(u, link2)
                                            Dim c2 As Boolean = listHeader.ContainsKey(newlink)

                                            If c2 = False Then
                                                Dim x As New Dictionary(Of String, String)
                                                x.Add("status", "")
                                                x.Add("dep", CInt(uuu.Item("dep")) + 1)
                                                x.Add("websrc", "")
                                                listHeader.Add(newlink, x)
                                                list.Add(newlink)
                                                SetText(newlink, CInt(uuu.Item("dep")) + 1, u)
                                            Else
                                                SetText2(newlink, u)

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next b
                    End If

                End If
                listW.Remove(u)

                Err.Clear()
            End If
        Next c
        Loop
    End Sub
    ''' <summary>
    ''' Finds href= in the lowercased source, or starts at position 1 if it is absent, then looks
    ''' for low from there and returns the original text at that spot. For src
    ''' HREF="/News/A.html"&gt;x and low /news/a.html the match is at 7 and /News/A.html comes back.
    ''' A link whose backslashes were replaced is not found, so the lowercase form is returned.
    ''' </summary>
    Private Function KeepCase(ByVal src As String, ByVal low As String) As String
        Dim p As Integer = InStr(Math.Max(1, InStr(LCase(src), "href=")), LCase(src), low)
        If p > 0 Then Return Mid(src, p, Len(low))
        Return low
    End Function
    ''' <summary>
    ''' True only for a leaf node that already carries a selected image key.
    ''' </summary>
    Private Function checknodego(ByVal node As TreeNode) As Boolean
        If node.SelectedImageKey <> "" And node.Nodes.Count = 0 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Checks for an exact match among the $-separated parts; alltag a$b$c with tag b gives True,
    ''' and with tag bc gives False.
    ''' </summary>
    Private Function checktag(ByVal alltag As String, ByVal tag As String) As Boolean


        Dim allag As Object
        allag = Split(alltag, "$")
        For i As Integer = 0 To UBound(allag)
            If allag(i) = tag Then Return True

        Next i
        Return False
    End Function
    ''' <summary>
    ''' Walks the tree depth-first, checking each child's text as a URL, then recursing into that
    ''' child, so the recursion goes as deep as the tree.
    ''' </summary>
    Private Sub checknode(ByVal node As TreeNode)
        On Error Resume Next


        Dim r As String
        Dim t As String = node.Text
        ' One Links object serves every child at this level, and linkerr is read straight after
        ' each CheckBadLink call.
        Dim mo As New LinkBase.Links
        For i As Integer = 0 To node.Nodes.Count - 1
            t = node.Nodes(i).Text

            My.Application.DoEvents()

            ' The test reads the parent's ImageIndex, so it decides for all children at this level
            ' at once.
            If node.ImageIndex < 1 Then
                r = checkbad(t)


                ' An empty result from checkbad means a live fetch is needed; otherwise its result
                ' is used as the image key.
                If r = "" Then
                    mo.TryTime = 10
                    Dim cont As String = mo.CheckBadLink(t)

                    If mo.linkerr Then
                        ' The returned content is searched for either timeout marker: a match
                        ' gives why, any other failure gives no.
                        If InStr(cont.ToLower, "timeout") Or InStr(cont.ToLower, "超时") Then
                            node.Nodes(i).ImageKey = "why"
                            node.Nodes(i).SelectedImageKey = "why"

                        Else
                            node.Nodes(i).ImageKey = "no"
                            node.Nodes(i).SelectedImageKey = "no"

                        End If

                    Else
                        node.Nodes(i).ImageKey = "ok"
                        node.Nodes(i).SelectedImageKey = "ok"
                    End If

                Else
                    node.Nodes(i).ImageKey = r


                    node.Nodes(i).SelectedImageKey = r
                End If




            End If
            ' DoEvents before and after each child keeps the window responsive while fetches run
            ' on the UI thread.
            My.Application.DoEvents()


            checknode(node.Nodes(i))
        Next i


    End Sub
    ''' <summary>
    ''' With the form at 1000 by 700, TabControl1 becomes 990 by 680 and WebBrowser1 620 high.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        TabControl1.Width = Me.Width - 10
        TabControl1.Height = Me.Height - 20
        WebBrowser1.Height = Me.Height - 80
    End Sub

    ''' <summary>
    ''' With TabPage7 at 800 by 500, ListView8 becomes 535 by 380 and the four buttons sit at top
    ''' 410, just under the list.
    ''' </summary>
    Private Sub TabPage7_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage7.Resize
        ListView8.Width = TabPage7.Width - 265
        ListView8.Height = TabPage7.Height - 120
        Button26.Top = ListView8.Height + 30
        Button6.Top = ListView8.Height + 30
        Button7.Top = ListView8.Height + 30
        Button46.Top = ListView8.Height + 30

    End Sub

    ''' <summary>
    ''' Same layout as TabPage7: a 500-high page gives TreeView3 a height of 380 and puts its
    ''' buttons at top 410.
    ''' </summary>
    Private Sub TabPage8_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage8.Resize
        TreeView3.Width = TabPage8.Width - 265
        TreeView3.Height = TabPage8.Height - 120
        Button31.Top = TreeView3.Height + 30
        Button32.Top = TreeView3.Height + 30
        Button33.Top = TreeView3.Height + 30
        Button47.Top = TreeView3.Height + 30
    End Sub

    ''' <summary>
    ''' Leaves a wider 330-pixel margin; with TabPage9 800 wide, ListView5 becomes 470 wide.
    ''' </summary>
    Private Sub TabPage9_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ListView5.Width = TabPage9.Width - 330
        ListView5.Height = TabPage9.Height - 120
        Button34.Top = ListView5.Height + 30
        Button35.Top = ListView5.Height + 30
        Button36.Top = ListView5.Height + 30
        Button45.Top = ListView5.Height + 30
    End Sub

    ''' <summary>
    ''' GroupBox32 and TabControl19 share the same height, 76 less than the tab page, so the two
    ''' stay aligned.
    ''' </summary>
    Private Sub TabPage22_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage22.Resize
        GroupBox32.Height = TabPage22.Height - 76
        TabControl19.Height = TabPage22.Height - 76
        TabControl19.Width = TabPage22.Width - 250
    End Sub

    ''' <summary>
    ''' Buttons127 and 128 follow the box's bottom edge; the rest follow the list. With GroupBox32
    ''' at 400 high, ListView14 is 250, Button60 sits at 275 and Label48 at 312.
    ''' </summary>
    Private Sub GroupBox32_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Button127.Top = GroupBox32.Height - 60
        Button128.Top = GroupBox32.Height - 60
        ListView14.Height = GroupBox32.Height - 150
        Button60.Top = ListView14.Height + 25
        Button61.Top = ListView14.Height + 25
        Button62.Top = ListView14.Height + 25
        Button95.Top = ListView14.Height + 25
        Label48.Top = ListView14.Height + 62
        ComboBox21.Top = ListView14.Height + 58
        Button96.Top = ListView14.Height + 56
    End Sub

    ''' <summary>
    ''' Both lists track the page width; only ListView18 tracks its height, with 600 giving 113.
    ''' </summary>
    Private Sub TabPage29_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ListView19.Width = TabPage29.Width - 12
        ListView18.Width = TabPage29.Width - 12
        ListView18.Height = TabPage29.Height - 487


    End Sub
End Class
End Namespace
