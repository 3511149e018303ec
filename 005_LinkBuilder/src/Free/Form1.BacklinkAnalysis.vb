Imports System.Threading

Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Worker slots 1 to 10 for Button25_Click. Slot b gets a thread running
    ''' BackgroundProcessCheck1. Only the first NumericUpDown6.Value slots are created, resumed or
    ''' suspended.
    ''' </summary>
    Dim t1 As Thread
    Dim t2 As Thread
    Dim t3 As Thread
    Dim t4 As Thread
    Dim t5 As Thread
    Dim t6 As Thread
    Dim t7 As Thread
    Dim t8 As Thread
    Dim t9 As Thread
    Dim t10 As Thread

    '连接检测
    Dim checklinkgo As Boolean
    ''' <summary>
    ''' checkwl sets this to True once it finds no further results page, or once its recursive call
    ''' for the next page returns.
    ''' </summary>
    Dim checklinkok As Boolean
    ''' <summary>
    ''' chkurl is the target of the current run. oldchkurl is the target last started; a start with
    ''' a different URL resets all collected data. Stopping clears oldchkurl, so the next start
    ''' always resets.
    ''' </summary>
    Dim chkurl As String
    Dim oldchkurl As String
    ''' <summary>
    ''' Results page to continue paging from. An empty value makes checkwl build the first search
    ''' page for the domain.
    ''' </summary>
    Dim lastchecklinkurl As String

    ''' <summary>
    ''' Background thread running BackgroundProcessPR. It is created only when CheckBox4 is checked;
    ''' a non-Nothing value is treated as paused and resumed instead of recreated.
    ''' </summary>
    Dim tPr As Thread

    Friend WithEvents TreeView3 As System.Windows.Forms.TreeView
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' When checked, ListView8 rows are keyed by the text before the first "(", both when filling
    ''' list/listCheck and when SetCheck1 matches a reply.
    ''' </summary>
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Sets how many worker slots Button25_Click uses. Values above 10 start no extra threads,
    ''' because the Select Case only has cases 1 to 10.
    ''' </summary>
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ListView12 As System.Windows.Forms.ListView

    ''' <summary>
    ''' Writes a worker's result into ListView8. From a background thread it marshals itself to the
    ''' UI thread via Invoke, passing the four strings as an array that matches SetTextDelegate2. On
    ''' the UI thread it appends three columns to the first row whose key equals v0. If no row
    ''' matches, nothing changes. On Error Resume Next swallows any exception and continues with the
    ''' next statement.
    ''' </summary>
    Private Sub SetCheck1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate2(AddressOf SetCheck1)
            Me.Invoke(d, New String() {v0, v1, v2, v3})
        Else

            Dim statrow As Integer = 0
            ' statrow is always 0, so the scan always starts at the top row. A second report for
            ' the same key appends three more columns to the same row.
            For i As Integer = statrow To ListView8.Items.Count - 1
                Dim mymc As String
                If CheckBox7.Checked Then
                    ' Example: with CheckBox7 checked, a row reading "example.com(3)" gives the
                    ' key "example.com".
                    mymc = ListView8.Items(i).Text.ToString.Trim.Split("(")(0)
                Else
                    mymc = ListView8.Items(i).Text.ToString.Trim
                End If
                If mymc = v0 Then
                    ' A value of exactly "()" means no link was found. The row turns red and gets
                    ' the not-found text instead of v1.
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
    ''' Appends a new ListView5 row with text v0, one column v1, and v2 kept in Tag for SetText2 to
    ''' extend later. The progress maximum grows with the row count.
    ''' </summary>
    Private Sub SetText(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate1(AddressOf SetText)
            Me.Invoke(d, New String() {v0, v1, v2})
        Else
            Dim myitem As New System.Windows.Forms.ListViewItem
            myitem.Text = v0
            myitem.SubItems.Add(v1)
            myitem.Tag = v2
            ListView5.Items.Add(myitem)
            ' Keeps the part before "/" and replaces the total. Example: "4/9" with 10 rows
            ' becomes "4/10".
            status3.Text = status3.Text.Split("/")(0) & "/" & ListView5.Items.Count
            statuspg.Maximum = ListView5.Items.Count
            My.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Appends a ListView5 row and scrolls it to the top. The progress maximum is taken from
    ''' list.Count rather than from the row count.
    ''' </summary>
    Private Sub SetText11(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf SetText11)
            Me.Invoke(d, New String() {v0, v1})
        Else
            Dim myitem As System.Windows.Forms.ListViewItem = ListView5.Items.Add(v0)
            myitem.SubItems.Add(v1)
            ListView5.TopItem = myitem

            statuspg.Maximum = list.Count
            status3.Text = statuspg.Value & "/" & statuspg.Maximum
        End If
    End Sub

    ''' <summary>
    ''' Completes the ListView5 row for URL v0, searching from the bottom so the newest duplicate
    ''' wins. SubItems(0) is the row text, so a row made by SetText has Count 2. Each "&lt; n" guard
    ''' adds a column only if it is missing, so a repeated report never widens a row beyond five
    ''' entries. v1 = "ok" stores the normal-link text, a count of 1 and v2. Any other v1 stores a
    ''' red dead-link text with v2 in parentheses, 1 and 0, and copies v0 into ListView12.
    ''' </summary>
    Private Sub SetText1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate1(AddressOf SetText1)
            Me.Invoke(d, New String() {v0, v1, v2})
        Else
            For i As Integer = ListView5.Items.Count - 1 To 0 Step -1
                If ListView5.Items(i).Text.Trim = v0.Trim Then
                    Dim nr As ListViewItem = ListView5.Items(i)
                    If v1 = "ok" Then
                        If nr.SubItems.Count < 3 Then
                            nr.SubItems.Add("正常链接")
                        End If
                        If nr.SubItems.Count < 4 Then
                            nr.SubItems.Add("1")
                        End If
                        If nr.SubItems.Count < 5 Then
                            nr.SubItems.Add(v2)
                        End If
                    Else

                        If v1 = "bad" Then

                            If nr.SubItems.Count < 3 Then
                                nr.SubItems.Add("死链接(" & v2 & ")")
                                nr.ForeColor = Color.Red
                            End If
                            If nr.SubItems.Count < 4 Then
                                nr.SubItems.Add("1")
                            End If


                            If nr.SubItems.Count < 5 Then
                                nr.SubItems.Add(0)
                            End If
                            ListView12.Items.Add(v0)
                        Else
                            If nr.SubItems.Count < 3 Then
                                nr.SubItems.Add("死链接(" & v2 & ")")
                                nr.ForeColor = Color.Red
                            End If

                            If nr.SubItems.Count < 4 Then
                                nr.SubItems.Add("1")
                            End If


                            If nr.SubItems.Count < 5 Then
                                nr.SubItems.Add(0)
                            End If

                            ListView12.Items.Add(v0)

                        End If
                    End If
                    ' Only the first matching row from the bottom is updated.
                    My.Application.DoEvents()
                    Exit For
                End If

            Next
            ' The progress advances once per call, even when no row matched v0.
            statuspg.Value = statuspg.Value + 1
            status3.Text = statuspg.Value & "/" & statuspg.Maximum

        End If
    End Sub

    ''' <summary>
    ''' Adds a new distinct source v1 to a finished ListView5 row. It acts only on a row with
    ''' exactly five entries, meaning one SetText1 has completed it. The last two columns are popped
    ''' so the count can be rewritten, then pushed back in the same order. Example: Tag "a", count
    ''' "1", new v1 "b" for which checktag returns False gives Tag "a$b" and count 2. When checktag
    ''' returns True, the count and Tag stay unchanged. Rows with fewer than five entries are left
    ''' as they are.
    ''' </summary>
    Private Sub SetText2(ByVal v0 As String, ByVal v1 As String)
        On Error Resume Next
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate(AddressOf SetText2)
            Me.Invoke(d, New String() {v0, v1})
        Else
            For i As Integer = ListView5.Items.Count - 1 To 0 Step -1
                If ListView5.Items(i).Text.Trim = v0.Trim Then
                    Dim nr As ListViewItem = ListView5.Items(i)
                    If nr.SubItems.Count = 5 Then
                        Dim intcount As String = nr.SubItems(3).Text
                        Dim intend As String = nr.SubItems(4).Text

                        nr.SubItems.RemoveAt(nr.SubItems.Count - 1)
                        nr.SubItems.RemoveAt(nr.SubItems.Count - 1)
                        If Not checktag(nr.Tag, v1) Then
                            nr.Tag = nr.Tag & "$" & v1
                            nr.SubItems.Add(CInt(intcount) + 1)
                        Else
                            nr.SubItems.Add(intcount)
                        End If
                        nr.SubItems.Add(intend)

                    End If
                    My.Application.DoEvents()
                    Exit For
                End If

            Next

        End If
    End Sub


    ''' <summary>
    ''' Start/stop toggle for backlink collection, chosen by Button28's caption. Starting runs
    ''' checkwl synchronously on the UI thread; its DoEvents calls let a stop click be handled while
    ''' it pages.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        On Error Resume Next
        If ComboBox2.Text.Trim = "" Then
            MsgBox("必须要输入检测的网址！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If Button28.Text = "开始检测" Then
            status1.Text = "进行中..."
            chkurl = ComboBox2.Text.Trim
            ' When the target changes, the tree is emptied and paging restarts from the first
            ' page. Dropping tPr/tCheck makes the code below create fresh threads. The shared
            ' collections are cleared only if a previous target existed.
            If chkurl <> oldchkurl Then '防止重复采集同一个URL，原来的数据将被删除
                If oldchkurl <> "" Then
                    list.Clear()
                    listCheck.Clear()
                    listPr.Clear()
                    Dim trex As Boolean = True
                End If
                TreeView3.Nodes.Clear()
                Timer1.Enabled = False

                lastchecklinkurl = ""
                If CheckBox4.Checked Then
                    tPr = Nothing
                End If
                If CheckBox5.Checked Then
                    tCheck = Nothing
                End If
            End If
            oldchkurl = chkurl


            ' An existing thread is assumed to be paused from an earlier run and is resumed rather
            ' than recreated.
            If CheckBox4.Checked Then
                If tPr Is Nothing Then
                    tPr = New Thread(AddressOf BackgroundProcessPR)
                    tPr.Start()
                Else
                    tPr.Resume()
                End If
            End If

            If CheckBox5.Checked Then
                If tCheck Is Nothing Then
                    tCheck = New Thread(AddressOf BackgroundProcessCheck)
                    tCheck.Start()
                Else

                    tCheck.Resume()
                End If

            End If

            Button17.Enabled = True
            GroupBox9.Enabled = False
            checklinkgo = True
            Button28.Text = "结束检测"
            My.Application.DoEvents()

            ' Returns after the last page or after a stop. Timer1 is enabled only if the user did
            ' not stop meanwhile.
            checkwl(chkurl, lastchecklinkurl)
            If checklinkgo Then Timer1.Enabled = True
        Else
            ' Clearing the flag makes a running checkwl loop exit at its next result. A thread is
            ' resumed before Abort because .NET Framework throws ThreadStateException when a
            ' suspended thread is aborted.
            checklinkgo = False
            If CheckBox4.Checked Then
                If tPr.IsAlive Then
                    If status1.Text = "已暂停" Then
                        tPr.Resume()
                    End If
                    tPr.Abort()
                    tPr = Nothing
                End If
            End If

            If CheckBox5.Checked Then
                If tCheck.IsAlive Then
                    If status1.Text = "已暂停" Then
                        tCheck.Resume()
                    End If
                    tCheck.Abort()
                    tCheck = Nothing
                End If
            End If

            ' Clears everything, so the next start fetches from the first page with empty
            ' collections.
            lastchecklinkurl = ""

            list.Clear()
            listPr.Clear()
            listCheck.Clear()


            Timer1.Enabled = False
            Button28.Text = "开始检测"
            Button28.Enabled = True
            Button17.Enabled = False
            GroupBox9.Enabled = True
            oldchkurl = ""
            status1.Text = "就绪"
            MsgBox("检测完毕!", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub checkwl(ByVal u As String, ByVal chku As String)
        'u 域名
        'chku 最后采集页面
        On Error Resume Next
        Dim caiurl As String
        If chku = "" Then
            caiurl = "http://siteexplorer.search.yahoo.com/search?bwm=i&p=" & u
        Else
            caiurl = chku
        End If


        Dim html As String = BaseFun.GetHttpPage(caiurl, "utf-8", 10)
        Dim i As Integer
        Dim body
        body = Split(html, "<span class=""result"">")
        For i = 1 To UBound(body)
            ' Saves this page's URL so paging can resume from it. On the first page chku is empty,
            ' so a resume starts over.
            If Not checklinkgo Then
                lastchecklinkurl = chku
                GroupBox9.Enabled = True
                Button28.Text = "开始检测"

                Exit Sub
            End If
            Dim v2 As String = LCase(Trim(BaseFun.GetMemo(body(i), "title=""", """")))
            Dim v1 As String = LCase(Trim(BaseFun.GetMemo(body(i), """>", "<")))

            If Microsoft.VisualBasic.Right(v2, 1) = "/" Then
                v2 = Microsoft.VisualBasic.Left(v2, Len(v2) - 1)
            End If
            v2 = v2.Replace("http://", "")

            If CheckBox2.Checked Then
                ' Only URLs without a path are kept, so "example.com" is added but "example.com/a"
                ' is skipped.
                If InStr(v2, "/") = 0 Then
                    TreeView3.Nodes.Add(v2)
                    TreeView3.Nodes(TreeView3.Nodes.Count - 1).Tag = v2
                    If Not list.Contains(v2) Then
                        list.Add(v2)
                        listPr.Add(v2, "")
                        listCheck.Add(v2, "")
                    End If
                End If
            ElseIf CheckBox8.Checked Then
                Dim pu As String
                If InStr(v2, "/") <> 0 Then
                    ' Takes the host part. Example: "example.com/a/b" gives "example.com".
                    pu = Split(v2, "/")(0)
                Else
                    pu = v2
                End If
                Call addpurl(pu, v2, v1)
            Else
                If CheckBox6.Checked Then
                    TreeView3.Nodes.Add(v2 & " - " & v1)
                Else
                    TreeView3.Nodes.Add(v2)
                    TreeView3.Nodes(TreeView3.Nodes.Count - 1).ImageKey = "root"
                    TreeView3.Nodes(TreeView3.Nodes.Count - 1).SelectedImageKey = "root"
                End If
                TreeView3.Nodes(TreeView3.Nodes.Count - 1).Tag = v2
                If Not list.Contains(v2) Then
                    list.Add(v2)
                    listPr.Add(v2, "")
                    listCheck.Add(v2, "")
                End If
            End If


            My.Application.DoEvents()
        Next

        ' The ">Next<" marker signals another page, whose address is read from the next-button
        ' href.
        If InStr(html, ">Next<") <> 0 Then
            Dim nextpageurl As String
            nextpageurl = BaseFun.GetMemo(html, "class=""last next""><a class=""btn"" href=""", """")
            ' Each further results page is fetched by a recursive call, so the stack grows by one
            ' frame per page. checklinkok is set only after all later pages have returned or
            ' stopped.
            Call checkwl(u, nextpageurl)
            checklinkok = True
        Else
            checklinkok = True
        End If
    End Sub

    ''' <summary>
    ''' Puts url under a root node whose Tag equals the host purl, with a linear scan of the root
    ''' nodes. If no such node exists, it creates a root for the host; with CheckBox6 checked, its
    ''' label uses the title of this first URL. It then adds url as a child and expands the node.
    ''' The shared collections receive url once, whichever branch runs.
    ''' </summary>
    Private Sub addpurl(ByVal purl As String, ByVal url As String, ByVal title As String)
        On Error Resume Next

        Dim zid As Boolean
        For p As Integer = 0 To TreeView3.Nodes.Count - 1
            If TreeView3.Nodes(p).Tag = purl Then
                If CheckBox6.Checked Then
                    TreeView3.Nodes(p).Nodes.Add(url & " - " & title)
                Else
                    TreeView3.Nodes(p).Nodes.Add(url)
                End If

                TreeView3.Nodes(p).Nodes(TreeView3.Nodes(p).Nodes.Count - 1).ImageKey = "root"
                TreeView3.Nodes(p).Nodes(TreeView3.Nodes(p).Nodes.Count - 1).SelectedImageKey = "root"
                TreeView3.Nodes(p).Nodes(TreeView3.Nodes(p).Nodes.Count - 1).Tag = url
                If Not list.Contains(url) Then
                    list.Add(url)
                    listPr.Add(url, "")
                    listCheck.Add(url, "")
                End If
                zid = True
                Exit For
            End If
        Next
        ' zid starts False and is set only when an existing host node took the child.
        If Not zid Then

            If CheckBox6.Checked Then
                TreeView3.Nodes.Add(purl & " - " & title)
                TreeView3.Nodes(TreeView3.Nodes.Count - 1).ImageKey = "root"
                TreeView3.Nodes(TreeView3.Nodes.Count - 1).SelectedImageKey = "root"
            Else
                TreeView3.Nodes.Add(purl)
                TreeView3.Nodes(TreeView3.Nodes.Count - 1).ImageKey = "root"
                TreeView3.Nodes(TreeView3.Nodes.Count - 1).SelectedImageKey = "root"
            End If
            TreeView3.Nodes(TreeView3.Nodes.Count - 1).Tag = purl
            If CheckBox6.Checked Then
                TreeView3.Nodes(TreeView3.Nodes.Count - 1).Nodes.Add(url & " - " & title)
            Else
                TreeView3.Nodes(TreeView3.Nodes.Count - 1).Nodes.Add(url)
            End If
            TreeView3.Nodes(TreeView3.Nodes.Count - 1).Nodes(TreeView3.Nodes(TreeView3.Nodes.Count - 1).Nodes.Count - 1).ImageKey = "root"
            TreeView3.Nodes(TreeView3.Nodes.Count - 1).Nodes(TreeView3.Nodes(TreeView3.Nodes.Count - 1).Nodes.Count - 1).SelectedImageKey = "root"
            TreeView3.Nodes(TreeView3.Nodes.Count - 1).Nodes(TreeView3.Nodes(TreeView3.Nodes.Count - 1).Nodes.Count - 1).Tag = url

            TreeView3.Nodes(TreeView3.Nodes.Count - 1).ExpandAll()
            If Not list.Contains(url) Then
                list.Add(url)
                listPr.Add(url, "")
                listCheck.Add(url, "")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Start/pause/resume for checking ListView8 links on worker threads. The button has no stop
    ''' branch: its caption alternates between start and pause. It is disabled during setup, so a
    ''' second click cannot run the setup twice.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        On Error Resume Next

        If ComboBox1.Text.Trim = "" Then
            MsgBox("必须要输入检测的网址！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If Button25.Text = "开始检测" Then
            status1.Text = "进行中..."
            Button25.Enabled = False
            chkurl = ComboBox1.Text.Trim
            If chkurl <> oldchkurl Then '防止重复采集同一个URL
                ' Any live worker from an earlier target is aborted. A suspended worker is resumed
                ' first, because aborting a suspended thread throws.
                For Each ot As Thread In New Thread() {t1, t2, t3, t4, t5, t6, t7, t8, t9, t10}
                    If ot IsNot Nothing AndAlso ot.IsAlive Then
                        If (ot.ThreadState And System.Threading.ThreadState.Suspended) <> 0 Then ot.Resume()
                        ot.Abort()
                    End If
                Next
                listCheck.Clear()
                list.Clear()
                ListView8.Items.Clear()
                Timer2.Enabled = False
            End If
            oldchkurl = chkurl
            chkurl = "http://" & LCase(chkurl).Replace("http://", "")

            ' An empty listCheck means a fresh run that needs a new link list and new threads.
            ' Otherwise the earlier threads are paused and are resumed below.
            If listCheck.Count = 0 Then
                Dim i As Integer


                If RadioButton3.Checked Then
                    ' The rows that CheckSiteLinks leaves in ListView8 are copied into list and
                    ' listCheck. They use the same trimmed key that SetCheck1 later matches on.
                    BaseFun.CheckSiteLinks(ListView8, chkurl, "", CheckBox1.Checked, CheckBox7.Checked)
                    For i = 0 To ListView8.Items.Count - 1
                        If CheckBox7.Checked Then
                            list.Add(ListView8.Items(i).Text.Trim.Split("(")(0))
                            listCheck.Add(ListView8.Items(i).Text.Trim.Split("(")(0), "")
                        Else
                            list.Add(ListView8.Items(i).Text.Trim)
                            listCheck.Add(ListView8.Items(i).Text.Trim, "")
                        End If
                    Next
                ElseIf RadioButton4.Checked Then
                    BaseFun.CheckSiteLinks(ListView8, chkurl, TextBox2.Text & "#" & TextBox3.Text, CheckBox1.Checked, CheckBox7.Checked)
                    For i = 0 To ListView8.Items.Count - 1
                        If CheckBox7.Checked Then
                            list.Add(ListView8.Items(i).Text.Trim.Split("(")(0))
                            listCheck.Add(ListView8.Items(i).Text.Trim.Split("(")(0), "")
                        Else
                            list.Add(ListView8.Items(i).Text.Trim)
                            listCheck.Add(ListView8.Items(i).Text.Trim, "")
                        End If
                    Next
                Else
                    Dim lina As String = TextBox4.Text
                    ' Splits on CRLF only. Empty lines are skipped, but lines of spaces are kept
                    ' as entries.
                    Dim hangs() As String = Split(lina, vbCrLf)
                    For i = 0 To UBound(hangs)
                        If hangs(i) <> "" Then
                            list.Add(hangs(i))
                            listCheck.Add(hangs(i), "")
                            ListView8.Items.Add(hangs(i))
                        End If
                    Next
                End If

                Button25.Text = "暂停检测"
                Button25.Enabled = True
                Dim b As Decimal
                ' Example: with NumericUpDown6 set to 3, slots t1 to t3 start, and all three
                ' threads run BackgroundProcessCheck1 against the same shared collections.
                For b = 1 To NumericUpDown6.Value
                    Select Case b
                        Case 1

                            t1 = New Thread(AddressOf BackgroundProcessCheck1)
                            t1.Start()
                        Case 2
                            t2 = New Thread(AddressOf BackgroundProcessCheck1)
                            t2.Start()
                        Case 3
                            t3 = New Thread(AddressOf BackgroundProcessCheck1)
                            t3.Start()
                        Case 4
                            t4 = New Thread(AddressOf BackgroundProcessCheck1)
                            t4.Start()
                        Case 5
                            t5 = New Thread(AddressOf BackgroundProcessCheck1)
                            t5.Start()
                        Case 6

                            t6 = New Thread(AddressOf BackgroundProcessCheck1)
                            t6.Start()
                        Case 7
                            t7 = New Thread(AddressOf BackgroundProcessCheck1)
                            t7.Start()
                        Case 8
                            t8 = New Thread(AddressOf BackgroundProcessCheck1)
                            t8.Start()
                        Case 9
                            t9 = New Thread(AddressOf BackgroundProcessCheck1)
                            t9.Start()
                        Case 10

                            t10 = New Thread(AddressOf BackgroundProcessCheck1)
                            t10.Start()
                    End Select
                Next

                Button18.Enabled = True
            Else
                Dim b As Decimal
                ' Resumes the first N slots that are still alive and leaves finished threads
                ' alone.
                For b = 1 To NumericUpDown6.Value
                    Select Case b
                        Case 1
                            If t1.IsAlive Then
                                t1.Resume()
                            End If
                        Case 2
                            If t2.IsAlive Then
                                t2.Resume()
                            End If
                        Case 3
                            If t3.IsAlive Then
                                t3.Resume()
                            End If
                        Case 4
                            If t4.IsAlive Then
                                t4.Resume()
                            End If
                        Case 5
                            If t5.IsAlive Then
                                t5.Resume()
                            End If
                        Case 6
                            If t6.IsAlive Then
                                t6.Resume()
                            End If
                        Case 7
                            If t7.IsAlive Then
                                t7.Resume()
                            End If
                        Case 8
                            If t8.IsAlive Then
                                t8.Resume()
                            End If
                        Case 9
                            If t9.IsAlive Then
                                t9.Resume()
                            End If
                        Case 10
                            If t10.IsAlive Then
                                t10.Resume()
                            End If

                    End Select
                Next
                Button25.Text = "暂停检测"
                Button25.Enabled = True
            End If

            Timer2.Enabled = True
        Else
            ' Suspends each live slot and restores the start caption. Because listCheck is still
            ' filled, the next click takes the resume path.
            status1.Text = "已暂停"
            Dim b As Decimal
            For b = 1 To NumericUpDown6.Value
                Select Case b
                    Case 1
                        If t1.IsAlive Then
                            t1.Suspend()
                        End If
                    Case 2
                        If t2.IsAlive Then
                            t2.Suspend()
                        End If
                    Case 3
                        If t3.IsAlive Then
                            t3.Suspend()
                        End If
                    Case 4
                        If t4.IsAlive Then
                            t4.Suspend()
                        End If
                    Case 5
                        If t5.IsAlive Then
                            t5.Suspend()
                        End If
                    Case 6
                        If t6.IsAlive Then
                            t6.Suspend()
                        End If
                    Case 7
                        If t7.IsAlive Then
                            t7.Suspend()
                        End If
                    Case 8
                        If t8.IsAlive Then
                            t8.Suspend()
                        End If
                    Case 9
                        If t9.IsAlive Then
                            t9.Suspend()
                        End If
                    Case 10
                        If t10.IsAlive Then
                            t10.Suspend()
                        End If

                End Select
            Next
            Button25.Text = "开始检测"
        End If
    End Sub

End Class
End Namespace
