''' <summary>
''' The change-password dialog that ToolStripMenuItem16 opens (Form1.15.vb). Its caller only shows it.
''' </summary>
Public Class ModifyPwd

End Class
