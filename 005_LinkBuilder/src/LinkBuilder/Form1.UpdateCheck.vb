' Checks for a newer release and handles a few form controls. When WebBrowser2 finishes loading,
' the values of its page's "prever" and "ver" elements are compared numerically with the local ver
' field. A newer prever only shows a manual-download notice; otherwise a newer ver offers to
' launch the updater and end the program. Double-clicking a ListView17 row opens its text as an
' http address, and CheckBox20 will not stay checked while lblver shows the free-edition text.
Imports System
Imports System.Data.OleDb
Imports System.Management
Imports System.Net.Sockets
Imports System.Web


Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Delegate Sub SetTextDelegate(ByVal k As String, ByVal d As String)
    Private Delegate Sub SetTextDelegate0(ByVal k As String, ByVal d As String)
    Private Delegate Sub SetDelegate()
    Private Delegate Sub SetTextDelegate1(ByVal k As String, ByVal v1 As String, ByVal v2 As String)
    Private Delegate Sub SetTextDelegate2(ByVal k As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
    Private Delegate Sub SetTextDelegate3(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String, ByVal v7 As String, ByVal v8 As String, ByVal v9 As String, ByVal v10 As String, ByVal v11 As String, ByVal v12 As String)
    Private Delegate Sub SetTextDelegate4(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String)
    Private Delegate Sub SetTextDelegate5(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String)
    Private Delegate Sub SetTextDelegate6(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String, ByVal v5 As String, ByVal v6 As String, ByVal v7 As String)

#Region "打开网页"

    ''' <summary>
    ''' Both elements must exist or nothing happens. remotever is stored even when no upgrade
    ''' follows.
    ''' </summary>
    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted
        Dim hh As String = WebBrowser2.Document.Body.InnerHtml
        Dim preverElement As System.Windows.Forms.HtmlElement = WebBrowser2.Document.GetElementById("prever")
        Dim verElement As System.Windows.Forms.HtmlElement = WebBrowser2.Document.GetElementById("ver")
        If preverElement Is Nothing OrElse verElement Is Nothing Then
            Exit Sub
        End If
        Dim prever As String = preverElement.GetAttribute("value")
        ' An empty prever becomes "0.1" so that CDbl gets a number; a non-numeric prever still
        ' makes CDbl throw.
        If prever = "" Then
            prever = "0.1"
        End If
        remotever = verElement.GetAttribute("value")

        ' prever takes precedence: if it beats ver, the automatic path below is never tried,
        ' whatever remotever is. Example: ver 2.0, prever 2.5 and remotever 3.0 give only the
        ' notice.
        If CDbl(prever) > CDbl(ver) Then
            ' The notice differs by whether SoftKey is set: contact support, or log in and
            ' download.
            If SoftKey <> "" Then
                MsgBox("发现新版本v" & prever & "可用，本次升级不支持自动更新，" & vbCrLf & "请联系软件客服下载最新版软件。", vbInformation, "提示")
            Else
                MsgBox("发现新版本v" & prever & "可用，本次升级不支持自动更新，" & vbCrLf & "请登陆软件后，在软件桌面全新下载最新版软件。", vbInformation, "提示")
            End If

        ElseIf IsNumeric(remotever) Then
            If CDbl(remotever) > CDbl(ver) Then
                If MsgBox("发现新版本可用，是否现在升级？", vbYesNo, "提示") = vbYes Then
                    ' The updater is started from the startup folder, and End then stops this
                    ' process at once, without normal form closing.
                    Shell(Application.StartupPath & "\在线升级.exe", AppWinStyle.NormalFocus)
                    End
                End If
            End If
        End If
    End Sub

    Private Sub ListView17_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView17.DoubleClick
        If ListView17.SelectedItems.Count > 0 Then
            ShellExecute(Me.Handle.ToInt32, "open", "http://" & ListView17.SelectedItems(0).Text.ToLower.ToString.Replace("http://", ""), String.Empty, String.Empty, 1)
        End If
    End Sub

    Private Sub ListView17_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView17.SelectedIndexChanged

    End Sub

    Private Sub ListView8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView8.SelectedIndexChanged

    End Sub

    Private Sub GroupBox12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox12.Click

    End Sub

    Private Sub TabPage7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage7.Click

    End Sub

    Private Sub TabPage8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage8.Click

    End Sub

    Private Sub CheckBox20_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox20.CheckedChanged
        ' Unchecking inside this CheckedChanged handler raises it again, but the unchecked state
        ' passes through without a message.
        If Me.lblver.Text = "免费版" Then
            If CheckBox20.Checked = True Then
                CheckBox20.Checked = False
                MsgBox("免费版不支持此功能！请升级正式版。", vbInformation, "提示")
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
