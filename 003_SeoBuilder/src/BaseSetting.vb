''' <summary>
''' The settings dialog that the 软件基本设置 menu opens (Form1.11.vb). Its caller only shows it.
''' </summary>
Public Class BaseSetting

End Class
