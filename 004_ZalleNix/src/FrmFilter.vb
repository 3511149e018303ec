' Filters the rows of MainForm.ListView33 by up to five conditions and copies the rows that pass
' into this form's ListView2 and ListView12. Filter2 first builds a comma-led list of row indexes
' for the keyword box. It then builds one list for each of four numeric boxes, each tied to one of
' columns 1 to 4, and intersects every new list with the result so far, which is kept in temp6.
' The final list sets the check marks in ListView33, and only checked rows are cloned across.
' isdo, isexit, the two status labels and Timer1 report and control the run, and CellToLong turns
' a cell's text into a Long for the numeric tests.
Namespace ZalleNix
Partial Public Class FrmFilter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True from the start of Filter2 until its copy loop ends, marking a run in progress.
    ''' </summary>
    Dim isdo As Boolean
    ''' <summary>
    ''' Read once per row in the copy loop, where a True value stops copying early; Filter2 sets it
    ''' to False on entry so a leftover True does not end the new run at once.
    ''' </summary>
    Dim isexit As Boolean

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents status1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    ''' <summary>
    ''' A condition applies only when its box is non-empty, and for the four number boxes only when
    ''' the text is also numeric; with no condition applied temp6 stays Nothing and splits to no
    ''' indexes, so every row ends up unchecked and nothing is copied.
    ''' </summary>
    Public Sub Filter2()

        isdo = True
        isexit = False

        status1.Text = "进行中..."
        '查询一般关键词的数组
        On Error Resume Next
        Dim i, j As Integer
        Dim v As Long
        Dim tempPrev As String
        Dim arr1, arr2, arr3, arr4, arr5
        ' temp1 to temp5 collect each condition's matching row indexes as a string such as
        ' ",0,4,9"; temp6 holds the running intersection in the same form.
        Dim temp1, temp2, temp3, temp4, temp5, temp6 As String
        '选择句柄
        If MainForm.TextBox35.Text <> "" Then
            Select Case MainForm.ComboBox35.SelectedIndex
                Case 0 '出现选定
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        ' The box text is trimmed, lowered and split on #, so "Abc#xyz" gives two
                        ' keywords; each is looked for as a substring of the row's lowered
                        ' first-column text.
                        arr1 = MainForm.TextBox35.Text.Trim.ToLower.Split("#")
                        For j = 0 To UBound(arr1)
                            If InStr(MainForm.ListView33.Items.Item(i).Text.ToLower, arr1(j)) Then
                                ' A row is added once for every keyword it contains, so an index
                                ' can repeat; a repeated index only checks the same row again
                                ' later.
                                temp1 = temp1 & "," & i
                            End If
                        Next
                    Next
                    ' Appending an empty string turns a Nothing list into "", so once the keyword
                    ' box is used temp6 is no longer Nothing and later conditions intersect with
                    ' it, even when no row matched.
                    temp6 = temp1 & ""
                Case 1 '不出现
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        arr1 = MainForm.TextBox35.Text.Trim.ToLower.Split("#")
                        For j = 0 To UBound(arr1)
                            If InStr(MainForm.ListView33.Items.Item(i).Text.ToLower, arr1(j)) > 0 Then
                                Exit For
                            End If
                        Next
                        ' j passes UBound only when the inner loop ran to its end without Exit
                        ' For, which means the row contains none of the keywords.
                        If j > UBound(arr1) Then
                            temp1 = temp1 & "," & i
                        End If
                    Next
                    temp6 = temp1 & ""
            End Select
        End If

        ' IsNumeric is checked before CLng is used on the box. "And" evaluates both sides;
        ' it does not short-circuit.
        If MainForm.TextBox34.Text <> "" And IsNumeric(MainForm.TextBox34.Text) = True Then
            ' The box value is rounded with Math.Round, which rounds halves to even: 2.5 becomes
            ' 2, so "equal" keeps cells holding 2, while 3.4 becomes 3; a selected index other
            ' than 0, 1 or 2 adds nothing and leaves an empty list.
            Select Case MainForm.ComboBox34.SelectedIndex
                Case 2 '等于
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        ' Cells holding "-" or nothing are skipped without a parse, and any other
                        ' text that CellToLong cannot convert also leaves the row out.
                        If MainForm.ListView33.Items(i).SubItems(1).Text <> "-" And MainForm.ListView33.Items(i).SubItems(1).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 1, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox34.Text)) Then
                                temp2 = temp2 & "," & i
                            End If
                        End If
                    Next
                Case 0 '大于
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(1).Text <> "-" And MainForm.ListView33.Items(i).SubItems(1).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 1, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox34.Text)) Then
                                temp2 = temp2 & "," & i
                            End If
                        End If
                    Next
                Case 1 '小于
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(1).Text <> "-" And MainForm.ListView33.Items(i).SubItems(1).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 1, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox34.Text)) Then
                                temp2 = temp2 & "," & i
                            End If
                        End If
                    Next
            End Select
            ' temp6 is Nothing only while no earlier condition has run, so this condition's
            ' list becomes the result as it stands.
            If temp6 IsNot Nothing Then '如果上一个条件已经满足
                ' Both lists start with a comma, so element 0 of the split is empty and the loop
                ' begins at 1; an empty or Nothing list splits to that single empty element, so
                ' nothing survives.
                arr2 = Split(temp2, ",")
                ' The previous result is kept in tempPrev while temp6 is rebuilt from only the
                ' indexes found in both lists.
                tempPrev = temp6
                temp6 = ""
                For i = 1 To UBound(arr2)
                    ' Wrapping both sides in commas matches whole indexes only: with tempPrev
                    ' ",3,12", the search for ",1," in ",3,12," fails, where a bare "1" would have
                    ' been found inside "12".
                    If InStr(tempPrev & ",", "," & arr2(i) & ",") Then
                        temp6 = temp6 & "," & arr2(i)
                    End If
                Next
            Else
                temp6 = temp2 & ""
            End If
            '删完搜索
        End If


        ' The same three comparisons are run against column 2 using TextBox33 and ComboBox33, and
        ' the result is then intersected with the result so far.
        If MainForm.TextBox33.Text <> "" And IsNumeric(MainForm.TextBox33.Text) = True Then
            Select Case MainForm.ComboBox33.SelectedIndex
                Case 2 '等于
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(2).Text <> "-" And MainForm.ListView33.Items(i).SubItems(2).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 2, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox33.Text)) Then
                                temp3 = temp3 & "," & i
                            End If
                        End If
                    Next
                Case 0 '大于
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(2).Text <> "-" And MainForm.ListView33.Items(i).SubItems(2).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 2, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox33.Text)) Then
                                temp3 = temp3 & "," & i
                            End If
                        End If
                    Next
                Case 1 '小于
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(2).Text <> "-" And MainForm.ListView33.Items(i).SubItems(2).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 2, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox33.Text)) Then
                                temp3 = temp3 & "," & i
                            End If
                        End If
                    Next
            End Select
            If temp6 IsNot Nothing Then '如果上一个条件已经满足
                arr3 = Split(temp3, ",")
                tempPrev = temp6
                temp6 = ""
                For i = 1 To UBound(arr3)
                    If InStr(tempPrev & ",", "," & arr3(i) & ",") Then
                        temp6 = temp6 & "," & arr3(i)
                    End If
                Next
            Else
                temp6 = temp3 & ""
            End If
            '删完搜索
        End If

        ' The same comparisons are run against column 3 using TextBox32 and ComboBox32.
        If MainForm.TextBox32.Text <> "" And IsNumeric(MainForm.TextBox32.Text) = True Then
            Select Case MainForm.ComboBox32.SelectedIndex
                Case 2 '等于
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(3).Text <> "-" And MainForm.ListView33.Items(i).SubItems(3).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 3, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox32.Text)) Then
                                temp4 = temp4 & "," & i
                            End If
                        End If
                    Next
                Case 0 '大于
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(3).Text <> "-" And MainForm.ListView33.Items(i).SubItems(3).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 3, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox32.Text)) Then
                                temp4 = temp4 & "," & i
                            End If
                        End If
                    Next
                Case 1 '小于
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(3).Text <> "-" And MainForm.ListView33.Items(i).SubItems(3).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 3, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox32.Text)) Then
                                temp4 = temp4 & "," & i
                            End If
                        End If
                    Next
            End Select
            If temp6 IsNot Nothing Then '如果上一个条件已经满足
                arr4 = Split(temp4, ",")
                tempPrev = temp6
                temp6 = ""
                For i = 1 To UBound(arr4)
                    If InStr(tempPrev & ",", "," & arr4(i) & ",") Then
                        temp6 = temp6 & "," & arr4(i)
                    End If
                Next
            Else
                temp6 = temp4 & ""
            End If
            '删完搜索
        End If


        ' The same comparisons are run against column 4 using TextBox31 and ComboBox31; the
        ' indexes 0, 1 and 2 again mean greater, less and equal.
        If MainForm.TextBox31.Text <> "" And IsNumeric(MainForm.TextBox31.Text) = True Then
            Select Case MainForm.ComboBox31.SelectedIndex
                Case 2
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(4).Text <> "-" And MainForm.ListView33.Items(i).SubItems(4).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 4, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox31.Text)) Then
                                temp5 = temp5 & "," & i
                            End If
                        End If
                    Next
                Case 0
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(4).Text <> "-" And MainForm.ListView33.Items(i).SubItems(4).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 4, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox31.Text)) Then
                                temp5 = temp5 & "," & i
                            End If
                        End If
                    Next
                Case 1
                    For i = 0 To MainForm.ListView33.Items.Count - 1
                        If MainForm.ListView33.Items(i).SubItems(4).Text <> "-" And MainForm.ListView33.Items(i).SubItems(4).Text <> "" Then
                            If CellToLong(MainForm.ListView33.Items(i), 4, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox31.Text)) Then
                                temp5 = temp5 & "," & i
                            End If
                        End If
                    Next
            End Select
            If temp6 IsNot Nothing Then '如果上一个条件已经满足
                arr5 = Split(temp5, ",")
                tempPrev = temp6
                temp6 = ""
                For i = 1 To UBound(arr5)
                    If InStr(tempPrev & ",", "," & arr5(i) & ",") Then
                        temp6 = temp6 & "," & arr5(i)
                    End If
                Next
            Else
                temp6 = temp5 & ""
            End If
            '删完搜索
        End If

        '开始筛选
        TabControl1.Enabled = True

        ' The final list, for example ",2,5", splits to "", "2" and "5", and each index after the
        ' first element is turned back into an Integer to check its row.
        arr1 = Split(temp6, ",")
        ' Checks left from an earlier run or by hand are cleared first, so only this run's matches
        ' are copied by the loop below.
        For i = 0 To MainForm.ListView33.Items.Count - 1
            MainForm.ListView33.Items(i).Checked = False
        Next
        For i = 1 To UBound(arr1)
            MainForm.ListView33.Items(CInt(arr1(i))).Checked = True
        Next

        ' The checked state carries the result from filtering to copying, so only the rows checked
        ' above are cloned.
        For i = 0 To MainForm.ListView33.Items.Count - 1
            If isexit Then
                Exit For
            End If

            If MainForm.ListView33.Items(i).Checked = True Then
                ' DoEvents runs when a checked row's index is a multiple of ten, which lets the
                ' form repaint and lets other handlers set isexit during a long copy.
                If i Mod 10 = 0 Then
                    My.Application.DoEvents()
                End If
                ' Clones are added because a ListViewItem can belong to only one ListView at a
                ' time; each target list gets its own copy, and ListView33 keeps its rows.
                ListView2.Items.Add(MainForm.ListView33.Items(i).Clone)
                ListView12.Items.Add(MainForm.ListView33.Items(i).Clone)

                ' The count shown grows with each copied row, so it also shows progress while
                ' DoEvents lets the label repaint.
                status2.Text = ListView2.Items.Count
            End If
        Next

        ' This is reached after a full pass or after an early stop through isexit; either way the
        ' timer is switched off and the run is marked as finished.
        Timer1.Enabled = False
        isdo = False
        status1.Text = "已完成"

    End Sub

    ''' <summary>
    ''' Removes thousands separators and converts with CLng, so "1,234" gives 1234; for text that
    ''' CLng rejects it returns False and leaves value unchanged, and the callers' AndAlso then does
    ''' not read it.
    ''' </summary>
    Private Function CellToLong(ByVal item As System.Windows.Forms.ListViewItem, ByVal col As Integer, ByRef value As Long) As Boolean
        Try
            value = CLng(Replace(item.SubItems(col).Text, ",", ""))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
