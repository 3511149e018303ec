' Narrows the result lists of the filter dialog in place and puts them back. Button27 and Button24
' pass ListView4 or ListView3, with their own text boxes and mode combos, to FilterList.
' FilterList runs a keyword stage and then four numeric-column stages in a fixed order, each
' removing rows from what the previous stage left. Because rows are removed, the restore buttons
' refill ListView3 and ListView4 from clones of ListView13 and ListView14. Other buttons show or
' hide the refilter group boxes, and Timer1 starts the fill for the selected tab.
Namespace ZalleNix
Partial Public Class FrmFilter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the '#'-separated keyword condition for the ListView4 refilter; Button27 passes it to
    ''' FilterList as kws.
    ''' </summary>
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Button32 shows and hides this group box, with its caption following the state.
    ''' </summary>
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ' Passes col 2, so ListView4's SubItems(2) to (5) are the four numeric columns. Boxes and
        ' combos 20 down to 16 go in FilterList's parameter order.
        FilterList(Me.ListView4, Me.TextBox20, Me.ComboBox20, Me.TextBox19, Me.ComboBox19, Me.TextBox18, Me.ComboBox18, Me.TextBox17, Me.ComboBox17, Me.TextBox16, Me.ComboBox16, 2)
    End Sub

    ''' <summary>开始过滤 on ListView3 (手工挖掘过滤), as Button27 filters ListView4 (ListView3's columns start one to the left).</summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        FilterList(Me.ListView3, Me.TextBox15, Me.ComboBox15, Me.TextBox14, Me.ComboBox14, Me.TextBox13, Me.ComboBox13, Me.TextBox12, Me.ComboBox12, Me.TextBox11, Me.ComboBox11, 1)
    End Sub

    ''' <summary>Filters a result list: the text condition (kws), then 百度收录, 月均搜索量, 昨日搜索量 and
    ''' 百度优化指数, the list's columns col to col + 3.</summary>
    Private Sub FilterList(ByVal lv As ListView, ByVal kws As TextBox, ByVal kwsMode As ComboBox, ByVal pages As TextBox, ByVal pagesMode As ComboBox, ByVal monthly As TextBox, ByVal monthlyMode As ComboBox, ByVal yesterday As TextBox, ByVal yesterdayMode As ComboBox, ByVal score As TextBox, ByVal scoreMode As ComboBox, ByVal col As Integer)
        ' With On Error Resume Next, an error in any statement is passed over and the next
        ' statement runs, so no error from the filter reaches the caller.
        On Error Resume Next
        Dim i%, tmp$
        tmp = ""

        ' Mode 0 uses the check marks as keep marks, so they are all cleared first; an item
        ' checked before the click is not kept for that reason alone.
        For i = 0 To lv.Items.Count - 1
            lv.Items(i).Checked = False
        Next

        If kws.Text <> "" Then
            Select Case kwsMode.SelectedIndex
                Case 0
                    For i = 0 To lv.Items.Count - 1
                        ' The condition is trimmed, lowercased and split on '#', so "seo#优化" gives
                        ' two keywords and an item matching either one is kept. An empty segment,
                        ' as in "a##b", matches every item because InStr finds an empty string at
                        ' position 1.
                        Dim t As Object = kws.Text.Trim.ToLower.Split(New [Char]() {"#"c})
                        For j = 0 To UBound(t)
                            ' There is no Exit For here, so an item matching two keywords is
                            ' listed twice. This does no harm, because listing an item only sets
                            ' Checked.
                            If InStr(lv.Items(i).Text, t(j)) Then
                                tmp = tmp & "," & i
                            End If
                        Next
                    Next

                    Dim tmp2
                    ' tmp starts with a comma, so element 0 of the split is empty and the loop
                    ' starts at 1; for example, ",0,2" checks items 0 and 2.
                    tmp2 = Split(tmp, ",")

                    For i = 1 To UBound(tmp2)
                        lv.Items(CInt(tmp2(i))).Checked = True
                    Next


Status0:
                    ' Removing an item shifts the later indices and shortens Items, so the scan
                    ' restarts from 0 after every removal. It ends only when a full pass finds no
                    ' unchecked item.
                    i = 0
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).Checked = False Then
                            lv.Items.Remove(lv.Items(i))
                            GoTo Status0
                        End If
                    Next

                    ' Clears the keep marks again, so the list shows no checks after filtering.
                    For i = 0 To lv.Items.Count - 1
                        lv.Items(i).Checked = False
                    Next


                ' Mode 1 drops the items that contain any keyword, instead of keeping them.
                Case 1
                    For i = 0 To lv.Items.Count - 1
                        Dim t As Object = kws.Text.Trim.ToLower.Split(New [Char]() {"#"c})
                        For j = 0 To UBound(t)
                            If InStr(lv.Items(i).Text, t(j)) > 0 Then
                                tmp = tmp & "," & i
                                ' Exit For lists each index only once, which the shift-adjusted
                                ' removal below depends on.
                                Exit For
                            End If
                        Next
                    Next

                    Dim tmp2
                    tmp2 = Split(tmp, ",")

                    For i = 1 To UBound(tmp2)
                        ' Indices are collected in ascending order, and each earlier removal
                        ' shifts later items one place left, so the current index is the original
                        ' minus (i - 1). For ",1,3,4" it removes index 1, then 3-2+1=2, then
                        ' 4-3+1=2.
                        lv.Items.Remove(lv.Items(CInt(tmp2(i)) - i + 1))
                    Next


            End Select
        End If

        ' The next stage starts a new index list, read from the list as the keyword stage left it.
        tmp = ""

        ' An empty or non-numeric box skips the stage. tmp then stays empty, Split gives a single
        ' empty element, and the removal loop does not run.
        If pages.Text <> "" And IsNumeric(pages.Text) Then
            Select Case pagesMode.SelectedIndex
                ' Mode 2 keeps only the items whose 百度收录 equals the number, so every item that
                ' differs is listed for removal.
                Case 2
                    For i = 0 To lv.Items.Count - 1
                        ' Cells that show "-" or are empty have no figure, so they are kept in
                        ' every mode.
                        If lv.Items(i).SubItems(col).Text <> "-" And lv.Items(i).SubItems(col).Text <> "" Then
                            ' Thousands separators are removed before the conversion, so "1,234"
                            ' is compared as 1234.
                            If CLng(Replace(lv.Items(i).SubItems(col).Text, ",", "")) <> CInt(pages.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                ' Mode 0 removes values at or below the number and keeps values strictly greater;
                ' with 100, a row with 100 goes and a row with 101 stays.
                Case 0
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col).Text <> "-" And lv.Items(i).SubItems(col).Text <> "" Then
                            If CLng(Replace(lv.Items(i).SubItems(col).Text, ",", "")) <= CInt(pages.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                ' Mode 1 removes values at or above the number and keeps values strictly smaller.
                Case 1
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col).Text <> "-" And lv.Items(i).SubItems(col).Text <> "" Then
                            If CLng(Replace(lv.Items(i).SubItems(col).Text, ",", "")) >= CLng(pages.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

            End Select
        End If

        Dim tmp3
        tmp3 = Split(tmp, ",")

        ' Uses the same ascending, shift-adjusted removal as the keyword stage, on the indices the
        ' 百度收录 stage collected.
        For i = 1 To UBound(tmp3)
            lv.Items.Remove(lv.Items(CInt(tmp3(i)) - i + 1))
        Next

        tmp = ""

        ' 月均搜索量 is column col + 1 and is filtered with the same three modes, on the rows left by
        ' the earlier stages.
        If monthly.Text <> "" And IsNumeric(monthly.Text) Then
            Select Case monthlyMode.SelectedIndex
                Case 2
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col + 1).Text <> "-" And lv.Items(i).SubItems(col + 1).Text <> "" Then
                            If CLng(Replace(lv.Items(i).SubItems(col + 1).Text, ",", "")) <> CLng(monthly.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 0
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col + 1).Text <> "-" And lv.Items(i).SubItems(col + 1).Text <> "" Then
                            If CLng(Replace(lv.Items(i).SubItems(col + 1).Text, ",", "")) <= CLng(monthly.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 1
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col + 1).Text <> "-" And lv.Items(i).SubItems(col + 1).Text <> "" Then
                            If CLng(Replace(lv.Items(i).SubItems(col + 1).Text, ",", "")) >= CLng(monthly.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

            End Select
        End If

        tmp3 = Split(tmp, ",")

        For i = 1 To UBound(tmp3)
            lv.Items.Remove(lv.Items(CInt(tmp3(i)) - i + 1))
        Next

        tmp = ""

        ' 昨日搜索量 is column col + 2 and uses the same modes and the same skipping of "-" and empty
        ' cells.
        If yesterday.Text <> "" And IsNumeric(yesterday.Text) Then
            Select Case yesterdayMode.SelectedIndex
                Case 2
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col + 2).Text <> "-" And lv.Items(i).SubItems(col + 2).Text <> "" Then
                            If CLng(Replace(lv.Items(i).SubItems(col + 2).Text, ",", "")) <> CLng(yesterday.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 0
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col + 2).Text <> "-" And lv.Items(i).SubItems(col + 2).Text <> "" Then
                            If CLng(Replace(lv.Items(i).SubItems(col + 2).Text, ",", "")) <= CLng(yesterday.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 1
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col + 2).Text <> "-" And lv.Items(i).SubItems(col + 2).Text <> "" Then
                            If CLng(Replace(lv.Items(i).SubItems(col + 2).Text, ",", "")) >= CLng(yesterday.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

            End Select
        End If

        tmp3 = Split(tmp, ",")

        For i = 1 To UBound(tmp3)
            lv.Items.Remove(lv.Items(CInt(tmp3(i)) - i + 1))
        Next

        tmp = ""

        ' 百度优化指数 is column col + 3 and is compared as Double, so decimals such as 3.5 keep their
        ' fraction.
        If score.Text <> "" And IsNumeric(score.Text) Then
            Select Case scoreMode.SelectedIndex
                Case 2
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col + 3).Text <> "-" And lv.Items(i).SubItems(col + 3).Text <> "" Then
                            If CDbl(Replace(lv.Items(i).SubItems(col + 3).Text, ",", "")) <> CDbl(score.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 0
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col + 3).Text <> "-" And lv.Items(i).SubItems(col + 3).Text <> "" Then
                            If CDbl(Replace(lv.Items(i).SubItems(col + 3).Text, ",", "")) <= CDbl(score.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 1
                    For i = 0 To lv.Items.Count - 1
                        If lv.Items(i).SubItems(col + 3).Text <> "-" And lv.Items(i).SubItems(col + 3).Text <> "" Then
                            If CDbl(Replace(lv.Items(i).SubItems(col + 3).Text, ",", "")) >= CDbl(score.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

            End Select
        End If

        tmp3 = Split(tmp, ",")

        For i = 1 To UBound(tmp3)
            lv.Items.Remove(lv.Items(CInt(tmp3(i)) - i + 1))
        Next
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        ' 还原: ListView3 as it was filled, from its copy ListView13.
        ListView3.Items.Clear()
        For i = 0 To ListView13.Items.Count - 1
            ListView3.Items.Add(ListView13.Items(i).Clone)
        Next
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        ' 还原: ListView4 as it was filled, from its copy ListView14.
        ListView4.Items.Clear()
        For i = 0 To ListView14.Items.Count - 1
            ListView4.Items.Add(ListView14.Items(i).Clone)
        Next
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        ' The caption is the only state. When it reads "显示再过滤窗口" (show), the group box is shown
        ' and the caption changes to hide; any other caption hides the group box.
        If Me.Button26.Text = "显示再过滤窗口" Then
            Me.Button26.Text = "隐藏再过滤窗口"
            Me.GroupBox2.Visible = True
        Else
            Me.Button26.Text = "显示再过滤窗口"
            Me.GroupBox2.Visible = False
        End If
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        ' The same caption-driven toggle, for GroupBox3.
        If Me.Button29.Text = "显示再过滤窗口" Then
            Me.Button29.Text = "隐藏再过滤窗口"
            Me.GroupBox3.Visible = True
        Else
            Me.Button29.Text = "显示再过滤窗口"
            Me.GroupBox3.Visible = False
        End If
    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    ''' <summary>
    ''' Runs from the dialog's opening (Timer1 is enabled in the designer and by the callers): fills the
    ''' selected tab's list from MainForm's list through its filter, which switches the timer off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' While isdo is set, each tick returns at once, so the timer keeps firing without starting
        ' another fill.
        If isdo Then Exit Sub
        ' Only tabs 1, 3 and 4 have a fill; when any other tab is selected, the tick does nothing.
        Select Case TabControl1.SelectedIndex
            Case 1
                Filter2()
            Case 3
                Filter4()
            Case 4
                Filter5()
        End Select
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        ' The same caption-driven toggle, for GroupBox5.
        If Me.Button32.Text = "显示再过滤窗口" Then
            Me.Button32.Text = "隐藏再过滤窗口"
            Me.GroupBox5.Visible = True
        Else
            Me.Button32.Text = "显示再过滤窗口"
            Me.GroupBox5.Visible = False
        End If
    End Sub

End Class
End Namespace
