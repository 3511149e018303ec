Namespace LinkBuilder
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button54.Size = New System.Drawing.Size(52, 25)
        Me.Button54.TabIndex = 47
        Me.Button54.Text = "全选"
        Me.Button54.UseVisualStyleBackColor = True
        Me.Button53.Location = New System.Drawing.Point(383, 412)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(52, 25)
        Me.Button53.TabIndex = 46
        Me.Button53.Text = "全选"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'seocnrank
        '
        Me.seocnrank.AutoSize = True
        Me.seocnrank.Checked = True
        Me.seocnrank.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seocnrank.Location = New System.Drawing.Point(151, 459)
        Me.seocnrank.Name = "seocnrank"
        Me.seocnrank.Size = New System.Drawing.Size(78, 16)
        Me.seocnrank.TabIndex = 45
        Me.seocnrank.Text = "ChinaRank"
        Me.seocnrank.UseVisualStyleBackColor = True
        '
        'seosogourank
        '
        Me.seosogourank.AutoSize = True
        Me.seosogourank.Checked = True
        Me.seosogourank.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seosogourank.Location = New System.Drawing.Point(67, 459)
        Me.seosogourank.Name = "seosogourank"
        Me.seosogourank.Size = New System.Drawing.Size(78, 16)
        Me.seosogourank.TabIndex = 44
        Me.seosogourank.Text = "SogouRank"
        Me.seosogourank.UseVisualStyleBackColor = True
        '
        'seoalexa
        '
        Me.seoalexa.AutoSize = True
        Me.seoalexa.Checked = True
        Me.seoalexa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seoalexa.Location = New System.Drawing.Point(329, 437)
        Me.seoalexa.Name = "seoalexa"
        Me.seoalexa.Size = New System.Drawing.Size(54, 16)
        Me.seoalexa.TabIndex = 41
        Me.seoalexa.Text = "Alexa"
        Me.seoalexa.UseVisualStyleBackColor = True
        '
        'seopr
        '
        Me.seopr.AutoSize = True
        Me.seopr.Checked = True
        Me.seopr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seopr.Location = New System.Drawing.Point(293, 437)
        Me.seopr.Name = "seopr"
        Me.seopr.Size = New System.Drawing.Size(36, 16)
        Me.seopr.TabIndex = 40
        Me.seopr.Text = "PR"
        Me.seopr.UseVisualStyleBackColor = True
        '
        'seozd
        '
        Me.seozd.AutoSize = True
        Me.seozd.Location = New System.Drawing.Point(209, 437)
        Me.seozd.Name = "seozd"
        Me.seozd.Size = New System.Drawing.Size(84, 16)
        Me.seozd.TabIndex = 39
        Me.seozd.Text = "指定日收录"
        Me.seozd.UseVisualStyleBackColor = True
        '
        'seosnap
        '
        Me.seosnap.AutoSize = True
        Me.seosnap.Checked = True
        Me.seosnap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seosnap.Location = New System.Drawing.Point(159, 437)
        Me.seosnap.Name = "seosnap"
        Me.seosnap.Size = New System.Drawing.Size(48, 16)
        Me.seosnap.TabIndex = 38
        Me.seosnap.Text = "快照"
        Me.seosnap.UseVisualStyleBackColor = True
        '
        'seolink
        '
        Me.seolink.AutoSize = True
        Me.seolink.Checked = True
        Me.seolink.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seolink.Location = New System.Drawing.Point(114, 437)
        Me.seolink.Name = "seolink"
        Me.seolink.Size = New System.Drawing.Size(48, 16)
        Me.seolink.TabIndex = 37
        Me.seolink.Text = "反链"
        Me.seolink.UseVisualStyleBackColor = True
        '
        'seoindex
        '
        Me.seoindex.AutoSize = True
        Me.seoindex.Checked = True
        Me.seoindex.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seoindex.Location = New System.Drawing.Point(67, 437)
        Me.seoindex.Name = "seoindex"
        Me.seoindex.Size = New System.Drawing.Size(48, 16)
        Me.seoindex.TabIndex = 36
        Me.seoindex.Text = "收录"
        Me.seoindex.UseVisualStyleBackColor = True
        '
        'seoyoudao
        '
        Me.seoyoudao.AutoSize = True
        Me.seoyoudao.Location = New System.Drawing.Point(329, 415)
        Me.seoyoudao.Name = "seoyoudao"
        Me.seoyoudao.Size = New System.Drawing.Size(48, 16)
        Me.seoyoudao.TabIndex = 34
        Me.seoyoudao.Text = "有道"
        Me.seoyoudao.UseVisualStyleBackColor = True
        '
        'seosogou
        '
        Me.seosogou.AutoSize = True
        Me.seosogou.Location = New System.Drawing.Point(232, 415)
        Me.seosogou.Name = "seosogou"
        Me.seosogou.Size = New System.Drawing.Size(48, 16)
        Me.seosogou.TabIndex = 33
        Me.seosogou.Text = "搜狗"
        Me.seosogou.UseVisualStyleBackColor = True
        '
        'seososo
        '
        Me.seososo.AutoSize = True
        Me.seososo.Location = New System.Drawing.Point(281, 415)
        Me.seososo.Name = "seososo"
        Me.seososo.Size = New System.Drawing.Size(48, 16)
        Me.seososo.TabIndex = 32
        Me.seososo.Text = "搜搜"
        Me.seososo.UseVisualStyleBackColor = True
        '
        'seoyahoo
        '
        Me.seoyahoo.AutoSize = True
        Me.seoyahoo.Checked = True
        Me.seoyahoo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seoyahoo.Location = New System.Drawing.Point(187, 415)
        Me.seoyahoo.Name = "seoyahoo"
        Me.seoyahoo.Size = New System.Drawing.Size(48, 16)
        Me.seoyahoo.TabIndex = 31
        Me.seoyahoo.Text = "雅虎"
        Me.seoyahoo.UseVisualStyleBackColor = True
        '
        'seogoogle
        '
        Me.seogoogle.AutoSize = True
        Me.seogoogle.Checked = True
        Me.seogoogle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seogoogle.Location = New System.Drawing.Point(137, 415)
        Me.seogoogle.Name = "seogoogle"
        Me.seogoogle.Size = New System.Drawing.Size(48, 16)
        Me.seogoogle.TabIndex = 30
        Me.seogoogle.Text = "谷歌"
        Me.seogoogle.UseVisualStyleBackColor = True
        '
        'seobaidu
        '
        Me.seobaidu.AutoSize = True
        Me.seobaidu.Checked = True
        Me.seobaidu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seobaidu.Location = New System.Drawing.Point(91, 415)
        Me.seobaidu.Name = "seobaidu"
        Me.seobaidu.Size = New System.Drawing.Size(48, 16)
        Me.seobaidu.TabIndex = 29
        Me.seobaidu.Text = "百度"
        Me.seobaidu.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label71.Location = New System.Drawing.Point(6, 439)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(65, 12)
        Me.Label71.TabIndex = 28
        Me.Label71.Text = "检测设置："
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label72.Location = New System.Drawing.Point(6, 416)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(89, 12)
        Me.Label72.TabIndex = 27
        Me.Label72.Text = "搜索引擎设置："
        '
        'ListView18
        '
        Me.ListView18.CheckBoxes = True
        Me.ListView18.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader95, Me.ColumnHeader91, Me.ColumnHeader92, Me.ColumnHeader93, Me.ColumnHeader94})
        Me.ListView18.FullRowSelect = True
        Me.ListView18.Location = New System.Drawing.Point(6, 482)
        Me.ListView18.Name = "ListView18"
        Me.ListView18.Size = New System.Drawing.Size(542, 57)
        Me.ListView18.TabIndex = 20
        Me.ListView18.UseCompatibleStateImageBehavior = False
        Me.ListView18.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader95
        '
        Me.ColumnHeader95.Text = "查询网站"
        Me.ColumnHeader95.Width = 131
        '
        'ColumnHeader91
        '
        Me.ColumnHeader91.Text = "PR"
        Me.ColumnHeader91.Width = 30
        '
        'ColumnHeader92
        '
        Me.ColumnHeader92.Text = "Alexa"
        Me.ColumnHeader92.Width = 50
        '
        'ColumnHeader93
        '
        Me.ColumnHeader93.Text = "SogouRank"
        Me.ColumnHeader93.Width = 77
        '
        'ColumnHeader94
        '
        Me.ColumnHeader94.Text = "ChinaRank"
        Me.ColumnHeader94.Width = 80
        '
        'ListView19
        '
        Me.ListView19.CheckBoxes = True
        Me.ListView19.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader103, Me.ColumnHeader98, Me.ColumnHeader99, Me.ColumnHeader100, Me.ColumnHeader101, Me.ColumnHeader102})
        Me.ListView19.FullRowSelect = True
        Me.ListView19.Location = New System.Drawing.Point(6, 4)
        Me.ListView19.Name = "ListView19"
        Me.ListView19.Size = New System.Drawing.Size(542, 402)
        Me.ListView19.TabIndex = 19
        Me.ListView19.UseCompatibleStateImageBehavior = False
        Me.ListView19.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader103
        '
        Me.ColumnHeader103.Text = "查询网站"
        Me.ColumnHeader103.Width = 129
        '
        'ColumnHeader98
        '
        Me.ColumnHeader98.Text = "搜索引擎"
        Me.ColumnHeader98.Width = 69
        '
        'ColumnHeader99
        '
        Me.ColumnHeader99.Text = "收录数量"
        Me.ColumnHeader99.Width = 64
        '
        'ColumnHeader100
        '
        Me.ColumnHeader100.Text = "反向链接数量"
        Me.ColumnHeader100.Width = 88
        '
        'ColumnHeader101
        '
        Me.ColumnHeader101.Text = "首页快照日期"
        Me.ColumnHeader101.Width = 89
        '
        'ColumnHeader102
        '
        Me.ColumnHeader102.Text = "指定日期收录网页"
        Me.ColumnHeader102.Width = 121
        '
        'ListView13
        '
        Me.ListView13.CheckBoxes = True
        Me.ListView13.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader63, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17})
        Me.ListView13.FullRowSelect = True
        Me.ListView13.Location = New System.Drawing.Point(31, 39)
        Me.ListView13.Name = "ListView13"
        Me.ListView13.Size = New System.Drawing.Size(466, 238)
        Me.ListView13.TabIndex = 53
        Me.ListView13.UseCompatibleStateImageBehavior = False
        Me.ListView13.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader63
        '
        Me.ColumnHeader63.Text = "查询网站"
        Me.ColumnHeader63.Width = 80
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "搜索引擎"
        Me.ColumnHeader13.Width = 69
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "收录数量"
        Me.ColumnHeader14.Width = 64
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "反向链接数量"
        Me.ColumnHeader15.Width = 88
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "首页快照日期"
        Me.ColumnHeader16.Width = 89
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "指定日期收录网页"
        Me.ColumnHeader17.Width = 121
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.Button52)
        Me.TabPage30.Controls.Add(Me.Label49)
        Me.TabPage30.Controls.Add(Me.dt2)
        Me.TabPage30.Controls.Add(Me.dt1)
        Me.TabPage30.Controls.Add(Me.lblsite)
        Me.TabPage30.Controls.Add(Me.Label74)
        Me.TabPage30.Controls.Add(Me.Label75)
        Me.TabPage30.Controls.Add(Me.Button98)
        Me.TabPage30.Controls.Add(Me.Button99)
        Me.TabPage30.Controls.Add(Me.Button100)
        Me.TabPage30.Controls.Add(Me.ListView20)
        Me.TabPage30.Location = New System.Drawing.Point(4, 22)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(566, 511)
        Me.TabPage30.TabIndex = 2
        Me.TabPage30.Text = "SEO指数历史记录 "
        Me.TabPage30.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(506, 3)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(33, 25)
        Me.Button52.TabIndex = 40
        Me.Button52.Text = "GO"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(386, 12)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(11, 12)
        Me.Label49.TabIndex = 39
        Me.Label49.Text = "-"
        '
        'dt2
        '
        Me.dt2.Location = New System.Drawing.Point(398, 6)
        Me.dt2.Name = "dt2"
        Me.dt2.Size = New System.Drawing.Size(102, 21)
        Me.dt2.TabIndex = 38
        '
        'dt1
        '
        Me.dt1.Location = New System.Drawing.Point(281, 6)
        Me.dt1.Name = "dt1"
        Me.dt1.Size = New System.Drawing.Size(102, 21)
        Me.dt1.TabIndex = 37
        '
        'lblsite
        '
        Me.lblsite.AutoSize = True
        Me.lblsite.Location = New System.Drawing.Point(67, 12)
        Me.lblsite.Name = "lblsite"
        Me.lblsite.Size = New System.Drawing.Size(11, 12)
        Me.lblsite.TabIndex = 36
        Me.lblsite.Text = "-"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(220, 12)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(65, 12)
        Me.Label74.TabIndex = 35
        Me.Label74.Text = "日期过滤："
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Location = New System.Drawing.Point(6, 12)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(65, 12)
        Me.Label75.TabIndex = 26
        Me.Label75.Text = "当前网站："
        '
        'Button98
        '
        Me.Button98.Location = New System.Drawing.Point(173, 331)
        Me.Button98.Name = "Button98"
        Me.Button98.Size = New System.Drawing.Size(69, 25)
        Me.Button98.TabIndex = 23
        Me.Button98.Text = "导出数据"
        Me.Button98.UseVisualStyleBackColor = True
        '
        'Button99
        '
        Me.Button99.Location = New System.Drawing.Point(77, 331)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(91, 25)
        Me.Button99.TabIndex = 22
        Me.Button99.Text = "删除历史记录"
        Me.Button99.UseVisualStyleBackColor = True
        '
        'Button100
        '
        Me.Button100.Location = New System.Drawing.Point(9, 331)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(62, 25)
        Me.Button100.TabIndex = 21
        Me.Button100.Text = "全选"
        Me.Button100.UseVisualStyleBackColor = True
        '
        'ListView20
        '
        Me.ListView20.CheckBoxes = True
        Me.ListView20.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader64, Me.ColumnHeader104, Me.ColumnHeader105, Me.ColumnHeader106, Me.ColumnHeader107, Me.ColumnHeader108, Me.ColumnHeader109, Me.ColumnHeader110, Me.ColumnHeader111, Me.ColumnHeader54, Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57, Me.ColumnHeader58, Me.ColumnHeader59, Me.ColumnHeader65, Me.ColumnHeader66, Me.ColumnHeader67, Me.ColumnHeader68, Me.ColumnHeader69, Me.ColumnHeader70, Me.ColumnHeader73, Me.ColumnHeader84, Me.ColumnHeader85, Me.ColumnHeader86, Me.ColumnHeader87, Me.ColumnHeader88})
        Me.ListView20.FullRowSelect = True
        Me.ListView20.Location = New System.Drawing.Point(6, 31)
        Me.ListView20.Name = "ListView20"
        Me.ListView20.Size = New System.Drawing.Size(564, 278)
        Me.ListView20.TabIndex = 17
        Me.ListView20.UseCompatibleStateImageBehavior = False
        Me.ListView20.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader64
        '
        Me.ColumnHeader64.Text = "查询日期"
        Me.ColumnHeader64.Width = 80
        '
        'ColumnHeader104
        '
        Me.ColumnHeader104.Text = "百度收录"
        '
        'ColumnHeader105
        '
        Me.ColumnHeader105.Text = "百度反链"
        '
        'ColumnHeader106
        '
        Me.ColumnHeader106.Text = "百度快照日期"
        Me.ColumnHeader106.Width = 85
        '
        'ColumnHeader107
        '
        Me.ColumnHeader107.Text = "百度近一周收录"
        Me.ColumnHeader107.Width = 92
        '
        'ColumnHeader108
        '
        Me.ColumnHeader108.Text = "百度近一月收录"
        Me.ColumnHeader108.Width = 90
        '
        'ColumnHeader109
        '
        Me.ColumnHeader109.Text = "百度近一年收录"
        Me.ColumnHeader109.Width = 90
        '
        'ColumnHeader110
        '
        Me.ColumnHeader110.Text = "谷歌收录"
        '
        'ColumnHeader111
        '
        Me.ColumnHeader111.Text = "谷歌反链"
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "谷歌近一周收录"
        Me.ColumnHeader54.Width = 80
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "谷歌近一月收录"
        Me.ColumnHeader55.Width = 80
        '
        'ColumnHeader56
        '
        Me.ColumnHeader56.Text = "谷歌近一年收录"
        Me.ColumnHeader56.Width = 80
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "雅虎收录"
        '
        'ColumnHeader58
        '
        Me.ColumnHeader58.Text = "雅虎反链"
        '
        'ColumnHeader59
        '
        Me.ColumnHeader59.Text = "雅虎快照日期"
        '
        'ColumnHeader65
        '
        Me.ColumnHeader65.Text = "搜狗收录"
        '
        'ColumnHeader66
        '
        Me.ColumnHeader66.Text = "搜狗反链"
        '
        'ColumnHeader67
        '
        Me.ColumnHeader67.Text = "搜狗快照日期"
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "搜搜收录"
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "搜搜快照日期"
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "有道收录"
        '
        'ColumnHeader73
        '
        Me.ColumnHeader73.Text = "有道反链"
        '
        'ColumnHeader84
        '
        Me.ColumnHeader84.Text = "有道快照日期"
        '
        'ColumnHeader85
        '
        Me.ColumnHeader85.Text = "pr"
        Me.ColumnHeader85.Width = 30
        '
        'ColumnHeader86
        '
        Me.ColumnHeader86.Text = "Alexa"
        '
        'ColumnHeader87
        '
        Me.ColumnHeader87.Text = "SougRank"
        '
        'ColumnHeader88
        '
        Me.ColumnHeader88.Text = "ChinaRank"
        '
        'TabPage34
        '
        Me.TabPage34.Controls.Add(Me.Panel13)
        Me.TabPage34.Controls.Add(Me.Splitter5)
        Me.TabPage34.Controls.Add(Me.GroupBox35)
        Me.TabPage34.Location = New System.Drawing.Point(4, 22)
        Me.TabPage34.Name = "TabPage34"
        Me.TabPage34.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.TabPage34.Size = New System.Drawing.Size(566, 511)
        Me.TabPage34.TabIndex = 5
        Me.TabPage34.Text = "友情链接检测"
        Me.TabPage34.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Button1)
        Me.Panel13.Controls.Add(Me.Button2)
        Me.Panel13.Controls.Add(Me.Button3)
        Me.Panel13.Controls.Add(Me.ListView21)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(251, 10)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(312, 498)
        Me.Panel13.TabIndex = 21
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(147, 349)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 25)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "导出数据"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(78, 349)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(59, 25)
        Me.Button2.TabIndex = 40
        Me.Button2.Text = "删除"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(6, 349)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 25)
        Me.Button3.TabIndex = 39
        Me.Button3.Text = "全选"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ListView21
        '
        Me.ListView21.CheckBoxes = True
        Me.ListView21.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader156, Me.ColumnHeader157, Me.ColumnHeader158, Me.ColumnHeader159, Me.ColumnHeader160, Me.ColumnHeader161, Me.ColumnHeader162})
        Me.ListView21.FullRowSelect = True
        Me.ListView21.Location = New System.Drawing.Point(3, 0)
        Me.ListView21.Name = "ListView21"
        Me.ListView21.Size = New System.Drawing.Size(312, 333)
        Me.ListView21.SmallImageList = Me.ImageList2
        Me.ListView21.TabIndex = 23
        Me.ListView21.UseCompatibleStateImageBehavior = False
        Me.ListView21.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader156
        '
        Me.ColumnHeader156.Text = "友情链接"
        Me.ColumnHeader156.Width = 120
        '
        'ColumnHeader157
        '
        Me.ColumnHeader157.Text = "PR"
        Me.ColumnHeader157.Width = 30
        '
        'ColumnHeader158
        '
        Me.ColumnHeader158.Text = "Alexa"
        Me.ColumnHeader158.Width = 50
        '
        'ColumnHeader159
        '
        Me.ColumnHeader159.Text = "百度收录"
        Me.ColumnHeader159.Width = 80
        '
        'ColumnHeader160
        '
        Me.ColumnHeader160.Text = "百度快照日期"
        Me.ColumnHeader160.Width = 90
        '
        'ColumnHeader161
        '
        Me.ColumnHeader161.Text = "谷歌收录"
        Me.ColumnHeader161.Width = 80
        '
        'ColumnHeader162
        '
        Me.ColumnHeader162.Text = "本站链接信息"
        Me.ColumnHeader162.Width = 150
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "ok")
        Me.ImageList2.Images.SetKeyName(1, "no")
        Me.ImageList2.Images.SetKeyName(2, "why")
        Me.ImageList2.Images.SetKeyName(3, "blank")
        Me.ImageList2.Images.SetKeyName(4, "gen")
        Me.ImageList2.Images.SetKeyName(5, "root")
        '
        'Splitter5
        '
        Me.Splitter5.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Splitter5.Location = New System.Drawing.Point(247, 10)
        Me.Splitter5.Name = "Splitter5"
        Me.Splitter5.Size = New System.Drawing.Size(4, 498)
        Me.Splitter5.TabIndex = 20
        Me.Splitter5.TabStop = False
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.Button102)
        Me.GroupBox35.Controls.Add(Me.Button103)
        Me.GroupBox35.Controls.Add(Me.Button104)
        Me.GroupBox35.Controls.Add(Me.GroupBox34)
        Me.GroupBox35.Controls.Add(Me.Button105)
        Me.GroupBox35.Controls.Add(Me.ListView25)
        Me.GroupBox35.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox35.Location = New System.Drawing.Point(3, 10)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(244, 498)
        Me.GroupBox35.TabIndex = 18
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "网站的友情链接"
        '
        'Button102
        '
        Me.Button102.Location = New System.Drawing.Point(198, 353)
        Me.Button102.Name = "Button102"
        Me.Button102.Size = New System.Drawing.Size(42, 25)
        Me.Button102.TabIndex = 25
        Me.Button102.Text = "导出"
        Me.Button102.UseVisualStyleBackColor = True
        '
        'Button103
        '
        Me.Button103.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Button103.Location = New System.Drawing.Point(125, 353)
        Me.Button103.Name = "Button103"
        Me.Button103.Size = New System.Drawing.Size(67, 25)
        Me.Button103.TabIndex = 24
        Me.Button103.Text = "加入链接"
        Me.Button103.UseVisualStyleBackColor = True
        '
        'Button104
        '
        Me.Button104.Location = New System.Drawing.Point(74, 353)
        Me.Button104.Name = "Button104"
        Me.Button104.Size = New System.Drawing.Size(43, 25)
        Me.Button104.TabIndex = 23
        Me.Button104.Text = "删除"
        Me.Button104.UseVisualStyleBackColor = True
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.NumericUpDown8)
        Me.GroupBox34.Controls.Add(Me.Label80)
        Me.GroupBox34.Controls.Add(Me.ComboBox23)
        Me.GroupBox34.Controls.Add(Me.Label81)
        Me.GroupBox34.Location = New System.Drawing.Point(6, 386)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(232, 82)
        Me.GroupBox34.TabIndex = 19
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "检测设置"
        '
        'NumericUpDown8
        '
        Me.NumericUpDown8.Location = New System.Drawing.Point(92, 52)
        Me.NumericUpDown8.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(34, 21)
        Me.NumericUpDown8.TabIndex = 25
        Me.NumericUpDown8.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(6, 54)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(89, 12)
        Me.Label80.TabIndex = 24
        Me.Label80.Text = "链接检测线程："
        '
        'ComboBox23
        '
        Me.ComboBox23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox23.FormattingEnabled = True
        Me.ComboBox23.Items.AddRange(New Object() {"24小时", "12小时", "6小时", "2小时", "1小时", "30分钟"})
        Me.ComboBox23.Location = New System.Drawing.Point(169, 20)
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.Size = New System.Drawing.Size(54, 20)
        Me.ComboBox23.TabIndex = 20
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(6, 25)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(161, 12)
        Me.Label81.TabIndex = 19
        Me.Label81.Text = "检测历史记录保留时间间隔："
        '
        'Button105
        '
        Me.Button105.Location = New System.Drawing.Point(4, 353)
        Me.Button105.Name = "Button105"
        Me.Button105.Size = New System.Drawing.Size(64, 25)
        Me.Button105.TabIndex = 22
        Me.Button105.Text = "全选"
        Me.Button105.UseVisualStyleBackColor = True
        '
        'ListView25
        '
        Me.ListView25.CheckBoxes = True
        Me.ListView25.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader164, Me.ColumnHeader165})
        Me.ListView25.Location = New System.Drawing.Point(6, 20)
        Me.ListView25.Name = "ListView25"
        Me.ListView25.Size = New System.Drawing.Size(232, 327)
        Me.ListView25.TabIndex = 1
        Me.ListView25.UseCompatibleStateImageBehavior = False
        Me.ListView25.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader164
        '
        Me.ColumnHeader164.Text = "友链网站URL"
        Me.ColumnHeader164.Width = 130
        '
        'ColumnHeader165
        '
        Me.ColumnHeader165.Text = "备注"
        Me.ColumnHeader165.Width = 77
        '
        'TabPage35
        '
        Me.TabPage35.Controls.Add(Me.Panel1)
        Me.TabPage35.Controls.Add(Me.Splitter1)
        Me.TabPage35.Controls.Add(Me.GroupBox1)
        Me.TabPage35.Location = New System.Drawing.Point(4, 22)
        Me.TabPage35.Name = "TabPage35"
        Me.TabPage35.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.TabPage35.Size = New System.Drawing.Size(566, 511)
        Me.TabPage35.TabIndex = 6
        Me.TabPage35.Text = "友链检测历史记录"
        Me.TabPage35.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblchecklink)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lblcheckdate)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(251, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(312, 498)
        Me.Panel1.TabIndex = 25
        '
        'lblchecklink
        '
        Me.lblchecklink.AutoSize = True
        Me.lblchecklink.Location = New System.Drawing.Point(255, 0)
        Me.lblchecklink.Name = "lblchecklink"
        Me.lblchecklink.Size = New System.Drawing.Size(53, 12)
        Me.lblchecklink.TabIndex = 45
        Me.lblchecklink.Text = "所有网站"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(194, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "友链网站："
        '
        'lblcheckdate
        '
        Me.lblcheckdate.AutoSize = True
        Me.lblcheckdate.Location = New System.Drawing.Point(68, 0)
        Me.lblcheckdate.Name = "lblcheckdate"
        Me.lblcheckdate.Size = New System.Drawing.Size(53, 12)
        Me.lblcheckdate.TabIndex = 43
        Me.lblcheckdate.Text = "所有日期"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "检测日期："
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(147, 349)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(74, 25)
        Me.Button4.TabIndex = 41
        Me.Button4.Text = "导出数据"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(78, 349)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(59, 25)
        Me.Button5.TabIndex = 40
        Me.Button5.Text = "删除"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(6, 349)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(64, 25)
        Me.Button8.TabIndex = 39
        Me.Button8.Text = "全选"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader9})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(2, 20)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(312, 316)
        Me.ListView1.SmallImageList = Me.ImageList2
        Me.ListView1.TabIndex = 23
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "友情链接"
        Me.ColumnHeader1.Width = 120
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "PR"
        Me.ColumnHeader2.Width = 30
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Alexa"
        Me.ColumnHeader3.Width = 50
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "百度收录"
        Me.ColumnHeader4.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "百度快照日期"
        Me.ColumnHeader5.Width = 90
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "谷歌收录"
        Me.ColumnHeader6.Width = 80
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "本站链接信息"
        Me.ColumnHeader7.Width = 150
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "检测时间"
        Me.ColumnHeader9.Width = 80
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Splitter1.Location = New System.Drawing.Point(247, 10)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 498)
        Me.Splitter1.TabIndex = 23
        Me.Splitter1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListView3)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.ListView2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(3, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(244, 498)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "友链检测记录过滤"
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11})
        Me.ListView3.FullRowSelect = True
        Me.ListView3.Location = New System.Drawing.Point(6, 373)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(232, 120)
        Me.ListView3.TabIndex = 26
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "友链网站URL"
        Me.ColumnHeader10.Width = 130
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "备注"
        Me.ColumnHeader11.Width = 77
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(50, 342)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(154, 25)
        Me.Button12.TabIndex = 22
        Me.Button12.Text = "删除选定日期的检测记录"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8})
        Me.ListView2.Location = New System.Drawing.Point(6, 20)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(232, 316)
        Me.ListView2.TabIndex = 1
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "检测日期"
        Me.ColumnHeader8.Width = 175
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.Button128)
        Me.GroupBox32.Controls.Add(Me.Button127)
        Me.GroupBox32.Controls.Add(Me.Button96)
        Me.GroupBox32.Controls.Add(Me.ComboBox21)
        Me.GroupBox32.Controls.Add(Me.Label48)
        Me.GroupBox32.Controls.Add(Me.Button60)
        Me.GroupBox32.Controls.Add(Me.Button61)
        Me.GroupBox32.Controls.Add(Me.Button62)
        Me.GroupBox32.Controls.Add(Me.Button95)
        Me.GroupBox32.Controls.Add(Me.ListView14)
        Me.GroupBox32.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(244, 406)
        Me.GroupBox32.TabIndex = 23
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "网站列表"
        '
        'Button128
        '
        Me.Button128.Enabled = False
        Me.Button128.Location = New System.Drawing.Point(152, 352)
        Me.Button128.Name = "Button128"
        Me.Button128.Size = New System.Drawing.Size(74, 39)
        Me.Button128.TabIndex = 34
        Me.Button128.Text = "停 止"
        Me.Button128.UseVisualStyleBackColor = True
        '
        'Button127
        '
        Me.Button127.Location = New System.Drawing.Point(18, 352)
        Me.Button127.Name = "Button127"
        Me.Button127.Size = New System.Drawing.Size(128, 39)
        Me.Button127.TabIndex = 33
        Me.Button127.Text = "开始查询SEO指数"
        Me.Button127.UseVisualStyleBackColor = True
        '
        'Button96
        '
        Me.Button96.Location = New System.Drawing.Point(192, 308)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(46, 25)
        Me.Button96.TabIndex = 28
        Me.Button96.Text = "确定"
        Me.Button96.UseVisualStyleBackColor = True
        '
        'ComboBox21
        '
        Me.ComboBox21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox21.FormattingEnabled = True
        Me.ComboBox21.Location = New System.Drawing.Point(66, 311)
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox21.TabIndex = 27
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label48.Location = New System.Drawing.Point(6, 314)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(65, 12)
        Me.Label48.TabIndex = 26
        Me.Label48.Text = "更改分类："
        '
        'Button60
        '
        Me.Button60.Location = New System.Drawing.Point(192, 274)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(46, 25)
        Me.Button60.TabIndex = 25
        Me.Button60.Text = "导出"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button61
        '
        Me.Button61.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Button61.Location = New System.Drawing.Point(125, 274)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(61, 25)
        Me.Button61.TabIndex = 24
        Me.Button61.Text = "加入网站"
        Me.Button61.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem3, Me.ToolStripSeparator2, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(149, 76)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem1.Text = "添加单个网站"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem3.Text = "批量添加网站"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem4.Text = "导入网站列表"
        '
        'Button62
        '
        Me.Button62.Location = New System.Drawing.Point(75, 274)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(42, 25)
        Me.Button62.TabIndex = 23
        Me.Button62.Text = "删除"
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Button95
        '
        Me.Button95.Location = New System.Drawing.Point(6, 274)
        Me.Button95.Name = "Button95"
        Me.Button95.Size = New System.Drawing.Size(63, 25)
        Me.Button95.TabIndex = 22
        Me.Button95.Text = "全选"
        Me.Button95.UseVisualStyleBackColor = True
        '
        'ListView14
        '
        Me.ListView14.CheckBoxes = True
        Me.ListView14.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader71, Me.ColumnHeader72})
        Me.ListView14.FullRowSelect = True
        Me.ListView14.Location = New System.Drawing.Point(6, 20)
        Me.ListView14.Name = "ListView14"
        Me.ListView14.Size = New System.Drawing.Size(232, 248)
        Me.ListView14.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ListView14, "单击列表选择网站，双击列表修改网站")
        Me.ListView14.UseCompatibleStateImageBehavior = False
        Me.ListView14.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "网站URL"
        Me.ColumnHeader71.Width = 128
        '
        'ColumnHeader72
        '
        Me.ColumnHeader72.Text = "网站名称"
        Me.ColumnHeader72.Width = 84
        '
        'TabPage28
        '
        Me.TabPage28.BackColor = System.Drawing.Color.White
        Me.TabPage28.Location = New System.Drawing.Point(4, 22)
        Me.TabPage28.Name = "TabPage28"
        Me.TabPage28.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage28.Size = New System.Drawing.Size(891, 568)
        Me.TabPage28.TabIndex = 4
        Me.TabPage28.Text = " 网站外链管理 "
        '
        'Splitter4
        '
        Me.Splitter4.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Splitter4.Location = New System.Drawing.Point(203, 3)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(6, 594)
        Me.Splitter4.TabIndex = 4
        Me.Splitter4.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.txtsiteclass)
        Me.Panel10.Controls.Add(Me.TextBox9)
        Me.Panel10.Controls.Add(Me.Label46)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.PictureBox13)
        Me.Panel10.Controls.Add(Me.Label47)
        Me.Panel10.Controls.Add(Me.Panel12)
        Me.Panel10.Controls.Add(Me.PictureBox14)
        Me.Panel10.Controls.Add(Me.TreeView7)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(3, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(200, 594)
        Me.Panel10.TabIndex = 3
        '
        'txtsiteclass
        '
        Me.txtsiteclass.Location = New System.Drawing.Point(34, 515)
        Me.txtsiteclass.Name = "txtsiteclass"
        Me.txtsiteclass.Size = New System.Drawing.Size(59, 21)
        Me.txtsiteclass.TabIndex = 22
        Me.txtsiteclass.Visible = False
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox9.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(5, 245)
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(192, 273)
        Me.TextBox9.TabIndex = 11
        Me.TextBox9.Text = "网站管理：分为我的网站和我关注的网站两大类，同时每个大类可以设置小类，方便你管理N" & _
            "多个自己的或者竞争对手的网站。点击每个分类，将获取该分类下的所有网站列表，对于每个网站可进行SEO指数查询和友情链接" & _
            "检测，同时各自提供历史记录分析功能。"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label46.Location = New System.Drawing.Point(32, 214)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(107, 12)
        Me.Label46.TabIndex = 10
        Me.Label46.Text = "网站管理-功能介绍"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel11.Location = New System.Drawing.Point(2, 233)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(188, 6)
        Me.Panel11.TabIndex = 9
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(7, 213)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox13.TabIndex = 8
        Me.PictureBox13.TabStop = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label47.Location = New System.Drawing.Point(30, 36)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(96, 12)
        Me.Label47.TabIndex = 3
        Me.Label47.Text = "网站及链接管理"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel12.Location = New System.Drawing.Point(2, 52)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(188, 6)
        Me.Panel12.TabIndex = 2
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(7, 35)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox14.TabIndex = 1
        Me.PictureBox14.TabStop = False
        '
        'TreeView7
        '
        Me.TreeView7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView7.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeView7.HideSelection = False
        Me.TreeView7.ImageIndex = 0
        Me.TreeView7.ImageList = Me.ImageList1
        Me.TreeView7.Location = New System.Drawing.Point(-5, 64)
        Me.TreeView7.Name = "TreeView7"
        Me.TreeView7.SelectedImageIndex = 0
        Me.TreeView7.Size = New System.Drawing.Size(202, 143)
        Me.TreeView7.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddNode, Me.ToolStripMenuItem2, Me.mnuEditNode, Me.mnuDelNode})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(149, 76)
        '
        'mnuAddNode
        '
        Me.mnuAddNode.Name = "mnuAddNode"
        Me.mnuAddNode.Size = New System.Drawing.Size(148, 22)
        Me.mnuAddNode.Text = "添加下级分类"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(145, 6)
        '
        'mnuEditNode
        '
        Me.mnuEditNode.Name = "mnuEditNode"
        Me.mnuEditNode.Size = New System.Drawing.Size(148, 22)
        Me.mnuEditNode.Text = "修改当前分类"
        '
        'mnuDelNode
        '
        Me.mnuDelNode.Name = "mnuDelNode"
        Me.mnuDelNode.ShowShortcutKeys = False
        Me.mnuDelNode.Size = New System.Drawing.Size(148, 22)
        Me.mnuDelNode.Text = "删除当前分类"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TabControl3)
        Me.TabPage5.Controls.Add(Me.Splitter2)
        Me.TabPage5.Controls.Add(Me.Panel3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1111, 600)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "链接工具"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.Controls.Add(Me.TabPage11)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Location = New System.Drawing.Point(209, 3)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(899, 594)
        Me.TabControl3.TabIndex = 4
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.White
        Me.TabPage7.Controls.Add(Me.ListView8)
        Me.TabPage7.Controls.Add(Me.Button46)
        Me.TabPage7.Controls.Add(Me.Button6)
        Me.TabPage7.Controls.Add(Me.Button7)
        Me.TabPage7.Controls.Add(Me.Button26)
        Me.TabPage7.Controls.Add(Me.GroupBox24)
        Me.TabPage7.Controls.Add(Me.GroupBox23)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(891, 568)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "网站友链分析"
        '
        'ListView8
        '
        Me.ListView8.CheckBoxes = True
        Me.ListView8.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader29, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader18})
        Me.ListView8.FullRowSelect = True
        Me.ListView8.Location = New System.Drawing.Point(256, 14)
        Me.ListView8.Name = "ListView8"
        Me.ListView8.Size = New System.Drawing.Size(629, 319)
        Me.ListView8.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ListView8, "双击打开友链网址")
        Me.ListView8.UseCompatibleStateImageBehavior = False
        Me.ListView8.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "友情链接"
        Me.ColumnHeader27.Width = 158
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "PR"
        Me.ColumnHeader28.Width = 30
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "百度收录"
        Me.ColumnHeader30.Width = 80
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "百度快照日期"
        Me.ColumnHeader31.Width = 90
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "谷歌收录"
        Me.ColumnHeader32.Width = 80
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Alexa"
        Me.ColumnHeader29.Width = 50
    End Sub

End Class
End Namespace
