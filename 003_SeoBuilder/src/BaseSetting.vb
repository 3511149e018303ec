''' <summary>
''' The settings dialog that the 软件基本设置 menu opens (003 Form1.MenuCommands.vb, 005 Form1.LinkMarkets.vb, 011 MainForm.Login.vb). Its callers only show it.
''' </summary>
Public Class BaseSetting

End Class
