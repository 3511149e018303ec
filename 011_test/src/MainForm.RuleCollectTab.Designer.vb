Partial Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.NumericUpDown1)
        Me.TabPage18.Controls.Add(Me.ComboBox21)
        Me.TabPage18.Controls.Add(Me.Label40)
        Me.TabPage18.Controls.Add(Me.Label37)
        Me.TabPage18.Controls.Add(Me.Label36)
        Me.TabPage18.Controls.Add(Me.Label35)
        Me.TabPage18.Controls.Add(Me.TextBox8)
        Me.TabPage18.Location = New System.Drawing.Point(4, 22)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(493, 217)
        Me.TabPage18.TabIndex = 0
        Me.TabPage18.Text = "规则基本设置"
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(99, 93)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(77, 12)
        Me.Label182.TabIndex = 38
        Me.Label182.Text = "文章内容页："
        '
        'ComboBox18
        '
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Items.AddRange(New Object() {"gb2312", "utf-8"})
        Me.ComboBox18.Location = New System.Drawing.Point(178, 90)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(96, 20)
        Me.ComboBox18.TabIndex = 37
        Me.ComboBox18.Text = "gb2312"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(99, 64)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(77, 12)
        Me.Label181.TabIndex = 36
        Me.Label181.Text = "文章列表页："
        '
        'ComboBox70
        '
        Me.ComboBox70.FormattingEnabled = True
        Me.ComboBox70.Items.AddRange(New Object() {"gb2312", "utf-8"})
        Me.ComboBox70.Location = New System.Drawing.Point(178, 61)
        Me.ComboBox70.Name = "ComboBox70"
        Me.ComboBox70.Size = New System.Drawing.Size(96, 20)
        Me.ComboBox70.TabIndex = 35
        Me.ComboBox70.Text = "gb2312"
        '
        'txtruleid
        '
        Me.txtruleid.Location = New System.Drawing.Point(307, 162)
        Me.txtruleid.Name = "txtruleid"
        Me.txtruleid.Size = New System.Drawing.Size(87, 21)
        Me.txtruleid.TabIndex = 34
        Me.txtruleid.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(176, 132)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "毫秒"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(123, 130)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(45, 21)
        Me.NumericUpDown1.TabIndex = 19
        Me.NumericUpDown1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'ComboBox21
        '
        Me.ComboBox21.FormattingEnabled = True
        Me.ComboBox21.Items.AddRange(New Object() {"默认分类"})
        Me.ComboBox21.Location = New System.Drawing.Point(123, 162)
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.Size = New System.Drawing.Size(160, 20)
        Me.ComboBox21.TabIndex = 18
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(2, 165)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(113, 12)
        Me.Label40.TabIndex = 17
        Me.Label40.Text = "采集数据保存分类："
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 132)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(113, 12)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "采集数据时间间隔："
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(9, 64)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 12)
        Me.Label36.TabIndex = 8
        Me.Label36.Text = "采集网站编码"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 21)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "规则名称："
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(77, 18)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(209, 21)
        Me.TextBox8.TabIndex = 6
        '
        'TabPage19
        '
        Me.TabPage19.BackColor = System.Drawing.Color.White
        Me.TabPage19.Controls.Add(Me.GroupBox15)
        Me.TabPage19.Controls.Add(Me.GroupBox11)
        Me.TabPage19.Location = New System.Drawing.Point(4, 22)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(493, 217)
        Me.TabPage19.TabIndex = 1
        Me.TabPage19.Text = "文章列表页规则"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.TextBox11)
        Me.GroupBox15.Controls.Add(Me.Label43)
        Me.GroupBox15.Controls.Add(Me.TextBox12)
        Me.GroupBox15.Controls.Add(Me.Label44)
        Me.GroupBox15.Controls.Add(Me.CheckBox4)
        Me.GroupBox15.Controls.Add(Me.TextBox10)
        Me.GroupBox15.Controls.Add(Me.Label42)
        Me.GroupBox15.Controls.Add(Me.TextBox9)
        Me.GroupBox15.Controls.Add(Me.Label41)
        Me.GroupBox15.Location = New System.Drawing.Point(187, 6)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(266, 206)
        Me.GroupBox15.TabIndex = 1
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "文章内容页网址规则"
        '
        'TextBox11
        '
        Me.TextBox11.Enabled = False
        Me.TextBox11.Location = New System.Drawing.Point(86, 163)
        Me.TextBox11.Multiline = True
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(174, 35)
        Me.TextBox11.TabIndex = 42
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 154)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 12)
        Me.Label43.TabIndex = 41
        Me.Label43.Text = "结束字符串："
        '
        'TextBox12
        '
        Me.TextBox12.Enabled = False
        Me.TextBox12.Location = New System.Drawing.Point(86, 119)
        Me.TextBox12.Multiline = True
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(174, 35)
        Me.TextBox12.TabIndex = 40
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 122)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(77, 12)
        Me.Label44.TabIndex = 39
        Me.Label44.Text = "开始字符串："
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(8, 100)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(144, 16)
        Me.CheckBox4.TabIndex = 38
        Me.CheckBox4.Text = "启用内容网址区块截取"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(86, 59)
        Me.TextBox10.Multiline = True
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(174, 35)
        Me.TextBox10.TabIndex = 37
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 63)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(77, 12)
        Me.Label42.TabIndex = 36
        Me.Label42.Text = "结束字符串："
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(86, 14)
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(174, 39)
        Me.TextBox9.TabIndex = 35
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 17)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(77, 12)
        Me.Label41.TabIndex = 34
        Me.Label41.Text = "开始字符串："
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Button25)
        Me.GroupBox11.Controls.Add(Me.Button26)
        Me.GroupBox11.Controls.Add(Me.ListView5)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(175, 206)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "文章列表页网址"
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(91, 177)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(78, 23)
        Me.Button25.TabIndex = 32
        Me.Button25.Text = "添加+修改"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(6, 177)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(79, 23)
        Me.Button26.TabIndex = 31
        Me.Button26.Text = "删除"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'ListView5
        '
        Me.ListView5.CheckBoxes = True
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader18, Me.ColumnHeader19})
        Me.ListView5.FullRowSelect = True
        Me.ListView5.LabelEdit = True
        Me.ListView5.Location = New System.Drawing.Point(6, 20)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(163, 154)
        Me.ListView5.TabIndex = 26
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "列表网址"
        Me.ColumnHeader18.Width = 132
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "类型"
        Me.ColumnHeader19.Width = 45
        '
        'TabPage20
        '
        Me.TabPage20.BackColor = System.Drawing.Color.White
        Me.TabPage20.Controls.Add(Me.TabControl7)
        Me.TabPage20.Location = New System.Drawing.Point(4, 22)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(493, 217)
        Me.TabPage20.TabIndex = 2
        Me.TabPage20.Text = "文章内容页规则"
        '
        'TabControl7
        '
        Me.TabControl7.Controls.Add(Me.TabPage21)
        Me.TabControl7.Controls.Add(Me.TabPage22)
        Me.TabControl7.Controls.Add(Me.TabPage23)
        Me.TabControl7.Controls.Add(Me.TabPage24)
        Me.TabControl7.Controls.Add(Me.TabPage25)
        Me.TabControl7.Location = New System.Drawing.Point(6, 6)
        Me.TabControl7.Name = "TabControl7"
        Me.TabControl7.SelectedIndex = 0
        Me.TabControl7.Size = New System.Drawing.Size(481, 212)
        Me.TabControl7.TabIndex = 7
        '
        'TabPage21
        '
        Me.TabPage21.BackColor = System.Drawing.Color.White
        Me.TabPage21.Controls.Add(Me.TextBox17)
        Me.TabPage21.Controls.Add(Me.TextBox16)
        Me.TabPage21.Controls.Add(Me.Label48)
        Me.TabPage21.Controls.Add(Me.Label47)
        Me.TabPage21.Controls.Add(Me.TextBox13)
        Me.TabPage21.Controls.Add(Me.Label45)
        Me.TabPage21.Controls.Add(Me.TextBox15)
        Me.TabPage21.Controls.Add(Me.Label46)
        Me.TabPage21.Location = New System.Drawing.Point(4, 22)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage21.Size = New System.Drawing.Size(473, 186)
        Me.TabPage21.TabIndex = 0
        Me.TabPage21.Text = "文章标题(必填)"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(138, 161)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(170, 21)
        Me.TextBox17.TabIndex = 73
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(138, 134)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(170, 21)
        Me.TextBox16.TabIndex = 72
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 164)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(137, 12)
        Me.Label48.TabIndex = 70
        Me.Label48.Text = "采集到的标题不得包含："
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 138)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(137, 12)
        Me.Label47.TabIndex = 69
        Me.Label47.Text = "采集到的标题必须包含："
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(89, 70)
        Me.TextBox13.Multiline = True
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(219, 51)
        Me.TextBox13.TabIndex = 68
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 70)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(77, 12)
        Me.Label45.TabIndex = 67
        Me.Label45.Text = "结束字符串："
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(89, 13)
        Me.TextBox15.Multiline = True
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(219, 51)
        Me.TextBox15.TabIndex = 66
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 16)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(77, 12)
        Me.Label46.TabIndex = 65
        Me.Label46.Text = "开始字符串："
        '
        'TabPage22
        '
        Me.TabPage22.BackColor = System.Drawing.Color.White
        Me.TabPage22.Controls.Add(Me.TextBox18)
        Me.TabPage22.Controls.Add(Me.TextBox19)
        Me.TabPage22.Controls.Add(Me.Label49)
        Me.TabPage22.Controls.Add(Me.Label50)
        Me.TabPage22.Controls.Add(Me.TextBox20)
        Me.TabPage22.Controls.Add(Me.Label51)
        Me.TabPage22.Controls.Add(Me.TextBox21)
        Me.TabPage22.Controls.Add(Me.Label52)
        Me.TabPage22.Location = New System.Drawing.Point(4, 22)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage22.Size = New System.Drawing.Size(473, 186)
        Me.TabPage22.TabIndex = 1
        Me.TabPage22.Text = "文章内容(必填)"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(138, 160)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(170, 21)
        Me.TextBox18.TabIndex = 78
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(138, 132)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(170, 21)
        Me.TextBox19.TabIndex = 77
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 163)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(137, 12)
        Me.Label49.TabIndex = 75
        Me.Label49.Text = "采集到的内容不得包含："
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 136)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(137, 12)
        Me.Label50.TabIndex = 74
        Me.Label50.Text = "采集到的内容必须包含："
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(89, 70)
        Me.TextBox20.Multiline = True
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(219, 51)
        Me.TextBox20.TabIndex = 68
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 70)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(77, 12)
        Me.Label51.TabIndex = 67
        Me.Label51.Text = "结束字符串："
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(89, 13)
        Me.TextBox21.Multiline = True
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(219, 51)
        Me.TextBox21.TabIndex = 66
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(77, 12)
        Me.Label52.TabIndex = 65
        Me.Label52.Text = "开始字符串："
        '
        'TabPage23
        '
        Me.TabPage23.BackColor = System.Drawing.Color.White
        Me.TabPage23.Controls.Add(Me.ComboBox19)
        Me.TabPage23.Controls.Add(Me.Label54)
        Me.TabPage23.Controls.Add(Me.TextBox26)
        Me.TabPage23.Controls.Add(Me.Label56)
        Me.TabPage23.Controls.Add(Me.TextBox27)
        Me.TabPage23.Controls.Add(Me.Label59)
        Me.TabPage23.Location = New System.Drawing.Point(4, 22)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage23.Size = New System.Drawing.Size(473, 186)
        Me.TabPage23.TabIndex = 2
        Me.TabPage23.Text = "文章添加时间(可选)"
        '
        'ComboBox19
        '
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "不限时间"})
        Me.ComboBox19.Location = New System.Drawing.Point(138, 149)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(103, 20)
        Me.ComboBox19.TabIndex = 71
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 152)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(125, 12)
        Me.Label54.TabIndex = 70
        Me.Label54.Text = "采集到的时间必须在："
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(89, 70)
        Me.TextBox26.Multiline = True
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(219, 51)
        Me.TextBox26.TabIndex = 68
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 70)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(77, 12)
        Me.Label56.TabIndex = 67
        Me.Label56.Text = "结束字符串："
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(89, 13)
        Me.TextBox27.Multiline = True
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(219, 51)
        Me.TextBox27.TabIndex = 66
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(6, 16)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(77, 12)
        Me.Label59.TabIndex = 65
        Me.Label59.Text = "开始字符串："
        '
        'TabPage24
        '
        Me.TabPage24.BackColor = System.Drawing.Color.White
        Me.TabPage24.Controls.Add(Me.TextBox28)
        Me.TabPage24.Controls.Add(Me.TextBox29)
        Me.TabPage24.Controls.Add(Me.Label60)
        Me.TabPage24.Controls.Add(Me.Label61)
        Me.TabPage24.Controls.Add(Me.TextBox30)
        Me.TabPage24.Controls.Add(Me.Label62)
        Me.TabPage24.Controls.Add(Me.TextBox31)
        Me.TabPage24.Controls.Add(Me.Label64)
        Me.TabPage24.Location = New System.Drawing.Point(4, 22)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage24.Size = New System.Drawing.Size(473, 186)
        Me.TabPage24.TabIndex = 3
        Me.TabPage24.Text = "文章来源(可选)"
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(119, 159)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(142, 21)
        Me.TextBox28.TabIndex = 73
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(119, 132)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(142, 21)
        Me.TextBox29.TabIndex = 72
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(6, 162)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(113, 12)
        Me.Label60.TabIndex = 70
        Me.Label60.Text = "采集内容不得包含："
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(6, 135)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(113, 12)
        Me.Label61.TabIndex = 69
        Me.Label61.Text = "采集内容必须包含："
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(89, 70)
        Me.TextBox30.Multiline = True
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(219, 51)
        Me.TextBox30.TabIndex = 68
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(6, 70)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(77, 12)
        Me.Label62.TabIndex = 67
        Me.Label62.Text = "结束字符串："
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(89, 13)
        Me.TextBox31.Multiline = True
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(219, 51)
        Me.TextBox31.TabIndex = 66
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(6, 16)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(77, 12)
        Me.Label64.TabIndex = 65
        Me.Label64.Text = "开始字符串："
        '
        'TabPage25
        '
        Me.TabPage25.BackColor = System.Drawing.Color.White
        Me.TabPage25.Controls.Add(Me.TextBox32)
        Me.TabPage25.Controls.Add(Me.TextBox33)
        Me.TabPage25.Controls.Add(Me.Label65)
        Me.TabPage25.Controls.Add(Me.Label66)
        Me.TabPage25.Controls.Add(Me.TextBox34)
        Me.TabPage25.Controls.Add(Me.Label67)
        Me.TabPage25.Controls.Add(Me.TextBox35)
        Me.TabPage25.Controls.Add(Me.Label68)
        Me.TabPage25.Location = New System.Drawing.Point(4, 22)
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage25.Size = New System.Drawing.Size(473, 186)
        Me.TabPage25.TabIndex = 4
        Me.TabPage25.Text = "文章作者(可选)"
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(119, 159)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(142, 21)
        Me.TextBox32.TabIndex = 73
        '
        'TextBox33
        '
        Me.TextBox33.Location = New System.Drawing.Point(119, 132)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(142, 21)
        Me.TextBox33.TabIndex = 72
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(6, 162)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(113, 12)
        Me.Label65.TabIndex = 70
        Me.Label65.Text = "采集内容不得包含："
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(6, 135)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(113, 12)
        Me.Label66.TabIndex = 69
        Me.Label66.Text = "采集内容必须包含："
        '
        'TextBox34
        '
        Me.TextBox34.Location = New System.Drawing.Point(89, 70)
        Me.TextBox34.Multiline = True
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(219, 51)
        Me.TextBox34.TabIndex = 68
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(6, 70)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(77, 12)
        Me.Label67.TabIndex = 67
        Me.Label67.Text = "结束字符串："
        '
        'TextBox35
        '
        Me.TextBox35.Location = New System.Drawing.Point(89, 13)
        Me.TextBox35.Multiline = True
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(219, 51)
        Me.TextBox35.TabIndex = 66
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(6, 16)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(77, 12)
        Me.Label68.TabIndex = 65
        Me.Label68.Text = "开始字符串："
        '
        'Splitter7
        '
        Me.Splitter7.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Splitter7.Location = New System.Drawing.Point(351, 0)
        Me.Splitter7.Name = "Splitter7"
        Me.Splitter7.Size = New System.Drawing.Size(6, 503)
        Me.Splitter7.TabIndex = 10
        Me.Splitter7.TabStop = False
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.White
        Me.Panel19.Controls.Add(Me.GroupBox14)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel19.Location = New System.Drawing.Point(0, 0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(351, 503)
        Me.Panel19.TabIndex = 9
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Button16)
        Me.GroupBox14.Controls.Add(Me.Button27)
        Me.GroupBox14.Controls.Add(Me.Button100)
        Me.GroupBox14.Controls.Add(Me.Button24)
        Me.GroupBox14.Controls.Add(Me.Button20)
        Me.GroupBox14.Controls.Add(Me.Button23)
        Me.GroupBox14.Controls.Add(Me.ListView4)
        Me.GroupBox14.Location = New System.Drawing.Point(4, 9)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(341, 420)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "采集规则列表"
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(166, 384)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(39, 28)
        Me.Button16.TabIndex = 34
        Me.Button16.Text = "导出"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(122, 384)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(38, 28)
        Me.Button27.TabIndex = 33
        Me.Button27.Text = "导入"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button100
        '
        Me.Button100.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button100.Location = New System.Drawing.Point(211, 384)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(71, 28)
        Me.Button100.TabIndex = 32
        Me.Button100.Text = "开始采集"
        Me.ToolTip1.SetToolTip(Me.Button100, "勾选中一个或多个规则后开始采集")
        Me.Button100.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(10, 384)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(58, 28)
        Me.Button24.TabIndex = 31
        Me.Button24.Text = "全选"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Enabled = False
        Me.Button20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button20.Location = New System.Drawing.Point(289, 384)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(46, 28)
        Me.Button20.TabIndex = 30
        Me.Button20.Text = "停止"
        Me.ToolTip1.SetToolTip(Me.Button20, "勾选中一个或多个规则后开始采集")
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(74, 384)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(42, 28)
        Me.Button23.TabIndex = 27
        Me.Button23.Text = "删除"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'ListView4
        '
        Me.ListView4.CheckBoxes = True
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader17})
        Me.ListView4.FullRowSelect = True
        Me.ListView4.Location = New System.Drawing.Point(10, 20)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(325, 358)
        Me.ListView4.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ListView4, "双击修改采集规则")
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "规则名称"
        Me.ColumnHeader2.Width = 159
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "保存分类"
        Me.ColumnHeader17.Width = 111
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Button36)
        Me.TabPage10.Controls.Add(Me.Panel16)
        Me.TabPage10.Controls.Add(Me.Splitter6)
        Me.TabPage10.Controls.Add(Me.Panel15)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(885, 509)
        Me.TabPage10.TabIndex = 2
        Me.TabPage10.Text = "TabPage10"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Button94
        '
        Me.Button94.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button94.Location = New System.Drawing.Point(114, 485)
        Me.Button94.Name = "Button94"
        Me.Button94.Size = New System.Drawing.Size(84, 28)
        Me.Button94.TabIndex = 40
        Me.Button94.Text = "预览网页"
        Me.Button94.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button36.Location = New System.Drawing.Point(425, 488)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(87, 28)
        Me.Button36.TabIndex = 39
        Me.Button36.Text = "确定修改"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.White
        Me.Panel16.Controls.Add(Me.Label237)
        Me.Panel16.Controls.Add(Me.Button94)
        Me.Panel16.Controls.Add(Me.Button98)
        Me.Panel16.Controls.Add(Me.GroupBox12)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(411, 3)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(471, 503)
        Me.Panel16.TabIndex = 9
        '
        'Button98
        '
        Me.Button98.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button98.Location = New System.Drawing.Point(214, 485)
        Me.Button98.Name = "Button98"
        Me.Button98.Size = New System.Drawing.Size(88, 28)
        Me.Button98.TabIndex = 41
        Me.Button98.Text = "伪原创测试"
        Me.Button98.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label222)
        Me.GroupBox12.Controls.Add(Me.txtdocid)
        Me.GroupBox12.Controls.Add(Me.olddoctitle)
        Me.GroupBox12.Controls.Add(Me.WebBrowser1)
        Me.GroupBox12.Controls.Add(Me.Label72)
        Me.GroupBox12.Controls.Add(Me.TextBox25)
        Me.GroupBox12.Controls.Add(Me.Label71)
        Me.GroupBox12.Controls.Add(Me.TextBox24)
        Me.GroupBox12.Controls.Add(Me.Label70)
        Me.GroupBox12.Controls.Add(Me.TextBox23)
        Me.GroupBox12.Controls.Add(Me.Label69)
        Me.GroupBox12.Controls.Add(Me.TextBox14)
        Me.GroupBox12.Controls.Add(Me.Label58)
        Me.GroupBox12.Controls.Add(Me.TextBox2)
        Me.GroupBox12.Controls.Add(Me.Label57)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 9)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(450, 442)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "修改内容"
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label222.Location = New System.Drawing.Point(73, 125)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(401, 12)
        Me.Label222.TabIndex = 42
        Me.Label222.Text = "(在编辑源码模式下对文章内容做的修改必须返回到非源码模式后再保存。)"
        '
        'txtdocid
        '
        Me.txtdocid.Location = New System.Drawing.Point(381, 55)
        Me.txtdocid.Name = "txtdocid"
        Me.txtdocid.Size = New System.Drawing.Size(94, 21)
        Me.txtdocid.TabIndex = 19
        Me.txtdocid.Visible = False
        '
        'olddoctitle
        '
        Me.olddoctitle.Location = New System.Drawing.Point(380, 27)
        Me.olddoctitle.Name = "olddoctitle"
        Me.olddoctitle.Size = New System.Drawing.Size(94, 21)
        Me.olddoctitle.TabIndex = 18
        Me.olddoctitle.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(8, 148)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(398, 247)
        Me.WebBrowser1.TabIndex = 17
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(6, 125)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(65, 12)
        Me.Label72.TabIndex = 16
        Me.Label72.Text = "文章内容："
        '
        'TextBox25
        '
        Me.TextBox25.Enabled = False
        Me.TextBox25.Location = New System.Drawing.Point(281, 86)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(94, 21)
        Me.TextBox25.TabIndex = 15
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(196, 89)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(89, 12)
        Me.Label71.TabIndex = 14
        Me.Label71.Text = "采集入库时间："
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(91, 86)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(94, 21)
        Me.TextBox24.TabIndex = 13
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(6, 89)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(89, 12)
        Me.Label70.TabIndex = 12
        Me.Label70.Text = "文章发布时间："
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(265, 52)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(110, 21)
        Me.TextBox23.TabIndex = 11
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(196, 55)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(65, 12)
        Me.Label69.TabIndex = 10
        Me.Label69.Text = "文章作者："
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(75, 52)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(110, 21)
        Me.TextBox14.TabIndex = 9
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(6, 55)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(65, 12)
        Me.Label58.TabIndex = 8
        Me.Label58.Text = "文章来源："
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(75, 17)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(300, 21)
        Me.TextBox2.TabIndex = 7
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(6, 23)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(65, 12)
        Me.Label57.TabIndex = 6
        Me.Label57.Text = "文章标题："
        '
        'Splitter6
        '
        Me.Splitter6.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Splitter6.Location = New System.Drawing.Point(405, 3)
        Me.Splitter6.Name = "Splitter6"
        Me.Splitter6.Size = New System.Drawing.Size(6, 503)
        Me.Splitter6.TabIndex = 8
        Me.Splitter6.TabStop = False
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.White
        Me.Panel15.Controls.Add(Me.GroupBox9)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel15.Location = New System.Drawing.Point(3, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(402, 503)
        Me.Panel15.TabIndex = 1
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ComboBox2)
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Controls.Add(Me.GroupBox16)
        Me.GroupBox9.Controls.Add(Me.Button35)
        Me.GroupBox9.Controls.Add(Me.Button15)
        Me.GroupBox9.Controls.Add(Me.Button17)
        Me.GroupBox9.Controls.Add(Me.Button18)
        Me.GroupBox9.Controls.Add(Me.Button19)
        Me.GroupBox9.Controls.Add(Me.Button14)
        Me.GroupBox9.Controls.Add(Me.ComboBox17)
        Me.GroupBox9.Controls.Add(Me.Label34)
        Me.GroupBox9.Controls.Add(Me.ListView1)
        Me.GroupBox9.Location = New System.Drawing.Point(3, 9)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(392, 420)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "本地内容库管理"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox2.Location = New System.Drawing.Point(236, 21)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(80, 20)
        Me.ComboBox2.TabIndex = 42
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(177, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 12)
        Me.Label24.TabIndex = 41
        Me.Label24.Text = "入库时间："
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label74)
        Me.GroupBox16.Controls.Add(Me.Button38)
        Me.GroupBox16.Controls.Add(Me.Button37)
        Me.GroupBox16.Controls.Add(Me.ComboBox1)
        Me.GroupBox16.Controls.Add(Me.Label73)
        Me.GroupBox16.Location = New System.Drawing.Point(216, 280)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(168, 99)
        Me.GroupBox16.TabIndex = 40
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Visible = False
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(4, 29)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(161, 12)
        Me.Label74.TabIndex = 42
        Me.Label74.Text = "（也可以输入新的分类名称）"
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(90, 71)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(50, 22)
        Me.Button38.TabIndex = 41
        Me.Button38.Text = "确定"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(34, 71)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(50, 22)
        Me.Button37.TabIndex = 40
        Me.Button37.Text = "取消"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox1.Location = New System.Drawing.Point(6, 47)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(154, 20)
        Me.ComboBox1.TabIndex = 33
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(40, 12)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(77, 12)
        Me.Label73.TabIndex = 17
        Me.Label73.Text = "重新选择分类"
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(220, 379)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(65, 28)
        Me.Button35.TabIndex = 39
        Me.Button35.Text = "导出"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button15.Location = New System.Drawing.Point(291, 379)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(85, 28)
        Me.Button15.TabIndex = 38
        Me.Button15.Text = "更改分类"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(149, 379)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(65, 28)
        Me.Button17.TabIndex = 36
        Me.Button17.Text = "导入"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(78, 379)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(65, 28)
        Me.Button18.TabIndex = 35
        Me.Button18.Text = "删除"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(9, 379)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(63, 28)
        Me.Button19.TabIndex = 34
        Me.Button19.Text = "全选"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(322, 18)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(64, 23)
        Me.Button14.TabIndex = 33
        Me.Button14.Text = "获取数据"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'ComboBox17
        '
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox17.Location = New System.Drawing.Point(66, 20)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(110, 20)
        Me.ComboBox17.TabIndex = 32
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(7, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 12)
        Me.Label34.TabIndex = 31
        Me.Label34.Text = "文章分类："
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader44, Me.ColumnHeader45})
    End Sub

End Class
