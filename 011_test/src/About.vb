''' <summary>
''' Shows the program's name, version, web address and description, all read from shared values when
''' the form loads. Clicking the address label hands its text to the shell's "Open" verb with show
''' command 1, and moving the mouse over the label sets a hand cursor and turns its text blue. The
''' second button launches MSInfo32.exe with any launch error ignored, and the first button closes
''' the form.
''' </summary>
Public Class About
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        System.Diagnostics.Process.Start("MSInfo32.exe")

    End Sub

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = SoftName + BaseName + " V" + ver
        Label2.Text = SoftUrl
        TextBox1.Text = SoftName + BaseName + "，" + SoftInfo
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Call ShellExecute(Me.Handle.ToInt32, "Open", Label2.Text, "", "", 1)
    End Sub


    Private Sub Label2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        System.Windows.Forms.Cursor.Current = Cursors.Hand
        Label2.ForeColor = Color.Blue
    End Sub
End Class
