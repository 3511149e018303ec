Namespace ZalleNix
Partial Class FrmFilter
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.status1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.status2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.status4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.status3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_exportTxt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_exportHtm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_exportExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button87 = New System.Windows.Forms.Button
        Me.Button88 = New System.Windows.Forms.Button
        Me.Button89 = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader149 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader150 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader151 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader153 = New System.Windows.Forms.ColumnHeader
        Me.ListView11 = New System.Windows.Forms.ListView
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Button23 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.ComboBox8 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.ComboBox9 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.ComboBox10 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ListView12 = New System.Windows.Forms.ListView
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.ComboBox11 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.ComboBox12 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.ComboBox13 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.ComboBox14 = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.ComboBox15 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ListView13 = New System.Windows.Forms.ListView
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Button29 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.ComboBox16 = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.ComboBox17 = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.ComboBox18 = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.ComboBox19 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.ComboBox20 = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.ListView4 = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ListView14 = New System.Windows.Forms.ListView
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.ComboBox21 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.ComboBox23 = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TextBox24 = New System.Windows.Forms.TextBox
        Me.ComboBox24 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TextBox25 = New System.Windows.Forms.TextBox
        Me.ComboBox25 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Button32 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.ListView5 = New System.Windows.Forms.ListView
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ListView15 = New System.Windows.Forms.ListView
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 21)
        '
        'status1
        '
        Me.status1.AutoSize = False
        Me.status1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.status1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.status1.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.status1.Name = "status1"
        Me.status1.Size = New System.Drawing.Size(120, 21)
        Me.status1.Text = "就绪"
        '
        'status2
        '
        Me.status2.AutoSize = False
        Me.status2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.status2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.status2.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.status2.Name = "status2"
        Me.status2.Size = New System.Drawing.Size(80, 21)
        '
        'status4
        '
        Me.status4.AutoSize = False
        Me.status4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.status4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.status4.Name = "status4"
        Me.status4.Size = New System.Drawing.Size(120, 21)
        '
        'status3
        '
        Me.status3.AutoSize = False
        Me.status3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.status3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.status3.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.status3.Name = "status3"
        Me.status3.Size = New System.Drawing.Size(250, 21)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.status1, Me.status2, Me.status4, Me.status3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 504)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(689, 26)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "OK"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_exportTxt, Me.mnu_exportHtm, Me.mnu_exportExcel})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(142, 70)
        '
        'mnu_exportTxt
        '
        Me.mnu_exportTxt.Name = "mnu_exportTxt"
        Me.mnu_exportTxt.Size = New System.Drawing.Size(141, 22)
        Me.mnu_exportTxt.Text = "导出为Txt"
        '
        'mnu_exportHtm
        '
        Me.mnu_exportHtm.Name = "mnu_exportHtm"
        Me.mnu_exportHtm.Size = New System.Drawing.Size(141, 22)
        Me.mnu_exportHtm.Text = "导出为Html"
        '
        'mnu_exportExcel
        '
        Me.mnu_exportExcel.Name = "mnu_exportExcel"
        Me.mnu_exportExcel.Size = New System.Drawing.Size(141, 22)
        Me.mnu_exportExcel.Text = "导出为Excel"
        '
        'SaveFileDialog1
        '
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 13)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(666, 488)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.Button18)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Button87)
        Me.TabPage1.Controls.Add(Me.Button88)
        Me.TabPage1.Controls.Add(Me.Button89)
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Controls.Add(Me.ListView11)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(658, 462)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "常规挖掘过滤"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button19)
        Me.GroupBox4.Controls.Add(Me.Button20)
        Me.GroupBox4.Controls.Add(Me.TextBox7)
        Me.GroupBox4.Controls.Add(Me.ComboBox7)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.TextBox6)
        Me.GroupBox4.Controls.Add(Me.ComboBox6)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.TextBox5)
        Me.GroupBox4.Controls.Add(Me.ComboBox5)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.TextBox4)
        Me.GroupBox4.Controls.Add(Me.ComboBox4)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Controls.Add(Me.ComboBox3)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Location = New System.Drawing.Point(182, 127)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(321, 208)
        Me.GroupBox4.TabIndex = 60
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "对查询结果进行再过滤"
        Me.GroupBox4.Visible = False
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(180, 172)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(81, 25)
        Me.Button19.TabIndex = 23
        Me.Button19.Text = "开始过滤"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(70, 172)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(75, 25)
        Me.Button20.TabIndex = 22
        Me.Button20.Text = "还原"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(151, 142)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(157, 21)
        Me.TextBox7.TabIndex = 21
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(96, 142)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox7.TabIndex = 20
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(11, 146)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 12)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "百度优化指数："
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(151, 116)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(157, 21)
        Me.TextBox6.TabIndex = 18
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(96, 116)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox6.TabIndex = 17
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(23, 119)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 12)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "昨日搜索量："
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(151, 90)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(157, 21)
        Me.TextBox5.TabIndex = 15
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(96, 90)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox5.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(23, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 12)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "月均搜索量："
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(151, 64)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(157, 21)
        Me.TextBox4.TabIndex = 12
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(96, 64)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox4.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(35, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "百度收录："
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(151, 21)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(157, 21)
        Me.TextBox3.TabIndex = 9
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(96, 21)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox3.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(11, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 12)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "相关关键词中："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Location = New System.Drawing.Point(59, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(131, 12)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "（多个关键词用#分开）"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(239, 431)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(104, 25)
        Me.Button18.TabIndex = 59
        Me.Button18.Text = "显示再过滤窗口"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(563, 429)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 25)
        Me.Button1.TabIndex = 58
        Me.Button1.Text = "停止过滤"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button87
        '
        Me.Button87.Location = New System.Drawing.Point(164, 431)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(69, 25)
        Me.Button87.TabIndex = 57
        Me.Button87.Text = "导出数据"
        Me.Button87.UseVisualStyleBackColor = True
        '
        'Button88
        '
        Me.Button88.Location = New System.Drawing.Point(81, 431)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(77, 25)
        Me.Button88.TabIndex = 56
        Me.Button88.Text = "删除关键词"
        Me.Button88.UseVisualStyleBackColor = True
        '
        'Button89
        '
        Me.Button89.Location = New System.Drawing.Point(6, 431)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(69, 25)
        Me.Button89.TabIndex = 55
        Me.Button89.Text = "全选"
        Me.Button89.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader149, Me.ColumnHeader150, Me.ColumnHeader151, Me.ColumnHeader17, Me.ColumnHeader153})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(6, 6)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(647, 417)
        Me.ListView1.TabIndex = 52
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader149
        '
        Me.ColumnHeader149.Text = "关键词"
        Me.ColumnHeader149.Width = 166
        '
        'ColumnHeader150
        '
        Me.ColumnHeader150.Text = "百度收录"
        Me.ColumnHeader150.Width = 112
        '
        'ColumnHeader151
        '
        Me.ColumnHeader151.Text = "月均搜索量"
        Me.ColumnHeader151.Width = 111
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "昨日搜索量"
        Me.ColumnHeader17.Width = 91
        '
        'ColumnHeader153
        '
        Me.ColumnHeader153.Text = "百度优化指数"
        Me.ColumnHeader153.Width = 100
        '
        'ListView11
        '
        Me.ListView11.CheckBoxes = True
        Me.ListView11.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26})
        Me.ListView11.FullRowSelect = True
        Me.ListView11.LabelEdit = True
        Me.ListView11.Location = New System.Drawing.Point(60, 29)
        Me.ListView11.Name = "ListView11"
        Me.ListView11.Size = New System.Drawing.Size(498, 357)
        Me.ListView11.TabIndex = 61
        Me.ListView11.UseCompatibleStateImageBehavior = False
        Me.ListView11.View = System.Windows.Forms.View.Details
        Me.ListView11.Visible = False
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "关键词"
        Me.ColumnHeader22.Width = 166
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "百度收录"
        Me.ColumnHeader23.Width = 112
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "月均搜索量"
        Me.ColumnHeader24.Width = 111
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "昨日搜索量"
        Me.ColumnHeader25.Width = 91
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "百度优化指数"
        Me.ColumnHeader26.Width = 100
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.Controls.Add(Me.Button23)
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Controls.Add(Me.Button2)
        Me.TabPage6.Controls.Add(Me.Button3)
        Me.TabPage6.Controls.Add(Me.Button4)
        Me.TabPage6.Controls.Add(Me.Button5)
        Me.TabPage6.Controls.Add(Me.ListView2)
        Me.TabPage6.Controls.Add(Me.ListView12)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(658, 462)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "多线程挖掘过滤"
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(239, 431)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(104, 25)
        Me.Button23.TabIndex = 62
        Me.Button23.Text = "显示再过滤窗口"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button21)
        Me.GroupBox1.Controls.Add(Me.Button22)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBox8)
        Me.GroupBox1.Controls.Add(Me.ComboBox8)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox9)
        Me.GroupBox1.Controls.Add(Me.ComboBox9)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBox10)
        Me.GroupBox1.Controls.Add(Me.ComboBox10)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(182, 127)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(321, 208)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "对查询结果进行再过滤"
        Me.GroupBox1.Visible = False
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(180, 172)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(81, 25)
        Me.Button21.TabIndex = 23
        Me.Button21.Text = "开始过滤"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(70, 172)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(75, 25)
        Me.Button22.TabIndex = 22
        Me.Button22.Text = "还原"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(151, 142)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(157, 21)
        Me.TextBox1.TabIndex = 21
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(96, 142)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox1.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(11, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "百度优化指数："
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(151, 116)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(157, 21)
        Me.TextBox2.TabIndex = 18
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(96, 116)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox2.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(23, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "昨日搜索量："
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(151, 90)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(157, 21)
        Me.TextBox8.TabIndex = 15
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(96, 90)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox8.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(23, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "月均搜索量："
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(151, 64)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(157, 21)
        Me.TextBox9.TabIndex = 12
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(96, 64)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox9.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(35, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "百度收录："
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(151, 21)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(157, 21)
        Me.TextBox10.TabIndex = 9
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(96, 21)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox10.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(11, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "相关关键词中："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(59, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(131, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "（多个关键词用#分开）"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(563, 429)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(89, 25)
        Me.Button2.TabIndex = 58
        Me.Button2.Text = "停止过滤"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(164, 431)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(69, 25)
        Me.Button3.TabIndex = 57
        Me.Button3.Text = "导出数据"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(81, 431)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(77, 25)
        Me.Button4.TabIndex = 56
        Me.Button4.Text = "删除关键词"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(6, 431)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(69, 25)
        Me.Button5.TabIndex = 55
        Me.Button5.Text = "全选"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader18, Me.ColumnHeader4})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.LabelEdit = True
        Me.ListView2.Location = New System.Drawing.Point(6, 6)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(647, 417)
        Me.ListView2.TabIndex = 52
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "关键词"
        Me.ColumnHeader1.Width = 166
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "百度收录"
        Me.ColumnHeader2.Width = 112
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "月均搜索量"
        Me.ColumnHeader3.Width = 99
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "昨日搜索量"
        Me.ColumnHeader18.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "百度优化指数"
        Me.ColumnHeader4.Width = 100
        '
        'ListView12
        '
        Me.ListView12.CheckBoxes = True
        Me.ListView12.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31})
        Me.ListView12.FullRowSelect = True
        Me.ListView12.LabelEdit = True
        Me.ListView12.Location = New System.Drawing.Point(81, 43)
        Me.ListView12.Name = "ListView12"
        Me.ListView12.Size = New System.Drawing.Size(497, 344)
        Me.ListView12.TabIndex = 63
        Me.ListView12.UseCompatibleStateImageBehavior = False
        Me.ListView12.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "关键词"
        Me.ColumnHeader27.Width = 166
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "百度收录"
        Me.ColumnHeader28.Width = 112
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "月均搜索量"
        Me.ColumnHeader29.Width = 99
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "昨日搜索量"
        Me.ColumnHeader30.Width = 100
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "百度优化指数"
        Me.ColumnHeader31.Width = 100
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Button26)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Button8)
        Me.TabPage2.Controls.Add(Me.Button9)
        Me.TabPage2.Controls.Add(Me.ListView3)
        Me.TabPage2.Controls.Add(Me.ListView13)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(658, 462)
        Me.TabPage2.TabIndex = 6
        Me.TabPage2.Text = "手工挖掘过滤"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button24)
        Me.GroupBox2.Controls.Add(Me.Button25)
        Me.GroupBox2.Controls.Add(Me.TextBox11)
        Me.GroupBox2.Controls.Add(Me.ComboBox11)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TextBox12)
        Me.GroupBox2.Controls.Add(Me.ComboBox12)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TextBox13)
        Me.GroupBox2.Controls.Add(Me.ComboBox13)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.TextBox14)
        Me.GroupBox2.Controls.Add(Me.ComboBox14)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.TextBox15)
        Me.GroupBox2.Controls.Add(Me.ComboBox15)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Location = New System.Drawing.Point(182, 127)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(321, 208)
        Me.GroupBox2.TabIndex = 62
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "对查询结果进行再过滤"
        Me.GroupBox2.Visible = False
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(180, 172)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(81, 25)
        Me.Button24.TabIndex = 23
        Me.Button24.Text = "开始过滤"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(70, 172)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(75, 25)
        Me.Button25.TabIndex = 22
        Me.Button25.Text = "还原"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(151, 142)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(157, 21)
        Me.TextBox11.TabIndex = 21
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(96, 142)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox11.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(11, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 12)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "百度优化指数："
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(151, 116)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(157, 21)
        Me.TextBox12.TabIndex = 18
        '
        'ComboBox12
        '
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(96, 116)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox12.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(23, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 12)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "昨日搜索量："
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(151, 90)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(157, 21)
        Me.TextBox13.TabIndex = 15
        '
        'ComboBox13
        '
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(96, 90)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox13.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(23, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 12)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "月均搜索量："
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(151, 64)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(157, 21)
        Me.TextBox14.TabIndex = 12
        '
        'ComboBox14
        '
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(96, 64)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox14.TabIndex = 11
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(35, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "百度收录："
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(151, 21)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(157, 21)
        Me.TextBox15.TabIndex = 9
        '
        'ComboBox15
        '
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(96, 21)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox15.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(11, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 12)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "相关关键词中："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Maroon
        Me.Label18.Location = New System.Drawing.Point(59, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(131, 12)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "（多个关键词用#分开）"
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(239, 431)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(104, 25)
        Me.Button26.TabIndex = 63
        Me.Button26.Text = "显示再过滤窗口"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(563, 429)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(89, 25)
        Me.Button6.TabIndex = 58
        Me.Button6.Text = "停止过滤"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(164, 431)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(69, 25)
        Me.Button7.TabIndex = 57
        Me.Button7.Text = "导出数据"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(81, 431)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(77, 25)
        Me.Button8.TabIndex = 56
        Me.Button8.Text = "删除关键词"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(6, 431)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(69, 25)
        Me.Button9.TabIndex = 55
        Me.Button9.Text = "全选"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'ListView3
        '
        Me.ListView3.CheckBoxes = True
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader19, Me.ColumnHeader8})
        Me.ListView3.FullRowSelect = True
        Me.ListView3.LabelEdit = True
        Me.ListView3.Location = New System.Drawing.Point(5, 6)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(647, 417)
        Me.ListView3.TabIndex = 52
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "关键词"
        Me.ColumnHeader5.Width = 166
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "百度收录"
        Me.ColumnHeader6.Width = 112
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "月均搜索量"
        Me.ColumnHeader7.Width = 111
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "昨日搜索量"
        Me.ColumnHeader19.Width = 93
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "百度优化指数"
        Me.ColumnHeader8.Width = 100
        '
        'ListView13
        '
        Me.ListView13.CheckBoxes = True
        Me.ListView13.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36})
        Me.ListView13.FullRowSelect = True
        Me.ListView13.LabelEdit = True
        Me.ListView13.Location = New System.Drawing.Point(97, 71)
        Me.ListView13.Name = "ListView13"
        Me.ListView13.Size = New System.Drawing.Size(375, 253)
        Me.ListView13.TabIndex = 64
        Me.ListView13.UseCompatibleStateImageBehavior = False
        Me.ListView13.View = System.Windows.Forms.View.Details
        Me.ListView13.Visible = False
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "关键词"
        Me.ColumnHeader32.Width = 166
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "百度收录"
        Me.ColumnHeader33.Width = 112
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "月均搜索量"
        Me.ColumnHeader34.Width = 111
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "昨日搜索量"
        Me.ColumnHeader35.Width = 93
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "百度优化指数"
        Me.ColumnHeader36.Width = 100
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.Button29)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.Button10)
        Me.TabPage3.Controls.Add(Me.Button11)
        Me.TabPage3.Controls.Add(Me.Button12)
        Me.TabPage3.Controls.Add(Me.Button13)
        Me.TabPage3.Controls.Add(Me.ListView4)
        Me.TabPage3.Controls.Add(Me.ListView14)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(658, 462)
        Me.TabPage3.TabIndex = 7
        Me.TabPage3.Text = "关键词数据库过滤"
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(239, 429)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(104, 25)
        Me.Button29.TabIndex = 64
        Me.Button29.Text = "显示再过滤窗口"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button27)
        Me.GroupBox3.Controls.Add(Me.Button28)
        Me.GroupBox3.Controls.Add(Me.TextBox16)
        Me.GroupBox3.Controls.Add(Me.ComboBox16)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TextBox17)
        Me.GroupBox3.Controls.Add(Me.ComboBox17)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.TextBox18)
        Me.GroupBox3.Controls.Add(Me.ComboBox18)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.TextBox19)
        Me.GroupBox3.Controls.Add(Me.ComboBox19)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.TextBox20)
        Me.GroupBox3.Controls.Add(Me.ComboBox20)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Location = New System.Drawing.Point(182, 127)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(321, 208)
        Me.GroupBox3.TabIndex = 63
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "对查询结果进行再过滤"
        Me.GroupBox3.Visible = False
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(180, 172)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(81, 25)
        Me.Button27.TabIndex = 23
        Me.Button27.Text = "开始过滤"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(70, 172)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(75, 25)
        Me.Button28.TabIndex = 22
        Me.Button28.Text = "还原"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(151, 142)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(157, 21)
        Me.TextBox16.TabIndex = 21
        '
        'ComboBox16
        '
        Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Location = New System.Drawing.Point(96, 142)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox16.TabIndex = 20
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(11, 146)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 12)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "百度优化指数："
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(151, 116)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(157, 21)
        Me.TextBox17.TabIndex = 18
        '
        'ComboBox17
        '
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Location = New System.Drawing.Point(96, 116)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox17.TabIndex = 17
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(23, 119)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 12)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "昨日搜索量："
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(151, 90)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(157, 21)
        Me.TextBox18.TabIndex = 15
        '
        'ComboBox18
        '
        Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Location = New System.Drawing.Point(96, 90)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox18.TabIndex = 14
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(23, 93)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 12)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "月均搜索量："
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(151, 64)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(157, 21)
        Me.TextBox19.TabIndex = 12
        '
        'ComboBox19
        '
        Me.ComboBox19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.Location = New System.Drawing.Point(96, 64)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox19.TabIndex = 11
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(35, 67)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 12)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "百度收录："
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(151, 21)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(157, 21)
        Me.TextBox20.TabIndex = 9
        '
        'ComboBox20
        '
        Me.ComboBox20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox20.FormattingEnabled = True
        Me.ComboBox20.Location = New System.Drawing.Point(96, 21)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox20.TabIndex = 8
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(11, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(89, 12)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "相关关键词中："
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Maroon
        Me.Label24.Location = New System.Drawing.Point(59, 49)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(131, 12)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "（多个关键词用#分开）"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(563, 429)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(89, 25)
        Me.Button10.TabIndex = 58
        Me.Button10.Text = "停止过滤"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(164, 431)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(69, 25)
        Me.Button11.TabIndex = 57
        Me.Button11.Text = "导出数据"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(81, 431)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(77, 25)
        Me.Button12.TabIndex = 56
        Me.Button12.Text = "删除关键词"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(6, 431)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(69, 25)
        Me.Button13.TabIndex = 55
        Me.Button13.Text = "全选"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'ListView4
        '
        Me.ListView4.CheckBoxes = True
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader21, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader20, Me.ColumnHeader12})
        Me.ListView4.FullRowSelect = True
        Me.ListView4.LabelEdit = True
        Me.ListView4.Location = New System.Drawing.Point(6, 6)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(647, 417)
        Me.ListView4.TabIndex = 52
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "关键词"
        Me.ColumnHeader9.Width = 135
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "父关键词"
        Me.ColumnHeader21.Width = 112
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "百度收录"
        Me.ColumnHeader10.Width = 94
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "月均搜索量"
        Me.ColumnHeader11.Width = 90
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "昨日搜索量"
        Me.ColumnHeader20.Width = 93
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "百度优化指数"
        Me.ColumnHeader12.Width = 85
        '
        'ListView14
        '
        Me.ListView14.CheckBoxes = True
        Me.ListView14.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42})
        Me.ListView14.FullRowSelect = True
        Me.ListView14.LabelEdit = True
        Me.ListView14.Location = New System.Drawing.Point(67, 64)
        Me.ListView14.Name = "ListView14"
        Me.ListView14.Size = New System.Drawing.Size(398, 209)
        Me.ListView14.TabIndex = 59
        Me.ListView14.UseCompatibleStateImageBehavior = False
        Me.ListView14.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "关键词"
        Me.ColumnHeader37.Width = 135
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "父关键词"
        Me.ColumnHeader38.Width = 112
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "百度收录"
        Me.ColumnHeader39.Width = 94
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "月均搜索量"
        Me.ColumnHeader40.Width = 90
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "昨日搜索量"
        Me.ColumnHeader41.Width = 93
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "百度优化指数"
        Me.ColumnHeader42.Width = 85
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Controls.Add(Me.Button32)
        Me.TabPage4.Controls.Add(Me.Button14)
        Me.TabPage4.Controls.Add(Me.Button15)
        Me.TabPage4.Controls.Add(Me.Button16)
        Me.TabPage4.Controls.Add(Me.Button17)
        Me.TabPage4.Controls.Add(Me.ListView5)
        Me.TabPage4.Controls.Add(Me.ListView15)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(658, 462)
        Me.TabPage4.TabIndex = 8
        Me.TabPage4.Text = "云挖掘过滤"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button30)
        Me.GroupBox5.Controls.Add(Me.Button31)
        Me.GroupBox5.Controls.Add(Me.TextBox21)
        Me.GroupBox5.Controls.Add(Me.ComboBox21)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.TextBox23)
        Me.GroupBox5.Controls.Add(Me.ComboBox23)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.TextBox24)
        Me.GroupBox5.Controls.Add(Me.ComboBox24)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.TextBox25)
        Me.GroupBox5.Controls.Add(Me.ComboBox25)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Location = New System.Drawing.Point(182, 127)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(321, 202)
        Me.GroupBox5.TabIndex = 64
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "对查询结果进行再过滤"
        Me.GroupBox5.Visible = False
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(180, 158)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(81, 25)
        Me.Button30.TabIndex = 23
        Me.Button30.Text = "开始过滤"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(70, 158)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(75, 25)
        Me.Button31.TabIndex = 22
        Me.Button31.Text = "还原"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(151, 117)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(157, 21)
        Me.TextBox21.TabIndex = 21
        '
        'ComboBox21
        '
        Me.ComboBox21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox21.FormattingEnabled = True
        Me.ComboBox21.Location = New System.Drawing.Point(96, 117)
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox21.TabIndex = 20
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(11, 121)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(89, 12)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "百度优化指数："
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(151, 90)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(157, 21)
        Me.TextBox23.TabIndex = 15
        '
        'ComboBox23
        '
        Me.ComboBox23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox23.FormattingEnabled = True
        Me.ComboBox23.Location = New System.Drawing.Point(96, 90)
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox23.TabIndex = 14
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(23, 93)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 12)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "月均搜索量："
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(151, 64)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(157, 21)
        Me.TextBox24.TabIndex = 12
        '
        'ComboBox24
        '
        Me.ComboBox24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox24.FormattingEnabled = True
        Me.ComboBox24.Location = New System.Drawing.Point(96, 64)
        Me.ComboBox24.Name = "ComboBox24"
        Me.ComboBox24.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox24.TabIndex = 11
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(35, 67)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 12)
        Me.Label28.TabIndex = 10
        Me.Label28.Text = "百度收录："
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(151, 21)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(157, 21)
        Me.TextBox25.TabIndex = 9
        '
        'ComboBox25
        '
        Me.ComboBox25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox25.FormattingEnabled = True
        Me.ComboBox25.Location = New System.Drawing.Point(96, 21)
        Me.ComboBox25.Name = "ComboBox25"
        Me.ComboBox25.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox25.TabIndex = 8
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(11, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(89, 12)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "相关关键词中："
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Maroon
        Me.Label30.Location = New System.Drawing.Point(59, 49)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(131, 12)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "（多个关键词用#分开）"
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(239, 431)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(104, 25)
        Me.Button32.TabIndex = 65
        Me.Button32.Text = "显示再过滤窗口"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(563, 429)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(89, 25)
        Me.Button14.TabIndex = 58
        Me.Button14.Text = "停止过滤"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(164, 431)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(69, 25)
        Me.Button15.TabIndex = 57
        Me.Button15.Text = "导出数据"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(81, 431)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(77, 25)
        Me.Button16.TabIndex = 56
        Me.Button16.Text = "删除关键词"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(6, 431)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(69, 25)
        Me.Button17.TabIndex = 55
        Me.Button17.Text = "全选"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'ListView5
        '
        Me.ListView5.CheckBoxes = True
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.ListView5.FullRowSelect = True
        Me.ListView5.LabelEdit = True
        Me.ListView5.Location = New System.Drawing.Point(5, 8)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(647, 417)
        Me.ListView5.TabIndex = 52
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "关键词"
        Me.ColumnHeader13.Width = 166
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "百度收录"
        Me.ColumnHeader14.Width = 112
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "月均搜索量"
        Me.ColumnHeader15.Width = 111
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "百度优化指数"
        Me.ColumnHeader16.Width = 100
        '
        'ListView15
        '
        Me.ListView15.CheckBoxes = True
        Me.ListView15.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46})
        Me.ListView15.FullRowSelect = True
        Me.ListView15.LabelEdit = True
        Me.ListView15.Location = New System.Drawing.Point(69, 65)
        Me.ListView15.Name = "ListView15"
        Me.ListView15.Size = New System.Drawing.Size(463, 71)
        Me.ListView15.TabIndex = 66
        Me.ListView15.UseCompatibleStateImageBehavior = False
        Me.ListView15.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "关键词"
        Me.ColumnHeader43.Width = 126
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "百度收录"
        Me.ColumnHeader44.Width = 112
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "月均搜索量"
        Me.ColumnHeader45.Width = 111
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "百度优化指数"
        Me.ColumnHeader46.Width = 100
        '
        'FrmFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(689, 530)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "FrmFilter"
        Me.Text = "查询结果过滤"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
