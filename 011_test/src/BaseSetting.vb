''' <summary>
''' The settings dialog that the 软件基本设置 menu opens (MainForm.12.vb). Its callers only show it.
''' </summary>
Public Class BaseSetting

End Class
