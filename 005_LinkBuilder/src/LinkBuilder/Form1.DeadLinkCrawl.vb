' Crawls web pages to find dead links, using worker loops that share a queue: list holds URLs in
' discovery order, and listHeader maps each URL to a dictionary with "status", "dep" and "websrc"
' entries. Each worker fetches a page whose status is empty, records ok, bad or timeout, and
' queues the page's anchor targets one depth level deeper. Workers add new URLs only through
' QueueUrl. Workers 2 and 3 claim a URL through ClaimKey and release it afterwards, while worker 1
' claims by changing the status under a lock. A recursive TreeView check marks nodes with image
' keys, and the resize handlers lay out the form's controls from the current sizes.
Option Strict Off
Imports System.Threading
Imports LinkBase
Imports System.Management
Imports System.Data.OleDb
Imports System.Math

Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guards listW, the set of URLs a worker holds, so that the check for a claim and the claim
    ''' itself happen as one step.
    ''' </summary>
    Private ReadOnly listWLock As New Object
    ''' <summary>
    ''' Guards list and listHeader together, so a URL is never appended to list without its header
    ''' also being in listHeader.
    ''' </summary>
    Private ReadOnly listLock As New Object

    ' A worker takes key only when no other worker holds it (listW is the claim set).
    Private Function ClaimKey(ByVal key As String) As Boolean
        ' Two workers calling this for the same key cannot both get True, because the ContainsKey
        ' test and the Add happen under the same lock. The value stored is unused. The claim lasts
        ' until the key is removed from listW under listWLock, as the worker loops do after
        ' processing.
        SyncLock listWLock
            If listW.ContainsKey(key) Then Return False
            listW.Add(key, "")
            Return True
        End SyncLock
    End Function

    ' Queues url with its header, unless another worker queued it first.
    Private Sub QueueUrl(ByVal url As String, ByVal header As Dictionary(Of String, String))
        ' The header is added before the URL is appended, so any index read from list has a
        ' matching listHeader entry. A duplicate URL is ignored and keeps its first header. For
        ' example, if a depth 1 page and a depth 2 page both link to the same URL, whichever is
        ' queued first sets that URL's depth.
        SyncLock listLock
            If Not listHeader.ContainsKey(url) Then
                listHeader.Add(url, header)
                list.Add(url)
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Worker loop that runs until its thread is stopped. It fetches each queued URL with an empty status, records the
    ''' result, and queues the links it finds. On Error Resume Next continues at the next statement
    ''' after any failure.
    ''' </summary>
    Private Sub BackgroundProcess1()
        On Error Resume Next
        Dim i As Integer
        While 1
            If AbortRequested() Then Exit Sub
            ' VB evaluates list.Count - 1 once, when the For starts. URLs queued during this pass
            ' are reached on the next pass of the While loop, which repeats until AbortRequested
            ' returns True.
            For i = 0 To list.Count - 1
                If AbortRequested() Then Exit Sub
                Dim key As String
                Dim keyvalue As Dictionary(Of String, String)
                key = list.Item(i)
                ' The same dictionary object is shared with listHeader, so status changes made
                ' through keyvalue are seen by every worker.
                keyvalue = listHeader.Item(key)
                ' Marking the entry "wait" before the slow fetch makes later passes skip it,
                ' because only an empty status is processed. This holds even while this page
                ' is still being fetched; the test and the mark are one step under a lock, so
                ' of several workers only one takes the entry.
                Dim take As Boolean = False
                SyncLock keyvalue
                    take = keyvalue("status") = ""
                    If take Then keyvalue("status") = "wait"
                End SyncLock
                If take Then

                    ' Runs before the fetch and receives the URL and its depth while the page is
                    ' still marked "wait".
                    SetText11(key, keyvalue("dep"))

                    Dim lk As New Links
                    ' This loop allows 20 tries, while checknode uses 10. BackgroundProcess2 and 3
                    ' do not set TryTime.
                    lk.TryTime = 20
                    lk.CheckBadLink(key)
                    Dim LinkerHeader = lk.linkheader
                    ' This stores back the same reference that was read from listHeader, so it
                    ' changes nothing about the entry's contents.
                    listHeader.Item(key) = keyvalue
                    ' Only the first header recorded for a URL is kept.
                    If Not listLink.ContainsKey(key) Then
                        listLink.Add(key, LinkerHeader)
                    End If
                    ' Each element after the first starts just after an "<a " in the source. A
                    ' page with 5 anchors gives 6 parts, so UBound is 5, and that count is passed
                    ' to SetText1 on success.
                    Dim websrcArr As Object = Split(lk.websrc, "<a ")
                    If lk.linkerr = False Then
                        keyvalue("status") = "ok"
                        SetText1(key, "ok", UBound(websrcArr))
                    Else
                        ' InStr returns a position, which is 0 when the text is not found. Or-ing
                        ' the two non-negative positions is non-zero when either text occurs, so a
                        ' failure counts as a timeout if the response mentions either word. Any
                        ' other failure counts as bad.
                        If InStr(lk.websrc.ToLower, "timeout") Or InStr(lk.websrc, "超时") Then
                            keyvalue("status") = "timeout"
                            SetText1(key, "timeout", lk.websrc)
                        Else
                            keyvalue("status") = "bad"
                            SetText1(key, "bad", lk.websrc)
                        End If

                    End If

                    Dim boolLimitDep As Boolean
                    ' Links are expanded only below the limit. With NumericUpDown4 at 3, a page at
                    ' dep 2 queues its links at dep 3, and a page at dep 3 is checked but not
                    ' expanded.
                    If CInt(keyvalue("dep")) < NumericUpDown4.Value Then
                        boolLimitDep = True
                    Else
                        boolLimitDep = False
                    End If

                    Dim boolLimitUrl As Boolean
                    '限制域名


                    If CBool(checkurl(chkurl, key)) Then
                        boolLimitUrl = False
                    Else
                        boolLimitUrl = True
                    End If


                    Dim strmemp As String

                    Dim strmemp_A_href As String

                    Dim strarrHref As String()
                    Dim strHref As String

                    Dim strTrueUrl As String = ""

                    ' Both conditions must hold before the anchors are parsed. Otherwise the
                    ' page's status is recorded and nothing more is queued from it.
                    If boolLimitDep And boolLimitUrl Then


                        ' The loop starts at 1 because element 0 is the text before the first
                        ' anchor. If there are no anchors, UBound is 0 and the body does not run.
                        For h = 1 To UBound(websrcArr)
                            ' The fragment is lowercased before parsing, so every URL queued from
                            ' it is lowercase and the filters below match lowercase text only.
                            strmemp = BaseFun.GetMemo(LCase(websrcArr(h)), "href=", "</a>")
                            If Not strmemp = "" Then
                                ' Keeps what comes before the first ">", then the first
                                ' space-separated token. For a strmemp of "/news/a.html#top"
                                ' class="x">news, strHref becomes the quoted "/news/a.html#top".
                                strmemp_A_href = Split(strmemp, ">")(0)
                                strarrHref = Split(strmemp_A_href, " ")
                                strHref = strarrHref(0)
                                ' Scripts, bookmark calls, mail links and tencent: links are
                                ' dropped. The first test looks at the href token, and the others
                                ' look at the whole anchor text.
                                If InStr(strHref, "javascript") Or InStr(strmemp, "addfavorite") Or InStr(strmemp, "mailto") Or InStr(strmemp, "mailto") Or InStr(strmemp, "tencent:") Then
                                    '过滤javascript函数
                                Else
                                    ' Removes single and double quotes, so the example above
                                    ' becomes /news/a.html#top.
                                    strTrueUrl = Replace(Replace(strHref, "'", ""), """", "")

                                    strTrueUrl = Replace(strTrueUrl, "\", "/")
                                    ' Drops the fragment: /news/a.html#top becomes /news/a.html,
                                    ' and "#top" alone becomes empty and is rejected below.
                                    If InStr(strTrueUrl, "#") Then
                                        strTrueUrl = Split(strTrueUrl, "#")(0)
                                    End If
                                    If Strings.Right(strTrueUrl, 1) = "/" Then
                                        strTrueUrl = Strings.Left(strTrueUrl, Len(strTrueUrl) - 1)
                                    End If
                                    ' Rejects empty results, text containing "]", .exe and .rar
                                    ' targets, and the leftovers "#", "/" and "http:/". Because
                                    ' And does not short-circuit, every test is evaluated.
                                    If Not strTrueUrl = "" And InStr(strTrueUrl, "]") = 0 And Not Strings.Right(strTrueUrl, 4) = ".exe" And Not Strings.Right(strTrueUrl, 4) = ".rar" And Not strTrueUrl = "#" And Not strTrueUrl = "/" And Not strTrueUrl = "" And Not strTrueUrl = "http:/" Then

                                        ' A match anywhere in the text counts as absolute.
                                        ' Anything else is treated as relative to the current
                                        ' page.
                                        If InStr(strTrueUrl, "http://") Then
                                            '检查地址是否已存在listHeader里
                                            Dim boolExistHeader As Boolean = listHeader.ContainsKey(strTrueUrl)
                                            If Not boolExistHeader Then
                                                Dim newheader As New Dictionary(Of String, String)
                                                newheader.Add("status", "")
                                                ' With Option Strict Off, the Integer depth is
                                                ' stored as its string form, and CInt reads it back
                                                ' on the next level.
                                                newheader.Add("dep", CInt(keyvalue("dep")) + 1)
                                                newheader.Add("websrc", "")
                                                ' The ContainsKey test above is only a first check.
                                                ' QueueUrl repeats it under listLock, so two workers
                                                ' finding the same link still queue it once.
                                                QueueUrl(strTrueUrl, newheader)
                                            Else
                                                ' A URL that is already known is reported together
                                                ' with the page that links to it, instead of being
                                                ' queued again.
                                                SetText2(strTrueUrl, key)
                                            End If
                                        Else

                                            '相对地址
                                            Dim newurl As String = GetTrueUrl(key, strTrueUrl)

                                            '检查地址是否已存在listHeader里
                                            Dim boolExistHeader As Boolean = listHeader.ContainsKey(newurl)
                                            If Not boolExistHeader Then
                                                Dim newheader As New Dictionary(Of String, String)
                                                newheader.Add("status", "")
                                                newheader.Add("dep", CInt(keyvalue("dep")) + 1)
                                                newheader.Add("websrc", "")
                                                QueueUrl(newurl, newheader)
                                            Else
                                                SetText2(newurl, key)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        End While
    End Sub

    ''' <summary>
    ''' Worker that claims each URL through ClaimKey instead of a "wait" status. It stores the page
    ''' source in the header, reports newly queued links through SetText, and releases the claim
    ''' after every processed entry.
    ''' </summary>
    Private Sub BackgroundProcess2()

        On Error Resume Next
        Dim i As Integer

        Do
            If AbortRequested() Then Exit Sub
            ' As in BackgroundProcess1, the bound is fixed at the start of each pass, and the Do
            ' loop rescans from index 0 until AbortRequested returns True.
            For i = 0 To list.Count - 1
                Dim key As String
                key = list.Item(i)
                If ClaimKey(key) Then
                    Dim keyvalue As Dictionary(Of String, String)
                    keyvalue = listHeader.Item(key)
                    ' A URL that is already ok or bad is claimed, skipped and released, so only
                    ' pending entries are fetched.
                    If keyvalue("status") = "" Then

                        Dim lk As New Links
                        lk.CheckBadLink(key)
                        Dim LinkerHeader = lk.linkheader
                        ' The fetched source is kept in the shared header, unlike in
                        ' BackgroundProcess1.
                        keyvalue("websrc") = lk.websrc
                        listHeader.Item(key) = keyvalue
                        listLink.Add(key, LinkerHeader)
                        Dim websrcArr As Object = Split(lk.websrc, "<a ")
                        If lk.linkerr = False Then
                            keyvalue("status") = "ok"
                            SetText1(key, "ok", UBound(websrcArr))
                        Else
                            keyvalue("status") = "bad"
                            ' This worker does not separate timeouts from other failures. Any
                            ' failure is recorded as bad with a link count of 0.
                            SetText1(key, "bad", 0)
                        End If

                        Dim boolLimitDep As Boolean
                        If CInt(keyvalue("dep")) < NumericUpDown4.Value Then
                            boolLimitDep = True
                        Else
                            boolLimitDep = False
                        End If

                        Dim boolLimitUrl As Boolean
                        '限制域名


                        If CBool(checkurl(chkurl, key)) Then
                            boolLimitUrl = False
                        Else
                            boolLimitUrl = True
                        End If


                        Dim strmemp As String

                        Dim strmemp_A_href As String

                        Dim strarrHref As String()
                        Dim strHref As String

                        Dim strTrueUrl As String = ""

                        If boolLimitDep And boolLimitUrl Then


                            ' The same parsing, filtering and normalisation as BackgroundProcess1
                            ' apply here.
                            For h = 1 To UBound(websrcArr)
                                strmemp = BaseFun.GetMemo(LCase(websrcArr(h)), "href=", "</a>")
                                If Not strmemp = "" Then
                                    strmemp_A_href = Split(strmemp, ">")(0)
                                    strarrHref = Split(strmemp_A_href, " ")
                                    strHref = strarrHref(0)
                                    If InStr(strHref, "javascript") Or InStr(strmemp, "addfavorite") Or InStr(strmemp, "mailto") Or InStr(strmemp, "mailto") Or InStr(strmemp, "tencent:") Then
                                        '过滤javascript函数
                                    Else
                                        strTrueUrl = Replace(Replace(strHref, "'", ""), """", "")

                                        strTrueUrl = Replace(strTrueUrl, "\", "/")
                                        If InStr(strTrueUrl, "#") Then
                                            strTrueUrl = Split(strTrueUrl, "#")(0)
                                        End If
                                        If Strings.Right(strTrueUrl, 1) = "/" Then
                                            strTrueUrl = Strings.Left(strTrueUrl, Len(strTrueUrl) - 1)
                                        End If
                                        If Not strTrueUrl = "" And InStr(strTrueUrl, "]") = 0 And Not Strings.Right(strTrueUrl, 4) = ".exe" And Not Strings.Right(strTrueUrl, 4) = ".rar" And Not strTrueUrl = "#" And Not strTrueUrl = "/" And Not strTrueUrl = "" And Not strTrueUrl = "http:/" Then

                                            If InStr(strTrueUrl, "http://") Then
                                                '检查地址是否已存在listHeader里
                                                Dim boolExistHeader As Boolean = listHeader.ContainsKey(strTrueUrl)
                                                If Not boolExistHeader Then
                                                    Dim newheader As New Dictionary(Of String, String)
                                                    newheader.Add("status", "")
                                                    newheader.Add("dep", CInt(keyvalue("dep")) + 1)
                                                    newheader.Add("websrc", "")
                                                    QueueUrl(strTrueUrl, newheader)
                                                    ' Newly queued URLs are reported with their depth
                                                    ' and the page that links to them, which
                                                    ' BackgroundProcess1 does not do.
                                                    SetText(strTrueUrl, CInt(keyvalue("dep")) + 1, key)
                                                Else
                                                    SetText2(strTrueUrl, key)
                                                End If

                                            Else

                                                '相对地址
                                                Dim newurl As String = GetTrueUrl(key, strTrueUrl)

                                                '检查地址是否已存在listHeader里
                                                Dim boolExistHeader As Boolean = listHeader.ContainsKey(newurl)
                                                If Not boolExistHeader Then
                                                    Dim newheader As New Dictionary(Of String, String)
                                                    newheader.Add("status", "")
                                                    newheader.Add("dep", CInt(keyvalue("dep")) + 1)
                                                    newheader.Add("websrc", "")
                                                    QueueUrl(newurl, newheader)
                                                    SetText(newurl, CInt(keyvalue("dep")) + 1, key)
                                                Else
                                                    SetText2(newurl, key)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' The claim must be released even if a step above failed. On Error Resume Next
                    ' lets execution reach this point, so the URL does not stay claimed.
                    SyncLock listWLock
                        listW.Remove(key)
                    End SyncLock
                    ' Clears any error left over from this entry before the next URL is handled.
                    Err.Clear()
                End If

            Next
        Loop
    End Sub


    ''' <summary>
    ''' Follows the same steps as BackgroundProcess2: claim through ClaimKey, fetch only pending
    ''' entries, record ok or bad, queue links below the depth limit, then release the claim and
    ''' clear Err.
    ''' </summary>
    Private Sub BackgroundProcess3()

        On Error Resume Next
        Dim i As Integer

        Do
            If AbortRequested() Then Exit Sub
            For i = 0 To list.Count - 1
                Dim key As String
                key = list.Item(i)

                ' If another worker holds this key, it is skipped on this pass and seen again on
                ' the next pass of the Do loop.
                If ClaimKey(key) Then
                    Dim keyvalue As Dictionary(Of String, String)
                    keyvalue = listHeader.Item(key)
                    If keyvalue("status") = "" Then

                        Dim lk As New Links
                        lk.CheckBadLink(key)
                        Dim LinkerHeader = lk.linkheader

                        keyvalue("websrc") = lk.websrc

                        listHeader.Item(key) = keyvalue
                        listLink.Add(key, LinkerHeader)
                        Dim websrcArr As Object = Split(lk.websrc, "<a ")
                        If lk.linkerr = False Then
                            keyvalue("status") = "ok"
                            SetText1(key, "ok", UBound(websrcArr))
                        Else
                            keyvalue("status") = "bad"
                            SetText1(key, "bad", 0)
                        End If

                        Dim boolLimitDep As Boolean
                        If CInt(keyvalue("dep")) < NumericUpDown4.Value Then
                            boolLimitDep = True
                        Else
                            boolLimitDep = False
                        End If

                        Dim boolLimitUrl As Boolean
                        '限制域名


                        If CBool(checkurl(chkurl, key)) Then
                            boolLimitUrl = False
                        Else
                            boolLimitUrl = True
                        End If


                        Dim strmemp As String

                        Dim strmemp_A_href As String

                        Dim strarrHref As String()
                        Dim strHref As String

                        Dim strTrueUrl As String = ""

                        If boolLimitDep And boolLimitUrl Then


                            For h = 1 To UBound(websrcArr)
                                strmemp = BaseFun.GetMemo(LCase(websrcArr(h)), "href=", "</a>")
                                If Not strmemp = "" Then
                                    strmemp_A_href = Split(strmemp, ">")(0)
                                    strarrHref = Split(strmemp_A_href, " ")
                                    strHref = strarrHref(0)
                                    If InStr(strHref, "javascript") Or InStr(strmemp, "addfavorite") Or InStr(strmemp, "mailto") Or InStr(strmemp, "mailto") Or InStr(strmemp, "tencent:") Then
                                        '过滤javascript函数
                                    Else
                                        strTrueUrl = Replace(Replace(strHref, "'", ""), """", "")

                                        strTrueUrl = Replace(strTrueUrl, "\", "/")
                                        If InStr(strTrueUrl, "#") Then
                                            strTrueUrl = Split(strTrueUrl, "#")(0)
                                        End If
                                        If Strings.Right(strTrueUrl, 1) = "/" Then
                                            strTrueUrl = Strings.Left(strTrueUrl, Len(strTrueUrl) - 1)
                                        End If
                                        If Not strTrueUrl = "" And InStr(strTrueUrl, "]") = 0 And Not Strings.Right(strTrueUrl, 4) = ".exe" And Not Strings.Right(strTrueUrl, 4) = ".rar" And Not strTrueUrl = "#" And Not strTrueUrl = "/" And Not strTrueUrl = "" And Not strTrueUrl = "http:/" Then

                                            If InStr(strTrueUrl, "http://") Then
                                                '检查地址是否已存在listHeader里
                                                Dim boolExistHeader As Boolean = listHeader.ContainsKey(strTrueUrl)
                                                If Not boolExistHeader Then
                                                    Dim newheader As New Dictionary(Of String, String)
                                                    newheader.Add("status", "")
                                                    newheader.Add("dep", CInt(keyvalue("dep")) + 1)
                                                    newheader.Add("websrc", "")
                                                    QueueUrl(strTrueUrl, newheader)
                                                    SetText(strTrueUrl, CInt(keyvalue("dep")) + 1, key)
                                                Else
                                                    SetText2(strTrueUrl, key)
                                                End If

                                            Else

                                                '相对地址
                                                Dim newurl As String = GetTrueUrl(key, strTrueUrl)

                                                '检查地址是否已存在listHeader里
                                                Dim boolExistHeader As Boolean = listHeader.ContainsKey(newurl)
                                                If Not boolExistHeader Then
                                                    Dim newheader As New Dictionary(Of String, String)
                                                    newheader.Add("status", "")
                                                    newheader.Add("dep", CInt(keyvalue("dep")) + 1)
                                                    newheader.Add("websrc", "")
                                                    QueueUrl(newurl, newheader)
                                                    SetText(newurl, CInt(keyvalue("dep")) + 1, key)
                                                Else
                                                    SetText2(newurl, key)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' Releases the claim under the same lock that ClaimKey uses.
                    SyncLock listWLock
                        listW.Remove(key)
                    End SyncLock
                    Err.Clear()
                End If

            Next
        Loop
    End Sub

    ''' <summary>
    ''' True only for a leaf node that already has a selected image key. A node with children, or a
    ''' node with an empty key, returns False.
    ''' </summary>
    Private Function checknodego(ByVal node As TreeNode) As Boolean
        If node.SelectedImageKey <> "" And node.Nodes.Count = 0 Then
            Return (True)
        Else
            Return (False)
        End If
    End Function

    ''' <summary>
    ''' Exact match against the "$"-separated parts. For example, "a$b$c" with "b" gives True, but
    ''' "bc" gives False. An empty tag matches when alltag has an empty part, such as "a$$b".
    ''' </summary>
    Private Function checktag(ByVal alltag As String, ByVal tag As String) As Boolean
        Dim arr
        arr = Split(alltag, "$")
        Dim i As Integer
        For i = 0 To UBound(arr)
            If arr(i) = tag Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Walks the tree depth first, starting from node. Its children are checked only while
    ''' node.ImageIndex is below 1, but recursion continues into every child either way. A single
    ''' Links instance is reused for every fetch at this level.
    ''' </summary>
    Private Sub checknode(ByVal node As TreeNode)
        On Error Resume Next
        Dim result As String
        Dim url As String = node.Text
        Dim i As Integer
        Dim linker As Links
        linker = New Links
        For i = 0 To node.Nodes.Count - 1

            url = node.Nodes.Item(i).Text

            My.Application.DoEvents()
            If node.ImageIndex < 1 Then
                ' A non-empty result from checkbad is used directly as the image key, and no fetch
                ' is made.
                result = checkbad(url)
                If result = "" Then
                    linker.TryTime = 10
                    Dim websrc As String = linker.CheckBadLink(url)

                    If linker.linkerr = False Then
                        node.Nodes.Item(i).ImageKey = "ok"
                        node.Nodes.Item(i).SelectedImageKey = "ok"
                    Else
                        ' The image key follows the same rule as the worker loops: "why" for a
                        ' timeout message, "no" for any other failure, and "ok" otherwise.
                        If InStr(websrc.ToLower, "timeout") Or InStr(websrc.ToLower, "超时") Then
                            node.Nodes.Item(i).ImageKey = "why"
                            node.Nodes.Item(i).SelectedImageKey = "why"
                        Else
                            node.Nodes.Item(i).ImageKey = "no"
                            node.Nodes.Item(i).SelectedImageKey = "no"
                        End If

                    End If

                Else
                    node.Nodes.Item(i).ImageKey = result
                    node.Nodes.Item(i).SelectedImageKey = result
                End If
            End If
            ' DoEvents lets the form process messages between the slow fetches, since this runs on
            ' the calling thread.
            My.Application.DoEvents()
            checknode(node.Nodes.Item(i))
        Next

    End Sub

    ''' <summary>
    ''' The tab control fills the form, less 10 px in width and 20 px in height. With a form 800 px
    ''' wide, it is 790 px wide. GroupBox12 keeps its right edge 30 px inside the form's width. Any
    ''' error is skipped, and the remaining assignments still run.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        TabControl1.Width = Me.Width - 10
        TabControl1.Height = Me.Height - 20

        WebBrowser1.Height = Me.Height - 80
        GroupBox12.Left = Me.Width - GroupBox12.Width - 30

    End Sub

    ''' <summary>
    ''' The list view is resized first because the buttons are placed 30 px below its new height.
    ''' All four buttons then share one row.
    ''' </summary>
    Private Sub TabPage7_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage7.Resize
        On Error Resume Next
        ListView8.Width = TabPage7.Width - 265
        ListView8.Height = TabPage7.Height - 120
        Button26.Top = ListView8.Height + 30
        Button6.Top = ListView8.Height + 30
        Button7.Top = ListView8.Height + 30
        Button46.Top = ListView8.Height + 30
    End Sub

    ''' <summary>
    ''' Same pattern as TabPage7, with the buttons 50 px below ListView17's new height.
    ''' </summary>
    Private Sub TabPage8_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage8.Resize
        On Error Resume Next
        ListView17.Width = TabPage8.Width - 25
        ListView17.Height = TabPage8.Height - 140
        Button17.Top = ListView17.Height + 50
        Button66.Top = ListView17.Height + 50
        Button65.Top = ListView17.Height + 50
    End Sub

    ''' <summary>
    ''' ListView5 leaves 330 px at the right, and its four buttons sit 30 px below its new height.
    ''' </summary>
    Private Sub TabPage9_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage9.Resize
        On Error Resume Next
        ListView5.Width = TabPage9.Width - 330
        ListView5.Height = TabPage9.Height - 120
        Button34.Top = ListView5.Height + 30
        Button35.Top = ListView5.Height + 30
        Button36.Top = ListView5.Height + 30
        Button45.Top = ListView5.Height + 30
    End Sub

    ''' <summary>
    ''' Changing GroupBox32's height here raises GroupBox32_Resize, which then lays out that group's
    ''' contents.
    ''' </summary>
    Private Sub TabPage22_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage22.Resize
        On Error Resume Next

        GroupBox32.Height = TabPage22.Height - 76
        TabControl19.Height = TabPage22.Height - 76
        TabControl19.Width = TabPage22.Width - 250

    End Sub

    ''' <summary>
    ''' Buttons127 and 128 follow the group's height. The controls below them follow ListView14, so
    ''' ListView14 must be resized before those lines run.
    ''' </summary>
    Private Sub GroupBox32_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox32.Resize
        On Error Resume Next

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
    ''' Both list views follow the page width. Only ListView18's height changes, leaving 487 px for
    ''' the rest of the page.
    ''' </summary>
    Private Sub TabPage29_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage29.Resize
        On Error Resume Next
        ListView19.Width = TabPage29.Width - 12

        ListView18.Width = TabPage29.Width - 12

        ListView18.Height = TabPage29.Height - 487
    End Sub


End Class
End Namespace
