Partial Class MainForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("发布至Access", 0, 1)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("发布至SQLServer", 0, 1)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("发布至MySQL", 0, 1)
        '
        'Label209
        '
        Me.Label209.Size = New System.Drawing.Size(65, 12)
        Me.Label209.TabIndex = 123
        Me.Label209.Text = "排序方式："
        '
        'ComboBox73
        '
        Me.ComboBox73.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox73.FormattingEnabled = True
        Me.ComboBox73.Items.AddRange(New Object() {"倒序", "顺序"})
        Me.ComboBox73.Location = New System.Drawing.Point(102, 344)
        Me.ComboBox73.Name = "ComboBox73"
        Me.ComboBox73.Size = New System.Drawing.Size(46, 20)
        Me.ComboBox73.TabIndex = 122
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label210.Location = New System.Drawing.Point(260, 305)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(65, 36)
        Me.Label210.TabIndex = 121
        Me.Label210.Text = "选填（查看" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "目标数据库" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "时需填）"
        '
        'ComboBox34
        '
        Me.ComboBox34.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox34.FormattingEnabled = True
        Me.ComboBox34.Location = New System.Drawing.Point(102, 311)
        Me.ComboBox34.Name = "ComboBox34"
        Me.ComboBox34.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox34.TabIndex = 57
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(43, 314)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(53, 12)
        Me.Label96.TabIndex = 56
        Me.Label96.Text = "ID字段："
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(7, 164)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(185, 12)
        Me.Label94.TabIndex = 55
        Me.Label94.Text = "以下开始设置数据表对应的字段："
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(7, 105)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(77, 12)
        Me.Label92.TabIndex = 54
        Me.Label92.Text = "数据库名称："
        '
        'TextBox42
        '
        Me.TextBox42.Location = New System.Drawing.Point(114, 102)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(112, 21)
        Me.TextBox42.TabIndex = 53
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(7, 78)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(101, 12)
        Me.Label91.TabIndex = 52
        Me.Label91.Text = "数据库用户密码："
        '
        'TextBox41
        '
        Me.TextBox41.Location = New System.Drawing.Point(114, 75)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(112, 21)
        Me.TextBox41.TabIndex = 51
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(7, 51)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(89, 12)
        Me.Label90.TabIndex = 50
        Me.Label90.Text = "数据库用户名："
        '
        'TextBox40
        '
        Me.TextBox40.Location = New System.Drawing.Point(114, 21)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(161, 21)
        Me.TextBox40.TabIndex = 41
        '
        'Button55
        '
        Me.Button55.Location = New System.Drawing.Point(102, 377)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(152, 35)
        Me.Button55.TabIndex = 49
        Me.Button55.Text = "查看目标数据库数据"
        Me.Button55.UseVisualStyleBackColor = True
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(7, 26)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(113, 12)
        Me.Label83.TabIndex = 48
        Me.Label83.Text = "数据库服务器地址："
        '
        'TextBox39
        '
        Me.TextBox39.Location = New System.Drawing.Point(114, 48)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(112, 21)
        Me.TextBox39.TabIndex = 47
        '
        'Button56
        '
        Me.Button56.Location = New System.Drawing.Point(232, 130)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(91, 21)
        Me.Button56.TabIndex = 45
        Me.Button56.Text = "获取字段"
        Me.Button56.UseVisualStyleBackColor = True
        '
        'ComboBox27
        '
        Me.ComboBox27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox27.FormattingEnabled = True
        Me.ComboBox27.Location = New System.Drawing.Point(66, 130)
        Me.ComboBox27.Name = "ComboBox27"
        Me.ComboBox27.Size = New System.Drawing.Size(160, 20)
        Me.ComboBox27.TabIndex = 44
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(7, 133)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(53, 12)
        Me.Label84.TabIndex = 43
        Me.Label84.Text = "数据表："
        '
        'Button57
        '
        Me.Button57.Location = New System.Drawing.Point(232, 58)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(91, 53)
        Me.Button57.TabIndex = 42
        Me.Button57.Text = " 打开数据库   获取数据表"
        Me.Button57.UseVisualStyleBackColor = True
        '
        'ComboBox28
        '
        Me.ComboBox28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox28.FormattingEnabled = True
        Me.ComboBox28.Location = New System.Drawing.Point(102, 286)
        Me.ComboBox28.Name = "ComboBox28"
        Me.ComboBox28.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox28.TabIndex = 40
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(7, 289)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(89, 12)
        Me.Label85.TabIndex = 39
        Me.Label85.Text = "文章时间字段："
        '
        'ComboBox29
        '
        Me.ComboBox29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox29.FormattingEnabled = True
        Me.ComboBox29.Location = New System.Drawing.Point(102, 260)
        Me.ComboBox29.Name = "ComboBox29"
        Me.ComboBox29.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox29.TabIndex = 38
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(7, 263)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(89, 12)
        Me.Label86.TabIndex = 37
        Me.Label86.Text = "文章作者字段："
        '
        'ComboBox30
        '
        Me.ComboBox30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox30.FormattingEnabled = True
        Me.ComboBox30.Location = New System.Drawing.Point(102, 234)
        Me.ComboBox30.Name = "ComboBox30"
        Me.ComboBox30.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox30.TabIndex = 36
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(7, 237)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(89, 12)
        Me.Label87.TabIndex = 35
        Me.Label87.Text = "文章来源字段："
        '
        'ComboBox31
        '
        Me.ComboBox31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox31.FormattingEnabled = True
        Me.ComboBox31.Location = New System.Drawing.Point(102, 208)
        Me.ComboBox31.Name = "ComboBox31"
        Me.ComboBox31.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox31.TabIndex = 34
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(7, 211)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(89, 12)
        Me.Label88.TabIndex = 33
        Me.Label88.Text = "文章内容字段："
        '
        'ComboBox32
        '
        Me.ComboBox32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox32.FormattingEnabled = True
        Me.ComboBox32.Location = New System.Drawing.Point(102, 182)
        Me.ComboBox32.Name = "ComboBox32"
        Me.ComboBox32.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox32.TabIndex = 32
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(7, 185)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(89, 12)
        Me.Label89.TabIndex = 31
        Me.Label89.Text = "文章标题字段："
        '
        'TabPage16
        '
        Me.TabPage16.BackColor = System.Drawing.Color.White
        Me.TabPage16.Controls.Add(Me.GroupBox20)
        Me.TabPage16.Controls.Add(Me.GroupBox19)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(885, 509)
        Me.TabPage16.TabIndex = 2
        Me.TabPage16.Text = "TabPage16"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.CheckBox11)
        Me.GroupBox20.Controls.Add(Me.Button60)
        Me.GroupBox20.Controls.Add(Me.Button61)
        Me.GroupBox20.Controls.Add(Me.Button62)
        Me.GroupBox20.Controls.Add(Me.ListView9)
        Me.GroupBox20.Controls.Add(Me.ComboBox42)
        Me.GroupBox20.Controls.Add(Me.Label109)
        Me.GroupBox20.Controls.Add(Me.Button63)
        Me.GroupBox20.Controls.Add(Me.ComboBox43)
        Me.GroupBox20.Controls.Add(Me.Label110)
        Me.GroupBox20.Location = New System.Drawing.Point(341, 12)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(509, 373)
        Me.GroupBox20.TabIndex = 4
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "本地库数据设置"
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Checked = True
        Me.CheckBox11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox11.Location = New System.Drawing.Point(278, 333)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(216, 16)
        Me.CheckBox11.TabIndex = 54
        Me.CheckBox11.Text = "不发布与目标数据库标题重复的数据"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button60.Location = New System.Drawing.Point(179, 322)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(93, 27)
        Me.Button60.TabIndex = 53
        Me.Button60.Text = "开始发布"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button61
        '
        Me.Button61.Location = New System.Drawing.Point(95, 322)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(78, 27)
        Me.Button61.TabIndex = 52
        Me.Button61.Text = "删除"
        Me.ToolTip1.SetToolTip(Me.Button61, "此处删除仅去除列表中数据，并不删除本地库中的数据。")
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Button62
        '
        Me.Button62.Location = New System.Drawing.Point(11, 322)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(78, 27)
        Me.Button62.TabIndex = 51
        Me.Button62.Text = "全选"
        Me.Button62.UseVisualStyleBackColor = True
        '
        'ListView9
        '
        Me.ListView9.CheckBoxes = True
        Me.ListView9.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader34, Me.ColumnHeader39, Me.ColumnHeader36, Me.ColumnHeader35, Me.ColumnHeader38, Me.ColumnHeader37})
        Me.ListView9.FullRowSelect = True
        Me.ListView9.Location = New System.Drawing.Point(11, 46)
        Me.ListView9.Name = "ListView9"
        Me.ListView9.Size = New System.Drawing.Size(466, 270)
        Me.ListView9.TabIndex = 50
        Me.ListView9.UseCompatibleStateImageBehavior = False
        Me.ListView9.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "文章标题"
        Me.ColumnHeader34.Width = 152
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "文章分类"
        Me.ColumnHeader39.Width = 69
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "采集入库时间"
        Me.ColumnHeader36.Width = 89
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "文章发布时间"
        Me.ColumnHeader35.Width = 91
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "文章作者"
        Me.ColumnHeader38.Width = 93
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "文章来源"
        Me.ColumnHeader37.Width = 83
        '
        'ComboBox42
        '
        Me.ComboBox42.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox42.FormattingEnabled = True
        Me.ComboBox42.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox42.Location = New System.Drawing.Point(258, 17)
        Me.ComboBox42.Name = "ComboBox42"
        Me.ComboBox42.Size = New System.Drawing.Size(80, 20)
        Me.ComboBox42.TabIndex = 49
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(199, 21)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(65, 12)
        Me.Label109.TabIndex = 48
        Me.Label109.Text = "入库时间："
        '
        'Button63
        '
        Me.Button63.Location = New System.Drawing.Point(344, 17)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(77, 23)
        Me.Button63.TabIndex = 47
        Me.Button63.Text = "获取数据"
        Me.Button63.UseVisualStyleBackColor = True
        '
        'ComboBox43
        '
        Me.ComboBox43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox43.FormattingEnabled = True
        Me.ComboBox43.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox43.Location = New System.Drawing.Point(78, 17)
        Me.ComboBox43.Name = "ComboBox43"
        Me.ComboBox43.Size = New System.Drawing.Size(117, 20)
        Me.ComboBox43.TabIndex = 46
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(17, 20)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(65, 12)
        Me.Label110.TabIndex = 45
        Me.Label110.Text = "文章分类："
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label236)
        Me.GroupBox19.Controls.Add(Me.TextBox79)
        Me.GroupBox19.Controls.Add(Me.Label234)
        Me.GroupBox19.Controls.Add(Me.ComboBox77)
        Me.GroupBox19.Controls.Add(Me.Label235)
        Me.GroupBox19.Controls.Add(Me.TextBox78)
        Me.GroupBox19.Controls.Add(Me.Label232)
        Me.GroupBox19.Controls.Add(Me.ComboBox76)
        Me.GroupBox19.Controls.Add(Me.Label233)
        Me.GroupBox19.Controls.Add(Me.TextBox77)
        Me.GroupBox19.Controls.Add(Me.Label231)
        Me.GroupBox19.Controls.Add(Me.ComboBox75)
        Me.GroupBox19.Controls.Add(Me.Label224)
        Me.GroupBox19.Controls.Add(Me.Label220)
        Me.GroupBox19.Controls.Add(Me.Label219)
        Me.GroupBox19.Controls.Add(Me.Label218)
        Me.GroupBox19.Controls.Add(Me.Label211)
        Me.GroupBox19.Controls.Add(Me.Label212)
        Me.GroupBox19.Controls.Add(Me.TextBox76)
        Me.GroupBox19.Controls.Add(Me.Label213)
        Me.GroupBox19.Controls.Add(Me.Label214)
        Me.GroupBox19.Controls.Add(Me.ComboBox74)
        Me.GroupBox19.Controls.Add(Me.Label215)
        Me.GroupBox19.Controls.Add(Me.TextBox47)
        Me.GroupBox19.Controls.Add(Me.Label111)
        Me.GroupBox19.Controls.Add(Me.ComboBox35)
        Me.GroupBox19.Controls.Add(Me.Label97)
        Me.GroupBox19.Controls.Add(Me.Label98)
        Me.GroupBox19.Controls.Add(Me.Label99)
        Me.GroupBox19.Controls.Add(Me.TextBox43)
        Me.GroupBox19.Controls.Add(Me.Label100)
        Me.GroupBox19.Controls.Add(Me.TextBox44)
        Me.GroupBox19.Controls.Add(Me.Label101)
        Me.GroupBox19.Controls.Add(Me.TextBox45)
        Me.GroupBox19.Controls.Add(Me.Button13)
        Me.GroupBox19.Controls.Add(Me.Label102)
        Me.GroupBox19.Controls.Add(Me.TextBox46)
        Me.GroupBox19.Controls.Add(Me.Button58)
        Me.GroupBox19.Controls.Add(Me.ComboBox36)
        Me.GroupBox19.Controls.Add(Me.Label103)
        Me.GroupBox19.Controls.Add(Me.Button59)
        Me.GroupBox19.Controls.Add(Me.ComboBox37)
        Me.GroupBox19.Controls.Add(Me.Label104)
        Me.GroupBox19.Controls.Add(Me.ComboBox38)
        Me.GroupBox19.Controls.Add(Me.Label105)
        Me.GroupBox19.Controls.Add(Me.ComboBox39)
        Me.GroupBox19.Controls.Add(Me.Label106)
        Me.GroupBox19.Controls.Add(Me.ComboBox40)
        Me.GroupBox19.Controls.Add(Me.Label107)
        Me.GroupBox19.Controls.Add(Me.ComboBox41)
        Me.GroupBox19.Controls.Add(Me.Label108)
        Me.GroupBox19.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(329, 491)
        Me.GroupBox19.TabIndex = 3
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "MySQL目标数据库设置"
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label236.Location = New System.Drawing.Point(237, 404)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(77, 12)
        Me.Label236.TabIndex = 144
        Me.Label236.Text = "根据时间生成"
        '
        'TextBox79
        '
        Me.TextBox79.Location = New System.Drawing.Point(262, 458)
        Me.TextBox79.Name = "TextBox79"
        Me.TextBox79.Size = New System.Drawing.Size(49, 21)
        Me.TextBox79.TabIndex = 143
        Me.TextBox79.Visible = False
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Location = New System.Drawing.Point(189, 404)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(53, 12)
        Me.Label234.TabIndex = 142
        Me.Label234.Text = "默认值："
        '
        'ComboBox77
        '
        Me.ComboBox77.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox77.FormattingEnabled = True
        Me.ComboBox77.Location = New System.Drawing.Point(101, 400)
        Me.ComboBox77.Name = "ComboBox77"
        Me.ComboBox77.Size = New System.Drawing.Size(82, 20)
        Me.ComboBox77.TabIndex = 141
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.Location = New System.Drawing.Point(54, 403)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(41, 12)
        Me.Label235.TabIndex = 140
        Me.Label235.Text = "路径："
        '
        'TextBox78
        '
        Me.TextBox78.Location = New System.Drawing.Point(239, 378)
        Me.TextBox78.Name = "TextBox78"
        Me.TextBox78.Size = New System.Drawing.Size(49, 21)
        Me.TextBox78.TabIndex = 139
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.Location = New System.Drawing.Point(190, 382)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(53, 12)
        Me.Label232.TabIndex = 138
        Me.Label232.Text = "默认值："
        '
        'ComboBox76
        '
        Me.ComboBox76.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox76.FormattingEnabled = True
        Me.ComboBox76.Location = New System.Drawing.Point(102, 376)
        Me.ComboBox76.Name = "ComboBox76"
        Me.ComboBox76.Size = New System.Drawing.Size(82, 20)
        Me.ComboBox76.TabIndex = 137
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Location = New System.Drawing.Point(30, 382)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(65, 12)
        Me.Label233.TabIndex = 136
        Me.Label233.Text = "默认模板："
        '
        'TextBox77
        '
        Me.TextBox77.Location = New System.Drawing.Point(240, 353)
        Me.TextBox77.Name = "TextBox77"
        Me.TextBox77.Size = New System.Drawing.Size(49, 21)
        Me.TextBox77.TabIndex = 135
        Me.TextBox77.Text = "0"
        '
        'Label231
        '
        Me.Label231.AutoSize = True
        Me.Label231.Location = New System.Drawing.Point(191, 357)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(53, 12)
        Me.Label231.TabIndex = 134
        Me.Label231.Text = "默认值："
        '
        'ComboBox75
        '
        Me.ComboBox75.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox75.FormattingEnabled = True
        Me.ComboBox75.Location = New System.Drawing.Point(103, 351)
        Me.ComboBox75.Name = "ComboBox75"
        Me.ComboBox75.Size = New System.Drawing.Size(82, 20)
        Me.ComboBox75.TabIndex = 133
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Location = New System.Drawing.Point(19, 354)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(77, 12)
        Me.Label224.TabIndex = 132
        Me.Label224.Text = "分类ID字段："
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label220.ForeColor = System.Drawing.Color.Blue
        Me.Label220.Location = New System.Drawing.Point(101, 126)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(200, 11)
        Me.Label220.TabIndex = 131
        Me.Label220.Text = "远程MySQL数据库无法连接，请点击这里"
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label219.Location = New System.Drawing.Point(260, 225)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(29, 12)
        Me.Label219.TabIndex = 130
        Me.Label219.Text = "必填"
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label218.Location = New System.Drawing.Point(260, 199)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(29, 12)
        Me.Label218.TabIndex = 129
        Me.Label218.Text = "必填"
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label211.ForeColor = System.Drawing.Color.Blue
        Me.Label211.Location = New System.Drawing.Point(248, 444)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(77, 11)
        Me.Label211.TabIndex = 127
        Me.Label211.Text = "0表示全部数据"
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Location = New System.Drawing.Point(260, 428)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(41, 12)
        Me.Label212.TabIndex = 126
        Me.Label212.Text = "条数据"
        '
        'TextBox76
        '
        Me.TextBox76.Location = New System.Drawing.Point(205, 425)
        Me.TextBox76.Name = "TextBox76"
        Me.TextBox76.Size = New System.Drawing.Size(49, 21)
        Me.TextBox76.TabIndex = 125
        Me.TextBox76.Text = "100"
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Location = New System.Drawing.Point(158, 428)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(41, 12)
        Me.Label213.TabIndex = 124
        Me.Label213.Text = "获取前"
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Location = New System.Drawing.Point(31, 426)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(65, 12)
        Me.Label214.TabIndex = 123
        Me.Label214.Text = "排序方式："
        '
        'ComboBox74
        '
        Me.ComboBox74.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox74.FormattingEnabled = True
        Me.ComboBox74.Items.AddRange(New Object() {"倒序", "顺序"})
        Me.ComboBox74.Location = New System.Drawing.Point(104, 423)
        Me.ComboBox74.Name = "ComboBox74"
        Me.ComboBox74.Size = New System.Drawing.Size(46, 20)
        Me.ComboBox74.TabIndex = 122
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label215.Location = New System.Drawing.Point(260, 315)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(65, 36)
        Me.Label215.TabIndex = 121
        Me.Label215.Text = "选填（查看" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "目标数据库" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "时需填）"
        '
        'TextBox47
        '
        Me.TextBox47.Location = New System.Drawing.Point(267, 21)
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.Size = New System.Drawing.Size(56, 21)
        Me.TextBox47.TabIndex = 59
        Me.TextBox47.Text = "3306"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(232, 28)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(41, 12)
        Me.Label111.TabIndex = 58
        Me.Label111.Text = "端口："
        '
        'ComboBox35
        '
        Me.ComboBox35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox35.FormattingEnabled = True
        Me.ComboBox35.Location = New System.Drawing.Point(102, 325)
        Me.ComboBox35.Name = "ComboBox35"
        Me.ComboBox35.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox35.TabIndex = 57
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(43, 328)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(53, 12)
        Me.Label97.TabIndex = 56
        Me.Label97.Text = "ID字段："
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(7, 178)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(185, 12)
        Me.Label98.TabIndex = 55
        Me.Label98.Text = "以下开始设置数据表对应的字段："
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(7, 105)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(77, 12)
        Me.Label99.TabIndex = 54
        Me.Label99.Text = "数据库名称："
        '
        'TextBox43
        '
        Me.TextBox43.Location = New System.Drawing.Point(114, 102)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(112, 21)
        Me.TextBox43.TabIndex = 53
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(7, 78)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(101, 12)
        Me.Label100.TabIndex = 52
        Me.Label100.Text = "数据库用户密码："
        '
        'TextBox44
        '
        Me.TextBox44.Location = New System.Drawing.Point(114, 75)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(112, 21)
        Me.TextBox44.TabIndex = 51
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(7, 51)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(89, 12)
        Me.Label101.TabIndex = 50
        Me.Label101.Text = "数据库用户名："
        '
        'TextBox45
        '
        Me.TextBox45.Location = New System.Drawing.Point(114, 21)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(112, 21)
        Me.TextBox45.TabIndex = 41
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(101, 450)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(152, 35)
        Me.Button13.TabIndex = 49
        Me.Button13.Text = "查看目标数据库数据"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(7, 26)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(113, 12)
        Me.Label102.TabIndex = 48
        Me.Label102.Text = "数据库服务器地址："
        '
        'TextBox46
        '
        Me.TextBox46.Location = New System.Drawing.Point(114, 48)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.Size = New System.Drawing.Size(112, 21)
        Me.TextBox46.TabIndex = 47
        '
        'Button58
        '
        Me.Button58.Location = New System.Drawing.Point(232, 144)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(91, 21)
        Me.Button58.TabIndex = 45
        Me.Button58.Text = "获取字段"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'ComboBox36
        '
        Me.ComboBox36.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox36.FormattingEnabled = True
        Me.ComboBox36.Location = New System.Drawing.Point(66, 144)
        Me.ComboBox36.Name = "ComboBox36"
        Me.ComboBox36.Size = New System.Drawing.Size(160, 20)
        Me.ComboBox36.TabIndex = 44
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(7, 147)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(53, 12)
        Me.Label103.TabIndex = 43
        Me.Label103.Text = "数据表："
        '
        'Button59
        '
        Me.Button59.Location = New System.Drawing.Point(232, 58)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(91, 53)
        Me.Button59.TabIndex = 42
        Me.Button59.Text = " 打开数据库   获取数据表"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'ComboBox37
        '
        Me.ComboBox37.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox37.FormattingEnabled = True
        Me.ComboBox37.Location = New System.Drawing.Point(102, 300)
        Me.ComboBox37.Name = "ComboBox37"
        Me.ComboBox37.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox37.TabIndex = 40
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(7, 303)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(89, 12)
        Me.Label104.TabIndex = 39
        Me.Label104.Text = "文章时间字段："
        '
        'ComboBox38
        '
        Me.ComboBox38.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox38.FormattingEnabled = True
        Me.ComboBox38.Location = New System.Drawing.Point(102, 274)
        Me.ComboBox38.Name = "ComboBox38"
        Me.ComboBox38.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox38.TabIndex = 38
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(7, 277)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(89, 12)
        Me.Label105.TabIndex = 37
        Me.Label105.Text = "文章作者字段："
        '
        'ComboBox39
        '
        Me.ComboBox39.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox39.FormattingEnabled = True
        Me.ComboBox39.Location = New System.Drawing.Point(102, 248)
        Me.ComboBox39.Name = "ComboBox39"
        Me.ComboBox39.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox39.TabIndex = 36
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(7, 251)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(89, 12)
        Me.Label106.TabIndex = 35
        Me.Label106.Text = "文章来源字段："
        '
        'ComboBox40
        '
        Me.ComboBox40.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox40.FormattingEnabled = True
        Me.ComboBox40.Location = New System.Drawing.Point(102, 222)
        Me.ComboBox40.Name = "ComboBox40"
        Me.ComboBox40.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox40.TabIndex = 34
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(7, 225)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(89, 12)
        Me.Label107.TabIndex = 33
        Me.Label107.Text = "文章内容字段："
        '
        'ComboBox41
        '
        Me.ComboBox41.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox41.FormattingEnabled = True
        Me.ComboBox41.Location = New System.Drawing.Point(102, 196)
        Me.ComboBox41.Name = "ComboBox41"
        Me.ComboBox41.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox41.TabIndex = 32
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(7, 199)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(89, 12)
        Me.Label108.TabIndex = 31
        Me.Label108.Text = "文章标题字段："
        '
        'Splitter5
        '
        Me.Splitter5.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Splitter5.Location = New System.Drawing.Point(203, 3)
        Me.Splitter5.Name = "Splitter5"
        Me.Splitter5.Size = New System.Drawing.Size(6, 535)
        Me.Splitter5.TabIndex = 6
        Me.Splitter5.TabStop = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.Controls.Add(Me.TextBox6)
        Me.Panel12.Controls.Add(Me.Label25)
        Me.Panel12.Controls.Add(Me.Panel13)
        Me.Panel12.Controls.Add(Me.PictureBox6)
        Me.Panel12.Controls.Add(Me.Label26)
        Me.Panel12.Controls.Add(Me.Panel14)
        Me.Panel12.Controls.Add(Me.PictureBox8)
        Me.Panel12.Controls.Add(Me.TreeView4)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel12.Location = New System.Drawing.Point(3, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(200, 535)
        Me.Panel12.TabIndex = 5
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(3, 206)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(182, 240)
        Me.TextBox6.TabIndex = 12
        Me.TextBox6.Text = "首先配置好需要发布的Access数据库：先根据设置打开数据库获取数据表，然后选择一个数据表并获取表里的字段，再设置好需要发布的文章标题、内容等" & _
            "各自对应的字段，同时可以点击测试查看目前数据库中的数据。然后获取本地库中的数据，选定需要" & _
            "的数据进行数据发布。"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label25.Location = New System.Drawing.Point(30, 173)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(119, 12)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "数据库发布-功能介绍"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel13.Location = New System.Drawing.Point(0, 192)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(188, 6)
        Me.Panel13.TabIndex = 9
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(5, 172)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox6.TabIndex = 8
        Me.PictureBox6.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(30, 33)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 12)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "数据库发布"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel14.Location = New System.Drawing.Point(0, 52)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(188, 6)
        Me.Panel14.TabIndex = 2
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(5, 32)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox8.TabIndex = 1
        Me.PictureBox8.TabStop = False
        '
        'TreeView4
        '
        Me.TreeView4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView4.HideSelection = False
        Me.TreeView4.ImageIndex = 0
        Me.TreeView4.ImageList = Me.ImageList1
        Me.TreeView4.Location = New System.Drawing.Point(-7, 61)
        Me.TreeView4.Name = "TreeView4"
        TreeNode1.ImageIndex = 0
        TreeNode1.Name = "node0"
        TreeNode1.SelectedImageIndex = 1
        TreeNode1.Text = "发布至Access"
        TreeNode2.ImageIndex = 0
        TreeNode2.Name = "node1"
        TreeNode2.SelectedImageIndex = 1
        TreeNode2.Text = "发布至SQLServer"
        TreeNode3.ImageIndex = 0
        TreeNode3.Name = "node2"
        TreeNode3.SelectedImageIndex = 1
        TreeNode3.Text = "发布至MySQL"
        Me.TreeView4.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Me.TreeView4.SelectedImageIndex = 0
        Me.TreeView4.Size = New System.Drawing.Size(198, 93)
        Me.TreeView4.TabIndex = 0
        '
        'TabPage27
        '
        Me.TabPage27.Location = New System.Drawing.Point(4, 22)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage27.Size = New System.Drawing.Size(1105, 541)
        Me.TabPage27.TabIndex = 5
        Me.TabPage27.Text = "CMS发布"
        Me.TabPage27.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip4
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "t"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.chkpr, Me.chkalexa})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(125, 48)
        '
        'chkpr
        '
        Me.chkpr.Name = "chkpr"
        Me.chkpr.Size = New System.Drawing.Size(124, 22)
        Me.chkpr.Text = "关于软件"
        '
        'chkalexa
        '
        Me.chkalexa.Name = "chkalexa"
        Me.chkalexa.Size = New System.Drawing.Size(124, 22)
        Me.chkalexa.Text = "退出软件"
        '
        'GroupBox32
        '
        Me.GroupBox32.BackColor = System.Drawing.Color.WhiteSmoke
    End Sub

End Class
