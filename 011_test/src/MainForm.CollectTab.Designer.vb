Partial Class MainForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("伪原创规则", 0, 1)
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("伪原创测试", 0, 1)
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("自定义非法关键词")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("自定义伪原创词库")
        Button85.Size = New System.Drawing.Size(64, 23)
        Button85.TabIndex = 36
        Button85.Text = "确定"
        Button85.UseVisualStyleBackColor = True
        ComboBox63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox63.FormattingEnabled = True
        ComboBox63.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        ComboBox63.Location = New System.Drawing.Point(82, 21)
        ComboBox63.Name = "ComboBox63"
        ComboBox63.Size = New System.Drawing.Size(144, 20)
        ComboBox63.TabIndex = 35
        Label153.AutoSize = True
        Label153.Location = New System.Drawing.Point(11, 24)
        Label153.Name = "Label153"
        Label153.Size = New System.Drawing.Size(65, 12)
        Label153.TabIndex = 34
        Label153.Text = "选择词库："
        ListView14.CheckBoxes = True
        ListView14.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader48, Me.ColumnHeader50, Me.ColumnHeader49})
        ListView14.FullRowSelect = True
        ListView14.Location = New System.Drawing.Point(10, 53)
        ListView14.Name = "ListView14"
        ListView14.Size = New System.Drawing.Size(358, 325)
        ListView14.TabIndex = 25
        ToolTip1.SetToolTip(Me.ListView14, "双击修改同义替换词")
        ListView14.UseCompatibleStateImageBehavior = False
        ListView14.View = System.Windows.Forms.View.Details
        ColumnHeader48.Text = "关键词1"
        ColumnHeader48.Width = 114
        ColumnHeader50.Text = "关键词2"
        ColumnHeader50.Width = 104
        ColumnHeader49.Text = "所属词库"
        ColumnHeader49.Width = 116
        TabPage29.BackColor = System.Drawing.Color.White
        TabPage29.Controls.Add(Me.oldbadkws)
        TabPage29.Controls.Add(Me.GroupBox30)
        TabPage29.Controls.Add(Me.txtbadkwsid)
        TabPage29.Controls.Add(Me.GroupBox29)
        TabPage29.Controls.Add(Me.GroupBox28)
        TabPage29.Location = New System.Drawing.Point(4, 22)
        TabPage29.Name = "TabPage29"
        TabPage29.Padding = New System.Windows.Forms.Padding(3)
        TabPage29.Size = New System.Drawing.Size(885, 509)
        TabPage29.TabIndex = 3
        TabPage29.Text = "TabPage29"
        oldbadkws.Location = New System.Drawing.Point(771, 127)
        oldbadkws.Name = "oldbadkws"
        oldbadkws.Size = New System.Drawing.Size(87, 21)
        oldbadkws.TabIndex = 116
        oldbadkws.Visible = False
        GroupBox30.Controls.Add(Me.Panel32)
        GroupBox30.Controls.Add(Me.RadioButton5)
        GroupBox30.Controls.Add(Me.RadioButton4)
        GroupBox30.Location = New System.Drawing.Point(390, 184)
        GroupBox30.Name = "GroupBox30"
        GroupBox30.Size = New System.Drawing.Size(334, 191)
        GroupBox30.TabIndex = 6
        GroupBox30.TabStop = False
        GroupBox30.Text = "替换设置"
        GroupBox30.Visible = False
        Panel32.Controls.Add(Me.Label172)
        Panel32.Controls.Add(Me.Label171)
        Panel32.Controls.Add(Me.Label170)
        Panel32.Controls.Add(Me.Label169)
        Panel32.Controls.Add(Me.TextBox71)
        Panel32.Controls.Add(Me.RadioButton8)
        Panel32.Controls.Add(Me.Label164)
        Panel32.Controls.Add(Me.TextBox70)
        Panel32.Controls.Add(Me.RadioButton7)
        Panel32.Controls.Add(Me.TextBox67)
        Panel32.Controls.Add(Me.RadioButton6)
        Panel32.Enabled = False
        Panel32.Location = New System.Drawing.Point(47, 58)
        Panel32.Name = "Panel32"
        Panel32.Size = New System.Drawing.Size(262, 127)
        Panel32.TabIndex = 40
        Label172.AutoSize = True
        Label172.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Label172.Location = New System.Drawing.Point(50, 110)
        Label172.Name = "Label172"
        Label172.Size = New System.Drawing.Size(155, 12)
        Label172.TabIndex = 130
        Label172.Text = "比如法轮功替换为 法 轮 功"
        Label171.AutoSize = True
        Label171.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Label171.Location = New System.Drawing.Point(50, 71)
        Label171.Name = "Label171"
        Label171.Size = New System.Drawing.Size(137, 12)
        Label171.TabIndex = 129
        Label171.Text = "比如法轮功替换为 法X功"
        Label170.AutoSize = True
        Label170.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Label170.Location = New System.Drawing.Point(50, 30)
        Label170.Name = "Label170"
        Label170.Size = New System.Drawing.Size(173, 12)
        Label170.TabIndex = 128
        Label170.Text = "比如所有关键词统一替换为 ***"
        Label169.AutoSize = True
        Label169.Location = New System.Drawing.Point(176, 93)
        Label169.Name = "Label169"
        Label169.Size = New System.Drawing.Size(29, 12)
        Label169.TabIndex = 127
        Label169.Text = "分开"
        TextBox71.Location = New System.Drawing.Point(120, 86)
        TextBox71.Name = "TextBox71"
        TextBox71.Size = New System.Drawing.Size(51, 21)
        TextBox71.TabIndex = 126
        RadioButton8.AutoSize = True
        RadioButton8.Location = New System.Drawing.Point(19, 91)
        RadioButton8.Name = "RadioButton8"
        RadioButton8.Size = New System.Drawing.Size(107, 16)
        RadioButton8.TabIndex = 125
        RadioButton8.Text = "每个字之间用："
        RadioButton8.UseVisualStyleBackColor = True
        Label164.AutoSize = True
        Label164.Location = New System.Drawing.Point(216, 49)
        Label164.Name = "Label164"
        Label164.Size = New System.Drawing.Size(29, 12)
        Label164.TabIndex = 124
        Label164.Text = "替换"
        TextBox70.Location = New System.Drawing.Point(159, 46)
        TextBox70.Name = "TextBox70"
        TextBox70.Size = New System.Drawing.Size(51, 21)
        TextBox70.TabIndex = 42
        RadioButton7.AutoSize = True
        RadioButton7.Location = New System.Drawing.Point(19, 47)
        RadioButton7.Name = "RadioButton7"
        RadioButton7.Size = New System.Drawing.Size(143, 16)
        RadioButton7.TabIndex = 41
        RadioButton7.Text = "保留首尾字，中间用："
        RadioButton7.UseVisualStyleBackColor = True
        TextBox67.Location = New System.Drawing.Point(111, 6)
        TextBox67.Name = "TextBox67"
        TextBox67.Size = New System.Drawing.Size(134, 21)
        TextBox67.TabIndex = 9
        RadioButton6.AutoSize = True
        RadioButton6.Checked = True
        RadioButton6.Location = New System.Drawing.Point(19, 8)
        RadioButton6.Name = "RadioButton6"
        RadioButton6.Size = New System.Drawing.Size(95, 16)
        RadioButton6.TabIndex = 40
        RadioButton6.TabStop = True
        RadioButton6.Text = "统一替换为："
        RadioButton6.UseVisualStyleBackColor = True
        RadioButton5.AutoSize = True
        RadioButton5.Location = New System.Drawing.Point(32, 42)
        RadioButton5.Name = "RadioButton5"
        RadioButton5.Size = New System.Drawing.Size(143, 16)
        RadioButton5.TabIndex = 39
        RadioButton5.Text = "用统一的替换格式替换"
        RadioButton5.UseVisualStyleBackColor = True
        RadioButton4.AutoSize = True
        RadioButton4.Checked = True
        RadioButton4.Location = New System.Drawing.Point(32, 20)
        RadioButton4.Name = "RadioButton4"
        RadioButton4.Size = New System.Drawing.Size(239, 16)
        RadioButton4.TabIndex = 38
        RadioButton4.TabStop = True
        RadioButton4.Text = "用每个非法关键词各自定义的替换词替换"
        RadioButton4.UseVisualStyleBackColor = True
        txtbadkwsid.Location = New System.Drawing.Point(771, 95)
        txtbadkwsid.Name = "txtbadkwsid"
        txtbadkwsid.Size = New System.Drawing.Size(87, 21)
        txtbadkwsid.TabIndex = 115
        txtbadkwsid.Visible = False
        GroupBox29.Controls.Add(Me.Label168)
        GroupBox29.Controls.Add(Me.Label167)
        GroupBox29.Controls.Add(Me.Label157)
        GroupBox29.Controls.Add(Me.Button91)
        GroupBox29.Controls.Add(Me.TextBox63)
        GroupBox29.Controls.Add(Me.Label162)
        GroupBox29.Controls.Add(Me.Label163)
        GroupBox29.Controls.Add(Me.TextBox64)
        GroupBox29.Location = New System.Drawing.Point(390, 12)
        GroupBox29.Name = "GroupBox29"
        GroupBox29.Size = New System.Drawing.Size(334, 154)
        GroupBox29.TabIndex = 5
        GroupBox29.TabStop = False
        GroupBox29.Text = "添加非法关键词替换"
        Label168.AutoSize = True
        Label168.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Label168.Location = New System.Drawing.Point(137, 86)
        Label168.Name = "Label168"
        Label168.Size = New System.Drawing.Size(47, 12)
        Label168.TabIndex = 112
        Label168.Text = "如：###"
        Label167.AutoSize = True
        Label167.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Label167.Location = New System.Drawing.Point(137, 43)
        Label167.Name = "Label167"
        Label167.Size = New System.Drawing.Size(65, 12)
        Label167.TabIndex = 111
        Label167.Text = "如：法轮功"
        Label157.AutoSize = True
        Label157.ForeColor = System.Drawing.Color.Blue
        Label157.Location = New System.Drawing.Point(209, 118)
        Label157.Name = "Label157"
        Label157.Size = New System.Drawing.Size(53, 12)
        Label157.TabIndex = 37
        Label157.Text = "返回添加"
        Label157.Visible = False
        Button91.Location = New System.Drawing.Point(104, 110)
        Button91.Name = "Button91"
        Button91.Size = New System.Drawing.Size(99, 28)
        Button91.TabIndex = 20
        Button91.Text = "确定添加"
        Button91.UseVisualStyleBackColor = True
        TextBox63.Location = New System.Drawing.Point(104, 63)
        TextBox63.Name = "TextBox63"
        TextBox63.Size = New System.Drawing.Size(172, 21)
        TextBox63.TabIndex = 7
        Label162.AutoSize = True
        Label162.Location = New System.Drawing.Point(45, 66)
        Label162.Name = "Label162"
        Label162.Size = New System.Drawing.Size(53, 12)
        Label162.TabIndex = 6
        Label162.Text = "替换词："
        Label163.AutoSize = True
        Label163.Location = New System.Drawing.Point(21, 23)
        Label163.Name = "Label163"
        Label163.Size = New System.Drawing.Size(77, 12)
        Label163.TabIndex = 5
        Label163.Text = "非法关键词："
        TextBox64.Location = New System.Drawing.Point(104, 19)
        TextBox64.Name = "TextBox64"
        TextBox64.Size = New System.Drawing.Size(172, 21)
        TextBox64.TabIndex = 4
        GroupBox28.Controls.Add(Me.Panel31)
        GroupBox28.Controls.Add(Me.ListView15)
        GroupBox28.Location = New System.Drawing.Point(6, 11)
        GroupBox28.Name = "GroupBox28"
        GroupBox28.Size = New System.Drawing.Size(378, 431)
        GroupBox28.TabIndex = 4
        GroupBox28.TabStop = False
        GroupBox28.Text = "非法（敏感）关键词列表"
        Panel31.Controls.Add(Me.Button93)
        Panel31.Controls.Add(Me.Button95)
        Panel31.Controls.Add(Me.Button96)
        Panel31.Controls.Add(Me.Button97)
        Panel31.Location = New System.Drawing.Point(10, 384)
        Panel31.Name = "Panel31"
        Panel31.Size = New System.Drawing.Size(358, 41)
        Panel31.TabIndex = 37
        Button93.Location = New System.Drawing.Point(277, 3)
        Button93.Name = "Button93"
        Button93.Size = New System.Drawing.Size(78, 28)
        Button93.TabIndex = 47
        Button93.Text = "导出"
        Button93.UseVisualStyleBackColor = True
        Button95.Location = New System.Drawing.Point(184, 3)
        Button95.Name = "Button95"
        Button95.Size = New System.Drawing.Size(78, 28)
        Button95.TabIndex = 45
        Button95.Text = "导入"
        Button95.UseVisualStyleBackColor = True
        Button96.Location = New System.Drawing.Point(95, 3)
        Button96.Name = "Button96"
        Button96.Size = New System.Drawing.Size(72, 28)
        Button96.TabIndex = 44
        Button96.Text = "删除"
        Button96.UseVisualStyleBackColor = True
        Button97.Location = New System.Drawing.Point(0, 3)
        Button97.Name = "Button97"
        Button97.Size = New System.Drawing.Size(77, 28)
        Button97.TabIndex = 43
        Button97.Text = "全选"
        Button97.UseVisualStyleBackColor = True
        ListView15.CheckBoxes = True
        ListView15.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader51, Me.ColumnHeader52})
        ListView15.FullRowSelect = True
        ListView15.Location = New System.Drawing.Point(10, 20)
        ListView15.Name = "ListView15"
        ListView15.Size = New System.Drawing.Size(358, 358)
        ListView15.TabIndex = 25
        ToolTip1.SetToolTip(Me.ListView15, "双击修改非法关键词")
        ListView15.UseCompatibleStateImageBehavior = False
        ListView15.View = System.Windows.Forms.View.Details
        ColumnHeader51.Text = "非法关键词"
        ColumnHeader51.Width = 167
        ColumnHeader52.Text = "替换词"
        ColumnHeader52.Width = 133
        Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Splitter1.Location = New System.Drawing.Point(203, 3)
        Splitter1.Name = "Splitter1"
        Splitter1.Size = New System.Drawing.Size(6, 535)
        Splitter1.TabIndex = 3
        Splitter1.TabStop = False
        Panel1.BackColor = System.Drawing.Color.White
        Panel1.Controls.Add(Me.Label140)
        Panel1.Controls.Add(Me.txthelp0)
        Panel1.Controls.Add(Me.Label63)
        Panel1.Controls.Add(Me.Panel8)
        Panel1.Controls.Add(Me.PictureBox7)
        Panel1.Controls.Add(Me.Label2)
        Panel1.Controls.Add(Me.Panel2)
        Panel1.Controls.Add(Me.PictureBox1)
        Panel1.Controls.Add(Me.TreeView1)
        Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Panel1.Location = New System.Drawing.Point(3, 3)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(200, 535)
        Panel1.TabIndex = 2
        Label140.AutoSize = True
        Label140.Location = New System.Drawing.Point(-215, 438)
        Label140.Name = "Label140"
        Label140.Size = New System.Drawing.Size(101, 12)
        Label140.TabIndex = 114
        Label140.Text = "伪原创规则名称："
        txthelp0.BackColor = System.Drawing.Color.White
        txthelp0.BorderStyle = System.Windows.Forms.BorderStyle.None
        txthelp0.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        txthelp0.Location = New System.Drawing.Point(5, 205)
        txthelp0.Multiline = True
        txthelp0.Name = "txthelp0"
        txthelp0.ReadOnly = True
        txthelp0.Size = New System.Drawing.Size(182, 230)
        txthelp0.TabIndex = 11
        txthelp0.Text = "在本栏目，你可以设置多个不同的伪原创规则，每个规则由一系列的伪原创设置组成。" & _
            "多个伪原创规则的最大优势是能适应您不同的网站对伪原创设置的不同需求。"
        Label63.AutoSize = True
        Label63.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Label63.Location = New System.Drawing.Point(30, 173)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(119, 12)
        Label63.TabIndex = 10
        Label63.Text = "伪原创规则-功能介绍"
        Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Panel8.Location = New System.Drawing.Point(0, 192)
        Panel8.Name = "Panel8"
        Panel8.Size = New System.Drawing.Size(188, 6)
        Panel8.TabIndex = 9
        PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        PictureBox7.Location = New System.Drawing.Point(5, 172)
        PictureBox7.Name = "PictureBox7"
        PictureBox7.Size = New System.Drawing.Size(16, 15)
        PictureBox7.TabIndex = 8
        PictureBox7.TabStop = False
        Label2.AutoSize = True
        Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Label2.Location = New System.Drawing.Point(30, 33)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(70, 12)
        Label2.TabIndex = 3
        Label2.Text = "伪原创设置"
        Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Panel2.Location = New System.Drawing.Point(0, 52)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(188, 6)
        Panel2.TabIndex = 2
        PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        PictureBox1.Location = New System.Drawing.Point(5, 32)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New System.Drawing.Size(16, 15)
        PictureBox1.TabIndex = 1
        PictureBox1.TabStop = False
        TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        TreeView1.HideSelection = False
        TreeView1.ImageIndex = 0
        TreeView1.ImageList = Me.ImageList1
        TreeView1.Location = New System.Drawing.Point(-7, 61)
        TreeView1.Name = "TreeView1"
        TreeNode31.ImageIndex = 0
        TreeNode31.Name = "node0"
        TreeNode31.SelectedImageIndex = 1
        TreeNode31.Text = "伪原创规则"
        TreeNode32.ImageIndex = 0
        TreeNode32.Name = "node1"
        TreeNode32.SelectedImageIndex = 1
        TreeNode32.Text = "伪原创测试"
        TreeNode33.Name = "节点0"
        TreeNode33.Text = "自定义非法关键词"
        TreeNode34.Name = "节点1"
        TreeNode34.Text = "自定义伪原创词库"
        TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode31, TreeNode32, TreeNode33, TreeNode34})
        TreeView1.SelectedImageIndex = 0
        TreeView1.Size = New System.Drawing.Size(198, 105)
        TreeView1.TabIndex = 0
        TabPage3.Controls.Add(Me.TabControl3)
        TabPage3.Controls.Add(Me.Splitter2)
        TabPage3.Controls.Add(Me.Panel3)
        TabPage3.Location = New System.Drawing.Point(4, 22)
        TabPage3.Name = "TabPage3"
        TabPage3.Padding = New System.Windows.Forms.Padding(3)
        TabPage3.Size = New System.Drawing.Size(1105, 541)
        TabPage3.TabIndex = 2
        TabPage3.Text = "文章采集"
        TabPage3.UseVisualStyleBackColor = True
        TabControl3.Controls.Add(Me.TabPage8)
        TabControl3.Controls.Add(Me.TabPage9)
        TabControl3.Controls.Add(Me.TabPage10)
        TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        TabControl3.Location = New System.Drawing.Point(209, 3)
        TabControl3.Name = "TabControl3"
        TabControl3.SelectedIndex = 0
        TabControl3.Size = New System.Drawing.Size(893, 535)
        TabControl3.TabIndex = 7
        TabPage8.Controls.Add(Me.Panel7)
        TabPage8.Controls.Add(Me.Splitter3)
        TabPage8.Controls.Add(Me.Panel6)
        TabPage8.Location = New System.Drawing.Point(4, 22)
        TabPage8.Name = "TabPage8"
        TabPage8.Padding = New System.Windows.Forms.Padding(3)
        TabPage8.Size = New System.Drawing.Size(885, 509)
        TabPage8.TabIndex = 0
        TabPage8.Text = "TabPage8"
        TabPage8.UseVisualStyleBackColor = True
        Panel7.BackColor = System.Drawing.Color.White
        Panel7.Controls.Add(Me.GroupBox5)
        Panel7.Controls.Add(Me.GroupBox4)
        Panel7.Controls.Add(Me.GroupBox3)
        Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Panel7.Location = New System.Drawing.Point(383, 3)
        Panel7.Name = "Panel7"
        Panel7.Size = New System.Drawing.Size(499, 503)
        Panel7.TabIndex = 8
        GroupBox5.Controls.Add(Me.TextBox57)
        GroupBox5.Location = New System.Drawing.Point(6, 376)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New System.Drawing.Size(464, 88)
        GroupBox5.TabIndex = 3
        GroupBox5.TabStop = False
        GroupBox5.Text = "采集日志区"
        TextBox57.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(254, Byte), Integer))
        TextBox57.BorderStyle = System.Windows.Forms.BorderStyle.None
        TextBox57.ForeColor = System.Drawing.Color.Maroon
        TextBox57.Location = New System.Drawing.Point(10, 20)
        TextBox57.Multiline = True
        TextBox57.Name = "TextBox57"
        TextBox57.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        TextBox57.Size = New System.Drawing.Size(448, 59)
        TextBox57.TabIndex = 68
        GroupBox4.Controls.Add(Me.NumericUpDown2)
        GroupBox4.Controls.Add(Me.Label178)
        GroupBox4.Controls.Add(Me.ComboBox54)
        GroupBox4.Controls.Add(Me.Label131)
        GroupBox4.Controls.Add(Me.CheckBox12)
        GroupBox4.Controls.Add(Me.Label15)
        GroupBox4.Controls.Add(Me.TextBox3)
        GroupBox4.Controls.Add(Me.CheckBox2)
        GroupBox4.Controls.Add(Me.CheckBox1)
        GroupBox4.Location = New System.Drawing.Point(6, 241)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New System.Drawing.Size(388, 129)
        GroupBox4.TabIndex = 2
        GroupBox4.TabStop = False
        GroupBox4.Text = "采集设置"
        NumericUpDown2.Location = New System.Drawing.Point(119, 16)
        NumericUpDown2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown2.Name = "NumericUpDown2"
        NumericUpDown2.Size = New System.Drawing.Size(34, 21)
        NumericUpDown2.TabIndex = 88
        NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Label178.AutoSize = True
        Label178.Location = New System.Drawing.Point(15, 22)
        Label178.Name = "Label178"
        Label178.Size = New System.Drawing.Size(101, 12)
        Label178.TabIndex = 87
        Label178.Text = "采集数据的线程："
        ComboBox54.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox54.FormattingEnabled = True
        ComboBox54.Items.AddRange(New Object() {"gb2312", "utf-8"})
        ComboBox54.Location = New System.Drawing.Point(107, 103)
        ComboBox54.Name = "ComboBox54"
        ComboBox54.Size = New System.Drawing.Size(102, 20)
        ComboBox54.TabIndex = 86
        ComboBox54.Visible = False
        Label131.AutoSize = True
        Label131.Location = New System.Drawing.Point(34, 106)
        Label131.Name = "Label131"
        Label131.Size = New System.Drawing.Size(77, 12)
        Label131.TabIndex = 85
        Label131.Text = "伪原创规则："
        Label131.Visible = False
        CheckBox12.AutoSize = True
        CheckBox12.Location = New System.Drawing.Point(17, 102)
        CheckBox12.Name = "CheckBox12"
        CheckBox12.Size = New System.Drawing.Size(192, 16)
        CheckBox12.TabIndex = 10
        CheckBox12.Text = "采集到的文章入库前进行伪原创"
        CheckBox12.UseVisualStyleBackColor = True
        CheckBox12.Visible = False
        Label15.AutoSize = True
        Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Label15.Location = New System.Drawing.Point(230, 91)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(101, 12)
        Label15.TabIndex = 9
        Label15.Text = "可有效防止误采集"
        TextBox3.Location = New System.Drawing.Point(189, 85)
        TextBox3.Name = "TextBox3"
        TextBox3.Size = New System.Drawing.Size(44, 21)
        TextBox3.TabIndex = 8
        TextBox3.Text = "100"
        CheckBox2.AutoSize = True
        CheckBox2.Location = New System.Drawing.Point(17, 85)
        CheckBox2.Name = "CheckBox2"
        CheckBox2.Size = New System.Drawing.Size(168, 16)
        CheckBox2.TabIndex = 1
        CheckBox2.Text = "采集到的文章字数必须大于"
        CheckBox2.UseVisualStyleBackColor = True
        CheckBox1.AutoSize = True
        CheckBox1.Location = New System.Drawing.Point(17, 55)
        CheckBox1.Name = "CheckBox1"
        CheckBox1.Size = New System.Drawing.Size(168, 16)
        CheckBox1.TabIndex = 0
        CheckBox1.Text = "不采集文章名称重复的文章"
        CheckBox1.UseVisualStyleBackColor = True
        GroupBox3.Controls.Add(Me.oldkw)
        GroupBox3.Controls.Add(Me.Label55)
        GroupBox3.Controls.Add(Me.txtkwsid)
        GroupBox3.Controls.Add(Me.Button1)
        GroupBox3.Controls.Add(Me.source3)
        GroupBox3.Controls.Add(Me.source2)
        GroupBox3.Controls.Add(Me.source1)
        GroupBox3.Controls.Add(Me.Label14)
        GroupBox3.Controls.Add(Me.txtclass)
        GroupBox3.Controls.Add(Me.Label12)
        GroupBox3.Controls.Add(Me.Label11)
        GroupBox3.Controls.Add(Me.Label10)
        GroupBox3.Controls.Add(Me.txtDate)
        GroupBox3.Controls.Add(Me.Label9)
        GroupBox3.Controls.Add(Me.txtmaxnum)
        GroupBox3.Controls.Add(Me.Label8)
        GroupBox3.Controls.Add(Me.Label7)
        GroupBox3.Controls.Add(Me.txtkw)
        GroupBox3.Location = New System.Drawing.Point(6, 18)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(389, 217)
        GroupBox3.TabIndex = 1
        GroupBox3.TabStop = False
        GroupBox3.Text = "添加采集关键词"
        oldkw.Location = New System.Drawing.Point(265, 21)
        oldkw.Name = "oldkw"
        oldkw.Size = New System.Drawing.Size(87, 21)
        oldkw.TabIndex = 38
        oldkw.Visible = False
        Label55.AutoSize = True
        Label55.ForeColor = System.Drawing.Color.Blue
        Label55.Location = New System.Drawing.Point(251, 185)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(53, 12)
        Label55.TabIndex = 37
        Label55.Text = "返回添加"
        Label55.Visible = False
        txtkwsid.Location = New System.Drawing.Point(265, 112)
        txtkwsid.Name = "txtkwsid"
        txtkwsid.Size = New System.Drawing.Size(87, 21)
        txtkwsid.TabIndex = 36
        txtkwsid.Visible = False
        Button1.Location = New System.Drawing.Point(134, 177)
        Button1.Name = "Button1"
        Button1.Size = New System.Drawing.Size(99, 28)
        Button1.TabIndex = 20
        Button1.Text = "确定添加"
        Button1.UseVisualStyleBackColor = True
        source3.AutoSize = True
        source3.Location = New System.Drawing.Point(204, 149)
        source3.Name = "source3"
        source3.Size = New System.Drawing.Size(47, 16)
        source3.TabIndex = 19
        source3.Text = "问答"
        source3.UseVisualStyleBackColor = True
        source3.Visible = False
        source2.AutoSize = True
        source2.Location = New System.Drawing.Point(151, 149)
        source2.Name = "source2"
        source2.Size = New System.Drawing.Size(47, 16)
        source2.TabIndex = 18
        source2.Text = "博客"
        source2.UseVisualStyleBackColor = True
        source1.AutoSize = True
        source1.Checked = True
        source1.Location = New System.Drawing.Point(98, 149)
        source1.Name = "source1"
        source1.Size = New System.Drawing.Size(47, 16)
        source1.TabIndex = 17
        source1.TabStop = True
        source1.Text = "新闻"
        source1.UseVisualStyleBackColor = True
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(17, 151)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(77, 12)
        Label14.TabIndex = 16
        Label14.Text = "抓取数据源："
        txtclass.FormattingEnabled = True
        txtclass.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        txtclass.Location = New System.Drawing.Point(134, 113)
        txtclass.Name = "txtclass"
        txtclass.Size = New System.Drawing.Size(125, 20)
        txtclass.TabIndex = 13
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(15, 116)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(113, 12)
        Label12.TabIndex = 12
        Label12.Text = "采集数据保存分类："
        Label11.AutoSize = True
        Label11.Location = New System.Drawing.Point(202, 86)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(89, 12)
        Label11.TabIndex = 11
        Label11.Text = "时间段内的数据"
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(15, 86)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(41, 12)
        Label10.TabIndex = 10
        Label10.Text = "采集："
        txtDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        txtDate.FormattingEnabled = True
        txtDate.Items.AddRange(New Object() {"最近一天", "最近三天", "最近一周", "最近一月", "所有时间"})
        txtDate.Location = New System.Drawing.Point(71, 83)
        txtDate.Name = "txtDate"
        txtDate.Size = New System.Drawing.Size(125, 20)
        txtDate.TabIndex = 9
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(197, 59)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(191, 12)
        Label9.TabIndex = 8
        Label9.Text = "条数据。（默认10条，最多100条）"
        txtmaxnum.Location = New System.Drawing.Point(136, 56)
        txtmaxnum.Name = "txtmaxnum"
        txtmaxnum.Size = New System.Drawing.Size(55, 21)
        txtmaxnum.TabIndex = 7
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(15, 59)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(125, 12)
        Label8.TabIndex = 6
        Label8.Text = "每个词一次最多采集："
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(15, 24)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(53, 12)
        Label7.TabIndex = 5
        Label7.Text = "关键词："
        txtkw.Location = New System.Drawing.Point(71, 20)
        txtkw.Name = "txtkw"
        txtkw.Size = New System.Drawing.Size(184, 21)
        txtkw.TabIndex = 4
        Splitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Splitter3.Location = New System.Drawing.Point(377, 3)
        Splitter3.Name = "Splitter3"
        Splitter3.Size = New System.Drawing.Size(6, 503)
        Splitter3.TabIndex = 7
        Splitter3.TabStop = False
        Panel6.BackColor = System.Drawing.Color.White
        Panel6.Controls.Add(Me.GroupBox1)
        Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Panel6.Location = New System.Drawing.Point(3, 3)
        Panel6.Name = "Panel6"
        Panel6.Size = New System.Drawing.Size(374, 503)
        Panel6.TabIndex = 0
        GroupBox1.Controls.Add(Me.Button99)
        GroupBox1.Controls.Add(Me.Button6)
        GroupBox1.Controls.Add(Me.Button5)
        GroupBox1.Controls.Add(Me.Button4)
        GroupBox1.Controls.Add(Me.Button3)
        GroupBox1.Controls.Add(Me.Button2)
        GroupBox1.Controls.Add(Me.ListView22)
        GroupBox1.Location = New System.Drawing.Point(4, 9)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(358, 420)
        GroupBox1.TabIndex = 1
        GroupBox1.TabStop = False
        GroupBox1.Text = "采集关键词列表"
        Button99.Enabled = False
        Button99.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Button99.Location = New System.Drawing.Point(281, 384)
        Button99.Name = "Button99"
        Button99.Size = New System.Drawing.Size(66, 28)
        Button99.TabIndex = 31
        Button99.Text = "停止采集"
        ToolTip1.SetToolTip(Me.Button99, "勾选中一个或多个")
        Button99.UseVisualStyleBackColor = True
        Button6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Button6.Location = New System.Drawing.Point(210, 384)
        Button6.Name = "Button6"
        Button6.Size = New System.Drawing.Size(66, 28)
        Button6.TabIndex = 30
        Button6.Text = "开始采集"
        ToolTip1.SetToolTip(Me.Button6, "勾选中一个或多个")
        Button6.UseVisualStyleBackColor = True
        Button5.Location = New System.Drawing.Point(166, 384)
        Button5.Name = "Button5"
        Button5.Size = New System.Drawing.Size(38, 28)
        Button5.TabIndex = 29
        Button5.Text = "导出"
        Button5.UseVisualStyleBackColor = True
        Button4.Location = New System.Drawing.Point(122, 384)
        Button4.Name = "Button4"
        Button4.Size = New System.Drawing.Size(38, 28)
        Button4.TabIndex = 28
        Button4.Text = "导入"
        Button4.UseVisualStyleBackColor = True
        Button3.Location = New System.Drawing.Point(74, 384)
        Button3.Name = "Button3"
        Button3.Size = New System.Drawing.Size(42, 28)
        Button3.TabIndex = 27
        Button3.Text = "删除"
        ToolTip1.SetToolTip(Me.Button3, "此处的删除将直接删除本地库中的数据")
        Button3.UseVisualStyleBackColor = True
        Button2.Location = New System.Drawing.Point(10, 384)
        Button2.Name = "Button2"
        Button2.Size = New System.Drawing.Size(58, 28)
        Button2.TabIndex = 26
        Button2.Text = "全选"
        Button2.UseVisualStyleBackColor = True
        ListView22.CheckBoxes = True
        ListView22.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader113, Me.ColumnHeader129, Me.ColumnHeader14, Me.ColumnHeader130, Me.ColumnHeader15})
        ListView22.FullRowSelect = True
        ListView22.LabelEdit = True
        ListView22.Location = New System.Drawing.Point(10, 20)
        ListView22.Name = "ListView22"
        ListView22.Size = New System.Drawing.Size(337, 358)
        ListView22.TabIndex = 25
        ToolTip1.SetToolTip(Me.ListView22, "双击修改采集关键词")
        ListView22.UseCompatibleStateImageBehavior = False
        ListView22.View = System.Windows.Forms.View.Details
        ColumnHeader113.Text = "关键词"
        ColumnHeader113.Width = 138
        ColumnHeader129.Text = "数据源"
        ColumnHeader129.Width = 78
        ColumnHeader14.Text = "最多采集条数"
        ColumnHeader14.Width = 81
        ColumnHeader130.Text = "采集时间段"
        ColumnHeader130.Width = 92
        ColumnHeader15.Text = "保存分类"
        TabPage9.Controls.Add(Me.Panel17)
        TabPage9.Location = New System.Drawing.Point(4, 22)
        TabPage9.Name = "TabPage9"
        TabPage9.Padding = New System.Windows.Forms.Padding(3)
        TabPage9.Size = New System.Drawing.Size(885, 509)
        TabPage9.TabIndex = 1
        TabPage9.Text = "TabPage7"
        TabPage9.UseVisualStyleBackColor = True
        Panel17.BackColor = System.Drawing.Color.White
        Panel17.Controls.Add(Me.Panel18)
        Panel17.Controls.Add(Me.Splitter7)
        Panel17.Controls.Add(Me.Panel19)
        Panel17.Dock = System.Windows.Forms.DockStyle.Fill
        Panel17.Location = New System.Drawing.Point(3, 3)
        Panel17.Name = "Panel17"
        Panel17.Size = New System.Drawing.Size(879, 503)
        Panel17.TabIndex = 11
        Panel18.BackColor = System.Drawing.Color.White
        Panel18.Controls.Add(Me.GroupBox31)
        Panel18.Controls.Add(Me.GroupBox10)
        Panel18.Controls.Add(Me.GroupBox13)
        Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Panel18.ForeColor = System.Drawing.Color.Black
        Panel18.Location = New System.Drawing.Point(357, 0)
        Panel18.Name = "Panel18"
        Panel18.Size = New System.Drawing.Size(522, 503)
        Panel18.TabIndex = 11
        GroupBox31.Controls.Add(Me.NumericUpDown3)
        GroupBox31.Controls.Add(Me.Label179)
        GroupBox31.Controls.Add(Me.ComboBox69)
        GroupBox31.Controls.Add(Me.Label180)
        GroupBox31.Controls.Add(Me.CheckBox19)
        GroupBox31.Controls.Add(Me.CheckBox21)
        GroupBox31.Location = New System.Drawing.Point(6, 317)
        GroupBox31.Name = "GroupBox31"
        GroupBox31.Size = New System.Drawing.Size(513, 94)
        GroupBox31.TabIndex = 4
        GroupBox31.TabStop = False
        GroupBox31.Text = "采集设置"
        NumericUpDown3.Location = New System.Drawing.Point(122, 23)
        NumericUpDown3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown3.Name = "NumericUpDown3"
        NumericUpDown3.Size = New System.Drawing.Size(34, 21)
        NumericUpDown3.TabIndex = 88
        NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Label179.AutoSize = True
        Label179.Location = New System.Drawing.Point(15, 25)
        Label179.Name = "Label179"
        Label179.Size = New System.Drawing.Size(101, 12)
        Label179.TabIndex = 87
        Label179.Text = "采集数据的线程："
        ComboBox69.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox69.FormattingEnabled = True
        ComboBox69.Items.AddRange(New Object() {"gb2312", "utf-8"})
        ComboBox69.Location = New System.Drawing.Point(302, 61)
        ComboBox69.Name = "ComboBox69"
        ComboBox69.Size = New System.Drawing.Size(102, 20)
        ComboBox69.TabIndex = 86
        ComboBox69.Visible = False
        Label180.AutoSize = True
        Label180.Location = New System.Drawing.Point(219, 66)
        Label180.Name = "Label180"
        Label180.Size = New System.Drawing.Size(77, 12)
        Label180.TabIndex = 85
        Label180.Text = "伪原创规则："
        Label180.Visible = False
        CheckBox19.AutoSize = True
        CheckBox19.Location = New System.Drawing.Point(17, 65)
        CheckBox19.Name = "CheckBox19"
        CheckBox19.Size = New System.Drawing.Size(192, 16)
        CheckBox19.TabIndex = 10
        CheckBox19.Text = "采集到的文章入库前进行伪原创"
        CheckBox19.UseVisualStyleBackColor = True
        CheckBox19.Visible = False
        CheckBox21.AutoSize = True
        CheckBox21.Location = New System.Drawing.Point(17, 54)
        CheckBox21.Name = "CheckBox21"
        CheckBox21.Size = New System.Drawing.Size(168, 16)
        CheckBox21.TabIndex = 0
        CheckBox21.Text = "不采集文章名称重复的文章"
        CheckBox21.UseVisualStyleBackColor = True
        GroupBox10.Controls.Add(Me.TextBox22)
        GroupBox10.Location = New System.Drawing.Point(6, 417)
        GroupBox10.Name = "GroupBox10"
        GroupBox10.Size = New System.Drawing.Size(513, 67)
        GroupBox10.TabIndex = 3
        GroupBox10.TabStop = False
        GroupBox10.Text = "采集日志区"
        TextBox22.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(254, Byte), Integer))
        TextBox22.BorderStyle = System.Windows.Forms.BorderStyle.None
        TextBox22.ForeColor = System.Drawing.Color.Maroon
        TextBox22.Location = New System.Drawing.Point(10, 20)
        TextBox22.Multiline = True
        TextBox22.Name = "TextBox22"
        TextBox22.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        TextBox22.Size = New System.Drawing.Size(493, 59)
        TextBox22.TabIndex = 67
        GroupBox13.Controls.Add(Me.Label53)
        GroupBox13.Controls.Add(Me.Button29)
        GroupBox13.Controls.Add(Me.Button28)
        GroupBox13.Controls.Add(Me.TabControl6)
        GroupBox13.Location = New System.Drawing.Point(6, 9)
        GroupBox13.Name = "GroupBox13"
        GroupBox13.Size = New System.Drawing.Size(513, 302)
        GroupBox13.TabIndex = 1
        GroupBox13.TabStop = False
        GroupBox13.Text = "添加采集规则"
        Label53.AutoSize = True
        Label53.ForeColor = System.Drawing.Color.Blue
        Label53.Location = New System.Drawing.Point(330, 284)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(53, 12)
        Label53.TabIndex = 36
        Label53.Text = "返回添加"
        Label53.Visible = False
        Button29.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Button29.Location = New System.Drawing.Point(221, 268)
        Button29.Name = "Button29"
        Button29.Size = New System.Drawing.Size(103, 28)
        Button29.TabIndex = 35
        Button29.Text = "确定添加"
        Button29.UseVisualStyleBackColor = True
        Button28.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Button28.Location = New System.Drawing.Point(98, 268)
        Button28.Name = "Button28"
        Button28.Size = New System.Drawing.Size(103, 28)
        Button28.TabIndex = 34
        Button28.Text = "测试规则"
        Button28.UseVisualStyleBackColor = True
        TabControl6.Controls.Add(Me.TabPage18)
        TabControl6.Controls.Add(Me.TabPage19)
        TabControl6.Controls.Add(Me.TabPage20)
        TabControl6.Location = New System.Drawing.Point(6, 19)
        TabControl6.Name = "TabControl6"
        TabControl6.SelectedIndex = 0
        TabControl6.Size = New System.Drawing.Size(501, 243)
        TabControl6.TabIndex = 0
        TabPage18.BackColor = System.Drawing.Color.White
        TabPage18.Controls.Add(Me.Label182)
        TabPage18.Controls.Add(Me.ComboBox18)
        TabPage18.Controls.Add(Me.Label181)
        TabPage18.Controls.Add(Me.ComboBox70)
        TabPage18.Controls.Add(Me.txtruleid)
        TabPage18.Controls.Add(Me.Label13)
    End Sub

End Class
