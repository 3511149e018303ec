Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("数据库管理", 0, 1)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("数据库备份", 0, 1)
        Button69.Location = New System.Drawing.Point(672, 271)
        Button69.Name = "Button69"
        Button69.Size = New System.Drawing.Size(69, 25)
        Button69.TabIndex = 21
        Button69.Text = "导出数据"
        Button69.UseVisualStyleBackColor = True
        GroupBox19.Controls.Add(Me.Button65)
        GroupBox19.Controls.Add(Me.Button66)
        GroupBox19.Controls.Add(Me.TextBox18)
        GroupBox19.Controls.Add(Me.ComboBox12)
        GroupBox19.Controls.Add(Me.Label54)
        GroupBox19.Controls.Add(Me.TextBox19)
        GroupBox19.Controls.Add(Me.ComboBox13)
        GroupBox19.Controls.Add(Me.Label55)
        GroupBox19.Controls.Add(Me.TextBox20)
        GroupBox19.Controls.Add(Me.ComboBox14)
        GroupBox19.Controls.Add(Me.Label56)
        GroupBox19.Controls.Add(Me.TextBox26)
        GroupBox19.Controls.Add(Me.ComboBox15)
        GroupBox19.Controls.Add(Me.Label57)
        GroupBox19.Controls.Add(Me.TextBox27)
        GroupBox19.Controls.Add(Me.ComboBox16)
        GroupBox19.Controls.Add(Me.Label58)
        GroupBox19.Controls.Add(Me.Label59)
        GroupBox19.Location = New System.Drawing.Point(6, 154)
        GroupBox19.Name = "GroupBox19"
        GroupBox19.Size = New System.Drawing.Size(227, 197)
        GroupBox19.TabIndex = 18
        GroupBox19.TabStop = False
        GroupBox19.Text = "数据库过滤"
        Button65.Location = New System.Drawing.Point(126, 166)
        Button65.Name = "Button65"
        Button65.Size = New System.Drawing.Size(73, 25)
        Button65.TabIndex = 23
        Button65.Text = "开始过滤"
        Button65.UseVisualStyleBackColor = True
        Button66.Location = New System.Drawing.Point(32, 166)
        Button66.Name = "Button66"
        Button66.Size = New System.Drawing.Size(63, 25)
        Button66.TabIndex = 22
        Button66.Text = "还原"
        Button66.UseVisualStyleBackColor = True
        TextBox18.Location = New System.Drawing.Point(146, 135)
        TextBox18.Name = "TextBox18"
        TextBox18.Size = New System.Drawing.Size(75, 21)
        TextBox18.TabIndex = 21
        ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox12.FormattingEnabled = True
        ComboBox12.Location = New System.Drawing.Point(91, 135)
        ComboBox12.Name = "ComboBox12"
        ComboBox12.Size = New System.Drawing.Size(49, 20)
        ComboBox12.TabIndex = 20
        Label54.AutoSize = True
        Label54.ForeColor = System.Drawing.Color.Black
        Label54.Location = New System.Drawing.Point(6, 139)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(89, 12)
        Label54.TabIndex = 19
        Label54.Text = "百度优化指数："
        TextBox19.Location = New System.Drawing.Point(146, 109)
        TextBox19.Name = "TextBox19"
        TextBox19.Size = New System.Drawing.Size(75, 21)
        TextBox19.TabIndex = 18
        ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox13.FormattingEnabled = True
        ComboBox13.Location = New System.Drawing.Point(91, 109)
        ComboBox13.Name = "ComboBox13"
        ComboBox13.Size = New System.Drawing.Size(49, 20)
        ComboBox13.TabIndex = 17
        Label55.AutoSize = True
        Label55.ForeColor = System.Drawing.Color.Black
        Label55.Location = New System.Drawing.Point(18, 112)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(77, 12)
        Label55.TabIndex = 16
        Label55.Text = "昨日搜索量："
        TextBox20.Location = New System.Drawing.Point(146, 83)
        TextBox20.Name = "TextBox20"
        TextBox20.Size = New System.Drawing.Size(75, 21)
        TextBox20.TabIndex = 15
        ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox14.FormattingEnabled = True
        ComboBox14.Location = New System.Drawing.Point(91, 83)
        ComboBox14.Name = "ComboBox14"
        ComboBox14.Size = New System.Drawing.Size(49, 20)
        ComboBox14.TabIndex = 14
        Label56.AutoSize = True
        Label56.ForeColor = System.Drawing.Color.Black
        Label56.Location = New System.Drawing.Point(18, 86)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(77, 12)
        Label56.TabIndex = 13
        Label56.Text = "月均搜索量："
        TextBox26.Location = New System.Drawing.Point(146, 57)
        TextBox26.Name = "TextBox26"
        TextBox26.Size = New System.Drawing.Size(75, 21)
        TextBox26.TabIndex = 12
        ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox15.FormattingEnabled = True
        ComboBox15.Location = New System.Drawing.Point(91, 57)
        ComboBox15.Name = "ComboBox15"
        ComboBox15.Size = New System.Drawing.Size(49, 20)
        ComboBox15.TabIndex = 11
        Label57.AutoSize = True
        Label57.ForeColor = System.Drawing.Color.Black
        Label57.Location = New System.Drawing.Point(30, 60)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(65, 12)
        Label57.TabIndex = 10
        Label57.Text = "百度收录："
        TextBox27.Location = New System.Drawing.Point(146, 18)
        TextBox27.Name = "TextBox27"
        TextBox27.Size = New System.Drawing.Size(75, 21)
        TextBox27.TabIndex = 9
        ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox16.FormattingEnabled = True
        ComboBox16.Location = New System.Drawing.Point(91, 18)
        ComboBox16.Name = "ComboBox16"
        ComboBox16.Size = New System.Drawing.Size(49, 20)
        ComboBox16.TabIndex = 8
        Label58.AutoSize = True
        Label58.ForeColor = System.Drawing.Color.Black
        Label58.Location = New System.Drawing.Point(6, 22)
        Label58.Name = "Label58"
        Label58.Size = New System.Drawing.Size(89, 12)
        Label58.TabIndex = 7
        Label58.Text = "相关关键词中："
        Label59.AutoSize = True
        Label59.ForeColor = System.Drawing.Color.Maroon
        Label59.Location = New System.Drawing.Point(54, 42)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(131, 12)
        Label59.TabIndex = 6
        Label59.Text = "（多个关键词用#分开）"
        GroupBox18.Controls.Add(Me.Button98)
        GroupBox18.Controls.Add(Me.Button64)
        GroupBox18.Controls.Add(Me.CheckBox22)
        GroupBox18.Controls.Add(Me.CheckBox21)
        GroupBox18.Controls.Add(Me.CheckBox20)
        GroupBox18.Controls.Add(Me.Button63)
        GroupBox18.Location = New System.Drawing.Point(6, 21)
        GroupBox18.Name = "GroupBox18"
        GroupBox18.Size = New System.Drawing.Size(227, 127)
        GroupBox18.TabIndex = 11
        GroupBox18.TabStop = False
        GroupBox18.Text = "关键词设置"
        Button98.Location = New System.Drawing.Point(132, 87)
        Button98.Name = "Button98"
        Button98.Size = New System.Drawing.Size(82, 30)
        Button98.TabIndex = 7
        Button98.Text = "清空数据库"
        Button98.UseVisualStyleBackColor = True
        Button64.Location = New System.Drawing.Point(132, 14)
        Button64.Name = "Button64"
        Button64.Size = New System.Drawing.Size(82, 30)
        Button64.TabIndex = 6
        Button64.Text = "刷新数据库"
        Button64.UseVisualStyleBackColor = True
        CheckBox22.AutoSize = True
        CheckBox22.Location = New System.Drawing.Point(6, 92)
        CheckBox22.Name = "CheckBox22"
        CheckBox22.Size = New System.Drawing.Size(84, 16)
        CheckBox22.TabIndex = 5
        CheckBox22.Text = "更新选中项"
        CheckBox22.UseVisualStyleBackColor = True
        CheckBox21.AutoSize = True
        CheckBox21.Location = New System.Drawing.Point(6, 59)
        CheckBox21.Name = "CheckBox21"
        CheckBox21.Size = New System.Drawing.Size(120, 16)
        CheckBox21.TabIndex = 4
        CheckBox21.Text = "更新关键词搜索量"
        CheckBox21.UseVisualStyleBackColor = True
        CheckBox20.AutoSize = True
        CheckBox20.Location = New System.Drawing.Point(6, 28)
        CheckBox20.Name = "CheckBox20"
        CheckBox20.Size = New System.Drawing.Size(108, 16)
        CheckBox20.TabIndex = 3
        CheckBox20.Text = "更新关键词收录"
        CheckBox20.UseVisualStyleBackColor = True
        Button63.Location = New System.Drawing.Point(132, 51)
        Button63.Name = "Button63"
        Button63.Size = New System.Drawing.Size(82, 30)
        Button63.TabIndex = 1
        Button63.Text = "更新数据库"
        Button63.UseVisualStyleBackColor = True
        TabPage14.Location = New System.Drawing.Point(4, 22)
        TabPage14.Name = "TabPage14"
        TabPage14.Padding = New System.Windows.Forms.Padding(3)
        TabPage14.Size = New System.Drawing.Size(787, 568)
        TabPage14.TabIndex = 1
        TabPage14.Text = "数据库合并"
        TabPage14.UseVisualStyleBackColor = True
        Splitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Splitter3.Location = New System.Drawing.Point(203, 3)
        Splitter3.Name = "Splitter3"
        Splitter3.Size = New System.Drawing.Size(6, 594)
        Splitter3.TabIndex = 4
        Splitter3.TabStop = False
        Panel5.BackColor = System.Drawing.Color.White
        Panel5.Controls.Add(Me.TextBox28)
        Panel5.Controls.Add(Me.Label64)
        Panel5.Controls.Add(Me.Panel9)
        Panel5.Controls.Add(Me.PictureBox8)
        Panel5.Controls.Add(Me.Label53)
        Panel5.Controls.Add(Me.Panel6)
        Panel5.Controls.Add(Me.PictureBox3)
        Panel5.Controls.Add(Me.TreeView4)
        Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Panel5.Location = New System.Drawing.Point(3, 3)
        Panel5.Name = "Panel5"
        Panel5.Size = New System.Drawing.Size(200, 594)
        Panel5.TabIndex = 3
        TextBox28.BackColor = System.Drawing.Color.White
        TextBox28.BorderStyle = System.Windows.Forms.BorderStyle.None
        TextBox28.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        TextBox28.Location = New System.Drawing.Point(7, 204)
        TextBox28.Multiline = True
        TextBox28.Name = "TextBox28"
        TextBox28.ReadOnly = True
        TextBox28.Size = New System.Drawing.Size(182, 230)
        TextBox28.TabIndex = 11
        TextBox28.Text = "您可以将需要长期关注的关键词加入关键词数据库，在日后可以随时更新这些关键词的相关属性，进行研究对比等。软件提供三种加入关键词数据库的方式，第一种是长尾关键词查询的同时加入" & _
        "数据库，第二种是手工批量挤入，第三种是导入关键词列表的文本文件。"
        Label64.AutoSize = True
        Label64.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Label64.Location = New System.Drawing.Point(32, 171)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(119, 12)
        Label64.TabIndex = 10
        Label64.Text = "数据库管理-功能介绍"
        Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Panel9.Location = New System.Drawing.Point(2, 190)
        Panel9.Name = "Panel9"
        Panel9.Size = New System.Drawing.Size(188, 6)
        Panel9.TabIndex = 9
        PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        PictureBox8.Location = New System.Drawing.Point(7, 170)
        PictureBox8.Name = "PictureBox8"
        PictureBox8.Size = New System.Drawing.Size(16, 15)
        PictureBox8.TabIndex = 8
        PictureBox8.TabStop = False
        Label53.AutoSize = True
        Label53.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Label53.Location = New System.Drawing.Point(32, 43)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(83, 12)
        Label53.TabIndex = 3
        Label53.Text = "关键词数据库"
        Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Panel6.Location = New System.Drawing.Point(2, 62)
        Panel6.Name = "Panel6"
        Panel6.Size = New System.Drawing.Size(188, 6)
        Panel6.TabIndex = 2
        PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        PictureBox3.Location = New System.Drawing.Point(7, 42)
        PictureBox3.Name = "PictureBox3"
        PictureBox3.Size = New System.Drawing.Size(16, 15)
        PictureBox3.TabIndex = 1
        PictureBox3.TabStop = False
        TreeView4.BorderStyle = System.Windows.Forms.BorderStyle.None
        TreeView4.HideSelection = False
        TreeView4.ImageIndex = 0
        TreeView4.ImageList = Me.ImageList1
        TreeView4.Location = New System.Drawing.Point(-5, 71)
        TreeView4.Name = "TreeView4"
        TreeNode1.ImageIndex = 0
        TreeNode1.Name = "node0"
        TreeNode1.SelectedImageIndex = 1
        TreeNode1.Text = "数据库管理"
        TreeNode2.ImageIndex = 0
        TreeNode2.Name = "node2"
        TreeNode2.SelectedImageIndex = 1
        TreeNode2.Text = "数据库备份"
        TreeView4.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        TreeView4.SelectedImageIndex = 0
        TreeView4.Size = New System.Drawing.Size(198, 112)
        TreeView4.TabIndex = 0
        MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(250, Byte), Integer))
        MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系统设置ToolStripMenuItem, Me.文件FToolStripMenuItem, Me.AboutSoft, Me.工具TToolStripMenuItem, Me.帮助HToolStripMenuItem, Me.buyqq})
        MenuStrip2.Location = New System.Drawing.Point(0, 0)
        MenuStrip2.Name = "MenuStrip2"
        MenuStrip2.Size = New System.Drawing.Size(1016, 25)
        MenuStrip2.TabIndex = 16
        MenuStrip2.Text = "MenuStrip2"
        系统设置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.软件基本设置ToolStripMenuItem, Me.搜索引擎屏蔽设置ToolStripMenuItem, Me.在线升级, Me.ToolStripSeparator1, Me.系统基本设置ToolStripMenuItem})
        系统设置ToolStripMenuItem.Name = "系统设置ToolStripMenuItem"
        系统设置ToolStripMenuItem.Size = New System.Drawing.Size(83, 21)
        系统设置ToolStripMenuItem.Text = "系统设置(&S)"
        软件基本设置ToolStripMenuItem.Name = "软件基本设置ToolStripMenuItem"
        软件基本设置ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        软件基本设置ToolStripMenuItem.Text = "软件基本设置"
        搜索引擎屏蔽设置ToolStripMenuItem.Name = "搜索引擎屏蔽设置ToolStripMenuItem"
        搜索引擎屏蔽设置ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        搜索引擎屏蔽设置ToolStripMenuItem.Text = "搜索引擎屏蔽设置"
        在线升级.Name = "在线升级"
        在线升级.Size = New System.Drawing.Size(172, 22)
        在线升级.Text = "在线升级"
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        系统基本设置ToolStripMenuItem.Name = "系统基本设置ToolStripMenuItem"
        系统基本设置ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        系统基本设置ToolStripMenuItem.Text = "退出软件"
        文件FToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新建NToolStripMenuItem, Me.打开OToolStripMenuItem, Me.保存SToolStripMenuItem, Me.toolStripSeparator6, Me.打印PToolStripMenuItem})
        文件FToolStripMenuItem.Name = "文件FToolStripMenuItem"
        文件FToolStripMenuItem.Size = New System.Drawing.Size(82, 21)
        文件FToolStripMenuItem.Text = "软件功能(&F)"
        新建NToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.常规挖掘ToolStripMenuItem, Me.批量挖掘ToolStripMenuItem, Me.手工挖掘ToolStripMenuItem})
        新建NToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        新建NToolStripMenuItem.Name = "新建NToolStripMenuItem"
        新建NToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        新建NToolStripMenuItem.Text = "关键词挖掘"
        常规挖掘ToolStripMenuItem.Name = "常规挖掘ToolStripMenuItem"
        常规挖掘ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        常规挖掘ToolStripMenuItem.Text = "常规挖掘"
        批量挖掘ToolStripMenuItem.Name = "批量挖掘ToolStripMenuItem"
        批量挖掘ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        批量挖掘ToolStripMenuItem.Text = "批量挖掘"
        手工挖掘ToolStripMenuItem.Name = "手工挖掘ToolStripMenuItem"
        手工挖掘ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        手工挖掘ToolStripMenuItem.Text = "手工挖掘"
        打开OToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.百度指数查询ToolStripMenuItem, Me.百度竞争度分析ToolStripMenuItem, Me.关键词排名查询ToolStripMenuItem, Me.关键词对比分析ToolStripMenuItem, Me.百度热门关键词ToolStripMenuItem})
        打开OToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        打开OToolStripMenuItem.Name = "打开OToolStripMenuItem"
        打开OToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        打开OToolStripMenuItem.Text = "关键词工具"
        百度指数查询ToolStripMenuItem.Name = "百度指数查询ToolStripMenuItem"
        百度指数查询ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        百度指数查询ToolStripMenuItem.Text = "百度指数查询"
        百度竞争度分析ToolStripMenuItem.Name = "百度竞争度分析ToolStripMenuItem"
        百度竞争度分析ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        百度竞争度分析ToolStripMenuItem.Text = "关键词竞争度分析"
        关键词排名查询ToolStripMenuItem.Name = "关键词排名查询ToolStripMenuItem"
        关键词排名查询ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        关键词排名查询ToolStripMenuItem.Text = "关键词排名查询"
        关键词对比分析ToolStripMenuItem.Name = "关键词对比分析ToolStripMenuItem"
        关键词对比分析ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        关键词对比分析ToolStripMenuItem.Text = "关键词对比分析"
        百度热门关键词ToolStripMenuItem.Name = "百度热门关键词ToolStripMenuItem"
        百度热门关键词ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        百度热门关键词ToolStripMenuItem.Text = "百度热门关键词"
        保存SToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.数据库查询ToolStripMenuItem, Me.数据库备份ToolStripMenuItem})
        保存SToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        保存SToolStripMenuItem.Name = "保存SToolStripMenuItem"
        保存SToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        保存SToolStripMenuItem.Text = "关键词数据库"
        数据库查询ToolStripMenuItem.Name = "数据库查询ToolStripMenuItem"
        数据库查询ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        数据库查询ToolStripMenuItem.Text = "数据库管理"
        数据库备份ToolStripMenuItem.Name = "数据库备份ToolStripMenuItem"
        数据库备份ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        数据库备份ToolStripMenuItem.Text = "数据库备份"
        toolStripSeparator6.Name = "toolStripSeparator6"
        toolStripSeparator6.Size = New System.Drawing.Size(145, 6)
        打印PToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        打印PToolStripMenuItem.Name = "打印PToolStripMenuItem"
        打印PToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        打印PToolStripMenuItem.Text = "软件桌面"
        AboutSoft.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.关于软件, Me.官方网站, Me.ToolStripMenuItem2, Me.升级正式版ToolStripMenuItem})
        AboutSoft.Name = "AboutSoft"
        AboutSoft.Size = New System.Drawing.Size(84, 21)
        AboutSoft.Text = "关于软件(&A)"
        关于软件.Name = "关于软件"
        关于软件.Size = New System.Drawing.Size(136, 22)
        关于软件.Text = "关于软件"
        官方网站.Name = "官方网站"
        官方网站.Size = New System.Drawing.Size(136, 22)
        官方网站.Text = "官方网站"
        ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        ToolStripMenuItem2.Size = New System.Drawing.Size(133, 6)
        升级正式版ToolStripMenuItem.Name = "升级正式版ToolStripMenuItem"
        升级正式版ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        升级正式版ToolStripMenuItem.Text = "升级正式版"
        工具TToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.自定义CToolStripMenuItem, Me.选项OToolStripMenuItem})
        工具TToolStripMenuItem.Name = "工具TToolStripMenuItem"
        工具TToolStripMenuItem.Size = New System.Drawing.Size(85, 21)
        工具TToolStripMenuItem.Text = "软件帮助(&H)"
        自定义CToolStripMenuItem.Name = "自定义CToolStripMenuItem"
        自定义CToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        自定义CToolStripMenuItem.Text = "在线帮助"
        选项OToolStripMenuItem.Name = "选项OToolStripMenuItem"
        选项OToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        选项OToolStripMenuItem.Text = "意见和建议"
        帮助HToolStripMenuItem.Name = "帮助HToolStripMenuItem"
        帮助HToolStripMenuItem.Size = New System.Drawing.Size(60, 21)
        帮助HToolStripMenuItem.Text = "退出(&X)"
        buyqq.Name = "buyqq"
        buyqq.Size = New System.Drawing.Size(136, 21)
        buyqq.Text = "购买正式版联系QQ："
        NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        NotifyIcon1.Text = "t"
        NotifyIcon1.Visible = True
        ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout, Me.ToolStripMenuItem1, Me.mnuExit})
        ContextMenuStrip1.Name = "ContextMenuStrip1"
        ContextMenuStrip1.Size = New System.Drawing.Size(125, 54)
        mnuAbout.Name = "mnuAbout"
        mnuAbout.Size = New System.Drawing.Size(124, 22)
        mnuAbout.Text = "关于软件"
        ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        ToolStripMenuItem1.Size = New System.Drawing.Size(121, 6)
        mnuExit.Name = "mnuExit"
        mnuExit.Size = New System.Drawing.Size(124, 22)
        mnuExit.Text = "退出软件"
        GroupBox2.BackColor = System.Drawing.Color.WhiteSmoke
        GroupBox2.Controls.Add(Me.lblexp)
        GroupBox2.Controls.Add(Me.lblver)
        GroupBox2.Controls.Add(Me.lbluser)
        GroupBox2.Controls.Add(Me.Label4)
        GroupBox2.Controls.Add(Me.Label3)
        GroupBox2.Controls.Add(Me.Label1)
        GroupBox2.Location = New System.Drawing.Point(555, 25)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(426, 44)
        GroupBox2.TabIndex = 19
        GroupBox2.TabStop = False
        GroupBox2.Visible = False
        lblexp.AutoSize = True
        lblexp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(237, Byte), Integer))
        lblexp.Location = New System.Drawing.Point(341, 18)
        lblexp.Name = "lblexp"
        lblexp.Size = New System.Drawing.Size(0, 12)
        lblexp.TabIndex = 5
        lblver.AutoSize = True
        lblver.ForeColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(237, Byte), Integer))
        lblver.Location = New System.Drawing.Point(213, 18)
        lblver.Name = "lblver"
        lblver.Size = New System.Drawing.Size(0, 12)
        lblver.TabIndex = 4
        lbluser.AutoSize = True
        lbluser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(237, Byte), Integer))
        lbluser.Location = New System.Drawing.Point(71, 18)
        lbluser.Name = "lbluser"
        lbluser.Size = New System.Drawing.Size(0, 12)
        lbluser.TabIndex = 3
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(282, 18)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(53, 12)
        Label4.TabIndex = 2
        Label4.Text = "到期日期"
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(154, 18)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(53, 12)
        Label3.TabIndex = 1
        Label3.Text = "软件版本"
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(12, 18)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(53, 12)
        Label1.TabIndex = 0
        Label1.Text = "当前用户"
        ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3})
        ToolStrip1.Location = New System.Drawing.Point(0, 25)
        ToolStrip1.Name = "ToolStrip1"
        ToolStrip1.Size = New System.Drawing.Size(1016, 56)
        ToolStrip1.TabIndex = 21
        ToolStrip1.Text = "ToolStrip1"
        ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton1.Name = "ToolStripButton1"
        ToolStripButton1.Size = New System.Drawing.Size(72, 53)
        ToolStripButton1.Text = "关键词挖掘"
        ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton2.Name = "ToolStripButton2"
        ToolStripButton2.Size = New System.Drawing.Size(72, 53)
        ToolStripButton2.Text = "关键词工具"
        ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton3.Name = "ToolStripButton3"
        ToolStripButton3.Size = New System.Drawing.Size(84, 53)
        ToolStripButton3.Text = "关键词数据库"
        ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        OpenFileDialog1.FileName = "OpenFileDialog1"
        ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_recha1, Me.ToolStripSeparator2, Me.mnu_baiduindex, Me.mnu_baidus, Me.ToolStripSeparator3, Me.mnu_viewjzd, Me.mnu_adddb, Me.ToolStripSeparator4, Me.mnu_delkey})
        ContextMenuStrip2.Name = "ContextMenuStrip2"
        ContextMenuStrip2.Size = New System.Drawing.Size(209, 154)
        mnu_recha1.Name = "mnu_recha1"
        mnu_recha1.Size = New System.Drawing.Size(208, 22)
        mnu_recha1.Text = "重查当前项"
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New System.Drawing.Size(205, 6)
        mnu_baiduindex.Name = "mnu_baiduindex"
        mnu_baiduindex.Size = New System.Drawing.Size(208, 22)
        mnu_baiduindex.Text = "查看该关键词的百度指数"
        mnu_baidus.Name = "mnu_baidus"
        mnu_baidus.Size = New System.Drawing.Size(208, 22)
        mnu_baidus.Text = "查看该关键词的百度收录"
        ToolStripSeparator3.Name = "ToolStripSeparator3"
        ToolStripSeparator3.Size = New System.Drawing.Size(205, 6)
        mnu_viewjzd.Name = "mnu_viewjzd"
        mnu_viewjzd.Size = New System.Drawing.Size(208, 22)
        mnu_viewjzd.Text = "分析该关键词的竞争度"
        mnu_adddb.Name = "mnu_adddb"
        mnu_adddb.Size = New System.Drawing.Size(208, 22)
        mnu_adddb.Text = "加入该关键词至数据库"
        ToolStripSeparator4.Name = "ToolStripSeparator4"
        ToolStripSeparator4.Size = New System.Drawing.Size(205, 6)
        mnu_delkey.Name = "mnu_delkey"
        mnu_delkey.Size = New System.Drawing.Size(208, 22)
        mnu_delkey.Text = "删除当前项"
        ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_exportTxt, Me.mnu_exportHtm, Me.mnu_exportExcel, Me.ToolStripSeparator5, Me.mnu_exportSel, Me.mnu_exportKey})
        ContextMenuStrip3.Name = "ContextMenuStrip2"
        ContextMenuStrip3.Size = New System.Drawing.Size(149, 120)
        mnu_exportTxt.Name = "mnu_exportTxt"
        mnu_exportTxt.Size = New System.Drawing.Size(148, 22)
        mnu_exportTxt.Text = "导出为Txt"
        mnu_exportHtm.Name = "mnu_exportHtm"
        mnu_exportHtm.Size = New System.Drawing.Size(148, 22)
        mnu_exportHtm.Text = "导出为Html"
        mnu_exportExcel.Name = "mnu_exportExcel"
        mnu_exportExcel.Size = New System.Drawing.Size(148, 22)
        mnu_exportExcel.Text = "导出为Excel"
        ToolStripSeparator5.Name = "ToolStripSeparator5"
        ToolStripSeparator5.Size = New System.Drawing.Size(145, 6)
        mnu_exportSel.Name = "mnu_exportSel"
        mnu_exportSel.Size = New System.Drawing.Size(148, 22)
        mnu_exportSel.Text = "导出选中项"
        mnu_exportKey.Name = "mnu_exportKey"
        mnu_exportKey.Size = New System.Drawing.Size(148, 22)
        mnu_exportKey.Text = "只导出关键词"
        ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ExportTxt1, Me.mnu_ExportHtm1, Me.mnu_ExportExcel1})
        ContextMenuStrip4.Name = "ContextMenuStrip2"
        ContextMenuStrip4.Size = New System.Drawing.Size(142, 70)
        mnu_ExportTxt1.Name = "mnu_ExportTxt1"
        mnu_ExportTxt1.Size = New System.Drawing.Size(141, 22)
        mnu_ExportTxt1.Text = "导出为Txt"
        mnu_ExportHtm1.Name = "mnu_ExportHtm1"
        mnu_ExportHtm1.Size = New System.Drawing.Size(141, 22)
        mnu_ExportHtm1.Text = "导出为Html"
        mnu_ExportExcel1.Name = "mnu_ExportExcel1"
        mnu_ExportExcel1.Size = New System.Drawing.Size(141, 22)
        mnu_ExportExcel1.Text = "导出为Excel"
        ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_selduibi, Me.mnu_seldb})
        ContextMenuStrip5.Name = "ContextMenuStrip2"
        ContextMenuStrip5.Size = New System.Drawing.Size(173, 48)
        mnu_selduibi.Name = "mnu_selduibi"
        mnu_selduibi.Size = New System.Drawing.Size(172, 22)
        mnu_selduibi.Text = "关键词对比"
        mnu_seldb.Name = "mnu_seldb"
        mnu_seldb.Size = New System.Drawing.Size(172, 22)
        mnu_seldb.Text = "加入关键词数据库"
        ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_autosave, Me.mnu_autosaveset})
        ContextMenuStrip6.Name = "ContextMenuStrip2"
        ContextMenuStrip6.Size = New System.Drawing.Size(149, 48)
        mnu_autosave.Name = "mnu_autosave"
        mnu_autosave.Size = New System.Drawing.Size(148, 22)
        mnu_autosave.Text = "启用自动保存"
        mnu_autosaveset.Name = "mnu_autosaveset"
        mnu_autosaveset.Size = New System.Drawing.Size(148, 22)
        mnu_autosaveset.Text = "自动保存设置"
        NotifyIcon2.Text = "NotifyIcon2"
        NotifyIcon2.Visible = True
        Timer6.Enabled = True
        Timer6.Interval = 60000
        Timer7.Enabled = True
        Timer9.Interval = 2000
        Timer10.Interval = 3000
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 637)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.Text = "百度关键词助手V5.0_免费版_站神软件"
        StatusStrip1.ResumeLayout(False)
        StatusStrip1.PerformLayout()
        TabPage2.ResumeLayout(False)
        TabControl2.ResumeLayout(False)
        TabPage3.ResumeLayout(False)
        TabPage3.PerformLayout()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        GroupBox4.ResumeLayout(False)
        GroupBox4.PerformLayout()
        GroupBox3.ResumeLayout(False)
        GroupBox3.PerformLayout()
        TabPage4.ResumeLayout(False)
        TabPage4.PerformLayout()
        GroupBox6.ResumeLayout(False)
        GroupBox6.PerformLayout()
        GroupBox5.ResumeLayout(False)
        GroupBox5.PerformLayout()
        TabPage15.ResumeLayout(False)
        TabPage15.PerformLayout()
        CType(PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox20.ResumeLayout(False)
        GroupBox20.PerformLayout()
        GroupBox22.ResumeLayout(False)
        GroupBox22.PerformLayout()
        CType(NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox21.ResumeLayout(False)
        GroupBox21.PerformLayout()
        TabPage16.ResumeLayout(False)
        TabPage16.PerformLayout()
        CType(PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox23.ResumeLayout(False)
        GroupBox23.PerformLayout()
        GroupBox24.ResumeLayout(False)
        GroupBox24.PerformLayout()
        GroupBox25.ResumeLayout(False)
        GroupBox25.PerformLayout()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        CType(PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        TabPage5.ResumeLayout(False)
        TabControl3.ResumeLayout(False)
        TabPage7.ResumeLayout(False)
        TabPage7.PerformLayout()
        TabPage8.ResumeLayout(False)
        TabPage8.PerformLayout()
        GroupBox10.ResumeLayout(False)
        GroupBox10.PerformLayout()
        GroupBox9.ResumeLayout(False)
        GroupBox9.PerformLayout()
        TabPage9.ResumeLayout(False)
        TabPage9.PerformLayout()
        GroupBox17.ResumeLayout(False)
        GroupBox15.ResumeLayout(False)
        GroupBox14.ResumeLayout(False)
        GroupBox13.ResumeLayout(False)
        GroupBox12.ResumeLayout(False)
        GroupBox11.ResumeLayout(False)
        GroupBox11.PerformLayout()
        TabPage10.ResumeLayout(False)
        TabPage10.PerformLayout()
        CType(PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage11.ResumeLayout(False)
        TabPage11.PerformLayout()
        GroupBox16.ResumeLayout(False)
        GroupBox16.PerformLayout()
        Panel3.ResumeLayout(False)
        Panel3.PerformLayout()
        CType(PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage12.ResumeLayout(False)
        TabControl4.ResumeLayout(False)
        TabPage13.ResumeLayout(False)
        GroupBox19.ResumeLayout(False)
        GroupBox19.PerformLayout()
        GroupBox18.ResumeLayout(False)
        GroupBox18.PerformLayout()
        Panel5.ResumeLayout(False)
        Panel5.PerformLayout()
        CType(PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        MenuStrip2.ResumeLayout(False)
        MenuStrip2.PerformLayout()
        ContextMenuStrip1.ResumeLayout(False)
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        ToolStrip1.ResumeLayout(False)
        ToolStrip1.PerformLayout()
        ContextMenuStrip2.ResumeLayout(False)
        ContextMenuStrip3.ResumeLayout(False)
        ContextMenuStrip4.ResumeLayout(False)
        ContextMenuStrip5.ResumeLayout(False)
        ContextMenuStrip6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
