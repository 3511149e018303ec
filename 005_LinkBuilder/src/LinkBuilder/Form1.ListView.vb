' Runs a batch check of URLs on several worker threads and writes the results into list views on
' the form. The workers BackgroundProcessCheck3 to BackgroundProcessCheck10 share the URL list and
' the listCheck status map, and each URL is claimed exactly once through ClaimCheck. Each worker
' then gathers figures from its own CSeo, PR and Links objects and passes them to SetCheck1 and
' SetAlexa, which append them to the matching ListView8 row. Because results are appended as
' subitems, the order of these calls fixes the ListView8 column layout. Every writer re-invokes
' itself on the UI thread when called from a worker, so workers may call them directly.
Option Strict Off

Imports System.Threading
Imports System.Management
Imports System.Web
Imports System.Data.OleDb
Imports LinkBase

Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one row per URL: text, a second column, then status columns filled by SetText1.
    ''' SetText2 and SetPR1 locate rows by their trimmed text.
    ''' </summary>
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    ''' <summary>
    ''' When checked, SetAlexa and SetCheck1 compare only the part of each ListView8 row text before
    ''' the first "(" with the URL.
    ''' </summary>
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Thread fields that BackgroundProcessCheck7 to BackgroundProcessCheck10 abort when a full
    ''' pass over list claims nothing.
    ''' </summary>
    Dim t7 As Thread
    Dim t8 As Thread
    Dim t9 As Thread
    Dim t10 As Thread

#Region "批量检测"
    ' A worker takes url only while its status in map is empty: the check and the "do" mark are made under the
    ' map's lock, so no two workers take the same URL.
    Private Function ClaimCheck(ByVal map As Dictionary(Of String, String), ByVal url As String) As Boolean
        ' The test and the "do" mark must happen under one lock on the same dictionary instance,
        ' or two workers could both see an empty status and process the same URL.
        SyncLock map
            ' VB string comparison treats Nothing as equal to "", so a Nothing value is claimable
            ' too. A URL with no key in map makes the indexer throw KeyNotFoundException, so every
            ' URL must be in the map before workers scan it.
            If map(url) <> "" Then Return False
            ' "do" marks the URL as in progress; the worker overwrites it with "ok" once all its
            ' columns are written.
            map(url) = "do"
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' Worker loop: it scans list, processes each URL it claims, and repeats until a whole pass
    ''' claims nothing. Finished URLs keep "ok" and in-progress ones "do", so later passes skip them
    ''' and only newly listed or reset URLs are picked up.
    ''' </summary>
    Private Sub BackgroundProcessCheck3()
        ' Any failing call is skipped and execution goes on with the next statement. A failed
        ' lookup therefore leaves its variable as Nothing, yet the columns are still appended and
        ' the URL is still marked "ok".
        On Error Resume Next
        ' These lookup objects belong to this worker alone and are reused for every URL it claims.
        Dim links As New Links
        Dim local As New CSeo
        Dim localcheckpr As New PR
        ' Counts URLs claimed in the current pass; zero after a pass is the stop condition.
        Dim c As Integer
        While True
            ' The abort request is checked only once per pass, so a running pass finishes its
            ' current URLs first.
            If AbortRequested() Then Exit Sub
            ' list.Count is re-read at the start of each pass, so URLs appended while a pass runs
            ' are seen on the next one.
            For i As Integer = 0 To list.Count - 1
                Dim url As String = list(i)

                If ClaimCheck(listCheck, url) Then
                    Dim baidupage As String
                    Dim bdInclude As String
                    Dim googleinclude As String
                    Dim pagerank As String
                    Dim alexa As String

                    ' These three values become the first three appended columns of the row
                    ' (GetPageRank result, GetBaidu result, GetBaiduSnap result), in that order.
                    baidupage = local.GetBaidu(url, "site")
                    pagerank = localcheckpr.GetPageRank(url, -1)
                    bdInclude = local.GetBaiduSnap(url)
                    ' A "-1" result is shown as "-".
                    If bdInclude = "-1" Then
                        bdInclude = "-"
                    End If
                    ' Must run before SetAlexa and the second SetCheck1, because each call appends
                    ' columns and column order follows call order.
                    SetCheck1(url, pagerank, baidupage, bdInclude)


                    alexa = local.GetAlexa(url)
                    ' Any answer containing this marker text ("no related data") is shown as "0".
                    If InStr(alexa, "无相关数据") <> 0 Then
                        alexa = "0"
                    End If

                    googleinclude = local.GetGoogle(url, "site")
                    ' Appends the GetGoogle result and then the Alexa value as the fourth and
                    ' fifth columns.
                    SetAlexa(url, googleinclude, alexa)


                    ' The Links object is reused, so Url and TryTime are set again before each
                    ' CheckLinkDetail so every URL is checked with the same settings.
                    links.Url = chkurl
                    links.TryTime = 10
                    links.CheckLinkDetail(url)
                    ' Appends the last three columns: "linkurl(linktxt)", "linkpos/linknum" (for
                    ' example 3 and 12 give "3/12"), and "发现" (found) or "未发现" (not found) for
                    ' linknofollow. With linkurl and linktxt both empty the first value is "()",
                    ' which SetCheck1 turns into a red "no link to this site" row.
                    SetCheck1(url, links.linkurl & "(" & links.linktxt & ")", links.linkpos & "/" & links.linknum, CStr(IIf(links.linknofollow, "发现", "未发现")))
                    ' Written only after all columns are appended; this write is made outside the
                    ' lock.
                    listCheck(url) = "ok"
                    c = c + 1
                End If
            Next
            ' A pass that claimed nothing means every listed URL is taken, so the worker aborts
            ' the thread held in t3 and returns. Otherwise the count is reset and list is scanned
            ' again.
            If c = 0 Then
                t3.Abort()
                Return
            Else
                c = 0
            End If
        End While
    End Sub
    ''' <summary>
    ''' Same steps as BackgroundProcessCheck3, except that an empty pass aborts the thread held in
    ''' t4.
    ''' </summary>
    Private Sub BackgroundProcessCheck4()
        On Error Resume Next
        Dim links As New Links
        Dim local As New CSeo
        Dim localcheckpr As New PR
        Dim c As Integer
        While True
            If AbortRequested() Then Exit Sub
            For i As Integer = 0 To list.Count - 1
                Dim url As String = list(i)

                If ClaimCheck(listCheck, url) Then
                    Dim baidupage As String
                    Dim bdInclude As String
                    Dim googleinclude As String
                    Dim pagerank As String
                    Dim alexa As String

                    baidupage = local.GetBaidu(url, "site")
                    pagerank = localcheckpr.GetPageRank(url, -1)
                    bdInclude = local.GetBaiduSnap(url)
                    If bdInclude = "-1" Then
                        bdInclude = "-"
                    End If
                    SetCheck1(url, pagerank, baidupage, bdInclude)


                    alexa = local.GetAlexa(url)
                    If InStr(alexa, "无相关数据") <> 0 Then
                        alexa = "0"
                    End If

                    googleinclude = local.GetGoogle(url, "site")
                    SetAlexa(url, googleinclude, alexa)


                    links.Url = chkurl
                    links.TryTime = 10
                    links.CheckLinkDetail(url)
                    SetCheck1(url, links.linkurl & "(" & links.linktxt & ")", links.linkpos & "/" & links.linknum, CStr(IIf(links.linknofollow, "发现", "未发现")))
                    listCheck(url) = "ok"
                    c = c + 1
                End If
            Next
            If c = 0 Then
                t4.Abort()
                Return
            Else
                c = 0
            End If
        End While
    End Sub
    ''' <summary>
    ''' Same steps as BackgroundProcessCheck3, except that an empty pass aborts the thread held in
    ''' t5.
    ''' </summary>
    Private Sub BackgroundProcessCheck5()
        On Error Resume Next
        Dim links As New Links
        Dim local As New CSeo
        Dim localcheckpr As New PR
        Dim c As Integer
        While True
            If AbortRequested() Then Exit Sub
            For i As Integer = 0 To list.Count - 1
                Dim url As String = list(i)

                If ClaimCheck(listCheck, url) Then
                    Dim baidupage As String
                    Dim bdInclude As String
                    Dim googleinclude As String
                    Dim pagerank As String
                    Dim alexa As String

                    baidupage = local.GetBaidu(url, "site")
                    pagerank = localcheckpr.GetPageRank(url, -1)
                    bdInclude = local.GetBaiduSnap(url)
                    If bdInclude = "-1" Then
                        bdInclude = "-"
                    End If
                    SetCheck1(url, pagerank, baidupage, bdInclude)


                    alexa = local.GetAlexa(url)
                    If InStr(alexa, "无相关数据") <> 0 Then
                        alexa = "0"
                    End If

                    googleinclude = local.GetGoogle(url, "site")
                    SetAlexa(url, googleinclude, alexa)


                    links.Url = chkurl
                    links.TryTime = 10
                    links.CheckLinkDetail(url)
                    SetCheck1(url, links.linkurl & "(" & links.linktxt & ")", links.linkpos & "/" & links.linknum, CStr(IIf(links.linknofollow, "发现", "未发现")))
                    listCheck(url) = "ok"
                    c = c + 1
                End If
            Next
            If c = 0 Then
                t5.Abort()
                Return
            Else
                c = 0
            End If
        End While
    End Sub
    ''' <summary>
    ''' Same steps as BackgroundProcessCheck3, except that an empty pass aborts the thread held in
    ''' t6.
    ''' </summary>
    Private Sub BackgroundProcessCheck6()
        On Error Resume Next
        Dim links As New Links
        Dim local As New CSeo
        Dim localcheckpr As New PR
        Dim c As Integer
        While True
            If AbortRequested() Then Exit Sub
            For i As Integer = 0 To list.Count - 1
                Dim url As String = list(i)

                If ClaimCheck(listCheck, url) Then
                    Dim baidupage As String
                    Dim bdInclude As String
                    Dim googleinclude As String
                    Dim pagerank As String
                    Dim alexa As String

                    baidupage = local.GetBaidu(url, "site")
                    pagerank = localcheckpr.GetPageRank(url, -1)
                    bdInclude = local.GetBaiduSnap(url)
                    If bdInclude = "-1" Then
                        bdInclude = "-"
                    End If
                    SetCheck1(url, pagerank, baidupage, bdInclude)


                    alexa = local.GetAlexa(url)
                    If InStr(alexa, "无相关数据") <> 0 Then
                        alexa = "0"
                    End If

                    googleinclude = local.GetGoogle(url, "site")
                    SetAlexa(url, googleinclude, alexa)


                    links.Url = chkurl
                    links.TryTime = 10
                    links.CheckLinkDetail(url)
                    SetCheck1(url, links.linkurl & "(" & links.linktxt & ")", links.linkpos & "/" & links.linknum, CStr(IIf(links.linknofollow, "发现", "未发现")))
                    listCheck(url) = "ok"
                    c = c + 1
                End If
            Next
            If c = 0 Then
                t6.Abort()
                Return
            Else
                c = 0
            End If
        End While
    End Sub
    ''' <summary>
    ''' Same steps as BackgroundProcessCheck3, except that an empty pass aborts the thread held in
    ''' t7.
    ''' </summary>
    Private Sub BackgroundProcessCheck7()
        On Error Resume Next
        Dim links As New Links
        Dim local As New CSeo
        Dim localcheckpr As New PR
        Dim c As Integer
        While True
            If AbortRequested() Then Exit Sub
            For i As Integer = 0 To list.Count - 1
                Dim url As String = list(i)

                If ClaimCheck(listCheck, url) Then
                    Dim baidupage As String
                    Dim bdInclude As String
                    Dim googleinclude As String
                    Dim pagerank As String
                    Dim alexa As String

                    baidupage = local.GetBaidu(url, "site")
                    pagerank = localcheckpr.GetPageRank(url, -1)
                    bdInclude = local.GetBaiduSnap(url)
                    If bdInclude = "-1" Then
                        bdInclude = "-"
                    End If
                    SetCheck1(url, pagerank, baidupage, bdInclude)


                    alexa = local.GetAlexa(url)
                    If InStr(alexa, "无相关数据") <> 0 Then
                        alexa = "0"
                    End If

                    googleinclude = local.GetGoogle(url, "site")
                    SetAlexa(url, googleinclude, alexa)


                    links.Url = chkurl
                    links.TryTime = 10
                    links.CheckLinkDetail(url)
                    SetCheck1(url, links.linkurl & "(" & links.linktxt & ")", links.linkpos & "/" & links.linknum, CStr(IIf(links.linknofollow, "发现", "未发现")))
                    listCheck(url) = "ok"
                    c = c + 1
                End If
            Next
            If c = 0 Then
                t7.Abort()
                Return
            Else
                c = 0
            End If
        End While
    End Sub
    ''' <summary>
    ''' Same steps as BackgroundProcessCheck3, except that an empty pass aborts the thread held in
    ''' t8.
    ''' </summary>
    Private Sub BackgroundProcessCheck8()
        On Error Resume Next
        Dim links As New Links
        Dim local As New CSeo
        Dim localcheckpr As New PR
        Dim c As Integer
        While True
            If AbortRequested() Then Exit Sub
            For i As Integer = 0 To list.Count - 1
                Dim url As String = list(i)

                If ClaimCheck(listCheck, url) Then
                    Dim baidupage As String
                    Dim bdInclude As String
                    Dim googleinclude As String
                    Dim pagerank As String
                    Dim alexa As String

                    baidupage = local.GetBaidu(url, "site")
                    pagerank = localcheckpr.GetPageRank(url, -1)
                    bdInclude = local.GetBaiduSnap(url)
                    If bdInclude = "-1" Then
                        bdInclude = "-"
                    End If
                    SetCheck1(url, pagerank, baidupage, bdInclude)


                    alexa = local.GetAlexa(url)
                    If InStr(alexa, "无相关数据") <> 0 Then
                        alexa = "0"
                    End If

                    googleinclude = local.GetGoogle(url, "site")
                    SetAlexa(url, googleinclude, alexa)


                    links.Url = chkurl
                    links.TryTime = 10
                    links.CheckLinkDetail(url)
                    SetCheck1(url, links.linkurl & "(" & links.linktxt & ")", links.linkpos & "/" & links.linknum, CStr(IIf(links.linknofollow, "发现", "未发现")))
                    listCheck(url) = "ok"
                    c = c + 1
                End If
            Next
            If c = 0 Then
                t8.Abort()
                Return
            Else
                c = 0
            End If
        End While
    End Sub
    ''' <summary>
    ''' Same steps as BackgroundProcessCheck3, except that an empty pass aborts the thread held in
    ''' t9.
    ''' </summary>
    Private Sub BackgroundProcessCheck9()
        On Error Resume Next
        Dim links As New Links
        Dim local As New CSeo
        Dim localcheckpr As New PR
        Dim c As Integer
        While True
            If AbortRequested() Then Exit Sub
            For i As Integer = 0 To list.Count - 1
                Dim url As String = list(i)

                If ClaimCheck(listCheck, url) Then
                    Dim baidupage As String
                    Dim bdInclude As String
                    Dim googleinclude As String
                    Dim pagerank As String
                    Dim alexa As String

                    baidupage = local.GetBaidu(url, "site")
                    pagerank = localcheckpr.GetPageRank(url, -1)
                    bdInclude = local.GetBaiduSnap(url)
                    If bdInclude = "-1" Then
                        bdInclude = "-"
                    End If
                    SetCheck1(url, pagerank, baidupage, bdInclude)


                    alexa = local.GetAlexa(url)
                    If InStr(alexa, "无相关数据") <> 0 Then
                        alexa = "0"
                    End If

                    googleinclude = local.GetGoogle(url, "site")
                    SetAlexa(url, googleinclude, alexa)


                    links.Url = chkurl
                    links.TryTime = 10
                    links.CheckLinkDetail(url)
                    SetCheck1(url, links.linkurl & "(" & links.linktxt & ")", links.linkpos & "/" & links.linknum, CStr(IIf(links.linknofollow, "发现", "未发现")))
                    listCheck(url) = "ok"
                    c = c + 1
                End If
            Next
            If c = 0 Then
                t9.Abort()
                Return
            Else
                c = 0
            End If
        End While
    End Sub
    ''' <summary>
    ''' Same steps as BackgroundProcessCheck3, except that an empty pass aborts the thread held in
    ''' t10.
    ''' </summary>
    Private Sub BackgroundProcessCheck10()
        On Error Resume Next
        Dim links As New Links
        Dim local As New CSeo
        Dim localcheckpr As New PR
        Dim c As Integer
        While True
            If AbortRequested() Then Exit Sub
            For i As Integer = 0 To list.Count - 1
                Dim url As String = list(i)

                If ClaimCheck(listCheck, url) Then
                    Dim baidupage As String
                    Dim bdInclude As String
                    Dim googleinclude As String
                    Dim pagerank As String
                    Dim alexa As String

                    baidupage = local.GetBaidu(url, "site")
                    pagerank = localcheckpr.GetPageRank(url, -1)
                    bdInclude = local.GetBaiduSnap(url)
                    If bdInclude = "-1" Then
                        bdInclude = "-"
                    End If
                    SetCheck1(url, pagerank, baidupage, bdInclude)


                    alexa = local.GetAlexa(url)
                    If InStr(alexa, "无相关数据") <> 0 Then
                        alexa = "0"
                    End If

                    googleinclude = local.GetGoogle(url, "site")
                    SetAlexa(url, googleinclude, alexa)


                    links.Url = chkurl
                    links.TryTime = 10
                    links.CheckLinkDetail(url)
                    SetCheck1(url, links.linkurl & "(" & links.linktxt & ")", links.linkpos & "/" & links.linknum, CStr(IIf(links.linknofollow, "发现", "未发现")))
                    listCheck(url) = "ok"
                    c = c + 1

                End If
            Next
            If c = 0 Then
                t10.Abort()
                Return
            Else
                c = 0
            End If
        End While
    End Sub

    ''' <summary>
    ''' Replaces the "-1" placeholder in column 2 of every ListView17 row whose trimmed text equals
    ''' the trimmed v0. Rows whose column 2 holds anything else are left alone.
    ''' </summary>
    Private Sub SetPR(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        ' From a worker thread the call is re-sent to the UI thread via Invoke. Invoke blocks the
        ' worker until the update finishes, so controls are only touched on the UI thread.
        If Me.InvokeRequired Then
            Dim m As New SetTextDelegate(AddressOf SetPR)
            Me.Invoke(m, New Object(1) {v0, v1})
        Else
            For i As Integer = 0 To ListView17.Items.Count - 1
                If ListView17.Items(i).Text.Trim = v0.Trim Then
                    If ListView17.Items(i).SubItems(2).Text = "-1" Then
                        ' RemoveAt followed by Add puts v1 at the end of the subitems. It lands
                        ' back in column 2 only when column 2 was the last subitem.
                        ListView17.Items(i).SubItems.RemoveAt(2)
                        ListView17.Items(i).SubItems.Add(v1)
                    End If
                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' Fills column 5 of ListView5 rows matching v0 and records the value in listPr, but only while
    ''' that column still holds the "-" placeholder.
    ''' </summary>
    Private Sub SetPR1(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim m As New SetTextDelegate(AddressOf SetPR1)
            Me.Invoke(m, New Object(1) {v0, v1})
        Else
            For i As Integer = 0 To ListView5.Items.Count - 1
                If ListView5.Items(i).Text.Trim = v0.Trim Then
                    ' With exactly six subitems, index 5 is the last one, so removing it and
                    ' appending v1 keeps the value in column 5.
                    If ListView5.Items(i).SubItems.Count = 6 Then
                        If ListView5.Items(i).SubItems(5).Text = "-" Then
                            ListView5.Items(i).SubItems.RemoveAt(5)
                            ListView5.Items(i).SubItems.Add(v1)

                            ' listPr is updated only when a row was actually changed, so it holds
                            ' values that were shown.
                            listPr.Item(v0) = v1
                        End If
                    End If

                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' Appends two columns (v1, then v2) to the first ListView8 row that matches the URL v0. If no
    ''' row matches, nothing changes.
    ''' </summary>
    Private Sub SetAlexa(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim m As New SetTextDelegate1(AddressOf SetAlexa)
            Me.Invoke(m, New Object(2) {v0, v1, v2})
        Else
            Dim var As String
            For i As Integer = 0 To ListView8.Items.Count - 1
                ' For example, with the box checked the text "site.com(home)" becomes "site.com"
                ' before comparing; text without "(" is used whole.
                If CheckBox7.Checked Then
                    var = ListView8.Items(i).Text.ToString.Trim.Split("("c)(0)
                Else
                    var = ListView8.Items(i).Text.ToString.Trim
                End If
                ' v0 itself is not trimmed, so it must match the row text exactly. Only the first
                ' matching row is updated.
                If var = v0 Then
                    ListView8.Items(i).SubItems.Add(v1)
                    ListView8.Items(i).SubItems.Add(v2)
                    Exit For
                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' Appends three columns to the first ListView8 row matching the URL v0, and marks rows with no
    ''' found link. Workers call it twice per URL, so a row ends with six columns from SetCheck1
    ''' plus two from SetAlexa.
    ''' </summary>
    Private Sub SetCheck1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim m As New SetTextDelegate2(AddressOf SetCheck1)
            Me.Invoke(m, New Object(3) {v0, v1, v2, v3})
        Else
            Dim var As String
            For i As Integer = 0 To ListView8.Items.Count - 1
                If CheckBox7.Checked Then
                    var = ListView8.Items(i).Text.ToString.Trim.Split("("c)(0)
                Else
                    var = ListView8.Items(i).Text.ToString.Trim
                End If
                If var = v0 Then

                    ' "()" comes from an empty linkurl and linktxt. The row turns red and gets the
                    ' text "no link to this site found" instead of the empty pair.
                    If v1 = "()" Then
                        ListView8.Items(i).ForeColor = Color.Red
                        ListView8.Items(i).SubItems.Add("未发现本站链接")
                    Else
                        ListView8.Items(i).SubItems.Add(v1)
                    End If
                    ListView8.Items(i).SubItems.Add(v2)
                    ListView8.Items(i).SubItems.Add(v3)
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds a new ListView5 row with text v0, column v1 and v2 stored in Tag, then refreshes the
    ''' total in the status text.
    ''' </summary>
    Private Sub SetText(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim m As New SetTextDelegate1(AddressOf SetText)
            Me.Invoke(m, New Object(2) {v0, v1, v2})
        Else
            Dim lvi As New ListViewItem
            lvi.Text = v0
            lvi.SubItems.Add(v1)
            lvi.Tag = v2
            ListView5.Items.Add(lvi)
            ' Keeps the part before "/" and replaces the total. For example, "4/10" with 11 rows
            ' now listed becomes "4/11".
            Me.status3.Text = Me.status3.Text.Split("/"c)(0) & "/" & ListView5.Items.Count
            Me.statuspg.Maximum = ListView5.Items.Count
            ' Pumps pending window messages so the list repaints while rows are added.
            My.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Adds a ListView5 row and scrolls it into view. The total shown is list.Count, not the number
    ''' of rows.
    ''' </summary>
    Private Sub SetText11(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim m As New SetTextDelegate(AddressOf SetText11)
            Me.Invoke(m, New Object(1) {v0, v1})
        Else
            Dim lvi As ListViewItem = ListView5.Items.Add(v0)
            lvi.SubItems.Add(v1)
            ListView5.TopItem = lvi
            Me.statuspg.Maximum = list.Count
            Me.status3.Text = Me.statuspg.Value & "/" & Me.statuspg.Maximum
        End If
    End Sub
    ''' <summary>
    ''' Records the check result for URL v0 in columns 2 to 4 of its ListView5 row and advances the
    ''' progress bar by one.
    ''' </summary>
    Private Sub SetText1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim m As New SetTextDelegate1(AddressOf SetText1)
            Me.Invoke(m, New Object(2) {v0, v1, v2})
        Else
            ' Searching from the bottom finds the most recently added row with this text first.
            For i As Integer = ListView5.Items.Count - 1 To 0 Step -1
                If ListView5.Items(i).Text.Trim = v0.Trim Then
                    Dim lvi As ListViewItem = ListView5.Items(i)

                    If v1 = "ok" Then
                        ' The count guards fill only missing columns, so a repeated call for the
                        ' same row adds nothing. "ok" gives "正常链接" (normal link), "1" and v2.
                        If lvi.SubItems.Count < 3 Then lvi.SubItems.Add("正常链接")
                        If lvi.SubItems.Count < 4 Then lvi.SubItems.Add("1")

                        If lvi.SubItems.Count < 5 Then lvi.SubItems.Add(v2)
                    ElseIf v1 = "bad" Then
                        If lvi.SubItems.Count < 3 Then
                            lvi.SubItems.Add("死链接(" & v2 & ")")
                            lvi.ForeColor = Color.Red
                        End If

                        If lvi.SubItems.Count < 4 Then lvi.SubItems.Add("1")
                        If lvi.SubItems.Count < 5 Then lvi.SubItems.Add(CStr(0))
                        ' ListView12 gets a new entry on every non-"ok" call, even when the row's
                        ' columns were already filled.
                        ListView12.Items.Add(v0)

                    Else
                        If lvi.SubItems.Count < 3 Then
                            lvi.SubItems.Add("死链接(" & v2 & ")")
                            lvi.ForeColor = Color.Red
                        End If

                        If lvi.SubItems.Count < 4 Then lvi.SubItems.Add("1")
                        If lvi.SubItems.Count < 5 Then lvi.SubItems.Add(CStr(0))
                        ListView12.Items.Add(v0)
                    End If

                    My.Application.DoEvents()
                    Exit For
                End If
            Next
            ' Advanced once per call even if no row matched. If it would pass Maximum, ProgressBar
            ' throws and the error is skipped, leaving the bar unchanged.
            statuspg.Value = statuspg.Value + 1
            Me.status3.Text = Me.statuspg.Value & "/" & Me.statuspg.Maximum
        End If
    End Sub
    ''' <summary>
    ''' Increments the count in column 3 of the ListView5 row for v0 when checktag rejects v1
    ''' against the row's Tag, and records v1 in that Tag.
    ''' </summary>
    Private Sub SetText2(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim m As New SetTextDelegate(AddressOf SetText2)
            Me.Invoke(m, New Object(1) {v0, v1})
        Else
            Dim urlold As String

            Dim sumold As String
            For i As Integer = ListView5.Items.Count - 1 To 0 Step -1
                If ListView5.Items(i).Text.Trim = v0.Trim Then
                    Dim lvi As ListViewItem = ListView5.Items(i)
                    ' Only rows with exactly five columns (as SetText1 leaves them) are changed;
                    ' the last two are removed and re-added so column 4 keeps its value.
                    If lvi.SubItems.Count = 5 Then
                        urlold = lvi.SubItems(3).Text
                        sumold = lvi.SubItems(4).Text
                        lvi.SubItems.RemoveAt(lvi.SubItems.Count - 1)

                        lvi.SubItems.RemoveAt(lvi.SubItems.Count - 1)
                        ' For example, with Tag "a", v1 "b", column 3 "1" and checktag returning
                        ' False, Tag becomes "a$b" and column 3 becomes "2". CInt fails on
                        ' non-numeric text.
                        If Not checktag(CStr(lvi.Tag), v1) Then
                            lvi.Tag = lvi.Tag & "$" & v1
                            lvi.SubItems.Add(CStr(CInt(urlold) + 1))
                        Else
                            lvi.SubItems.Add(urlold)
                        End If
                        lvi.SubItems.Add(sumold)

                    End If
                    ' The search stops at the first matching row even when it does not have five
                    ' columns.
                    My.Application.DoEvents()
                    Exit For
                End If
            Next
        End If
    End Sub

#End Region

End Class
End Namespace
