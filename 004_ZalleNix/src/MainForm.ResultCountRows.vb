' Writes a newly fetched figure back into paired keyword list views on the form, and can be called
' from any thread. SetKwsInfos1 re-invokes itself on the UI thread when needed, then picks one
' pair of list views by the selected tab: TabControl1 index 3, then index 2, then TabControl2
' index 0, otherwise the last pair. In that pair it finds the row, rebuilds the trailing columns
' with v1 and the row's kept old value, and appends a score from GetSeoZs. Both views in a pair
' are addressed by the same row index, so their rows must stay in the same order.
Imports System.Data.OleDb
Imports BaiduIndex.SEOUtil
Imports BaiduIndex
Imports Microsoft.Win32
Imports ZalleNix.BaseKws
Imports System.Management
Imports System.Windows.Forms
Imports System.Security.Permissions

Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' v0 is either a row's key text or a numeric row index, and v1 is the new figure. v2 is read
    ''' only in the TabControl2 branch, as a second key. The parameters have no declared type, so
    ''' they arrive as Object.
    ''' </summary>
    Private Sub SetKwsInfos1(ByVal v0, ByVal v1, ByVal v2)


        Dim indexInt As Integer

        ' Invoke blocks the worker until the UI thread has run this method again with the same
        ' three arguments, and that second call takes the Else branch.
        If Me.InvokeRequired Then
            Dim d As New SetTextDelegate0(AddressOf SetKwsInfos1)
            Me.Invoke(d, New Object() {v0, v1, v2})
        Else

            Try

                ' The branches are tested in order, so TabControl2 is consulted only when
                ' TabControl1 is on neither index 3 nor index 2.
                If Me.TabControl1.SelectedIndex = 3 Then
                    ' Text such as "12" counts as numeric here, so it is used as a row index
                    ' rather than matched as a key.
                    If Not IsNumeric(v0) Then
                        For i As Integer = 0 To Me.ListView22.Items.Count - 1
                            If Me.ListView22.Items(i).Text.Trim = CStr(v0) Then
                                indexInt = i
                                Exit For
                            End If
                        Next
                    Else
                        indexInt = v0

                    End If

                    ' ss saves the old column 3 before that column is removed, so the value
                    ' survives the rebuild. Columns are removed from 5 down to 2 so each index
                    ' still names an original column. The row therefore needs at least six
                    ' subitems; otherwise the exception is caught and discarded. Afterwards,
                    ' column 2 holds v1 and column 3 holds ss.
                    Dim ss As String = Me.ListView22.Items(indexInt).SubItems(3).Text
                    Me.ListView22.Items(indexInt).SubItems.RemoveAt(5)
                    Me.ListView22.Items(indexInt).SubItems.RemoveAt(4)
                    Me.ListView22.Items(indexInt).SubItems.RemoveAt(3)
                    Me.ListView22.Items(indexInt).SubItems.RemoveAt(2)
                    Me.ListView22.Items(indexInt).SubItems.Add(v1)
                    Me.ListView22.Items(indexInt).SubItems.Add(ss)
                    Me.ListView23.Items(indexInt).SubItems.RemoveAt(5)
                    Me.ListView23.Items(indexInt).SubItems.RemoveAt(4)
                    Me.ListView23.Items(indexInt).SubItems.RemoveAt(3)
                    Me.ListView23.Items(indexInt).SubItems.RemoveAt(2)
                    Me.ListView23.Items(indexInt).SubItems.Add(v1)
                    Me.ListView23.Items(indexInt).SubItems.Add(ss)

                    Dim searchnum, PVal As String
                    searchnum = ss
                    ' A missing figure ("", "0", "-1") in either value skips the ratio, which also keeps
                    ' the divisor from being zero. The score column then gets "0", so the row keeps its columns.
                    If Val(searchnum) > 0 And Val(v1) > 0 Then
                        ' Example: ss "5000" and v1 "200" give 5000 / 200 * 10000 = 250000, stored
                        ' as the text "250000" and passed to GetSeoZs. Because "/" yields a
                        ' Double, a ratio such as 3 / 7 produces fractional text.
                        PVal = CLng(searchnum) / CLng(v1) * 10000
                        Dim zs As Decimal = GetSeoZs(PVal)

                        Me.ListView22.Items(indexInt).SubItems.Add(zs)

                        Me.ListView23.Items(indexInt).SubItems.Add(zs)

                    Else

                        Me.ListView22.Items(indexInt).SubItems.Add("0")
                        Me.ListView23.Items(indexInt).SubItems.Add("0")
                    End If
                    ' Only this branch appends today's date, as the last column after the score.
                    Me.ListView22.Items(indexInt).SubItems.Add(Date.Today)

                    Me.ListView23.Items(indexInt).SubItems.Add(Date.Today)
                    ' DoEvents handles the pending window messages so the edited rows repaint
                    ' while the caller keeps working.
                    My.Application.DoEvents()
                ElseIf Me.TabControl1.SelectedIndex = 2 Then
                    If Not IsNumeric(v0) Then
                        For i As Integer = 0 To Me.ListView8.Items.Count - 1
                            If Me.ListView8.Items(i).Text.Trim = CStr(v0) Then
                                indexInt = i
                                Exit For
                            End If
                        Next
                    Else
                        indexInt = v0

                    End If

                    ' This layout is one column narrower: ss comes from column 2, and columns 3 to
                    ' 1 are removed, so column 1 becomes v1 and column 2 becomes ss.
                    Dim ss As String = Me.ListView8.Items(indexInt).SubItems(2).Text
                    Me.ListView8.Items(indexInt).SubItems.RemoveAt(3)
                    Me.ListView8.Items(indexInt).SubItems.RemoveAt(2)
                    Me.ListView8.Items(indexInt).SubItems.RemoveAt(1)

                    Me.ListView8.Items(indexInt).SubItems.Add(v1)
                    Me.ListView8.Items(indexInt).SubItems.Add(ss)
                    Me.ListView26.Items(indexInt).SubItems.RemoveAt(3)
                    Me.ListView26.Items(indexInt).SubItems.RemoveAt(2)
                    Me.ListView26.Items(indexInt).SubItems.RemoveAt(1)
                    Me.ListView26.Items(indexInt).SubItems.Add(v1)
                    Me.ListView26.Items(indexInt).SubItems.Add(ss)
                    Dim searchnum, PVal As String
                    searchnum = ss
                    ' A missing figure ("", "0", "-1") gives the score "0", so the row keeps its columns.
                    If Val(searchnum) > 0 And Val(v1) > 0 Then
                        PVal = CLng(searchnum) / CLng(v1) * 10000
                        Dim zs As Decimal = GetSeoZs(PVal)

                        Me.ListView8.Items(indexInt).SubItems.Add(zs)

                        Me.ListView26.Items(indexInt).SubItems.Add(zs)

                    Else

                        Me.ListView8.Items(indexInt).SubItems.Add("0")

                        Me.ListView26.Items(indexInt).SubItems.Add("0")
                    End If

                    My.Application.DoEvents()
                ElseIf Me.TabControl2.SelectedIndex = 0 Then
                    If Not IsNumeric(v0) Then
                        For i As Integer = 0 To Me.ListView1.Items.Count - 1
                            ' A row matches only when column 0 equals v0 and column 1 equals v2,
                            ' with both sides trimmed. The other branches trim only the row's
                            ' text.
                            If Me.ListView1.Items(i).Text.Trim = CStr(v0).Trim And Me.ListView1.Items(i).SubItems(1).Text.Trim = CStr(v2).Trim Then
                                indexInt = i
                                Exit For
                            End If
                        Next
                    Else
                        indexInt = v0

                    End If

                    ' ss is taken from column 3 before columns 4 to 2 are removed, so column 2
                    ' ends up as v1, column 3 as ss and column 4 as the score.
                    Dim ss As String = Me.ListView1.Items(indexInt).SubItems(3).Text
                    Me.ListView1.Items(indexInt).SubItems.RemoveAt(4)
                    Me.ListView1.Items(indexInt).SubItems.RemoveAt(3)
                    Me.ListView1.Items(indexInt).SubItems.RemoveAt(2)
                    Me.ListView1.Items(indexInt).SubItems.Add(v1)
                    Me.ListView1.Items(indexInt).SubItems.Add(ss)
                    Me.ListView24.Items(indexInt).SubItems.RemoveAt(4)
                    Me.ListView24.Items(indexInt).SubItems.RemoveAt(3)
                    Me.ListView24.Items(indexInt).SubItems.RemoveAt(2)
                    Me.ListView24.Items(indexInt).SubItems.Add(v1)
                    Me.ListView24.Items(indexInt).SubItems.Add(ss)

                    My.Application.DoEvents()

                    Dim searchnum, PVal As String
                    searchnum = ss
                    If Val(searchnum) > 0 And Val(v1) > 0 Then
                        PVal = CLng(searchnum) / CLng(v1) * 10000
                        Dim zs As Decimal = GetSeoZs(PVal)

                        Me.ListView1.Items(indexInt).SubItems.Add(zs)

                        Me.ListView24.Items(indexInt).SubItems.Add(zs)

                    Else

                        Me.ListView1.Items(indexInt).SubItems.Add("0")

                        Me.ListView24.Items(indexInt).SubItems.Add("0")
                    End If

                    My.Application.DoEvents()
                Else
                    ' This is the fallback pair, ListView33 and ListView32, with the same narrower
                    ' column layout as the tab index 2 branch.
                    If Not IsNumeric(v0) Then
                        For i As Integer = 0 To Me.ListView33.Items.Count - 1
                            If Me.ListView33.Items(i).Text.Trim = CStr(v0) Then
                                indexInt = i
                                Exit For
                            End If
                        Next
                    Else
                        indexInt = v0

                    End If

                    Dim ss As String = Me.ListView33.Items(indexInt).SubItems(2).Text
                    Me.ListView33.Items(indexInt).SubItems.RemoveAt(3)
                    Me.ListView33.Items(indexInt).SubItems.RemoveAt(2)
                    Me.ListView33.Items(indexInt).SubItems.RemoveAt(1)
                    Me.ListView33.Items(indexInt).SubItems.Add(v1)
                    Me.ListView33.Items(indexInt).SubItems.Add(ss)
                    Me.ListView32.Items(indexInt).SubItems.RemoveAt(3)
                    Me.ListView32.Items(indexInt).SubItems.RemoveAt(2)
                    Me.ListView32.Items(indexInt).SubItems.RemoveAt(1)
                    Me.ListView32.Items(indexInt).SubItems.Add(v1)
                    Me.ListView32.Items(indexInt).SubItems.Add(ss)

                    Dim searchnum, PVal As String
                    searchnum = ss
                    ' The same guard as in the other branches applies: a figure of zero or less,
                    ' or one with no leading number, skips the division and writes "0" as the
                    ' score.
                    If Val(searchnum) > 0 And Val(v1) > 0 Then
                        PVal = CLng(searchnum) / CLng(v1) * 10000
                        Dim zs As Decimal = GetSeoZs(PVal)

                        Me.ListView33.Items(indexInt).SubItems.Add(zs)

                        Me.ListView32.Items(indexInt).SubItems.Add(zs)

                    Else

                        Me.ListView33.Items(indexInt).SubItems.Add("0")

                        Me.ListView32.Items(indexInt).SubItems.Add("0")

                    End If

                    My.Application.DoEvents()

                End If

            Catch ex As Exception

            End Try

        End If

    End Sub

End Class
End Namespace
