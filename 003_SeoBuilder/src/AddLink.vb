''' <summary>
''' The add-link dialog that ToolStripMenuItem8 opens (003 Form1.FriendLinks.vb, 005 Form1.LinkResources.vb). Its callers only show it.
''' </summary>
Public Class AddLink

End Class
