Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Whois查询")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IP查询")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("同IP网站")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("域名与IP", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Meta信息")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("关键词密度")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("文字比例")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("删除域名")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("网页分析", New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("编码转换")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("基本体检")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("高级体检")
        TreeNode1.Name = "11"
        TreeNode2.Name = "12"
        TreeNode3.Name = "13"
        TreeNode4.Name = "1"
        TreeNode5.Name = "21"
        TreeNode6.Name = "22"
        TreeNode7.Name = "23"
        TreeNode8.Name = "24"
        TreeNode9.Name = "2"
        TreeNode10.Name = "3"
        TreeNode11.Name = "Node0"
        TreeNode12.Name = "Node1"
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbluser = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblver = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblexp = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.WebBrowser4 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.TabPage21 = New System.Windows.Forms.TabPage()
        Me.TabControl8 = New System.Windows.Forms.TabControl()
        Me.TabPage22 = New System.Windows.Forms.TabPage()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.ListView14 = New System.Windows.Forms.ListView()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button95 = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.ComboBox21 = New System.Windows.Forms.ComboBox()
        Me.Button96 = New System.Windows.Forms.Button()
        Me.Button127 = New System.Windows.Forms.Button()
        Me.Button128 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TabControl19 = New System.Windows.Forms.TabControl()
        Me.TabPage29 = New System.Windows.Forms.TabPage()
        Me.ListView19 = New System.Windows.Forms.ListView()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.seobaidu = New System.Windows.Forms.CheckBox()
        Me.seogoogle = New System.Windows.Forms.CheckBox()
        Me.seoindex = New System.Windows.Forms.CheckBox()
        Me.seolink = New System.Windows.Forms.CheckBox()
        Me.seosnap = New System.Windows.Forms.CheckBox()
        Me.seozd = New System.Windows.Forms.CheckBox()
        Me.seopr = New System.Windows.Forms.CheckBox()
        Me.seoalexa = New System.Windows.Forms.CheckBox()
        Me.seosogourank = New System.Windows.Forms.CheckBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.seoyahoo = New System.Windows.Forms.CheckBox()
        Me.seosogou = New System.Windows.Forms.CheckBox()
        Me.seososo = New System.Windows.Forms.CheckBox()
        Me.seoyoudao = New System.Windows.Forms.CheckBox()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.ListView22 = New System.Windows.Forms.ListView()
        Me.TabPage30 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblsite = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dt1 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dt2 = New System.Windows.Forms.DateTimePicker()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.ListView20 = New System.Windows.Forms.ListView()
        Me.Button98 = New System.Windows.Forms.Button()
        Me.Button99 = New System.Windows.Forms.Button()
        Me.Button100 = New System.Windows.Forms.Button()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.ListView21 = New System.Windows.Forms.ListView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.ListView25 = New System.Windows.Forms.ListView()
        Me.Button102 = New System.Windows.Forms.Button()
        Me.Button103 = New System.Windows.Forms.Button()
        Me.Button104 = New System.Windows.Forms.Button()
        Me.Button105 = New System.Windows.Forms.Button()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NumericUpDown8 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox23 = New System.Windows.Forms.ComboBox()
        Me.TabPage35 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblcheckdate = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblchecklink = New System.Windows.Forms.Label()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ListView26 = New System.Windows.Forms.ListView()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Splitter6 = New System.Windows.Forms.Splitter()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.ListView27 = New System.Windows.Forms.ListView()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.chk_baidu = New System.Windows.Forms.CheckBox()
        Me.chk_google = New System.Windows.Forms.CheckBox()
        Me.chk_yahoo = New System.Windows.Forms.CheckBox()
        Me.chk_sogou = New System.Windows.Forms.CheckBox()
        Me.chk_soso = New System.Windows.Forms.CheckBox()
        Me.chk_youdao = New System.Windows.Forms.CheckBox()
        Me.chk_bing = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.ListView28 = New System.Windows.Forms.ListView()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Splitter7 = New System.Windows.Forms.Splitter()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.ListView29 = New System.Windows.Forms.ListView()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.cks_baidu = New System.Windows.Forms.CheckBox()
        Me.cks_google = New System.Windows.Forms.CheckBox()
        Me.cks_yahoo = New System.Windows.Forms.CheckBox()
        Me.cks_sogou = New System.Windows.Forms.CheckBox()
        Me.cks_soso = New System.Windows.Forms.CheckBox()
        Me.cks_youdao = New System.Windows.Forms.CheckBox()
        Me.cks_bing = New System.Windows.Forms.CheckBox()
        Me.TabPage28 = New System.Windows.Forms.TabPage()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.TreeView7 = New System.Windows.Forms.TreeView()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtsiteclass = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbldomain = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblip = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbladdr = New System.Windows.Forms.TextBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.ListView13 = New System.Windows.Forms.ListView()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ListView8 = New System.Windows.Forms.ListView()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ListView12 = New System.Windows.Forms.ListView()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.ListView5 = New System.Windows.Forms.ListView()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser3 = New System.Windows.Forms.WebBrowser()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ListView6 = New System.Windows.Forms.ListView()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ListView16 = New System.Windows.Forms.ListView()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ListView7 = New System.Windows.Forms.ListView()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ListView15 = New System.Windows.Forms.ListView()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ListView17 = New System.Windows.Forms.ListView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ListView9 = New System.Windows.Forms.ListView()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ListView10 = New System.Windows.Forms.ListView()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ListView11 = New System.Windows.Forms.ListView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TreeView4 = New System.Windows.Forms.TreeView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.status1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statuspg = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.文件FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新建NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.数据库查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.数据库备份ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.系统基本设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.编辑EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.软件基本设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.升级正式版 = New System.Windows.Forms.ToolStripMenuItem()
        Me.全选AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.自定义CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.选项OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.撤消UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.重复RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.软件桌面ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.chkpr = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkalexa = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_ExportTxt1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ExportHtm1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ExportExcel1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer11 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer12 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ColumnHeader71 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader72 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader164 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader165 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader118 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader119 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader120 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader121 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader122 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader123 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader125 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader124 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader126 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader127 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader128 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader129 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader130 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader131 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader52 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader53 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader83 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader89 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader54 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader55 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader56 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader57 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader90 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader58 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader59 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader60 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader61 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader62 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader63 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader64 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader65 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader66 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader67 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader68 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader69 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader98 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader99 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader100 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader101 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader102 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader70 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader73 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader74 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader75 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader76 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader77 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader78 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader79 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader80 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader81 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader82 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader84 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader85 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader86 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader87 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader88 = New System.Windows.Forms.ColumnHeader()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.TabControl8.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.TabControl19.SuspendLayout()
        Me.TabPage29.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.TabPage35.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TabPage28.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.ContextMenuStrip6.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage21)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 49)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1000, 609)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox12)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.WebBrowser1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(992, 583)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "软件桌面"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label1)
        Me.GroupBox12.Controls.Add(Me.lbluser)
        Me.GroupBox12.Controls.Add(Me.Label2)
        Me.GroupBox12.Controls.Add(Me.lblver)
        Me.GroupBox12.Controls.Add(Me.Label3)
        Me.GroupBox12.Controls.Add(Me.lblexp)
        Me.GroupBox12.Location = New System.Drawing.Point(772, 3)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(210, 110)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.Text = "用户信息"
        Me.GroupBox12.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "用户名："
        '
        'lbluser
        '
        Me.lbluser.AutoSize = True
        Me.lbluser.Location = New System.Drawing.Point(76, 24)
        Me.lbluser.Name = "lbluser"
        Me.lbluser.Text = "-"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "版　本："
        '
        'lblver
        '
        Me.lblver.AutoSize = True
        Me.lblver.ForeColor = System.Drawing.Color.Red
        Me.lblver.Location = New System.Drawing.Point(76, 50)
        Me.lblver.Name = "lblver"
        Me.lblver.Text = "免费版"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "到期日："
        '
        'lblexp
        '
        Me.lblexp.AutoSize = True
        Me.lblexp.Location = New System.Drawing.Point(76, 76)
        Me.lblexp.Name = "lblexp"
        Me.lblexp.Text = "-"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.WebBrowser4)
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Location = New System.Drawing.Point(772, 120)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(210, 150)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.Text = "最新版本"
        '
        'WebBrowser4
        '
        Me.WebBrowser4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser4.Name = "WebBrowser4"
        Me.WebBrowser4.TabIndex = 0
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(750, 577)
        Me.WebBrowser1.TabIndex = 2
        '
        'TabPage21
        '
        Me.TabPage21.Controls.Add(Me.TabControl8)
        Me.TabPage21.Controls.Add(Me.Splitter4)
        Me.TabPage21.Controls.Add(Me.Panel10)
        Me.TabPage21.Location = New System.Drawing.Point(4, 22)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage21.Size = New System.Drawing.Size(992, 583)
        Me.TabPage21.TabIndex = 1
        Me.TabPage21.Text = "网站监控"
        '
        'TabControl8
        '
        Me.TabControl8.Controls.Add(Me.TabPage22)
        Me.TabControl8.Controls.Add(Me.TabPage28)
        Me.TabControl8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl8.Location = New System.Drawing.Point(186, 3)
        Me.TabControl8.Name = "TabControl8"
        Me.TabControl8.SelectedIndex = 0
        Me.TabControl8.Size = New System.Drawing.Size(803, 577)
        Me.TabControl8.TabIndex = 0
        '
        'TabPage22
        '
        Me.TabPage22.Controls.Add(Me.GroupBox32)
        Me.TabPage22.Controls.Add(Me.TabControl19)
        Me.TabPage22.Location = New System.Drawing.Point(4, 22)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage22.Size = New System.Drawing.Size(795, 551)
        Me.TabPage22.TabIndex = 0
        Me.TabPage22.Text = "网站列表"
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.ListView14)
        Me.GroupBox32.Controls.Add(Me.Button60)
        Me.GroupBox32.Controls.Add(Me.Button61)
        Me.GroupBox32.Controls.Add(Me.Button62)
        Me.GroupBox32.Controls.Add(Me.Button95)
        Me.GroupBox32.Controls.Add(Me.Label48)
        Me.GroupBox32.Controls.Add(Me.ComboBox21)
        Me.GroupBox32.Controls.Add(Me.Button96)
        Me.GroupBox32.Controls.Add(Me.Button127)
        Me.GroupBox32.Controls.Add(Me.Button128)
        Me.GroupBox32.Controls.Add(Me.CheckBox1)
        Me.GroupBox32.Controls.Add(Me.Panel14)
        Me.GroupBox32.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(240, 475)
        Me.GroupBox32.TabIndex = 0
        Me.GroupBox32.Text = "我的网站列表"
        '
        'ListView14
        '
        Me.ListView14.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader71, Me.ColumnHeader72})
        Me.ListView14.CheckBoxes = True
        Me.ListView14.FullRowSelect = True
        Me.ListView14.GridLines = True
        Me.ListView14.HideSelection = False
        Me.ListView14.Location = New System.Drawing.Point(6, 20)
        Me.ListView14.Name = "ListView14"
        Me.ListView14.Size = New System.Drawing.Size(228, 325)
        Me.ListView14.TabIndex = 0
        Me.ListView14.View = System.Windows.Forms.View.Details
        Me.ColumnHeader71.Text = "网站"
        Me.ColumnHeader71.Width = 120
        Me.ColumnHeader72.Text = "名称"
        Me.ColumnHeader72.Width = 90
        '
        'Button60
        '
        Me.Button60.Location = New System.Drawing.Point(6, 350)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(54, 23)
        Me.Button60.TabIndex = 1
        Me.Button60.Text = "导出"
        '
        'Button61
        '
        Me.Button61.Location = New System.Drawing.Point(62, 350)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(54, 23)
        Me.Button61.TabIndex = 2
        Me.Button61.Text = "添加"
        '
        'Button62
        '
        Me.Button62.Location = New System.Drawing.Point(118, 350)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(54, 23)
        Me.Button62.TabIndex = 3
        Me.Button62.Text = "删除"
        '
        'Button95
        '
        Me.Button95.Location = New System.Drawing.Point(174, 350)
        Me.Button95.Name = "Button95"
        Me.Button95.Size = New System.Drawing.Size(54, 23)
        Me.Button95.TabIndex = 4
        Me.Button95.Text = "全选"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 387)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "移动到："
        '
        'ComboBox21
        '
        Me.ComboBox21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox21.Location = New System.Drawing.Point(56, 383)
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox21.TabIndex = 6
        '
        'Button96
        '
        Me.Button96.Location = New System.Drawing.Point(180, 381)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(54, 23)
        Me.Button96.TabIndex = 7
        Me.Button96.Text = "移动"
        '
        'Button127
        '
        Me.Button127.Location = New System.Drawing.Point(6, 410)
        Me.Button127.Name = "Button127"
        Me.Button127.Size = New System.Drawing.Size(150, 25)
        Me.Button127.TabIndex = 8
        Me.Button127.Text = "开始查询SEO指数"
        '
        'Button128
        '
        Me.Button128.Enabled = False
        Me.Button128.Location = New System.Drawing.Point(160, 410)
        Me.Button128.Name = "Button128"
        Me.Button128.Size = New System.Drawing.Size(74, 25)
        Me.Button128.TabIndex = 9
        Me.Button128.Text = "停止"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(8, 455)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 10
        Me.CheckBox1.Text = "查询所有勾选网站"
        Me.CheckBox1.Visible = False
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Label33)
        Me.Panel14.Controls.Add(Me.NumericUpDown2)
        Me.Panel14.Controls.Add(Me.Label35)
        Me.Panel14.Location = New System.Drawing.Point(6, 442)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(228, 26)
        Me.Panel14.TabIndex = 11
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(2, 6)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "每站间隔"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(60, 2)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(50, 21)
        Me.NumericUpDown2.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(114, 6)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "秒"
        '
        'TabControl19
        '
        Me.TabControl19.Controls.Add(Me.TabPage29)
        Me.TabControl19.Controls.Add(Me.TabPage30)
        Me.TabControl19.Controls.Add(Me.TabPage16)
        Me.TabControl19.Controls.Add(Me.TabPage35)
        Me.TabControl19.Controls.Add(Me.TabPage6)
        Me.TabControl19.Controls.Add(Me.TabPage15)
        Me.TabControl19.Location = New System.Drawing.Point(247, 3)
        Me.TabControl19.Name = "TabControl19"
        Me.TabControl19.SelectedIndex = 0
        Me.TabControl19.Size = New System.Drawing.Size(545, 475)
        Me.TabControl19.TabIndex = 1
        '
        'TabPage29
        '
        Me.TabPage29.Controls.Add(Me.ListView19)
        Me.TabPage29.Controls.Add(Me.GroupBox19)
        Me.TabPage29.Controls.Add(Me.ListView22)
        Me.TabPage29.Location = New System.Drawing.Point(4, 22)
        Me.TabPage29.Name = "TabPage29"
        Me.TabPage29.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage29.Size = New System.Drawing.Size(537, 449)
        Me.TabPage29.TabIndex = 0
        Me.TabPage29.Text = "SEO指数查询"
        '
        'ListView19
        '
        Me.ListView19.CheckBoxes = True
        Me.ListView19.FullRowSelect = True
        Me.ListView19.GridLines = True
        Me.ListView19.HideSelection = False
        Me.ListView19.Location = New System.Drawing.Point(6, 6)
        Me.ListView19.Name = "ListView19"
        Me.ListView19.Size = New System.Drawing.Size(517, 339)
        Me.ListView19.TabIndex = 0
        Me.ListView19.View = System.Windows.Forms.View.Details
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.seobaidu)
        Me.GroupBox19.Controls.Add(Me.seogoogle)
        Me.GroupBox19.Controls.Add(Me.seoindex)
        Me.GroupBox19.Controls.Add(Me.seolink)
        Me.GroupBox19.Controls.Add(Me.seosnap)
        Me.GroupBox19.Controls.Add(Me.seozd)
        Me.GroupBox19.Controls.Add(Me.seopr)
        Me.GroupBox19.Controls.Add(Me.seoalexa)
        Me.GroupBox19.Controls.Add(Me.seosogourank)
        Me.GroupBox19.Controls.Add(Me.Label50)
        Me.GroupBox19.Controls.Add(Me.seoyahoo)
        Me.GroupBox19.Controls.Add(Me.seosogou)
        Me.GroupBox19.Controls.Add(Me.seososo)
        Me.GroupBox19.Controls.Add(Me.seoyoudao)
        Me.GroupBox19.Controls.Add(Me.Button53)
        Me.GroupBox19.Controls.Add(Me.Button55)
        Me.GroupBox19.Controls.Add(Me.Button57)
        Me.GroupBox19.Location = New System.Drawing.Point(6, 347)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(517, 96)
        Me.GroupBox19.TabIndex = 1
        Me.GroupBox19.Text = "查询项目"
        '
        'seobaidu
        '
        Me.seobaidu.AutoSize = True
        Me.seobaidu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seobaidu.Checked = True
        Me.seobaidu.Location = New System.Drawing.Point(70, 44)
        Me.seobaidu.Name = "seobaidu"
        Me.seobaidu.TabIndex = 0
        Me.seobaidu.Text = "百度"
        '
        'seogoogle
        '
        Me.seogoogle.AutoSize = True
        Me.seogoogle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seogoogle.Checked = True
        Me.seogoogle.Location = New System.Drawing.Point(132, 44)
        Me.seogoogle.Name = "seogoogle"
        Me.seogoogle.TabIndex = 1
        Me.seogoogle.Text = "谷歌"
        '
        'seoindex
        '
        Me.seoindex.AutoSize = True
        Me.seoindex.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seoindex.Checked = True
        Me.seoindex.Location = New System.Drawing.Point(8, 20)
        Me.seoindex.Name = "seoindex"
        Me.seoindex.TabIndex = 2
        Me.seoindex.Text = "收录"
        '
        'seolink
        '
        Me.seolink.AutoSize = True
        Me.seolink.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seolink.Checked = True
        Me.seolink.Location = New System.Drawing.Point(70, 20)
        Me.seolink.Name = "seolink"
        Me.seolink.TabIndex = 3
        Me.seolink.Text = "反链"
        '
        'seosnap
        '
        Me.seosnap.AutoSize = True
        Me.seosnap.Location = New System.Drawing.Point(132, 20)
        Me.seosnap.Name = "seosnap"
        Me.seosnap.TabIndex = 4
        Me.seosnap.Text = "快照"
        '
        'seozd
        '
        Me.seozd.AutoSize = True
        Me.seozd.Location = New System.Drawing.Point(194, 20)
        Me.seozd.Name = "seozd"
        Me.seozd.TabIndex = 5
        Me.seozd.Text = "指定日期收录"
        '
        'seopr
        '
        Me.seopr.AutoSize = True
        Me.seopr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seopr.Checked = True
        Me.seopr.Location = New System.Drawing.Point(302, 20)
        Me.seopr.Name = "seopr"
        Me.seopr.TabIndex = 6
        Me.seopr.Text = "PR"
        '
        'seoalexa
        '
        Me.seoalexa.AutoSize = True
        Me.seoalexa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seoalexa.Checked = True
        Me.seoalexa.Location = New System.Drawing.Point(352, 20)
        Me.seoalexa.Name = "seoalexa"
        Me.seoalexa.TabIndex = 7
        Me.seoalexa.Text = "Alexa"
        '
        'seosogourank
        '
        Me.seosogourank.AutoSize = True
        Me.seosogourank.Location = New System.Drawing.Point(410, 20)
        Me.seosogourank.Name = "seosogourank"
        Me.seosogourank.TabIndex = 8
        Me.seosogourank.Text = "SogouRank"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(8, 46)
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "搜索引擎："
        '
        'seoyahoo
        '
        Me.seoyahoo.AutoSize = True
        Me.seoyahoo.Location = New System.Drawing.Point(194, 44)
        Me.seoyahoo.Name = "seoyahoo"
        Me.seoyahoo.TabIndex = 10
        Me.seoyahoo.Text = "雅虎"
        '
        'seosogou
        '
        Me.seosogou.AutoSize = True
        Me.seosogou.Location = New System.Drawing.Point(256, 44)
        Me.seosogou.Name = "seosogou"
        Me.seosogou.TabIndex = 11
        Me.seosogou.Text = "搜狗"
        '
        'seososo
        '
        Me.seososo.AutoSize = True
        Me.seososo.Location = New System.Drawing.Point(318, 44)
        Me.seososo.Name = "seososo"
        Me.seososo.TabIndex = 12
        Me.seososo.Text = "搜搜"
        '
        'seoyoudao
        '
        Me.seoyoudao.AutoSize = True
        Me.seoyoudao.Location = New System.Drawing.Point(380, 44)
        Me.seoyoudao.Name = "seoyoudao"
        Me.seoyoudao.TabIndex = 13
        Me.seoyoudao.Text = "有道"
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(8, 68)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(60, 23)
        Me.Button53.TabIndex = 14
        Me.Button53.Text = "全选"
        '
        'Button55
        '
        Me.Button55.Location = New System.Drawing.Point(74, 68)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(60, 23)
        Me.Button55.TabIndex = 15
        Me.Button55.Text = "删除"
        '
        'Button57
        '
        Me.Button57.Location = New System.Drawing.Point(140, 68)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(60, 23)
        Me.Button57.TabIndex = 16
        Me.Button57.Text = "导出"
        '
        'ListView22
        '
        Me.ListView22.FullRowSelect = True
        Me.ListView22.GridLines = True
        Me.ListView22.HideSelection = False
        Me.ListView22.Location = New System.Drawing.Point(400, 6)
        Me.ListView22.Name = "ListView22"
        Me.ListView22.Size = New System.Drawing.Size(100, 60)
        Me.ListView22.TabIndex = 2
        Me.ListView22.View = System.Windows.Forms.View.Details
        Me.ListView22.Visible = False
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.Label4)
        Me.TabPage30.Controls.Add(Me.lblsite)
        Me.TabPage30.Controls.Add(Me.Label6)
        Me.TabPage30.Controls.Add(Me.dt1)
        Me.TabPage30.Controls.Add(Me.Label8)
        Me.TabPage30.Controls.Add(Me.dt2)
        Me.TabPage30.Controls.Add(Me.Button52)
        Me.TabPage30.Controls.Add(Me.ListView20)
        Me.TabPage30.Controls.Add(Me.Button98)
        Me.TabPage30.Controls.Add(Me.Button99)
        Me.TabPage30.Controls.Add(Me.Button100)
        Me.TabPage30.Location = New System.Drawing.Point(4, 22)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(537, 449)
        Me.TabPage30.TabIndex = 1
        Me.TabPage30.Text = "SEO指数历史"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "网站："
        '
        'lblsite
        '
        Me.lblsite.AutoSize = True
        Me.lblsite.ForeColor = System.Drawing.Color.Blue
        Me.lblsite.Location = New System.Drawing.Point(46, 10)
        Me.lblsite.Name = "lblsite"
        Me.lblsite.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(196, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "日期："
        '
        'dt1
        '
        Me.dt1.Location = New System.Drawing.Point(236, 6)
        Me.dt1.Name = "dt1"
        Me.dt1.Size = New System.Drawing.Size(110, 21)
        Me.dt1.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(350, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "至"
        '
        'dt2
        '
        Me.dt2.Location = New System.Drawing.Point(368, 6)
        Me.dt2.Name = "dt2"
        Me.dt2.Size = New System.Drawing.Size(110, 21)
        Me.dt2.TabIndex = 5
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(484, 5)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(46, 23)
        Me.Button52.TabIndex = 6
        Me.Button52.Text = "查询"
        '
        'ListView20
        '
        Me.ListView20.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader29, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42})
        Me.ListView20.CheckBoxes = True
        Me.ListView20.FullRowSelect = True
        Me.ListView20.GridLines = True
        Me.ListView20.HideSelection = False
        Me.ListView20.Location = New System.Drawing.Point(6, 32)
        Me.ListView20.Name = "ListView20"
        Me.ListView20.Size = New System.Drawing.Size(522, 379)
        Me.ListView20.TabIndex = 7
        Me.ListView20.View = System.Windows.Forms.View.Details
        Me.ColumnHeader12.Text = "日期"
        Me.ColumnHeader12.Width = 80
        Me.ColumnHeader13.Text = "百度收录"
        Me.ColumnHeader13.Width = 64
        Me.ColumnHeader14.Text = "百度反链"
        Me.ColumnHeader14.Width = 64
        Me.ColumnHeader15.Text = "百度快照"
        Me.ColumnHeader15.Width = 70
        Me.ColumnHeader16.Text = "百度七日"
        Me.ColumnHeader16.Width = 64
        Me.ColumnHeader17.Text = "百度一月"
        Me.ColumnHeader17.Width = 64
        Me.ColumnHeader18.Text = "百度一年"
        Me.ColumnHeader18.Width = 64
        Me.ColumnHeader19.Text = "谷歌收录"
        Me.ColumnHeader19.Width = 64
        Me.ColumnHeader20.Text = "谷歌反链"
        Me.ColumnHeader20.Width = 64
        Me.ColumnHeader21.Text = "谷歌七日"
        Me.ColumnHeader21.Width = 64
        Me.ColumnHeader22.Text = "谷歌一月"
        Me.ColumnHeader22.Width = 64
        Me.ColumnHeader23.Text = "谷歌一年"
        Me.ColumnHeader23.Width = 64
        Me.ColumnHeader24.Text = "雅虎收录"
        Me.ColumnHeader24.Width = 64
        Me.ColumnHeader25.Text = "雅虎快照"
        Me.ColumnHeader25.Width = 70
        Me.ColumnHeader26.Text = "搜狗收录"
        Me.ColumnHeader26.Width = 64
        Me.ColumnHeader29.Text = "搜狗反链"
        Me.ColumnHeader29.Width = 64
        Me.ColumnHeader33.Text = "搜狗快照"
        Me.ColumnHeader33.Width = 70
        Me.ColumnHeader34.Text = "搜搜收录"
        Me.ColumnHeader34.Width = 64
        Me.ColumnHeader35.Text = "搜搜快照"
        Me.ColumnHeader35.Width = 70
        Me.ColumnHeader36.Text = "有道收录"
        Me.ColumnHeader36.Width = 64
        Me.ColumnHeader37.Text = "有道反链"
        Me.ColumnHeader37.Width = 64
        Me.ColumnHeader38.Text = "有道快照"
        Me.ColumnHeader38.Width = 70
        Me.ColumnHeader39.Text = "PR"
        Me.ColumnHeader39.Width = 36
        Me.ColumnHeader40.Text = "Alexa"
        Me.ColumnHeader40.Width = 64
        Me.ColumnHeader41.Text = "SogouRank"
        Me.ColumnHeader41.Width = 70
        Me.ColumnHeader42.Text = "网站"
        Me.ColumnHeader42.Width = 120
        '
        'Button98
        '
        Me.Button98.Location = New System.Drawing.Point(6, 419)
        Me.Button98.Name = "Button98"
        Me.Button98.Size = New System.Drawing.Size(60, 23)
        Me.Button98.TabIndex = 8
        Me.Button98.Text = "导出"
        '
        'Button99
        '
        Me.Button99.Location = New System.Drawing.Point(72, 419)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(60, 23)
        Me.Button99.TabIndex = 9
        Me.Button99.Text = "删除"
        '
        'Button100
        '
        Me.Button100.Location = New System.Drawing.Point(138, 419)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(60, 23)
        Me.Button100.TabIndex = 10
        Me.Button100.Text = "全选"
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.Panel13)
        Me.TabPage16.Controls.Add(Me.GroupBox35)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(537, 449)
        Me.TabPage16.TabIndex = 2
        Me.TabPage16.Text = "友情链接检测"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.ListView21)
        Me.Panel13.Controls.Add(Me.Button1)
        Me.Panel13.Controls.Add(Me.Button2)
        Me.Panel13.Controls.Add(Me.Button3)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(263, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(271, 443)
        Me.Panel13.TabIndex = 0
        '
        'ListView21
        '
        Me.ListView21.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader48, Me.ColumnHeader49})
        Me.ListView21.CheckBoxes = True
        Me.ListView21.FullRowSelect = True
        Me.ListView21.GridLines = True
        Me.ListView21.HideSelection = False
        Me.ListView21.Location = New System.Drawing.Point(3, 3)
        Me.ListView21.Name = "ListView21"
        Me.ListView21.Size = New System.Drawing.Size(265, 403)
        Me.ListView21.SmallImageList = Me.ImageList3
        Me.ListView21.TabIndex = 0
        Me.ListView21.View = System.Windows.Forms.View.Details
        Me.ColumnHeader43.Text = "链接网站"
        Me.ColumnHeader43.Width = 140
        Me.ColumnHeader44.Text = "PR"
        Me.ColumnHeader44.Width = 36
        Me.ColumnHeader45.Text = "Alexa"
        Me.ColumnHeader45.Width = 64
        Me.ColumnHeader46.Text = "百度收录"
        Me.ColumnHeader46.Width = 64
        Me.ColumnHeader47.Text = "百度快照"
        Me.ColumnHeader47.Width = 70
        Me.ColumnHeader48.Text = "谷歌收录"
        Me.ColumnHeader48.Width = 64
        Me.ColumnHeader49.Text = "链接情况"
        Me.ColumnHeader49.Width = 150
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(3, 415)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "导出"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(69, 415)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "删除"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(135, 415)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(60, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "全选"
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.ListView25)
        Me.GroupBox35.Controls.Add(Me.Button102)
        Me.GroupBox35.Controls.Add(Me.Button103)
        Me.GroupBox35.Controls.Add(Me.Button104)
        Me.GroupBox35.Controls.Add(Me.Button105)
        Me.GroupBox35.Controls.Add(Me.GroupBox34)
        Me.GroupBox35.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox35.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(260, 443)
        Me.GroupBox35.TabIndex = 1
        Me.GroupBox35.Text = "网站的友情链接"
        '
        'ListView25
        '
        Me.ListView25.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader164, Me.ColumnHeader165})
        Me.ListView25.CheckBoxes = True
        Me.ListView25.FullRowSelect = True
        Me.ListView25.GridLines = True
        Me.ListView25.HideSelection = False
        Me.ListView25.Location = New System.Drawing.Point(6, 20)
        Me.ListView25.Name = "ListView25"
        Me.ListView25.Size = New System.Drawing.Size(248, 293)
        Me.ListView25.TabIndex = 0
        Me.ListView25.View = System.Windows.Forms.View.Details
        Me.ColumnHeader164.Text = "链接网站"
        Me.ColumnHeader164.Width = 130
        Me.ColumnHeader165.Text = "网站名称"
        Me.ColumnHeader165.Width = 90
        '
        'Button102
        '
        Me.Button102.Location = New System.Drawing.Point(6, 321)
        Me.Button102.Name = "Button102"
        Me.Button102.Size = New System.Drawing.Size(58, 23)
        Me.Button102.TabIndex = 1
        Me.Button102.Text = "导出"
        '
        'Button103
        '
        Me.Button103.Location = New System.Drawing.Point(68, 321)
        Me.Button103.Name = "Button103"
        Me.Button103.Size = New System.Drawing.Size(58, 23)
        Me.Button103.TabIndex = 2
        Me.Button103.Text = "添加"
        '
        'Button104
        '
        Me.Button104.Location = New System.Drawing.Point(130, 321)
        Me.Button104.Name = "Button104"
        Me.Button104.Size = New System.Drawing.Size(58, 23)
        Me.Button104.TabIndex = 3
        Me.Button104.Text = "删除"
        '
        'Button105
        '
        Me.Button105.Location = New System.Drawing.Point(192, 321)
        Me.Button105.Name = "Button105"
        Me.Button105.Size = New System.Drawing.Size(58, 23)
        Me.Button105.TabIndex = 4
        Me.Button105.Text = "全选"
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.Label9)
        Me.GroupBox34.Controls.Add(Me.NumericUpDown8)
        Me.GroupBox34.Controls.Add(Me.Label10)
        Me.GroupBox34.Controls.Add(Me.ComboBox23)
        Me.GroupBox34.Location = New System.Drawing.Point(6, 353)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(248, 80)
        Me.GroupBox34.TabIndex = 5
        Me.GroupBox34.Text = "检测设置"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "检测线程："
        '
        'NumericUpDown8
        '
        Me.NumericUpDown8.Location = New System.Drawing.Point(80, 20)
        Me.NumericUpDown8.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(50, 21)
        Me.NumericUpDown8.TabIndex = 1
        Me.NumericUpDown8.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "重复检测间隔："
        '
        'ComboBox23
        '
        Me.ComboBox23.Items.AddRange(New Object() {"1小时", "6小时", "12小时", "24小时", "48小时", "72小时"})
        Me.ComboBox23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox23.Location = New System.Drawing.Point(104, 48)
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.Size = New System.Drawing.Size(90, 20)
        Me.ComboBox23.TabIndex = 3
        '
        'TabPage35
        '
        Me.TabPage35.Controls.Add(Me.Panel1)
        Me.TabPage35.Controls.Add(Me.Splitter1)
        Me.TabPage35.Controls.Add(Me.GroupBox1)
        Me.TabPage35.Location = New System.Drawing.Point(4, 22)
        Me.TabPage35.Name = "TabPage35"
        Me.TabPage35.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage35.Size = New System.Drawing.Size(537, 449)
        Me.TabPage35.TabIndex = 3
        Me.TabPage35.Text = "友链检测历史"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(278, 443)
        Me.Panel1.TabIndex = 0
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader9})
        Me.ListView1.CheckBoxes = True
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(3, 3)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(272, 383)
        Me.ListView1.SmallImageList = Me.ImageList3
        Me.ListView1.TabIndex = 0
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "链接网站"
        Me.ColumnHeader1.Width = 140
        Me.ColumnHeader2.Text = "PR"
        Me.ColumnHeader2.Width = 36
        Me.ColumnHeader3.Text = "Alexa"
        Me.ColumnHeader3.Width = 64
        Me.ColumnHeader4.Text = "百度收录"
        Me.ColumnHeader4.Width = 64
        Me.ColumnHeader5.Text = "百度快照"
        Me.ColumnHeader5.Width = 70
        Me.ColumnHeader6.Text = "谷歌收录"
        Me.ColumnHeader6.Width = 64
        Me.ColumnHeader7.Text = "链接情况"
        Me.ColumnHeader7.Width = 150
        Me.ColumnHeader9.Text = "检测时间"
        Me.ColumnHeader9.Width = 130
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(3, 413)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(60, 23)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "导出"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(69, 413)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 23)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "删除"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(135, 413)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(60, 23)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = "全选"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(281, 3)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 443)
        Me.Splitter1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListView2)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblcheckdate)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblchecklink)
        Me.GroupBox1.Controls.Add(Me.ListView3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox1.Location = New System.Drawing.Point(284, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 443)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.Text = "网站友链检测记录过滤"
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8})
        Me.ListView2.CheckBoxes = True
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(6, 20)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(238, 260)
        Me.ListView2.TabIndex = 0
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ColumnHeader8.Text = "检测日期"
        Me.ColumnHeader8.Width = 200
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(6, 286)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(110, 23)
        Me.Button12.TabIndex = 1
        Me.Button12.Text = "删除所选日期"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 320)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "日期："
        '
        'lblcheckdate
        '
        Me.lblcheckdate.AutoSize = True
        Me.lblcheckdate.Location = New System.Drawing.Point(60, 320)
        Me.lblcheckdate.Name = "lblcheckdate"
        Me.lblcheckdate.Text = "所有日期"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 344)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "网站："
        '
        'lblchecklink
        '
        Me.lblchecklink.AutoSize = True
        Me.lblchecklink.Location = New System.Drawing.Point(60, 344)
        Me.lblchecklink.Name = "lblchecklink"
        Me.lblchecklink.Text = "所有网站"
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11})
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.HideSelection = False
        Me.ListView3.Location = New System.Drawing.Point(6, 370)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(238, 63)
        Me.ListView3.TabIndex = 6
        Me.ListView3.View = System.Windows.Forms.View.Details
        Me.ColumnHeader10.Text = "链接网站"
        Me.ColumnHeader10.Width = 120
        Me.ColumnHeader11.Text = "网站名称"
        Me.ColumnHeader11.Width = 100
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel2)
        Me.TabPage6.Controls.Add(Me.Splitter6)
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(537, 449)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "关键词排名查询"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ListView26)
        Me.Panel2.Controls.Add(Me.Button46)
        Me.Panel2.Controls.Add(Me.Button48)
        Me.Panel2.Controls.Add(Me.Button49)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(268, 443)
        Me.Panel2.TabIndex = 0
        '
        'ListView26
        '
        Me.ListView26.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader118, Me.ColumnHeader119, Me.ColumnHeader120, Me.ColumnHeader121, Me.ColumnHeader122, Me.ColumnHeader123})
        Me.ListView26.CheckBoxes = True
        Me.ListView26.FullRowSelect = True
        Me.ListView26.GridLines = True
        Me.ListView26.HideSelection = False
        Me.ListView26.Location = New System.Drawing.Point(3, 3)
        Me.ListView26.Name = "ListView26"
        Me.ListView26.Size = New System.Drawing.Size(262, 403)
        Me.ListView26.SmallImageList = Me.ImageList3
        Me.ListView26.TabIndex = 0
        Me.ListView26.View = System.Windows.Forms.View.Details
        Me.ColumnHeader118.Text = "搜索引擎"
        Me.ColumnHeader118.Width = 80
        Me.ColumnHeader119.Text = "网站"
        Me.ColumnHeader119.Width = 120
        Me.ColumnHeader120.Text = "关键词"
        Me.ColumnHeader120.Width = 120
        Me.ColumnHeader121.Text = "排名"
        Me.ColumnHeader121.Width = 50
        Me.ColumnHeader122.Text = "排名网址"
        Me.ColumnHeader122.Width = 200
        Me.ColumnHeader123.Text = "查询日期"
        Me.ColumnHeader123.Width = 90
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(3, 415)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(60, 23)
        Me.Button46.TabIndex = 1
        Me.Button46.Text = "导出"
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(69, 415)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(60, 23)
        Me.Button48.TabIndex = 2
        Me.Button48.Text = "删除"
        '
        'Button49
        '
        Me.Button49.Location = New System.Drawing.Point(135, 415)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(60, 23)
        Me.Button49.TabIndex = 3
        Me.Button49.Text = "全选"
        '
        'Splitter6
        '
        Me.Splitter6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter6.Location = New System.Drawing.Point(271, 3)
        Me.Splitter6.Name = "Splitter6"
        Me.Splitter6.Size = New System.Drawing.Size(3, 443)
        Me.Splitter6.TabIndex = 1
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ListView27)
        Me.GroupBox13.Controls.Add(Me.Button50)
        Me.GroupBox13.Controls.Add(Me.Button51)
        Me.GroupBox13.Controls.Add(Me.Button59)
        Me.GroupBox13.Controls.Add(Me.Button63)
        Me.GroupBox13.Controls.Add(Me.GroupBox15)
        Me.GroupBox13.Controls.Add(Me.GroupBox14)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox13.Location = New System.Drawing.Point(274, 3)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(260, 443)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.Text = "网站的关键词列表"
        '
        'ListView27
        '
        Me.ListView27.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader125})
        Me.ListView27.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView27.CheckBoxes = True
        Me.ListView27.FullRowSelect = True
        Me.ListView27.GridLines = True
        Me.ListView27.HideSelection = False
        Me.ListView27.Location = New System.Drawing.Point(6, 20)
        Me.ListView27.Name = "ListView27"
        Me.ListView27.Size = New System.Drawing.Size(248, 164)
        Me.ListView27.TabIndex = 0
        Me.ListView27.View = System.Windows.Forms.View.Details
        Me.ColumnHeader125.Text = "关键词"
        Me.ColumnHeader125.Width = 220
        '
        'Button50
        '
        Me.Button50.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button50.Location = New System.Drawing.Point(6, 190)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(58, 23)
        Me.Button50.TabIndex = 1
        Me.Button50.Text = "导出"
        '
        'Button51
        '
        Me.Button51.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button51.Location = New System.Drawing.Point(68, 190)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(58, 23)
        Me.Button51.TabIndex = 2
        Me.Button51.Text = "添加"
        '
        'Button59
        '
        Me.Button59.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button59.Location = New System.Drawing.Point(130, 190)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(58, 23)
        Me.Button59.TabIndex = 3
        Me.Button59.Text = "删除"
        '
        'Button63
        '
        Me.Button63.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button63.Location = New System.Drawing.Point(192, 190)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(58, 23)
        Me.Button63.TabIndex = 4
        Me.Button63.Text = "全选"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.chk_baidu)
        Me.GroupBox15.Controls.Add(Me.chk_google)
        Me.GroupBox15.Controls.Add(Me.chk_yahoo)
        Me.GroupBox15.Controls.Add(Me.chk_sogou)
        Me.GroupBox15.Controls.Add(Me.chk_soso)
        Me.GroupBox15.Controls.Add(Me.chk_youdao)
        Me.GroupBox15.Controls.Add(Me.chk_bing)
        Me.GroupBox15.Controls.Add(Me.CheckBox8)
        Me.GroupBox15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 219)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(248, 92)
        Me.GroupBox15.TabIndex = 5
        Me.GroupBox15.Text = "搜索引擎"
        '
        'chk_baidu
        '
        Me.chk_baidu.AutoSize = True
        Me.chk_baidu.Location = New System.Drawing.Point(8, 20)
        Me.chk_baidu.Name = "chk_baidu"
        Me.chk_baidu.TabIndex = 0
        Me.chk_baidu.Text = "百度"
        '
        'chk_google
        '
        Me.chk_google.AutoSize = True
        Me.chk_google.Location = New System.Drawing.Point(68, 20)
        Me.chk_google.Name = "chk_google"
        Me.chk_google.TabIndex = 1
        Me.chk_google.Text = "谷歌"
        '
        'chk_yahoo
        '
        Me.chk_yahoo.AutoSize = True
        Me.chk_yahoo.Location = New System.Drawing.Point(128, 20)
        Me.chk_yahoo.Name = "chk_yahoo"
        Me.chk_yahoo.TabIndex = 2
        Me.chk_yahoo.Text = "雅虎"
        '
        'chk_sogou
        '
        Me.chk_sogou.AutoSize = True
        Me.chk_sogou.Location = New System.Drawing.Point(188, 20)
        Me.chk_sogou.Name = "chk_sogou"
        Me.chk_sogou.TabIndex = 3
        Me.chk_sogou.Text = "搜狗"
        '
        'chk_soso
        '
        Me.chk_soso.AutoSize = True
        Me.chk_soso.Location = New System.Drawing.Point(8, 44)
        Me.chk_soso.Name = "chk_soso"
        Me.chk_soso.TabIndex = 4
        Me.chk_soso.Text = "搜搜"
        '
        'chk_youdao
        '
        Me.chk_youdao.AutoSize = True
        Me.chk_youdao.Location = New System.Drawing.Point(68, 44)
        Me.chk_youdao.Name = "chk_youdao"
        Me.chk_youdao.TabIndex = 5
        Me.chk_youdao.Text = "有道"
        '
        'chk_bing
        '
        Me.chk_bing.AutoSize = True
        Me.chk_bing.Location = New System.Drawing.Point(128, 44)
        Me.chk_bing.Name = "chk_bing"
        Me.chk_bing.TabIndex = 6
        Me.chk_bing.Text = "必应"
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(8, 68)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.Text = "全选"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label29)
        Me.GroupBox14.Controls.Add(Me.ComboBox8)
        Me.GroupBox14.Controls.Add(Me.Label30)
        Me.GroupBox14.Controls.Add(Me.Label31)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox14.Controls.Add(Me.Label32)
        Me.GroupBox14.Controls.Add(Me.CheckBox17)
        Me.GroupBox14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 317)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(248, 118)
        Me.GroupBox14.TabIndex = 6
        Me.GroupBox14.Text = "查询设置"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "查询前"
        '
        'ComboBox8
        '
        Me.ComboBox8.Items.AddRange(New Object() {"10", "20", "50", "100", "1000"})
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.Location = New System.Drawing.Point(56, 20)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(70, 20)
        Me.ComboBox8.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(132, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "名"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 54)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "每次间隔"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(68, 50)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(50, 21)
        Me.NumericUpDown1.TabIndex = 4
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(124, 54)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "秒"
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(8, 84)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.TabIndex = 6
        Me.CheckBox17.Text = "精确匹配网址"
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.Panel8)
        Me.TabPage15.Controls.Add(Me.Splitter7)
        Me.TabPage15.Controls.Add(Me.GroupBox16)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(537, 449)
        Me.TabPage15.TabIndex = 5
        Me.TabPage15.Text = "关键词排名历史"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.ListView28)
        Me.Panel8.Controls.Add(Me.Button64)
        Me.Panel8.Controls.Add(Me.Button65)
        Me.Panel8.Controls.Add(Me.Button66)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(288, 443)
        Me.Panel8.TabIndex = 0
        '
        'ListView28
        '
        Me.ListView28.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader124, Me.ColumnHeader126, Me.ColumnHeader127, Me.ColumnHeader128, Me.ColumnHeader129, Me.ColumnHeader130})
        Me.ListView28.CheckBoxes = True
        Me.ListView28.FullRowSelect = True
        Me.ListView28.GridLines = True
        Me.ListView28.HideSelection = False
        Me.ListView28.Location = New System.Drawing.Point(3, 3)
        Me.ListView28.Name = "ListView28"
        Me.ListView28.Size = New System.Drawing.Size(282, 403)
        Me.ListView28.SmallImageList = Me.ImageList3
        Me.ListView28.TabIndex = 0
        Me.ListView28.View = System.Windows.Forms.View.Details
        Me.ColumnHeader124.Text = "搜索引擎"
        Me.ColumnHeader124.Width = 80
        Me.ColumnHeader126.Text = "网站"
        Me.ColumnHeader126.Width = 120
        Me.ColumnHeader127.Text = "关键词"
        Me.ColumnHeader127.Width = 120
        Me.ColumnHeader128.Text = "排名"
        Me.ColumnHeader128.Width = 50
        Me.ColumnHeader129.Text = "排名网址"
        Me.ColumnHeader129.Width = 200
        Me.ColumnHeader130.Text = "查询日期"
        Me.ColumnHeader130.Width = 90
        '
        'Button64
        '
        Me.Button64.Location = New System.Drawing.Point(3, 415)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(60, 23)
        Me.Button64.TabIndex = 1
        Me.Button64.Text = "导出"
        '
        'Button65
        '
        Me.Button65.Location = New System.Drawing.Point(69, 415)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(60, 23)
        Me.Button65.TabIndex = 2
        Me.Button65.Text = "删除"
        '
        'Button66
        '
        Me.Button66.Location = New System.Drawing.Point(135, 415)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(60, 23)
        Me.Button66.TabIndex = 3
        Me.Button66.Text = "全选"
        '
        'Splitter7
        '
        Me.Splitter7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter7.Location = New System.Drawing.Point(291, 3)
        Me.Splitter7.Name = "Splitter7"
        Me.Splitter7.Size = New System.Drawing.Size(3, 443)
        Me.Splitter7.TabIndex = 1
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.ListView29)
        Me.GroupBox16.Controls.Add(Me.GroupBox18)
        Me.GroupBox16.Controls.Add(Me.GroupBox17)
        Me.GroupBox16.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox16.Location = New System.Drawing.Point(294, 3)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(240, 443)
        Me.GroupBox16.TabIndex = 2
        Me.GroupBox16.Text = "网站关键词排名记录过滤"
        '
        'ListView29
        '
        Me.ListView29.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader131})
        Me.ListView29.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView29.FullRowSelect = True
        Me.ListView29.GridLines = True
        Me.ListView29.HideSelection = False
        Me.ListView29.Location = New System.Drawing.Point(6, 20)
        Me.ListView29.Name = "ListView29"
        Me.ListView29.Size = New System.Drawing.Size(228, 205)
        Me.ListView29.TabIndex = 0
        Me.ListView29.View = System.Windows.Forms.View.Details
        Me.ColumnHeader131.Text = "关键词"
        Me.ColumnHeader131.Width = 200
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.ComboBox4)
        Me.GroupBox18.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox18.Controls.Add(Me.Label28)
        Me.GroupBox18.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox18.Location = New System.Drawing.Point(6, 231)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(228, 100)
        Me.GroupBox18.TabIndex = 1
        Me.GroupBox18.Text = "日期"
        '
        'ComboBox4
        '
        Me.ComboBox4.Items.AddRange(New Object() {"所有日期", "今天", "最近三天", "最近七天", "最近一月", "指定日期"})
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Location = New System.Drawing.Point(8, 20)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(130, 20)
        Me.ComboBox4.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(8, 46)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(130, 21)
        Me.DateTimePicker1.TabIndex = 1
        Me.DateTimePicker1.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(144, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "至"
        Me.Label28.Visible = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(8, 72)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(130, 21)
        Me.DateTimePicker2.TabIndex = 3
        Me.DateTimePicker2.Visible = False
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.cks_baidu)
        Me.GroupBox17.Controls.Add(Me.cks_google)
        Me.GroupBox17.Controls.Add(Me.cks_yahoo)
        Me.GroupBox17.Controls.Add(Me.cks_sogou)
        Me.GroupBox17.Controls.Add(Me.cks_soso)
        Me.GroupBox17.Controls.Add(Me.cks_youdao)
        Me.GroupBox17.Controls.Add(Me.cks_bing)
        Me.GroupBox17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 337)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(228, 98)
        Me.GroupBox17.TabIndex = 2
        Me.GroupBox17.Text = "搜索引擎"
        '
        'cks_baidu
        '
        Me.cks_baidu.AutoSize = True
        Me.cks_baidu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cks_baidu.Checked = True
        Me.cks_baidu.Location = New System.Drawing.Point(8, 20)
        Me.cks_baidu.Name = "cks_baidu"
        Me.cks_baidu.TabIndex = 0
        Me.cks_baidu.Text = "百度"
        '
        'cks_google
        '
        Me.cks_google.AutoSize = True
        Me.cks_google.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cks_google.Checked = True
        Me.cks_google.Location = New System.Drawing.Point(68, 20)
        Me.cks_google.Name = "cks_google"
        Me.cks_google.TabIndex = 1
        Me.cks_google.Text = "谷歌"
        '
        'cks_yahoo
        '
        Me.cks_yahoo.AutoSize = True
        Me.cks_yahoo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cks_yahoo.Checked = True
        Me.cks_yahoo.Location = New System.Drawing.Point(128, 20)
        Me.cks_yahoo.Name = "cks_yahoo"
        Me.cks_yahoo.TabIndex = 2
        Me.cks_yahoo.Text = "雅虎"
        '
        'cks_sogou
        '
        Me.cks_sogou.AutoSize = True
        Me.cks_sogou.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cks_sogou.Checked = True
        Me.cks_sogou.Location = New System.Drawing.Point(8, 44)
        Me.cks_sogou.Name = "cks_sogou"
        Me.cks_sogou.TabIndex = 3
        Me.cks_sogou.Text = "搜狗"
        '
        'cks_soso
        '
        Me.cks_soso.AutoSize = True
        Me.cks_soso.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cks_soso.Checked = True
        Me.cks_soso.Location = New System.Drawing.Point(68, 44)
        Me.cks_soso.Name = "cks_soso"
        Me.cks_soso.TabIndex = 4
        Me.cks_soso.Text = "搜搜"
        '
        'cks_youdao
        '
        Me.cks_youdao.AutoSize = True
        Me.cks_youdao.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cks_youdao.Checked = True
        Me.cks_youdao.Location = New System.Drawing.Point(128, 44)
        Me.cks_youdao.Name = "cks_youdao"
        Me.cks_youdao.TabIndex = 5
        Me.cks_youdao.Text = "有道"
        '
        'cks_bing
        '
        Me.cks_bing.AutoSize = True
        Me.cks_bing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cks_bing.Checked = True
        Me.cks_bing.Location = New System.Drawing.Point(8, 68)
        Me.cks_bing.Name = "cks_bing"
        Me.cks_bing.TabIndex = 6
        Me.cks_bing.Text = "必应"
        '
        'TabPage28
        '
        Me.TabPage28.Controls.Add(Me.Label46)
        Me.TabPage28.Controls.Add(Me.TextBox9)
        Me.TabPage28.Location = New System.Drawing.Point(4, 22)
        Me.TabPage28.Name = "TabPage28"
        Me.TabPage28.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage28.Size = New System.Drawing.Size(795, 551)
        Me.TabPage28.TabIndex = 1
        Me.TabPage28.Text = "使用说明"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label46.Location = New System.Drawing.Point(8, 10)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "网站监控-使用说明"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(8, 34)
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(600, 200)
        Me.TextBox9.TabIndex = 1
        Me.TextBox9.Text = "先在左侧选择网站分类，在网站列表中添加网站并勾选，然后在右侧各页查询SEO指数、检测友情链接、查询关键词排名，并查看历史记录。"
        '
        'Splitter4
        '
        Me.Splitter4.Location = New System.Drawing.Point(183, 3)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(3, 577)
        Me.Splitter4.TabIndex = 1
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Panel12)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(3, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(180, 577)
        Me.Panel10.TabIndex = 2
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.TreeView7)
        Me.Panel12.Controls.Add(Me.PictureBox14)
        Me.Panel12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel12.Location = New System.Drawing.Point(0, 28)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(170, 549)
        Me.Panel12.TabIndex = 0
        '
        'TreeView7
        '
        Me.TreeView7.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeView7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView7.HideSelection = False
        Me.TreeView7.ImageKey = "1"
        Me.TreeView7.ImageList = Me.ImageList2
        Me.TreeView7.Name = "TreeView7"
        Me.TreeView7.SelectedImageKey = "0"
        Me.TreeView7.TabIndex = 0
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(150, 2)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox14.TabIndex = 1
        Me.PictureBox14.TabStop = False
        Me.PictureBox14.Visible = False
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.PictureBox13)
        Me.Panel11.Controls.Add(Me.Label47)
        Me.Panel11.Controls.Add(Me.txtsiteclass)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(180, 26)
        Me.Panel11.TabIndex = 1
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(4, 5)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox13.TabIndex = 0
        Me.PictureBox13.TabStop = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label47.Location = New System.Drawing.Point(24, 7)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "网站分类"
        '
        'txtsiteclass
        '
        Me.txtsiteclass.Location = New System.Drawing.Point(120, 2)
        Me.txtsiteclass.Name = "txtsiteclass"
        Me.txtsiteclass.Size = New System.Drawing.Size(40, 21)
        Me.txtsiteclass.TabIndex = 2
        Me.txtsiteclass.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl3)
        Me.TabPage2.Controls.Add(Me.TreeView2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(992, 583)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "站长工具"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.Controls.Add(Me.TabPage11)
        Me.TabControl3.Controls.Add(Me.TabPage12)
        Me.TabControl3.Controls.Add(Me.TabPage13)
        Me.TabControl3.Controls.Add(Me.TabPage14)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Location = New System.Drawing.Point(163, 3)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(826, 577)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label11)
        Me.TabPage7.Controls.Add(Me.TextBox10)
        Me.TabPage7.Controls.Add(Me.Button14)
        Me.TabPage7.Controls.Add(Me.TextBox11)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(818, 551)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "Whois查询"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "域名："
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(56, 8)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(220, 21)
        Me.TextBox10.TabIndex = 1
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(284, 7)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(80, 23)
        Me.Button14.TabIndex = 2
        Me.Button14.Text = "开始查询"
        '
        'TextBox11
        '
        Me.TextBox11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox11.Location = New System.Drawing.Point(8, 36)
        Me.TextBox11.Multiline = True
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox11.Size = New System.Drawing.Size(802, 507)
        Me.TextBox11.TabIndex = 3
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label12)
        Me.TabPage8.Controls.Add(Me.TextBox12)
        Me.TabPage8.Controls.Add(Me.Button15)
        Me.TabPage8.Controls.Add(Me.Label13)
        Me.TabPage8.Controls.Add(Me.lbldomain)
        Me.TabPage8.Controls.Add(Me.Label14)
        Me.TabPage8.Controls.Add(Me.lblip)
        Me.TabPage8.Controls.Add(Me.Label15)
        Me.TabPage8.Controls.Add(Me.lbladdr)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(818, 551)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "IP查询"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "域名或IP："
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(80, 8)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(220, 21)
        Me.TextBox12.TabIndex = 1
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(308, 7)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(80, 23)
        Me.Button15.TabIndex = 2
        Me.Button15.Text = "开始查询"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "域　名："
        '
        'lbldomain
        '
        Me.lbldomain.Location = New System.Drawing.Point(80, 44)
        Me.lbldomain.Name = "lbldomain"
        Me.lbldomain.ReadOnly = True
        Me.lbldomain.Size = New System.Drawing.Size(300, 21)
        Me.lbldomain.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "IP地址："
        '
        'lblip
        '
        Me.lblip.Location = New System.Drawing.Point(80, 74)
        Me.lblip.Name = "lblip"
        Me.lblip.ReadOnly = True
        Me.lblip.Size = New System.Drawing.Size(300, 21)
        Me.lblip.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 108)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "所在地："
        '
        'lbladdr
        '
        Me.lbladdr.Location = New System.Drawing.Point(80, 104)
        Me.lbladdr.Name = "lbladdr"
        Me.lbladdr.ReadOnly = True
        Me.lbladdr.Size = New System.Drawing.Size(300, 21)
        Me.lbladdr.TabIndex = 8
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Label16)
        Me.TabPage9.Controls.Add(Me.TextBox8)
        Me.TabPage9.Controls.Add(Me.Button9)
        Me.TabPage9.Controls.Add(Me.Button10)
        Me.TabPage9.Controls.Add(Me.ListView4)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(818, 551)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "Meta信息"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "网址："
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(56, 8)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(260, 21)
        Me.TextBox8.TabIndex = 1
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(324, 7)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 23)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "开始查询"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(410, 7)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(60, 23)
        Me.Button10.TabIndex = 3
        Me.Button10.Text = "清空"
        '
        'ListView4
        '
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader50, Me.ColumnHeader51, Me.ColumnHeader52, Me.ColumnHeader53})
        Me.ListView4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView4.FullRowSelect = True
        Me.ListView4.GridLines = True
        Me.ListView4.HideSelection = False
        Me.ListView4.Location = New System.Drawing.Point(8, 36)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(802, 200)
        Me.ListView4.TabIndex = 4
        Me.ListView4.View = System.Windows.Forms.View.Details
        Me.ColumnHeader50.Text = "项目"
        Me.ColumnHeader50.Width = 90
        Me.ColumnHeader51.Text = "内容"
        Me.ColumnHeader51.Width = 420
        Me.ColumnHeader52.Text = "长度"
        Me.ColumnHeader52.Width = 60
        Me.ColumnHeader53.Text = "建议"
        Me.ColumnHeader53.Width = 60
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Label17)
        Me.TabPage10.Controls.Add(Me.TextBox13)
        Me.TabPage10.Controls.Add(Me.Button25)
        Me.TabPage10.Controls.Add(Me.ListView13)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(818, 551)
        Me.TabPage10.TabIndex = 3
        Me.TabPage10.Text = "同IP网站"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "域名或IP："
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(80, 8)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(220, 21)
        Me.TextBox13.TabIndex = 1
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(308, 7)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(80, 23)
        Me.Button25.TabIndex = 2
        Me.Button25.Text = "开始查询"
        '
        'ListView13
        '
        Me.ListView13.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader83, Me.ColumnHeader89})
        Me.ListView13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView13.FullRowSelect = True
        Me.ListView13.GridLines = True
        Me.ListView13.HideSelection = False
        Me.ListView13.Location = New System.Drawing.Point(8, 36)
        Me.ListView13.Name = "ListView13"
        Me.ListView13.Size = New System.Drawing.Size(802, 507)
        Me.ListView13.TabIndex = 3
        Me.ListView13.View = System.Windows.Forms.View.Details
        Me.ColumnHeader83.Text = "网站"
        Me.ColumnHeader83.Width = 200
        Me.ColumnHeader89.Text = "说明"
        Me.ColumnHeader89.Width = 300
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Label18)
        Me.TabPage11.Controls.Add(Me.TextBox2)
        Me.TabPage11.Controls.Add(Me.Label19)
        Me.TabPage11.Controls.Add(Me.TextBox3)
        Me.TabPage11.Controls.Add(Me.Button6)
        Me.TabPage11.Controls.Add(Me.Label25)
        Me.TabPage11.Controls.Add(Me.ListView8)
        Me.TabPage11.Controls.Add(Me.Button18)
        Me.TabPage11.Controls.Add(Me.Button7)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(818, 551)
        Me.TabPage11.TabIndex = 4
        Me.TabPage11.Text = "关键词密度"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "网址："
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(56, 8)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(220, 21)
        Me.TextBox2.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(284, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "关键词："
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(338, 8)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(160, 21)
        Me.TextBox3.TabIndex = 3
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(506, 7)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 23)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "开始查询"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 38)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "多个关键词用#分隔"
        '
        'ListView8
        '
        Me.ListView8.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32})
        Me.ListView8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView8.CheckBoxes = True
        Me.ListView8.FullRowSelect = True
        Me.ListView8.GridLines = True
        Me.ListView8.HideSelection = False
        Me.ListView8.Location = New System.Drawing.Point(8, 58)
        Me.ListView8.Name = "ListView8"
        Me.ListView8.Size = New System.Drawing.Size(802, 450)
        Me.ListView8.TabIndex = 6
        Me.ListView8.View = System.Windows.Forms.View.Details
        Me.ColumnHeader27.Text = "网址"
        Me.ColumnHeader27.Width = 180
        Me.ColumnHeader28.Text = "关键词"
        Me.ColumnHeader28.Width = 120
        Me.ColumnHeader30.Text = "出现次数"
        Me.ColumnHeader30.Width = 70
        Me.ColumnHeader31.Text = "总词数"
        Me.ColumnHeader31.Width = 70
        Me.ColumnHeader32.Text = "密度"
        Me.ColumnHeader32.Width = 70
        '
        'Button18
        '
        Me.Button18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button18.Location = New System.Drawing.Point(8, 516)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(60, 23)
        Me.Button18.TabIndex = 7
        Me.Button18.Text = "全选"
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button7.Location = New System.Drawing.Point(74, 516)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(60, 23)
        Me.Button7.TabIndex = 8
        Me.Button7.Text = "删除"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label20)
        Me.TabPage12.Controls.Add(Me.TextBox4)
        Me.TabPage12.Controls.Add(Me.Button17)
        Me.TabPage12.Controls.Add(Me.Label26)
        Me.TabPage12.Controls.Add(Me.ListView12)
        Me.TabPage12.Controls.Add(Me.Button31)
        Me.TabPage12.Controls.Add(Me.Button47)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(818, 551)
        Me.TabPage12.TabIndex = 5
        Me.TabPage12.Text = "文字比例"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 12)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "网址："
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(56, 8)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(360, 21)
        Me.TextBox4.TabIndex = 1
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(424, 7)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(80, 23)
        Me.Button17.TabIndex = 2
        Me.Button17.Text = "开始查询"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 38)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "多个网址用#分隔"
        '
        'ListView12
        '
        Me.ListView12.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader54, Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57})
        Me.ListView12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView12.CheckBoxes = True
        Me.ListView12.FullRowSelect = True
        Me.ListView12.GridLines = True
        Me.ListView12.HideSelection = False
        Me.ListView12.Location = New System.Drawing.Point(8, 58)
        Me.ListView12.Name = "ListView12"
        Me.ListView12.Size = New System.Drawing.Size(802, 450)
        Me.ListView12.TabIndex = 4
        Me.ListView12.View = System.Windows.Forms.View.Details
        Me.ColumnHeader54.Text = "网址"
        Me.ColumnHeader54.Width = 220
        Me.ColumnHeader55.Text = "文字大小"
        Me.ColumnHeader55.Width = 90
        Me.ColumnHeader56.Text = "代码大小"
        Me.ColumnHeader56.Width = 90
        Me.ColumnHeader57.Text = "文字比例"
        Me.ColumnHeader57.Width = 90
        '
        'Button31
        '
        Me.Button31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button31.Location = New System.Drawing.Point(8, 516)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(60, 23)
        Me.Button31.TabIndex = 5
        Me.Button31.Text = "全选"
        '
        'Button47
        '
        Me.Button47.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button47.Location = New System.Drawing.Point(74, 516)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(60, 23)
        Me.Button47.TabIndex = 6
        Me.Button47.Text = "删除"
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.Label21)
        Me.TabPage13.Controls.Add(Me.ComboBox1)
        Me.TabPage13.Controls.Add(Me.Label22)
        Me.TabPage13.Controls.Add(Me.TextBox1)
        Me.TabPage13.Controls.Add(Me.Button16)
        Me.TabPage13.Controls.Add(Me.Button36)
        Me.TabPage13.Controls.Add(Me.ListView5)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(818, 551)
        Me.TabPage13.TabIndex = 6
        Me.TabPage13.Text = "删除域名"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "列表："
        '
        'ComboBox1
        '
        Me.ComboBox1.Items.AddRange(New Object() {"3todayDel", "2todayDel", "1todayDel", "future1todayDel", "future2todayDel"})
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(56, 8)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(150, 20)
        Me.ComboBox1.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(214, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "包含："
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(262, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(120, 21)
        Me.TextBox1.TabIndex = 3
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(390, 7)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(80, 23)
        Me.Button16.TabIndex = 4
        Me.Button16.Text = "开始查询"
        '
        'Button36
        '
        Me.Button36.Location = New System.Drawing.Point(476, 7)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(60, 23)
        Me.Button36.TabIndex = 5
        Me.Button36.Text = "清空"
        '
        'ListView5
        '
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader90})
        Me.ListView5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView5.FullRowSelect = True
        Me.ListView5.GridLines = True
        Me.ListView5.HideSelection = False
        Me.ListView5.Location = New System.Drawing.Point(8, 36)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(802, 507)
        Me.ListView5.TabIndex = 6
        Me.ListView5.View = System.Windows.Forms.View.Details
        Me.ColumnHeader90.Text = "域名"
        Me.ColumnHeader90.Width = 400
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.Label27)
        Me.TabPage14.Controls.Add(Me.TextBox5)
        Me.TabPage14.Controls.Add(Me.Button23)
        Me.TabPage14.Controls.Add(Me.Button35)
        Me.TabPage14.Controls.Add(Me.Button24)
        Me.TabPage14.Controls.Add(Me.Button37)
        Me.TabPage14.Controls.Add(Me.Button26)
        Me.TabPage14.Controls.Add(Me.Button38)
        Me.TabPage14.Controls.Add(Me.Button27)
        Me.TabPage14.Controls.Add(Me.Button39)
        Me.TabPage14.Controls.Add(Me.Button28)
        Me.TabPage14.Controls.Add(Me.Button40)
        Me.TabPage14.Controls.Add(Me.Button29)
        Me.TabPage14.Controls.Add(Me.Button41)
        Me.TabPage14.Controls.Add(Me.Button30)
        Me.TabPage14.Controls.Add(Me.Button42)
        Me.TabPage14.Controls.Add(Me.Button32)
        Me.TabPage14.Controls.Add(Me.Button43)
        Me.TabPage14.Controls.Add(Me.Button33)
        Me.TabPage14.Controls.Add(Me.Button44)
        Me.TabPage14.Controls.Add(Me.Button21)
        Me.TabPage14.Controls.Add(Me.Button34)
        Me.TabPage14.Controls.Add(Me.Label34)
        Me.TabPage14.Controls.Add(Me.TextBox6)
        Me.TabPage14.Controls.Add(Me.WebBrowser2)
        Me.TabPage14.Controls.Add(Me.WebBrowser3)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(818, 551)
        Me.TabPage14.TabIndex = 7
        Me.TabPage14.Text = "编码转换"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "原文："
        '
        'TextBox5
        '
        Me.TextBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox5.Location = New System.Drawing.Point(8, 26)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox5.Size = New System.Drawing.Size(802, 150)
        Me.TextBox5.TabIndex = 1
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(8, 184)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(72, 23)
        Me.Button23.TabIndex = 2
        Me.Button23.Text = "8进制加密"
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(8, 212)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(72, 23)
        Me.Button35.TabIndex = 3
        Me.Button35.Text = "8进制解密"
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(84, 184)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(72, 23)
        Me.Button24.TabIndex = 4
        Me.Button24.Text = "10进制加密"
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(84, 212)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(72, 23)
        Me.Button37.TabIndex = 5
        Me.Button37.Text = "10进制解密"
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(160, 184)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(72, 23)
        Me.Button26.TabIndex = 6
        Me.Button26.Text = "16进制加密"
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(160, 212)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(72, 23)
        Me.Button38.TabIndex = 7
        Me.Button38.Text = "16进制解密"
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(236, 184)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(72, 23)
        Me.Button27.TabIndex = 8
        Me.Button27.Text = "Escape"
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(236, 212)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(72, 23)
        Me.Button39.TabIndex = 9
        Me.Button39.Text = "Unescape"
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(312, 184)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(72, 23)
        Me.Button28.TabIndex = 10
        Me.Button28.Text = "UrlEncode"
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(312, 212)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(72, 23)
        Me.Button40.TabIndex = 11
        Me.Button40.Text = "UrlDecode"
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(388, 184)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(72, 23)
        Me.Button29.TabIndex = 12
        Me.Button29.Text = "HTML转JS"
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(388, 212)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(72, 23)
        Me.Button41.TabIndex = 13
        Me.Button41.Text = "JS转HTML"
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(464, 184)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(72, 23)
        Me.Button30.TabIndex = 14
        Me.Button30.Text = "HTML编码"
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(464, 212)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(72, 23)
        Me.Button42.TabIndex = 15
        Me.Button42.Text = "HTML解码"
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(540, 184)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(72, 23)
        Me.Button32.TabIndex = 16
        Me.Button32.Text = "Base64加密"
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(540, 212)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(72, 23)
        Me.Button43.TabIndex = 17
        Me.Button43.Text = "Base64解密"
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(616, 184)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(72, 23)
        Me.Button33.TabIndex = 18
        Me.Button33.Text = "转为UBB"
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(616, 212)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(72, 23)
        Me.Button44.TabIndex = 19
        Me.Button44.Text = "转为HTML"
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(692, 184)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(72, 23)
        Me.Button21.TabIndex = 20
        Me.Button21.Text = "简体转繁体"
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(692, 212)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(72, 23)
        Me.Button34.TabIndex = 21
        Me.Button34.Text = "繁体转简体"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 244)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "结果："
        '
        'TextBox6
        '
        Me.TextBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox6.Location = New System.Drawing.Point(8, 262)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox6.Size = New System.Drawing.Size(802, 281)
        Me.TextBox6.TabIndex = 23
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Location = New System.Drawing.Point(690, 2)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.TabIndex = 24
        Me.WebBrowser2.Visible = False
        '
        'WebBrowser3
        '
        Me.WebBrowser3.Location = New System.Drawing.Point(668, 2)
        Me.WebBrowser3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser3.Name = "WebBrowser3"
        Me.WebBrowser3.Size = New System.Drawing.Size(20, 20)
        Me.WebBrowser3.TabIndex = 25
        Me.WebBrowser3.Visible = False
        '
        'TreeView2
        '
        Me.TreeView2.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode9, TreeNode10})
        Me.TreeView2.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeView2.HideSelection = False
        Me.TreeView2.Location = New System.Drawing.Point(3, 3)
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.Size = New System.Drawing.Size(160, 577)
        Me.TreeView2.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl4)
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(992, 583)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "网站体检"
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage4)
        Me.TabControl4.Controls.Add(Me.TabPage5)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Location = New System.Drawing.Point(183, 3)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(806, 577)
        Me.TabControl4.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.ComboBox2)
        Me.TabPage4.Controls.Add(Me.Button19)
        Me.TabPage4.Controls.Add(Me.Button45)
        Me.TabPage4.Controls.Add(Me.Button67)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.ListView6)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Controls.Add(Me.ListView16)
        Me.TabPage4.Controls.Add(Me.Label38)
        Me.TabPage4.Controls.Add(Me.ListView7)
        Me.TabPage4.Controls.Add(Me.Label39)
        Me.TabPage4.Controls.Add(Me.ListView15)
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.ListView17)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(798, 551)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "基本体检"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "网址："
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(56, 8)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(260, 20)
        Me.ComboBox2.TabIndex = 1
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(324, 7)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(80, 23)
        Me.Button19.TabIndex = 2
        Me.Button19.Text = "开始体检"
        '
        'Button45
        '
        Me.Button45.Enabled = False
        Me.Button45.Location = New System.Drawing.Point(410, 7)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(60, 23)
        Me.Button45.TabIndex = 3
        Me.Button45.Text = "停止"
        '
        'Button67
        '
        Me.Button67.Location = New System.Drawing.Point(476, 7)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(80, 23)
        Me.Button67.TabIndex = 4
        Me.Button67.Text = "网页信息"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 40)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "服务器信息"
        '
        'ListView6
        '
        Me.ListView6.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader58, Me.ColumnHeader59})
        Me.ListView6.FullRowSelect = True
        Me.ListView6.GridLines = True
        Me.ListView6.HideSelection = False
        Me.ListView6.Location = New System.Drawing.Point(8, 58)
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(360, 150)
        Me.ListView6.TabIndex = 6
        Me.ListView6.View = System.Windows.Forms.View.Details
        Me.ColumnHeader58.Text = "项目"
        Me.ColumnHeader58.Width = 130
        Me.ColumnHeader59.Text = "内容"
        Me.ColumnHeader59.Width = 200
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(376, 40)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "网站排名"
        '
        'ListView16
        '
        Me.ListView16.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader60, Me.ColumnHeader61})
        Me.ListView16.FullRowSelect = True
        Me.ListView16.GridLines = True
        Me.ListView16.HideSelection = False
        Me.ListView16.Location = New System.Drawing.Point(376, 58)
        Me.ListView16.Name = "ListView16"
        Me.ListView16.Size = New System.Drawing.Size(330, 150)
        Me.ListView16.TabIndex = 8
        Me.ListView16.View = System.Windows.Forms.View.Details
        Me.ColumnHeader60.Text = "项目"
        Me.ColumnHeader60.Width = 130
        Me.ColumnHeader61.Text = "数值"
        Me.ColumnHeader61.Width = 160
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 216)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Meta信息"
        '
        'ListView7
        '
        Me.ListView7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader62, Me.ColumnHeader63, Me.ColumnHeader64, Me.ColumnHeader65})
        Me.ListView7.FullRowSelect = True
        Me.ListView7.GridLines = True
        Me.ListView7.HideSelection = False
        Me.ListView7.Location = New System.Drawing.Point(8, 234)
        Me.ListView7.Name = "ListView7"
        Me.ListView7.Size = New System.Drawing.Size(698, 100)
        Me.ListView7.TabIndex = 10
        Me.ListView7.View = System.Windows.Forms.View.Details
        Me.ColumnHeader62.Text = "项目"
        Me.ColumnHeader62.Width = 90
        Me.ColumnHeader63.Text = "内容"
        Me.ColumnHeader63.Width = 440
        Me.ColumnHeader64.Text = "长度"
        Me.ColumnHeader64.Width = 60
        Me.ColumnHeader65.Text = "建议"
        Me.ColumnHeader65.Width = 60
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 342)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "收录与反链"
        '
        'ListView15
        '
        Me.ListView15.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader66, Me.ColumnHeader67, Me.ColumnHeader68, Me.ColumnHeader69})
        Me.ListView15.FullRowSelect = True
        Me.ListView15.GridLines = True
        Me.ListView15.HideSelection = False
        Me.ListView15.Location = New System.Drawing.Point(8, 360)
        Me.ListView15.Name = "ListView15"
        Me.ListView15.Size = New System.Drawing.Size(345, 90)
        Me.ListView15.TabIndex = 12
        Me.ListView15.View = System.Windows.Forms.View.Details
        Me.ColumnHeader66.Text = "搜索引擎"
        Me.ColumnHeader66.Width = 80
        Me.ColumnHeader67.Text = "收录"
        Me.ColumnHeader67.Width = 80
        Me.ColumnHeader68.Text = "反链"
        Me.ColumnHeader68.Width = 80
        Me.ColumnHeader69.Text = "快照"
        Me.ColumnHeader69.Width = 80
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(361, 342)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "指定日期收录"
        '
        'ListView17
        '
        Me.ListView17.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader98, Me.ColumnHeader99, Me.ColumnHeader100, Me.ColumnHeader101, Me.ColumnHeader102})
        Me.ListView17.FullRowSelect = True
        Me.ListView17.GridLines = True
        Me.ListView17.HideSelection = False
        Me.ListView17.Location = New System.Drawing.Point(361, 360)
        Me.ListView17.Name = "ListView17"
        Me.ListView17.Size = New System.Drawing.Size(345, 90)
        Me.ListView17.TabIndex = 14
        Me.ListView17.View = System.Windows.Forms.View.Details
        Me.ColumnHeader98.Text = "搜索引擎"
        Me.ColumnHeader98.Width = 70
        Me.ColumnHeader99.Text = "收录"
        Me.ColumnHeader99.Width = 65
        Me.ColumnHeader100.Text = "一周"
        Me.ColumnHeader100.Width = 65
        Me.ColumnHeader101.Text = "一月"
        Me.ColumnHeader101.Width = 65
        Me.ColumnHeader102.Text = "一年"
        Me.ColumnHeader102.Width = 65
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label24)
        Me.TabPage5.Controls.Add(Me.ComboBox3)
        Me.TabPage5.Controls.Add(Me.Button22)
        Me.TabPage5.Controls.Add(Me.Button20)
        Me.TabPage5.Controls.Add(Me.Label41)
        Me.TabPage5.Controls.Add(Me.ListView9)
        Me.TabPage5.Controls.Add(Me.Label42)
        Me.TabPage5.Controls.Add(Me.ListView10)
        Me.TabPage5.Controls.Add(Me.Label43)
        Me.TabPage5.Controls.Add(Me.ListView11)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(798, 551)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "高级体检"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "网址："
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(56, 8)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(260, 20)
        Me.ComboBox3.TabIndex = 1
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(324, 7)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(80, 23)
        Me.Button22.TabIndex = 2
        Me.Button22.Text = "开始体检"
        '
        'Button20
        '
        Me.Button20.Enabled = False
        Me.Button20.Location = New System.Drawing.Point(410, 7)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(60, 23)
        Me.Button20.TabIndex = 3
        Me.Button20.Text = "停止"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 40)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "百度关键词排名"
        '
        'ListView9
        '
        Me.ListView9.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader70, Me.ColumnHeader73, Me.ColumnHeader74, Me.ColumnHeader75, Me.ColumnHeader76})
        Me.ListView9.FullRowSelect = True
        Me.ListView9.GridLines = True
        Me.ListView9.HideSelection = False
        Me.ListView9.Location = New System.Drawing.Point(8, 58)
        Me.ListView9.Name = "ListView9"
        Me.ListView9.Size = New System.Drawing.Size(698, 120)
        Me.ListView9.TabIndex = 5
        Me.ListView9.View = System.Windows.Forms.View.Details
        Me.ColumnHeader70.Text = "关键词"
        Me.ColumnHeader70.Width = 160
        Me.ColumnHeader73.Text = "排名"
        Me.ColumnHeader73.Width = 60
        Me.ColumnHeader74.Text = "搜索量"
        Me.ColumnHeader74.Width = 80
        Me.ColumnHeader75.Text = "排名网页"
        Me.ColumnHeader75.Width = 250
        Me.ColumnHeader76.Text = "排名"
        Me.ColumnHeader76.Width = 60
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(8, 186)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "首页友情链接"
        '
        'ListView10
        '
        Me.ListView10.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader77, Me.ColumnHeader78, Me.ColumnHeader79, Me.ColumnHeader80, Me.ColumnHeader81, Me.ColumnHeader82, Me.ColumnHeader84})
        Me.ListView10.FullRowSelect = True
        Me.ListView10.GridLines = True
        Me.ListView10.HideSelection = False
        Me.ListView10.Location = New System.Drawing.Point(8, 204)
        Me.ListView10.Name = "ListView10"
        Me.ListView10.Size = New System.Drawing.Size(698, 130)
        Me.ListView10.TabIndex = 7
        Me.ListView10.View = System.Windows.Forms.View.Details
        Me.ColumnHeader77.Text = "友链网站"
        Me.ColumnHeader77.Width = 160
        Me.ColumnHeader78.Text = "PR"
        Me.ColumnHeader78.Width = 40
        Me.ColumnHeader79.Text = "Alexa"
        Me.ColumnHeader79.Width = 70
        Me.ColumnHeader80.Text = "百度收录"
        Me.ColumnHeader80.Width = 80
        Me.ColumnHeader81.Text = "百度快照"
        Me.ColumnHeader81.Width = 80
        Me.ColumnHeader82.Text = "谷歌收录"
        Me.ColumnHeader82.Width = 80
        Me.ColumnHeader84.Text = "链接情况"
        Me.ColumnHeader84.Width = 150
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(8, 342)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "同IP网站"
        '
        'ListView11
        '
        Me.ListView11.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader85, Me.ColumnHeader86, Me.ColumnHeader87, Me.ColumnHeader88})
        Me.ListView11.FullRowSelect = True
        Me.ListView11.GridLines = True
        Me.ListView11.HideSelection = False
        Me.ListView11.Location = New System.Drawing.Point(8, 360)
        Me.ListView11.Name = "ListView11"
        Me.ListView11.Size = New System.Drawing.Size(698, 90)
        Me.ListView11.TabIndex = 9
        Me.ListView11.View = System.Windows.Forms.View.Details
        Me.ColumnHeader85.Text = "同IP网站"
        Me.ColumnHeader85.Width = 200
        Me.ColumnHeader86.Text = "说明"
        Me.ColumnHeader86.Width = 200
        Me.ColumnHeader87.Text = "百度收录"
        Me.ColumnHeader87.Width = 100
        Me.ColumnHeader88.Text = "谷歌收录"
        Me.ColumnHeader88.Width = 100
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TextBox28)
        Me.Panel3.Controls.Add(Me.Label64)
        Me.Panel3.Controls.Add(Me.TreeView4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(180, 577)
        Me.Panel3.TabIndex = 1
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(0, 100)
        Me.TextBox28.Multiline = True
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.ReadOnly = True
        Me.TextBox28.Size = New System.Drawing.Size(176, 200)
        Me.TextBox28.TabIndex = 0
        Me.TextBox28.Text = "SEO基本体检：可以同时检测网站及所在服务器基本信息、网站首页Meta信息分析、网站排名及其网页评级信息、网站在各大搜索引擎的收录反链以及指定日期的收录等基本的SEO信息。"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label64.Location = New System.Drawing.Point(2, 80)
        Me.Label64.Name = "Label64"
        Me.Label64.Text = "基本体检-功能介绍"
        '
        'TreeView4
        '
        Me.TreeView4.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12})
        Me.TreeView4.FullRowSelect = True
        Me.TreeView4.HideSelection = False
        Me.TreeView4.Location = New System.Drawing.Point(0, 0)
        Me.TreeView4.Name = "TreeView4"
        Me.TreeView4.Size = New System.Drawing.Size(176, 72)
        Me.TreeView4.TabIndex = 2
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status1, Me.status2, Me.status3, Me.status4, Me.statuspg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 658)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1000, 22)
        Me.StatusStrip1.TabIndex = 1
        '
        'status1
        '
        Me.status1.Name = "status1"
        Me.status1.Text = "就绪"
        '
        'status2
        '
        Me.status2.Name = "status2"
        Me.status2.Spring = True
        Me.status2.Text = ""
        Me.status2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'status3
        '
        Me.status3.Name = "status3"
        Me.status3.Text = ""
        '
        'status4
        '
        Me.status4.Name = "status4"
        Me.status4.Text = ""
        '
        'statuspg
        '
        Me.statuspg.Name = "statuspg"
        Me.statuspg.Size = New System.Drawing.Size(120, 16)
        Me.statuspg.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton4, Me.ToolStripButton3, Me.ToolStripButton1, Me.ToolStripSeparator6, Me.ToolStripButton2, Me.ToolStripButton6, Me.ToolStripButton5})
        Me.ToolStrip1.Enabled = False
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1000, 25)
        Me.ToolStrip1.TabIndex = 2
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "网站监控"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "站长工具"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "网站体检"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "百度关键词助手"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "外链建设者"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "伪原创"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.文件FToolStripMenuItem, Me.编辑EToolStripMenuItem, Me.帮助HToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 25)
        Me.MenuStrip1.TabIndex = 3
        '
        '文件FToolStripMenuItem
        '
        Me.文件FToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新建NToolStripMenuItem, Me.ToolStripMenuItem11, Me.数据库查询ToolStripMenuItem, Me.数据库备份ToolStripMenuItem, Me.ToolStripSeparator1, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.打印PToolStripMenuItem, Me.ToolStripSeparator4, Me.系统基本设置ToolStripMenuItem})
        Me.文件FToolStripMenuItem.Name = "文件FToolStripMenuItem"
        Me.文件FToolStripMenuItem.Text = "功能(&F)"
        Me.文件FToolStripMenuItem.Visible = False
        '
        '新建NToolStripMenuItem
        '
        Me.新建NToolStripMenuItem.Name = "新建NToolStripMenuItem"
        Me.新建NToolStripMenuItem.Text = "网站监控(&N)"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "网站体检"
        '
        '数据库查询ToolStripMenuItem
        '
        Me.数据库查询ToolStripMenuItem.Name = "数据库查询ToolStripMenuItem"
        Me.数据库查询ToolStripMenuItem.Text = "SEO基本体检"
        '
        '数据库备份ToolStripMenuItem
        '
        Me.数据库备份ToolStripMenuItem.Name = "数据库备份ToolStripMenuItem"
        Me.数据库备份ToolStripMenuItem.Text = "SEO高级体检"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = "百度关键词助手"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "外链建设者"
        '
        '打印PToolStripMenuItem
        '
        Me.打印PToolStripMenuItem.Name = "打印PToolStripMenuItem"
        Me.打印PToolStripMenuItem.Text = "伪原创工具(&P)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        '系统基本设置ToolStripMenuItem
        '
        Me.系统基本设置ToolStripMenuItem.Name = "系统基本设置ToolStripMenuItem"
        Me.系统基本设置ToolStripMenuItem.Text = "退出系统"
        '
        '编辑EToolStripMenuItem
        '
        Me.编辑EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.软件基本设置ToolStripMenuItem, Me.ToolStripMenuItem16, Me.AutoUpdate, Me.升级正式版, Me.全选AToolStripMenuItem, Me.ToolStripSeparator5, Me.自定义CToolStripMenuItem, Me.选项OToolStripMenuItem, Me.撤消UToolStripMenuItem, Me.重复RToolStripMenuItem})
        Me.编辑EToolStripMenuItem.Name = "编辑EToolStripMenuItem"
        Me.编辑EToolStripMenuItem.Text = "帮助(&E)"
        '
        '软件基本设置ToolStripMenuItem
        '
        Me.软件基本设置ToolStripMenuItem.Name = "软件基本设置ToolStripMenuItem"
        Me.软件基本设置ToolStripMenuItem.Text = "软件基本设置"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Text = "修改密码"
        '
        'AutoUpdate
        '
        Me.AutoUpdate.Name = "AutoUpdate"
        Me.AutoUpdate.Text = "在线升级"
        Me.AutoUpdate.Visible = False
        '
        '升级正式版
        '
        Me.升级正式版.Name = "升级正式版"
        Me.升级正式版.Text = "升级正式版"
        Me.升级正式版.Visible = False
        '
        '全选AToolStripMenuItem
        '
        Me.全选AToolStripMenuItem.Name = "全选AToolStripMenuItem"
        Me.全选AToolStripMenuItem.Text = "购买正式版(&A)"
        Me.全选AToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        '自定义CToolStripMenuItem
        '
        Me.自定义CToolStripMenuItem.Name = "自定义CToolStripMenuItem"
        Me.自定义CToolStripMenuItem.Text = "帮助中心(&C)"
        '
        '选项OToolStripMenuItem
        '
        Me.选项OToolStripMenuItem.Name = "选项OToolStripMenuItem"
        Me.选项OToolStripMenuItem.Text = "交流论坛(&O)"
        '
        '撤消UToolStripMenuItem
        '
        Me.撤消UToolStripMenuItem.Name = "撤消UToolStripMenuItem"
        Me.撤消UToolStripMenuItem.Text = "软件主页(&U)"
        '
        '重复RToolStripMenuItem
        '
        Me.重复RToolStripMenuItem.Name = "重复RToolStripMenuItem"
        Me.重复RToolStripMenuItem.Text = "关于软件(&R)"
        '
        '帮助HToolStripMenuItem
        '
        Me.帮助HToolStripMenuItem.Name = "帮助HToolStripMenuItem"
        Me.帮助HToolStripMenuItem.Text = "退出(&H)"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "0")
        Me.ImageList2.Images.SetKeyName(1, "1")
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "ok")
        Me.ImageList3.Images.SetKeyName(1, "no")
        Me.ImageList3.Images.SetKeyName(2, "baidu")
        Me.ImageList3.Images.SetKeyName(3, "google")
        Me.ImageList3.Images.SetKeyName(4, "yahoo")
        Me.ImageList3.Images.SetKeyName(5, "sogou")
        Me.ImageList3.Images.SetKeyName(6, "soso")
        Me.ImageList3.Images.SetKeyName(7, "youdao")
        Me.ImageList3.Images.SetKeyName(8, "bing")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddNode, Me.ToolStripMenuItem2, Me.mnuEditNode, Me.mnuDelNode})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'mnuAddNode
        '
        Me.mnuAddNode.Name = "mnuAddNode"
        Me.mnuAddNode.Text = "添加下级分类"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'mnuEditNode
        '
        Me.mnuEditNode.Name = "mnuEditNode"
        Me.mnuEditNode.Text = "修改分类"
        '
        'mnuDelNode
        '
        Me.mnuDelNode.Name = "mnuDelNode"
        Me.mnuDelNode.Text = "删除分类"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem3, Me.ToolStripSeparator2, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "添加网站"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "批量添加网站"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "从TXT文件导入"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem8, Me.ToolStripSeparator3, Me.ToolStripMenuItem7})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "添加友情链接"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = "批量添加友情链接"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "添加友情链接(窗口)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "从TXT文件导入"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.软件桌面ToolStripMenuItem, Me.ToolStripMenuItem12, Me.chkpr, Me.chkalexa})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        '
        '软件桌面ToolStripMenuItem
        '
        Me.软件桌面ToolStripMenuItem.Name = "软件桌面ToolStripMenuItem"
        Me.软件桌面ToolStripMenuItem.Text = "软件桌面"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        '
        'chkpr
        '
        Me.chkpr.Name = "chkpr"
        Me.chkpr.Text = "关于软件"
        '
        'chkalexa
        '
        Me.chkalexa.Name = "chkalexa"
        Me.chkalexa.Text = "退出"
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ExportTxt1, Me.mnu_ExportHtm1, Me.mnu_ExportExcel1})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip5"
        '
        'mnu_ExportTxt1
        '
        Me.mnu_ExportTxt1.Name = "mnu_ExportTxt1"
        Me.mnu_ExportTxt1.Text = "导出为TXT文件"
        '
        'mnu_ExportHtm1
        '
        Me.mnu_ExportHtm1.Name = "mnu_ExportHtm1"
        Me.mnu_ExportHtm1.Text = "导出为HTM网页"
        '
        'mnu_ExportExcel1
        '
        Me.mnu_ExportExcel1.Name = "mnu_ExportExcel1"
        Me.mnu_ExportExcel1.Text = "导出为Excel文件"
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip6"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Text = "添加关键词"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Text = "批量添加关键词"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Text = "从TXT文件导入"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 1000
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Timer11
        '
        Me.Timer11.Enabled = True
        Me.Timer11.Interval = 60000
        '
        'Timer12
        '
        Me.Timer12.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip4
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "SEO建设者"
        Me.NotifyIcon1.Visible = True
        '
        'ToolTip1
        '
        '
        'SaveFileDialog1
        '
        '
        'OpenFileDialog1
        '
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SEO建设者"
        Me.ContextMenuStrip6.ResumeLayout(False)
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.TabPage28.ResumeLayout(False)
        Me.TabPage28.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage35.ResumeLayout(False)
        Me.TabPage35.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage16.PerformLayout()
        Me.TabPage30.ResumeLayout(False)
        Me.TabPage30.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.TabPage29.ResumeLayout(False)
        Me.TabPage29.PerformLayout()
        Me.TabControl19.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.TabPage22.ResumeLayout(False)
        Me.TabPage22.PerformLayout()
        Me.TabControl8.ResumeLayout(False)
        Me.TabPage21.ResumeLayout(False)
        Me.TabPage21.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents seobaidu As System.Windows.Forms.CheckBox
    Friend WithEvents seogoogle As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage30 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblsite As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dt1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dt2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents ListView20 As System.Windows.Forms.ListView
    Friend WithEvents Button98 As System.Windows.Forms.Button
    Friend WithEvents Button99 As System.Windows.Forms.Button
    Friend WithEvents Button100 As System.Windows.Forms.Button
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button102 As System.Windows.Forms.Button
    Friend WithEvents Button103 As System.Windows.Forms.Button
    Friend WithEvents Button104 As System.Windows.Forms.Button
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox23 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TreeView2 As System.Windows.Forms.TreeView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TreeView4 As System.Windows.Forms.TreeView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents status3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statuspg As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 新建NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数据库查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数据库备份ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 系统基本设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 编辑EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 软件基本设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 自定义CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 选项OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 撤消UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 重复RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkalexa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ExportTxt1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ExportHtm1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ExportExcel1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader38 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader39 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader41 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader58 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader59 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader60 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader62 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader63 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader64 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader65 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader66 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader67 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader68 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader73 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader74 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader75 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader76 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader77 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader78 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader79 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader80 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader81 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader82 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader84 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader85 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader86 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader87 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader88 As System.Windows.Forms.ColumnHeader
End Class
