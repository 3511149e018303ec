Namespace ZalleNix
    ''' <summary>
    ''' Keyword filter of the common mining tab (BaseKws case 0): TextBox1 holds words a keyword must
    ''' contain, TextBox2 words it must not contain, one a line; ComboBox1/2 choose "any one" (0) or
    ''' "all" (1). A box takes part only while its CheckBox has enabled it.
    ''' </summary>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Public Class FrmFilter0
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' TextBox1 starts disabled and only CheckBox1_CheckedChanged enables it, so its words
        ''' count only after CheckBox1 is ticked.
        ''' </summary>
        Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
        ''' <summary>
        ''' InitializeComponent adds the two items but sets no selection, so SelectedIndex reads -1
        ''' until a choice is made.
        ''' </summary>
        Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
        Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
        ''' <summary>
        ''' Button1 is the AcceptButton, but both text boxes take Enter as a new line, so Enter
        ''' closes the form only from the other controls.
        ''' </summary>
        Friend WithEvents Button1 As System.Windows.Forms.Button

        Private Sub InitializeComponent()
            Me.CheckBox1 = New System.Windows.Forms.CheckBox
            Me.CheckBox1.Name = "CheckBox1"
            Me.CheckBox2 = New System.Windows.Forms.CheckBox
            Me.CheckBox2.Name = "CheckBox2"
            Me.TextBox1 = New System.Windows.Forms.TextBox
            Me.TextBox1.Name = "TextBox1"
            Me.TextBox2 = New System.Windows.Forms.TextBox
            Me.TextBox2.Name = "TextBox2"
            Me.ComboBox1 = New System.Windows.Forms.ComboBox
            Me.ComboBox1.Name = "ComboBox1"
            Me.ComboBox2 = New System.Windows.Forms.ComboBox
            Me.ComboBox2.Name = "ComboBox2"
            Me.Button1 = New System.Windows.Forms.Button
            Me.Button1.Name = "Button1"
            Me.SuspendLayout()
            Me.CheckBox1.Location = New System.Drawing.Point(12, 12)
            Me.CheckBox1.Size = New System.Drawing.Size(150, 20)
            Me.CheckBox1.Text = "只保留包含以下词的关键词"
            Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ComboBox1.Items.AddRange(New Object() {"包含任意一个", "包含全部"})
            Me.ComboBox1.Location = New System.Drawing.Point(170, 10)
            Me.ComboBox1.Size = New System.Drawing.Size(110, 20)
            Me.TextBox1.Enabled = False
            Me.TextBox1.Multiline = True
            Me.TextBox1.AcceptsReturn = True
            Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.TextBox1.Location = New System.Drawing.Point(12, 36)
            Me.TextBox1.Size = New System.Drawing.Size(268, 90)
            Me.CheckBox2.Location = New System.Drawing.Point(12, 136)
            Me.CheckBox2.Size = New System.Drawing.Size(150, 20)
            Me.CheckBox2.Text = "去掉包含以下词的关键词"
            Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ComboBox2.Items.AddRange(New Object() {"包含任意一个", "包含全部"})
            Me.ComboBox2.Location = New System.Drawing.Point(170, 134)
            Me.ComboBox2.Size = New System.Drawing.Size(110, 20)
            Me.TextBox2.Enabled = False
            Me.TextBox2.Multiline = True
            Me.TextBox2.AcceptsReturn = True
            Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.TextBox2.Location = New System.Drawing.Point(12, 160)
            Me.TextBox2.Size = New System.Drawing.Size(268, 90)
            Me.Button1.Location = New System.Drawing.Point(205, 260)
            Me.Button1.Size = New System.Drawing.Size(75, 23)
            Me.Button1.Text = "确定"
            Me.AcceptButton = Me.Button1
            Me.ClientSize = New System.Drawing.Size(292, 292)
            Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckBox1, Me.ComboBox1, Me.TextBox1, Me.CheckBox2, Me.ComboBox2, Me.TextBox2, Me.Button1})
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "关键词过滤设置"
            Me.ResumeLayout(False)
        End Sub

        Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
            ' Only Enabled changes, and text typed earlier stays after unticking, so a reader must
            ' test CheckBox1 rather than the text.
            TextBox1.Enabled = CheckBox1.Checked
        End Sub

        Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
            TextBox2.Enabled = CheckBox2.Checked
        End Sub

        Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
            ' No DialogResult is set. Under ShowDialog, Close only hides the form, and the choices
            ' stay in the controls for the caller to read.
            Me.Close()
        End Sub
    End Class

    ''' <summary>The same filter for the batch mining tab (BaseKws case 2).</summary>
    Public Class FrmFilter1
        Inherits FrmFilter0
    End Class

    ''' <summary>
    ''' The same filter for the multi-thread tab; pkws shows the seed keyword, and with CheckBox1
    ''' ticked a new seed becomes the word to contain (MainForm Button75).
    ''' </summary>
    Public Class FrmFilter2
        Inherits FrmFilter0
        Friend WithEvents pkws As System.Windows.Forms.Label

        Public Sub New()
            MyBase.New()
            ' The label spans x 12 to 197, which keeps it left of Button1 at x 205.
            Me.pkws = New System.Windows.Forms.Label
            Me.pkws.Name = "pkws"
            Me.pkws.Location = New System.Drawing.Point(12, 265)
            Me.pkws.Size = New System.Drawing.Size(185, 18)
            Me.Controls.Add(Me.pkws)
        End Sub
    End Class
End Namespace
