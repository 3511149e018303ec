Imports LinkBase.CommonFun
Imports LinkBase.PublicVariable
Imports LinkBase.SysModule

Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives a clone of each checked page; its node count drives the progress bar, and clicking
    ''' a node lists its "$"-separated Tag entries.
    ''' </summary>
    Friend WithEvents TreeView6 As System.Windows.Forms.TreeView
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox


End Class
End Namespace
