' Declares fields for part of Form1's window: check boxes, combo boxes, labels, list views and
' their column headers, date pickers, panels, two timers, a tool strip with its buttons, a web
' browser and a numeric up-down, plus one private HtmlDocument. Because Form1 is partial, these
' fields join the same class as its other parts and share one instance's state. Each field is
' WithEvents, so methods with Handles clauses on it stay bound to whatever object the field
' currently holds.
Imports System.Data.OleDb
Imports System.Web
Imports System.Threading
Imports System.Threading.Thread

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls directly, not only Form1's
    ''' own methods.
    ''' </summary>
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents ListView27 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader125 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents ListView28 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader124 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader126 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader127 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader128 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader129 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader130 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Splitter7 As System.Windows.Forms.Splitter
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents cks_bing As System.Windows.Forms.CheckBox
    Friend WithEvents cks_youdao As System.Windows.Forms.CheckBox
    Friend WithEvents cks_soso As System.Windows.Forms.CheckBox
    Friend WithEvents cks_sogou As System.Windows.Forms.CheckBox
    Friend WithEvents cks_yahoo As System.Windows.Forms.CheckBox
    Friend WithEvents cks_google As System.Windows.Forms.CheckBox
    Friend WithEvents cks_baidu As System.Windows.Forms.CheckBox
    Friend WithEvents ListView29 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader131 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Visual Basic identifiers may use Unicode letters, so this name is legal; every Handles
    ''' clause or reference must spell it exactly.
    ''' </summary>
    Friend WithEvents 升级正式版 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch the controls
    ''' here without Invoke, but a slow handler freezes the form.
    ''' </summary>
    Friend WithEvents Timer11 As System.Windows.Forms.Timer
    Friend WithEvents Timer12 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents WebBrowser4 As System.Windows.Forms.WebBrowser
    Friend WithEvents 全选AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal kept between Minimum and Maximum, so reading it as an integer needs a
    ''' conversion.
    ''' </summary>
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label35 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes this field private to Form1; assigning a new document moves
    ''' Handles-bound handlers to it, and Nothing unbinds them.
    ''' </summary>
    Dim WithEvents msdoc As HtmlDocument

End Class
