Namespace ZalleNix
Partial Public Class FrmFilter
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ' Any runtime error, such as a cell that is not a number, skips only the failing statement
        ' and the click carries on, so a filter can half apply instead of stopping.
        On Error Resume Next
        Dim i%, tmp$
        tmp = ""

        ' Checked marks the rows to keep for the keep-filter below, so marks left from an earlier
        ' run are cleared first.
        For i = 0 To Me.ListView4.Items.Count - 1
            Me.ListView4.Items(i).Checked = False
        Next

        If Me.TextBox20.Text <> "" Then
            Select Case Me.ComboBox20.SelectedIndex
                Case 0
                    For i = 0 To Me.ListView4.Items.Count - 1
                        ' Only the whole text is trimmed, not each term. An empty term, as in
                        ' "a##b" or a trailing '#', is found in every keyword by InStr.
                        Dim t As Object = Me.TextBox20.Text.Trim.ToLower.Split(New [Char]() {"#"c})
                        For j = 0 To UBound(t)
                            ' Without Exit For, a keyword holding two terms is listed twice. That
                            ' is harmless here because checking a row twice changes nothing.
                            If InStr(Me.ListView4.Items(i).Text, t(j)) Then
                                tmp = tmp & "," & i
                            End If
                        Next
                    Next

                    Dim tmp2
                    tmp2 = Split(tmp, ",")

                    ' tmp starts with ",", so element 0 of the split is always empty and the loop
                    ' starts at 1. With no match, UBound is 0 and nothing is checked.
                    For i = 1 To UBound(tmp2)
                        Me.ListView4.Items(CInt(tmp2(i))).Checked = True
                    Next


' The For bound is read only once and each removal shifts later rows up, so the scan restarts from
' the top after every removal.
Status0:
                    i = 0
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).Checked = False Then
                            Me.ListView4.Items.Remove(Me.ListView4.Items(i))
                            GoTo Status0
                        End If
                    Next

                    ' Clears the keep marks so the next run starts with every row unchecked.
                    For i = 0 To Me.ListView4.Items.Count - 1
                        Me.ListView4.Items(i).Checked = False
                    Next


                Case 1
                    For i = 0 To Me.ListView4.Items.Count - 1
                        Dim t As Object = Me.TextBox20.Text.Trim.ToLower.Split(New [Char]() {"#"c})
                        For j = 0 To UBound(t)
                            If InStr(Me.ListView4.Items(i).Text, t(j)) > 0 Then
                                tmp = tmp & "," & i
                                ' Exit For keeps each index listed once. The shifted removal below
                                ' needs distinct indices in ascending order.
                                Exit For
                            End If
                        Next
                    Next

                    Dim tmp2
                    tmp2 = Split(tmp, ",")

                    For i = 1 To UBound(tmp2)
                        ' The nth removal has already moved the later rows up n-1 places. With
                        ' matches at 2 and 5, this removes 2 - 1 + 1 = 2, then 5 - 2 + 1 = 4,
                        ' which is the old row 5.
                        Me.ListView4.Items.Remove(Me.ListView4.Items(CInt(tmp2(i)) - i + 1))
                    Next


            End Select
        End If

        ' Each metric filter collects indices against the list left by the filters before it.
        ' Reusing the old list would remove the wrong rows.
        tmp = ""

        If Me.TextBox19.Text <> "" And IsNumeric(Me.TextBox19.Text) Then
            Select Case Me.ComboBox19.SelectedIndex
                ' Index 2 is "equal" and drops every row that differs. Index 0 is "greater than"
                ' and drops rows at or below the value. Index 1 is "less than" and drops rows at
                ' or above it.
                Case 2
                    For i = 0 To Me.ListView4.Items.Count - 1
                        ' Cells holding "-" or nothing are always kept, whatever the condition.
                        If Me.ListView4.Items(i).SubItems(2).Text <> "-" And Me.ListView4.Items(i).SubItems(2).Text <> "" Then
                            ' Thousands separators are stripped before converting, so "1,234"
                            ' compares as 1234.
                            If CLng(Replace(Me.ListView4.Items(i).SubItems(2).Text, ",", "")) <> CInt(Me.TextBox19.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 0
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(2).Text <> "-" And Me.ListView4.Items(i).SubItems(2).Text <> "" Then
                            If CLng(Replace(Me.ListView4.Items(i).SubItems(2).Text, ",", "")) <= CInt(Me.TextBox19.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 1
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(2).Text <> "-" And Me.ListView4.Items(i).SubItems(2).Text <> "" Then
                            If CLng(Replace(Me.ListView4.Items(i).SubItems(2).Text, ",", "")) >= CLng(Me.TextBox19.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

            End Select
        End If

        Dim tmp3
        tmp3 = Split(tmp, ",")

        ' If this filter matched nothing, the split has one empty element and no row is removed.
        For i = 1 To UBound(tmp3)
            Me.ListView4.Items.Remove(Me.ListView4.Items(CInt(tmp3(i)) - i + 1))
        Next

        tmp = ""

        If Me.TextBox18.Text <> "" And IsNumeric(Me.TextBox18.Text) Then
            Select Case Me.ComboBox18.SelectedIndex
                Case 2
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(3).Text <> "-" And Me.ListView4.Items(i).SubItems(3).Text <> "" Then
                            If CLng(Replace(Me.ListView4.Items(i).SubItems(3).Text, ",", "")) <> CLng(Me.TextBox18.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 0
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(3).Text <> "-" And Me.ListView4.Items(i).SubItems(3).Text <> "" Then
                            If CLng(Replace(Me.ListView4.Items(i).SubItems(3).Text, ",", "")) <= CLng(Me.TextBox18.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 1
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(3).Text <> "-" And Me.ListView4.Items(i).SubItems(3).Text <> "" Then
                            If CLng(Replace(Me.ListView4.Items(i).SubItems(3).Text, ",", "")) >= CLng(Me.TextBox18.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

            End Select
        End If

        tmp3 = Split(tmp, ",")

        For i = 1 To UBound(tmp3)
            Me.ListView4.Items.Remove(Me.ListView4.Items(CInt(tmp3(i)) - i + 1))
        Next

        tmp = ""

        If Me.TextBox17.Text <> "" And IsNumeric(Me.TextBox17.Text) Then
            Select Case Me.ComboBox17.SelectedIndex
                Case 2
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(4).Text <> "-" And Me.ListView4.Items(i).SubItems(4).Text <> "" Then
                            If CLng(Replace(Me.ListView4.Items(i).SubItems(4).Text, ",", "")) <> CLng(Me.TextBox17.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 0
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(4).Text <> "-" And Me.ListView4.Items(i).SubItems(4).Text <> "" Then
                            If CLng(Replace(Me.ListView4.Items(i).SubItems(4).Text, ",", "")) <= CLng(Me.TextBox17.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 1
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(4).Text <> "-" And Me.ListView4.Items(i).SubItems(4).Text <> "" Then
                            If CLng(Replace(Me.ListView4.Items(i).SubItems(4).Text, ",", "")) >= CLng(Me.TextBox17.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

            End Select
        End If

        tmp3 = Split(tmp, ",")

        For i = 1 To UBound(tmp3)
            Me.ListView4.Items.Remove(Me.ListView4.Items(CInt(tmp3(i)) - i + 1))
        Next

        tmp = ""

        If Me.TextBox16.Text <> "" And IsNumeric(Me.TextBox16.Text) Then
            Select Case Me.ComboBox16.SelectedIndex
                Case 2
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(5).Text <> "-" And Me.ListView4.Items(i).SubItems(5).Text <> "" Then
                            ' This column converts with CDbl, so fractions compare exactly instead
                            ' of being rounded.
                            If CDbl(Replace(Me.ListView4.Items(i).SubItems(5).Text, ",", "")) <> CDbl(Me.TextBox16.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 0
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(5).Text <> "-" And Me.ListView4.Items(i).SubItems(5).Text <> "" Then
                            If CDbl(Replace(Me.ListView4.Items(i).SubItems(5).Text, ",", "")) <= CDbl(Me.TextBox16.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

                Case 1
                    For i = 0 To Me.ListView4.Items.Count - 1
                        If Me.ListView4.Items(i).SubItems(5).Text <> "-" And Me.ListView4.Items(i).SubItems(5).Text <> "" Then
                            If CDbl(Replace(Me.ListView4.Items(i).SubItems(5).Text, ",", "")) >= CDbl(Me.TextBox16.Text) Then
                                tmp = tmp & "," & i
                            End If
                        End If

                    Next

            End Select
        End If

        tmp3 = Split(tmp, ",")

        For i = 1 To UBound(tmp3)
            Me.ListView4.Items.Remove(Me.ListView4.Items(CInt(tmp3(i)) - i + 1))
        Next
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        ' The caption doubles as the panel's on/off state. This literal must stay identical to the
        ' caption set in the Else branch, or the panel can never be shown again.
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
