Partial Class MainForm
    Inherits System.Windows.Forms.Form
    
    '''<summary>
    '''InitializeComponent 方法需要的设计器支持 - 不要使用代码编辑器修改
    '''此方法的内容。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>  _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("本地库批量", 0, 1)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("本地文本文件批量", 0, 1)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Access数据库批量", 0, 1)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SQLServer批量")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MySql批量")
        Me.ComboBox48.Name = "ComboBox48"
        Me.ComboBox48.Size = New System.Drawing.Size(140, 20)
        Me.ComboBox48.TabIndex = 35
        Me.Button69.Location = New System.Drawing.Point(3, 9)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(78, 27)
        Me.Button69.TabIndex = 37
        Me.Button69.Text = "全选"
        Me.Button69.UseVisualStyleBackColor = True
        Me.Button70.Location = New System.Drawing.Point(390, 9)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(119, 27)
        Me.Button70.TabIndex = 36
        Me.Button70.Text = "开始批量伪原创"
        Me.Button70.UseVisualStyleBackColor = True
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(170, 16)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(77, 12)
        Me.Label120.TabIndex = 34
        Me.Label120.Text = "伪原创规则："
        Me.GroupBox22.Controls.Add(Me.Label221)
        Me.GroupBox22.Controls.Add(Me.ComboBox20)
        Me.GroupBox22.Controls.Add(Me.Label195)
        Me.GroupBox22.Controls.Add(Me.Label192)
        Me.GroupBox22.Controls.Add(Me.Label193)
        Me.GroupBox22.Controls.Add(Me.TextBox73)
        Me.GroupBox22.Controls.Add(Me.Label194)
        Me.GroupBox22.Controls.Add(Me.ComboBox53)
        Me.GroupBox22.Controls.Add(Me.Label130)
        Me.GroupBox22.Controls.Add(Me.TextBox56)
        Me.GroupBox22.Controls.Add(Me.Label128)
        Me.GroupBox22.Controls.Add(Me.TextBox52)
        Me.GroupBox22.Controls.Add(Me.Label121)
        Me.GroupBox22.Controls.Add(Me.TextBox53)
        Me.GroupBox22.Controls.Add(Me.Label122)
        Me.GroupBox22.Controls.Add(Me.TextBox54)
        Me.GroupBox22.Controls.Add(Me.Label123)
        Me.GroupBox22.Controls.Add(Me.TextBox55)
        Me.GroupBox22.Controls.Add(Me.Button71)
        Me.GroupBox22.Controls.Add(Me.Label124)
        Me.GroupBox22.Controls.Add(Me.ComboBox49)
        Me.GroupBox22.Controls.Add(Me.Label125)
        Me.GroupBox22.Controls.Add(Me.ComboBox50)
        Me.GroupBox22.Controls.Add(Me.Label126)
        Me.GroupBox22.Controls.Add(Me.Button72)
        Me.GroupBox22.Controls.Add(Me.ComboBox51)
        Me.GroupBox22.Controls.Add(Me.Label127)
        Me.GroupBox22.Controls.Add(Me.Button73)
        Me.GroupBox22.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(723, 133)
        Me.GroupBox22.TabIndex = 44
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "MySQL数据库设置"
        Me.Label221.AutoSize = True
        Me.Label221.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label221.ForeColor = System.Drawing.Color.Blue
        Me.Label221.Location = New System.Drawing.Point(288, 112)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(200, 11)
        Me.Label221.TabIndex = 132
        Me.Label221.Text = "远程MySQL数据库无法连接，请点击这里"
        Me.ComboBox20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox20.FormattingEnabled = True
        Me.ComboBox20.Items.AddRange(New Object() {"倒序", "顺序"})
        Me.ComboBox20.Location = New System.Drawing.Point(661, 47)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New System.Drawing.Size(46, 20)
        Me.ComboBox20.TabIndex = 11
        Me.Label195.AutoSize = True
        Me.Label195.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label195.ForeColor = System.Drawing.Color.Blue
        Me.Label195.Location = New System.Drawing.Point(570, 33)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(105, 11)
        Me.Label195.TabIndex = 68
        Me.Label195.Text = "什么是文章ID字段？"
        Me.Label192.AutoSize = True
        Me.Label192.Location = New System.Drawing.Point(599, 79)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(41, 12)
        Me.Label192.TabIndex = 66
        Me.Label192.Text = "条数据"
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label193.ForeColor = System.Drawing.Color.Blue
        Me.Label193.Location = New System.Drawing.Point(640, 80)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(77, 11)
        Me.Label193.TabIndex = 67
        Me.Label193.Text = "0表示全部数据"
        Me.TextBox73.Location = New System.Drawing.Point(550, 74)
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.Size = New System.Drawing.Size(43, 21)
        Me.TextBox73.TabIndex = 12
        Me.Label194.AutoSize = True
        Me.Label194.Location = New System.Drawing.Point(503, 79)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(41, 12)
        Me.Label194.TabIndex = 64
        Me.Label194.Text = "获取前"
        Me.ComboBox53.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox53.FormattingEnabled = True
        Me.ComboBox53.Location = New System.Drawing.Point(566, 47)
        Me.ComboBox53.Name = "ComboBox53"
        Me.ComboBox53.Size = New System.Drawing.Size(89, 20)
        Me.ComboBox53.TabIndex = 10
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(502, 50)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(65, 12)
        Me.Label130.TabIndex = 62
        Me.Label130.Text = "排序字段："
        Me.TextBox56.Location = New System.Drawing.Point(262, 16)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.Size = New System.Drawing.Size(41, 21)
        Me.TextBox56.TabIndex = 1
        Me.TextBox56.Text = "3306"
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(226, 20)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(41, 12)
        Me.Label128.TabIndex = 60
        Me.Label128.Text = "端口："
        Me.TextBox52.Location = New System.Drawing.Point(103, 98)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(87, 21)
        Me.TextBox52.TabIndex = 4
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(7, 103)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(77, 12)
        Me.Label121.TabIndex = 39
        Me.Label121.Text = "数据库名称："
        Me.TextBox53.Location = New System.Drawing.Point(103, 71)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(87, 21)
        Me.TextBox53.TabIndex = 3
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(7, 76)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(101, 12)
        Me.Label122.TabIndex = 37
        Me.Label122.Text = "数据库用户密码："
        Me.TextBox54.Location = New System.Drawing.Point(103, 44)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(87, 21)
        Me.TextBox54.TabIndex = 2
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(6, 47)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(89, 12)
        Me.Label123.TabIndex = 35
        Me.Label123.Text = "数据库用户名："
        Me.TextBox55.Location = New System.Drawing.Point(112, 17)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(112, 21)
        Me.TextBox55.TabIndex = 0
        Me.Button71.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button71.Location = New System.Drawing.Point(494, 98)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(144, 29)
        Me.Button71.TabIndex = 13
        Me.Button71.Text = "获取数据库数据"
        Me.Button71.UseVisualStyleBackColor = True
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(5, 22)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(113, 12)
        Me.Label124.TabIndex = 33
        Me.Label124.Text = "数据库服务器地址："
        Me.ComboBox49.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox49.FormattingEnabled = True
        Me.ComboBox49.Location = New System.Drawing.Point(397, 76)
        Me.ComboBox49.Name = "ComboBox49"
        Me.ComboBox49.Size = New System.Drawing.Size(99, 20)
        Me.ComboBox49.TabIndex = 9
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(309, 80)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(89, 12)
        Me.Label125.TabIndex = 27
        Me.Label125.Text = "文章内容字段："
        Me.ComboBox50.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox50.FormattingEnabled = True
        Me.ComboBox50.Location = New System.Drawing.Point(397, 47)
        Me.ComboBox50.Name = "ComboBox50"
        Me.ComboBox50.Size = New System.Drawing.Size(99, 20)
        Me.ComboBox50.TabIndex = 8
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(309, 50)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(89, 12)
        Me.Label126.TabIndex = 25
        Me.Label126.Text = "文章标题字段："
        Me.Button72.Location = New System.Drawing.Point(502, 17)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(62, 21)
        Me.Button72.TabIndex = 7
        Me.Button72.Text = "获取字段"
        Me.Button72.UseVisualStyleBackColor = True
        Me.ComboBox51.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox51.FormattingEnabled = True
        Me.ComboBox51.Location = New System.Drawing.Point(357, 17)
        Me.ComboBox51.Name = "ComboBox51"
        Me.ComboBox51.Size = New System.Drawing.Size(139, 20)
        Me.ComboBox51.TabIndex = 6
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(309, 20)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(53, 12)
        Me.Label127.TabIndex = 22
        Me.Label127.Text = "数据表："
        Me.Button73.Location = New System.Drawing.Point(208, 52)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(95, 57)
        Me.Button73.TabIndex = 5
        Me.Button73.Text = " 打开数据库   获取数据表"
        Me.Button73.UseVisualStyleBackColor = True
        Me.ListView11.CheckBoxes = True
        Me.ListView11.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader42, Me.ColumnHeader43})
        Me.ListView11.FullRowSelect = True
        Me.ListView11.LabelEdit = True
        Me.ListView11.Location = New System.Drawing.Point(6, 151)
        Me.ListView11.Name = "ListView11"
        Me.ListView11.Size = New System.Drawing.Size(801, 217)
        Me.ListView11.TabIndex = 43
        Me.ListView11.UseCompatibleStateImageBehavior = False
        Me.ListView11.View = System.Windows.Forms.View.Details
        Me.ColumnHeader42.Text = "文章标题"
        Me.ColumnHeader42.Width = 207
        Me.ColumnHeader43.Text = "文章内容"
        Me.ColumnHeader43.Width = 282
        Me.Splitter4.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Splitter4.Location = New System.Drawing.Point(203, 3)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(6, 535)
        Me.Splitter4.TabIndex = 6
        Me.Splitter4.TabStop = False
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.TextBox4)
        Me.Panel9.Controls.Add(Me.Label16)
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Controls.Add(Me.PictureBox4)
        Me.Panel9.Controls.Add(Me.Label17)
        Me.Panel9.Controls.Add(Me.Panel11)
        Me.Panel9.Controls.Add(Me.PictureBox5)
        Me.Panel9.Controls.Add(Me.TreeView3)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(200, 535)
        Me.Panel9.TabIndex = 5
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(7, 215)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(182, 230)
        Me.TextBox4.TabIndex = 11
        Me.TextBox4.Text = "针对采集到本地的数据（本地库）进行批量伪原创：根据条件，获取数据，选择需要批量伪原创的数据，选择伪" & _
            "原创规则，点击开始批量伪原创。"
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(32, 183)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 12)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "本地库批量-功能介绍"
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel10.Location = New System.Drawing.Point(2, 202)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(188, 6)
        Me.Panel10.TabIndex = 9
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(7, 182)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox4.TabIndex = 8
        Me.PictureBox4.TabStop = False
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(30, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 12)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "批量伪原创"
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel11.Location = New System.Drawing.Point(0, 52)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(188, 6)
        Me.Panel11.TabIndex = 2
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(5, 32)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox5.TabIndex = 1
        Me.PictureBox5.TabStop = False
        Me.TreeView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView3.HideSelection = False
        Me.TreeView3.ImageIndex = 0
        Me.TreeView3.ImageList = Me.ImageList1
        Me.TreeView3.Location = New System.Drawing.Point(-7, 61)
        Me.TreeView3.Name = "TreeView3"
        TreeNode1.ImageIndex = 0
        TreeNode1.Name = "node0"
        TreeNode1.SelectedImageIndex = 1
        TreeNode1.Text = "本地库批量"
        TreeNode2.ImageIndex = 0
        TreeNode2.Name = "node1"
        TreeNode2.SelectedImageIndex = 1
        TreeNode2.Text = "本地文本文件批量"
        TreeNode3.ImageIndex = 0
        TreeNode3.Name = "node2"
        TreeNode3.SelectedImageIndex = 1
        TreeNode3.Text = "Access数据库批量"
        TreeNode4.Name = "节点0"
        TreeNode4.Text = "SQLServer批量"
        TreeNode5.Name = "节点1"
        TreeNode5.Text = "MySql批量"
        Me.TreeView3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5})
        Me.TreeView3.SelectedImageIndex = 0
        Me.TreeView3.Size = New System.Drawing.Size(198, 105)
        Me.TreeView3.TabIndex = 0
        Me.TabPage5.Controls.Add(Me.TabControl5)
        Me.TabPage5.Controls.Add(Me.Splitter5)
        Me.TabPage5.Controls.Add(Me.Panel12)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1105, 541)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "数据库发布"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabControl5.Controls.Add(Me.TabPage14)
        Me.TabControl5.Controls.Add(Me.TabPage15)
        Me.TabControl5.Controls.Add(Me.TabPage16)
        Me.TabControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl5.Location = New System.Drawing.Point(209, 3)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(893, 535)
        Me.TabControl5.TabIndex = 7
        Me.TabPage14.BackColor = System.Drawing.Color.White
        Me.TabPage14.Controls.Add(Me.GroupBox8)
        Me.TabPage14.Controls.Add(Me.GroupBox7)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(885, 509)
        Me.TabPage14.TabIndex = 0
        Me.TabPage14.Text = "TabPage14"
        Me.GroupBox8.Controls.Add(Me.CheckBox9)
        Me.GroupBox8.Controls.Add(Me.Button50)
        Me.GroupBox8.Controls.Add(Me.Button49)
        Me.GroupBox8.Controls.Add(Me.Button48)
        Me.GroupBox8.Controls.Add(Me.ListView7)
        Me.GroupBox8.Controls.Add(Me.ComboBox23)
        Me.GroupBox8.Controls.Add(Me.Label33)
        Me.GroupBox8.Controls.Add(Me.Button47)
        Me.GroupBox8.Controls.Add(Me.ComboBox24)
        Me.GroupBox8.Controls.Add(Me.Label80)
        Me.GroupBox8.Location = New System.Drawing.Point(341, 12)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(509, 373)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "本地库数据设置"
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.Location = New System.Drawing.Point(278, 333)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(216, 16)
        Me.CheckBox9.TabIndex = 54
        Me.CheckBox9.Text = "不发布与目标数据库标题重复的数据"
        Me.CheckBox9.UseVisualStyleBackColor = True
        Me.Button50.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button50.Location = New System.Drawing.Point(179, 322)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(93, 27)
        Me.Button50.TabIndex = 53
        Me.Button50.Text = "开始发布"
        Me.Button50.UseVisualStyleBackColor = True
        Me.Button49.Location = New System.Drawing.Point(95, 322)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(78, 27)
        Me.Button49.TabIndex = 52
        Me.Button49.Text = "删除"
        Me.ToolTip1.SetToolTip(Me.Button49, "此处删除仅去除列表中数据，并不删除本地库中的数据。")
        Me.Button49.UseVisualStyleBackColor = True
        Me.Button48.Location = New System.Drawing.Point(11, 322)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(78, 27)
        Me.Button48.TabIndex = 51
        Me.Button48.Text = "全选"
        Me.Button48.UseVisualStyleBackColor = True
        Me.ListView7.CheckBoxes = True
        Me.ListView7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader22, Me.ColumnHeader27, Me.ColumnHeader24, Me.ColumnHeader23, Me.ColumnHeader26, Me.ColumnHeader25})
        Me.ListView7.FullRowSelect = True
        Me.ListView7.Location = New System.Drawing.Point(11, 46)
        Me.ListView7.Name = "ListView7"
        Me.ListView7.Size = New System.Drawing.Size(466, 270)
        Me.ListView7.TabIndex = 50
        Me.ListView7.UseCompatibleStateImageBehavior = False
        Me.ListView7.View = System.Windows.Forms.View.Details
        Me.ColumnHeader22.Text = "文章标题"
        Me.ColumnHeader22.Width = 152
        Me.ColumnHeader27.Text = "文章分类"
        Me.ColumnHeader27.Width = 69
        Me.ColumnHeader24.Text = "采集入库时间"
        Me.ColumnHeader24.Width = 89
        Me.ColumnHeader23.Text = "文章发布时间"
        Me.ColumnHeader23.Width = 91
        Me.ColumnHeader26.Text = "文章作者"
        Me.ColumnHeader26.Width = 93
        Me.ColumnHeader25.Text = "文章来源"
        Me.ColumnHeader25.Width = 83
        Me.ComboBox23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox23.FormattingEnabled = True
        Me.ComboBox23.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox23.Location = New System.Drawing.Point(258, 17)
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.Size = New System.Drawing.Size(80, 20)
        Me.ComboBox23.TabIndex = 49
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(199, 21)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 12)
        Me.Label33.TabIndex = 48
        Me.Label33.Text = "入库时间："
        Me.Button47.Location = New System.Drawing.Point(344, 17)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(77, 23)
        Me.Button47.TabIndex = 47
        Me.Button47.Text = "获取数据"
        Me.Button47.UseVisualStyleBackColor = True
        Me.ComboBox24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox24.FormattingEnabled = True
        Me.ComboBox24.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox24.Location = New System.Drawing.Point(78, 17)
        Me.ComboBox24.Name = "ComboBox24"
        Me.ComboBox24.Size = New System.Drawing.Size(117, 20)
        Me.ComboBox24.TabIndex = 46
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(17, 20)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(65, 12)
        Me.Label80.TabIndex = 45
        Me.Label80.Text = "文章分类："
        Me.GroupBox7.Controls.Add(Me.ComboBox14)
        Me.GroupBox7.Controls.Add(Me.Label205)
        Me.GroupBox7.Controls.Add(Me.Label203)
        Me.GroupBox7.Controls.Add(Me.TextBox74)
        Me.GroupBox7.Controls.Add(Me.Label204)
        Me.GroupBox7.Controls.Add(Me.Label202)
        Me.GroupBox7.Controls.Add(Me.ComboBox72)
        Me.GroupBox7.Controls.Add(Me.Label201)
        Me.GroupBox7.Controls.Add(Me.Label200)
        Me.GroupBox7.Controls.Add(Me.Label199)
        Me.GroupBox7.Controls.Add(Me.Label95)
        Me.GroupBox7.Controls.Add(Me.ComboBox33)
        Me.GroupBox7.Controls.Add(Me.Label93)
        Me.GroupBox7.Controls.Add(Me.Button46)
        Me.GroupBox7.Controls.Add(Me.Label27)
        Me.GroupBox7.Controls.Add(Me.TextBox7)
        Me.GroupBox7.Controls.Add(Me.CheckBox8)
        Me.GroupBox7.Controls.Add(Me.Button12)
        Me.GroupBox7.Controls.Add(Me.ComboBox11)
        Me.GroupBox7.Controls.Add(Me.Label79)
        Me.GroupBox7.Controls.Add(Me.Button45)
        Me.GroupBox7.Controls.Add(Me.TextBox38)
        Me.GroupBox7.Controls.Add(Me.ComboBox16)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Controls.Add(Me.ComboBox15)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.ComboBox12)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.ComboBox13)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(329, 386)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Access目标数据库设置"
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(102, 146)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(153, 20)
        Me.ComboBox14.TabIndex = 32
        Me.Label205.AutoSize = True
        Me.Label205.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label205.ForeColor = System.Drawing.Color.Blue
        Me.Label205.Location = New System.Drawing.Point(246, 326)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(77, 11)
        Me.Label205.TabIndex = 120
        Me.Label205.Text = "0表示全部数据"
        Me.Label203.AutoSize = True
        Me.Label203.Location = New System.Drawing.Point(258, 310)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(41, 12)
        Me.Label203.TabIndex = 119
        Me.Label203.Text = "条数据"
        Me.TextBox74.Location = New System.Drawing.Point(203, 305)
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.Size = New System.Drawing.Size(49, 21)
        Me.TextBox74.TabIndex = 118
        Me.TextBox74.Text = "100"
        Me.Label204.AutoSize = True
        Me.Label204.Location = New System.Drawing.Point(156, 310)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(41, 12)
        Me.Label204.TabIndex = 117
        Me.Label204.Text = "获取前"
        Me.Label202.AutoSize = True
        Me.Label202.Location = New System.Drawing.Point(31, 308)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(65, 12)
        Me.Label202.TabIndex = 116
        Me.Label202.Text = "排序方式："
        Me.ComboBox72.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox72.FormattingEnabled = True
        Me.ComboBox72.Items.AddRange(New Object() {"倒序", "顺序"})
        Me.ComboBox72.Location = New System.Drawing.Point(102, 305)
        Me.ComboBox72.Name = "ComboBox72"
        Me.ComboBox72.Size = New System.Drawing.Size(46, 20)
        Me.ComboBox72.TabIndex = 115
        Me.Label201.AutoSize = True
        Me.Label201.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label201.Location = New System.Drawing.Point(258, 271)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(65, 36)
        Me.Label201.TabIndex = 114
        Me.Label201.Text = "选填（查看" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "目标数据库" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "时需填）"
        Me.Label200.AutoSize = True
        Me.Label200.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label200.Location = New System.Drawing.Point(260, 175)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(29, 12)
        Me.Label200.TabIndex = 113
        Me.Label200.Text = "必填"
        Me.Label199.AutoSize = True
        Me.Label199.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label199.Location = New System.Drawing.Point(260, 149)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(29, 12)
        Me.Label199.TabIndex = 112
        Me.Label199.Text = "必填"
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(7, 120)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(185, 12)
        Me.Label95.TabIndex = 56
        Me.Label95.Text = "以下开始设置数据表对应的字段："
        Me.ComboBox33.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox33.FormattingEnabled = True
        Me.ComboBox33.Location = New System.Drawing.Point(102, 276)
        Me.ComboBox33.Name = "ComboBox33"
        Me.ComboBox33.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox33.TabIndex = 51
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(31, 279)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(53, 12)
        Me.Label93.TabIndex = 50
        Me.Label93.Text = "ID字段："
        Me.Button46.Location = New System.Drawing.Point(102, 338)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(152, 35)
        Me.Button46.TabIndex = 49
        Me.Button46.Text = "查看目标数据库数据"
        Me.Button46.UseVisualStyleBackColor = True
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 26)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 12)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "数据库文件路径："
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(114, 48)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(112, 21)
        Me.TextBox7.TabIndex = 47
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(9, 52)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox8.TabIndex = 46
        Me.CheckBox8.Text = "数据库包含密码"
        Me.CheckBox8.UseVisualStyleBackColor = True
        Me.Button12.Location = New System.Drawing.Point(232, 75)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(91, 21)
        Me.Button12.TabIndex = 45
        Me.Button12.Text = "获取字段"
        Me.Button12.UseVisualStyleBackColor = True
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(66, 75)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(160, 20)
        Me.ComboBox11.TabIndex = 44
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(7, 78)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(53, 12)
        Me.Label79.TabIndex = 43
        Me.Label79.Text = "数据表："
        Me.Button45.Location = New System.Drawing.Point(232, 23)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(91, 40)
        Me.Button45.TabIndex = 42
        Me.Button45.Text = " 打开数据库   获取数据表"
        Me.Button45.UseVisualStyleBackColor = True
        Me.TextBox38.Location = New System.Drawing.Point(114, 21)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(112, 21)
        Me.TextBox38.TabIndex = 41
        Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Location = New System.Drawing.Point(102, 250)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox16.TabIndex = 40
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(7, 253)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(89, 12)
        Me.Label32.TabIndex = 39
        Me.Label32.Text = "文章时间字段："
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox15.Location = New System.Drawing.Point(102, 224)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox15.TabIndex = 38
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(7, 227)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(89, 12)
        Me.Label31.TabIndex = 37
        Me.Label31.Text = "文章作者字段："
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(102, 198)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox12.TabIndex = 36
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 201)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(89, 12)
        Me.Label28.TabIndex = 35
        Me.Label28.Text = "文章来源字段："
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(102, 172)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(152, 20)
        Me.ComboBox13.TabIndex = 34
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(7, 175)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(89, 12)
        Me.Label29.TabIndex = 33
        Me.Label29.Text = "文章内容字段："
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(7, 149)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(89, 12)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "文章标题字段："
        Me.TabPage15.BackColor = System.Drawing.Color.White
        Me.TabPage15.Controls.Add(Me.GroupBox17)
        Me.TabPage15.Controls.Add(Me.GroupBox18)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(885, 509)
        Me.TabPage15.TabIndex = 1
        Me.TabPage15.Text = "TabPage15"
        Me.GroupBox17.Controls.Add(Me.CheckBox10)
        Me.GroupBox17.Controls.Add(Me.Button51)
        Me.GroupBox17.Controls.Add(Me.Button52)
        Me.GroupBox17.Controls.Add(Me.Button53)
        Me.GroupBox17.Controls.Add(Me.ListView8)
        Me.GroupBox17.Controls.Add(Me.ComboBox25)
        Me.GroupBox17.Controls.Add(Me.Label81)
        Me.GroupBox17.Controls.Add(Me.Button54)
        Me.GroupBox17.Controls.Add(Me.ComboBox26)
        Me.GroupBox17.Controls.Add(Me.Label82)
        Me.GroupBox17.Location = New System.Drawing.Point(341, 12)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(509, 373)
        Me.GroupBox17.TabIndex = 3
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "本地库数据设置"
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.Location = New System.Drawing.Point(278, 333)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(216, 16)
        Me.CheckBox10.TabIndex = 54
        Me.CheckBox10.Text = "不发布与目标数据库标题重复的数据"
        Me.CheckBox10.UseVisualStyleBackColor = True
        Me.Button51.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button51.Location = New System.Drawing.Point(179, 322)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(93, 27)
        Me.Button51.TabIndex = 53
        Me.Button51.Text = "开始发布"
        Me.Button51.UseVisualStyleBackColor = True
        Me.Button52.Location = New System.Drawing.Point(95, 322)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(78, 27)
        Me.Button52.TabIndex = 52
        Me.Button52.Text = "删除"
        Me.ToolTip1.SetToolTip(Me.Button52, "此处删除仅去除列表中数据，并不删除本地库中的数据。")
        Me.Button52.UseVisualStyleBackColor = True
        Me.Button53.Location = New System.Drawing.Point(11, 322)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(78, 27)
        Me.Button53.TabIndex = 51
        Me.Button53.Text = "全选"
        Me.Button53.UseVisualStyleBackColor = True
        Me.ListView8.CheckBoxes = True
        Me.ListView8.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader28, Me.ColumnHeader33, Me.ColumnHeader30, Me.ColumnHeader29, Me.ColumnHeader32, Me.ColumnHeader31})
        Me.ListView8.FullRowSelect = True
        Me.ListView8.Location = New System.Drawing.Point(11, 46)
        Me.ListView8.Name = "ListView8"
        Me.ListView8.Size = New System.Drawing.Size(483, 270)
        Me.ListView8.TabIndex = 50
        Me.ListView8.UseCompatibleStateImageBehavior = False
        Me.ListView8.View = System.Windows.Forms.View.Details
        Me.ColumnHeader28.Text = "文章标题"
        Me.ColumnHeader28.Width = 152
        Me.ColumnHeader33.Text = "文章分类"
        Me.ColumnHeader33.Width = 69
        Me.ColumnHeader30.Text = "采集入库时间"
        Me.ColumnHeader30.Width = 89
        Me.ColumnHeader29.Text = "文章发布时间"
        Me.ColumnHeader29.Width = 91
        Me.ColumnHeader32.Text = "文章作者"
        Me.ColumnHeader32.Width = 93
        Me.ColumnHeader31.Text = "文章来源"
        Me.ColumnHeader31.Width = 83
        Me.ComboBox25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox25.FormattingEnabled = True
        Me.ComboBox25.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox25.Location = New System.Drawing.Point(258, 17)
        Me.ComboBox25.Name = "ComboBox25"
        Me.ComboBox25.Size = New System.Drawing.Size(80, 20)
        Me.ComboBox25.TabIndex = 49
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(199, 21)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(65, 12)
        Me.Label81.TabIndex = 48
        Me.Label81.Text = "入库时间："
        Me.Button54.Location = New System.Drawing.Point(344, 17)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(77, 23)
        Me.Button54.TabIndex = 47
        Me.Button54.Text = "获取数据"
        Me.Button54.UseVisualStyleBackColor = True
        Me.ComboBox26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox26.FormattingEnabled = True
        Me.ComboBox26.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        Me.ComboBox26.Location = New System.Drawing.Point(78, 17)
        Me.ComboBox26.Name = "ComboBox26"
        Me.ComboBox26.Size = New System.Drawing.Size(117, 20)
        Me.ComboBox26.TabIndex = 46
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(17, 20)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(65, 12)
        Me.Label82.TabIndex = 45
        Me.Label82.Text = "文章分类："
        Me.GroupBox18.Controls.Add(Me.Label217)
        Me.GroupBox18.Controls.Add(Me.Label216)
        Me.GroupBox18.Controls.Add(Me.Label206)
        Me.GroupBox18.Controls.Add(Me.Label207)
        Me.GroupBox18.Controls.Add(Me.TextBox75)
        Me.GroupBox18.Controls.Add(Me.Label208)
        Me.GroupBox18.Controls.Add(Me.Label209)
        Me.GroupBox18.Controls.Add(Me.ComboBox73)
        Me.GroupBox18.Controls.Add(Me.Label210)
        Me.GroupBox18.Controls.Add(Me.ComboBox34)
        Me.GroupBox18.Controls.Add(Me.Label96)
        Me.GroupBox18.Controls.Add(Me.Label94)
        Me.GroupBox18.Controls.Add(Me.Label92)
        Me.GroupBox18.Controls.Add(Me.TextBox42)
        Me.GroupBox18.Controls.Add(Me.Label91)
        Me.GroupBox18.Controls.Add(Me.TextBox41)
        Me.GroupBox18.Controls.Add(Me.Label90)
        Me.GroupBox18.Controls.Add(Me.TextBox40)
        Me.GroupBox18.Controls.Add(Me.Button55)
        Me.GroupBox18.Controls.Add(Me.Label83)
        Me.GroupBox18.Controls.Add(Me.TextBox39)
        Me.GroupBox18.Controls.Add(Me.Button56)
        Me.GroupBox18.Controls.Add(Me.ComboBox27)
        Me.GroupBox18.Controls.Add(Me.Label84)
        Me.GroupBox18.Controls.Add(Me.Button57)
        Me.GroupBox18.Controls.Add(Me.ComboBox28)
        Me.GroupBox18.Controls.Add(Me.Label85)
        Me.GroupBox18.Controls.Add(Me.ComboBox29)
        Me.GroupBox18.Controls.Add(Me.Label86)
        Me.GroupBox18.Controls.Add(Me.ComboBox30)
        Me.GroupBox18.Controls.Add(Me.Label87)
        Me.GroupBox18.Controls.Add(Me.ComboBox31)
        Me.GroupBox18.Controls.Add(Me.Label88)
        Me.GroupBox18.Controls.Add(Me.ComboBox32)
        Me.GroupBox18.Controls.Add(Me.Label89)
        Me.GroupBox18.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(329, 428)
        Me.GroupBox18.TabIndex = 2
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "SQLServer目标数据库设置"
        Me.Label217.AutoSize = True
        Me.Label217.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label217.Location = New System.Drawing.Point(262, 211)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(29, 12)
        Me.Label217.TabIndex = 129
        Me.Label217.Text = "必填"
        Me.Label216.AutoSize = True
        Me.Label216.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label216.Location = New System.Drawing.Point(262, 185)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(29, 12)
        Me.Label216.TabIndex = 128
        Me.Label216.Text = "必填"
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("宋体", 8.0!)
        Me.Label206.ForeColor = System.Drawing.Color.Blue
        Me.Label206.Location = New System.Drawing.Point(230, 363)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(77, 11)
        Me.Label206.TabIndex = 127
        Me.Label206.Text = "0表示全部数据"
        Me.Label207.AutoSize = True
        Me.Label207.Location = New System.Drawing.Point(262, 349)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(41, 12)
        Me.Label207.TabIndex = 126
        Me.Label207.Text = "条数据"
        Me.TextBox75.Location = New System.Drawing.Point(205, 344)
        Me.TextBox75.Name = "TextBox75"
        Me.TextBox75.Size = New System.Drawing.Size(49, 21)
        Me.TextBox75.TabIndex = 125
        Me.TextBox75.Text = "100"
        Me.Label208.AutoSize = True
        Me.Label208.Location = New System.Drawing.Point(158, 349)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(41, 12)
        Me.Label208.TabIndex = 124
        Me.Label208.Text = "获取前"
        Me.Label209.AutoSize = True
        Me.Label209.Location = New System.Drawing.Point(31, 344)
        Me.Label209.Name = "Label209"
    End Sub
    
End Class
