Imports System.ComponentModel


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds keyword and rule lists, each with a count dictionary, plus per-keyword detail lists,
    ''' all empty at construction; Dispose frees the component container before the base form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Private list1 As New List(Of String)()
    Private listkws As New List(Of String)()
    Private listkwsstat As New Dictionary(Of String, Int32)()
    Private listkwsinfo As New Dictionary(Of String, List(Of String))()
    Private listrule As New List(Of String)()
    Private listrulestat As New Dictionary(Of String, Int32)()
    Private isread As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        InitSoft()
        InitReg()
        GetConnected()
        dbconn = myConn
        InitWords()
        WebBrowser4.ScriptErrorsSuppressed = True
        WebBrowser4.Navigate(Application.StartupPath & "\loginweb\login.html")
        If SoftKey = "" Then
            WebBrowser5.Navigate("http://update.dalrenix.example/wyc/ver.htm")
        Else
            WebBrowser5.Navigate("http://update.dalrenix.example/wyc/" & SoftKey & "/ver.htm")
        End If
        WebBrowser1.Navigate(Application.StartupPath & "\HTMLedit\editor.htm")
        WebBrowser3.Navigate(Application.StartupPath & "\HTMLedit\editor.htm")
        WebBrowser2.Navigate(Application.StartupPath & "\HTMLedit\blankpage1.htm")
    End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso (Not components Is Nothing) Then
				components.Dispose()
			End If
		Finally
			' In Finally, so the base form is still disposed if releasing components throws.
			MyBase.Dispose(disposing)
		End Try
	End Sub

End Class
