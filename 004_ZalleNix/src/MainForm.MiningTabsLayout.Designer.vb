Namespace ZalleNix
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Label14.TabIndex = 38
        Label14.Text = "搜索量为何为0？"
        '
        'Label61
        '
        Label61.AutoSize = True
        Label61.ForeColor = System.Drawing.Color.Maroon
        Label61.Location = New System.Drawing.Point(645, 266)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(125, 12)
        Label61.TabIndex = 37
        Label61.Text = "什么是百度优化指数？"
        '
        'Button91
        '
        Button91.Location = New System.Drawing.Point(558, 253)
        Button91.Name = "Button91"
        Button91.Size = New System.Drawing.Size(69, 25)
        Button91.TabIndex = 36
        Button91.Text = "更多功能"
        Button91.UseVisualStyleBackColor = True
        '
        'Button101
        '
        Button101.Location = New System.Drawing.Point(484, 253)
        Button101.Name = "Button101"
        Button101.Size = New System.Drawing.Size(68, 25)
        Button101.TabIndex = 35
        Button101.Text = "导出数据"
        Button101.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        GroupBox4.Controls.Add(Label24)
        GroupBox4.Controls.Add(Button102)
        GroupBox4.Controls.Add(TextBox7)
        GroupBox4.Controls.Add(ComboBox7)
        GroupBox4.Controls.Add(Label25)
        GroupBox4.Controls.Add(TextBox5)
        GroupBox4.Controls.Add(ComboBox5)
        GroupBox4.Controls.Add(Label32)
        GroupBox4.Controls.Add(TextBox4)
        GroupBox4.Controls.Add(ComboBox4)
        GroupBox4.Controls.Add(Label87)
        GroupBox4.Controls.Add(TextBox12)
        GroupBox4.Controls.Add(ComboBox3)
        GroupBox4.Controls.Add(Label88)
        GroupBox4.Location = New System.Drawing.Point(11, 410)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New System.Drawing.Size(310, 155)
        GroupBox4.TabIndex = 34
        GroupBox4.TabStop = False
        GroupBox4.Text = "查询结果过滤设置"
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.ForeColor = System.Drawing.Color.Maroon
        Label24.Location = New System.Drawing.Point(214, 24)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(107, 12)
        Label24.TabIndex = 6
        Label24.Text = "（多个词用#分开）"
        '
        'Button102
        '
        Button102.Location = New System.Drawing.Point(80, 123)
        Button102.Name = "Button102"
        Button102.Size = New System.Drawing.Size(81, 25)
        Button102.TabIndex = 23
        Button102.Text = "开始过滤"
        Button102.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        TextBox7.Location = New System.Drawing.Point(146, 97)
        TextBox7.Name = "TextBox7"
        TextBox7.Size = New System.Drawing.Size(75, 21)
        TextBox7.TabIndex = 21
        '
        'ComboBox7
        '
        ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox7.FormattingEnabled = True
        ComboBox7.Location = New System.Drawing.Point(91, 97)
        ComboBox7.Name = "ComboBox7"
        ComboBox7.Size = New System.Drawing.Size(49, 20)
        ComboBox7.TabIndex = 20
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.ForeColor = System.Drawing.Color.Black
        Label25.Location = New System.Drawing.Point(6, 101)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(89, 12)
        Label25.TabIndex = 19
        Label25.Text = "百度优化指数："
        '
        'TextBox5
        '
        TextBox5.Location = New System.Drawing.Point(146, 70)
        TextBox5.Name = "TextBox5"
        TextBox5.Size = New System.Drawing.Size(75, 21)
        TextBox5.TabIndex = 15
        '
        'ComboBox5
        '
        ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox5.FormattingEnabled = True
        ComboBox5.Location = New System.Drawing.Point(91, 70)
        ComboBox5.Name = "ComboBox5"
        ComboBox5.Size = New System.Drawing.Size(49, 20)
        ComboBox5.TabIndex = 14
        '
        'Label32
        '
        Label32.AutoSize = True
        Label32.ForeColor = System.Drawing.Color.Black
        Label32.Location = New System.Drawing.Point(18, 73)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(53, 12)
        Label32.TabIndex = 13
        Label32.Text = "搜索量："
        '
        'TextBox4
        '
        TextBox4.Location = New System.Drawing.Point(146, 44)
        TextBox4.Name = "TextBox4"
        TextBox4.Size = New System.Drawing.Size(75, 21)
        TextBox4.TabIndex = 12
        '
        'ComboBox4
        '
        ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox4.FormattingEnabled = True
        ComboBox4.Location = New System.Drawing.Point(91, 44)
        ComboBox4.Name = "ComboBox4"
        ComboBox4.Size = New System.Drawing.Size(49, 20)
        ComboBox4.TabIndex = 11
        '
        'Label87
        '
        Label87.AutoSize = True
        Label87.ForeColor = System.Drawing.Color.Black
        Label87.Location = New System.Drawing.Point(30, 47)
        Label87.Name = "Label87"
        Label87.Size = New System.Drawing.Size(65, 12)
        Label87.TabIndex = 10
        Label87.Text = "百度收录："
        '
        'TextBox12
        '
        TextBox12.Location = New System.Drawing.Point(146, 18)
        TextBox12.Name = "TextBox12"
        TextBox12.Size = New System.Drawing.Size(75, 21)
        TextBox12.TabIndex = 9
        '
        'ComboBox3
        '
        ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox3.FormattingEnabled = True
        ComboBox3.Location = New System.Drawing.Point(91, 18)
        ComboBox3.Name = "ComboBox3"
        ComboBox3.Size = New System.Drawing.Size(49, 20)
        ComboBox3.TabIndex = 8
        '
        'Label88
        '
        Label88.AutoSize = True
        Label88.ForeColor = System.Drawing.Color.Black
        Label88.Location = New System.Drawing.Point(6, 22)
        Label88.Name = "Label88"
        Label88.Size = New System.Drawing.Size(89, 12)
        Label88.TabIndex = 7
        Label88.Text = "相关关键词中："
        '
        'Button4
        '
        Button4.Location = New System.Drawing.Point(401, 253)
        Button4.Name = "Button4"
        Button4.Size = New System.Drawing.Size(77, 25)
        Button4.TabIndex = 33
        Button4.Text = "删除关键词"
        Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Button2.Location = New System.Drawing.Point(331, 252)
        Button2.Name = "Button2"
        Button2.Size = New System.Drawing.Size(64, 25)
        Button2.TabIndex = 32
        Button2.Text = "全选"
        Button2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        GroupBox3.Controls.Add(CheckBox13)
        GroupBox3.Controls.Add(CheckBox5)
        GroupBox3.Controls.Add(CheckBox4)
        GroupBox3.Controls.Add(CheckBox3)
        GroupBox3.Location = New System.Drawing.Point(11, 318)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(310, 89)
        GroupBox3.TabIndex = 31
        GroupBox3.TabStop = False
        GroupBox3.Text = "挖掘设置"
        '
        'CheckBox13
        '
        CheckBox13.AutoSize = True
        CheckBox13.Location = New System.Drawing.Point(8, 20)
        CheckBox13.Name = "CheckBox13"
        CheckBox13.Size = New System.Drawing.Size(192, 16)
        CheckBox13.TabIndex = 9
        CheckBox13.Text = "相关关键词必须包含搜索关键词"
        CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        CheckBox5.AutoSize = True
        CheckBox5.Location = New System.Drawing.Point(8, 64)
        CheckBox5.Name = "CheckBox5"
        CheckBox5.Size = New System.Drawing.Size(192, 16)
        CheckBox5.TabIndex = 8
        CheckBox5.Text = "查询数据即时加入关键词数据库"
        CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        CheckBox4.AutoSize = True
        CheckBox4.Location = New System.Drawing.Point(132, 42)
        CheckBox4.Name = "CheckBox4"
        CheckBox4.Size = New System.Drawing.Size(144, 16)
        CheckBox4.TabIndex = 7
        CheckBox4.Text = "查询关键词百度收录数"
        CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        CheckBox3.AutoSize = True
        CheckBox3.Location = New System.Drawing.Point(8, 42)
        CheckBox3.Name = "CheckBox3"
        CheckBox3.Size = New System.Drawing.Size(120, 16)
        CheckBox3.TabIndex = 6
        CheckBox3.Text = "查询关键词搜索量"
        CheckBox3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        TabPage4.BackColor = System.Drawing.Color.White
        TabPage4.Controls.Add(Button96)
        TabPage4.Controls.Add(txtkw)
        TabPage4.Controls.Add(Button94)
        TabPage4.Controls.Add(Button95)
        TabPage4.Controls.Add(GroupBox6)
        TabPage4.Controls.Add(ListView4)
        TabPage4.Controls.Add(ListView5)
        TabPage4.Controls.Add(GroupBox5)
        TabPage4.Location = New System.Drawing.Point(4, 22)
        TabPage4.Name = "TabPage4"
        TabPage4.Padding = New System.Windows.Forms.Padding(3)
        TabPage4.Size = New System.Drawing.Size(787, 568)
        TabPage4.TabIndex = 1
        TabPage4.Text = "  批量挖掘  "
        '
        'Button96
        '
        Button96.Location = New System.Drawing.Point(484, 249)
        Button96.Name = "Button96"
        Button96.Size = New System.Drawing.Size(77, 25)
        Button96.TabIndex = 22
        Button96.Text = "导出数据"
        Button96.UseVisualStyleBackColor = True
        '
        'txtkw
        '
        txtkw.Location = New System.Drawing.Point(581, 253)
        txtkw.Name = "txtkw"
        txtkw.Size = New System.Drawing.Size(30, 21)
        txtkw.TabIndex = 35
        txtkw.Text = "1"
        txtkw.Visible = False
        '
        'Button94
        '
        Button94.Location = New System.Drawing.Point(401, 249)
        Button94.Name = "Button94"
        Button94.Size = New System.Drawing.Size(77, 25)
        Button94.TabIndex = 21
        Button94.Text = "删除关键词"
        Button94.UseVisualStyleBackColor = True
        '
        'Button95
        '
        Button95.Location = New System.Drawing.Point(325, 249)
        Button95.Name = "Button95"
        Button95.Size = New System.Drawing.Size(69, 25)
        Button95.TabIndex = 20
        Button95.Text = "全选"
        Button95.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        GroupBox6.Controls.Add(Label6)
        GroupBox6.Controls.Add(TextBox10)
        GroupBox6.Controls.Add(CheckBox7)
        GroupBox6.Controls.Add(CheckBox8)
        GroupBox6.Controls.Add(Label23)
        GroupBox6.Controls.Add(CheckBox10)
        GroupBox6.Controls.Add(CheckBox9)
        GroupBox6.Controls.Add(CheckBox11)
        GroupBox6.Location = New System.Drawing.Point(6, 357)
        GroupBox6.Name = "GroupBox6"
        GroupBox6.Size = New System.Drawing.Size(310, 159)
        GroupBox6.TabIndex = 17
        GroupBox6.TabStop = False
        GroupBox6.Text = "挖掘设置"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.ForeColor = System.Drawing.Color.Maroon
        Label6.Location = New System.Drawing.Point(203, 21)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(101, 12)
        Label6.TabIndex = 25
        Label6.Text = "（免费版不支持）"
        '
        'TextBox10
        '
        TextBox10.Location = New System.Drawing.Point(11, 110)
        TextBox10.Name = "TextBox10"
        TextBox10.Size = New System.Drawing.Size(172, 21)
        TextBox10.TabIndex = 4
        '
        'CheckBox7
        '
        CheckBox7.AutoSize = True
        CheckBox7.Location = New System.Drawing.Point(11, 42)
        CheckBox7.Name = "CheckBox7"
        CheckBox7.Size = New System.Drawing.Size(192, 16)
        CheckBox7.TabIndex = 8
        CheckBox7.Text = "查询数据即时加入关键词数据库"
        CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        CheckBox8.AutoSize = True
        CheckBox8.Location = New System.Drawing.Point(15, 110)
        CheckBox8.Name = "CheckBox8"
        CheckBox8.Size = New System.Drawing.Size(168, 16)
        CheckBox8.TabIndex = 7
        CheckBox8.Text = "同时查询关键词百度收录数"
        CheckBox8.UseVisualStyleBackColor = True
        CheckBox8.Visible = False
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.ForeColor = System.Drawing.Color.Maroon
        Label23.Location = New System.Drawing.Point(179, 113)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(131, 12)
        Label23.TabIndex = 5
        Label23.Text = "（多个关键词用#分开）"
        '
        'CheckBox10
        '
        CheckBox10.AutoSize = True
        CheckBox10.Location = New System.Drawing.Point(11, 88)
        CheckBox10.Name = "CheckBox10"
        CheckBox10.Size = New System.Drawing.Size(204, 16)
        CheckBox10.TabIndex = 3
        CheckBox10.Text = "相关关键词中不包含以下关键词："
        CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        CheckBox9.AutoSize = True
        CheckBox9.Location = New System.Drawing.Point(11, 20)
        CheckBox9.Name = "CheckBox9"
        CheckBox9.Size = New System.Drawing.Size(192, 16)
        CheckBox9.TabIndex = 6
        CheckBox9.Text = "同时查询关键词搜索量和收录量"
        CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        CheckBox11.AutoSize = True
        CheckBox11.Location = New System.Drawing.Point(11, 66)
        CheckBox11.Name = "CheckBox11"
        CheckBox11.Size = New System.Drawing.Size(204, 16)
        CheckBox11.TabIndex = 2
        CheckBox11.Text = "相关关键词中必须包含查询关键词"
        CheckBox11.UseVisualStyleBackColor = True
        '
        'ListView4
        '
        ListView4.CheckBoxes = True
        ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader7, ColumnHeader165, ColumnHeader8, ColumnHeader9, ColumnHeader10, ColumnHeader11})
        ListView4.FullRowSelect = True
        ListView4.LabelEdit = True
        ListView4.Location = New System.Drawing.Point(325, 21)
        ListView4.Name = "ListView4"
        ListView4.Size = New System.Drawing.Size(407, 214)
        ListView4.TabIndex = 15
        ListView4.UseCompatibleStateImageBehavior = False
        ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        ColumnHeader7.Text = "关键词"
        ColumnHeader7.Width = 120
        '
        'ColumnHeader165
        '
        ColumnHeader165.Text = "父关键词"
        ColumnHeader165.Width = 81
        '
        'ColumnHeader8
        '
        ColumnHeader8.Text = "百度收录"
        ColumnHeader8.Width = 80
        '
        'ColumnHeader9
        '
        ColumnHeader9.Text = "月均搜索量"
        ColumnHeader9.Width = 80
        '
        'ColumnHeader10
        '
        ColumnHeader10.Text = "昨日搜索量"
        ColumnHeader10.Width = 80
        '
        'ColumnHeader11
        '
        ColumnHeader11.Text = "百度优化指数"
        ColumnHeader11.Width = 100
        '
        'ListView5
        '
        ListView5.CheckBoxes = True
        ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader12, ColumnHeader13, ColumnHeader14, ColumnHeader15, ColumnHeader16})
        ListView5.FullRowSelect = True
        ListView5.Location = New System.Drawing.Point(340, 22)
        ListView5.Name = "ListView5"
        ListView5.Size = New System.Drawing.Size(392, 213)
        ListView5.TabIndex = 16
        ListView5.UseCompatibleStateImageBehavior = False
        ListView5.View = System.Windows.Forms.View.Details
        ListView5.Visible = False
        '
        'ColumnHeader12
        '
        ColumnHeader12.Text = "关键词"
        ColumnHeader12.Width = 120
        '
        'ColumnHeader13
        '
        ColumnHeader13.Text = "百度收录"
        ColumnHeader13.Width = 80
        '
        'ColumnHeader14
        '
        ColumnHeader14.Text = "月均搜索量"
        ColumnHeader14.Width = 80
        '
        'ColumnHeader15
        '
        ColumnHeader15.Text = "昨日搜索量"
        ColumnHeader15.Width = 80
        '
        'ColumnHeader16
        '
        ColumnHeader16.Text = "百度优化指数1"
        ColumnHeader16.Width = 100
        '
        'GroupBox5
        '
        GroupBox5.Controls.Add(Button13)
        GroupBox5.Controls.Add(Button97)
        GroupBox5.Controls.Add(Label16)
        GroupBox5.Controls.Add(Label22)
        GroupBox5.Controls.Add(CheckBox6)
        GroupBox5.Controls.Add(Button12)
        GroupBox5.Controls.Add(TextBox9)
        GroupBox5.Controls.Add(Label21)
        GroupBox5.Controls.Add(Label20)
        GroupBox5.Controls.Add(Label19)
        GroupBox5.Controls.Add(ComboBox1)
        GroupBox5.Controls.Add(Label18)
        GroupBox5.Controls.Add(Label17)
        GroupBox5.Controls.Add(TextBox8)
        GroupBox5.Controls.Add(Label15)
        GroupBox5.Controls.Add(Button11)
        GroupBox5.Controls.Add(Button10)
        GroupBox5.Controls.Add(Button5)
        GroupBox5.Controls.Add(Button8)
        GroupBox5.Controls.Add(Button9)
        GroupBox5.Controls.Add(ListView3)
        GroupBox5.Location = New System.Drawing.Point(6, 20)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New System.Drawing.Size(310, 331)
        GroupBox5.TabIndex = 2
        GroupBox5.TabStop = False
        GroupBox5.Text = "批量挖掘设置"
        '
        'Button13
        '
        Button13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Button13.Location = New System.Drawing.Point(160, 300)
        Button13.Name = "Button13"
        Button13.Size = New System.Drawing.Size(81, 25)
        Button13.TabIndex = 38
        Button13.Text = "开始挖掘"
        Button13.UseVisualStyleBackColor = True
        '
        'Button97
        '
        Button97.Location = New System.Drawing.Point(72, 300)
        Button97.Name = "Button97"
        Button97.Size = New System.Drawing.Size(81, 25)
        Button97.TabIndex = 37
        Button97.Text = "停止挖掘"
        Button97.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.ForeColor = System.Drawing.Color.Black
        Label16.Location = New System.Drawing.Point(112, 186)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(77, 12)
        Label16.TabIndex = 23
        Label16.Text = "个相关关键词"
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.ForeColor = System.Drawing.Color.Maroon
        Label22.Location = New System.Drawing.Point(185, 277)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(113, 12)
        Label22.TabIndex = 33
        Label22.Text = "（选择此项需谨慎）"
        '
        'CheckBox6
        '
        CheckBox6.AutoSize = True
        CheckBox6.Location = New System.Drawing.Point(11, 276)
        CheckBox6.Name = "CheckBox6"
        CheckBox6.Size = New System.Drawing.Size(168, 16)
        CheckBox6.TabIndex = 32
        CheckBox6.Text = "批量挖掘完毕后，自动关机"
        CheckBox6.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Button12.Location = New System.Drawing.Point(247, 246)
        Button12.Name = "Button12"
        Button12.Size = New System.Drawing.Size(56, 25)
        Button12.TabIndex = 31
        Button12.Text = "设置"
        Button12.UseVisualStyleBackColor = True
        '
        'TextBox9
        '
        TextBox9.Location = New System.Drawing.Point(65, 249)
        TextBox9.Name = "TextBox9"
        TextBox9.Size = New System.Drawing.Size(176, 21)
        TextBox9.TabIndex = 30
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.ForeColor = System.Drawing.Color.Black
        Label21.Location = New System.Drawing.Point(6, 252)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(65, 12)
        Label21.TabIndex = 29
        Label21.Text = "保存路径："
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.ForeColor = System.Drawing.Color.Maroon
        Label20.Location = New System.Drawing.Point(93, 229)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(161, 12)
        Label20.TabIndex = 28
        Label20.Text = "（保存文件名为查询关键词）"
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.ForeColor = System.Drawing.Color.Black
        Label19.Location = New System.Drawing.Point(261, 209)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(29, 12)
        Label19.TabIndex = 27
        Label19.Text = "格式"
        '
        'ComboBox1
        '
        ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox1.FormattingEnabled = True
        ComboBox1.Location = New System.Drawing.Point(186, 206)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New System.Drawing.Size(68, 20)
        ComboBox1.TabIndex = 26
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.ForeColor = System.Drawing.Color.Black
        Label18.Location = New System.Drawing.Point(6, 209)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(185, 12)
        Label18.TabIndex = 25
        Label18.Text = "每个词挖掘完毕后，自动保存为："
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.ForeColor = System.Drawing.Color.Maroon
        Label17.Location = New System.Drawing.Point(184, 186)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(125, 12)
        Label17.TabIndex = 24
        Label17.Text = "（免费版限定挖50个）"
        '
        'TextBox8
        '
        TextBox8.Location = New System.Drawing.Point(81, 183)
        TextBox8.Name = "TextBox8"
        TextBox8.ReadOnly = True
        TextBox8.Size = New System.Drawing.Size(25, 21)
        TextBox8.TabIndex = 22
        TextBox8.Text = "50"
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.ForeColor = System.Drawing.Color.Black
        Label15.Location = New System.Drawing.Point(6, 186)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(77, 12)
        Label15.TabIndex = 21
        Label15.Text = "每个词挖掘："
        '
        'Button11
        '
        Button11.Location = New System.Drawing.Point(260, 152)
        Button11.Name = "Button11"
        Button11.Size = New System.Drawing.Size(43, 25)
        Button11.TabIndex = 20
        Button11.Text = "导出"
        Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Button10.Location = New System.Drawing.Point(211, 152)
        Button10.Name = "Button10"
        Button10.Size = New System.Drawing.Size(43, 25)
        Button10.TabIndex = 19
        Button10.Text = "导入"
        Button10.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Button5.Location = New System.Drawing.Point(82, 152)
        Button5.Name = "Button5"
        Button5.Size = New System.Drawing.Size(71, 25)
        Button5.TabIndex = 18
        Button5.Text = "批量添加"
        Button5.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Button8.Location = New System.Drawing.Point(6, 152)
        Button8.Name = "Button8"
        Button8.Size = New System.Drawing.Size(70, 25)
        Button8.TabIndex = 17
        Button8.Text = "全选"
        Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Button9.Location = New System.Drawing.Point(159, 152)
        Button9.Name = "Button9"
        Button9.Size = New System.Drawing.Size(46, 25)
        Button9.TabIndex = 16
        Button9.Text = "删除"
        Button9.UseVisualStyleBackColor = True
        '
        'ListView3
        '
        ListView3.CheckBoxes = True
        ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader6, ColumnHeader164})
        ListView3.Location = New System.Drawing.Point(18, 20)
        ListView3.Name = "ListView3"
        ListView3.Size = New System.Drawing.Size(272, 126)
        ListView3.TabIndex = 0
        ListView3.UseCompatibleStateImageBehavior = False
        ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        ColumnHeader6.Text = "查询关键词"
        ColumnHeader6.Width = 240
        '
        'ColumnHeader164
        '
        ColumnHeader164.Text = "状态"
        ColumnHeader164.Width = 78
        '
        'TabPage15
        '
        TabPage15.BackColor = System.Drawing.Color.White
        TabPage15.Controls.Add(ListView33)
        TabPage15.Controls.Add(Label101)
        TabPage15.Controls.Add(Label77)
        TabPage15.Controls.Add(Label78)
        TabPage15.Controls.Add(PictureBox9)
        TabPage15.Controls.Add(Button77)
        TabPage15.Controls.Add(Button80)
        TabPage15.Controls.Add(Button81)
        TabPage15.Controls.Add(Button82)
        TabPage15.Controls.Add(GroupBox20)
        TabPage15.Controls.Add(TextBox14)
        TabPage15.Controls.Add(Label71)
        TabPage15.Controls.Add(Button76)
        TabPage15.Controls.Add(Button75)
        TabPage15.Controls.Add(GroupBox22)
        TabPage15.Controls.Add(GroupBox21)
        TabPage15.Controls.Add(ListView32)
        TabPage15.Controls.Add(ListView34)
        TabPage15.Location = New System.Drawing.Point(4, 22)
        TabPage15.Name = "TabPage15"
        TabPage15.Padding = New System.Windows.Forms.Padding(3)
        TabPage15.Size = New System.Drawing.Size(787, 568)
        TabPage15.TabIndex = 4
        TabPage15.Text = "多线程挖掘"
        '
        'ListView33
        '
        ListView33.CheckBoxes = True
        ListView33.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader139, ColumnHeader140, ColumnHeader141, ColumnHeader143})
        ListView33.FullRowSelect = True
        ListView33.LabelEdit = True
        ListView33.Location = New System.Drawing.Point(246, 48)
        ListView33.Name = "ListView33"
        ListView33.Size = New System.Drawing.Size(535, 360)
        ListView33.TabIndex = 29
        ListView33.UseCompatibleStateImageBehavior = False
        ListView33.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader139
        '
        ColumnHeader139.Text = "关键词"
        ColumnHeader139.Width = 120
        '
        'ColumnHeader140
        '
        ColumnHeader140.Text = "百度收录"
        ColumnHeader140.Width = 100
        '
        'ColumnHeader141
        '
        ColumnHeader141.Text = "搜索量"
        ColumnHeader141.Width = 100
        '
        'ColumnHeader143
        '
        ColumnHeader143.Text = "百度优化指数"
        ColumnHeader143.Width = 100
        '
        'Label101
        '
        Label101.AutoSize = True
        Label101.ForeColor = System.Drawing.Color.Maroon
        Label101.Location = New System.Drawing.Point(812, 427)
        Label101.Name = "Label101"
        Label101.Size = New System.Drawing.Size(125, 12)
        Label101.TabIndex = 54
        Label101.Text = "-1表示尚未获取到数据"
        '
        'Label77
        '
        Label77.AutoSize = True
        Label77.ForeColor = System.Drawing.Color.Maroon
        Label77.Location = New System.Drawing.Point(711, 427)
        Label77.Name = "Label77"
        Label77.Size = New System.Drawing.Size(95, 12)
        Label77.TabIndex = 50
        Label77.Text = "搜索量为何为0？"
        '
        'Label78
        '
        Label78.AutoSize = True
        Label78.ForeColor = System.Drawing.Color.Maroon
        Label78.Location = New System.Drawing.Point(580, 427)
        Label78.Name = "Label78"
        Label78.Size = New System.Drawing.Size(125, 12)
        Label78.TabIndex = 49
        Label78.Text = "什么是百度优化指数？"
        '
        'PictureBox9
        '
        PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        PictureBox9.Location = New System.Drawing.Point(564, 423)
        PictureBox9.Name = "PictureBox9"
        PictureBox9.Size = New System.Drawing.Size(23, 16)
        PictureBox9.TabIndex = 48
        PictureBox9.TabStop = False
        '
        'Button77
        '
        Button77.Location = New System.Drawing.Point(475, 414)
        Button77.Name = "Button77"
        Button77.Size = New System.Drawing.Size(69, 25)
        Button77.TabIndex = 47
        Button77.Text = "更多功能"
        Button77.UseVisualStyleBackColor = True
        '
        'Button80
        '
        Button80.Location = New System.Drawing.Point(400, 414)
        Button80.Name = "Button80"
        Button80.Size = New System.Drawing.Size(69, 25)
        Button80.TabIndex = 46
        Button80.Text = "导出数据"
        Button80.UseVisualStyleBackColor = True
        '
        'Button81
        '
        Button81.Location = New System.Drawing.Point(317, 414)
        Button81.Name = "Button81"
        Button81.Size = New System.Drawing.Size(77, 25)
        Button81.TabIndex = 45
        Button81.Text = "删除关键词"
        Button81.UseVisualStyleBackColor = True
        '
        'Button82
        '
        Button82.Location = New System.Drawing.Point(242, 414)
        Button82.Name = "Button82"
        Button82.Size = New System.Drawing.Size(69, 25)
        Button82.TabIndex = 44
        Button82.Text = "全选"
        Button82.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        GroupBox20.Controls.Add(Button79)
        GroupBox20.Controls.Add(TextBox31)
        GroupBox20.Controls.Add(Button78)
        GroupBox20.Controls.Add(ComboBox31)
        GroupBox20.Controls.Add(Label70)
        GroupBox20.Controls.Add(TextBox32)
        GroupBox20.Controls.Add(ComboBox32)
        GroupBox20.Controls.Add(Label72)
        GroupBox20.Controls.Add(TextBox33)
        GroupBox20.Controls.Add(ComboBox33)
        GroupBox20.Controls.Add(Label73)
        GroupBox20.Controls.Add(TextBox34)
        GroupBox20.Controls.Add(ComboBox34)
        GroupBox20.Controls.Add(Label74)
        GroupBox20.Controls.Add(TextBox35)
        GroupBox20.Controls.Add(ComboBox35)
        GroupBox20.Controls.Add(Label75)
        GroupBox20.Controls.Add(Label76)
        GroupBox20.Location = New System.Drawing.Point(3, 237)
        GroupBox20.Name = "GroupBox20"
        GroupBox20.Size = New System.Drawing.Size(227, 202)
        GroupBox20.TabIndex = 34
        GroupBox20.TabStop = False
        GroupBox20.Text = "过滤设置"
        '
        'Button79
        '
        Button79.Location = New System.Drawing.Point(66, 166)
        Button79.Name = "Button79"
        Button79.Size = New System.Drawing.Size(86, 25)
        Button79.TabIndex = 23
        Button79.Text = "开始过滤"
        Button79.UseVisualStyleBackColor = True
        '
        'TextBox31
        '
        TextBox31.Location = New System.Drawing.Point(146, 135)
        TextBox31.Name = "TextBox31"
        TextBox31.Size = New System.Drawing.Size(75, 21)
        TextBox31.TabIndex = 21
        '
        'Button78
        '
        Button78.Location = New System.Drawing.Point(-3, 166)
        Button78.Name = "Button78"
        Button78.Size = New System.Drawing.Size(63, 25)
        Button78.TabIndex = 22
        Button78.Text = "还原"
        Button78.UseVisualStyleBackColor = True
        Button78.Visible = False
        '
        'ComboBox31
        '
        ComboBox31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox31.FormattingEnabled = True
        ComboBox31.Location = New System.Drawing.Point(91, 135)
        ComboBox31.Name = "ComboBox31"
        ComboBox31.Size = New System.Drawing.Size(49, 20)
        ComboBox31.TabIndex = 20
        '
        'Label70
        '
        Label70.AutoSize = True
        Label70.ForeColor = System.Drawing.Color.Black
        Label70.Location = New System.Drawing.Point(6, 139)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(89, 12)
        Label70.TabIndex = 19
        Label70.Text = "百度优化指数："
        '
        'TextBox32
        '
        TextBox32.Location = New System.Drawing.Point(146, 109)
        TextBox32.Name = "TextBox32"
        TextBox32.Size = New System.Drawing.Size(75, 21)
        TextBox32.TabIndex = 18
        '
        'ComboBox32
        '
        ComboBox32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox32.FormattingEnabled = True
        ComboBox32.Location = New System.Drawing.Point(91, 109)
        ComboBox32.Name = "ComboBox32"
        ComboBox32.Size = New System.Drawing.Size(49, 20)
        ComboBox32.TabIndex = 17
        '
        'Label72
        '
        Label72.AutoSize = True
        Label72.ForeColor = System.Drawing.Color.Black
        Label72.Location = New System.Drawing.Point(18, 112)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(77, 12)
        Label72.TabIndex = 16
        Label72.Text = "昨日搜索量："
        '
        'TextBox33
        '
        TextBox33.Location = New System.Drawing.Point(146, 83)
        TextBox33.Name = "TextBox33"
        TextBox33.Size = New System.Drawing.Size(75, 21)
        TextBox33.TabIndex = 15
        '
        'ComboBox33
        '
        ComboBox33.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox33.FormattingEnabled = True
        ComboBox33.Location = New System.Drawing.Point(91, 83)
        ComboBox33.Name = "ComboBox33"
        ComboBox33.Size = New System.Drawing.Size(49, 20)
        ComboBox33.TabIndex = 14
        '
        'Label73
        '
        Label73.AutoSize = True
        Label73.ForeColor = System.Drawing.Color.Black
        Label73.Location = New System.Drawing.Point(18, 86)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(77, 12)
        Label73.TabIndex = 13
        Label73.Text = "月均搜索量："
        '
        'TextBox34
        '
        TextBox34.Location = New System.Drawing.Point(146, 57)
        TextBox34.Name = "TextBox34"
        TextBox34.Size = New System.Drawing.Size(75, 21)
        TextBox34.TabIndex = 12
        '
        'ComboBox34
        '
        ComboBox34.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox34.FormattingEnabled = True
        ComboBox34.Location = New System.Drawing.Point(91, 57)
        ComboBox34.Name = "ComboBox34"
        ComboBox34.Size = New System.Drawing.Size(49, 20)
        ComboBox34.TabIndex = 11
        '
        'Label74
        '
        Label74.AutoSize = True
        Label74.ForeColor = System.Drawing.Color.Black
        Label74.Location = New System.Drawing.Point(30, 60)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(65, 12)
        Label74.TabIndex = 10
        Label74.Text = "百度收录："
        '
        'TextBox35
        '
        TextBox35.Location = New System.Drawing.Point(146, 18)
        TextBox35.Name = "TextBox35"
        TextBox35.Size = New System.Drawing.Size(75, 21)
        TextBox35.TabIndex = 9
        '
        'ComboBox35
        '
        ComboBox35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox35.FormattingEnabled = True
        ComboBox35.Location = New System.Drawing.Point(91, 18)
        ComboBox35.Name = "ComboBox35"
        ComboBox35.Size = New System.Drawing.Size(49, 20)
        ComboBox35.TabIndex = 8
        '
        'Label75
        '
        Label75.AutoSize = True
        Label75.ForeColor = System.Drawing.Color.Black
        Label75.Location = New System.Drawing.Point(6, 22)
        Label75.Name = "Label75"
        Label75.Size = New System.Drawing.Size(89, 12)
        Label75.TabIndex = 7
        Label75.Text = "相关关键词中："
        '
        'Label76
        '
        Label76.AutoSize = True
        Label76.ForeColor = System.Drawing.Color.Maroon
        Label76.Location = New System.Drawing.Point(54, 42)
        Label76.Name = "Label76"
        Label76.Size = New System.Drawing.Size(131, 12)
        Label76.TabIndex = 6
        Label76.Text = "（多个关键词用#分开）"
        '
        'TextBox14
        '
        TextBox14.Location = New System.Drawing.Point(318, 20)
        TextBox14.Name = "TextBox14"
        TextBox14.Size = New System.Drawing.Size(181, 21)
        TextBox14.TabIndex = 0
        '
        'Label71
        '
        Label71.AutoSize = True
        Label71.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Label71.ForeColor = System.Drawing.Color.Black
        Label71.Location = New System.Drawing.Point(239, 23)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(83, 12)
        Label71.TabIndex = 33
        Label71.Text = "查询关键词："
        '
        'Button76
        '
        Button76.Enabled = False
        Button76.Location = New System.Drawing.Point(505, 17)
        Button76.Name = "Button76"
        Button76.Size = New System.Drawing.Size(81, 25)
        Button76.TabIndex = 2
        Button76.Text = "停止挖掘"
        Button76.UseVisualStyleBackColor = True
        '
        'Button75
        '
        Button75.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Button75.Location = New System.Drawing.Point(592, 17)
        Button75.Name = "Button75"
        Button75.Size = New System.Drawing.Size(81, 25)
        Button75.TabIndex = 1
        Button75.Text = "开始挖掘"
        Button75.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        GroupBox22.Controls.Add(Label68)
        GroupBox22.Controls.Add(NumericUpDown4)
        GroupBox22.Controls.Add(Label69)
        GroupBox22.Controls.Add(Label67)
        GroupBox22.Controls.Add(NumericUpDown3)
        GroupBox22.Controls.Add(Label66)
        GroupBox22.Controls.Add(NumericUpDown2)
        GroupBox22.Controls.Add(Label65)
        GroupBox22.Controls.Add(NumericUpDown1)
        GroupBox22.Controls.Add(Label33)
        GroupBox22.Location = New System.Drawing.Point(6, 21)
        GroupBox22.Name = "GroupBox22"
        GroupBox22.Size = New System.Drawing.Size(227, 81)
        GroupBox22.TabIndex = 31
        GroupBox22.TabStop = False
        GroupBox22.Text = "线程设置"
        '
        'Label68
        '
        Label68.AutoSize = True
        Label68.ForeColor = System.Drawing.Color.Black
        Label68.Location = New System.Drawing.Point(202, 24)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(17, 12)
        Label68.TabIndex = 35
        Label68.Text = "秒"
        '
        'NumericUpDown4
        '
        NumericUpDown4.Location = New System.Drawing.Point(164, 21)
        NumericUpDown4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        NumericUpDown4.Name = "NumericUpDown4"
        NumericUpDown4.Size = New System.Drawing.Size(35, 21)
        NumericUpDown4.TabIndex = 34
        '
        'Label69
        '
        Label69.AutoSize = True
        Label69.ForeColor = System.Drawing.Color.Black
        Label69.Location = New System.Drawing.Point(104, 23)
        Label69.Name = "Label69"
        Label69.Size = New System.Drawing.Size(65, 12)
        Label69.TabIndex = 33
        Label69.Text = "线程间隔："
        '
        'Label67
        '
        Label67.AutoSize = True
        Label67.ForeColor = System.Drawing.Color.Black
        Label67.Location = New System.Drawing.Point(202, 50)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(17, 12)
        Label67.TabIndex = 32
        Label67.Text = "秒"
        '
        'NumericUpDown3
        '
        NumericUpDown3.Location = New System.Drawing.Point(164, 48)
        NumericUpDown3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        NumericUpDown3.Name = "NumericUpDown3"
        NumericUpDown3.Size = New System.Drawing.Size(35, 21)
        NumericUpDown3.TabIndex = 31
        '
        'Label66
        '
        Label66.AutoSize = True
        Label66.ForeColor = System.Drawing.Color.Black
        Label66.Location = New System.Drawing.Point(104, 50)
        Label66.Name = "Label66"
        Label66.Size = New System.Drawing.Size(65, 12)
        Label66.TabIndex = 30
        Label66.Text = "线程间隔："
        '
        'NumericUpDown2
        '
        NumericUpDown2.Location = New System.Drawing.Point(63, 46)
        NumericUpDown2.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown2.Name = "NumericUpDown2"
        NumericUpDown2.Size = New System.Drawing.Size(35, 21)
        NumericUpDown2.TabIndex = 29
        NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label65
        '
        Label65.AutoSize = True
        Label65.ForeColor = System.Drawing.Color.Black
        Label65.Location = New System.Drawing.Point(4, 48)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(65, 12)
        Label65.TabIndex = 28
        Label65.Text = "分析线程："
        '
        'NumericUpDown1
        '
        NumericUpDown1.Location = New System.Drawing.Point(63, 20)
        NumericUpDown1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown1.Name = "NumericUpDown1"
        NumericUpDown1.Size = New System.Drawing.Size(35, 21)
        NumericUpDown1.TabIndex = 27
        NumericUpDown1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label33
        '
        Label33.AutoSize = True
        Label33.ForeColor = System.Drawing.Color.Black
        Label33.Location = New System.Drawing.Point(4, 22)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(65, 12)
        Label33.TabIndex = 26
        Label33.Text = "挖掘线程："
        '
        'GroupBox21
        '
        GroupBox21.Controls.Add(CheckBox25)
        GroupBox21.Controls.Add(Button93)
        GroupBox21.Controls.Add(CheckBox23)
        GroupBox21.Controls.Add(CheckBox31)
        GroupBox21.Location = New System.Drawing.Point(6, 108)
        GroupBox21.Name = "GroupBox21"
        GroupBox21.Size = New System.Drawing.Size(227, 123)
        GroupBox21.TabIndex = 30
        GroupBox21.TabStop = False
        GroupBox21.Text = "挖掘设置"
        '
        'CheckBox25
        '
        CheckBox25.AutoSize = True
        CheckBox25.Location = New System.Drawing.Point(6, 73)
        CheckBox25.Name = "CheckBox25"
        CheckBox25.Size = New System.Drawing.Size(216, 16)
        CheckBox25.TabIndex = 11
        CheckBox25.Text = "同时查询关键词搜索量（百度指数）"
        CheckBox25.UseVisualStyleBackColor = True
        '
        'Button93
        '
        Button93.Location = New System.Drawing.Point(41, 20)
        Button93.Name = "Button93"
        Button93.Size = New System.Drawing.Size(144, 24)
        Button93.TabIndex = 10
        Button93.Text = "设置预过滤"
        Button93.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        CheckBox23.AutoSize = True
        CheckBox23.Location = New System.Drawing.Point(6, 95)
        CheckBox23.Name = "CheckBox23"
        CheckBox23.Size = New System.Drawing.Size(192, 16)
        CheckBox23.TabIndex = 8
        CheckBox23.Text = "查询数据即时加入关键词数据库"
        CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox31
        '
        CheckBox31.AutoSize = True
        CheckBox31.Location = New System.Drawing.Point(6, 50)
        CheckBox31.Name = "CheckBox31"
        CheckBox31.Size = New System.Drawing.Size(168, 16)
        CheckBox31.TabIndex = 6
        CheckBox31.Text = "同时查询关键词百度收录量"
        CheckBox31.UseVisualStyleBackColor = True
        '
        'ListView32
        '
        ListView32.CheckBoxes = True
        ListView32.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader134, ColumnHeader135, ColumnHeader136, ColumnHeader137, ColumnHeader138})
        ListView32.FullRowSelect = True
        ListView32.LabelEdit = True
        ListView32.Location = New System.Drawing.Point(264, 55)
        ListView32.Name = "ListView32"
        ListView32.Size = New System.Drawing.Size(392, 213)
        ListView32.TabIndex = 28
        ListView32.UseCompatibleStateImageBehavior = False
        ListView32.View = System.Windows.Forms.View.Details
        ListView32.Visible = False
        '
        'ColumnHeader134
        '
        ColumnHeader134.Text = "关键词"
        ColumnHeader134.Width = 120
    End Sub

End Class
End Namespace
