' Runs link checks from the form. A start/pause button fills the shared list and listCheck
' collections with URLs and starts up to ten worker threads (t1 to t10). Timer ticks poll those
' shared collections and, once every entry has a result, abort the workers, clear the state and
' restore the controls. Pausing and resuming use Thread.Suspend and Thread.Resume. The oldchkurl
' field decides whether a press restarts the run or resumes it. FillList fetches one page, records
' it in listHeader, list and listLink, and queues the anchors it finds as depth-1 entries.
Imports System.Threading
Imports LinkBase
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Web
Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button caption acts as the run state: with the caption "开始检测" a press either starts a
    ''' run or resumes a paused one, and with any other caption it pauses the workers.
    ''' </summary>
    Private Sub Button25_Click(sender As System.Object, e As System.EventArgs) Handles Button25.Click
        ' Every exception in this handler is ignored and the next statement runs, so calling
        ' IsAlive or Resume on a worker that was never created just falls through that case.
        On Error Resume Next
        If ComboBox1.Text.Trim = "" Then
            MsgBox("必须要输入检测的网址！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Button25.Text = "开始检测" Then


            status1.Text = "进行中..."
            ' The button stays disabled while the URL list is built and is enabled again once the
            ' workers are started or resumed.
            Button25.Enabled = False
            chkurl = ComboBox1.Text.Trim
            ' A different URL discards the previous run. Each live worker is resumed first if
            ' suspended, because Thread.Abort on a suspended thread raises ThreadStateException
            ' instead of stopping it.
            If chkurl <> oldchkurl Then
                For Each t As Thread In New Thread() {t1, t2, t3, t4, t5, t6, t7, t8, t9, t10}
                    If t IsNot Nothing AndAlso t.IsAlive Then
                        If (t.ThreadState And Threading.ThreadState.Suspended) <> 0 Then t.Resume()
                        t.Abort()
                    End If
                Next
                listCheck.Clear()
                list.Clear()
                ListView8.Items.Clear()
                Timer2.Enabled = False


            End If
            ' Remembering the raw URL means a later press with the same text skips the teardown
            ' above and can resume the existing run.
            oldchkurl = chkurl
            If LCase(chkurl).StartsWith("https://") Then
                chkurl = LCase(chkurl)
            Else
                chkurl = ("http://" + LCase(chkurl).Replace("http://", ""))
            End If

            ' An empty listCheck means there is nothing to resume: this is the first start, the
            ' URL changed, or Timer2 cleared a finished run. Otherwise the paused workers are
            ' resumed.
            If listCheck.Count = 0 Then
                Dim a As Integer
                If RadioButton3.Checked = True Then
                    ' CheckSiteLinks fills ListView8 with the URLs to check; the second mode
                    ' passes TextBox2 and TextBox3 joined by "#" where this mode passes an empty
                    ' string.
                    CheckSiteLinks(ListView8, chkurl, "", CheckBox1.Checked, CheckBox7.Checked)
                    For a = 0 To ListView8.Items.Count - 1
                        If CheckBox7.Checked = True Then
                            list.Add(ListView8.Items(a).Text.Trim.Split("("c)(0))
                            ' The empty value marks the URL as not yet checked; Timer2 counts only
                            ' entries whose value has become "ok".
                            listCheck.Add(ListView8.Items(a).Text.Trim.Split("("c)(0), "")
                        Else
                            list.Add(ListView8.Items(a).Text.Trim)
                            listCheck.Add(ListView8.Items(a).Text.Trim, "")
                        End If
                    Next
                ElseIf RadioButton4.Checked = True Then
                    CheckSiteLinks(ListView8, chkurl, TextBox2.Text + "#" + TextBox3.Text, CheckBox1.Checked, CheckBox7.Checked)
                    For a = 0 To ListView8.Items.Count - 1
                        If CheckBox7.Checked = True Then
                            list.Add(ListView8.Items(a).Text.Trim.Split("("c)(0))
                            listCheck.Add(ListView8.Items(a).Text.Trim.Split("("c)(0), "")
                        Else
                            list.Add(ListView8.Items(a).Text.Trim)
                            listCheck.Add(ListView8.Items(a).Text.Trim, "")
                        End If
                    Next
                Else
                    ' Manual mode takes one URL a line (ending in CR LF or LF) and skips blank lines.
                    Dim allline As String = TextBox4.Text
                    Dim bArr As String() = Split(allline.Replace(vbCrLf, vbLf), vbLf)
                    For a = 0 To UBound(bArr)
                        ' Lines are not trimmed, so a line holding only spaces, or a URL with
                        ' trailing spaces, is queued exactly as typed.
                        If bArr(a) <> "" Then
                            list.Add(bArr(a))
                            listCheck.Add(bArr(a), "")
                            ListView8.Items.Add(bArr(a))
                        End If
                    Next
                End If

                ' The caption switches to pause before the threads start, so the next press takes
                ' the suspend branch.
                Button25.Text = "暂停检测"
                Button25.Enabled = True
                ' The first NumericUpDown6 workers are started, for example a value of 3 starts
                ' t1, t2 and t3. Values above 10 match no case, so at most ten threads run.
                For n As Decimal = 1 To NumericUpDown6.Value
                    Select Case n
                        Case 1
                            t1 = New Thread(AddressOf BackgroundProcessCheck1)
                            t1.Start()
                        Case 2
                            t2 = New Thread(AddressOf BackgroundProcessCheck2)
                            t2.Start()
                        Case 3
                            t3 = New Thread(AddressOf BackgroundProcessCheck3)
                            t3.Start()
                        Case 4
                            t4 = New Thread(AddressOf BackgroundProcessCheck4)
                            t4.Start()
                        Case 5
                            t5 = New Thread(AddressOf BackgroundProcessCheck5)
                            t5.Start()
                        Case 6
                            t6 = New Thread(AddressOf BackgroundProcessCheck6)
                            t6.Start()
                        Case 7
                            t7 = New Thread(AddressOf BackgroundProcessCheck7)
                            t7.Start()
                        Case 8
                            t8 = New Thread(AddressOf BackgroundProcessCheck8)
                            t8.Start()
                        Case 9
                            t9 = New Thread(AddressOf BackgroundProcessCheck9)
                            t9.Start()
                        Case 10
                            t10 = New Thread(AddressOf BackgroundProcessCheck10)
                            t10.Start()
                    End Select
                Next

                Button18.Enabled = True
            Else
                ' Resume path: each of the first NumericUpDown6 workers that is still alive
                ' continues from where Suspend stopped it.
                For a As Decimal = 1 To NumericUpDown6.Value
                    Select Case a
                        Case 1
                            If t1.IsAlive Then t1.Resume()
                        Case 2
                            If t2.IsAlive Then t2.Resume()
                        Case 3
                            If t3.IsAlive Then t3.Resume()
                        Case 4
                            If t4.IsAlive Then t4.Resume()
                        Case 5
                            If t5.IsAlive Then t5.Resume()
                        Case 6
                            If t6.IsAlive Then t6.Resume()
                        Case 7
                            If t7.IsAlive Then t7.Resume()
                        Case 8
                            If t8.IsAlive Then t8.Resume()
                        Case 9
                            If t9.IsAlive Then t9.Resume()
                        Case 10
                            If t10.IsAlive Then t10.Resume()
                    End Select
                Next
                Button25.Text = "暂停检测"
                Button25.Enabled = True
            End If

            ' Timer2 is enabled on both the start and resume paths; its tick ends the run when
            ' every listCheck entry is "ok".
            Timer2.Enabled = True
        Else
            status1.Text = "已暂停"
            ' Only live workers are suspended. The caption goes back to the start text while list,
            ' listCheck and oldchkurl are kept, so the next press resumes.
            For a As Decimal = 1 To NumericUpDown6.Value
                Select Case a
                    Case 1
                        If t1.IsAlive Then t1.Suspend()
                    Case 2
                        If t2.IsAlive Then t2.Suspend()
                    Case 3
                        If t3.IsAlive Then t3.Suspend()
                    Case 4
                        If t4.IsAlive Then t4.Suspend()
                    Case 5
                        If t5.IsAlive Then t5.Suspend()
                    Case 6
                        If t6.IsAlive Then t6.Suspend()
                    Case 7
                        If t7.IsAlive Then t7.Suspend()
                    Case 8
                        If t8.IsAlive Then t8.Suspend()
                    Case 9
                        If t9.IsAlive Then t9.Suspend()
                    Case 10
                        If t10.IsAlive Then t10.Suspend()
                End Select
            Next
            Button25.Text = "开始检测"
        End If



    End Sub
    ''' <summary>
    ''' Stops the run that Timer3 watches. Workers are aborted only when NumericUpDown4 is above
    ''' zero. The collections and controls are reset in every case, and a completion message is
    ''' shown.
    ''' </summary>
    Private Sub Button30_Click(sender As System.Object, e As System.EventArgs) Handles Button30.Click
        On Error Resume Next
        If NumericUpDown4.Value > 0 Then
            For a As Decimal = 1 To NumericUpDown1.Value
                Select Case a
                    Case 1
                        If t1.IsAlive Then
                            ' Paused state is read from the status1 caption rather than the thread
                            ' state; a suspended worker must be resumed before Abort can end it.
                            If status1.Text = "已暂停" Then
                                t1.Resume()
                            End If
                            t1.Abort()
                        End If
                    Case 2
                        If t2.IsAlive Then
                            If status1.Text = "已暂停" Then

                                t2.Resume()

                            End If
                            t2.Abort()
                        End If
                    Case 3
                        If t3.IsAlive Then
                            If status1.Text = "已暂停" Then
                                t3.Resume()

                            End If
                            t3.Abort()
                        End If
                    Case 4
                        If t4.IsAlive Then
                            If status1.Text = "已暂停" Then
                                t4.Resume()

                            End If
                            t4.Abort()
                        End If
                    Case 5
                        If t5.IsAlive Then
                            If status1.Text = "已暂停" Then
                                t5.Resume()

                            End If
                            t5.Abort()
                        End If
                    Case 6
                        If t6.IsAlive Then
                            If status1.Text = "已暂停" Then
                                t6.Resume()
                            End If
                            t6.Abort()
                        End If
                    Case 7
                        If t7.IsAlive Then
                            If status1.Text = "已暂停" Then
                                t7.Resume()
                            End If
                            t7.Abort()
                        End If
                    Case 8
                        If t8.IsAlive Then
                            If status1.Text = "已暂停" Then
                                t8.Resume()
                            End If
                            t8.Abort()
                        End If
                    Case 9
                        If t9.IsAlive Then
                            If status1.Text = "已暂停" Then
                                t9.Resume()
                            End If
                            t9.Abort()
                        End If
                    Case 10
                        If t10.IsAlive Then
                            If status1.Text = "已暂停" Then
                                t10.Resume()
                            End If
                            t10.Abort()
                        End If
                End Select
            Next
        End If
        ' This cleanup runs whether or not any worker was aborted, and it matches what Timer3 does
        ' when its run finishes.
        list.Clear()
        listW.Clear()
        listPr.Clear()
        ' A blank oldchkurl makes the next start treat any URL as new.
        oldchkurl = ""
        Timer3.Enabled = False
        Button16.Enabled = True
        Button16.Text = "开始检测"
        status1.Text = "就绪"
        Button30.Enabled = False
        GroupBox11.Enabled = True
        MsgBox("检测完毕！", MsgBoxStyle.Information, "提示")
    End Sub
    ''' <summary>
    ''' Fetches the start page once through Links.CheckBadLink. It writes the page's status and
    ''' anchor count to row 0 of ListView5. When NumericUpDown5 is not zero, each usable href is
    ''' queued once in listHeader and list with status "" and depth "1". The d argument is not read.
    ''' </summary>
    Private Sub FillList(ByVal chkurl As String, ByVal d As Integer)
        On Error Resume Next
        Dim LinkCheck As New Links
        LinkCheck.TryTime = 10

        Dim mwebsrc As String = LinkCheck.CheckBadLink(chkurl)
        Dim mheadersrc As Dictionary(Of String, String) = LinkCheck.linkheader
        ' Success is read from LinkCheck.linkerr after the call; the page source is the return
        ' value and the headers come from linkheader.
        If Not LinkCheck.linkerr Then
            ListView5.Items(0).SubItems.Add("有效链接")
            ListView5.Items(0).SubItems.Add("0")
            ListView5.Items(0).ForeColor = Color.Blue
            Dim tmpd As New Dictionary(Of String, String)
            tmpd.Add("status", "ok")
            tmpd.Add("dep", "0")
            tmpd.Add("websrc", mwebsrc)
            ' The start page enters listHeader with status "ok" and depth "0", so the duplicate
            ' checks below never queue it again under the same key.
            listHeader.Add(chkurl, tmpd)
            list.Add(chkurl)
            listLink.Add(chkurl, mheadersrc)
            ' Splitting on "<a " gives one more piece than there are anchors, so UBound is the
            ' anchor count: "x<a 1<a 2" yields 3 pieces and a count of 2. The split is
            ' case-sensitive, so "<A " tags are not counted.
            Dim chkresult As Object = Split(mwebsrc, "<a ")
            ListView5.Items(0).SubItems.Add(UBound(chkresult))
            ' A depth of zero records only the page itself and its anchor count.
            If NumericUpDown5.Value = 0 Then
                Exit Sub
            End If
            For a As Integer = 1 To UBound(chkresult)
                My.Application.DoEvents()
                ' Each piece after the first is lowercased, and GetMemo takes from it the text
                ' between "href=" and "</a>"; an empty result skips the anchor.
                Dim smemo As String = GetMemo(LCase(chkresult(a)), "href=", "</a>")
                If smemo <> "" Then
                    ' The href value ends at the first ">" and then at the first space, so
                    ' "/n/1.html" class="x">Title becomes "/n/1.html" with its quotes still on.
                    Dim link As String = Split(smemo, ">")(0)
                    Dim link1 As String = Split(link, " ")(0)
                    ' InStr returns a position, and any nonzero position makes the Or true.
                    ' javascript is tested on the href alone; the other markers are tested on the
                    ' whole anchor text.
                    If InStr(link1, "javascript") Or InStr(smemo, "addfavorite") Or InStr(smemo, "mailto") Or InStr(smemo, "mailto") Or InStr(smemo, "tencent:") Then
                        Continue For
                    End If

                    ' Quotes are removed, backslashes become slashes, the fragment is dropped, and
                    ' then one trailing slash is removed: '/a\b/#top' becomes /a/b/#top, then
                    ' /a/b/, then /a/b.
                    Dim linkok As String = Replace(Replace(link1, "'", ""), """", "")
                    linkok = Replace(linkok, "\", "/")
                    If InStr(linkok, "#") Then

                        linkok = Split(linkok, "#")(0)
                    End If
                    If Strings.Right(linkok, 1) = "/" Then

                        linkok = Strings.Left(linkok, Len(linkok) - 1)
                    End If
                    If linkok <> "" And InStr(linkok, "]") = 0 And Strings.Right(linkok, 4) <> ".exe" And Strings.Right(linkok, 4) <> ".rar" And linkok <> "#" And linkok <> "/" And linkok <> "" And linkok <> "http://" Then

                        If InStr(linkok, "http://") Then
                            ' listHeader keys are the duplicate check: the first sighting of a URL
                            ' is added to both listHeader and list, and later sightings are
                            ' ignored.
                            Dim b = listHeader.ContainsKey(linkok)
                            If Not b Then
                                Dim tmpd2 As New Dictionary(Of String, String)
                                tmpd2.Add("status", "")
                                tmpd2.Add("dep", "1")
                                tmpd2.Add("websrc", "")
                                listHeader.Add(linkok, tmpd2)
                                list.Add(linkok)
                            End If
                        Else
                            Dim layerlink As String = GetTrueUrl(chkurl, linkok)
                            Dim b = listHeader.ContainsKey(layerlink)
                            If Not b Then
                                Dim tmpd2 As New Dictionary(Of String, String)
                                tmpd2.Add("status", "")
                                tmpd2.Add("dep", "1")
                                tmpd2.Add("websrc", "")
                                listHeader.Add(layerlink, tmpd2)
                                list.Add(layerlink)
                            End If
                        End If


                    End If
                End If

            Next
        Else
            ' On failure the row turns red with the dead-link label, and no links are queued.
            ListView5.Items(0).ForeColor = Color.Red
            ListView5.Items(0).SubItems.Add("死链接")
        End If
    End Sub

    ''' <summary>
    ''' Polls the run started by Button28 by counting the list entries whose listPr and listCheck
    ''' values are non-empty. CheckBox4 and CheckBox5 decide which counts must reach the list size
    ''' before the run ends.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Dim i As Integer = 0
        Dim tmppr, tmpcheck As Integer
        For i = 0 To list.Count - 1
            Dim key As String = list(i)
            If listPr(key) <> "" Then tmppr = tmppr + 1
            If listCheck(key) <> "" Then tmpcheck = tmpcheck + 1
        Next
        ' The list.Count > 0 test below stops an empty list from ending the run at once, since 0
        ' would equal both counts.
        If CheckBox4.Checked And CheckBox5.Checked Then
            If tmppr = list.Count And tmpcheck = list.Count And list.Count > 0 Then
                ' Both tPr and tCheck are aborted only in this branch; the single-check branches
                ' abort just the thread for their own count.
                tPr.Abort()
                tCheck.Abort()
                list.Clear()
                listPr.Clear()
                listCheck.Clear()
                Timer1.Enabled = False
                Button28.Text = "开始检测"
                GroupBox9.Enabled = True
                oldchkurl = ""
                status1.Text = "就绪"
                MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
            End If
        ElseIf CheckBox4.Checked And Not CheckBox5.Checked Then
            If tmppr = list.Count And list.Count > 0 Then
                tPr.Abort()
                list.Clear()
                listPr.Clear()
                listCheck.Clear()
                Timer1.Enabled = False
                Button28.Text = "开始检测"
                GroupBox9.Enabled = True
                oldchkurl = ""
                status1.Text = "就绪"
                MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
            End If
        ElseIf Not CheckBox4.Checked And CheckBox5.Checked Then
            If tmpcheck = list.Count And list.Count > 0 Then
                tCheck.Abort()
                list.Clear()
                listCheck.Clear()
                Timer1.Enabled = False
                Button28.Text = "开始检测"
                GroupBox9.Enabled = True
                oldchkurl = ""
                status1.Text = "就绪"
                MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
            End If
        Else
            ' When neither check is chosen, the end of the run depends only on the checklinkok
            ' flag.
            If checklinkok Then
                ' This branch clears the collections and resets the controls without aborting any
                ' thread.
                list.Clear()
                listPr.Clear()
                listCheck.Clear()
                Timer1.Enabled = False
                Button28.Text = "开始检测"
                GroupBox9.Enabled = True
                oldchkurl = ""
                status1.Text = "就绪"
                MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
            End If


        End If
    End Sub
    ''' <summary>
    ''' Ends the run started by Button25 once every URL in list has the listCheck value "ok". With
    ''' an empty list the count is 0 = 0, so the run ends on the first tick.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        On Error Resume Next
        Dim i As Integer = 0
        Dim tmppr As Integer
        For i = 0 To list.Count - 1
            Dim key As String = list(i)
            ' Any value other than "ok", including the empty value set at queueing time, leaves
            ' the entry counted as pending.
            If listCheck(key) = "ok" Then tmppr = tmppr + 1

        Next
        If tmppr = list.Count Then


            For a As Decimal = 1 To NumericUpDown6.Value
                Select Case a
                    Case 1
                        ' Workers that were never created throw here, and On Error Resume Next
                        ' moves on to the next case.
                        t1.Abort()
                    Case 2
                        t2.Abort()
                    Case 3
                        t3.Abort()
                    Case 4
                        t4.Abort()
                    Case 5
                        t5.Abort()
                    Case 6
                        t6.Abort()
                    Case 7
                        t7.Abort()
                    Case 8
                        t8.Abort()
                    Case 9
                        t9.Abort()
                    Case 10
                        t10.Abort()
                End Select
            Next
            ' Clearing listCheck makes the next start rebuild the URL list even for the same URL,
            ' because the start path tests listCheck.Count = 0. oldchkurl is left as it was.
            list.Clear()
            listCheck.Clear()
            Timer2.Enabled = False
            Button25.Text = "开始检测"
            Button25.Enabled = True
            ' The pause and resume state is discarded, so Button18 is disabled again and the
            ' settings group is re-enabled.
            Button18.Enabled = False
            GroupBox24.Enabled = True
            status1.Text = "就绪"
            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")

        End If
    End Sub
    ''' <summary>
    ''' Treats status3 as "done/total" and finishes when both halves match, so "12/12" ends the run
    ''' and "5/12" does not. The same teardown as Button30 follows, applied to the first
    ''' NumericUpDown1 workers.
    ''' </summary>
    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick
        On Error Resume Next
        Dim i As Integer = 0
        ' An empty status3 means no progress has been reported yet, so the tick does nothing.
        If Not status3.Text = "" Then
            If status3.Text.Split("/"c)(0) = status3.Text.Split("/"c)(1) Then
                ' Unlike Button30, this loop does not resume suspended workers before aborting
                ' them.
                For a As Decimal = 1 To NumericUpDown1.Value

                    Select Case a
                        Case 1
                            If t1.IsAlive Then t1.Abort()
                        Case 2
                            If t2.IsAlive Then t2.Abort()
                        Case 3
                            If t3.IsAlive Then t3.Abort()
                        Case 4
                            If t4.IsAlive Then t4.Abort()
                        Case 5
                            If t5.IsAlive Then t5.Abort()
                        Case 6
                            If t6.IsAlive Then t6.Abort()
                        Case 7
                            If t7.IsAlive Then t7.Abort()
                        Case 8
                            If t8.IsAlive Then t8.Abort()
                        Case 9
                            If t9.IsAlive Then t9.Abort()
                        Case 10
                            If t10.IsAlive Then t10.Abort()
                    End Select
                Next
                ' listW and listPr are cleared along with list, and the blank oldchkurl makes the
                ' next start of this run begin fresh.
                list.Clear()
                listW.Clear()
                listPr.Clear()
                Timer3.Enabled = False
                Button30.Enabled = False
                Button16.Enabled = True
                Button16.Text = "开始检测"
                oldchkurl = ""
                status1.Text = "就绪"
                GroupBox11.Enabled = True
                MsgBox("检测完毕！", MsgBoxStyle.Information, "提示")
            End If
        End If
    End Sub
End Class
End Namespace
