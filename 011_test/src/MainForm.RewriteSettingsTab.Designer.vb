Partial Class MainForm
    Inherits System.Windows.Forms.Form
    
    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("超链接 <a>")
        Dim ListViewItem30 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("段落 <p>")
        Dim ListViewItem66 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("字体 <font>")
        Dim ListViewItem67 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("层 <div>")
        Dim ListViewItem68 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("字块 <span>")
        Dim ListViewItem69 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("图像 <img>")
        Dim ListViewItem70 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("脚本 <script>")
        Dim ListViewItem71 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("加粗 <b>")
        Dim ListViewItem72 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("换行 <br>")
        Dim ListViewItem73 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("H1 <h1>")
        Dim ListViewItem74 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("H2 <h2>")
        Dim ListViewItem75 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("H3 <h3>")
        Dim ListViewItem76 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("子框架 <iframe>")
        Dim ListViewItem77 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("所有 <*>")
        Me.Label3.Location = New System.Drawing.Point(154, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "软件版本"
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "当前用户"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage27)
        Me.TabControl1.Location = New System.Drawing.Point(0, 78)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1113, 567)
        Me.TabControl1.TabIndex = 26
        Me.TabPage1.Controls.Add(Me.WebBrowser5)
        Me.TabPage1.Controls.Add(Me.WebBrowser4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1105, 541)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "软件桌面"
        Me.TabPage1.UseVisualStyleBackColor = true
        Me.WebBrowser5.Location = New System.Drawing.Point(3410, 223)
        Me.WebBrowser5.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser5.Name = "WebBrowser5"
        Me.WebBrowser5.Size = New System.Drawing.Size(250, 250)
        Me.WebBrowser5.TabIndex = 4
        Me.WebBrowser4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.WebBrowser4.Location = New System.Drawing.Point(3, 150)
        Me.WebBrowser4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser4.Name = "WebBrowser4"
        Me.WebBrowser4.Size = New System.Drawing.Size(1099, 388)
        Me.WebBrowser4.TabIndex = 3
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Controls.Add(Me.Splitter1)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1105, 541)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "伪原创设置"
        Me.TabPage2.UseVisualStyleBackColor = true
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage28)
        Me.TabControl2.Controls.Add(Me.TabPage29)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(209, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(893, 535)
        Me.TabControl2.TabIndex = 4
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.Controls.Add(Me.GroupBox24)
        Me.TabPage6.Controls.Add(Me.GroupBox23)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(885, 509)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "TabPage6"
        Me.GroupBox24.Controls.Add(Me.Label223)
        Me.GroupBox24.Controls.Add(Me.Label132)
        Me.GroupBox24.Controls.Add(Me.TextBox60)
        Me.GroupBox24.Controls.Add(Me.TabControl8)
        Me.GroupBox24.Controls.Add(Me.txttitleid)
        Me.GroupBox24.Controls.Add(Me.Button75)
        Me.GroupBox24.Controls.Add(Me.oldtitle)
        Me.GroupBox24.Controls.Add(Me.Panel27)
        Me.GroupBox24.Controls.Add(Me.ComboBox55)
        Me.GroupBox24.Controls.Add(Me.CheckBox18)
        Me.GroupBox24.Controls.Add(Me.CheckBox17)
        Me.GroupBox24.Controls.Add(Me.Button80)
        Me.GroupBox24.Controls.Add(Me.Button76)
        Me.GroupBox24.Controls.Add(Me.Button79)
        Me.GroupBox24.Controls.Add(Me.Panel26)
        Me.GroupBox24.Controls.Add(Me.ListView13)
        Me.GroupBox24.Controls.Add(Me.Panel25)
        Me.GroupBox24.Controls.Add(Me.ComboBox58)
        Me.GroupBox24.Controls.Add(Me.Label137)
        Me.GroupBox24.Controls.Add(Me.CheckBox16)
        Me.GroupBox24.Controls.Add(Me.CheckBox15)
        Me.GroupBox24.Controls.Add(Me.ComboBox57)
        Me.GroupBox24.Controls.Add(Me.Label139)
        Me.GroupBox24.Controls.Add(Me.CheckBox14)
        Me.GroupBox24.Controls.Add(Me.CheckBox13)
        Me.GroupBox24.Controls.Add(Me.RadioButton1)
        Me.GroupBox24.Controls.Add(Me.RadioButton2)
        Me.GroupBox24.Controls.Add(Me.RadioButton3)
        Me.GroupBox24.Controls.Add(Me.Label133)
        Me.GroupBox24.Controls.Add(Me.Label136)
        Me.GroupBox24.Controls.Add(Me.ComboBox56)
        Me.GroupBox24.Controls.Add(Me.Label138)
        Me.GroupBox24.Location = New System.Drawing.Point(257, 13)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(625, 497)
        Me.GroupBox24.TabIndex = 3
        Me.GroupBox24.TabStop = false
        Me.GroupBox24.Text = "添加伪原创规则"
        Me.Label223.AutoSize = true
        Me.Label223.Location = New System.Drawing.Point(8, 22)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(65, 12)
        Me.Label223.TabIndex = 117
        Me.Label223.Text = "规则名称："
        Me.Label132.AutoSize = true
        Me.Label132.ForeColor = System.Drawing.Color.Blue
        Me.Label132.Location = New System.Drawing.Point(336, 22)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(53, 12)
        Me.Label132.TabIndex = 113
        Me.Label132.Text = "返回添加"
        Me.Label132.Visible = false
        Me.TextBox60.Location = New System.Drawing.Point(75, 19)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(165, 21)
        Me.TextBox60.TabIndex = 115
        Me.TabControl8.Controls.Add(Me.TabPage32)
        Me.TabControl8.Controls.Add(Me.TabPage33)
        Me.TabControl8.Controls.Add(Me.TabPage31)
        Me.TabControl8.Location = New System.Drawing.Point(6, 310)
        Me.TabControl8.Name = "TabControl8"
        Me.TabControl8.SelectedIndex = 0
        Me.TabControl8.Size = New System.Drawing.Size(435, 166)
        Me.TabControl8.TabIndex = 116
        Me.TabPage32.BackColor = System.Drawing.Color.White
        Me.TabPage32.Controls.Add(Me.ComboBox60)
        Me.TabPage32.Controls.Add(Me.Label142)
        Me.TabPage32.Controls.Add(Me.Label135)
        Me.TabPage32.Controls.Add(Me.TextBox59)
        Me.TabPage32.Controls.Add(Me.Label141)
        Me.TabPage32.Location = New System.Drawing.Point(4, 22)
        Me.TabPage32.Name = "TabPage32"
        Me.TabPage32.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage32.Size = New System.Drawing.Size(427, 140)
        Me.TabPage32.TabIndex = 2
        Me.TabPage32.Text = "内容中关键词加链接"
        Me.ComboBox60.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox60.FormattingEnabled = true
        Me.ComboBox60.Items.AddRange(New Object() {"替换内容中第一个符合的关键词", "替换内容中所有符合的关键词"})
        Me.ComboBox60.Location = New System.Drawing.Point(224, 97)
        Me.ComboBox60.Name = "ComboBox60"
        Me.ComboBox60.Size = New System.Drawing.Size(192, 20)
        Me.ComboBox60.TabIndex = 103
        Me.Label142.AutoSize = true
        Me.Label142.Location = New System.Drawing.Point(222, 82)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(89, 12)
        Me.Label142.TabIndex = 102
        Me.Label142.Text = "链接替换频率："
        Me.Label135.AutoSize = true
        Me.Label135.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label135.Location = New System.Drawing.Point(226, 27)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(173, 36)
        Me.Label135.TabIndex = 101
        Me.Label135.Text = "输入要替换链接的关键词列表，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "格式为：关键词#链接，如：" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "seo#www.seo.com (一行一" &
            "个)"
        Me.TextBox59.Location = New System.Drawing.Point(7, 27)
        Me.TextBox59.Multiline = true
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.Size = New System.Drawing.Size(209, 100)
        Me.TextBox59.TabIndex = 100
        Me.Label141.AutoSize = true
        Me.Label141.Location = New System.Drawing.Point(6, 12)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(137, 12)
        Me.Label141.TabIndex = 99
        Me.Label141.Text = "需要加链接的关键词列表"
        Me.TabPage33.BackColor = System.Drawing.Color.White
        Me.TabPage33.Controls.Add(Me.Label173)
        Me.TabPage33.Controls.Add(Me.ComboBox67)
        Me.TabPage33.Controls.Add(Me.Label143)
        Me.TabPage33.Controls.Add(Me.ComboBox61)
        Me.TabPage33.Controls.Add(Me.Label146)
        Me.TabPage33.Controls.Add(Me.TextBox58)
        Me.TabPage33.Controls.Add(Me.Label134)
        Me.TabPage33.Location = New System.Drawing.Point(4, 22)
        Me.TabPage33.Name = "TabPage33"
        Me.TabPage33.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage33.Size = New System.Drawing.Size(427, 140)
        Me.TabPage33.TabIndex = 4
        Me.TabPage33.Text = "内容中插入关键词"
        Me.Label173.AutoSize = true
        Me.Label173.Location = New System.Drawing.Point(246, 66)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(65, 12)
        Me.Label173.TabIndex = 114
        Me.Label173.Text = "插入模式："
        Me.ComboBox67.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox67.FormattingEnabled = true
        Me.ComboBox67.Items.AddRange(New Object() {"文章中间随机插入", "文章结尾列表插入"})
        Me.ComboBox67.Location = New System.Drawing.Point(248, 81)
        Me.ComboBox67.Name = "ComboBox67"
        Me.ComboBox67.Size = New System.Drawing.Size(157, 20)
        Me.ComboBox67.TabIndex = 113
        Me.Label143.AutoSize = true
        Me.Label143.Location = New System.Drawing.Point(246, 18)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(77, 12)
        Me.Label143.TabIndex = 112
        Me.Label143.Text = "关键词选择："
        Me.ComboBox61.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox61.FormattingEnabled = true
        Me.ComboBox61.Items.AddRange(New Object() {"插入列表中第一个关键词", "插入列表中最后一个关键词", "插入列表中随机一个关键词", "插入列表中所有的关键词"})
        Me.ComboBox61.Location = New System.Drawing.Point(248, 33)
        Me.ComboBox61.Name = "ComboBox61"
        Me.ComboBox61.Size = New System.Drawing.Size(157, 20)
        Me.ComboBox61.TabIndex = 110
        Me.Label146.AutoSize = true
        Me.Label146.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label146.Location = New System.Drawing.Point(4, 111)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(245, 24)
        Me.Label146.TabIndex = 108
        Me.Label146.Text = "格式为：关键词#链接，如：seo#www.seo.cn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(一行一个),如果不输入链接,将只插入关键词"
        Me.TextBox58.Location = New System.Drawing.Point(6, 33)
        Me.TextBox58.Multiline = true
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(216, 75)
        Me.TextBox58.TabIndex = 93
        Me.Label134.AutoSize = true
        Me.Label134.Location = New System.Drawing.Point(6, 8)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(125, 12)
        Me.Label134.TabIndex = 92
        Me.Label134.Text = "插入关键词及链接列表"
        Me.TabPage31.BackColor = System.Drawing.Color.White
        Me.TabPage31.Controls.Add(Me.Label175)
        Me.TabPage31.Controls.Add(Me.Label147)
        Me.TabPage31.Controls.Add(Me.TextBox68)
        Me.TabPage31.Controls.Add(Me.Label174)
        Me.TabPage31.Controls.Add(Me.ComboBox66)
        Me.TabPage31.Controls.Add(Me.ComboBox62)
        Me.TabPage31.Controls.Add(Me.Label144)
        Me.TabPage31.Location = New System.Drawing.Point(4, 22)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage31.Size = New System.Drawing.Size(427, 140)
        Me.TabPage31.TabIndex = 5
        Me.TabPage31.Text = "标题中插入关键词"
        Me.Label175.AutoSize = true
        Me.Label175.Location = New System.Drawing.Point(246, 24)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(77, 12)
        Me.Label175.TabIndex = 121
        Me.Label175.Text = "关键词选择："
        Me.Label147.AutoSize = true
        Me.Label147.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label147.Location = New System.Drawing.Point(6, 120)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(113, 12)
        Me.Label147.TabIndex = 120
        Me.Label147.Text = "一行输入一个关键词"
        Me.TextBox68.Location = New System.Drawing.Point(6, 24)
        Me.TextBox68.Multiline = true
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.Size = New System.Drawing.Size(216, 93)
        Me.TextBox68.TabIndex = 119
        Me.Label174.AutoSize = true
        Me.Label174.Location = New System.Drawing.Point(6, 9)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(65, 12)
        Me.Label174.TabIndex = 118
        Me.Label174.Text = "关键词列表"
        Me.ComboBox66.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox66.FormattingEnabled = true
        Me.ComboBox66.Items.AddRange(New Object() {"列表中第一个关键词", "列表中最后一个关键词", "列表中随机的一个关键词", "列表中所有关键词"})
        Me.ComboBox66.Location = New System.Drawing.Point(248, 43)
        Me.ComboBox66.Name = "ComboBox66"
        Me.ComboBox66.Size = New System.Drawing.Size(156, 20)
        Me.ComboBox66.TabIndex = 117
        Me.ComboBox62.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox62.FormattingEnabled = true
        Me.ComboBox62.Items.AddRange(New Object() {"标题开头插入", "标题中间插入", "标题结尾插入"})
        Me.ComboBox62.Location = New System.Drawing.Point(248, 89)
        Me.ComboBox62.Name = "ComboBox62"
        Me.ComboBox62.Size = New System.Drawing.Size(156, 20)
        Me.ComboBox62.TabIndex = 112
        Me.Label144.AutoSize = true
        Me.Label144.Location = New System.Drawing.Point(246, 74)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(65, 12)
        Me.Label144.TabIndex = 111
        Me.Label144.Text = "插入模式："
        Me.txttitleid.Location = New System.Drawing.Point(454, 159)
        Me.txttitleid.Name = "txttitleid"
        Me.txttitleid.Size = New System.Drawing.Size(122, 21)
        Me.txttitleid.TabIndex = 113
        Me.txttitleid.Visible = false
        Me.Button75.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.Button75.Location = New System.Drawing.Point(251, 14)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(79, 28)
        Me.Button75.TabIndex = 112
        Me.Button75.Text = "确定添加"
        Me.Button75.UseVisualStyleBackColor = true
        Me.oldtitle.Location = New System.Drawing.Point(454, 132)
        Me.oldtitle.Name = "oldtitle"
        Me.oldtitle.Size = New System.Drawing.Size(122, 21)
        Me.oldtitle.TabIndex = 112
        Me.oldtitle.Visible = false
        Me.Panel27.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.Panel27.Location = New System.Drawing.Point(6, 46)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(602, 4)
        Me.Panel27.TabIndex = 108
        Me.ComboBox55.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox55.Enabled = false
        Me.ComboBox55.FormattingEnabled = true
        Me.ComboBox55.Location = New System.Drawing.Point(287, 130)
        Me.ComboBox55.Name = "ComboBox55"
        Me.ComboBox55.Size = New System.Drawing.Size(98, 20)
        Me.ComboBox55.TabIndex = 89
        Me.ComboBox55.Visible = false
        Me.CheckBox18.AutoSize = true
        Me.CheckBox18.Location = New System.Drawing.Point(10, 131)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(156, 16)
        Me.CheckBox18.TabIndex = 88
        Me.CheckBox18.Text = "启用非法关键词替换功能"
        Me.CheckBox18.UseVisualStyleBackColor = true
        Me.CheckBox17.AutoSize = true
        Me.CheckBox17.Location = New System.Drawing.Point(180, 131)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox17.TabIndex = 87
        Me.CheckBox17.Text = "附加自定义词库"
        Me.CheckBox17.UseVisualStyleBackColor = true
        Me.CheckBox17.Visible = false
        Me.Button80.Location = New System.Drawing.Point(389, 201)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(56, 28)
        Me.Button80.TabIndex = 85
        Me.Button80.Text = "添加"
        Me.Button80.UseVisualStyleBackColor = true
        Me.Button76.Location = New System.Drawing.Point(389, 235)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(56, 28)
        Me.Button76.TabIndex = 84
        Me.Button76.Text = "删除"
        Me.ToolTip1.SetToolTip(Me.Button76, "只能删除自定义添加的标签")
        Me.Button76.UseVisualStyleBackColor = true
        Me.Button79.Location = New System.Drawing.Point(389, 166)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(56, 28)
        Me.Button79.TabIndex = 83
        Me.Button79.Text = "全选"
        Me.Button79.UseVisualStyleBackColor = true
        Me.Panel26.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.Panel26.Location = New System.Drawing.Point(6, 300)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(602, 4)
        Me.Panel26.TabIndex = 82
        Me.ListView13.CheckBoxes = true
        Me.ListView13.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader47})
        Me.ListView13.FullRowSelect = true
        ListViewItem3.StateImageIndex = 0
        ListViewItem30.StateImageIndex = 0
        ListViewItem66.StateImageIndex = 0
        ListViewItem67.StateImageIndex = 0
        ListViewItem68.StateImageIndex = 0
        ListViewItem69.StateImageIndex = 0
        ListViewItem70.StateImageIndex = 0
        ListViewItem71.StateImageIndex = 0
        ListViewItem72.StateImageIndex = 0
        ListViewItem73.StateImageIndex = 0
        ListViewItem74.StateImageIndex = 0
        ListViewItem75.StateImageIndex = 0
        ListViewItem76.StateImageIndex = 0
        ListViewItem77.StateImageIndex = 0
        Me.ListView13.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem3, ListViewItem30, ListViewItem66, ListViewItem67, ListViewItem68, ListViewItem69, ListViewItem70, ListViewItem71, ListViewItem72, ListViewItem73, ListViewItem74, ListViewItem75, ListViewItem76, ListViewItem77})
        Me.ListView13.LabelEdit = true
        Me.ListView13.Location = New System.Drawing.Point(32, 166)
        Me.ListView13.Name = "ListView13"
        Me.ListView13.Size = New System.Drawing.Size(351, 127)
        Me.ListView13.TabIndex = 81
        Me.ListView13.UseCompatibleStateImageBehavior = false
        Me.ListView13.View = System.Windows.Forms.View.List
        Me.ColumnHeader47.Text = "规则名称"
        Me.ColumnHeader47.Width = 206
        Me.Panel25.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.Panel25.Location = New System.Drawing.Point(6, 156)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(602, 4)
        Me.Panel25.TabIndex = 80
        Me.ComboBox58.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox58.FormattingEnabled = true
        Me.ComboBox58.Items.AddRange(New Object() {"不转换", "简转繁", "繁转简"})
        Me.ComboBox58.Location = New System.Drawing.Point(322, 105)
        Me.ComboBox58.Name = "ComboBox58"
        Me.ComboBox58.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox58.TabIndex = 79
        Me.Label137.AutoSize = true
        Me.Label137.Location = New System.Drawing.Point(260, 110)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(65, 12)
        Me.Label137.TabIndex = 78
        Me.Label137.Text = "繁简转换："
        Me.CheckBox16.AutoSize = true
        Me.CheckBox16.Location = New System.Drawing.Point(168, 109)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox16.TabIndex = 77
        Me.CheckBox16.Text = "语句打乱"
        Me.CheckBox16.UseVisualStyleBackColor = true
        Me.CheckBox15.AutoSize = true
        Me.CheckBox15.Location = New System.Drawing.Point(98, 109)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox15.TabIndex = 76
        Me.CheckBox15.Text = "段落打乱"
        Me.CheckBox15.UseVisualStyleBackColor = true
        Me.ComboBox57.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox57.FormattingEnabled = true
        Me.ComboBox57.Items.AddRange(New Object() {"替换首个", "替换全部"})
        Me.ComboBox57.Location = New System.Drawing.Point(302, 80)
        Me.ComboBox57.Name = "ComboBox57"
        Me.ComboBox57.Size = New System.Drawing.Size(83, 20)
        Me.ComboBox57.TabIndex = 75
        Me.Label139.AutoSize = true
        Me.Label139.Location = New System.Drawing.Point(201, 83)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(101, 12)
        Me.Label139.TabIndex = 74
        Me.Label139.Text = "同义词替换频率："
        Me.CheckBox14.AutoSize = true
        Me.CheckBox14.Location = New System.Drawing.Point(148, 56)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox14.TabIndex = 73
        Me.CheckBox14.Text = "启用标题同义词替换"
        Me.CheckBox14.UseVisualStyleBackColor = true
        Me.CheckBox13.AutoSize = true
        Me.CheckBox13.Location = New System.Drawing.Point(10, 57)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox13.TabIndex = 72
        Me.CheckBox13.Text = "启用内容同义词替换"
        Me.CheckBox13.UseVisualStyleBackColor = true
        Me.RadioButton1.AutoSize = true
        Me.RadioButton1.Location = New System.Drawing.Point(201, 192)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 19
        Me.RadioButton1.Text = "问答"
        Me.RadioButton1.UseVisualStyleBackColor = true
        Me.RadioButton2.AutoSize = true
        Me.RadioButton2.Location = New System.Drawing.Point(148, 192)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 18
        Me.RadioButton2.Text = "博客"
        Me.RadioButton2.UseVisualStyleBackColor = true
        Me.RadioButton3.AutoSize = true
        Me.RadioButton3.Checked = true
        Me.RadioButton3.Location = New System.Drawing.Point(95, 192)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton3.TabIndex = 17
        Me.RadioButton3.TabStop = true
        Me.RadioButton3.Text = "新闻"
        Me.RadioButton3.UseVisualStyleBackColor = true
        Me.Label133.AutoSize = true
        Me.Label133.Location = New System.Drawing.Point(8, 170)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(23, 108)
        Me.Label133.TabIndex = 16
        Me.Label133.Text = "去" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "除" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "内" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "容" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "中" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "的" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "htm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "标" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "签" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label136.AutoSize = true
        Me.Label136.Location = New System.Drawing.Point(8, 110)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(89, 12)
        Me.Label136.TabIndex = 10
        Me.Label136.Text = "内容高级选项："
        Me.ComboBox56.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox56.FormattingEnabled = true
        Me.ComboBox56.Items.AddRange(New Object() {"柔和替换", "暴力替换"})
        Me.ComboBox56.Location = New System.Drawing.Point(109, 80)
        Me.ComboBox56.Name = "ComboBox56"
        Me.ComboBox56.Size = New System.Drawing.Size(83, 20)
        Me.ComboBox56.TabIndex = 9
        Me.Label138.AutoSize = true
        Me.Label138.Location = New System.Drawing.Point(6, 83)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(101, 12)
        Me.Label138.TabIndex = 6
        Me.Label138.Text = "同义词替换模式："
        Me.GroupBox23.Controls.Add(Me.Button74)
        Me.GroupBox23.Controls.Add(Me.Button77)
        Me.GroupBox23.Controls.Add(Me.Button78)
        Me.GroupBox23.Controls.Add(Me.ListView12)
        Me.GroupBox23.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(242, 420)
        Me.GroupBox23.TabIndex = 2
        Me.GroupBox23.TabStop = false
        Me.GroupBox23.Text = "伪原创规则列表"
        Me.Button74.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.Button74.Location = New System.Drawing.Point(143, 384)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(88, 28)
        Me.Button74.TabIndex = 30
        Me.Button74.Text = "测试规则"
        Me.ToolTip1.SetToolTip(Me.Button74, "勾选中一个或多个")
        Me.Button74.UseVisualStyleBackColor = true
        Me.Button77.Location = New System.Drawing.Point(84, 384)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(53, 28)
        Me.Button77.TabIndex = 27
        Me.Button77.Text = "删除"
        Me.Button77.UseVisualStyleBackColor = true
        Me.Button78.Location = New System.Drawing.Point(10, 384)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(68, 28)
        Me.Button78.TabIndex = 26
        Me.Button78.Text = "全选"
        Me.Button78.UseVisualStyleBackColor = true
        Me.ListView12.CheckBoxes = true
        Me.ListView12.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader46})
        Me.ListView12.FullRowSelect = true
        Me.ListView12.Location = New System.Drawing.Point(10, 20)
        Me.ListView12.Name = "ListView12"
        Me.ListView12.Size = New System.Drawing.Size(221, 358)
        Me.ListView12.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ListView12, "双击修改伪原创规则")
        Me.ListView12.UseCompatibleStateImageBehavior = false
        Me.ListView12.View = System.Windows.Forms.View.Details
        Me.ColumnHeader46.Text = "规则名称"
        Me.ColumnHeader46.Width = 206
        Me.TabPage7.BackColor = System.Drawing.Color.White
        Me.TabPage7.Controls.Add(Me.Panel29)
        Me.TabPage7.Controls.Add(Me.Splitter8)
        Me.TabPage7.Controls.Add(Me.Panel28)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(885, 509)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "TabPage7"
        Me.Panel29.BackColor = System.Drawing.Color.White
        Me.Panel29.Controls.Add(Me.WebBrowser2)
        Me.Panel29.Controls.Add(Me.Label145)
        Me.Panel29.Controls.Add(Me.TextBox61)
        Me.Panel29.Controls.Add(Me.Label148)
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel29.Location = New System.Drawing.Point(3, 295)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(879, 211)
        Me.Panel29.TabIndex = 121
        Me.WebBrowser2.Location = New System.Drawing.Point(245, 9)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(614, 245)
        Me.WebBrowser2.TabIndex = 119
        Me.Label145.AutoSize = true
        Me.Label145.Location = New System.Drawing.Point(208, 8)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(41, 12)
        Me.Label145.TabIndex = 122
        Me.Label145.Text = "内容："
        Me.TextBox61.Location = New System.Drawing.Point(3, 28)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(236, 21)
        Me.TextBox61.TabIndex = 121
        Me.Label148.AutoSize = true
        Me.Label148.Location = New System.Drawing.Point(1, 8)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(41, 12)
        Me.Label148.TabIndex = 120
        Me.Label148.Text = "标题："
        Me.Splitter8.BackColor = System.Drawing.Color.Silver
        Me.Splitter8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter8.Location = New System.Drawing.Point(3, 291)
        Me.Splitter8.Name = "Splitter8"
        Me.Splitter8.Size = New System.Drawing.Size(879, 4)
        Me.Splitter8.TabIndex = 120
        Me.Splitter8.TabStop = false
        Me.Panel28.BackColor = System.Drawing.Color.White
        Me.Panel28.Controls.Add(Me.Button92)
        Me.Panel28.Controls.Add(Me.WebBrowser3)
        Me.Panel28.Controls.Add(Me.Button81)
        Me.Panel28.Controls.Add(Me.ComboBox59)
        Me.Panel28.Controls.Add(Me.Label152)
        Me.Panel28.Controls.Add(Me.Label149)
        Me.Panel28.Controls.Add(Me.TextBox62)
        Me.Panel28.Controls.Add(Me.Label150)
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel28.Location = New System.Drawing.Point(3, 3)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(879, 288)
        Me.Panel28.TabIndex = 119
        Me.Button92.Location = New System.Drawing.Point(14, 245)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(86, 28)
        Me.Button92.TabIndex = 126
        Me.Button92.Text = "返回修改"
        Me.Button92.UseVisualStyleBackColor = true
        Me.WebBrowser3.Location = New System.Drawing.Point(245, 9)
        Me.WebBrowser3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser3.Name = "WebBrowser3"
        Me.WebBrowser3.Size = New System.Drawing.Size(614, 245)
        Me.WebBrowser3.TabIndex = 119
        Me.Button81.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.Button81.Location = New System.Drawing.Point(127, 245)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(86, 28)
        Me.Button81.TabIndex = 125
        Me.Button81.Text = "开始测试"
        Me.Button81.UseVisualStyleBackColor = true
        Me.ComboBox59.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox59.FormattingEnabled = true
        Me.ComboBox59.Location = New System.Drawing.Point(14, 219)
        Me.ComboBox59.Name = "ComboBox59"
        Me.ComboBox59.Size = New System.Drawing.Size(199, 20)
        Me.ComboBox59.TabIndex = 124
        Me.Label152.AutoSize = true
        Me.Label152.Location = New System.Drawing.Point(12, 204)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(77, 12)
        Me.Label152.TabIndex = 123
        Me.Label152.Text = "伪原创规则："
        Me.Label149.AutoSize = true
        Me.Label149.Location = New System.Drawing.Point(208, 9)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(41, 12)
        Me.Label149.TabIndex = 122
        Me.Label149.Text = "内容："
        Me.TextBox62.Location = New System.Drawing.Point(3, 28)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(236, 21)
        Me.TextBox62.TabIndex = 121
        Me.Label150.AutoSize = true
        Me.Label150.Location = New System.Drawing.Point(1, 8)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(41, 12)
        Me.Label150.TabIndex = 120
        Me.Label150.Text = "标题："
        Me.TabPage28.BackColor = System.Drawing.Color.White
        Me.TabPage28.Controls.Add(Me.GroupBox26)
        Me.TabPage28.Controls.Add(Me.GroupBox25)
        Me.TabPage28.Location = New System.Drawing.Point(4, 22)
        Me.TabPage28.Name = "TabPage28"
        Me.TabPage28.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage28.Size = New System.Drawing.Size(885, 509)
        Me.TabPage28.TabIndex = 2
        Me.TabPage28.Text = "TabPage28"
        Me.GroupBox26.Controls.Add(Me.txtmykwsid)
        Me.GroupBox26.Controls.Add(Me.Label166)
        Me.GroupBox26.Controls.Add(Me.Label165)
        Me.GroupBox26.Controls.Add(Me.Label159)
        Me.GroupBox26.Controls.Add(Me.Label154)
        Me.GroupBox26.Controls.Add(Me.Button88)
        Me.GroupBox26.Controls.Add(Me.Label158)
        Me.GroupBox26.Controls.Add(Me.ComboBox65)
        Me.GroupBox26.Controls.Add(Me.TextBox65)
        Me.GroupBox26.Controls.Add(Me.Label160)
        Me.GroupBox26.Controls.Add(Me.Label161)
        Me.GroupBox26.Controls.Add(Me.TextBox66)
        Me.GroupBox26.Location = New System.Drawing.Point(390, 12)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(334, 217)
        Me.GroupBox26.TabIndex = 4
        Me.GroupBox26.TabStop = false
        Me.GroupBox26.Text = "添加同义替换词"
        Me.txtmykwsid.Location = New System.Drawing.Point(55, 193)
        Me.txtmykwsid.Name = "txtmykwsid"
        Me.txtmykwsid.Size = New System.Drawing.Size(87, 21)
        Me.txtmykwsid.TabIndex = 114
        Me.txtmykwsid.Visible = false
        Me.Label166.AutoSize = true
        Me.Label166.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label166.Location = New System.Drawing.Point(104, 130)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(185, 12)
        Me.Label166.TabIndex = 112
        Me.Label166.Text = "词库名称可以用来归类同义替换词"
        Me.Label165.AutoSize = true
        Me.Label165.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label165.Location = New System.Drawing.Point(104, 87)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(53, 12)
        Me.Label165.TabIndex = 111
        Me.Label165.Text = "如：好像"
        Me.Label159.AutoSize = true
        Me.Label159.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label159.Location = New System.Drawing.Point(104, 42)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(53, 12)
        Me.Label159.TabIndex = 110
        Me.Label159.Text = "如：仿佛"
        Me.Label154.AutoSize = true
        Me.Label154.ForeColor = System.Drawing.Color.Blue
        Me.Label154.Location = New System.Drawing.Point(223, 167)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(53, 12)
        Me.Label154.TabIndex = 37
        Me.Label154.Text = "返回添加"
        Me.Label154.Visible = false
        Me.Button88.Location = New System.Drawing.Point(118, 159)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(99, 28)
        Me.Button88.TabIndex = 20
        Me.Button88.Text = "确定添加"
        Me.Button88.UseVisualStyleBackColor = true
        Me.Label158.AutoSize = true
        Me.Label158.Location = New System.Drawing.Point(21, 113)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(65, 12)
        Me.Label158.TabIndex = 10
        Me.Label158.Text = "所属词库："
        Me.ComboBox65.FormattingEnabled = true
        Me.ComboBox65.Location = New System.Drawing.Point(91, 107)
        Me.ComboBox65.Name = "ComboBox65"
        Me.ComboBox65.Size = New System.Drawing.Size(185, 20)
        Me.ComboBox65.TabIndex = 9
        Me.TextBox65.Location = New System.Drawing.Point(92, 63)
        Me.TextBox65.Name = "TextBox65"
        Me.TextBox65.Size = New System.Drawing.Size(184, 21)
        Me.TextBox65.TabIndex = 7
        Me.Label160.AutoSize = true
        Me.Label160.Location = New System.Drawing.Point(21, 66)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(59, 12)
        Me.Label160.TabIndex = 6
        Me.Label160.Text = "关键词2："
        Me.Label161.AutoSize = true
        Me.Label161.Location = New System.Drawing.Point(21, 23)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(59, 12)
        Me.Label161.TabIndex = 5
        Me.Label161.Text = "关键词1："
        Me.TextBox66.Location = New System.Drawing.Point(92, 18)
        Me.TextBox66.Name = "TextBox66"
        Me.TextBox66.Size = New System.Drawing.Size(184, 21)
        Me.TextBox66.TabIndex = 4
        Me.GroupBox25.Controls.Add(Me.GroupBox27)
        Me.GroupBox25.Controls.Add(Me.Panel30)
        Me.GroupBox25.Controls.Add(Me.Button85)
        Me.GroupBox25.Controls.Add(Me.ComboBox63)
        Me.GroupBox25.Controls.Add(Me.Label153)
        Me.GroupBox25.Controls.Add(Me.ListView14)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 11)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(378, 431)
        Me.GroupBox25.TabIndex = 3
        Me.GroupBox25.TabStop = false
        Me.GroupBox25.Text = "自定义同义替换词列表"
        Me.GroupBox27.Controls.Add(Me.Label155)
        Me.GroupBox27.Controls.Add(Me.Button89)
        Me.GroupBox27.Controls.Add(Me.Button90)
        Me.GroupBox27.Controls.Add(Me.ComboBox64)
        Me.GroupBox27.Controls.Add(Me.Label156)
        Me.GroupBox27.Location = New System.Drawing.Point(200, 285)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(168, 99)
        Me.GroupBox27.TabIndex = 41
        Me.GroupBox27.TabStop = false
        Me.GroupBox27.Visible = false
        Me.Label155.AutoSize = true
        Me.Label155.Location = New System.Drawing.Point(4, 29)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(161, 12)
        Me.Label155.TabIndex = 42
        Me.Label155.Text = "（也可以输入新的词库名称）"
        Me.Button89.Location = New System.Drawing.Point(90, 71)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(50, 22)
        Me.Button89.TabIndex = 41
        Me.Button89.Text = "确定"
        Me.Button89.UseVisualStyleBackColor = true
        Me.Button90.Location = New System.Drawing.Point(34, 71)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(50, 22)
        Me.Button90.TabIndex = 40
        Me.Button90.Text = "取消"
        Me.Button90.UseVisualStyleBackColor = true
        Me.ComboBox64.FormattingEnabled = true
        Me.ComboBox64.Location = New System.Drawing.Point(6, 47)
        Me.ComboBox64.Name = "ComboBox64"
        Me.ComboBox64.Size = New System.Drawing.Size(154, 20)
        Me.ComboBox64.TabIndex = 33
        Me.Label156.AutoSize = true
        Me.Label156.Location = New System.Drawing.Point(32, 14)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(101, 12)
        Me.Label156.TabIndex = 17
        Me.Label156.Text = "重新选择所属词库"
        Me.Panel30.Controls.Add(Me.Button82)
        Me.Panel30.Controls.Add(Me.Button86)
        Me.Panel30.Controls.Add(Me.Button87)
        Me.Panel30.Controls.Add(Me.Button83)
        Me.Panel30.Controls.Add(Me.Button84)
        Me.Panel30.Location = New System.Drawing.Point(10, 384)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(358, 41)
        Me.Panel30.TabIndex = 37
        Me.Button82.Location = New System.Drawing.Point(192, 6)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(54, 28)
        Me.Button82.TabIndex = 47
        Me.Button82.Text = "导出"
        Me.Button82.UseVisualStyleBackColor = true
        Me.Button86.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.Button86.Location = New System.Drawing.Point(252, 6)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(106, 28)
        Me.Button86.TabIndex = 46
        Me.Button86.Text = "更改所属词库"
        Me.Button86.UseVisualStyleBackColor = true
        Me.Button87.Location = New System.Drawing.Point(131, 6)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(55, 28)
        Me.Button87.TabIndex = 45
        Me.Button87.Text = "导入"
        Me.Button87.UseVisualStyleBackColor = true
        Me.Button83.Location = New System.Drawing.Point(72, 6)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(53, 28)
        Me.Button83.TabIndex = 44
        Me.Button83.Text = "删除"
        Me.Button83.UseVisualStyleBackColor = true
        Me.Button84.Location = New System.Drawing.Point(0, 6)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(68, 28)
        Me.Button84.TabIndex = 43
        Me.Button84.Text = "全选"
        Me.Button84.UseVisualStyleBackColor = true
        Me.Button85.Location = New System.Drawing.Point(255, 19)
        Me.Button85.Name = "Button85"
End Sub
End Class
