' A form that works on the rows of ListView5: selecting them all, deleting them, and exporting
' them as a text, HTML or Excel file. Each export menu handler follows the same order: it resets
' SaveFileDialog1, asks for a path, writes the list through a shared helper, then offers to open
' the new file. Button87 opens ContextMenuStrip5, which presumably holds the export items.
Namespace LinkBuilder
Public Class FilterLink

    ''' <summary>
    ''' ANSI shell32 entry used to open an exported file with whatever program the system associates
    ''' with its extension.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, _
    ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' Flag cleared by Button18; nothing else in this form reads or sets it.
    ''' </summary>
    Dim isdo As Boolean
    Dim obj As New ListViewItemComparer
    Dim lastlistview As String
    Dim isexit As Boolean
    Private Sub ListView5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView5.SelectedIndexChanged

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        isdo = False
    End Sub

    Private Sub Button89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button89.Click
        SelectAll(Button89, ListView5)
    End Sub

    Private Sub Button88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button88.Click
        DelListDb(ListView5, "")
    End Sub

    ''' <summary>
    ''' The menu opens on MouseDown, not Click, and e.Location is relative to Button87, so it
    ''' appears right under the pointer.
    ''' </summary>
    Private Sub Button87_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button87.MouseDown
        ContextMenuStrip5.Show(Button87, e.Location)
    End Sub

    Private Sub Button87_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button87.Click

    End Sub

    Private Sub FilterLink_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub mnu_ExportTxt1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ExportTxt1.Click
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        ' Clearing the name first means a cancelled dialog leaves it empty, which the check below
        ' treats as cancel.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        Dim a As String = SaveFileDialog1.FileName
        ' Uses the same helper as the HTML export, with only the third argument changed to True.
        ListviewToHtml(ListView5, a, True, 12)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            Shell("notepad " & a, AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub mnu_ExportHtm1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ExportHtm1.Click
        SaveFileDialog1.Filter = "HTML网页 (*.htm)|*.htm"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        Dim a As String = SaveFileDialog1.FileName
        ListviewToHtml(ListView5, a, False, 12)
        If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            ' A show command of 1 opens the file in a normal window with its default handler.
            ShellExecute(Me.Handle.ToInt32(), "Open", a, "", "", 1)
        End If
    End Sub

    Private Sub mnu_ExportExcel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ExportExcel1.Click
        Dim ret As Boolean = True
        SaveFileDialog1.Filter = "Microsoft Excel (*.xls)|*.xls"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If

        Dim a As String = SaveFileDialog1.FileName
        ' The open prompt appears only when the Excel helper reports success.
        ret = ListviewToExcel(ListView5, a)
        If ret Then
            If MessageBox.Show("导出成功，是否现在打开！", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                ShellExecute(Me.Handle.ToInt32(), "Open", a, "", "", 1)
            End If
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub
End Class
End Namespace
