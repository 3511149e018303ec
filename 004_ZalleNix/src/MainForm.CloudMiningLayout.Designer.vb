Namespace ZalleNix
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("多线程挖掘", 0, 1)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("批量挖掘", 0, 1)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("云挖掘")
        '
        'ColumnHeader135
        '
        Me.ColumnHeader135.Text = "百度收录"
        Me.ColumnHeader135.Width = 100
        '
        'ColumnHeader136
        '
        Me.ColumnHeader136.Text = "月均搜索量"
        Me.ColumnHeader136.Width = 100
        '
        'ColumnHeader137
        '
        Me.ColumnHeader137.Text = "昨日搜索量"
        Me.ColumnHeader137.Width = 100
        '
        'ColumnHeader138
        '
        Me.ColumnHeader138.Text = "百度优化指数"
        Me.ColumnHeader138.Width = 100
        '
        'ListView34
        '
        Me.ListView34.CheckBoxes = True
        Me.ListView34.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader144, Me.ColumnHeader145, Me.ColumnHeader146, Me.ColumnHeader147, Me.ColumnHeader148})
        Me.ListView34.FullRowSelect = True
        Me.ListView34.LabelEdit = True
        Me.ListView34.Location = New System.Drawing.Point(287, 83)
        Me.ListView34.Name = "ListView34"
        Me.ListView34.Size = New System.Drawing.Size(392, 213)
        Me.ListView34.TabIndex = 51
        Me.ListView34.UseCompatibleStateImageBehavior = False
        Me.ListView34.View = System.Windows.Forms.View.Details
        Me.ListView34.Visible = False
        '
        'ColumnHeader144
        '
        Me.ColumnHeader144.Text = "关键词"
        Me.ColumnHeader144.Width = 120
        '
        'ColumnHeader145
        '
        Me.ColumnHeader145.Text = "百度收录"
        Me.ColumnHeader145.Width = 100
        '
        'ColumnHeader146
        '
        Me.ColumnHeader146.Text = "月均搜索量"
        Me.ColumnHeader146.Width = 100
        '
        'ColumnHeader147
        '
        Me.ColumnHeader147.Text = "昨日搜索量"
        Me.ColumnHeader147.Width = 100
        '
        'ColumnHeader148
        '
        Me.ColumnHeader148.Text = "百度优化指数"
        Me.ColumnHeader148.Width = 100
        '
        'TabPage16
        '
        Me.TabPage16.BackColor = System.Drawing.Color.White
        Me.TabPage16.Controls.Add(Me.Label85)
        Me.TabPage16.Controls.Add(Me.Label86)
        Me.TabPage16.Controls.Add(Me.PictureBox10)
        Me.TabPage16.Controls.Add(Me.Button86)
        Me.TabPage16.Controls.Add(Me.Button87)
        Me.TabPage16.Controls.Add(Me.Button88)
        Me.TabPage16.Controls.Add(Me.Button211)
        Me.TabPage16.Controls.Add(Me.ListView35)
        Me.TabPage16.Controls.Add(Me.GroupBox23)
        Me.TabPage16.Controls.Add(Me.GroupBox24)
        Me.TabPage16.Controls.Add(Me.GroupBox25)
        Me.TabPage16.Controls.Add(Me.ListView36)
        Me.TabPage16.Controls.Add(Me.ListView37)
        Me.TabPage16.ForeColor = System.Drawing.Color.Black
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(787, 568)
        Me.TabPage16.TabIndex = 5
        Me.TabPage16.Text = "云挖掘"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.ForeColor = System.Drawing.Color.Maroon
        Me.Label85.Location = New System.Drawing.Point(709, 401)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(95, 12)
        Me.Label85.TabIndex = 58
        Me.Label85.Text = "搜索量为何为0？"
        Me.Label85.Visible = False
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.ForeColor = System.Drawing.Color.Maroon
        Me.Label86.Location = New System.Drawing.Point(578, 401)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(125, 12)
        Me.Label86.TabIndex = 57
        Me.Label86.Text = "什么是百度优化指数？"
        Me.Label86.Visible = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(562, 397)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(23, 16)
        Me.PictureBox10.TabIndex = 56
        Me.PictureBox10.TabStop = False
        Me.PictureBox10.Visible = False
        '
        'Button86
        '
        Me.Button86.Location = New System.Drawing.Point(473, 388)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(69, 25)
        Me.Button86.TabIndex = 55
        Me.Button86.Text = "更多功能"
        Me.Button86.UseVisualStyleBackColor = True
        Me.Button86.Visible = False
        '
        'Button87
        '
        Me.Button87.Location = New System.Drawing.Point(398, 388)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(69, 25)
        Me.Button87.TabIndex = 54
        Me.Button87.Text = "导出数据"
        Me.Button87.UseVisualStyleBackColor = True
        '
        'Button88
        '
        Me.Button88.Location = New System.Drawing.Point(315, 388)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(77, 25)
        Me.Button88.TabIndex = 53
        Me.Button88.Text = "删除关键词"
        Me.Button88.UseVisualStyleBackColor = True
        '
        'Button211
        '
        Me.Button211.Location = New System.Drawing.Point(240, 388)
        Me.Button211.Name = "Button211"
        Me.Button211.Size = New System.Drawing.Size(69, 25)
        Me.Button211.TabIndex = 52
        Me.Button211.Text = "全选"
        Me.Button211.UseVisualStyleBackColor = True
        '
        'ListView35
        '
        Me.ListView35.CheckBoxes = True
        Me.ListView35.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader149, Me.ColumnHeader150, Me.ColumnHeader151, Me.ColumnHeader152, Me.ColumnHeader153})
        Me.ListView35.FullRowSelect = True
        Me.ListView35.Location = New System.Drawing.Point(240, 16)
        Me.ListView35.Name = "ListView35"
        Me.ListView35.Size = New System.Drawing.Size(532, 355)
        Me.ListView35.TabIndex = 51
        Me.ListView35.UseCompatibleStateImageBehavior = False
        Me.ListView35.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader149
        '
        Me.ColumnHeader149.Text = "关键词"
        Me.ColumnHeader149.Width = 126
        '
        'ColumnHeader150
        '
        Me.ColumnHeader150.Text = "百度收录"
        Me.ColumnHeader150.Width = 100
        '
        'ColumnHeader151
        '
        Me.ColumnHeader151.Text = "月均搜索量"
        Me.ColumnHeader151.Width = 100
        '
        'ColumnHeader152
        '
        Me.ColumnHeader152.Text = "昨日搜索量"
        Me.ColumnHeader152.Width = 100
        '
        'ColumnHeader153
        '
        Me.ColumnHeader153.Text = "百度优化指数"
        Me.ColumnHeader153.Width = 100
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Button83)
        Me.GroupBox23.Controls.Add(Me.Button84)
        Me.GroupBox23.Controls.Add(Me.TextBox36)
        Me.GroupBox23.Controls.Add(Me.ComboBox17)
        Me.GroupBox23.Controls.Add(Me.Label79)
        Me.GroupBox23.Controls.Add(Me.TextBox37)
        Me.GroupBox23.Controls.Add(Me.ComboBox18)
        Me.GroupBox23.Controls.Add(Me.Label80)
        Me.GroupBox23.Controls.Add(Me.TextBox38)
        Me.GroupBox23.Controls.Add(Me.ComboBox19)
        Me.GroupBox23.Controls.Add(Me.Label81)
        Me.GroupBox23.Controls.Add(Me.TextBox39)
        Me.GroupBox23.Controls.Add(Me.ComboBox20)
        Me.GroupBox23.Controls.Add(Me.Label82)
        Me.GroupBox23.Controls.Add(Me.TextBox40)
        Me.GroupBox23.Controls.Add(Me.ComboBox26)
        Me.GroupBox23.Controls.Add(Me.Label83)
        Me.GroupBox23.Controls.Add(Me.Label84)
        Me.GroupBox23.Location = New System.Drawing.Point(7, 191)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(227, 197)
        Me.GroupBox23.TabIndex = 20
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "过滤设置"
        Me.GroupBox23.Visible = False
        '
        'Button83
        '
        Me.Button83.Location = New System.Drawing.Point(132, 166)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(68, 25)
        Me.Button83.TabIndex = 23
        Me.Button83.Text = "开始过滤"
        Me.Button83.UseVisualStyleBackColor = True
        '
        'Button84
        '
        Me.Button84.Location = New System.Drawing.Point(32, 166)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(63, 25)
        Me.Button84.TabIndex = 22
        Me.Button84.Text = "还原"
        Me.Button84.UseVisualStyleBackColor = True
        '
        'TextBox36
        '
        Me.TextBox36.Location = New System.Drawing.Point(146, 135)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(75, 21)
        Me.TextBox36.TabIndex = 21
        '
        'ComboBox17
        '
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Location = New System.Drawing.Point(91, 135)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox17.TabIndex = 20
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(6, 139)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(89, 12)
        Me.Label79.TabIndex = 19
        Me.Label79.Text = "百度优化指数："
        '
        'TextBox37
        '
        Me.TextBox37.Location = New System.Drawing.Point(146, 109)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(75, 21)
        Me.TextBox37.TabIndex = 18
        '
        'ComboBox18
        '
        Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Location = New System.Drawing.Point(91, 109)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox18.TabIndex = 17
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(18, 112)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(77, 12)
        Me.Label80.TabIndex = 16
        Me.Label80.Text = "昨日搜索量："
        '
        'TextBox38
        '
        Me.TextBox38.Location = New System.Drawing.Point(146, 83)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(75, 21)
        Me.TextBox38.TabIndex = 15
        '
        'ComboBox19
        '
        Me.ComboBox19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.Location = New System.Drawing.Point(91, 83)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox19.TabIndex = 14
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(18, 86)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(77, 12)
        Me.Label81.TabIndex = 13
        Me.Label81.Text = "月均搜索量："
        '
        'TextBox39
        '
        Me.TextBox39.Location = New System.Drawing.Point(146, 57)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(75, 21)
        Me.TextBox39.TabIndex = 12
        '
        'ComboBox20
        '
        Me.ComboBox20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox20.FormattingEnabled = True
        Me.ComboBox20.Location = New System.Drawing.Point(91, 57)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox20.TabIndex = 11
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Location = New System.Drawing.Point(30, 60)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(65, 12)
        Me.Label82.TabIndex = 10
        Me.Label82.Text = "百度收录："
        '
        'TextBox40
        '
        Me.TextBox40.Location = New System.Drawing.Point(146, 18)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(75, 21)
        Me.TextBox40.TabIndex = 9
        '
        'ComboBox26
        '
        Me.ComboBox26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox26.FormattingEnabled = True
        Me.ComboBox26.Location = New System.Drawing.Point(91, 18)
        Me.ComboBox26.Name = "ComboBox26"
        Me.ComboBox26.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox26.TabIndex = 8
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.ForeColor = System.Drawing.Color.Black
        Me.Label83.Location = New System.Drawing.Point(6, 22)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(89, 12)
        Me.Label83.TabIndex = 7
        Me.Label83.Text = "相关关键词中："
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.ForeColor = System.Drawing.Color.Maroon
        Me.Label84.Location = New System.Drawing.Point(54, 42)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(131, 12)
        Me.Label84.TabIndex = 6
        Me.Label84.Text = "（多个关键词用#分开）"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.CheckBox1)
        Me.GroupBox24.Controls.Add(Me.CheckBox29)
        Me.GroupBox24.Location = New System.Drawing.Point(6, 108)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(227, 76)
        Me.GroupBox24.TabIndex = 19
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "挖掘设置"
        Me.GroupBox24.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(9, 47)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(192, 16)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = "同时查询关键词搜索量和收录量"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Location = New System.Drawing.Point(9, 20)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(192, 16)
        Me.CheckBox29.TabIndex = 6
        Me.CheckBox29.Text = "同时查询关键词搜索量和收录量"
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Button90)
        Me.GroupBox25.Controls.Add(Me.Button85)
        Me.GroupBox25.Controls.Add(Me.TextBox43)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(227, 81)
        Me.GroupBox25.TabIndex = 18
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "关键词设置"
        '
        'Button90
        '
        Me.Button90.Enabled = False
        Me.Button90.ForeColor = System.Drawing.Color.Black
        Me.Button90.Location = New System.Drawing.Point(9, 48)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(75, 25)
        Me.Button90.TabIndex = 2
        Me.Button90.Text = "停止挖掘"
        Me.Button90.UseVisualStyleBackColor = True
        '
        'Button85
        '
        Me.Button85.ForeColor = System.Drawing.Color.Black
        Me.Button85.Location = New System.Drawing.Point(90, 48)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(131, 25)
        Me.Button85.TabIndex = 1
        Me.Button85.Text = "开始挖掘"
        Me.Button85.UseVisualStyleBackColor = True
        '
        'TextBox43
        '
        Me.TextBox43.Location = New System.Drawing.Point(9, 21)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(212, 21)
        Me.TextBox43.TabIndex = 0
        '
        'ListView36
        '
        Me.ListView36.CheckBoxes = True
        Me.ListView36.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader154, Me.ColumnHeader155, Me.ColumnHeader156, Me.ColumnHeader157, Me.ColumnHeader158})
        Me.ListView36.FullRowSelect = True
        Me.ListView36.LabelEdit = True
        Me.ListView36.Location = New System.Drawing.Point(278, 42)
        Me.ListView36.Name = "ListView36"
        Me.ListView36.Size = New System.Drawing.Size(532, 312)
        Me.ListView36.TabIndex = 60
        Me.ListView36.UseCompatibleStateImageBehavior = False
        Me.ListView36.View = System.Windows.Forms.View.Details
        Me.ListView36.Visible = False
        '
        'ColumnHeader154
        '
        Me.ColumnHeader154.Text = "关键词"
        Me.ColumnHeader154.Width = 120
        '
        'ColumnHeader155
        '
        Me.ColumnHeader155.Text = "百度收录"
        Me.ColumnHeader155.Width = 100
        '
        'ColumnHeader156
        '
        Me.ColumnHeader156.Text = "月均搜索量"
        Me.ColumnHeader156.Width = 100
        '
        'ColumnHeader157
        '
        Me.ColumnHeader157.Text = "昨日搜索量"
        Me.ColumnHeader157.Width = 100
        '
        'ColumnHeader158
        '
        Me.ColumnHeader158.Text = "百度优化指数"
        Me.ColumnHeader158.Width = 100
        '
        'ListView37
        '
        Me.ListView37.CheckBoxes = True
        Me.ListView37.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader159, Me.ColumnHeader160, Me.ColumnHeader161, Me.ColumnHeader162, Me.ColumnHeader163})
        Me.ListView37.FullRowSelect = True
        Me.ListView37.LabelEdit = True
        Me.ListView37.Location = New System.Drawing.Point(240, 40)
        Me.ListView37.Name = "ListView37"
        Me.ListView37.Size = New System.Drawing.Size(532, 312)
        Me.ListView37.TabIndex = 61
        Me.ListView37.UseCompatibleStateImageBehavior = False
        Me.ListView37.View = System.Windows.Forms.View.Details
        Me.ListView37.Visible = False
        '
        'ColumnHeader159
        '
        Me.ColumnHeader159.Text = "关键词"
        Me.ColumnHeader159.Width = 120
        '
        'ColumnHeader160
        '
        Me.ColumnHeader160.Text = "百度收录"
        Me.ColumnHeader160.Width = 100
        '
        'ColumnHeader161
        '
        Me.ColumnHeader161.Text = "月均搜索量"
        Me.ColumnHeader161.Width = 100
        '
        'ColumnHeader162
        '
        Me.ColumnHeader162.Text = "昨日搜索量"
        Me.ColumnHeader162.Width = 100
        '
        'ColumnHeader163
        '
        Me.ColumnHeader163.Text = "百度优化指数"
        Me.ColumnHeader163.Width = 100
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Splitter1.Location = New System.Drawing.Point(203, 3)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(6, 594)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txthelp0)
        Me.Panel1.Controls.Add(Me.Label63)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.PictureBox7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.TreeView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 594)
        Me.Panel1.TabIndex = 1
        '
        'txthelp0
        '
        Me.txthelp0.BackColor = System.Drawing.Color.White
        Me.txthelp0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txthelp0.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txthelp0.Location = New System.Drawing.Point(7, 213)
        Me.txthelp0.Multiline = True
        Me.txthelp0.Name = "txthelp0"
        Me.txthelp0.ReadOnly = True
        Me.txthelp0.Size = New System.Drawing.Size(182, 124)
        Me.txthelp0.TabIndex = 11
        Me.txthelp0.Text = "多线程挖掘关键词，在常规挖掘的基础上速度提升1-10倍（根据线程数量）。免费版可无限挖掘长尾词，但不支持同时查询搜索量和收录量，不支持数据导出。"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label63.Location = New System.Drawing.Point(32, 181)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(119, 12)
        Me.Label63.TabIndex = 10
        Me.Label63.Text = "多线程挖掘-功能介绍"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel8.Location = New System.Drawing.Point(2, 200)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(188, 6)
        Me.Panel8.TabIndex = 9
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(7, 180)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox7.TabIndex = 8
        Me.PictureBox7.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "关键词挖掘"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(2, 62)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(188, 6)
        Me.Panel2.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 42)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(-5, 71)
        Me.TreeView1.Name = "TreeView1"
        TreeNode3.ImageIndex = 0
        TreeNode3.Name = "node0"
        TreeNode3.SelectedImageIndex = 1
        TreeNode3.Text = "多线程挖掘"
        TreeNode4.ImageIndex = 0
        TreeNode4.Name = "node1"
        TreeNode4.SelectedImageIndex = 1
        TreeNode4.Text = "批量挖掘"
        TreeNode5.Name = "节点1"
        TreeNode5.Text = "云挖掘"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4, TreeNode5})
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(198, 103)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folder.png")
        Me.ImageList1.Images.SetKeyName(1, "folder_edit.png")
        Me.ImageList1.Images.SetKeyName(2, "icon_baidu.gif")
        Me.ImageList1.Images.SetKeyName(3, "icon_Youdao.gif")
        Me.ImageList1.Images.SetKeyName(4, "icon_google.gif")
        Me.ImageList1.Images.SetKeyName(5, "icon_live.gif")
        Me.ImageList1.Images.SetKeyName(6, "icon_sogou.gif")
        Me.ImageList1.Images.SetKeyName(7, "icon_yahoo.gif")
        Me.ImageList1.Images.SetKeyName(8, "ok")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 17)
        Me.TabControl1.Location = New System.Drawing.Point(0, 75)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1015, 625)
        Me.TabControl1.TabIndex = 18
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.WebBrowser1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1007, 600)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "  软件桌面"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 38)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1001, 559)
        Me.WebBrowser1.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TabControl3)
        Me.TabPage5.Controls.Add(Me.Splitter2)
        Me.TabPage5.Controls.Add(Me.Panel3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1007, 600)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "关键词工具"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.Controls.Add(Me.TabPage11)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Location = New System.Drawing.Point(209, 3)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(795, 594)
        Me.TabControl3.TabIndex = 4
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.White
        Me.TabPage7.Controls.Add(Me.txtLastKey)
        Me.TabPage7.Controls.Add(Me.ListView8)
        Me.TabPage7.Controls.Add(Me.ListView26)
        Me.TabPage7.Controls.Add(Me.Button15)
        Me.TabPage7.Controls.Add(Me.Button24)
        Me.TabPage7.Controls.Add(Me.Label7)
        Me.TabPage7.Controls.Add(Me.Button62)
        Me.TabPage7.Controls.Add(Me.Button54)
        Me.TabPage7.Controls.Add(Me.Button53)
        Me.TabPage7.Controls.Add(Me.Button52)
        Me.TabPage7.Controls.Add(Me.Button51)
        Me.TabPage7.Controls.Add(Me.ListView12)
        Me.TabPage7.Controls.Add(Me.ListView11)
        Me.TabPage7.Controls.Add(Me.ListView10)
        Me.TabPage7.Controls.Add(Me.ListView9)
        Me.TabPage7.Controls.Add(Me.Label40)
        Me.TabPage7.Controls.Add(Me.Label39)
        Me.TabPage7.Controls.Add(Me.Label38)
        Me.TabPage7.Controls.Add(Me.Label37)
        Me.TabPage7.Controls.Add(Me.Button25)
        Me.TabPage7.Controls.Add(Me.Button26)
        Me.TabPage7.Controls.Add(Me.Button27)
        Me.TabPage7.Controls.Add(Me.Label36)
        Me.TabPage7.Controls.Add(Me.Label35)
        Me.TabPage7.Controls.Add(Me.TextBox15)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(787, 568)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "关键词指数查询"
        '
        'txtLastKey
        '
        Me.txtLastKey.Location = New System.Drawing.Point(650, 22)
        Me.txtLastKey.Name = "txtLastKey"
        Me.txtLastKey.Size = New System.Drawing.Size(83, 21)
        Me.txtLastKey.TabIndex = 8
        Me.txtLastKey.Visible = False
        '
        'ListView8
        '
        Me.ListView8.CheckBoxes = True
        Me.ListView8.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader31})
        Me.ListView8.FullRowSelect = True
        Me.ListView8.LabelEdit = True
        Me.ListView8.Location = New System.Drawing.Point(23, 64)
        Me.ListView8.Name = "ListView8"
        Me.ListView8.Size = New System.Drawing.Size(642, 157)
        Me.ListView8.TabIndex = 57
        Me.ListView8.UseCompatibleStateImageBehavior = False
        Me.ListView8.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "关键词"
        Me.ColumnHeader27.Width = 120
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "百度收录"
        Me.ColumnHeader28.Width = 100
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "搜索量"
        Me.ColumnHeader29.Width = 100
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "百度优化指数"
        Me.ColumnHeader31.Width = 100
        '
        'ListView26
        '
        Me.ListView26.CheckBoxes = True
        Me.ListView26.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader84, Me.ColumnHeader85, Me.ColumnHeader86, Me.ColumnHeader88})
        Me.ListView26.FullRowSelect = True
        Me.ListView26.LabelEdit = True
        Me.ListView26.Location = New System.Drawing.Point(41, 70)
        Me.ListView26.Name = "ListView26"
        Me.ListView26.Size = New System.Drawing.Size(682, 151)
        Me.ListView26.SmallImageList = Me.ImageList1
        Me.ListView26.TabIndex = 58
        Me.ListView26.UseCompatibleStateImageBehavior = False
        Me.ListView26.View = System.Windows.Forms.View.Details
        Me.ListView26.Visible = False
        '
        'ColumnHeader84
        '
        Me.ColumnHeader84.Text = "关键词"
        Me.ColumnHeader84.Width = 120
        '
        'ColumnHeader85
        '
        Me.ColumnHeader85.Text = "百度收录"
        Me.ColumnHeader85.Width = 100
        '
        'ColumnHeader86
        '
        Me.ColumnHeader86.Text = "搜索量"
        Me.ColumnHeader86.Width = 100
        '
        'ColumnHeader88
        '
        Me.ColumnHeader88.Text = "百度优化指数"
        Me.ColumnHeader88.Width = 100
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button15.Location = New System.Drawing.Point(531, 21)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(104, 25)
        Me.Button15.TabIndex = 56
        Me.Button15.Text = "开始查询"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Enabled = False
        Me.Button24.Location = New System.Drawing.Point(435, 20)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(81, 25)
        Me.Button24.TabIndex = 55
        Me.Button24.Text = "结束查询"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(426, 233)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 12)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "-1表示尚未获取到数据"
        '
        'Button62
        '
        Me.Button62.Location = New System.Drawing.Point(322, 227)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(90, 25)
        Me.Button62.TabIndex = 31
        Me.Button62.Text = "导出查询结果"
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Button54
        '
        Me.Button54.Location = New System.Drawing.Point(650, 521)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(69, 25)
        Me.Button54.TabIndex = 30
        Me.Button54.Text = "导出数据"
        Me.Button54.UseVisualStyleBackColor = True
        Me.Button54.Visible = False
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(447, 521)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(69, 25)
        Me.Button53.TabIndex = 29
        Me.Button53.Text = "导出数据"
        Me.Button53.UseVisualStyleBackColor = True
        Me.Button53.Visible = False
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(234, 521)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(69, 25)
        Me.Button52.TabIndex = 28
        Me.Button52.Text = "导出数据"
        Me.Button52.UseVisualStyleBackColor = True
        Me.Button52.Visible = False
        '
        'Button51
        '
        Me.Button51.Location = New System.Drawing.Point(64, 521)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(69, 25)
        Me.Button51.TabIndex = 27
        Me.Button51.Text = "导出数据"
        Me.Button51.UseVisualStyleBackColor = True
        Me.Button51.Visible = False
        '
        'ListView12
        '
        Me.ListView12.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42})
        Me.ListView12.Location = New System.Drawing.Point(586, 289)
        Me.ListView12.Name = "ListView12"
        Me.ListView12.Size = New System.Drawing.Size(200, 226)
        Me.ListView12.TabIndex = 26
        Me.ListView12.UseCompatibleStateImageBehavior = False
        Me.ListView12.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "学历"
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "搜索量"
        Me.ColumnHeader41.Width = 65
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "比率"
        '
        'ListView11
        '
        Me.ListView11.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39})
        Me.ListView11.Location = New System.Drawing.Point(380, 289)
        Me.ListView11.Name = "ListView11"
        Me.ListView11.Size = New System.Drawing.Size(200, 226)
        Me.ListView11.TabIndex = 25
        Me.ListView11.UseCompatibleStateImageBehavior = False
        Me.ListView11.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "职业"
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "搜索量"
        Me.ColumnHeader38.Width = 65
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "比率"
        '
        'ListView10
        '
        Me.ListView10.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36})
        Me.ListView10.Location = New System.Drawing.Point(174, 289)
        Me.ListView10.Name = "ListView10"
        Me.ListView10.Size = New System.Drawing.Size(200, 226)
        Me.ListView10.TabIndex = 24
        Me.ListView10.UseCompatibleStateImageBehavior = False
        Me.ListView10.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "年龄段"
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "搜索量"
        Me.ColumnHeader35.Width = 65
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "比率"
        '
        'ListView9
        '
        Me.ListView9.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader33, Me.ColumnHeader32})
        Me.ListView9.Location = New System.Drawing.Point(23, 289)
        Me.ListView9.Name = "ListView9"
        Me.ListView9.Size = New System.Drawing.Size(145, 226)
        Me.ListView9.TabIndex = 23
        Me.ListView9.UseCompatibleStateImageBehavior = False
        Me.ListView9.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.DisplayIndex = 1
        Me.ColumnHeader33.Text = "日期"
        Me.ColumnHeader33.Width = 65
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.DisplayIndex = 0
        Me.ColumnHeader32.Text = "搜索量"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(584, 263)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(125, 12)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "关键词搜索量学历分布"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(378, 263)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(125, 12)
        Me.Label39.TabIndex = 21
        Me.Label39.Text = "关键词搜索量职业分布"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(172, 263)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(125, 12)
        Me.Label38.TabIndex = 20
        Me.Label38.Text = "关键词搜索量年龄分布"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(21, 263)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(101, 12)
        Me.Label37.TabIndex = 19
        Me.Label37.Text = "关键词历史搜索量"
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(108, 227)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(77, 25)
        Me.Button25.TabIndex = 18
        Me.Button25.Text = "删除关键词"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(27, 227)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(75, 25)
        Me.Button26.TabIndex = 17
        Me.Button26.Text = "全选"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(214, 227)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(102, 25)
        Me.Button27.TabIndex = 16
        Me.Button27.Text = "导入关键词列表"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Maroon
        Me.Label36.Location = New System.Drawing.Point(133, 49)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(383, 12)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "（多个关键词用#分开，双击关键词列表可查看关键词的详细指数信息）"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(21, 29)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(77, 12)
        Me.Label35.TabIndex = 11
        Me.Label35.Text = "查询关键词："
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(100, 22)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(317, 21)
        Me.TextBox15.TabIndex = 1
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.White
        Me.TabPage8.Controls.Add(Me.ListView14)
        Me.TabPage8.Controls.Add(Me.ListView27)
        Me.TabPage8.Controls.Add(Me.Button58)
        Me.TabPage8.Controls.Add(Me.txtjz3)
        Me.TabPage8.Controls.Add(Me.txtjz2)
        Me.TabPage8.Controls.Add(Me.txtjz1)
        Me.TabPage8.Controls.Add(Me.Button31)
        Me.TabPage8.Controls.Add(Me.Button32)
        Me.TabPage8.Controls.Add(Me.Button33)
        Me.TabPage8.Controls.Add(Me.Label48)
        Me.TabPage8.Controls.Add(Me.GroupBox10)
        Me.TabPage8.Controls.Add(Me.GroupBox9)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(787, 568)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "关键词竞争度分析"
        '
        'ListView14
        '
        Me.ListView14.CheckBoxes = True
        Me.ListView14.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47})
        Me.ListView14.FullRowSelect = True
        Me.ListView14.LabelEdit = True
        Me.ListView14.Location = New System.Drawing.Point(246, 36)
        Me.ListView14.Name = "ListView14"
        Me.ListView14.Size = New System.Drawing.Size(484, 367)
        Me.ListView14.TabIndex = 24
        Me.ListView14.UseCompatibleStateImageBehavior = False
        Me.ListView14.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "竞争对手"
        Me.ColumnHeader44.Width = 160
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "百度快照"
        Me.ColumnHeader45.Width = 100
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "PR"
        Me.ColumnHeader46.Width = 80
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "排名"
        Me.ColumnHeader47.Width = 80
        '
        'ListView27
        '
        Me.ListView27.CheckBoxes = True
        Me.ListView27.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader92, Me.ColumnHeader93, Me.ColumnHeader94, Me.ColumnHeader95})
        Me.ListView27.FullRowSelect = True
        Me.ListView27.LabelEdit = True
        Me.ListView27.Location = New System.Drawing.Point(300, 36)
        Me.ListView27.Name = "ListView27"
        Me.ListView27.Size = New System.Drawing.Size(484, 367)
        Me.ListView27.TabIndex = 32
        Me.ListView27.UseCompatibleStateImageBehavior = False
        Me.ListView27.View = System.Windows.Forms.View.Details
        Me.ListView27.Visible = False
        '
        'ColumnHeader92
        '
        Me.ColumnHeader92.Text = "竞争对手"
        Me.ColumnHeader92.Width = 160
        '
        'ColumnHeader93
        '
        Me.ColumnHeader93.Text = "百度快照"
        Me.ColumnHeader93.Width = 100
        '
        'ColumnHeader94
        '
        Me.ColumnHeader94.Text = "PR"
        Me.ColumnHeader94.Width = 80
        '
        'ColumnHeader95
        '
        Me.ColumnHeader95.Text = "排名"
        Me.ColumnHeader95.Width = 80
        '
        'Button58
        '
        Me.Button58.Location = New System.Drawing.Point(563, 409)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(75, 25)
        Me.Button58.TabIndex = 31
        Me.Button58.Text = "查看竞争度"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'txtjz3
        '
        Me.txtjz3.Location = New System.Drawing.Point(121, 419)
        Me.txtjz3.Name = "txtjz3"
        Me.txtjz3.Size = New System.Drawing.Size(45, 21)
        Me.txtjz3.TabIndex = 30
        Me.txtjz3.Visible = False
        '
        'txtjz2
        '
        Me.txtjz2.Location = New System.Drawing.Point(60, 419)
        Me.txtjz2.Name = "txtjz2"
        Me.txtjz2.Size = New System.Drawing.Size(45, 21)
        Me.txtjz2.TabIndex = 29
        Me.txtjz2.Visible = False
        '
        'txtjz1
        '
        Me.txtjz1.Location = New System.Drawing.Point(6, 419)
        Me.txtjz1.Name = "txtjz1"
        Me.txtjz1.Size = New System.Drawing.Size(45, 21)
        Me.txtjz1.TabIndex = 28
        Me.txtjz1.Visible = False
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(374, 409)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(77, 25)
        Me.Button31.TabIndex = 27
        Me.Button31.Text = "删除关键词"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(285, 409)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(69, 25)
        Me.Button32.TabIndex = 26
        Me.Button32.Text = "全选"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(473, 409)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(69, 25)
        Me.Button33.TabIndex = 25
        Me.Button33.Text = "导出数据"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(246, 20)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(135, 12)
        Me.Label48.TabIndex = 23
        Me.Label48.Text = "关键词竞争对手列表："
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label47)
        Me.GroupBox10.Controls.Add(Me.Label46)
        Me.GroupBox10.Controls.Add(Me.Label45)
        Me.GroupBox10.Controls.Add(Me.Label44)
        Me.GroupBox10.Controls.Add(Me.Label43)
        Me.GroupBox10.Controls.Add(Me.Button30)
        Me.GroupBox10.Controls.Add(Me.Button29)
        Me.GroupBox10.Controls.Add(Me.ListView13)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 135)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(227, 278)
        Me.GroupBox10.TabIndex = 12
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "垄断网站列表"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Maroon
        Me.Label47.Location = New System.Drawing.Point(12, 250)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(137, 12)
        Me.Label47.TabIndex = 31
        Me.Label47.Text = "此关键词竞争难度越大。"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Maroon
        Me.Label46.Location = New System.Drawing.Point(12, 229)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(203, 12)
        Me.Label46.TabIndex = 30
        Me.Label46.Text = ".qq.com，搜索结果中垄断网站越多，"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Maroon
        Me.Label45.Location = New System.Drawing.Point(12, 208)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(209, 12)
        Me.Label45.TabIndex = 29
        Me.Label45.Text = ".baidu.com，或者搜索qq相关词的时候"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Maroon
        Me.Label44.Location = New System.Drawing.Point(12, 187)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(209, 12)
        Me.Label44.TabIndex = 28
        Me.Label44.Text = "一些网站会获得稳定的较好排名，比如"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Maroon
        Me.Label43.Location = New System.Drawing.Point(12, 166)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(209, 12)
        Me.Label43.TabIndex = 27
        Me.Label43.Text = "垄断网站是指在搜索某些关键词的时候"
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(125, 128)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(62, 25)
        Me.Button30.TabIndex = 26
        Me.Button30.Text = "删除"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(37, 128)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(62, 25)
        Me.Button29.TabIndex = 25
        Me.Button29.Text = "添加"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'ListView13
        '
        Me.ListView13.CheckBoxes = True
        Me.ListView13.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader43})
    End Sub
End Class
End Namespace
