Namespace ZalleNix
    ''' <summary>
    ''' Settings dialog opened from the settings menu; its third page is auto-save (MainForm
    ''' mnu_autosaveset opens it there, mnu_autosave keeps CheckBox4 in step).
    ''' </summary>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Public Class BaseSetting
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The tab control holds three pages, and only the third, TabPage3, receives a control.
        ''' </summary>
        Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
        Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
        Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
        Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
        ''' <summary>
        ''' CheckBox4 is the only control on the auto-save page.
        ''' </summary>
        Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
        Friend WithEvents Button1 As System.Windows.Forms.Button

        Private Sub InitializeComponent()
            Me.TabControl1 = New System.Windows.Forms.TabControl
            Me.TabControl1.Name = "TabControl1"
            Me.TabPage1 = New System.Windows.Forms.TabPage
            Me.TabPage1.Name = "TabPage1"
            Me.TabPage2 = New System.Windows.Forms.TabPage
            Me.TabPage2.Name = "TabPage2"
            Me.TabPage3 = New System.Windows.Forms.TabPage
            Me.TabPage3.Name = "TabPage3"
            Me.CheckBox4 = New System.Windows.Forms.CheckBox
            Me.CheckBox4.Name = "CheckBox4"
            Me.Button1 = New System.Windows.Forms.Button
            Me.Button1.Name = "Button1"
            Me.SuspendLayout()
            Me.TabPage1.Text = "常规设置"
            Me.TabPage2.Text = "网络设置"
            Me.TabPage3.Text = "自动保存"
            Me.CheckBox4.Location = New System.Drawing.Point(16, 16)
            Me.CheckBox4.Size = New System.Drawing.Size(240, 20)
            Me.CheckBox4.Text = "挖掘完成后自动保存结果"
            Me.TabPage3.Controls.Add(Me.CheckBox4)
            Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3})
            Me.TabControl1.Location = New System.Drawing.Point(8, 8)
            Me.TabControl1.Size = New System.Drawing.Size(360, 220)
            Me.Button1.Location = New System.Drawing.Point(293, 236)
            Me.Button1.Size = New System.Drawing.Size(75, 23)
            Me.Button1.Text = "确定"
            Me.ClientSize = New System.Drawing.Size(376, 268)
            Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1, Me.Button1})
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "软件基本设置"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The 确定 button only closes the form, and this handler reads no control.
        ''' </summary>
        Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
            Me.Close()
        End Sub
    End Class

    ''' <summary>Search-engine blocking settings, opened from the settings menu.</summary>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Public Class sesetting
        Inherits System.Windows.Forms.Form

        Private Sub InitializeComponent()
            Me.ClientSize = New System.Drawing.Size(320, 200)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "搜索引擎屏蔽设置"
        End Sub
    End Class
End Namespace
