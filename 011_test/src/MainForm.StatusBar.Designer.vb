Partial Class MainForm
    Inherits System.Windows.Forms.Form
    
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.GroupBox32.Controls.Add(Me.lblexp)
        Me.GroupBox32.Controls.Add(Me.lblver)
        Me.GroupBox32.Controls.Add(Me.lbluser)
        Me.GroupBox32.Controls.Add(Me.Label225)
        Me.GroupBox32.Controls.Add(Me.Label226)
        Me.GroupBox32.Controls.Add(Me.Label227)
        Me.GroupBox32.Controls.Add(Me.Label228)
        Me.GroupBox32.Controls.Add(Me.Label229)
        Me.GroupBox32.Controls.Add(Me.Label230)
        Me.GroupBox32.Location = New System.Drawing.Point(640, 25)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(426, 44)
        Me.GroupBox32.TabIndex = 31
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Visible = False
        '
        'lblexp
        '
        Me.lblexp.AutoSize = True
        Me.lblexp.Location = New System.Drawing.Point(341, 18)
        Me.lblexp.Name = "lblexp"
        Me.lblexp.Size = New System.Drawing.Size(11, 12)
        Me.lblexp.TabIndex = 8
        Me.lblexp.Text = "-"
        '
        'lblver
        '
        Me.lblver.AutoSize = True
        Me.lblver.Location = New System.Drawing.Point(213, 18)
        Me.lblver.Name = "lblver"
        Me.lblver.Size = New System.Drawing.Size(41, 12)
        Me.lblver.TabIndex = 7
        Me.lblver.Text = "免费版"
        '
        'lbluser
        '
        Me.lbluser.AutoSize = True
        Me.lbluser.Location = New System.Drawing.Point(71, 18)
        Me.lbluser.Name = "lbluser"
        Me.lbluser.Size = New System.Drawing.Size(11, 12)
        Me.lbluser.TabIndex = 6
        Me.lbluser.Text = "-"
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.ForeColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Label225.Location = New System.Drawing.Point(341, 18)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(0, 12)
        Me.Label225.TabIndex = 5
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.ForeColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Label226.Location = New System.Drawing.Point(213, 18)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(0, 12)
        Me.Label226.TabIndex = 4
        '
        'Label227
        '
        Me.Label227.AutoSize = True
        Me.Label227.ForeColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Label227.Location = New System.Drawing.Point(71, 18)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(0, 12)
        Me.Label227.TabIndex = 3
        '
        'Label228
        '
        Me.Label228.AutoSize = True
        Me.Label228.Location = New System.Drawing.Point(282, 18)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(53, 12)
        Me.Label228.TabIndex = 2
        Me.Label228.Text = "到期日期"
        '
        'Label229
        '
        Me.Label229.AutoSize = True
        Me.Label229.Location = New System.Drawing.Point(154, 18)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(53, 12)
        Me.Label229.TabIndex = 1
        Me.Label229.Text = "软件版本"
        '
        'Label230
        '
        Me.Label230.AutoSize = True
        Me.Label230.Location = New System.Drawing.Point(12, 18)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(53, 12)
        Me.Label230.TabIndex = 0
        Me.Label230.Text = "当前用户"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.status1, Me.status2, Me.statuspg, Me.status4, Me.status3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 641)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1090, 26)
        Me.StatusStrip1.TabIndex = 32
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
        Me.status1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.status1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.status1.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.status1.Name = "status1"
        Me.status1.Size = New System.Drawing.Size(120, 21)
        Me.status1.Text = "就绪"
        '
        'status2
        '
        Me.status2.AutoSize = False
        Me.status2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.status2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.status2.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.status2.Name = "status2"
        Me.status2.Size = New System.Drawing.Size(250, 21)
        '
        'statuspg
        '
        Me.statuspg.Name = "statuspg"
        Me.statuspg.Size = New System.Drawing.Size(100, 20)
        Me.statuspg.ToolTipText = "总共获取了100个关键词，当前挖掘第10个关键词"
        '
        'status4
        '
        Me.status4.AutoSize = False
        Me.status4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.status4.Name = "status4"
        Me.status4.Size = New System.Drawing.Size(80, 21)
        '
        'status3
        '
        Me.status3.AutoSize = False
        Me.status3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.status3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.status3.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.status3.Name = "status3"
        Me.status3.Size = New System.Drawing.Size(250, 21)
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label237.Location = New System.Drawing.Point(313, 485)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(341, 24)
        Me.Label237.TabIndex = 43
        Me.Label237.Text = "如果文章内容编辑区出现乱码。解决方法：右键点击内容区域，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出现菜单后选择-》编码（E）-》简体中文（GB2312）"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1090, 667)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox32)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.Text = "站神伪原创软件"
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.TabControl8.ResumeLayout(False)
        Me.TabPage32.ResumeLayout(False)
        Me.TabPage32.PerformLayout()
        Me.TabPage33.ResumeLayout(False)
        Me.TabPage33.PerformLayout()
        Me.TabPage31.ResumeLayout(False)
        Me.TabPage31.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.TabPage28.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.TabPage29.ResumeLayout(False)
        Me.TabPage29.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TabControl6.ResumeLayout(False)
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage18.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage19.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.TabPage20.ResumeLayout(False)
        Me.TabControl7.ResumeLayout(False)
        Me.TabPage21.ResumeLayout(False)
        Me.TabPage21.PerformLayout()
        Me.TabPage22.ResumeLayout(False)
        Me.TabPage22.PerformLayout()
        Me.TabPage23.ResumeLayout(False)
        Me.TabPage23.PerformLayout()
        Me.TabPage24.ResumeLayout(False)
        Me.TabPage24.PerformLayout()
        Me.TabPage25.ResumeLayout(False)
        Me.TabPage25.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage17.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.TabPage26.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.TabPage16.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
