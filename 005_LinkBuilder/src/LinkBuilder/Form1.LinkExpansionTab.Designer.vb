Namespace LinkBuilder
Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("网站友链分析", 0, 1)
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("网站外链分析", 0, 1)
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("整站死链接检测", 0, 1)
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("整站链接结构分析")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("外链资源库", 0, 1)
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("友链市场", 0, 1)
        Me.NumericUpDown5.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(34, 21)
        Me.NumericUpDown5.TabIndex = 42
        Me.NumericUpDown5.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(9, 20)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(89, 12)
        Me.Label38.TabIndex = 41
        Me.Label38.Text = "链接检测深度："
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(8, 45)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox18.TabIndex = 40
        Me.CheckBox18.Text = "同时显示链接文本"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Location = New System.Drawing.Point(8, 104)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox28.TabIndex = 34
        Me.CheckBox28.Text = "不显示重复的网页"
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Button14)
        Me.GroupBox17.Controls.Add(Me.ComboBox9)
        Me.GroupBox17.Controls.Add(Me.Button38)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(234, 80)
        Me.GroupBox17.TabIndex = 40
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "检测网站"
        '
        'Button14
        '
        Me.Button14.Enabled = False
        Me.Button14.Location = New System.Drawing.Point(52, 46)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(82, 25)
        Me.Button14.TabIndex = 23
        Me.Button14.Text = "结束检测"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'ComboBox9
        '
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Items.AddRange(New Object() {"1", "2", "5", "10"})
        Me.ComboBox9.Location = New System.Drawing.Point(8, 20)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(216, 20)
        Me.ComboBox9.TabIndex = 22
        '
        'Button38
        '
        Me.Button38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button38.Location = New System.Drawing.Point(140, 46)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(84, 25)
        Me.Button38.TabIndex = 1
        Me.Button38.Text = "开始检测"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.White
        Me.TabPage11.Controls.Add(Me.ComboBox4)
        Me.TabPage11.Controls.Add(Me.ComboBox3)
        Me.TabPage11.Controls.Add(Me.badlink3)
        Me.TabPage11.Controls.Add(Me.badlink2)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(891, 568)
        Me.TabPage11.TabIndex = 4
        Me.TabPage11.Text = "百度热门关键词"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(363, 260)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(175, 20)
        Me.ComboBox4.TabIndex = 67
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(363, 287)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(175, 20)
        Me.ComboBox3.TabIndex = 66
        '
        'badlink3
        '
        Me.badlink3.Location = New System.Drawing.Point(298, 287)
        Me.badlink3.Name = "badlink3"
        Me.badlink3.Size = New System.Drawing.Size(59, 21)
        Me.badlink3.TabIndex = 65
        '
        'badlink2
        '
        Me.badlink2.Location = New System.Drawing.Point(298, 260)
        Me.badlink2.Name = "badlink2"
        Me.badlink2.Size = New System.Drawing.Size(59, 21)
        Me.badlink2.TabIndex = 64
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
        Me.txtHelp1.Size = New System.Drawing.Size(182, 213)
        Me.txtHelp1.TabIndex = 7
        Me.txtHelp1.Text = "本功能可以根据您选择或输入的网址，快速分析基于该网址的所有友情链接的相关参数（pr,收录，是" & _
            "否正确做我站链接等）。"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label62.Location = New System.Drawing.Point(32, 190)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(131, 12)
        Me.Label62.TabIndex = 6
        Me.Label62.Text = "网站友链分析-功能介绍"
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
        Me.Label34.Location = New System.Drawing.Point(32, 36)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(57, 12)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "链接工具"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(2, 52)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(188, 6)
        Me.Panel4.TabIndex = 2
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(7, 35)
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
        Me.TreeView2.Location = New System.Drawing.Point(-5, 65)
        Me.TreeView2.Name = "TreeView2"
        TreeNode19.ImageIndex = 0
        TreeNode19.Name = "node0"
        TreeNode19.SelectedImageIndex = 1
        TreeNode19.Text = "网站友链分析"
        TreeNode20.ImageIndex = 0
        TreeNode20.Name = "node1"
        TreeNode20.SelectedImageIndex = 1
        TreeNode20.Text = "网站外链分析"
        TreeNode21.ImageIndex = 0
        TreeNode21.Name = "node2"
        TreeNode21.SelectedImageIndex = 1
        TreeNode21.Text = "整站死链接检测"
        TreeNode22.Name = "node3"
        TreeNode22.Text = "整站链接结构分析"
        Me.TreeView2.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode19, TreeNode20, TreeNode21, TreeNode22})
        Me.TreeView2.SelectedImageIndex = 0
        Me.TreeView2.Size = New System.Drawing.Size(194, 116)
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
        Me.TabPage12.Size = New System.Drawing.Size(1111, 600)
        Me.TabPage12.TabIndex = 3
        Me.TabPage12.Text = "外链拓展"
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
        Me.TabControl4.Size = New System.Drawing.Size(899, 594)
        Me.TabControl4.TabIndex = 5
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.White
        Me.TabPage13.Controls.Add(Me.Button50)
        Me.TabPage13.Controls.Add(Me.Button51)
        Me.TabPage13.Controls.Add(Me.Button20)
        Me.TabPage13.Controls.Add(Me.Button21)
        Me.TabPage13.Controls.Add(Me.Button22)
        Me.TabPage13.Controls.Add(Me.ListView7)
        Me.TabPage13.Controls.Add(Me.GroupBox5)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(891, 568)
        Me.TabPage13.TabIndex = 0
        Me.TabPage13.Text = "外链资源库"
        '
        'Button50
        '
        Me.Button50.Location = New System.Drawing.Point(327, 369)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(47, 25)
        Me.Button50.TabIndex = 72
        Me.Button50.Text = "删除"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.Location = New System.Drawing.Point(256, 369)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(65, 25)
        Me.Button51.TabIndex = 71
        Me.Button51.Text = "全选"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(530, 369)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(74, 25)
        Me.Button20.TabIndex = 70
        Me.Button20.Text = "导出Excel"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(457, 369)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(67, 25)
        Me.Button21.TabIndex = 69
        Me.Button21.Text = "导出Htm"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(380, 369)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(71, 25)
        Me.Button22.TabIndex = 68
        Me.Button22.Text = "导出Txt"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'ListView7
        '
        Me.ListView7.CheckBoxes = True
        Me.ListView7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader35, Me.ColumnHeader26, Me.ColumnHeader36})
        Me.ListView7.FullRowSelect = True
        Me.ListView7.Location = New System.Drawing.Point(256, 14)
        Me.ListView7.Name = "ListView7"
        Me.ListView7.Size = New System.Drawing.Size(568, 349)
        Me.ListView7.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.ListView7, "双击打开资源网址")
        Me.ListView7.UseCompatibleStateImageBehavior = False
        Me.ListView7.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "网站名称"
        Me.ColumnHeader35.Width = 147
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "网站url"
        Me.ColumnHeader26.Width = 179
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "备注&说明"
        Me.ColumnHeader36.Width = 191
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button19)
        Me.GroupBox5.Controls.Add(Me.ComboBox11)
        Me.GroupBox5.Controls.Add(Me.CheckBox9)
        Me.GroupBox5.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.ListView6)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(244, 248)
        Me.GroupBox5.TabIndex = 33
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "资源分类"
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button19.Location = New System.Drawing.Point(68, 209)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(85, 25)
        Me.Button19.TabIndex = 48
        Me.Button19.Text = "开始搜索"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Items.AddRange(New Object() {"=", "≠", ">", "<", ">=", "<="})
        Me.ComboBox11.Location = New System.Drawing.Point(57, 215)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(43, 20)
        Me.ComboBox11.TabIndex = 51
        Me.ComboBox11.Visible = False
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(57, 240)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox9.TabIndex = 50
        Me.CheckBox9.Text = "强制检测并更新PR"
        Me.CheckBox9.UseVisualStyleBackColor = True
        Me.CheckBox9.Visible = False
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(106, 213)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(34, 21)
        Me.NumericUpDown3.TabIndex = 49
        Me.NumericUpDown3.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown3.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(9, 218)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "PR过滤："
        Me.Label11.Visible = False
        '
        'ListView6
        '
        Me.ListView6.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader61})
        Me.ListView6.FullRowSelect = True
        Me.ListView6.Location = New System.Drawing.Point(6, 20)
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(232, 178)
        Me.ListView6.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.ListView6, "单击列表选择网站，双击列表修改网站")
        Me.ListView6.UseCompatibleStateImageBehavior = False
        Me.ListView6.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "分类名称"
        Me.ColumnHeader24.Width = 114
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "语言"
        Me.ColumnHeader25.Width = 52
        '
        'ColumnHeader61
        '
        Me.ColumnHeader61.Text = "数量"
        Me.ColumnHeader61.Width = 53
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.ListView11)
        Me.TabPage14.Controls.Add(Me.ListView16)
        Me.TabPage14.Controls.Add(Me.Button59)
        Me.TabPage14.Controls.Add(Me.Button63)
        Me.TabPage14.Controls.Add(Me.Button29)
        Me.TabPage14.Controls.Add(Me.Button37)
        Me.TabPage14.Controls.Add(Me.Button39)
        Me.TabPage14.Controls.Add(Me.ListView10)
        Me.TabPage14.Controls.Add(Me.GroupBox10)
        Me.TabPage14.Controls.Add(Me.GroupBox8)
        Me.TabPage14.Controls.Add(Me.GroupBox7)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(891, 568)
        Me.TabPage14.TabIndex = 1
        Me.TabPage14.Text = "链接市场"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'ListView11
        '
        Me.ListView11.CheckBoxes = True
        Me.ListView11.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader79, Me.ColumnHeader47, Me.ColumnHeader48, Me.ColumnHeader49, Me.ColumnHeader50, Me.ColumnHeader51, Me.ColumnHeader52})
        Me.ListView11.FullRowSelect = True
        Me.ListView11.Location = New System.Drawing.Point(296, 14)
        Me.ListView11.Name = "ListView11"
        Me.ListView11.Size = New System.Drawing.Size(576, 443)
        Me.ListView11.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.ListView11, "双击打开友链站网址")
        Me.ListView11.UseCompatibleStateImageBehavior = False
        Me.ListView11.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "网站名称"
        Me.ColumnHeader45.Width = 95
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "网站URL"
        Me.ColumnHeader46.Width = 114
        '
        'ColumnHeader79
        '
        Me.ColumnHeader79.Text = "价格"
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "PR"
        Me.ColumnHeader47.Width = 28
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "Alexa"
        Me.ColumnHeader48.Width = 63
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "百度收录"
        Me.ColumnHeader49.Width = 66
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "百度首页快照"
        Me.ColumnHeader50.Width = 84
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "谷歌收录"
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "站长QQ"
        '
        'ListView16
        '
        Me.ListView16.CheckBoxes = True
        Me.ListView16.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader80, Me.ColumnHeader81, Me.ColumnHeader82, Me.ColumnHeader83, Me.ColumnHeader89, Me.ColumnHeader90, Me.ColumnHeader96, Me.ColumnHeader97, Me.ColumnHeader112})
        Me.ListView16.FullRowSelect = True
        Me.ListView16.Location = New System.Drawing.Point(295, 14)
        Me.ListView16.Name = "ListView16"
        Me.ListView16.Size = New System.Drawing.Size(459, 375)
        Me.ListView16.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.ListView16, "双击打开友链站网址")
        Me.ListView16.UseCompatibleStateImageBehavior = False
        Me.ListView16.View = System.Windows.Forms.View.Details
        Me.ListView16.Visible = False
        '
        'ColumnHeader80
        '
        Me.ColumnHeader80.Text = "网站名称"
        Me.ColumnHeader80.Width = 95
        '
        'ColumnHeader81
        '
        Me.ColumnHeader81.Text = "网站URL"
        Me.ColumnHeader81.Width = 114
        '
        'ColumnHeader82
        '
        Me.ColumnHeader82.Text = "价格"
        '
        'ColumnHeader83
        '
        Me.ColumnHeader83.Text = "PR"
        Me.ColumnHeader83.Width = 28
        '
        'ColumnHeader89
        '
        Me.ColumnHeader89.Text = "Alexa"
        Me.ColumnHeader89.Width = 63
        '
        'ColumnHeader90
        '
        Me.ColumnHeader90.Text = "百度收录"
        Me.ColumnHeader90.Width = 66
        '
        'ColumnHeader96
        '
        Me.ColumnHeader96.Text = "百度首页快照"
        Me.ColumnHeader96.Width = 84
        '
        'ColumnHeader97
        '
        Me.ColumnHeader97.Text = "谷歌收录"
        '
        'ColumnHeader112
        '
        Me.ColumnHeader112.Text = "站长QQ"
        '
        'Button59
        '
        Me.Button59.Location = New System.Drawing.Point(369, 462)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(47, 25)
        Me.Button59.TabIndex = 75
        Me.Button59.Text = "删除"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button63
        '
        Me.Button63.Location = New System.Drawing.Point(295, 462)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(65, 25)
        Me.Button63.TabIndex = 74
        Me.Button63.Text = "全选"
        Me.Button63.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(586, 462)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(69, 25)
        Me.Button29.TabIndex = 73
        Me.Button29.Text = "导出Excel"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(507, 462)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(71, 25)
        Me.Button37.TabIndex = 72
        Me.Button37.Text = "导出Htm"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(426, 462)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(72, 25)
        Me.Button39.TabIndex = 71
        Me.Button39.Text = "导出Txt"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'ListView10
        '
        Me.ListView10.CheckBoxes = True
        Me.ListView10.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader39, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader53, Me.ColumnHeader60})
        Me.ListView10.FullRowSelect = True
        Me.ListView10.Location = New System.Drawing.Point(350, 43)
        Me.ListView10.Name = "ListView10"
        Me.ListView10.Size = New System.Drawing.Size(148, 233)
        Me.ListView10.TabIndex = 45
        Me.ListView10.UseCompatibleStateImageBehavior = False
        Me.ListView10.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "网站名称"
        Me.ColumnHeader39.Width = 110
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "网站URL"
        Me.ColumnHeader40.Width = 104
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "PR"
        Me.ColumnHeader41.Width = 28
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "Alexa"
        Me.ColumnHeader42.Width = 63
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "百度收录"
        Me.ColumnHeader43.Width = 66
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "百度首页快照"
        Me.ColumnHeader44.Width = 84
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "谷歌收录"
        '
        'ColumnHeader60
        '
        Me.ColumnHeader60.Text = "站长QQ"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.ComboBox22)
        Me.GroupBox10.Controls.Add(Me.Label21)
        Me.GroupBox10.Controls.Add(Me.Label20)
        Me.GroupBox10.Controls.Add(Me.ComboBox15)
        Me.GroupBox10.Controls.Add(Me.Label19)
        Me.GroupBox10.Controls.Add(Me.Label18)
        Me.GroupBox10.Controls.Add(Me.Label17)
        Me.GroupBox10.Controls.Add(Me.Button27)
        Me.GroupBox10.Controls.Add(Me.Button24)
        Me.GroupBox10.Controls.Add(Me.ComboBox17)
        Me.GroupBox10.Controls.Add(Me.TextBox7)
        Me.GroupBox10.Controls.Add(Me.ComboBox16)
        Me.GroupBox10.Controls.Add(Me.TextBox6)
        Me.GroupBox10.Controls.Add(Me.TextBox5)
        Me.GroupBox10.Controls.Add(Me.ComboBox14)
        Me.GroupBox10.Controls.Add(Me.compr1)
        Me.GroupBox10.Location = New System.Drawing.Point(7, 261)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(280, 209)
        Me.GroupBox10.TabIndex = 42
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "过滤设置"
        '
        'ComboBox22
        '
        Me.ComboBox22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox22.FormattingEnabled = True
        Me.ComboBox22.Items.AddRange(New Object() {"", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.ComboBox22.Location = New System.Drawing.Point(107, 16)
        Me.ComboBox22.Name = "ComboBox22"
        Me.ComboBox22.Size = New System.Drawing.Size(51, 20)
        Me.ComboBox22.TabIndex = 64
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 145)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 12)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "百度首页快照过滤："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 113)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(89, 12)
        Me.Label20.TabIndex = 62
        Me.Label20.Text = "谷歌收录过滤："
        '
        'ComboBox15
        '
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Items.AddRange(New Object() {"=", ">", "<"})
        Me.ComboBox15.Location = New System.Drawing.Point(100, 75)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(29, 20)
        Me.ComboBox15.TabIndex = 52
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 78)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 12)
        Me.Label19.TabIndex = 61
        Me.Label19.Text = "百度收录过滤："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(12, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 12)
        Me.Label18.TabIndex = 60
        Me.Label18.Text = "Alexa过滤："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 59
        Me.Label17.Text = "PR过滤："
        '
        'Button27
        '
        Me.Button27.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button27.Location = New System.Drawing.Point(46, 171)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(83, 25)
        Me.Button27.TabIndex = 58
        Me.Button27.Text = "还原"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button24.Location = New System.Drawing.Point(154, 171)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(83, 25)
        Me.Button24.TabIndex = 57
        Me.Button24.Text = "开始过滤"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'ComboBox17
        '
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Items.AddRange(New Object() {"", "三天之内", "一周之内", "一月之内"})
        Me.ComboBox17.Location = New System.Drawing.Point(135, 141)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(93, 20)
        Me.ComboBox17.TabIndex = 56
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(135, 108)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(93, 21)
        Me.TextBox7.TabIndex = 55
        '
        'ComboBox16
        '
        Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Items.AddRange(New Object() {"=", ">", "<"})
        Me.ComboBox16.Location = New System.Drawing.Point(100, 108)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(29, 20)
        Me.ComboBox16.TabIndex = 54
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(135, 75)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(93, 21)
        Me.TextBox6.TabIndex = 53
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(135, 44)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(93, 21)
        Me.TextBox5.TabIndex = 51
        '
        'ComboBox14
        '
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Items.AddRange(New Object() {"=", ">", "<"})
        Me.ComboBox14.Location = New System.Drawing.Point(100, 44)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(29, 20)
        Me.ComboBox14.TabIndex = 50
        '
        'compr1
        '
        Me.compr1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.compr1.FormattingEnabled = True
        Me.compr1.Items.AddRange(New Object() {"=", ">", "<"})
        Me.compr1.Location = New System.Drawing.Point(71, 16)
        Me.compr1.Name = "compr1"
        Me.compr1.Size = New System.Drawing.Size(29, 20)
        Me.compr1.TabIndex = 48
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CheckBox19)
        Me.GroupBox8.Controls.Add(Me.CheckBox15)
        Me.GroupBox8.Controls.Add(Me.CheckBox14)
        Me.GroupBox8.Controls.Add(Me.CheckBox13)
        Me.GroupBox8.Controls.Add(Me.CheckBox12)
        Me.GroupBox8.Controls.Add(Me.CheckBox11)
        Me.GroupBox8.Controls.Add(Me.CheckBox10)
        Me.GroupBox8.Location = New System.Drawing.Point(21, 389)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(281, 67)
        Me.GroupBox8.TabIndex = 41
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "显示信息"
        Me.GroupBox8.Visible = False
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Location = New System.Drawing.Point(155, 42)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(114, 16)
        Me.CheckBox19.TabIndex = 41
        Me.CheckBox19.Text = "强制更新SEO指数"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(72, 42)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox15.TabIndex = 40
        Me.CheckBox15.Text = "谷歌收录"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(54, 16)
        Me.CheckBox14.TabIndex = 39
        Me.CheckBox14.Text = "Alexa"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(186, 20)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox13.TabIndex = 38
        Me.CheckBox13.Text = "百度首页快照"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(108, 20)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox12.TabIndex = 37
        Me.CheckBox12.Text = "百度收录"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(72, 20)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox11.TabIndex = 36
        Me.CheckBox11.Text = "PR"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(6, 20)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox10.TabIndex = 35
        Me.CheckBox10.Text = "站长QQ"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button49)
        Me.GroupBox7.Controls.Add(Me.Button23)
        Me.GroupBox7.Controls.Add(Me.ComboBox13)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.ComboBox12)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.ListView9)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 13)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(281, 242)
        Me.GroupBox7.TabIndex = 34
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "链接市场数据源"
        '
        'Button49
        '
        Me.Button49.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button49.Location = New System.Drawing.Point(47, 208)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(90, 25)
        Me.Button49.TabIndex = 50
        Me.Button49.Text = "停止搜索"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button23.Location = New System.Drawing.Point(148, 208)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(90, 25)
        Me.Button23.TabIndex = 49
        Me.Button23.Text = "开始搜索"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'ComboBox13
        '
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Items.AddRange(New Object() {"交换", "出售", "求购"})
        Me.ComboBox13.Location = New System.Drawing.Point(72, 184)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(62, 20)
        Me.ComboBox13.TabIndex = 31
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 187)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "链接性质："
        '
        'ComboBox12
        '
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Items.AddRange(New Object() {"交换", "出售", "交换"})
        Me.ComboBox12.Location = New System.Drawing.Point(24, 213)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(84, 20)
        Me.ComboBox12.TabIndex = 29
        Me.ComboBox12.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 221)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "链接分类："
        Me.Label10.Visible = False
        '
        'ListView9
        '
        Me.ListView9.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader37, Me.ColumnHeader38})
        Me.ListView9.FullRowSelect = True
        Me.ListView9.Location = New System.Drawing.Point(6, 20)
        Me.ListView9.Name = "ListView9"
        Me.ListView9.Size = New System.Drawing.Size(269, 158)
        Me.ListView9.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.ListView9, "单击列表选择网站，双击列表修改网站")
        Me.ListView9.UseCompatibleStateImageBehavior = False
        Me.ListView9.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "网站URL"
        Me.ColumnHeader37.Width = 128
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "网站名称"
        Me.ColumnHeader38.Width = 84
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Splitter3.Location = New System.Drawing.Point(203, 3)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(6, 594)
        Me.Splitter3.TabIndex = 4
        Me.Splitter3.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.TextBox28)
        Me.Panel5.Controls.Add(Me.Label64)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Controls.Add(Me.PictureBox8)
        Me.Panel5.Controls.Add(Me.Label53)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.PictureBox3)
        Me.Panel5.Controls.Add(Me.TreeView4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(200, 594)
        Me.Panel5.TabIndex = 3
        '
        'TextBox28
        '
        Me.TextBox28.BackColor = System.Drawing.Color.White
        Me.TextBox28.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox28.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox28.Location = New System.Drawing.Point(7, 204)
        Me.TextBox28.Multiline = True
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.ReadOnly = True
        Me.TextBox28.Size = New System.Drawing.Size(182, 230)
        Me.TextBox28.TabIndex = 11
        Me.TextBox28.Text = "本工具包含了共七大类涵盖中英文网站的共计一万多个可以获取外链的网站资源。站长们可以根据自己" & _
            "的网站特性，挑选合适的资源快速增加外链。特别提醒：此功能只是提供获取外链的资源的网址，并不提供针对" & _
            "这些网址的群发服务。"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label64.Location = New System.Drawing.Point(32, 171)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(107, 12)
        Me.Label64.TabIndex = 10
        Me.Label64.Text = "外链拓展-功能介绍"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel9.Location = New System.Drawing.Point(2, 190)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(188, 6)
        Me.Panel9.TabIndex = 9
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(7, 170)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox8.TabIndex = 8
        Me.PictureBox8.TabStop = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label53.Location = New System.Drawing.Point(32, 36)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(57, 12)
        Me.Label53.TabIndex = 3
        Me.Label53.Text = "外链拓展"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel6.Location = New System.Drawing.Point(2, 52)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(188, 6)
        Me.Panel6.TabIndex = 2
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(7, 35)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'TreeView4
        '
        Me.TreeView4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView4.HideSelection = False
        Me.TreeView4.ImageIndex = 0
        Me.TreeView4.ImageList = Me.ImageList1
        Me.TreeView4.Location = New System.Drawing.Point(-5, 65)
        Me.TreeView4.Name = "TreeView4"
        TreeNode23.ImageIndex = 0
        TreeNode23.Name = "node0"
        TreeNode23.SelectedImageIndex = 1
        TreeNode23.Text = "外链资源库"
        TreeNode24.ImageIndex = 0
        TreeNode24.Name = "node2"
        TreeNode24.SelectedImageIndex = 1
        TreeNode24.Text = "友链市场"
        Me.TreeView4.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode23, TreeNode24})
        Me.TreeView4.SelectedImageIndex = 0
        Me.TreeView4.Size = New System.Drawing.Size(198, 99)
        Me.TreeView4.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.status1, Me.status2, Me.statuspg, Me.status3, Me.status4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 681)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1131, 26)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "OK"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 21)
        '
        'status1
        '
        Me.status1.AutoSize = False
        Me.status1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.status1.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.status1.Name = "status1"
        Me.status1.Size = New System.Drawing.Size(120, 21)
        Me.status1.Text = "就绪"
        '
        'status2
        '
        Me.status2.AutoSize = False
        Me.status2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.status2.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.status2.Name = "status2"
        Me.status2.Size = New System.Drawing.Size(250, 21)
        '
        'statuspg
        '
        Me.statuspg.Name = "statuspg"
    End Sub

End Class
End Namespace
