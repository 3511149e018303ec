Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("智能采集", 0, 1)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("规则采集", 0, 1)
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("采集内容管理", 0, 1)
        '
        'ListView1
        '
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(9, 52)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(375, 327)
        Me.ListView1.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ListView1, "双击修改内容")
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "文章标题"
        Me.ColumnHeader1.Width = 152
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "文章分类"
        Me.ColumnHeader3.Width = 91
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "采集入库时间"
        Me.ColumnHeader4.Width = 89
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "文章发布时间"
        Me.ColumnHeader5.Width = 69
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "文章作者"
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "文章来源"
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Splitter2.Location = New System.Drawing.Point(203, 3)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(6, 535)
        Me.Splitter2.TabIndex = 6
        Me.Splitter2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Controls.Add(Me.TreeView2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 535)
        Me.Panel3.TabIndex = 5
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(5, 205)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(182, 230)
        Me.TextBox1.TabIndex = 11
        Me.TextBox1.Text = "智能采集：即傻瓜型采集，你只要输入一个关键词，做一些基本的设置，就可以采集该关键词相关的新闻文章或者博客文章。智能采集简单易用，无须设置复杂的采集规则，但是也存在" & _
    "采集成功率不高，采集文章质量参差不齐等缺点。一般适合新手或者无固定采集数据源的用户使用。"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 173)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "智能采集-功能介绍"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(0, 192)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(188, 6)
        Me.Panel4.TabIndex = 9
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(5, 172)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(30, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "文章采集"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(0, 52)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(188, 6)
        Me.Panel5.TabIndex = 2
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(5, 32)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'TreeView2
        '
        Me.TreeView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView2.HideSelection = False
        Me.TreeView2.ImageIndex = 0
        Me.TreeView2.ImageList = Me.ImageList1
        Me.TreeView2.Location = New System.Drawing.Point(-7, 61)
        Me.TreeView2.Name = "TreeView2"
        TreeNode7.ImageIndex = 0
        TreeNode7.Name = "node0"
        TreeNode7.SelectedImageIndex = 1
        TreeNode7.Text = "智能采集"
        TreeNode8.ImageIndex = 0
        TreeNode8.Name = "node1"
        TreeNode8.SelectedImageIndex = 1
        TreeNode8.Text = "规则采集"
        TreeNode9.ImageIndex = 0
        TreeNode9.Name = "node2"
        TreeNode9.SelectedImageIndex = 1
        TreeNode9.Text = "采集内容管理"
        Me.TreeView2.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode8, TreeNode9})
        Me.TreeView2.SelectedImageIndex = 0
        Me.TreeView2.Size = New System.Drawing.Size(198, 93)
        Me.TreeView2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TabControl4)
        Me.TabPage4.Controls.Add(Me.Splitter4)
        Me.TabPage4.Controls.Add(Me.Panel9)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1105, 541)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "批量伪原创"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage11)
        Me.TabControl4.Controls.Add(Me.TabPage12)
        Me.TabControl4.Controls.Add(Me.TabPage13)
        Me.TabControl4.Controls.Add(Me.TabPage17)
        Me.TabControl4.Controls.Add(Me.TabPage26)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Location = New System.Drawing.Point(209, 3)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(893, 535)
        Me.TabControl4.TabIndex = 7
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.White
        Me.TabPage11.Controls.Add(Me.ComboBox10)
        Me.TabPage11.Controls.Add(Me.Label76)
        Me.TabPage11.Controls.Add(Me.ListView2)
        Me.TabPage11.Controls.Add(Me.Panel20)
        Me.TabPage11.Controls.Add(Me.Button7)
        Me.TabPage11.Controls.Add(Me.ComboBox4)
        Me.TabPage11.Controls.Add(Me.Label18)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(885, 509)
        Me.TabPage11.TabIndex = 0
        Me.TabPage11.Text = "TabPage11"
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox10.Location = New System.Drawing.Point(271, 12)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(80, 20)
        Me.ComboBox10.TabIndex = 44
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(212, 16)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(65, 12)
        Me.Label76.TabIndex = 43
        Me.Label76.Text = "入库时间："
        '
        'ListView2
        '
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader8, Me.ColumnHeader10, Me.ColumnHeader7, Me.ColumnHeader20, Me.ColumnHeader9})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.Location = New System.Drawing.Point(10, 41)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(857, 327)
        Me.ListView2.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ListView2, "双击文章列表可进行伪原创测试")
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "文章标题"
        Me.ColumnHeader6.Width = 152
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "文章分类"
        Me.ColumnHeader8.Width = 89
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "采集入库时间"
        Me.ColumnHeader10.Width = 101
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "文章发布时间"
        Me.ColumnHeader7.Width = 91
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "文章作者"
        Me.ColumnHeader20.Width = 93
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "文章来源"
        Me.ColumnHeader9.Width = 69
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.White
        Me.Panel20.Controls.Add(Me.Button21)
        Me.Panel20.Controls.Add(Me.ComboBox5)
        Me.Panel20.Controls.Add(Me.Label151)
        Me.Panel20.Controls.Add(Me.Button40)
        Me.Panel20.Controls.Add(Me.Button8)
        Me.Panel20.Controls.Add(Me.Label19)
        Me.Panel20.Location = New System.Drawing.Point(10, 403)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(701, 44)
        Me.Panel20.TabIndex = 31
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(87, 9)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(78, 27)
        Me.Button21.TabIndex = 111
        Me.Button21.Text = "删除"
        Me.ToolTip1.SetToolTip(Me.Button21, "此删除只去除列表中的数据，不对数据库或者原文本文件进行删除操作")
        Me.Button21.UseVisualStyleBackColor = True
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(253, 18)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(140, 20)
        Me.ComboBox5.TabIndex = 35
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label151.Location = New System.Drawing.Point(524, 26)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(173, 12)
        Me.Label151.TabIndex = 110
        Me.Label151.Text = "双击文章列表可进行伪原创测试"
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(3, 9)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(78, 27)
        Me.Button40.TabIndex = 37
        Me.Button40.Text = "全选"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(399, 14)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(119, 27)
        Me.Button8.TabIndex = 36
        Me.Button8.Text = "开始批量伪原创"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(179, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 12)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "伪原创规则："
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(366, 12)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(78, 23)
        Me.Button7.TabIndex = 30
        Me.Button7.Text = "获取数据"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox4.Location = New System.Drawing.Point(69, 14)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(128, 20)
        Me.ComboBox4.TabIndex = 29
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 12)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "文章分类："
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.White
        Me.TabPage12.Controls.Add(Me.Panel22)
        Me.TabPage12.Controls.Add(Me.ListView6)
        Me.TabPage12.Controls.Add(Me.Button42)
        Me.TabPage12.Controls.Add(Me.TextBox37)
        Me.TabPage12.Controls.Add(Me.Label77)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(885, 509)
        Me.TabPage12.TabIndex = 1
        Me.TabPage12.Text = "TabPage12"
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.White
        Me.Panel22.Controls.Add(Me.Button22)
        Me.Panel22.Controls.Add(Me.Label38)
        Me.Panel22.Controls.Add(Me.ComboBox22)
        Me.Panel22.Controls.Add(Me.Button43)
        Me.Panel22.Controls.Add(Me.Button44)
        Me.Panel22.Controls.Add(Me.Label78)
        Me.Panel22.Location = New System.Drawing.Point(10, 328)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(709, 44)
        Me.Panel22.TabIndex = 33
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(87, 9)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(78, 27)
        Me.Button22.TabIndex = 112
        Me.Button22.Text = "删除"
        Me.ToolTip1.SetToolTip(Me.Button22, "此删除只去除列表中的数据，不对数据库或者原文本文件进行删除操作")
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(522, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(173, 12)
        Me.Label38.TabIndex = 111
        Me.Label38.Text = "双击文章列表可进行伪原创测试"
        '
        'ComboBox22
        '
        Me.ComboBox22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox22.FormattingEnabled = True
        Me.ComboBox22.Location = New System.Drawing.Point(251, 16)
        Me.ComboBox22.Name = "ComboBox22"
        Me.ComboBox22.Size = New System.Drawing.Size(140, 20)
        Me.ComboBox22.TabIndex = 35
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(3, 9)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(78, 27)
        Me.Button43.TabIndex = 37
        Me.Button43.Text = "全选"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(397, 12)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(119, 27)
        Me.Button44.TabIndex = 36
        Me.Button44.Text = "开始批量伪原创"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(177, 19)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(77, 12)
        Me.Label78.TabIndex = 34
        Me.Label78.Text = "伪原创规则："
        '
        'ListView6
        '
        Me.ListView6.CheckBoxes = True
        Me.ListView6.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader21})
        Me.ListView6.FullRowSelect = True
        Me.ListView6.Location = New System.Drawing.Point(10, 40)
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(801, 282)
        Me.ListView6.TabIndex = 32
        Me.ListView6.UseCompatibleStateImageBehavior = False
        Me.ListView6.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "文章标题"
        Me.ColumnHeader12.Width = 207
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "文章内容"
        Me.ColumnHeader21.Width = 429
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(416, 11)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(72, 23)
        Me.Button42.TabIndex = 31
        Me.Button42.Text = "获取数据"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'TextBox37
        '
        Me.TextBox37.Location = New System.Drawing.Point(190, 12)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(220, 21)
        Me.TextBox37.TabIndex = 30
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(8, 17)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(185, 12)
        Me.Label77.TabIndex = 29
        Me.Label77.Text = "本地文本数据所在的文件夹路径："
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.White
        Me.TabPage13.Controls.Add(Me.Panel21)
        Me.TabPage13.Controls.Add(Me.GroupBox6)
        Me.TabPage13.Controls.Add(Me.ListView3)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(885, 509)
        Me.TabPage13.TabIndex = 2
        Me.TabPage13.Text = "TabPage13"
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.White
        Me.Panel21.Controls.Add(Me.Button30)
        Me.Panel21.Controls.Add(Me.Label197)
        Me.Panel21.Controls.Add(Me.Label39)
        Me.Panel21.Controls.Add(Me.ComboBox6)
        Me.Panel21.Controls.Add(Me.Button9)
        Me.Panel21.Controls.Add(Me.Button41)
        Me.Panel21.Controls.Add(Me.Label20)
        Me.Panel21.Location = New System.Drawing.Point(10, 380)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(738, 44)
        Me.Panel21.TabIndex = 39
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(87, 9)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(78, 27)
        Me.Button30.TabIndex = 114
        Me.Button30.Text = "删除"
        Me.ToolTip1.SetToolTip(Me.Button30, "此删除只去除列表中的数据，不对数据库或者原文本文件进行删除操作")
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label197.Location = New System.Drawing.Point(525, 27)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(209, 12)
        Me.Label197.TabIndex = 113
        Me.Label197.Text = "批量伪原创后将直接更新Access数据库"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(525, 12)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(173, 12)
        Me.Label39.TabIndex = 111
        Me.Label39.Text = "双击文章列表可进行伪原创测试"
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(254, 16)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(140, 20)
        Me.ComboBox6.TabIndex = 35
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(3, 9)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(78, 27)
        Me.Button9.TabIndex = 37
        Me.Button9.Text = "全选"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(400, 12)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(119, 27)
        Me.Button41.TabIndex = 36
        Me.Button41.Text = "开始批量伪原创"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(180, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 12)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "伪原创规则："
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ComboBox71)
        Me.GroupBox6.Controls.Add(Me.Label189)
        Me.GroupBox6.Controls.Add(Me.TextBox72)
        Me.GroupBox6.Controls.Add(Me.Label190)
        Me.GroupBox6.Controls.Add(Me.ComboBox68)
        Me.GroupBox6.Controls.Add(Me.Label187)
        Me.GroupBox6.Controls.Add(Me.Label177)
        Me.GroupBox6.Controls.Add(Me.Label176)
        Me.GroupBox6.Controls.Add(Me.Button39)
        Me.GroupBox6.Controls.Add(Me.Label75)
        Me.GroupBox6.Controls.Add(Me.TextBox36)
        Me.GroupBox6.Controls.Add(Me.CheckBox7)
        Me.GroupBox6.Controls.Add(Me.ComboBox9)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.ComboBox8)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Button11)
        Me.GroupBox6.Controls.Add(Me.ComboBox7)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.Button10)
        Me.GroupBox6.Controls.Add(Me.TextBox5)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(723, 124)
        Me.GroupBox6.TabIndex = 38
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Access数据库设置"
        '
        'ComboBox71
        '
        Me.ComboBox71.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox71.FormattingEnabled = True
        Me.ComboBox71.Items.AddRange(New Object() {"倒序", "顺序"})
        Me.ComboBox71.Location = New System.Drawing.Point(674, 14)
        Me.ComboBox71.Name = "ComboBox71"
        Me.ComboBox71.Size = New System.Drawing.Size(46, 20)
        Me.ComboBox71.TabIndex = 8
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Location = New System.Drawing.Point(642, 56)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(41, 12)
        Me.Label189.TabIndex = 47
        Me.Label189.Text = "条数据"
        '
        'TextBox72
        '
        Me.TextBox72.Location = New System.Drawing.Point(585, 51)
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.Size = New System.Drawing.Size(51, 21)
        Me.TextBox72.TabIndex = 10
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Location = New System.Drawing.Point(538, 56)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(41, 12)
        Me.Label190.TabIndex = 45
        Me.Label190.Text = "获取前"
        '
        'ComboBox68
        '
        Me.ComboBox68.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox68.FormattingEnabled = True
        Me.ComboBox68.Location = New System.Drawing.Point(593, 14)
        Me.ComboBox68.Name = "ComboBox68"
        Me.ComboBox68.Size = New System.Drawing.Size(75, 20)
        Me.ComboBox68.TabIndex = 7
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label187.ForeColor = System.Drawing.Color.Blue
        Me.Label187.Location = New System.Drawing.Point(559, 75)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(77, 11)
        Me.Label187.TabIndex = 41
        Me.Label187.Text = "0表示全部数据"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label177.ForeColor = System.Drawing.Color.Blue
        Me.Label177.Location = New System.Drawing.Point(531, 37)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(105, 11)
        Me.Label177.TabIndex = 37
        Me.Label177.Text = "什么是文章ID字段？"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(523, 20)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(77, 12)
        Me.Label176.TabIndex = 35
        Me.Label176.Text = "文章ID字段："
        '
        'Button39
        '
        Me.Button39.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button39.Location = New System.Drawing.Point(419, 84)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(125, 27)
        Me.Button39.TabIndex = 11
        Me.Button39.Text = "获取数据库数据"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(6, 22)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(101, 12)
        Me.Label75.TabIndex = 33
        Me.Label75.Text = "数据库文件路径："
        '
        'TextBox36
        '
        Me.TextBox36.Enabled = False
        Me.TextBox36.Location = New System.Drawing.Point(113, 44)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(112, 21)
        Me.TextBox36.TabIndex = 2
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(8, 48)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox7.TabIndex = 1
        Me.CheckBox7.Text = "数据库包含密码"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(419, 45)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(99, 20)
        Me.ComboBox9.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(336, 49)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(89, 12)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "文章内容字段："
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(419, 14)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(99, 20)
        Me.ComboBox8.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(336, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(89, 12)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "文章标题字段："
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(231, 83)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(99, 21)
        Me.Button11.TabIndex = 5
        Me.Button11.Text = "获取字段"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(65, 84)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(160, 20)
        Me.ComboBox7.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 87)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "数据表："
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(231, 19)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(99, 40)
        Me.Button10.TabIndex = 3
        Me.Button10.Text = " 打开数据库   获取数据表"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(113, 17)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(112, 21)
        Me.TextBox5.TabIndex = 0
        '
        'ListView3
        '
        Me.ListView3.CheckBoxes = True
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader13})
        Me.ListView3.FullRowSelect = True
        Me.ListView3.LabelEdit = True
        Me.ListView3.Location = New System.Drawing.Point(6, 142)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(801, 251)
        Me.ListView3.TabIndex = 28
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "文章标题"
        Me.ColumnHeader11.Width = 207
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "文章内容"
        Me.ColumnHeader13.Width = 282
        '
        'TabPage17
        '
        Me.TabPage17.BackColor = System.Drawing.Color.White
        Me.TabPage17.Controls.Add(Me.Panel23)
        Me.TabPage17.Controls.Add(Me.GroupBox21)
        Me.TabPage17.Controls.Add(Me.ListView10)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(885, 509)
        Me.TabPage17.TabIndex = 3
        Me.TabPage17.Text = "TabPage17"
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.White
        Me.Panel23.Controls.Add(Me.Button31)
        Me.Panel23.Controls.Add(Me.Label196)
        Me.Panel23.Controls.Add(Me.Label183)
        Me.Panel23.Controls.Add(Me.ComboBox44)
        Me.Panel23.Controls.Add(Me.Button64)
        Me.Panel23.Controls.Add(Me.Button65)
        Me.Panel23.Controls.Add(Me.Label112)
        Me.Panel23.Location = New System.Drawing.Point(10, 379)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(748, 44)
        Me.Panel23.TabIndex = 42
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(87, 9)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(78, 27)
        Me.Button31.TabIndex = 115
        Me.Button31.Text = "删除"
        Me.ToolTip1.SetToolTip(Me.Button31, "此删除只去除列表中的数据，不对数据库或者原文本文件进行删除操作")
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label196.Location = New System.Drawing.Point(516, 24)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(227, 12)
        Me.Label196.TabIndex = 112
        Me.Label196.Text = "批量伪原创后将直接更新SQLServer数据库"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label183.Location = New System.Drawing.Point(516, 9)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(173, 12)
        Me.Label183.TabIndex = 111
        Me.Label183.Text = "双击文章列表可进行伪原创测试"
        '
        'ComboBox44
        '
        Me.ComboBox44.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox44.FormattingEnabled = True
        Me.ComboBox44.Location = New System.Drawing.Point(245, 13)
        Me.ComboBox44.Name = "ComboBox44"
        Me.ComboBox44.Size = New System.Drawing.Size(140, 20)
        Me.ComboBox44.TabIndex = 35
        '
        'Button64
        '
        Me.Button64.Location = New System.Drawing.Point(3, 9)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(78, 27)
        Me.Button64.TabIndex = 37
        Me.Button64.Text = "全选"
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Button65
        '
        Me.Button65.Location = New System.Drawing.Point(391, 9)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(119, 27)
        Me.Button65.TabIndex = 36
        Me.Button65.Text = "开始批量伪原创"
        Me.Button65.UseVisualStyleBackColor = True
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(171, 16)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(77, 12)
        Me.Label112.TabIndex = 34
        Me.Label112.Text = "伪原创规则："
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.ComboBox3)
        Me.GroupBox21.Controls.Add(Me.Label186)
        Me.GroupBox21.Controls.Add(Me.Label191)
        Me.GroupBox21.Controls.Add(Me.Label188)
        Me.GroupBox21.Controls.Add(Me.TextBox69)
        Me.GroupBox21.Controls.Add(Me.Label185)
        Me.GroupBox21.Controls.Add(Me.ComboBox52)
        Me.GroupBox21.Controls.Add(Me.Label129)
        Me.GroupBox21.Controls.Add(Me.TextBox51)
        Me.GroupBox21.Controls.Add(Me.Label119)
        Me.GroupBox21.Controls.Add(Me.TextBox50)
        Me.GroupBox21.Controls.Add(Me.Label118)
        Me.GroupBox21.Controls.Add(Me.TextBox48)
        Me.GroupBox21.Controls.Add(Me.Label117)
        Me.GroupBox21.Controls.Add(Me.TextBox49)
        Me.GroupBox21.Controls.Add(Me.Button66)
        Me.GroupBox21.Controls.Add(Me.Label113)
        Me.GroupBox21.Controls.Add(Me.ComboBox45)
        Me.GroupBox21.Controls.Add(Me.Label114)
        Me.GroupBox21.Controls.Add(Me.ComboBox46)
        Me.GroupBox21.Controls.Add(Me.Label115)
        Me.GroupBox21.Controls.Add(Me.Button67)
        Me.GroupBox21.Controls.Add(Me.ComboBox47)
        Me.GroupBox21.Controls.Add(Me.Label116)
        Me.GroupBox21.Controls.Add(Me.Button68)
        Me.GroupBox21.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(723, 133)
        Me.GroupBox21.TabIndex = 41
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "SQLServer数据库设置"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"倒序", "顺序"})
        Me.ComboBox3.Location = New System.Drawing.Point(656, 47)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(46, 20)
        Me.ComboBox3.TabIndex = 10
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(604, 80)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(41, 12)
        Me.Label186.TabIndex = 44
        Me.Label186.Text = "条数据"
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label191.ForeColor = System.Drawing.Color.Blue
        Me.Label191.Location = New System.Drawing.Point(645, 81)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(77, 11)
        Me.Label191.TabIndex = 46
        Me.Label191.Text = "0表示全部数据"
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label188.ForeColor = System.Drawing.Color.Blue
        Me.Label188.Location = New System.Drawing.Point(569, 33)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(105, 11)
        Me.Label188.TabIndex = 45
        Me.Label188.Text = "什么是文章ID字段？"
        '
        'TextBox69
        '
        Me.TextBox69.Location = New System.Drawing.Point(555, 75)
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.Size = New System.Drawing.Size(43, 21)
        Me.TextBox69.TabIndex = 11
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(508, 80)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(41, 12)
        Me.Label185.TabIndex = 42
        Me.Label185.Text = "获取前"
        '
        'ComboBox52
        '
        Me.ComboBox52.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox52.FormattingEnabled = True
        Me.ComboBox52.Location = New System.Drawing.Point(561, 47)
        Me.ComboBox52.Name = "ComboBox52"
        Me.ComboBox52.Size = New System.Drawing.Size(89, 20)
        Me.ComboBox52.TabIndex = 9
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(508, 50)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(53, 12)
        Me.Label129.TabIndex = 40
        Me.Label129.Text = "ID字段："
        '
        'TextBox51
        '
        Me.TextBox51.Location = New System.Drawing.Point(103, 98)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.Size = New System.Drawing.Size(87, 21)
        Me.TextBox51.TabIndex = 3
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(7, 103)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(77, 12)
        Me.Label119.TabIndex = 39
        Me.Label119.Text = "数据库名称："
        '
        'TextBox50
        '
        Me.TextBox50.Location = New System.Drawing.Point(103, 71)
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.Size = New System.Drawing.Size(87, 21)
        Me.TextBox50.TabIndex = 2
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(7, 76)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(101, 12)
        Me.Label118.TabIndex = 37
        Me.Label118.Text = "数据库用户密码："
        '
        'TextBox48
        '
        Me.TextBox48.Location = New System.Drawing.Point(103, 44)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.Size = New System.Drawing.Size(87, 21)
        Me.TextBox48.TabIndex = 1
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(6, 47)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(89, 12)
        Me.Label117.TabIndex = 35
        Me.Label117.Text = "数据库用户名："
        '
        'TextBox49
        '
        Me.TextBox49.Location = New System.Drawing.Point(113, 17)
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.Size = New System.Drawing.Size(178, 21)
        Me.TextBox49.TabIndex = 0
        '
        'Button66
        '
        Me.Button66.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button66.Location = New System.Drawing.Point(454, 98)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(144, 29)
        Me.Button66.TabIndex = 12
        Me.Button66.Text = "获取数据库数据"
        Me.Button66.UseVisualStyleBackColor = True
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(5, 22)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(113, 12)
        Me.Label113.TabIndex = 33
        Me.Label113.Text = "数据库服务器地址："
        '
        'ComboBox45
        '
        Me.ComboBox45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox45.FormattingEnabled = True
        Me.ComboBox45.Location = New System.Drawing.Point(383, 75)
        Me.ComboBox45.Name = "ComboBox45"
        Me.ComboBox45.Size = New System.Drawing.Size(112, 20)
        Me.ComboBox45.TabIndex = 8
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(298, 78)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(89, 12)
        Me.Label114.TabIndex = 27
        Me.Label114.Text = "文章内容字段："
        '
        'ComboBox46
        '
        Me.ComboBox46.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox46.FormattingEnabled = True
        Me.ComboBox46.Location = New System.Drawing.Point(383, 47)
        Me.ComboBox46.Name = "ComboBox46"
        Me.ComboBox46.Size = New System.Drawing.Size(112, 20)
        Me.ComboBox46.TabIndex = 7
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(298, 50)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(89, 12)
        Me.Label115.TabIndex = 25
        Me.Label115.Text = "文章标题字段："
        '
        'Button67
        '
        Me.Button67.Location = New System.Drawing.Point(501, 18)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(62, 21)
        Me.Button67.TabIndex = 6
        Me.Button67.Text = "获取字段"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'ComboBox47
        '
        Me.ComboBox47.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox47.FormattingEnabled = True
        Me.ComboBox47.Location = New System.Drawing.Point(346, 17)
        Me.ComboBox47.Name = "ComboBox47"
        Me.ComboBox47.Size = New System.Drawing.Size(149, 20)
        Me.ComboBox47.TabIndex = 5
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(298, 20)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(53, 12)
        Me.Label116.TabIndex = 22
        Me.Label116.Text = "数据表："
        '
        'Button68
        '
        Me.Button68.Location = New System.Drawing.Point(196, 52)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(95, 57)
        Me.Button68.TabIndex = 4
        Me.Button68.Text = " 打开数据库   获取数据表"
        Me.Button68.UseVisualStyleBackColor = True
        '
        'ListView10
        '
        Me.ListView10.CheckBoxes = True
        Me.ListView10.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader40, Me.ColumnHeader41})
        Me.ListView10.FullRowSelect = True
        Me.ListView10.LabelEdit = True
        Me.ListView10.Location = New System.Drawing.Point(6, 151)
        Me.ListView10.Name = "ListView10"
        Me.ListView10.Size = New System.Drawing.Size(801, 217)
        Me.ListView10.TabIndex = 40
        Me.ListView10.UseCompatibleStateImageBehavior = False
        Me.ListView10.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "文章标题"
        Me.ColumnHeader40.Width = 207
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "文章内容"
        Me.ColumnHeader41.Width = 282
        '
        'TabPage26
        '
        Me.TabPage26.BackColor = System.Drawing.Color.White
        Me.TabPage26.Controls.Add(Me.Panel24)
        Me.TabPage26.Controls.Add(Me.GroupBox22)
        Me.TabPage26.Controls.Add(Me.ListView11)
        Me.TabPage26.Location = New System.Drawing.Point(4, 22)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage26.Size = New System.Drawing.Size(885, 509)
        Me.TabPage26.TabIndex = 4
        Me.TabPage26.Text = "TabPage26"
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.White
        Me.Panel24.Controls.Add(Me.Button32)
        Me.Panel24.Controls.Add(Me.Label198)
        Me.Panel24.Controls.Add(Me.Label184)
        Me.Panel24.Controls.Add(Me.ComboBox48)
        Me.Panel24.Controls.Add(Me.Button69)
        Me.Panel24.Controls.Add(Me.Button70)
        Me.Panel24.Controls.Add(Me.Label120)
        Me.Panel24.Location = New System.Drawing.Point(10, 379)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(728, 44)
        Me.Panel24.TabIndex = 45
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(86, 9)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(78, 27)
        Me.Button32.TabIndex = 116
        Me.Button32.Text = "删除"
        Me.ToolTip1.SetToolTip(Me.Button32, "此删除只去除列表中的数据，不对数据库或者原文本文件进行删除操作")
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label198.Location = New System.Drawing.Point(515, 24)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(203, 12)
        Me.Label198.TabIndex = 113
        Me.Label198.Text = "批量伪原创后将直接更新MySql数据库"
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label184.Location = New System.Drawing.Point(515, 9)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(173, 12)
        Me.Label184.TabIndex = 111
        Me.Label184.Text = "双击文章列表可进行伪原创测试"
        '
        'ComboBox48
        '
        Me.ComboBox48.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox48.FormattingEnabled = True
        Me.ComboBox48.Location = New System.Drawing.Point(244, 13)
    End Sub
End Class
