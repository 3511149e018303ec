Imports System.Web
Imports System.Drawing
Imports Microsoft.Win32
Imports System.Management
Imports System.Timers
Imports LinkBase
Imports System.Data.OleDb
Imports ListViewItemComparer
Imports System.Web.HttpUtility

Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ColumnHeader33.Text = "本站链接信息"
        Me.ColumnHeader33.Width = 120
        Me.ColumnHeader34.Text = "本站链接的位置"
        Me.ColumnHeader34.Width = 80
        Me.ColumnHeader18.Text = "NoFollow检测"
        Me.Button46.Location = New System.Drawing.Point(548, 346)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(100, 25)
        Me.Button46.TabIndex = 38
        Me.Button46.Text = "检测项目设置"
        Me.Button46.UseVisualStyleBackColor = True
        Me.Button46.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(451, 346)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(91, 25)
        Me.Button6.TabIndex = 37
        Me.Button6.Text = "导出Excel"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(354, 346)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(91, 25)
        Me.Button7.TabIndex = 36
        Me.Button7.Text = "导出Htm"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(256, 346)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(91, 25)
        Me.Button26.TabIndex = 35
        Me.Button26.Text = "导出Txt"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.NumericUpDown6)
        Me.GroupBox24.Controls.Add(Me.Label9)
        Me.GroupBox24.Controls.Add(Me.CheckBox7)
        Me.GroupBox24.Controls.Add(Me.CheckBox1)
        Me.GroupBox24.Controls.Add(Me.TextBox4)
        Me.GroupBox24.Controls.Add(Me.TextBox3)
        Me.GroupBox24.Controls.Add(Me.Label35)
        Me.GroupBox24.Controls.Add(Me.TextBox2)
        Me.GroupBox24.Controls.Add(Me.RadioButton5)
        Me.GroupBox24.Controls.Add(Me.RadioButton4)
        Me.GroupBox24.Controls.Add(Me.RadioButton3)
        Me.GroupBox24.Controls.Add(Me.Label32)
        Me.GroupBox24.Controls.Add(Me.Label33)
        Me.GroupBox24.Location = New System.Drawing.Point(6, 99)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(244, 314)
        Me.GroupBox24.TabIndex = 33
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "检测设置"
        '
        'NumericUpDown6
        '
        Me.NumericUpDown6.Location = New System.Drawing.Point(76, 272)
        Me.NumericUpDown6.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(34, 21)
        Me.NumericUpDown6.TabIndex = 48
        Me.NumericUpDown6.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(5, 277)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "检测线程："
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(7, 246)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox7.TabIndex = 35
        Me.CheckBox7.Text = "同步显示链接锚文本"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(8, 224)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox1.TabIndex = 34
        Me.CheckBox1.Text = "子域名算作外链"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(31, 69)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(201, 119)
        Me.TextBox4.TabIndex = 33
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(77, 93)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(155, 21)
        Me.TextBox3.TabIndex = 32
        Me.TextBox3.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(17, 96)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 31
        Me.Label35.Text = "结束链接："
        Me.Label35.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(77, 66)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(155, 21)
        Me.TextBox2.TabIndex = 30
        Me.TextBox2.Visible = False
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 47)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton5.TabIndex = 29
        Me.RadioButton5.Text = "检测指定的链接"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(8, 47)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(131, 16)
        Me.RadioButton4.TabIndex = 28
        Me.RadioButton4.Text = "检测指定范围的链接"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(8, 25)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(143, 16)
        Me.RadioButton3.TabIndex = 27
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "检测页面上所有的友链"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(17, 69)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 12)
        Me.Label32.TabIndex = 24
        Me.Label32.Text = "起始链接："
        Me.Label32.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(35, 191)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(197, 12)
        Me.Label33.TabIndex = 19
        Me.Label33.Text = "每行输入一个要检测的友情链接网址"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Button18)
        Me.GroupBox23.Controls.Add(Me.ComboBox1)
        Me.GroupBox23.Controls.Add(Me.Button25)
        Me.GroupBox23.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(244, 78)
        Me.GroupBox23.TabIndex = 32
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "检测网站"
        '
        'Button18
        '
        Me.Button18.Enabled = False
        Me.Button18.Location = New System.Drawing.Point(62, 46)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(85, 25)
        Me.Button18.TabIndex = 25
        Me.Button18.Text = "结束检测"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2", "5", "10"})
        Me.ComboBox1.Location = New System.Drawing.Point(8, 20)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(230, 20)
        Me.ComboBox1.TabIndex = 23
        '
        'Button25
        '
        Me.Button25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button25.Location = New System.Drawing.Point(153, 46)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(85, 25)
        Me.Button25.TabIndex = 1
        Me.Button25.Text = "开始检测"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.White
        Me.TabPage8.Controls.Add(Me.CheckBox20)
        Me.TabPage8.Controls.Add(Me.Button17)
        Me.TabPage8.Controls.Add(Me.Button65)
        Me.TabPage8.Controls.Add(Me.Button66)
        Me.TabPage8.Controls.Add(Me.Label22)
        Me.TabPage8.Controls.Add(Me.ComboBox2)
        Me.TabPage8.Controls.Add(Me.ListView17)
        Me.TabPage8.Controls.Add(Me.Button28)
        Me.TabPage8.Controls.Add(Me.Button47)
        Me.TabPage8.Controls.Add(Me.Button31)
        Me.TabPage8.Controls.Add(Me.Button32)
        Me.TabPage8.Controls.Add(Me.Button33)
        Me.TabPage8.Controls.Add(Me.GroupBox9)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(891, 568)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "网站外链分析"
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Location = New System.Drawing.Point(478, 15)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox20.TabIndex = 53
        Me.CheckBox20.Text = "同步检测PR"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(206, 507)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(91, 25)
        Me.Button17.TabIndex = 52
        Me.Button17.Text = "导出Excel"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button65
        '
        Me.Button65.Location = New System.Drawing.Point(109, 507)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(91, 25)
        Me.Button65.TabIndex = 51
        Me.Button65.Text = "导出Htm"
        Me.Button65.UseVisualStyleBackColor = True
        '
        'Button66
        '
        Me.Button66.Location = New System.Drawing.Point(11, 507)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(91, 25)
        Me.Button66.TabIndex = 50
        Me.Button66.Text = "导出Txt"
        Me.Button66.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(20, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 12)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "检测网址："
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"1", "2", "5", "10"})
        Me.ComboBox2.Location = New System.Drawing.Point(91, 14)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(274, 20)
        Me.ComboBox2.TabIndex = 22
        '
        'ListView17
        '
        Me.ListView17.CheckBoxes = True
        Me.ListView17.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader113, Me.ColumnHeader119, Me.ColumnHeader121})
        Me.ListView17.FullRowSelect = True
        Me.ListView17.Location = New System.Drawing.Point(12, 43)
        Me.ListView17.Name = "ListView17"
        Me.ListView17.Size = New System.Drawing.Size(811, 458)
        Me.ListView17.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.ListView17, "双击打开友链网址")
        Me.ListView17.UseCompatibleStateImageBehavior = False
        Me.ListView17.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader113
        '
        Me.ColumnHeader113.Text = "外链网站"
        Me.ColumnHeader113.Width = 157
        '
        'ColumnHeader119
        '
        Me.ColumnHeader119.Text = "锚文本"
        Me.ColumnHeader119.Width = 108
        '
        'ColumnHeader121
        '
        Me.ColumnHeader121.Text = "PR"
        Me.ColumnHeader121.Width = 38
        '
        'Button28
        '
        Me.Button28.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button28.Location = New System.Drawing.Point(374, 11)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(85, 25)
        Me.Button28.TabIndex = 1
        Me.Button28.Text = "开始检测"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(547, 345)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(100, 25)
        Me.Button47.TabIndex = 47
        Me.Button47.Text = "检测项目设置"
        Me.Button47.UseVisualStyleBackColor = True
        Me.Button47.Visible = False
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(450, 345)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(91, 25)
        Me.Button31.TabIndex = 46
        Me.Button31.Text = "导出Excel"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(353, 345)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(91, 25)
        Me.Button32.TabIndex = 45
        Me.Button32.Text = "导出Htm"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(256, 345)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(91, 25)
        Me.Button33.TabIndex = 44
        Me.Button33.Text = "导出Txt"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Panel14)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.PictureBox5)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.PictureBox7)
        Me.GroupBox9.Controls.Add(Me.CheckBox6)
        Me.GroupBox9.Controls.Add(Me.CheckBox5)
        Me.GroupBox9.Controls.Add(Me.CheckBox4)
        Me.GroupBox9.Controls.Add(Me.CheckBox8)
        Me.GroupBox9.Controls.Add(Me.CheckBox2)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 99)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(244, 230)
        Me.GroupBox9.TabIndex = 36
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "检测设置"
        Me.GroupBox9.Visible = False
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.ComboBox18)
        Me.Panel14.Controls.Add(Me.Button64)
        Me.Panel14.Controls.Add(Me.ComboBox7)
        Me.Panel14.Controls.Add(Me.Label16)
        Me.Panel14.Location = New System.Drawing.Point(16, 192)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(228, 32)
        Me.Panel14.TabIndex = 55
        Me.Panel14.Visible = False
        '
        'ComboBox18
        '
        Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Items.AddRange(New Object() {">", "=", "<"})
        Me.ComboBox18.Location = New System.Drawing.Point(57, 4)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(47, 20)
        Me.ComboBox18.TabIndex = 56
        '
        'Button64
        '
        Me.Button64.Location = New System.Drawing.Point(170, 1)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(52, 25)
        Me.Button64.TabIndex = 55
        Me.Button64.Text = "确定"
        Me.Button64.UseVisualStyleBackColor = True
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.ComboBox7.Location = New System.Drawing.Point(110, 4)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(51, 20)
        Me.ComboBox7.TabIndex = 54
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(3, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "PR过滤："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(124, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 12)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "未发现本站链接"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(145, 118)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 31)
        Me.PictureBox5.TabIndex = 53
        Me.PictureBox5.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(19, 152)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "发现本站链接"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(40, 118)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 31)
        Me.PictureBox7.TabIndex = 51
        Me.PictureBox7.TabStop = False
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(8, 72)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox6.TabIndex = 43
        Me.CheckBox6.Text = "同步显示链接锚文本"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(8, 96)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(216, 16)
        Me.CheckBox5.TabIndex = 42
        Me.CheckBox5.Text = "强制检测外链网页是否包含本站链接"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(8, 176)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox4.TabIndex = 41
        Me.CheckBox4.Text = "同时检测外链网站PR"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(8, 46)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(192, 16)
        Me.CheckBox8.TabIndex = 40
        Me.CheckBox8.Text = "自动聚合同一域名下的所有外链"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(8, 24)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(192, 16)
        Me.CheckBox2.TabIndex = 34
        Me.CheckBox2.Text = "忽略二级以上页面（内页）外链"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.White
        Me.TabPage9.Controls.Add(Me.ListView5)
        Me.TabPage9.Controls.Add(Me.Button45)
        Me.TabPage9.Controls.Add(Me.GroupBox29)
        Me.TabPage9.Controls.Add(Me.Button34)
        Me.TabPage9.Controls.Add(Me.Button35)
        Me.TabPage9.Controls.Add(Me.Button36)
        Me.TabPage9.Controls.Add(Me.GroupBox11)
        Me.TabPage9.Controls.Add(Me.GroupBox13)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(891, 568)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "整站网站死链接检测"
        '
        'ListView5
        '
        Me.ListView5.CheckBoxes = True
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23})
        Me.ListView5.FullRowSelect = True
        Me.ListView5.LabelEdit = True
        Me.ListView5.Location = New System.Drawing.Point(318, 13)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(506, 267)
        Me.ListView5.TabIndex = 78
        Me.ToolTip1.SetToolTip(Me.ListView5, "双击查看链接详细信息")
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "链接url"
        Me.ColumnHeader19.Width = 223
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "链接深度"
        Me.ColumnHeader20.Width = 71
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "链接状态"
        Me.ColumnHeader21.Width = 79
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "链入数"
        Me.ColumnHeader22.Width = 69
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "链出数"
        Me.ColumnHeader23.Width = 62
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(608, 292)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(100, 25)
        Me.Button45.TabIndex = 48
        Me.Button45.Text = "检测项目设置"
        Me.Button45.UseVisualStyleBackColor = True
        Me.Button45.Visible = False
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Button40)
        Me.GroupBox29.Controls.Add(Me.Button41)
        Me.GroupBox29.Controls.Add(Me.Button42)
        Me.GroupBox29.Controls.Add(Me.ListView12)
        Me.GroupBox29.Controls.Add(Me.ComboBox6)
        Me.GroupBox29.Controls.Add(Me.Label6)
        Me.GroupBox29.Controls.Add(Me.ComboBox5)
        Me.GroupBox29.Controls.Add(Me.Label2)
        Me.GroupBox29.Location = New System.Drawing.Point(6, 189)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(305, 298)
        Me.GroupBox29.TabIndex = 47
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "已检测死链接列表"
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(208, 262)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(70, 25)
        Me.Button40.TabIndex = 82
        Me.Button40.Text = "导出Excel"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(111, 262)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(70, 25)
        Me.Button41.TabIndex = 81
        Me.Button41.Text = "导出Htm"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(14, 262)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(69, 25)
        Me.Button42.TabIndex = 80
        Me.Button42.Text = "导出Txt"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'ListView12
        '
        Me.ListView12.CheckBoxes = True
        Me.ListView12.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader62})
        Me.ListView12.FullRowSelect = True
        Me.ListView12.LabelEdit = True
        Me.ListView12.Location = New System.Drawing.Point(6, 20)
        Me.ListView12.Name = "ListView12"
        Me.ListView12.Size = New System.Drawing.Size(293, 236)
        Me.ListView12.TabIndex = 79
        Me.ListView12.UseCompatibleStateImageBehavior = False
        Me.ListView12.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader62
        '
        Me.ColumnHeader62.Text = "链接url"
        Me.ColumnHeader62.Width = 266
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"所有链接", "所有死链接", "所有正常链接"})
        Me.ComboBox6.Location = New System.Drawing.Point(190, 314)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(62, 20)
        Me.ComboBox6.TabIndex = 38
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(118, 317)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 12)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "保存格式为："
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"所有链接", "所有死链接", "所有正常链接"})
        Me.ComboBox5.Location = New System.Drawing.Point(9, 314)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(103, 20)
        Me.ComboBox5.TabIndex = 36
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 299)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(221, 12)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "每个网站检测完毕后自动保存以下结果："
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(511, 292)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(91, 25)
        Me.Button34.TabIndex = 46
        Me.Button34.Text = "导出Excel"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(414, 292)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(91, 25)
        Me.Button35.TabIndex = 45
        Me.Button35.Text = "导出Htm"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.Location = New System.Drawing.Point(317, 292)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(91, 25)
        Me.Button36.TabIndex = 44
        Me.Button36.Text = "导出Txt"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CheckBox23)
        Me.GroupBox11.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox11.Controls.Add(Me.Label8)
        Me.GroupBox11.Controls.Add(Me.CheckBox16)
        Me.GroupBox11.Controls.Add(Me.NumericUpDown4)
        Me.GroupBox11.Controls.Add(Me.Label37)
        Me.GroupBox11.Location = New System.Drawing.Point(7, 96)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(305, 87)
        Me.GroupBox11.TabIndex = 39
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "检测设置"
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Location = New System.Drawing.Point(157, 56)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox23.TabIndex = 47
        Me.CheckBox23.Text = "同时显示链接文本"
        Me.CheckBox23.UseVisualStyleBackColor = True
        Me.CheckBox23.Visible = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(207, 18)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(34, 21)
        Me.NumericUpDown1.TabIndex = 46
        Me.NumericUpDown1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(145, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "检测线程："
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(8, 56)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox16.TabIndex = 43
        Me.CheckBox16.Text = "检测子域名下的链接"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Location = New System.Drawing.Point(68, 18)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(34, 21)
        Me.NumericUpDown4.TabIndex = 42
        Me.NumericUpDown4.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(6, 20)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 12)
        Me.Label37.TabIndex = 41
        Me.Label37.Text = "检测深度："
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Button16)
        Me.GroupBox13.Controls.Add(Me.ComboBox8)
        Me.GroupBox13.Controls.Add(Me.Button30)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(306, 75)
        Me.GroupBox13.TabIndex = 37
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "检测网站"
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button16.Location = New System.Drawing.Point(215, 46)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(85, 25)
        Me.Button16.TabIndex = 23
        Me.Button16.Text = "开始检测"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'ComboBox8
        '
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {"1", "2", "5", "10"})
        Me.ComboBox8.Location = New System.Drawing.Point(8, 20)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(292, 20)
        Me.ComboBox8.TabIndex = 22
        '
        'Button30
        '
        Me.Button30.Enabled = False
        Me.Button30.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button30.Location = New System.Drawing.Point(110, 46)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(85, 25)
        Me.Button30.TabIndex = 1
        Me.Button30.Text = "结束检测"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.White
        Me.TabPage10.Controls.Add(Me.Panel8)
        Me.TabPage10.Controls.Add(Me.Panel2)
        Me.TabPage10.Controls.Add(Me.GroupBox26)
        Me.TabPage10.Controls.Add(Me.GroupBox14)
        Me.TabPage10.Controls.Add(Me.GroupBox17)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(891, 568)
        Me.TabPage10.TabIndex = 3
        Me.TabPage10.Text = "整站链接结构分析"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Button13)
        Me.Panel8.Controls.Add(Me.Button11)
        Me.Panel8.Controls.Add(Me.ComboBox20)
        Me.Panel8.Controls.Add(Me.ComboBox19)
        Me.Panel8.Controls.Add(Me.Label36)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.ComboBox10)
        Me.Panel8.Location = New System.Drawing.Point(6, 371)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(229, 114)
        Me.Panel8.TabIndex = 65
        Me.Panel8.Visible = False
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(100, 61)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(64, 19)
        Me.Button13.TabIndex = 70
        Me.Button13.Text = "导出"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(100, 4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(64, 19)
        Me.Button11.TabIndex = 69
        Me.Button11.Text = "导出"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'ComboBox20
        '
        Me.ComboBox20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox20.FormattingEnabled = True
        Me.ComboBox20.Items.AddRange(New Object() {"1", "2", "5", "10"})
        Me.ComboBox20.Location = New System.Drawing.Point(17, 86)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New System.Drawing.Size(41, 20)
        Me.ComboBox20.TabIndex = 68
        '
        'ComboBox19
        '
        Me.ComboBox19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.Items.AddRange(New Object() {"1", "2", "5", "10"})
        Me.ComboBox19.Location = New System.Drawing.Point(64, 86)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(169, 20)
        Me.ComboBox19.TabIndex = 67
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(15, 64)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(89, 12)
        Me.Label36.TabIndex = 66
        Me.Label36.Text = "PR过滤列表表："
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(15, 7)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(77, 12)
        Me.Label39.TabIndex = 65
        Me.Label39.Text = "死链接列表："
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Items.AddRange(New Object() {"1", "2", "5", "10"})
        Me.ComboBox10.Location = New System.Drawing.Point(14, 29)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(219, 20)
        Me.ComboBox10.TabIndex = 64
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.Splitter6)
        Me.Panel2.Controls.Add(Me.Groupbox3)
        Me.Panel2.Location = New System.Drawing.Point(246, 14)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(635, 549)
        Me.Panel2.TabIndex = 64
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button44)
        Me.GroupBox4.Controls.Add(Me.Button48)
        Me.GroupBox4.Controls.Add(Me.Button43)
        Me.GroupBox4.Controls.Add(Me.ListView4)
        Me.GroupBox4.Controls.Add(Me.TreeView6)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(467, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(168, 549)
        Me.GroupBox4.TabIndex = 22
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "已检测死链接列表"
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(150, 507)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(76, 25)
        Me.Button44.TabIndex = 68
        Me.Button44.Text = "导出Excel"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(78, 507)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(66, 25)
        Me.Button48.TabIndex = 69
        Me.Button48.Text = "导出Htm"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(6, 507)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(66, 25)
        Me.Button43.TabIndex = 67
        Me.Button43.Text = "导出txt"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'ListView4
        '
        Me.ListView4.CheckBoxes = True
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12})
        Me.ListView4.FullRowSelect = True
        Me.ListView4.Location = New System.Drawing.Point(6, 20)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(159, 272)
        Me.ListView4.TabIndex = 66
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "链接url"
        Me.ColumnHeader12.Width = 120
        '
        'TreeView6
        '
        Me.TreeView6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView6.HideSelection = False
        Me.TreeView6.ImageIndex = 0
        Me.TreeView6.ImageList = Me.ImageList2
        Me.TreeView6.ItemHeight = 22
        Me.TreeView6.Location = New System.Drawing.Point(6, 21)
        Me.TreeView6.Name = "TreeView6"
        Me.TreeView6.SelectedImageIndex = 0
        Me.TreeView6.Size = New System.Drawing.Size(287, 480)
        Me.TreeView6.TabIndex = 65
        Me.TreeView6.Visible = False
        '
        'Splitter6
        '
        Me.Splitter6.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Splitter6.Location = New System.Drawing.Point(463, 0)
        Me.Splitter6.Name = "Splitter6"
        Me.Splitter6.Size = New System.Drawing.Size(4, 549)
        Me.Splitter6.TabIndex = 21
        Me.Splitter6.TabStop = False
        '
        'Groupbox3
        '
        Me.Groupbox3.Controls.Add(Me.Button15)
        Me.Groupbox3.Controls.Add(Me.TreeView1)
        Me.Groupbox3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Groupbox3.Location = New System.Drawing.Point(0, 0)
        Me.Groupbox3.Name = "Groupbox3"
        Me.Groupbox3.Size = New System.Drawing.Size(463, 549)
        Me.Groupbox3.TabIndex = 0
        Me.Groupbox3.TabStop = False
        Me.Groupbox3.Text = "整站链接结构"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(98, 507)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(237, 25)
        Me.Button15.TabIndex = 69
        Me.Button15.Text = "导出链接结构为Htm(可作为网站地图)"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 3
        Me.TreeView1.ImageList = Me.ImageList2
        Me.TreeView1.ItemHeight = 22
        Me.TreeView1.Location = New System.Drawing.Point(6, 20)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 3
        Me.TreeView1.Size = New System.Drawing.Size(451, 481)
        Me.TreeView1.TabIndex = 68
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Button10)
        Me.GroupBox26.Controls.Add(Me.Button9)
        Me.GroupBox26.Controls.Add(Me.Label42)
        Me.GroupBox26.Controls.Add(Me.PictureBox10)
        Me.GroupBox26.Controls.Add(Me.Label41)
        Me.GroupBox26.Controls.Add(Me.PictureBox9)
        Me.GroupBox26.Location = New System.Drawing.Point(6, 240)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(234, 125)
        Me.GroupBox26.TabIndex = 43
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "检测结果"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(121, 83)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(103, 25)
        Me.Button10.TabIndex = 61
        Me.Button10.Text = "收起链接树"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(6, 83)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(104, 25)
        Me.Button9.TabIndex = 60
        Me.Button9.Text = "展开链接树"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(128, 54)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(41, 12)
        Me.Label42.TabIndex = 50
        Me.Label42.Text = "死链接"
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(130, 20)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(32, 31)
        Me.PictureBox10.TabIndex = 49
        Me.PictureBox10.TabStop = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(23, 54)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 12)
        Me.Label41.TabIndex = 48
        Me.Label41.Text = "正常链接"
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(25, 20)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 31)
        Me.PictureBox9.TabIndex = 47
        Me.PictureBox9.TabStop = False
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.PictureBox1)
        Me.GroupBox14.Controls.Add(Me.CheckBox3)
        Me.GroupBox14.Controls.Add(Me.PictureBox4)
        Me.GroupBox14.Controls.Add(Me.CheckBox17)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown5)
        Me.GroupBox14.Controls.Add(Me.Label38)
        Me.GroupBox14.Controls.Add(Me.CheckBox18)
        Me.GroupBox14.Controls.Add(Me.CheckBox28)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 101)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(234, 133)
        Me.GroupBox14.TabIndex = 42
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "检测设置"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(137, 106)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 16)
        Me.PictureBox1.TabIndex = 46
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(116, 63)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox3.TabIndex = 45
        Me.CheckBox3.Text = "同步检测网页PR"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(144, 20)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(18, 16)
        Me.PictureBox4.TabIndex = 44
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(8, 76)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox17.TabIndex = 43
        Me.CheckBox17.Text = "检测子域名下网页"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.Location = New System.Drawing.Point(104, 17)
    End Sub
End Class

End Namespace
