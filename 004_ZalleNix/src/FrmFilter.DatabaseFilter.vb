' Narrows the rows of MainForm.ListView22 by up to five conditions and copies the rows that pass
' into this form's ListView4 and ListView14. A keyword test on the row text runs first. Numeric
' tests on sub-item columns 2, 3, 4 and 5 follow, each comparing against a threshold text box with
' a comparison chosen in a combo box. Every condition builds a comma-led string of row indexes,
' and result1 carries the running intersection from one section to the next. A section whose text
' box is empty or not numeric is skipped and leaves result1 unchanged. The final list is written
' back as check marks on ListView22, and the checked rows are then cloned across while the status
' labels and the isdo and isexit flags report progress.
Namespace ZalleNix
Partial Public Class FrmFilter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every condition straight from MainForm's controls rather than from parameters, so
    ''' those controls must be filled before it is called. isdo stays True until the copy finishes.
    ''' Resetting isexit here means a stop left over from an earlier run does not end this one at
    ''' once.
    ''' </summary>
    Public Sub Filter4()
        isdo = True
        isexit = False
        status1.Text = "进行中..."
        ' Any runtime error is skipped and the run carries on instead of stopping. A cell is read
        ' through CellToLong, which fails on text that is not a number or a missing cell; a threshold
        ' as CLng reads it (rounded to even), but as a Double, which a number too large for a Long
        ' doesn't make throw.
        On Error Resume Next

        '域名section
        Dim domain1 As String
        '来路section
        Dim refer1 As String
        '目标section
        Dim target1 As String
        Dim target2 As String
        Dim target3 As String
        '结果section
        Dim result1 As String

        '-----------域名----------------
        Dim i, j As Integer
        ' Receives each parsed cell value from CellToLong and is reused by all four numeric
        ' sections.
        Dim v As Long
        '当过滤方式为包含时
        If MainForm.TextBox27.Text <> "" Then
            Dim a As Integer
            Dim domain2 As String

            ' Index 0 keeps rows containing a word and index 1 keeps rows lacking every word. With
            ' index 0 a row is appended once for every word that hits, so an index can repeat.
            Select Case MainForm.ComboBox16.SelectedIndex
                Case 0
                    For a = 0 To MainForm.ListView22.Items.Count - 1
                        ' Words come from splitting the box on "#". An empty word, as in "seo#",
                        ' matches every row, because InStr returns the start position 1 for an
                        ' empty search string.
                        domain2 = MainForm.TextBox27.Text.Trim.ToLower
                        '划分域名
                        Dim aa = domain2.Split("#")
                        For j = 0 To UBound(aa)
                            If InStr(MainForm.ListView22.Items(a).Text.ToLower, aa(j)) <> 0 Then
                                domain1 = domain1 & "," & a
                            End If
                        Next
                    Next
                    ' Appending "" turns a Nothing domain1 into an empty string. So when no row
                    ' matches, result1 is "" rather than Nothing, and every later section
                    ' intersects with an empty list instead of starting fresh. Any other combo
                    ' index leaves result1 Nothing, and the keyword text is then ignored.
                    result1 = domain1 & ""
                Case 1
                    For a = 0 To MainForm.ListView22.Items.Count - 1
                        domain2 = MainForm.TextBox27.Text.Trim.ToLower
                        Dim aa = domain2.Split("#")
                        For j = 0 To UBound(aa)
                            If InStr(MainForm.ListView22.Items(a).Text.ToLower, aa(j)) > 0 Then Exit For
                        Next
                        ' j ends one past UBound(aa) only when the loop ran out without Exit For,
                        ' that is, when no word was found in the row.
                        If j > UBound(aa) Then domain1 = domain1 & "," & a
                    Next
                    result1 = domain1 & ""
            End Select


        End If

        '---------------------------------------------------------------------排名
        If MainForm.TextBox26.Text <> "" And IsNumeric(MainForm.TextBox26.Text) = True Then
            ' Index 2 keeps cells equal to the rounded threshold, 0 keeps greater ones and 1 keeps
            ' smaller ones; with a threshold of 10, a cell of 10 passes only with index 2. The
            ' sections for columns 3, 4 and 5 below use the same mapping, and any other index adds
            ' no rows, which empties the result.
            Select Case MainForm.ComboBox15.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        ' Cells holding "-" or nothing are left out of every comparison, so such
                        ' rows can never pass an active numeric condition.
                        If MainForm.ListView22.Items(i).SubItems(2).Text <> "-" And MainForm.ListView22.Items(i).SubItems(2).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 2, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox26.Text)) Then
                                refer1 = refer1 & "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(2).Text <> "-" And MainForm.ListView22.Items(i).SubItems(2).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 2, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox26.Text)) Then
                                refer1 = refer1 & "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(2).Text <> "-" And MainForm.ListView22.Items(i).SubItems(2).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 2, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox26.Text)) Then
                                refer1 = refer1 & "," & i
                            End If
                        End If
                    Next
            End Select

            ' Keeps only the indexes found both here and in the earlier result. A result1 of Nothing
            ' means no earlier section has run, so this section's list becomes the result.
            If result1 IsNot Nothing Then
                Dim referarr As Object
                Dim result2 As String
                ' refer1 starts with a comma, so element 0 of the split is empty and the loop
                ' starts at 1. When refer1 is Nothing, the split yields a single empty element and
                ' result1 ends up empty.
                referarr = Split(refer1, ",")
                result2 = result1
                result1 = ""
                For j = 1 To UBound(referarr)
                    ' Both sides are wrapped in commas so whole indexes are compared. With result2
                    ' ",3,12" and an index "2", the search for ",2," in ",3,12," fails, while
                    ' ",12," is found. Repeated indexes in result2 collapse, since this section
                    ' adds each index once.
                    If InStr(result2 & ",", "," & referarr(j) & ",") <> 0 Then
                        result1 = result1 & "," & referarr(j)
                    End If
                Next
            Else
                result1 = refer1 & ""
            End If
        End If

        '-------------------指数
        If MainForm.TextBox20.Text <> "" And IsNumeric(MainForm.TextBox20.Text) = True Then
            Select Case MainForm.ComboBox14.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(3).Text <> "-" And MainForm.ListView22.Items(i).SubItems(3).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 3, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox20.Text)) Then
                                target1 = target1 & "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(3).Text <> "-" And MainForm.ListView22.Items(i).SubItems(3).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 3, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox20.Text)) Then
                                target1 = target1 & "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(3).Text <> "-" And MainForm.ListView22.Items(i).SubItems(3).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 3, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox20.Text)) Then
                                target1 = target1 & "," & i
                            End If
                        End If
                    Next
            End Select
            ' The same intersection as in the rank section, now with the column 3 matches. An
            ' empty result1 from any earlier section keeps the result empty here.
            If result1 IsNot Nothing Then
                Dim targetarr As Object
                Dim result2 As String
                targetarr = Split(target1, ",")
                result2 = result1
                result1 = ""
                For j = 1 To UBound(targetarr)
                    If InStr(result2 & ",", "," & targetarr(j) & ",") <> 0 Then
                        result1 = result1 & "," & targetarr(j)
                    End If
                Next
            Else
                result1 = target1 & ""
            End If
        End If
        '--------------------------------
        If MainForm.TextBox19.Text <> "" And IsNumeric(MainForm.TextBox19.Text) = True Then
            Select Case MainForm.ComboBox13.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(4).Text <> "-" And MainForm.ListView22.Items(i).SubItems(4).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 4, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox19.Text)) Then


                                target2 = target2 & "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(4).Text <> "-" And MainForm.ListView22.Items(i).SubItems(4).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 4, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox19.Text)) Then


                                target2 = target2 & "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(4).Text <> "-" And MainForm.ListView22.Items(i).SubItems(4).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 4, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox19.Text)) Then

                                target2 = target2 & "," & i
                            End If
                        End If
                    Next
            End Select

            ' Intersects the column 4 matches with the running result in the same way.
            If result1 IsNot Nothing Then
                Dim targetarr As Object
                Dim result2 As String
                targetarr = Split(target2, ",")
                result2 = result1
                result1 = ""
                For j = 1 To UBound(targetarr)
                    If InStr(result2 & ",", "," & targetarr(j) & ",") <> 0 Then
                        result1 = result1 & "," & targetarr(j)
                    End If
                Next
            Else
                result1 = target2 & ""
            End If


        End If


        '--------------收录
        If MainForm.TextBox18.Text <> "" And IsNumeric(MainForm.TextBox18.Text) = True Then
            Select Case MainForm.ComboBox12.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(5).Text <> "-" And MainForm.ListView22.Items(i).SubItems(5).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 5, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox18.Text)) Then

                                target3 = target3 & "," & i

                            End If
                        End If
                    Next

                Case 0
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(5).Text <> "-" And MainForm.ListView22.Items(i).SubItems(5).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 5, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox18.Text)) Then
                                target3 = target3 & "," & i

                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView22.Items.Count - 1
                        If MainForm.ListView22.Items(i).SubItems(5).Text <> "-" And MainForm.ListView22.Items(i).SubItems(5).Text <> "" Then
                            If CellToLong(MainForm.ListView22.Items(i), 5, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox18.Text)) Then
                                target3 = target3 & "," & i

                            End If
                        End If
                    Next
            End Select
            ' The last intersection, with the column 5 matches. Whatever result1 holds after it is
            ' the final list of row indexes.
            If result1 IsNot Nothing Then
                Dim targetarr As Object
                Dim result2 As String
                targetarr = Split(target3, ",")
                result2 = result1
                result1 = ""
                For j = 1 To UBound(targetarr)
                    If InStr(result2 & ",", "," & targetarr(j) & ",") <> 0 Then
                        result1 = result1 & "," & targetarr(j)
                    End If
                Next
            Else
                result1 = target3 & ""
            End If
        End If
        '-------------------
        TabControl1.Enabled = True

        ' If no section ran, result1 is Nothing, the split gives one empty element and no row ends
        ' up checked.
        Dim arr As Object
        '以上只获得组合的重组后的结果
        arr = Split(result1, ",")
        ' Ticks left from an earlier run or by hand are cleared first, so only this run's matches
        ' are copied.
        For i = 0 To MainForm.ListView22.Items.Count - 1
            MainForm.ListView22.Items(i).Checked = False
        Next
        For i = 1 To UBound(arr)

            ' The indexes are positions in ListView22 as the sections above read them. Element 0
            ' is the empty text before the leading comma, so marking starts at 1.
            MainForm.ListView22.Items(CInt(arr(i))).Checked = True

        Next

        For i = 0 To MainForm.ListView22.Items.Count - 1
            ' Tested before every row, so setting isexit stops the copy at the next row and leaves
            ' the rows already copied in place.
            If isexit = True Then Exit For
            If MainForm.ListView22.Items(i).Checked = True Then

                ' The test uses the row index, not the number of rows copied. DoEvents therefore
                ' runs only when a checked row sits at index 0, 10, 20 and so on; with only rows 3
                ' and 7 checked, it never runs.
                If i Mod 10 = 0 Then
                    My.Application.DoEvents()

                End If

                ' A ListViewItem can belong to only one ListView, so each target list gets its own
                ' clone and the source row stays in ListView22.
                ListView4.Items.Add(MainForm.ListView22.Items(i).Clone)
                ListView14.Items.Add(MainForm.ListView22.Items(i).Clone)

                ' ListView4 is not cleared in this method, so the count shown includes any items
                ' it held before this run.
                status2.Text = ListView4.Items.Count
            End If

        Next

        '------------------
        Timer1.Enabled = False
        isdo = False
        status1.Text = "已完成"
    End Sub
End Class
End Namespace
