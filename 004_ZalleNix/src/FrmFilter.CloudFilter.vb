' Filters the rows of MainForm.ListView35 with up to four tests and copies clones of the rows that
' pass into ListView5 and ListView15. The tests are words in the row text, then numeric
' comparisons on columns 1, 2 and 3. Each test that has input builds a comma-led list of row
' indices and intersects it with the running list clist. The final list becomes check marks on
' ListView35, which the copy loop then reads. Filter5 and Button1_Click share isexit, isdo, Timer1
' and the status labels.
Namespace ZalleNix
Partial Public Class FrmFilter
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Receives a clone of each row that passes; Filter5 does not clear it, so rows from an earlier
    ''' run stay and the count shown in status2 includes them.
    ''' </summary>
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    ''' <summary>
    ''' Gets the same clones as ListView5, added in the same order.
    ''' </summary>
    Friend WithEvents ListView15 As System.Windows.Forms.ListView

#Region "第五项"
    Public Sub Filter5()
        ' str1 to str4 hold each test's matches as ",i,j,..." with a leading comma; clist is
        ' Nothing until a test with input runs, and after that holds the rows that passed every
        ' test so far.
        Dim str1, str2, str3, str4, clist As String
        ' isdo marks a run in progress, and isexit is cleared so a stop left from an earlier run
        ' does not end this one at once.
        isdo = True
        isexit = False
        status1.Text = "进行中..."
        ' Every error from here on is skipped. A cell is read through CellToLong, which fails on
        ' text that is not a number or a missing cell; a threshold as CLng reads it (rounded to even), but as a
        ' Double, which a number too large for a Long doesn't make throw.
        On Error Resume Next
        Dim index1, index2 As Integer
        Dim x1 As String
        Dim s1, s2, s3
        Dim x2 As Integer
        Dim v As Long

        If MainForm.TextBox40.Text <> "" Then
            Select Case MainForm.ComboBox26.SelectedIndex
                Case 0
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        ' Words are separated by "#" and matched in lower case; an empty word, as
                        ' from "a##b", is found by InStr in every row.
                        Dim array = MainForm.TextBox40.Text.Trim().ToLower().Split("#")
                        For index2 = 0 To UBound(array, 1)

                            ' A row is appended once for each word it contains, so with "ab#cd" a
                            ' row holding both is listed twice; the intersections and ticking
                            ' below treat a repeat like a single entry.
                            If InStr(MainForm.ListView35.Items(index1).Text.ToLower(), array(index2)) Then
                                str1 = str1 & "," & index1
                            End If
                        Next

                    Next
                    ' Appending "" turns a Nothing str1 into "", so a word filter that matches no
                    ' row still counts as a test and leaves every later intersection empty.
                    clist = str1 & ""
                Case 1
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        Dim array = MainForm.TextBox40.Text.Trim().ToLower().Split("#")
                        For index2 = 0 To UBound(array, 1)

                            ' The search stops at the first word the row holds, so a row passes
                            ' only if every word is absent from it.
                            If InStr(MainForm.ListView35.Items(index1).Text.ToLower(), array(index2)) > 0 Then
                                Exit For
                            End If
                        Next
                        ' index2 passes UBound only when the inner loop ran to its end without
                        ' Exit For.
                        If index2 > UBound(array, 1) Then str1 = str1 & "," & index1
                    Next
                    clist = str1 & ""
            End Select
        End If

        If MainForm.TextBox39.Text <> "" And IsNumeric(MainForm.TextBox39.Text) Then
            ' Index 0 keeps cells greater than the rounded threshold, 1 smaller and 2 equal; any
            ' other index leaves str2 Nothing, which gives an empty result below either way.
            Select Case MainForm.ComboBox20.SelectedIndex
                Case 2
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        ' Cells holding "-" or nothing are skipped before conversion, so they
                        ' never pass any comparison.
                        If MainForm.ListView35.Items(index1).SubItems(1).Text <> "-" And MainForm.ListView35.Items(index1).SubItems(1).Text <> "" Then
                            ' Math.Round rounds halves to the even number: 2.5 becomes 2 and 3.5
                            ' becomes 4, so "greater than 2.5" keeps a cell of 3 while "equal to
                            ' 2.5" keeps 2.
                            If CellToLong(MainForm.ListView35.Items(index1), 1, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox39.Text)) Then
                                str2 = str2 & "," & index1

                            End If
                        End If

                    Next
                Case 0
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(index1).SubItems(1).Text <> "-" And MainForm.ListView35.Items(index1).SubItems(1).Text <> "" Then
                            If CellToLong(MainForm.ListView35.Items(index1), 1, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox39.Text)) Then
                                str2 = str2 & "," & index1

                            End If
                        End If

                    Next
                Case 1
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(index1).SubItems(1).Text <> "-" And MainForm.ListView35.Items(index1).SubItems(1).Text <> "" Then
                            If CellToLong(MainForm.ListView35.Items(index1), 1, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox39.Text)) Then
                                str2 = str2 & "," & index1

                            End If
                        End If

                    Next
            End Select
            ' A running list of Nothing here is taken as no earlier filter, and this step's list is
            ' used as it is.
            If clist IsNot Nothing Then
                ' s1(0) is the empty text before the leading comma, so the loop starts at 1.
                s1 = Split(str2, ",")
                x1 = clist
                clist = ""
                For x2 = 1 To UBound(s1, 1)
                    ' Both sides are wrapped in commas so whole indices are compared: with clist
                    ' ",1,13" and str2 ",3,13", ",3," is not in ",1,13," but ",13," is, giving
                    ' ",13".
                    If InStr(x1 & ",", "," & s1(x2) & ",") Then
                        clist = clist & "," & s1(x2)
                    End If

                Next
            Else
                clist = str2 & ""
            End If
        End If

        If MainForm.TextBox38.Text <> "" And IsNumeric(MainForm.TextBox38.Text) Then

            ' Same three comparisons as for column 1, here on column 2 with TextBox38 and
            ' ComboBox19.
            Select Case MainForm.ComboBox19.SelectedIndex

                Case 2
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(index1).SubItems(2).Text <> "-" And MainForm.ListView35.Items(index1).SubItems(2).Text <> "" Then
                            If CellToLong(MainForm.ListView35.Items(index1), 2, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox38.Text)) Then
                                str3 = str3 & "," & index1

                            End If
                        End If

                    Next
                Case 0
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(index1).SubItems(2).Text <> "-" And MainForm.ListView35.Items(index1).SubItems(2).Text <> "" Then
                            If CellToLong(MainForm.ListView35.Items(index1), 2, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox38.Text)) Then
                                str3 = str3 & "," & index1

                            End If
                        End If

                    Next
                Case 1
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(index1).SubItems(2).Text <> "-" And MainForm.ListView35.Items(index1).SubItems(2).Text <> "" Then
                            If CellToLong(MainForm.ListView35.Items(index1), 2, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox38.Text)) Then
                                str3 = str3 & "," & index1

                            End If
                        End If

                    Next
            End Select
            If clist IsNot Nothing Then
                s2 = Split(str3, ",")
                x1 = clist
                clist = ""
                For x2 = 1 To UBound(s2, 1)
                    If InStr(x1 & ",", "," & s2(x2) & ",") Then
                        clist = clist & "," & s2(x2)
                    End If

                Next
            Else
                clist = str3 & ""
            End If
        End If

        If MainForm.TextBox36.Text <> "" And IsNumeric(MainForm.TextBox36.Text) Then

            ' Same three comparisons again, on column 3 with TextBox36 and ComboBox17.
            Select Case MainForm.ComboBox17.SelectedIndex
                Case 2
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(index1).SubItems(3).Text <> "-" And MainForm.ListView35.Items(index1).SubItems(3).Text <> "" Then
                            If CellToLong(MainForm.ListView35.Items(index1), 3, v) AndAlso v = Math.Round(CDbl(MainForm.TextBox36.Text)) Then
                                str4 = str4 & "," & index1

                            End If
                        End If

                    Next
                Case 0
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(index1).SubItems(3).Text <> "-" And MainForm.ListView35.Items(index1).SubItems(3).Text <> "" Then
                            If CellToLong(MainForm.ListView35.Items(index1), 3, v) AndAlso v > Math.Round(CDbl(MainForm.TextBox36.Text)) Then
                                str4 = str4 & "," & index1

                            End If
                        End If

                    Next
                Case 1
                    For index1 = 0 To MainForm.ListView35.Items.Count - 1
                        If MainForm.ListView35.Items(index1).SubItems(3).Text <> "-" And MainForm.ListView35.Items(index1).SubItems(3).Text <> "" Then
                            If CellToLong(MainForm.ListView35.Items(index1), 3, v) AndAlso v < Math.Round(CDbl(MainForm.TextBox36.Text)) Then
                                str4 = str4 & "," & index1

                            End If
                        End If

                    Next
            End Select
            If clist IsNot Nothing Then
                s3 = Split(str4, ",")
                x1 = clist
                clist = ""
                For x2 = 1 To UBound(s3, 1)
                    If InStr(x1 & ",", "," & s3(x2) & ",") Then
                        clist = clist & "," & s3(x2)
                    End If

                Next
            Else
                ' Without & "" here clist can stay Nothing; Split then gives a single empty
                ' element and nothing is ticked.
                clist = str4
            End If
        End If
        TabControl1.Enabled = True
        ' If no box had input, clist is still Nothing, so no row is ticked or copied.
        Dim SArray = Split(clist, ",")
        ' Ticks left from an earlier run or by hand are cleared first, so only the rows in clist are
        ' ticked and copied.
        For index1 = 0 To MainForm.ListView35.Items.Count - 1
            MainForm.ListView35.Items(index1).Checked = False
        Next

        ' Starting at 1 skips the empty element before the leading comma.
        For index1 = 1 To UBound(SArray, 1)

            ' Only ticks rows in the main list.
            MainForm.ListView35.Items(CInt(SArray(index1))).Checked = True

        Next
        ' Reads the check marks set above, so copies keep ListView35's row order whatever order
        ' the indices were listed in.
        For index1 = 0 To MainForm.ListView35.Items.Count - 1

            ' isexit is set by Button1_Click, which can run while DoEvents pumps messages; rows
            ' copied before the stop stay in both lists.
            If isexit Then
                Exit For
            End If
            If MainForm.ListView35.Items(index1).Checked Then
                ' Messages are pumped only on ticked rows whose index is a multiple of 10, so a
                ' run that meets no such row does not yield and a click waits until it ends.
                If index1 Mod 10 = 0 Then My.Application.DoEvents()
                ListView5.Items.Add(MainForm.ListView35.Items(index1).Clone)
                ListView15.Items.Add(MainForm.ListView35.Items(index1).Clone)
                status2.Text = ListView5.Items.Count
            End If

        Next

        Timer1.Enabled = False
        ' isdo is cleared on both ways a run ends: here when the loop finishes, and in
        ' Button1_Click when it is stopped.
        isdo = False
        status1.Text = "已完成"

    End Sub
    ''' <summary>
    ''' Stops a run by setting isexit for the copy loop and resets the same state Filter5 resets at
    ''' its end, so the status reads done before the stopped loop returns.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        isexit = True
        Timer1.Enabled = False
        isdo = False
        status1.Text = "已完成"
        TabControl1.Enabled = True
    End Sub
#End Region
End Class
End Namespace
