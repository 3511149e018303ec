''' <summary>
''' An about dialog whose text comes from shared values: on load it shows SoftUrl in the link label
''' and builds the title and description from SoftName, SoftInfo and ver, adding BaseName after
''' SoftName unless SoftName equals one fixed name. Clicking the link label opens its text through
''' the Windows shell. A second button starts the system information tool.
''' </summary>
Public Class About
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closing a dialog keeps this instance alive (not disposed) so it can be shown again.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Any error from starting the tool is ignored, so the click then does nothing.
        On Error Resume Next
        Process.Start("MSInfo32.exe")
    End Sub
    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = SoftUrl
        If SoftName = "亿奇SEO工具" Then
            TextBox1.Text = SoftName & "，" & SoftInfo
            Label1.Text = SoftName & " V" & ver
        Else
            TextBox1.Text = SoftName & BaseName & "，" & SoftInfo
            Label1.Text = SoftName & BaseName & " V" & ver
        End If
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        With Label2
            ' The "Open" verb passes the label's text to the shell, which opens it with its
            ' default handler. A show command of 1 opens that window normally.
            ShellExecute(Me.Handle.ToInt32, "Open", .Text, "", "", 1)
        End With
    End Sub

    Private Sub Label2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        Cursor.Current = Cursors.Hand
        Label2.ForeColor = Color.Blue
    End Sub
End Class
