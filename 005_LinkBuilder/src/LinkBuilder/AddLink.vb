Namespace LinkBuilder
''' <summary>
''' The dialog ToolStripMenuItem8 opens to add a friend link to the selected site.
''' </summary>
Public Class AddLink
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "添加友情链接"
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub
End Class
End Namespace
