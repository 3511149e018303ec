Namespace ZalleNix
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(".baidu.com")
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(".qq.com")
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("百度", 0)
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("谷歌", 1)
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("雅虎", 5)
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("搜搜", 4)
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("搜狗", 4)
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("有道", 6)
        Dim ListViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("必应", 2)
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("关键词指数查询", 0, 1)
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("关键词竞争度分析", 0, 1)
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("关键词排名查询", 0, 1)
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("关键词对比分析")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("百度热门关键词")
        ListViewItem9.StateImageIndex = 0
        ListViewItem10.StateImageIndex = 0
        Me.ListView13.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem9, ListViewItem10})
        Me.ListView13.Location = New System.Drawing.Point(20, 20)
        Me.ListView13.Name = "ListView13"
        Me.ListView13.Size = New System.Drawing.Size(187, 102)
        Me.ListView13.TabIndex = 24
        Me.ListView13.UseCompatibleStateImageBehavior = False
        Me.ListView13.View = System.Windows.Forms.View.Details
        Me.ColumnHeader43.Text = "垄断网站"
        Me.ColumnHeader43.Width = 160
        Me.GroupBox9.Controls.Add(Me.Label42)
        Me.GroupBox9.Controls.Add(Me.ComboBox2)
        Me.GroupBox9.Controls.Add(Me.Label41)
        Me.GroupBox9.Controls.Add(Me.Button28)
        Me.GroupBox9.Controls.Add(Me.TextBox16)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(227, 108)
        Me.GroupBox9.TabIndex = 11
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "关键词设置"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(132, 52)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(77, 12)
        Me.Label42.TabIndex = 22
        Me.Label42.Text = "页的竞争对手"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"1", "2", "5", "10"})
        Me.ComboBox2.Location = New System.Drawing.Point(70, 48)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(56, 20)
        Me.ComboBox2.TabIndex = 21
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(18, 52)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 12)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "分析前："
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(70, 77)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(81, 25)
        Me.Button28.TabIndex = 1
        Me.Button28.Text = "开始分析"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(20, 21)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(187, 21)
        Me.TextBox16.TabIndex = 0
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.White
        Me.TabPage9.Controls.Add(Me.GroupBox17)
        Me.TabPage9.Controls.Add(Me.GroupBox15)
        Me.TabPage9.Controls.Add(Me.Button45)
        Me.TabPage9.Controls.Add(Me.CheckBox18)
        Me.TabPage9.Controls.Add(Me.CheckBox17)
        Me.TabPage9.Controls.Add(Me.Label49)
        Me.TabPage9.Controls.Add(Me.ComboBox8)
        Me.TabPage9.Controls.Add(Me.Label50)
        Me.TabPage9.Controls.Add(Me.GroupBox14)
        Me.TabPage9.Controls.Add(Me.GroupBox13)
        Me.TabPage9.Controls.Add(Me.GroupBox12)
        Me.TabPage9.Controls.Add(Me.GroupBox11)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(787, 568)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "关键词排名查询"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.ListView21)
        Me.GroupBox17.Controls.Add(Me.ListView28)
        Me.GroupBox17.Controls.Add(Me.Button55)
        Me.GroupBox17.Controls.Add(Me.Button56)
        Me.GroupBox17.Controls.Add(Me.Button57)
        Me.GroupBox17.Controls.Add(Me.ComboBox11)
        Me.GroupBox17.Controls.Add(Me.ComboBox10)
        Me.GroupBox17.Controls.Add(Me.ComboBox9)
        Me.GroupBox17.Location = New System.Drawing.Point(464, 21)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(336, 393)
        Me.GroupBox17.TabIndex = 30
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "历史记录"
        '
        'ListView21
        '
        Me.ListView21.CheckBoxes = True
        Me.ListView21.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader67, Me.ColumnHeader68, Me.ColumnHeader69, Me.ColumnHeader70, Me.ColumnHeader71, Me.ColumnHeader72})
        Me.ListView21.FullRowSelect = True
        Me.ListView21.LabelEdit = True
        Me.ListView21.Location = New System.Drawing.Point(6, 46)
        Me.ListView21.Name = "ListView21"
        Me.ListView21.Size = New System.Drawing.Size(309, 298)
        Me.ListView21.SmallImageList = Me.ImageList2
        Me.ListView21.TabIndex = 28
        Me.ListView21.UseCompatibleStateImageBehavior = False
        Me.ListView21.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader67
        '
        Me.ColumnHeader67.Text = "搜索引擎"
        Me.ColumnHeader67.Width = 80
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "网站"
        Me.ColumnHeader68.Width = 140
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "关键词"
        Me.ColumnHeader69.Width = 80
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "排名"
        Me.ColumnHeader70.Width = 80
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "收录网页"
        Me.ColumnHeader71.Width = 140
        '
        'ColumnHeader72
        '
        Me.ColumnHeader72.Text = "查询日期"
        Me.ColumnHeader72.Width = 80
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "baidu")
        Me.ImageList2.Images.SetKeyName(1, "google")
        Me.ImageList2.Images.SetKeyName(2, "live")
        Me.ImageList2.Images.SetKeyName(3, "sina")
        Me.ImageList2.Images.SetKeyName(4, "sogou")
        Me.ImageList2.Images.SetKeyName(5, "yahoo")
        Me.ImageList2.Images.SetKeyName(6, "youdao")
        Me.ImageList2.Images.SetKeyName(7, "guang")
        Me.ImageList2.Images.SetKeyName(8, "long")
        '
        'ListView28
        '
        Me.ListView28.CheckBoxes = True
        Me.ListView28.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader96, Me.ColumnHeader97, Me.ColumnHeader98, Me.ColumnHeader99, Me.ColumnHeader100, Me.ColumnHeader101})
        Me.ListView28.FullRowSelect = True
        Me.ListView28.LabelEdit = True
        Me.ListView28.Location = New System.Drawing.Point(21, 53)
        Me.ListView28.Name = "ListView28"
        Me.ListView28.Size = New System.Drawing.Size(309, 274)
        Me.ListView28.SmallImageList = Me.ImageList2
        Me.ListView28.TabIndex = 32
        Me.ListView28.UseCompatibleStateImageBehavior = False
        Me.ListView28.View = System.Windows.Forms.View.Details
        Me.ListView28.Visible = False
        '
        'ColumnHeader96
        '
        Me.ColumnHeader96.Text = "搜索引擎"
        Me.ColumnHeader96.Width = 80
        '
        'ColumnHeader97
        '
        Me.ColumnHeader97.Text = "网站"
        Me.ColumnHeader97.Width = 140
        '
        'ColumnHeader98
        '
        Me.ColumnHeader98.Text = "关键词"
        Me.ColumnHeader98.Width = 80
        '
        'ColumnHeader99
        '
        Me.ColumnHeader99.Text = "排名"
        Me.ColumnHeader99.Width = 80
        '
        'ColumnHeader100
        '
        Me.ColumnHeader100.Text = "收录网页"
        Me.ColumnHeader100.Width = 140
        '
        'ColumnHeader101
        '
        Me.ColumnHeader101.Text = "查询日期"
        Me.ColumnHeader101.Width = 80
        '
        'Button55
        '
        Me.Button55.Location = New System.Drawing.Point(105, 350)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(77, 25)
        Me.Button55.TabIndex = 31
        Me.Button55.Text = "删除记录"
        Me.Button55.UseVisualStyleBackColor = True
        '
        'Button56
        '
        Me.Button56.Location = New System.Drawing.Point(17, 350)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(69, 25)
        Me.Button56.TabIndex = 30
        Me.Button56.Text = "全选"
        Me.Button56.UseVisualStyleBackColor = True
        '
        'Button57
        '
        Me.Button57.Location = New System.Drawing.Point(199, 350)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(69, 25)
        Me.Button57.TabIndex = 29
        Me.Button57.Text = "导出数据"
        Me.Button57.UseVisualStyleBackColor = True
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(230, 20)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(68, 20)
        Me.ComboBox11.TabIndex = 27
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(136, 20)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(88, 20)
        Me.ComboBox10.TabIndex = 26
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(6, 19)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(124, 20)
        Me.ComboBox9.TabIndex = 25
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.ListView18)
        Me.GroupBox15.Location = New System.Drawing.Point(8, 382)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(450, 147)
        Me.GroupBox15.TabIndex = 29
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "查询结果"
        '
        'ListView18
        '
        Me.ListView18.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader51, Me.ColumnHeader52, Me.ColumnHeader53})
        Me.ListView18.FullRowSelect = True
        Me.ListView18.LabelEdit = True
        Me.ListView18.Location = New System.Drawing.Point(6, 20)
        Me.ListView18.Name = "ListView18"
        Me.ListView18.Size = New System.Drawing.Size(436, 121)
        Me.ListView18.SmallImageList = Me.ImageList2
        Me.ListView18.TabIndex = 25
        Me.ListView18.UseCompatibleStateImageBehavior = False
        Me.ListView18.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "搜索引擎/网站"
        Me.ColumnHeader51.Width = 175
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "关键字/排名"
        Me.ColumnHeader52.Width = 100
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "查询日期/收录网址"
        Me.ColumnHeader53.Width = 139
        '
        'Button45
        '
        Me.Button45.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button45.Location = New System.Drawing.Point(311, 348)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(75, 24)
        Me.Button45.TabIndex = 28
        Me.Button45.Text = "开始查询"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(253, 320)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(204, 16)
        Me.CheckBox18.TabIndex = 27
        Me.CheckBox18.Text = "排名中包含推广网站（针对百度）"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(253, 292)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(114, 16)
        Me.CheckBox17.TabIndex = 26
        Me.CheckBox17.Text = "精确匹配网站URL"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(356, 263)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 12)
        Me.Label49.TabIndex = 25
        Me.Label49.Text = "条记录中查询"
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(291, 260)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(56, 20)
        Me.ComboBox8.TabIndex = 24
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(251, 263)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(41, 12)
        Me.Label50.TabIndex = 23
        Me.Label50.Text = "在前："
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.ListView17)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 248)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(223, 128)
        Me.GroupBox14.TabIndex = 3
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "搜索引擎"
        '
        'ListView17
        '
        Me.ListView17.CheckBoxes = True
        Me.ListView17.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader50})
        ListViewItem11.StateImageIndex = 0
        ListViewItem12.StateImageIndex = 0
        ListViewItem13.StateImageIndex = 0
        ListViewItem14.StateImageIndex = 0
        ListViewItem15.StateImageIndex = 0
        ListViewItem16.StateImageIndex = 0
        ListViewItem17.StateImageIndex = 0
        Me.ListView17.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem11, ListViewItem12, ListViewItem13, ListViewItem14, ListViewItem15, ListViewItem16, ListViewItem17})
        Me.ListView17.Location = New System.Drawing.Point(6, 18)
        Me.ListView17.Name = "ListView17"
        Me.ListView17.Size = New System.Drawing.Size(211, 99)
        Me.ListView17.SmallImageList = Me.ImageList2
        Me.ListView17.TabIndex = 26
        Me.ListView17.UseCompatibleStateImageBehavior = False
        Me.ListView17.View = System.Windows.Forms.View.SmallIcon
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "垄断网站"
        Me.ColumnHeader50.Width = 160
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Button40)
        Me.GroupBox13.Controls.Add(Me.Button41)
        Me.GroupBox13.Controls.Add(Me.Button42)
        Me.GroupBox13.Controls.Add(Me.Button43)
        Me.GroupBox13.Controls.Add(Me.Button44)
        Me.GroupBox13.Controls.Add(Me.ListView16)
        Me.GroupBox13.Location = New System.Drawing.Point(235, 77)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(223, 165)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "关键词列表"
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(178, 135)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(37, 24)
        Me.Button40.TabIndex = 30
        Me.Button40.Text = "导出"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(135, 135)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(37, 24)
        Me.Button41.TabIndex = 29
        Me.Button41.Text = "导入"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(92, 135)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(37, 24)
        Me.Button42.TabIndex = 28
        Me.Button42.Text = "删除"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(49, 135)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(37, 24)
        Me.Button43.TabIndex = 27
        Me.Button43.Text = "添加"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(6, 135)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(37, 24)
        Me.Button44.TabIndex = 26
        Me.Button44.Text = "全选"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'ListView16
        '
        Me.ListView16.CheckBoxes = True
        Me.ListView16.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader49})
        Me.ListView16.LabelEdit = True
        Me.ListView16.Location = New System.Drawing.Point(6, 15)
        Me.ListView16.Name = "ListView16"
        Me.ListView16.Size = New System.Drawing.Size(211, 114)
        Me.ListView16.TabIndex = 25
        Me.ListView16.UseCompatibleStateImageBehavior = False
        Me.ListView16.View = System.Windows.Forms.View.List
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "垄断网站"
        Me.ColumnHeader49.Width = 160
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Button39)
        Me.GroupBox12.Controls.Add(Me.Button38)
        Me.GroupBox12.Controls.Add(Me.Button37)
        Me.GroupBox12.Controls.Add(Me.Button36)
        Me.GroupBox12.Controls.Add(Me.Button35)
        Me.GroupBox12.Controls.Add(Me.ListView15)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 77)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(223, 165)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "网站列表"
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(178, 135)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(37, 24)
        Me.Button39.TabIndex = 30
        Me.Button39.Text = "导出"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(135, 135)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(37, 24)
        Me.Button38.TabIndex = 29
        Me.Button38.Text = "导入"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(92, 135)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(37, 24)
        Me.Button37.TabIndex = 28
        Me.Button37.Text = "删除"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.Location = New System.Drawing.Point(49, 135)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(37, 24)
        Me.Button36.TabIndex = 27
        Me.Button36.Text = "添加"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(6, 135)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(37, 24)
        Me.Button35.TabIndex = 26
        Me.Button35.Text = "全选"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'ListView15
        '
        Me.ListView15.CheckBoxes = True
        Me.ListView15.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader48})
        Me.ListView15.LabelEdit = True
        Me.ListView15.Location = New System.Drawing.Point(6, 15)
        Me.ListView15.Name = "ListView15"
        Me.ListView15.Size = New System.Drawing.Size(211, 114)
        Me.ListView15.TabIndex = 25
        Me.ListView15.UseCompatibleStateImageBehavior = False
        Me.ListView15.View = System.Windows.Forms.View.List
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "垄断网站"
        Me.ColumnHeader48.Width = 160
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Button34)
        Me.GroupBox11.Controls.Add(Me.RadioButton2)
        Me.GroupBox11.Controls.Add(Me.RadioButton1)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(452, 50)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "关键词组合模式"
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(326, 16)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(75, 24)
        Me.Button34.TabIndex = 2
        Me.Button34.Text = "添加组合"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(143, 20)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(131, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "一关键词针对多网站"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(131, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "一网站针对多关键词"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.White
        Me.TabPage10.Controls.Add(Me.ListView19)
        Me.TabPage10.Controls.Add(Me.ListView29)
        Me.TabPage10.Controls.Add(Me.Label60)
        Me.TabPage10.Controls.Add(Me.PictureBox4)
        Me.TabPage10.Controls.Add(Me.txtdbkw)
        Me.TabPage10.Controls.Add(Me.Button47)
        Me.TabPage10.Controls.Add(Me.Button48)
        Me.TabPage10.Controls.Add(Me.Button49)
        Me.TabPage10.Controls.Add(Me.Label52)
        Me.TabPage10.Controls.Add(Me.Button46)
        Me.TabPage10.Controls.Add(Me.Label51)
        Me.TabPage10.Controls.Add(Me.TextBox17)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(787, 568)
        Me.TabPage10.TabIndex = 3
        Me.TabPage10.Text = "关键词对比分析"
        '
        'ListView19
        '
        Me.ListView19.CheckBoxes = True
        Me.ListView19.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader54, Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57, Me.ColumnHeader58, Me.ColumnHeader63, Me.ColumnHeader73})
        Me.ListView19.FullRowSelect = True
        Me.ListView19.LabelEdit = True
        Me.ListView19.Location = New System.Drawing.Point(16, 64)
        Me.ListView19.Name = "ListView19"
        Me.ListView19.Size = New System.Drawing.Size(718, 151)
        Me.ListView19.SmallImageList = Me.ImageList1
        Me.ListView19.TabIndex = 17
        Me.ListView19.UseCompatibleStateImageBehavior = False
        Me.ListView19.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "关键词"
        Me.ColumnHeader54.Width = 120
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "百度收录"
        Me.ColumnHeader55.Width = 100
        '
        'ColumnHeader56
        '
        Me.ColumnHeader56.Text = "月均搜索量"
        Me.ColumnHeader56.Width = 100
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "百度左侧广告数"
        Me.ColumnHeader57.Width = 120
        '
        'ColumnHeader58
        '
        Me.ColumnHeader58.Text = "Top10独立网站数"
        Me.ColumnHeader58.Width = 120
        '
        'ColumnHeader63
        '
        Me.ColumnHeader63.Text = "Top10网站三天内快照数"
        Me.ColumnHeader63.Width = 160
        '
        'ColumnHeader73
        '
        Me.ColumnHeader73.Text = "关键词竞争指数"
        Me.ColumnHeader73.Width = 100
        '
        'ListView29
        '
        Me.ListView29.CheckBoxes = True
        Me.ListView29.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader102, Me.ColumnHeader103, Me.ColumnHeader104, Me.ColumnHeader105, Me.ColumnHeader106, Me.ColumnHeader107, Me.ColumnHeader108})
        Me.ListView29.FullRowSelect = True
        Me.ListView29.LabelEdit = True
        Me.ListView29.Location = New System.Drawing.Point(37, 64)
        Me.ListView29.Name = "ListView29"
        Me.ListView29.Size = New System.Drawing.Size(790, 151)
        Me.ListView29.SmallImageList = Me.ImageList1
        Me.ListView29.TabIndex = 25
        Me.ListView29.UseCompatibleStateImageBehavior = False
        Me.ListView29.View = System.Windows.Forms.View.Details
        Me.ListView29.Visible = False
        '
        'ColumnHeader102
        '
        Me.ColumnHeader102.Text = "关键词"
        Me.ColumnHeader102.Width = 120
        '
        'ColumnHeader103
        '
        Me.ColumnHeader103.Text = "百度收录"
        Me.ColumnHeader103.Width = 100
        '
        'ColumnHeader104
        '
        Me.ColumnHeader104.Text = "月均搜索量"
        Me.ColumnHeader104.Width = 100
        '
        'ColumnHeader105
        '
        Me.ColumnHeader105.Text = "百度左侧广告数"
        Me.ColumnHeader105.Width = 120
        '
        'ColumnHeader106
        '
        Me.ColumnHeader106.Text = "Top10独立网站数"
        Me.ColumnHeader106.Width = 120
        '
        'ColumnHeader107
        '
        Me.ColumnHeader107.Text = "Top10网站三天内快照数"
        Me.ColumnHeader107.Width = 160
        '
        'ColumnHeader108
        '
        Me.ColumnHeader108.Text = "关键词竞争度"
        Me.ColumnHeader108.Width = 100
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.ForeColor = System.Drawing.Color.Maroon
        Me.Label60.Location = New System.Drawing.Point(497, 247)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(125, 12)
        Me.Label60.TabIndex = 24
        Me.Label60.Text = "什么是关键词竞争指数"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(478, 243)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(23, 16)
        Me.PictureBox4.TabIndex = 23
        Me.PictureBox4.TabStop = False
        '
        'txtdbkw
        '
        Me.txtdbkw.Location = New System.Drawing.Point(65, 280)
        Me.txtdbkw.Name = "txtdbkw"
        Me.txtdbkw.Size = New System.Drawing.Size(52, 21)
        Me.txtdbkw.TabIndex = 22
        Me.txtdbkw.Visible = False
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(287, 234)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(77, 25)
        Me.Button47.TabIndex = 21
        Me.Button47.Text = "删除关键词"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(192, 234)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(69, 25)
        Me.Button48.TabIndex = 20
        Me.Button48.Text = "全选"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.Location = New System.Drawing.Point(389, 234)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(69, 25)
        Me.Button49.TabIndex = 19
        Me.Button49.Text = "导出数据"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Maroon
        Me.Label52.Location = New System.Drawing.Point(534, 32)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(131, 12)
        Me.Label52.TabIndex = 16
        Me.Label52.Text = "（多个关键词用#分开）"
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(447, 26)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(81, 25)
        Me.Button46.TabIndex = 15
        Me.Button46.Text = "开始分析"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(21, 29)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(65, 12)
        Me.Label51.TabIndex = 14
        Me.Label51.Text = "百度收录："
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(92, 26)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(340, 21)
        Me.TextBox17.TabIndex = 13
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.White
        Me.TabPage11.Controls.Add(Me.ListView20)
        Me.TabPage11.Controls.Add(Me.ListView30)
        Me.TabPage11.Controls.Add(Me.txthoti)
        Me.TabPage11.Controls.Add(Me.txthot)
        Me.TabPage11.Controls.Add(Me.Button59)
        Me.TabPage11.Controls.Add(Me.Button60)
        Me.TabPage11.Controls.Add(Me.Button61)
        Me.TabPage11.Controls.Add(Me.GroupBox16)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(787, 568)
        Me.TabPage11.TabIndex = 4
        Me.TabPage11.Text = "百度热门关键词"
        '
        'ListView20
        '
        Me.ListView20.CheckBoxes = True
        Me.ListView20.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader59, Me.ColumnHeader60, Me.ColumnHeader61, Me.ColumnHeader62})
        Me.ListView20.FullRowSelect = True
        Me.ListView20.LabelEdit = True
        Me.ListView20.Location = New System.Drawing.Point(230, 22)
        Me.ListView20.Name = "ListView20"
        Me.ListView20.Size = New System.Drawing.Size(532, 151)
        Me.ListView20.TabIndex = 15
        Me.ListView20.UseCompatibleStateImageBehavior = False
        Me.ListView20.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader59
        '
        Me.ColumnHeader59.Text = "关键词"
        Me.ColumnHeader59.Width = 120
        '
        'ColumnHeader60
        '
        Me.ColumnHeader60.Text = "今日搜索"
        Me.ColumnHeader60.Width = 100
        '
        'ColumnHeader61
        '
        Me.ColumnHeader61.Text = "最近七日累计搜索"
        Me.ColumnHeader61.Width = 113
        '
        'ColumnHeader62
        '
        Me.ColumnHeader62.Text = "百度收录"
        Me.ColumnHeader62.Width = 100
        '
        'ListView30
        '
        Me.ListView30.CheckBoxes = True
        Me.ListView30.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader109, Me.ColumnHeader110, Me.ColumnHeader111, Me.ColumnHeader112})
        Me.ListView30.FullRowSelect = True
        Me.ListView30.LabelEdit = True
        Me.ListView30.Location = New System.Drawing.Point(252, 22)
        Me.ListView30.Name = "ListView30"
        Me.ListView30.Size = New System.Drawing.Size(532, 151)
        Me.ListView30.TabIndex = 27
        Me.ListView30.UseCompatibleStateImageBehavior = False
        Me.ListView30.View = System.Windows.Forms.View.Details
        Me.ListView30.Visible = False
        '
        'ColumnHeader109
        '
        Me.ColumnHeader109.Text = "关键词"
        Me.ColumnHeader109.Width = 120
        '
        'ColumnHeader110
        '
        Me.ColumnHeader110.Text = "今日搜索"
        Me.ColumnHeader110.Width = 100
        '
        'ColumnHeader111
        '
        Me.ColumnHeader111.Text = "最近七日累计搜索"
        Me.ColumnHeader111.Width = 113
        '
        'ColumnHeader112
        '
        Me.ColumnHeader112.Text = "百度收录"
        Me.ColumnHeader112.Width = 100
        '
        'txthoti
        '
        Me.txthoti.Location = New System.Drawing.Point(326, 463)
        Me.txthoti.Name = "txthoti"
        Me.txthoti.Size = New System.Drawing.Size(45, 21)
        Me.txthoti.TabIndex = 26
        '
        'txthot
        '
        Me.txthot.Location = New System.Drawing.Point(246, 463)
        Me.txthot.Name = "txthot"
        Me.txthot.Size = New System.Drawing.Size(45, 21)
        Me.txthot.TabIndex = 25
        '
        'Button59
        '
        Me.Button59.Location = New System.Drawing.Point(399, 217)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(77, 25)
        Me.Button59.TabIndex = 24
        Me.Button59.Text = "删除关键词"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.Location = New System.Drawing.Point(304, 217)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(69, 25)
        Me.Button60.TabIndex = 23
        Me.Button60.Text = "全选"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button61
        '
        Me.Button61.Location = New System.Drawing.Point(501, 217)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(69, 25)
        Me.Button61.TabIndex = 22
        Me.Button61.Text = "导出数据"
        Me.Button61.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Button50)
        Me.GroupBox16.Controls.Add(Me.CheckBox19)
        Me.GroupBox16.Controls.Add(Me.TreeView3)
        Me.GroupBox16.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(216, 495)
        Me.GroupBox16.TabIndex = 0
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "热门关键词分类"
        '
        'Button50
        '
        Me.Button50.Location = New System.Drawing.Point(67, 457)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(69, 25)
        Me.Button50.TabIndex = 28
        Me.Button50.Text = "开始查询"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Location = New System.Drawing.Point(15, 435)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(156, 16)
        Me.CheckBox19.TabIndex = 27
        Me.CheckBox19.Text = "同时查询关键词百度收录"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'TreeView3
        '
        Me.TreeView3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView3.HideSelection = False
        Me.TreeView3.ImageIndex = 0
        Me.TreeView3.ImageList = Me.ImageList1
        Me.TreeView3.Location = New System.Drawing.Point(6, 20)
        Me.TreeView3.Name = "TreeView3"
        Me.TreeView3.SelectedImageIndex = 0
        Me.TreeView3.Size = New System.Drawing.Size(198, 392)
        Me.TreeView3.TabIndex = 1
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Splitter2.Location = New System.Drawing.Point(203, 3)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(6, 594)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.txtHelp1)
        Me.Panel3.Controls.Add(Me.Label62)
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.PictureBox6)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.TreeView2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 594)
        Me.Panel3.TabIndex = 2
        '
        'txtHelp1
        '
        Me.txtHelp1.BackColor = System.Drawing.Color.White
        Me.txtHelp1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHelp1.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtHelp1.Location = New System.Drawing.Point(7, 222)
        Me.txtHelp1.Multiline = True
        Me.txtHelp1.Name = "txtHelp1"
        Me.txtHelp1.ReadOnly = True
        Me.txtHelp1.Size = New System.Drawing.Size(182, 230)
        Me.txtHelp1.TabIndex = 7
        Me.txtHelp1.Text = "本功能可以查询单个或者多个关键词的百度指数信息，双击关键词指数信息列表，可以查看选中关键词的详细指数信息。"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label62.Location = New System.Drawing.Point(32, 190)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(143, 12)
        Me.Label62.TabIndex = 6
        Me.Label62.Text = "百度热门关键词-功能介绍"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel7.Location = New System.Drawing.Point(2, 209)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(188, 6)
        Me.Panel7.TabIndex = 5
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(7, 189)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox6.TabIndex = 4
        Me.PictureBox6.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label34.Location = New System.Drawing.Point(32, 43)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(70, 12)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "关键词工具"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(2, 62)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(188, 6)
        Me.Panel4.TabIndex = 2
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(7, 42)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'TreeView2
        '
        Me.TreeView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView2.HideSelection = False
        Me.TreeView2.ImageIndex = 0
        Me.TreeView2.ImageList = Me.ImageList1
        Me.TreeView2.Location = New System.Drawing.Point(-5, 71)
        Me.TreeView2.Name = "TreeView2"
        TreeNode12.ImageIndex = 0
        TreeNode12.Name = "node0"
        TreeNode12.SelectedImageIndex = 1
        TreeNode12.Text = "关键词指数查询"
        TreeNode13.ImageIndex = 0
        TreeNode13.Name = "node1"
        TreeNode13.SelectedImageIndex = 1
        TreeNode13.Text = "关键词竞争度分析"
        TreeNode14.ImageIndex = 0
        TreeNode14.Name = "node2"
        TreeNode14.SelectedImageIndex = 1
        TreeNode14.Text = "关键词排名查询"
        TreeNode15.Name = "node3"
        TreeNode15.Text = "关键词对比分析"
        TreeNode16.Name = "节点3"
        TreeNode16.Text = "百度热门关键词"
        Me.TreeView2.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16})
        Me.TreeView2.SelectedImageIndex = 0
        Me.TreeView2.Size = New System.Drawing.Size(198, 116)
        Me.TreeView2.TabIndex = 0
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.TabControl4)
        Me.TabPage12.Controls.Add(Me.Splitter3)
        Me.TabPage12.Controls.Add(Me.Panel5)
        Me.TabPage12.Location = New System.Drawing.Point(4, 21)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(1007, 600)
        Me.TabPage12.TabIndex = 3
        Me.TabPage12.Text = "关键词数据库"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage13)
        Me.TabControl4.Controls.Add(Me.TabPage14)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Location = New System.Drawing.Point(209, 3)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(795, 594)
        Me.TabControl4.TabIndex = 5
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.White
        Me.TabPage13.Controls.Add(Me.Button74)
        Me.TabPage13.Controls.Add(Me.Button73)
        Me.TabPage13.Controls.Add(Me.ListView22)
        Me.TabPage13.Controls.Add(Me.ListView31)
        Me.TabPage13.Controls.Add(Me.Button72)
        Me.TabPage13.Controls.Add(Me.ListView23)
        Me.TabPage13.Controls.Add(Me.Button67)
        Me.TabPage13.Controls.Add(Me.Button68)
        Me.TabPage13.Controls.Add(Me.Button69)
        Me.TabPage13.Controls.Add(Me.GroupBox19)
        Me.TabPage13.Controls.Add(Me.GroupBox18)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(787, 568)
        Me.TabPage13.TabIndex = 0
        Me.TabPage13.Text = "数据库管理"
        '
        'Button74
        '
        Me.Button74.Location = New System.Drawing.Point(482, 271)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(77, 25)
        Me.Button74.TabIndex = 29
        Me.Button74.Text = "导入关键词"
        Me.Button74.UseVisualStyleBackColor = True
        '
        'Button73
        '
        Me.Button73.Location = New System.Drawing.Point(399, 271)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(77, 25)
        Me.Button73.TabIndex = 28
        Me.Button73.Text = "添加关键词"
        Me.Button73.UseVisualStyleBackColor = True
        '
        'ListView22
        '
        Me.ListView22.CheckBoxes = True
        Me.ListView22.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader113, Me.ColumnHeader127, Me.ColumnHeader128, Me.ColumnHeader130, Me.ColumnHeader131, Me.ColumnHeader132})
        Me.ListView22.FullRowSelect = True
        Me.ListView22.LabelEdit = True
        Me.ListView22.Location = New System.Drawing.Point(242, 21)
        Me.ListView22.Name = "ListView22"
        Me.ListView22.Size = New System.Drawing.Size(414, 213)
        Me.ListView22.SmallImageList = Me.ImageList1
        Me.ListView22.TabIndex = 24
        Me.ListView22.UseCompatibleStateImageBehavior = False
        Me.ListView22.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader113
        '
        Me.ColumnHeader113.Text = "关键词"
        Me.ColumnHeader113.Width = 120
        '
        'ColumnHeader127
        '
        Me.ColumnHeader127.Text = "父关键词"
        Me.ColumnHeader127.Width = 120
        '
        'ColumnHeader128
        '
        Me.ColumnHeader128.Text = "百度收录"
        Me.ColumnHeader128.Width = 80
        '
        'ColumnHeader130
        '
        Me.ColumnHeader130.Text = "搜索量"
        Me.ColumnHeader130.Width = 80
        '
        'ColumnHeader131
        '
        Me.ColumnHeader131.Text = "百度优化指数"
        Me.ColumnHeader131.Width = 80
        '
        'ColumnHeader132
        '
        Me.ColumnHeader132.Text = "更新日期"
        Me.ColumnHeader132.Width = 80
        '
        'ListView31
        '
        Me.ListView31.CheckBoxes = True
        Me.ListView31.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader114, Me.ColumnHeader115, Me.ColumnHeader116, Me.ColumnHeader117, Me.ColumnHeader118, Me.ColumnHeader119, Me.ColumnHeader133})
        Me.ListView31.FullRowSelect = True
        Me.ListView31.LabelEdit = True
        Me.ListView31.Location = New System.Drawing.Point(355, 80)
        Me.ListView31.Name = "ListView31"
        Me.ListView31.Size = New System.Drawing.Size(225, 153)
        Me.ListView31.SmallImageList = Me.ImageList1
        Me.ListView31.TabIndex = 27
        Me.ListView31.UseCompatibleStateImageBehavior = False
        Me.ListView31.View = System.Windows.Forms.View.Details
        Me.ListView31.Visible = False
        '
        'ColumnHeader114
        '
        Me.ColumnHeader114.Text = "关键词"
        Me.ColumnHeader114.Width = 120
        '
        'ColumnHeader115
        '
        Me.ColumnHeader115.Text = "父关键词"
        Me.ColumnHeader115.Width = 120
        '
        'ColumnHeader116
        '
        Me.ColumnHeader116.Text = "百度收录"
        Me.ColumnHeader116.Width = 80
        '
        'ColumnHeader117
        '
        Me.ColumnHeader117.Text = "昨日搜索量"
        Me.ColumnHeader117.Width = 80
        '
        'ColumnHeader118
        '
        Me.ColumnHeader118.Text = "月均搜索量"
        Me.ColumnHeader118.Width = 80
        '
        'ColumnHeader119
        '
        Me.ColumnHeader119.Text = "百度优化指数"
        Me.ColumnHeader119.Width = 80
        '
        'ColumnHeader133
        '
        Me.ColumnHeader133.Text = "更新日期"
        Me.ColumnHeader133.Width = 80
        '
        'Button72
        '
        Me.Button72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button72.Location = New System.Drawing.Point(565, 271)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(101, 25)
        Me.Button72.TabIndex = 26
        Me.Button72.Text = "关键词对比分析"
        Me.Button72.UseVisualStyleBackColor = True
        '
        'ListView23
        '
        Me.ListView23.CheckBoxes = True
        Me.ListView23.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader120, Me.ColumnHeader121, Me.ColumnHeader122, Me.ColumnHeader123, Me.ColumnHeader125, Me.ColumnHeader126})
        Me.ListView23.FullRowSelect = True
        Me.ListView23.LabelEdit = True
        Me.ListView23.Location = New System.Drawing.Point(297, 21)
        Me.ListView23.Name = "ListView23"
        Me.ListView23.Size = New System.Drawing.Size(414, 213)
        Me.ListView23.TabIndex = 25
        Me.ListView23.UseCompatibleStateImageBehavior = False
        Me.ListView23.View = System.Windows.Forms.View.Details
        Me.ListView23.Visible = False
        '
        'ColumnHeader120
        '
        Me.ColumnHeader120.Text = "关键词"
        Me.ColumnHeader120.Width = 120
        '
        'ColumnHeader121
        '
        Me.ColumnHeader121.Text = "父关键词"
        Me.ColumnHeader121.Width = 120
        '
        'ColumnHeader122
        '
        Me.ColumnHeader122.Text = "百度收录"
        Me.ColumnHeader122.Width = 100
        '
        'ColumnHeader123
        '
        Me.ColumnHeader123.Text = "月均搜索量"
        Me.ColumnHeader123.Width = 100
        '
        'ColumnHeader125
        '
        Me.ColumnHeader125.Text = "百度优化指数"
        Me.ColumnHeader125.Width = 100
        '
        'ColumnHeader126
        '
        Me.ColumnHeader126.Text = "更新日期"
        Me.ColumnHeader126.Width = 80
        '
        'Button67
        '
        Me.Button67.Location = New System.Drawing.Point(317, 271)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(77, 25)
        Me.Button67.TabIndex = 23
        Me.Button67.Text = "删除关键词"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'Button68
        '
        Me.Button68.Location = New System.Drawing.Point(242, 271)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(69, 25)
        Me.Button68.TabIndex = 22
        Me.Button68.Text = "全选"
        Me.Button68.UseVisualStyleBackColor = True
        '
    End Sub

End Class
End Namespace
