''' <summary>
''' The add-link dialog that ToolStripMenuItem8 opens (Form1.7.vb). Its caller only shows it.
''' </summary>
Public Class AddLink

End Class
