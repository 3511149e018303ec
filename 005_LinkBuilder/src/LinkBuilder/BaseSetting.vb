Namespace LinkBuilder
''' <summary>
''' The dialog the 软件基本设置 menu item opens.
''' </summary>
Public Class BaseSetting
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "软件基本设置"
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub
End Class
End Namespace
